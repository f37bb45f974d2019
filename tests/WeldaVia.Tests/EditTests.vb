Imports WeldaVia

''' <summary>Edit menu and view menu on plans made on the board.</summary>
Public Class EditTests
    ''' <summary>
    ''' Draws two squares side by side, 0,0 to 1820,1820 and 1820,0 to 3640,1820, then takes the
    ''' second one back in three ways: by the toolbar, by Esc straight after drawing it again, and,
    ''' for walls, by the 戻るToolStripMenuItem menu.
    ''' </summary>
    <Fact>
    Public Sub Undo_by_toolbar_menu_and_Esc_takes_back_the_last_floor_or_wall()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   Board.ClickAt(0, 0) : Board.ClickAt(1820, 1820)
                   Board.ClickAt(1820, 0) : Board.ClickAt(3640, 1820)
                   App.Click(f.ToolStrip戻る)
                   ' After one undo only the first square's four edges are left in Board.Rows(2),
                   ' and the 壁量Ｘ label is expected to show "3.32" again.
                   Assert.Equal(4, Board.Rows(2).Count)
                   Assert.Equal("3.32", f.Label壁量Ｘ.Text)
                   Board.ClickAt(1820, 0) : Board.ClickAt(3640, 1820)
                   Board.Key(Keys.Escape)
                   ' Rows are written "x1,y1-x2,y2". The left and right edges come first, then the
                   ' bottom and top edges, so the assertion also fixes the order of the rows.
                   Assert.Equal({"0,0-0,1820", "1820,0-1820,1820", "0,0-1820,0", "0,1820-1820,1820"}, Board.Rows(2))
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton壁20.Checked = True
                   Board.ClickAt(0, 0) : Board.ClickAt(1820, 0)
                   Board.ClickAt(0, 0) : Board.ClickAt(0, 1820)
                   Board.CloseAttr()
                   App.Click(f.戻るToolStripMenuItem)
                   ' Both walls start at 0,0. Undoing removes only the later one, 0,0-0,1820,
                   ' which shows that undo works on the last wall and not on the whole wall table.
                   Assert.Equal({"0,0-1820,0"}, Board.Rows(4))
               End Sub)
    End Sub

    <Fact>
    Public Sub Undo_after_a_floor_move_puts_it_back()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   Board.ClickAt(0, 0) : Board.ClickAt(1820, 1820)
                   f.RadioButton移動.Checked = True
                   ' A click at 910,910, the square's centre, picks the square. The next two
                   ' clicks give the move vector, 0,0 to 2730,910.
                   Board.ClickAt(910, 910)
                   Board.ClickAt(0, 0) : Board.ClickAt(2730, 910)
                   ' The bottom edge 0,0-1820,0 shifted by (2730,910) becomes 2730,910-4550,910.
                   Assert.Contains("2730,910-4550,910", Board.Rows(2))
                   App.Click(f.戻るToolStripMenuItem)
                   Assert.Equal({"0,0-0,1820", "1820,0-1820,1820", "0,0-1820,0", "0,1820-1820,1820"}, Board.Rows(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub Select_opens_the_attributes_of_the_picked_floor_or_wall_and_deselect_clears_it()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   Board.ClickAt(0, 910) : Board.ClickAt(1820, 2730)
                   f.RadioButton選択.Checked = True
                   ' The click at 910,1820 is the centre of the square spanning 0,910 to
                   ' 1820,2730.
                   Board.ClickAt(910, 1820)
                   Assert.Equal("　属性編集", Board.Attr.Text)
                   ' While the floor is picked, row 1 of CadData holds 5 in column 7. The 編集 menu
                   ' stays disabled until the attribute panel is closed.
                   Assert.Equal(5, CadData(1, 7))
                   Assert.False(f.編集ToolStripMenuItem.Enabled)
                   Board.CloseAttr()
                   Assert.True(f.編集ToolStripMenuItem.Enabled)
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton壁20.Checked = True
                   Board.ClickAt(0, 0) : Board.ClickAt(1820, 0)
                   Board.CloseAttr()
                   ' A click at 910,0, the midpoint of the wall 0,0-1820,0, picks the wall and
                   ' reopens its attributes.
                   Board.ClickAt(910, 0)
                   Assert.Equal(5, CadData(5, 7))
                   Assert.True(Board.Attr.Visible)
                   Assert.True(f.属性編集ToolStripMenuItem.Enabled)
                   Board.CloseAttr()
                   App.Click(f.選択解除ToolStripMenuItem)
                   ' After 選択解除, column 7 of that row drops from 5 to 19, and 属性編集 is disabled
                   ' again.
                   Assert.Equal(19, CadData(5, 7))
                   Assert.False(f.属性編集ToolStripMenuItem.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Origin_moves_by_offset_two_points_and_automatically_and_each_前に戻す_undoes_it()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   ' This rectangle from 3640,3640 to 7280,6370 is the reference for all three
                   ' origin moves. Each undo must bring back exactly these rows.
                   Board.ClickAt(3640, 3640) : Board.ClickAt(7280, 6370)
                   Dim start = Board.Rows(2)
                   ' offset typed in zokuseihensyu1, all floors
                   App.Click(f.全ＤＡＴＡToolStripMenuItem)
                   Dim d = Global.WeldaVia.My.MyProject.Forms.zokuseihensyu1
                   ' An offset of -910,455 moves the bottom edge 3640,3640-7280,3640 to
                   ' 2730,4095-6370,4095.
                   d.Text移動Ｘ.Text = "-910" : d.Text移動Ｙ.Text = "455"
                   ' The Yes answer is set up before OK is clicked. The wait that follows comes
                   ' before the rows are checked.
                   Ui.Answer(DialogResult.Yes)
                   d.ButtonＯＫ.PerformClick()
                   Ui.Pump(700)
                   Assert.Contains("2730,4095-6370,4095", Board.Rows(2))
                   Assert.True(f.main_bord.Enabled AndAlso f.編集ToolStripMenuItem.Enabled)
                   App.Click(f.前に戻すToolStripMenuItem)
                   Assert.Equal(start, Board.Rows(2))
                   ' from one picked point to another
                   App.Click(f.全ＤＡＴＡ２ToolStripMenuItem)
                   ' Picking 3640,3640 and then 1820,1820 gives an offset of -1820,-1820. The
                   ' bottom edge ends at 1820,1820-5460,1820.
                   Board.ClickAt(3640, 3640) : Board.ClickAt(1820, 1820)
                   Assert.Contains("1820,1820-5460,1820", Board.Rows(2))
                   ' A right click ends the two-point mode. GroupBox2 must be enabled again
                   ' afterwards.
                   Board.ClickAt(0, 0, MouseButtons.Right)
                   Assert.True(f.GroupBox2.Enabled)
                   App.Click(f.前に戻す２ToolStripMenuItem)
                   Assert.Equal(start, Board.Rows(2))
                   ' the centre of floor 1 to the grid crossing near the origin
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.原点自動移動するToolStripMenuItem)
                   ' Both axes are shifted by -5460. For example, x 3640 becomes -1820 and y 6370
                   ' becomes 910.
                   Assert.Equal({"-1820,-1820--1820,910", "1820,-1820-1820,910", "-1820,-1820-1820,-1820", "-1820,910-1820,910"}, Board.Rows(2))
                   Assert.True(f.前に戻す３ToolStripMenuItem.Enabled)
                   App.Click(f.前に戻す３ToolStripMenuItem)
                   Assert.Equal(start, Board.Rows(2))
                   ' 前に戻す３ can be used once. It is disabled after its undo.
                   Assert.False(f.前に戻す３ToolStripMenuItem.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Delete_all_of_one_kind_on_this_floor_asks_and_leaves_the_other_floor()
        Ui.Run(Sub()
                   Dim f = Board.Floor1(traditional:=True)
                   App.Click(f.ToolStrip２階)
                   ' Floor 2 gets its own 910 square, so the test can check later that the
                   ' per-floor deletions leave it alone.
                   Board.ClickAt(0, 0) : Board.ClickAt(910, 910)
                   App.Click(f.ToolStrip１階)
                   Board.ClickAt(0, 0) : Board.ClickAt(1820, 1820)
                   f.RadioButton三角床.Checked = True
                   Board.ClickAt(1820, 0) : Board.ClickAt(3640, 0) : Board.ClickAt(1820, 1820)
                   f.RadioButton補助線.Checked = True
                   Board.ClickAt(0, -910) : Board.ClickAt(3640, -910)
                   f.RadioButton多角入力.Checked = True
                   Board.ClickAt(0, 0) : Board.ClickAt(3640, 0) : Board.ClickAt(0, 1820)
                   Board.ClickAt(0, 1820, MouseButtons.Right)
                   ' These count the rows of kinds 1, 2, 5 and 300 on the current floor. Each call
                   ' re-reads them.
                   Dim counts = Function() {1, 2, 5, 300}.Select(Function(k) Board.Rows(k).Count).ToArray()
                   ' One auxiliary line, four edges of the square, three edges of the triangle and
                   ' three edges of the closed three-point polygon.
                   Assert.Equal({1, 4, 3, 3}, counts())
                   Ui.Answer(DialogResult.No)
                   App.Click(f.補助線全削除ToolStripMenuItem)
                   ' Answering No to the confirmation leaves every count unchanged.
                   Assert.Equal({1, 4, 3, 3}, counts())
                   ' Each of the four deletions is confirmed with its own Yes, queued just before
                   ' its click.
                   For Each item In {f.補助線全削除ToolStripMenuItem, f.四角床全削除ToolStripMenuItem, f.三角床全削除ToolStripMenuItem, f.外周ライン削除ToolStripMenuItem}
                       Ui.Answer(DialogResult.Yes)
                       App.Click(item)
                   Next
                   Assert.Equal({0, 0, 0, 0}, counts())
                   ' Floor 2 still holds its square's four edges.
                   Assert.Equal(4, Board.Rows(2, 2).Count)
                   f.RadioButton部屋線消去.Checked = True
                   Board.ClickAt(0, 0) : Board.ClickAt(0, 910)
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton壁20.Checked = True
                   Board.ClickAt(0, 0) : Board.ClickAt(1820, 0)
                   Board.CloseAttr()
                   f.RadioButton柱入力.Checked = True
                   f.RadioButton単柱.Checked = True
                   Board.ClickAt(0, 0)
                   Board.CloseAttr()
                   f.RadioButton梁入力.Checked = True
                   f.RadioButton垂れ壁.Checked = True
                   Board.ClickAt(0, 0) : Board.ClickAt(910, 0)
                   Board.CloseAttr()
                   ' Kinds 11, 4, 6 and 74 each hold one row from the four entries drawn above.
                   Assert.Equal({1, 1, 1, 1}, {11, 4, 6, 74}.Select(Function(k) Board.Rows(k).Count).ToArray())
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.垂壁全削除ToolStripMenuItem)
                   ' Each delete-all item is clicked with its matching input mode selected.
                   f.RadioButton柱入力.Checked = True
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.単柱全削除ToolStripMenuItem)
                   f.RadioButton壁入力.Checked = True
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.耐力壁全削除ToolStripMenuItem)
                   f.RadioButton部屋線消去.Checked = True
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.部屋線消去全削除ToolStripMenuItem)
                   Assert.Equal({0, 0, 0, 0}, {11, 4, 6, 74}.Select(Function(k) Board.Rows(k).Count).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub Room_name_list_is_edited_saved_and_offered_again()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   App.Click(f.室名リストの修正ToolStripMenuItem)
                   Assert.True(f.Panel部屋名編集.Visible)
                   Assert.False(f.main_bord.Enabled)
                   ' One new name is added as the last line of the editable list.
                   f.Text部屋名編集.Text &= vbCrLf & "書斎"
                   Ui.Answer(DialogResult.Yes)
                   f.Button部屋名編集設定.PerformClick()
                   ' Confirming hides the panel and re-enables the board. The new name then
                   ' appears in List室名一覧.
                   Assert.False(f.Panel部屋名編集.Visible)
                   Assert.True(f.main_bord.Enabled)
                   Assert.Contains("書斎", f.List室名一覧.Items.Cast(Of Object).Select(Function(o) o.ToString()))
               End Sub)
    End Sub

    <Fact>
    Public Sub Data_outside_the_display_frame_is_deleted_and_the_frame_removed()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   Board.ClickAt(0, 0) : Board.ClickAt(1820, 1820)
                   ' Floor 1 has one square inside the frame drawn below and one square wholly
                   ' outside it, from 5460 to 7280.
                   Board.ClickAt(5460, 5460) : Board.ClickAt(7280, 7280)
                   App.Click(f.ToolStrip２階)
                   Board.ClickAt(5460, 0) : Board.ClickAt(7280, 1820)
                   f.RadioButton境界線.Checked = True
                   ' The frame spans -910,-910 to 3640,3640. The floor 2 square at x 5460 to 7280
                   ' lies outside it.
                   Board.ClickAt(-910, -910) : Board.ClickAt(3640, 3640)
                   ' Two Yes answers are queued for this deletion.
                   Ui.Answer(DialogResult.Yes, DialogResult.Yes)
                   App.Click(f.表示座標範囲外削除ToolStripMenuItem)
                   Assert.Equal({"0,0-0,1820", "1820,0-1820,1820", "0,0-1820,0", "0,1820-1820,1820"}, Board.Rows(2))
                   ' Only the square inside the frame survives on floor 1, and floor 2 is emptied.
                   Assert.Empty(Board.Rows(2, 2))
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.表示座標範囲線削除ToolStripMenuItem)
                   ' Removing the frame leaves 0 in KyokaiData(1,0). It also disables the removal
                   ' item.
                   Assert.Equal(0, CDbl(KyokaiData(1, 0)))
                   Assert.False(f.表示座標範囲線削除ToolStripMenuItem.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Walls_outside_the_perimeter_are_deleted_and_shown_again_in_the_review()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   f.RadioButton多角入力.Checked = True
                   ' A closed perimeter 3640 wide and 2730 deep. The right click at the last
                   ' corner ends the polygon.
                   Board.ClickAt(0, 0) : Board.ClickAt(3640, 0) : Board.ClickAt(3640, 2730) : Board.ClickAt(0, 2730)
                   Board.ClickAt(0, 2730, MouseButtons.Right)
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton壁20.Checked = True
                   Board.ClickAt(0, 0) : Board.ClickAt(3640, 0)
                   ' The first wall lies on the perimeter's bottom edge. This one stands at x
                   ' 5460, outside the 3640 limit.
                   Board.ClickAt(5460, 0) : Board.ClickAt(5460, 2730)
                   Board.CloseAttr()
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.外周ライン外削除ToolStripMenuItem)
                   Assert.Equal({"0,0-3640,0"}, Board.Rows(4))
                   ' The report names floor 1 and one deleted place.
                   Assert.Contains(Ui.Seen, Function(s) s.Contains("1 階、外周ライン外の壁等を、1 箇所"))
                   ' The board's ink before the review view. Turning the review off must restore
                   ' exactly this value.
                   Dim normal = Board.Ink()
                   f.Check表示切替.Checked = True
                   ' Checking Check表示切替 selects the 外周ライン外削除確認 view and changes what is drawn.
                   ' Unchecking it returns to 一般表示.
                   Assert.True(f.外周ライン外削除確認ToolStripMenuItem.Checked)
                   Assert.NotEqual(normal, Board.Ink())
                   f.Check表示切替.Checked = False
                   Assert.True(f.一般表示ToolStripMenuItem.Checked)
                   Assert.Equal(normal, Board.Ink())
               End Sub)
    End Sub

    <Fact>
    Public Sub A_floor_without_perimeter_is_reported_and_keeps_its_walls()
        ' Five corner points of a square from -100 to 4000. The last point repeats the first,
        ' which closes the loop.
        Dim c = {-100, -100, 4000, -100, 4000, 4000, -100, 4000, -100, -100}
        ' Builds four kind-300 rows, each joining corner e to corner e+1. For example, e=0 gives
        ' -100,-100 to 4000,-100.
        Dim perimeter = Enumerable.Range(0, 4).Select(Function(e) New Object() {300, c(e * 2), c(e * 2 + 1), c(e * 2 + 2), c(e * 2 + 3), 0, 2, 28, 1}).ToArray()
        Dim plan = FileTests.NewPlan(extra:=perimeter)
        Ui.Run(Sub()
                   Dim f = FileTests.StartFresh()
                   FileTests.OpenByDialog(f, plan)
                   App.Click(f.ToolStrip１階)
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.外周ライン外削除ToolStripMenuItem)
                   Assert.Contains(Ui.Seen, Function(s) s.Contains("2 階の外周ラインが、入力されていません。"))
                   ' Two walls remain on each floor, because the missing perimeter is reported
                   ' rather than deleting anything.
                   Assert.Equal(2, Board.Rows(4, 2).Count)
                   Assert.Equal(2, Board.Rows(4, 1).Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub View_toggles_switch_what_the_board_draws()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   Dim grid = Board.Ink()
                   App.Click(f.グリッド表示ToolStripMenuItem)
                   ' Hiding the grid clears GRIDONCHK, lowers the ink and disables the grid input
                   ' mode. Clicking again restores the same ink.
                   Assert.False(GRIDONCHK)
                   Assert.True(Board.Ink() < grid)
                   Assert.False(f.RadioButtonグリッド.Enabled)
                   App.Click(f.グリッド表示ToolStripMenuItem)
                   Assert.Equal(grid, Board.Ink())
                   ' Split in three, every third line (each 2 x 455) is solid: 1820 is, 2123 is not.
                   f.RadioButton３分割.Checked = True
                   ' The vertical and horizontal lines must agree: the one at 1820 is solid and
                   ' the one at 2123 is not, on both axes.
                   Assert.Equal({True, False, True, False}, {Solid(f, 1820, True), Solid(f, 2123, True), Solid(f, 1820, False), Solid(f, 2123, False)})
                   f.RadioButton補助線.Checked = True
                   Board.ClickAt(-3640, 0) : Board.ClickAt(3640, 2730)
                   Dim aux = Board.Ink()
                   ' The mode is moved off 補助線 before the auxiliary lines are hidden, because
                   ' hiding them disables that radio button.
                   f.RadioButton四角床.Checked = True
                   App.Click(f.補助線表示ToolStripMenuItem)
                   Assert.False(f.補助線表示ToolStripMenuItem.Checked)
                   Assert.True(Board.Ink() < aux)
                   Assert.False(f.RadioButton補助線.Enabled)
                   ' Each of these items must flip its Checked state on one click.
                   For Each item In {f.部屋名表示ToolStripMenuItem, f.床入力時柱壁表示ToolStripMenuItem, f.床入力時塗床表示ToolStripMenuItem, f.表示座標範囲線表示ToolStripMenuItem, f.建物外周３ｍ線表示ToolStripMenuItem, f.床外周ライン表示ToolStripMenu}
                       Dim was = item.Checked
                       App.Click(item)
                       Assert.NotEqual(was, item.Checked)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub Background_display_modes_are_exclusive()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   App.Click(f.バックデータ表示ToolStripMenuItem)
                   ' Exactly one of the three display items is checked after each click.
                   Assert.Equal({False, False, True}, {f.一般表示ToolStripMenuItem.Checked, f.一般バックデータ表示ToolStripMenuItem.Checked, f.バックデータ表示ToolStripMenuItem.Checked})
                   App.Click(f.一般バックデータ表示ToolStripMenuItem)
                   Assert.Equal({False, True, False}, {f.一般表示ToolStripMenuItem.Checked, f.一般バックデータ表示ToolStripMenuItem.Checked, f.バックデータ表示ToolStripMenuItem.Checked})
                   Board.ClickAt(0, 0) : Board.ClickAt(1820, 1820)
                   ' Drawing in the 一般バックデータ view still records the square's four edges.
                   Assert.Equal(4, Board.Rows(2).Count)
                   App.Click(f.一般表示ToolStripMenuItem)
                   Assert.Equal({True, False, False}, {f.一般表示ToolStripMenuItem.Checked, f.一般バックデータ表示ToolStripMenuItem.Checked, f.バックデータ表示ToolStripMenuItem.Checked})
               End Sub)
    End Sub

    ''' <summary>Whether the board shows the line through plan x = at (vertical) or y = at without a gap along 1820 mm (a pixel either side taken).</summary>
    Private Shared Function Solid(f As maincad, at As Double, vertical As Boolean) As Boolean
        ' The board image is sampled directly as a bitmap.
        Dim bmp = CType(f.main_bord.Image, Bitmap)
        ' There are 92 samples along the line, every 20 mm from 100 to 1920.
        For t = 100 To 1920 Step 20
            Dim p = If(vertical, Board.Pt(at, t), Board.Pt(t, at))
            ' The neighbours are taken across the line, one pixel left and right of a vertical
            ' line, or above and below a horizontal one.
            Dim d = If(vertical, New Size(1, 0), New Size(0, 1))
            ' A sample counts as a gap only when the pixel and both its neighbours are fully
            ' transparent. The first such gap ends the check with False.
            If bmp.GetPixel(p.X, p.Y).A = 0 And bmp.GetPixel((p - d).X, (p - d).Y).A = 0 And bmp.GetPixel((p + d).X, (p + d).Y).A = 0 Then Return False
        Next
        ' No gap was found at any sample, so the line is treated as solid.
        Return True
    End Function
End Class
