Imports System.IO
Imports System.Reflection
Imports WeldaVia

''' <summary>Mouse, keys and readouts of main_bord, at plan (mm) places, as a user gives them.</summary>
Friend Module Board
    ''' <summary>The board pixel of plan point (x, y) mm, by the transform GamenSaihyoji draws with.</summary>
    Friend Function Pt(x As Double, y As Double) As Point
        ' Pixel x is x times scaleFactor, plus half the width, plus GentenX board widths; y is
        ' negated because plan y grows upwards and pixel y grows downwards. With a width of 600,
        ' scaleFactor 0.05 and GentenX 0, x 1820 mm gives 91 + 300 = 391.
        Dim b = App.Main.main_bord
        Return New Point(CInt(x * scaleFactor + b.Width / 2 + b.Width * GentenX), CInt(-y * scaleFactor + b.Height / 2 + b.Height * GentenY))
    End Function

    ''' <summary>Raises MouseMove, MouseDown or MouseUp ("Move", "Down", "Up") on main_bord at pixel p.</summary>
    Friend Sub Raise(kind As String, p As Point, Optional button As MouseButtons = MouseButtons.Left)
        ' The protected OnMouse methods are called by reflection, so the board's handlers run
        ' without a real mouse or window focus.
        Dim m = GetType(Control).GetMethod("OnMouse" & kind, BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Down and Up carry one click, Move carries none, and the wheel delta is 0.
        m.Invoke(App.Main.main_bord, {New MouseEventArgs(button, If(kind = "Move", 0, 1), p.X, p.Y, 0)})
    End Sub

    ''' <summary>Moves to plan point (x, y) and clicks there.</summary>
    Friend Sub ClickAt(x As Double, y As Double, Optional button As MouseButtons = MouseButtons.Left)
        ' The move comes first, so the board sees the pointer at the point before the press, as it
        ' would with a user's mouse.
        Raise("Move", Pt(x, y))
        Raise("Down", Pt(x, y), button)
        Raise("Up", Pt(x, y), button)
        ' A short pump lets posted paints and timers run before the caller checks the result.
        Ui.Pump(20)
    End Sub

    ''' <summary>Presses at (x1, y1), drags to (x2, y2) and releases there.</summary>
    Friend Sub Drag(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
        ' Pressing at the first corner and releasing at the second frames a rectangle for the
        ' frame and area tools.
        Raise("Move", Pt(x1, y1))
        Raise("Down", Pt(x1, y1))
        Raise("Move", Pt(x2, y2))
        Raise("Up", Pt(x2, y2))
        Ui.Pump(20)
    End Sub

    ''' <summary>A key pressed on the board.</summary>
    Friend Sub Key(k As Keys)
        ' OnKeyDown is raised straight on the board, so no keyboard focus is needed.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(App.Main.main_bord, {New KeyEventArgs(k)})
        Ui.Pump(20)
    End Sub

    ''' <summary>Starts the program (two storeys, optionally 伝統構法 on the overview page) and opens floor 1.</summary>
    Friend Function Floor1(Optional traditional As Boolean = False) As maincad
        ' Dialogs left open by an earlier test are closed first: the attribute dialog, and
        ' OffsetBord, whose FormClosed gives back what maincad disabled.
        CloseAttr()
        If Global.WeldaVia.My.MyProject.Forms.m_OffsetBord IsNot Nothing Then Global.WeldaVia.My.MyProject.Forms.OffsetBord.Close()
        Dim f = App.Start(withoutSettings:=True)
        f.Radio２階建.Checked = True
        If traditional Then f.Radio伝統構法.Checked = True
        ' The wall spec lists the attribute dialog reads from the data folder.
        File.WriteAllLines(Path.Combine(KihonFolder, "外面要素.txt"), {"1 構造用合板", "2 石膏ボード"})
        ' Each line holds a code, a space and a name, the same form the dialog's combo items take.
        File.WriteAllLines(Path.Combine(KihonFolder, "芯要素.txt"), {"11 筋かい", "12 土塗り壁"})
        ' Opening floor 1 shows the board and makes floor 1 the floor that new rows go to.
        App.Click(f.ToolStrip１階)
        Return f
    End Function

    ''' <summary>The attribute dialog the board tools open (another helper's form), as it is now.</summary>
    Friend ReadOnly Property Attr As zokuseihensyu
        Get
            Return Global.WeldaVia.My.MyProject.Forms.zokuseihensyu
        End Get
    End Property

    ''' <summary>Closes the attribute dialog if it is open.</summary>
    Friend Sub CloseAttr()
        ' m_zokuseihensyu is tested first so that a closed dialog is not created only to be
        ' checked.
        If Global.WeldaVia.My.MyProject.Forms.m_zokuseihensyu IsNot Nothing AndAlso Attr.Visible Then Attr.Close()
        Ui.Pump(50)
    End Sub

    ''' <summary>Ends of the rows of CadData of kind code on floor k, as "x1,y1-x2,y2".</summary>
    Friend Function Rows(code As Integer, Optional k As Integer = 1) As List(Of String)
        Dim r As New List(Of String)
        ' Rows are read from 1 to LineCount in stored order, so tests compare whole sequences;
        ' column 0 is the kind code, column 8 the floor, and columns 1 to 4 the two ends.
        For i = 1 To LineCount
            If CadData(i, 0) = code AndAlso CadData(i, 8) = k Then r.Add(String.Format("{0},{1}-{2},{3}", CadData(i, 1), CadData(i, 2), CadData(i, 3), CadData(i, 4)))
        Next
        Return r
    End Function

    ''' <summary>The colour drawn on the board image at plan point (x, y).</summary>
    Friend Function Pixel(x As Double, y As Double, Optional dy As Integer = 0) As Color
        Dim p = Pt(x, y)
        ' Reads the drawn Image rather than the screen; dy shifts the sample that many pixels
        ' down.
        Return CType(App.Main.main_bord.Image, Bitmap).GetPixel(p.X, p.Y + dy)
    End Function

    ''' <summary>How many pixels of the board image are drawn on (every second one counted).</summary>
    Friend Function Ink() As Integer
        Dim bmp = CType(App.Main.main_bord.Image, Bitmap)
        Dim n = 0
        ' Every second column and row is sampled, a quarter of all pixels, and a pixel counts when
        ' its alpha is not 0.
        For x = 0 To bmp.Width - 1 Step 2
            For y = 0 To bmp.Height - 1 Step 2
                If bmp.GetPixel(x, y).A <> 0 Then n += 1
            Next
        Next
        Return n
    End Function

    ''' <summary>The colour on the screen at plan point (x, y), where the rubber bands are drawn.</summary>
    Friend Function ScreenPixel(x As Double, y As Double) As Color
        Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
            ' Rubber bands are drawn on the screen and not into the Image, so the pixel is copied
            ' from the screen at the board point.
            g.CopyFromScreen(App.Main.main_bord.PointToScreen(Pt(x, y)), Point.Empty, New Size(1, 1))
            Ui.Pump(20)
            Return bmp.GetPixel(0, 0)
        End Using
    End Function
End Module

''' <summary>Drawing-board input and navigation, from 1階 and a category.</summary>
Public Class BoardTests
    <Fact>
    Public Sub Rectangle_floor_takes_two_corners_on_the_grid_and_shows_its_area()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   Dim blank = Board.Pixel(1000, 1000)
                   ' Choosing a room name and raising Click on the list starts the rectangle floor
                   ' under that name, which is stored in column 5.
                   f.List室名一覧.SelectedItem = "和室"
                   GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.List室名一覧, {EventArgs.Empty})
                   ' The point 60, -50 snaps to the grid point 0, 0, and the status line then asks
                   ' for the end corner.
                   Board.ClickAt(60, -50)
                   Assert.Equal("　四角の終点を左クリック　　始点を取り消す場合は、右クリック", f.ToolStripStatusLabel1.Text)
                   ' The point 3600, 2700 snaps to 3640, 2730 (8 and 6 steps of 455), and the
                   ' floor is stored as four sides of kind 2.
                   Board.ClickAt(3600, 2700)
                   Assert.Equal({"0,0-0,2730", "3640,0-3640,2730", "0,0-3640,0", "0,2730-3640,2730"}, Board.Rows(2))
                   Assert.Equal("和室", CadData(1, 5))
                   ' 3.64 m × 2.73 m = 9.9372 m², shown as 9.94.
                   Assert.Equal("9.94", f.Label壁量Ｘ.Text)
                   ' The floor is filled, so a point inside it no longer shows the blank colour.
                   Assert.NotEqual(blank, Board.Pixel(1000, 1000))
               End Sub)
    End Sub

    <Fact>
    Public Sub Triangle_floor_takes_three_corners_and_adds_its_area()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   f.RadioButton三角床.Checked = True
                   Board.ClickAt(0, 0)
                   Board.ClickAt(1820, 0)
                   ' Two corners store nothing; the third closes the triangle as three sides of
                   ' kind 5.
                   Assert.Equal(0, LineCount)
                   Board.ClickAt(0, 2730)
                   Assert.Equal({"0,0-1820,0", "1820,0-0,2730", "0,2730-0,0"}, Board.Rows(5))
                   ' 1.82 × 2.73 / 2 = 2.4843 m² is shown as 2.49, so the figure is rounded up,
                   ' not to the nearest value.
                   Assert.Equal("2.49", f.Label壁量Ｘ.Text)
                   Assert.Equal("　三角の始点を左クリック", f.ToolStripStatusLabel1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Rubber_band_follows_the_mouse_on_the_screen_and_leaves_with_the_click()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   f.RadioButton補助線.Checked = True
                   ' Sampled on screen before the first point, so it can be compared once the band
                   ' passes through this point.
                   Dim before = Board.ScreenPixel(1365, 3185)
                   Board.ClickAt(0, 3185)
                   Board.Raise("Move", Board.Pt(2730, 3185))
                   Assert.NotEqual(before, Board.ScreenPixel(1365, 3185))
                   ' The readout shows 2727.2 while the pointer sits on the pixel for 2730: it
                   ' follows the pixel position, and only the click snaps.
                   Assert.Equal("2727.2", f.LabelＸ座標D.Text)
                   Board.ClickAt(2730, 3185)
                   Assert.Equal({"0,3185-2730,3185"}, Board.Rows(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub Helper_line_is_deleted_by_a_click_and_a_floor_comes_back_on_right_click()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   ' Two grid clicks with the default tool make a floor 1820 mm square.
                   Board.ClickAt(0, 0) : Board.ClickAt(1820, 1820)
                   f.RadioButton補助線.Checked = True
                   Board.ClickAt(-910, -910) : Board.ClickAt(2730, -910)
                   f.RadioButton単線削除.Checked = True
                   ' A click on the helper line deletes it; the next click, on the floor, deletes
                   ' all four sides and the area drops to 0.00.
                   Board.ClickAt(1365, -910)
                   Assert.Empty(Board.Rows(1))
                   Board.ClickAt(910, 910)
                   Assert.Empty(Board.Rows(2))
                   Assert.Equal("0.00", f.Label壁量Ｘ.Text)
                   ' A right click on the same spot brings the floor back: 1.82² = 3.3124 m²,
                   ' shown as 3.32.
                   Board.ClickAt(910, 910, MouseButtons.Right)
                   Assert.Equal(4, Board.Rows(2).Count)
                   Assert.Equal("3.32", f.Label壁量Ｘ.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Floor_move_and_copy_go_by_base_point_and_target()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   Board.ClickAt(0, 0) : Board.ClickAt(1820, 1820)
                   f.RadioButton移動.Checked = True
                   ' The first click picks the floor, then base 0,0 and target 910,0 shift it 910
                   ' mm to the right.
                   Board.ClickAt(910, 910)
                   Board.ClickAt(0, 0) : Board.ClickAt(910, 0)
                   Assert.Equal({"910,0-910,1820", "2730,0-2730,1820", "910,0-2730,0", "910,1820-2730,1820"}, Board.Rows(2))
                   f.RadioButton複写.Checked = True
                   ' Cancelled after its base point, a copy adds no line.
                   Board.ClickAt(1820, 910) : Board.ClickAt(910, 0)
                   Dim lines = LineCount
                   Board.ClickAt(0, 0, MouseButtons.Right)
                   Assert.Equal(lines, LineCount)
                   Board.ClickAt(1820, 910)
                   ' Base 910,0 and two targets make two copies, 2730 and 5460 below, and the two
                   ' right clicks end the tool: three squares give 12 sides and 3 × 3.3124 =
                   ' 9.9372 m², shown as 9.94.
                   Board.ClickAt(910, 0) : Board.ClickAt(910, -2730) : Board.ClickAt(910, -5460)
                   Board.ClickAt(0, 0, MouseButtons.Right) : Board.ClickAt(0, 0, MouseButtons.Right)
                   Assert.Equal(12, Board.Rows(2).Count)
                   Assert.Contains("910,-5460-2730,-5460", Board.Rows(2))
                   Assert.Equal("9.94", f.Label壁量Ｘ.Text)
                   ' A wall held for a move shows its multiplier above it, here side 2 at 2.5.
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton壁20.Checked = True
                   Board.ClickAt(0, 5460) : Board.ClickAt(3640, 5460)
                   Board.CloseAttr()
                   ' Set straight in CadData: slots 1 and 3 are empty (-1), and slot 2 has code 60
                   ' with strength 2.5 in column 14.
                   CadData(LineCount, 27) = -1 : CadData(LineCount, 28) = 60 : CadData(LineCount, 29) = -1 : CadData(LineCount, 14) = 2.5
                   f.RadioButton移動.Checked = True
                   ' Dragged without a pause: the highlight is drawn on the screen until the next repaint.
                   Board.Raise("Move", Board.Pt(-500, 5000)) : Board.Raise("Down", Board.Pt(-500, 5000))
                   Board.Raise("Move", Board.Pt(4000, 6000)) : Board.Raise("Up", Board.Pt(4000, 6000))
                   Dim label = 0
                   Using shot As New Bitmap(20, 10), g = Graphics.FromImage(shot)
                       ' A 20 × 10 px area is copied from the screen, starting 300 mm left of and
                       ' 400 mm above the middle of the wall; more than five magenta pixels there
                       ' count as the label.
                       g.CopyFromScreen(f.main_bord.PointToScreen(Board.Pt(1820 - 300, 5460 + 400)), Point.Empty, shot.Size)
                       For x = 0 To 19
                           For y = 0 To 9
                               If shot.GetPixel(x, y).ToArgb() = Color.Magenta.ToArgb() Then label += 1
                           Next
                       Next
                   End Using
                   Assert.True(label > 5, label.ToString())
               End Sub)
    End Sub

    <Fact>
    Public Sub Parallel_copy_and_move_take_the_distance_from_OffsetBord_and_its_close_returns_to_select()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   f.RadioButton補助線.Checked = True
                   Board.ClickAt(0, 0) : Board.ClickAt(3640, 0)
                   f.RadioButton平行複写.Checked = True
                   Dim ob = Global.WeldaVia.My.MyProject.Forms.OffsetBord
                   Assert.True(ob.Visible)
                   ' OffsetBord_Load has run, and maincad has disabled its input panels.
                   Assert.False(f.GroupBox2.Enabled)
                   Board.ClickAt(1820, 0)
                   ' With the distance box empty, the pick only shows this notice, which the check
                   ' finds in Ui.Seen.
                   Assert.Contains("注意: 距離が、入力されていません。", Ui.Seen)
                   ob.Text平行距離.Text = "910"
                   ' Pick the line, then a point on the side to copy towards: y 1500 is above it,
                   ' so the copy lands 910 above, at y 910.
                   Board.ClickAt(1820, 0) : Board.ClickAt(1820, 1500)
                   Assert.Equal({"0,0-3640,0", "0,910-3640,910"}, Board.Rows(1))
                   ob.Radio移動.Checked = True
                   ' In move mode the line at y 910 moves a further 910 towards the side clicked
                   ' at y 2000.
                   Board.ClickAt(1820, 910) : Board.ClickAt(1820, 2000)
                   Assert.Equal({"0,0-3640,0", "0,1820-3640,1820"}, Board.Rows(1))
                   ' A right click ends the tool: the form closes, and its FormClosed enables
                   ' everything again and checks 選択.
                   Board.ClickAt(1820, 5000, MouseButtons.Right)
                   Assert.False(ob.Visible)
                   Assert.True(f.RadioButton選択.Checked)
                   Assert.True(f.GroupBox2.Enabled AndAlso f.main_bord.Enabled AndAlso f.編集ToolStripMenuItem.Enabled)
                   ' Undo takes back the move, so the copy at y 910 returns.
                   App.Click(f.戻るToolStripMenuItem)
                   Assert.Equal({"0,0-3640,0", "0,910-3640,910"}, Board.Rows(1))
                   ' its close box ends the tool the same way
                   f.RadioButton平行複写.Checked = True
                   ' Closed by code, as through its close box; FormClosed sees WorkStyle 18 and
                   ' checks 選択.
                   Global.WeldaVia.My.MyProject.Forms.OffsetBord.Close()
                   Assert.True(f.RadioButton選択.Checked AndAlso f.GroupBox2.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Numeric_floor_input_places_the_size_set_in_the_dialog_and_select_opens_the_attributes()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   f.RadioButton数値入力.Checked = True
                   ' Choosing numeric input opens the attribute dialog with this title.
                   Assert.Equal("床数値入力", Board.Attr.Text)
                   Board.Attr.TextＸ方向長.Text = "2730" : Board.Attr.TextＹ方向長.Text = "1820"
                   ' 設定 takes the 2730 × 1820 size, which the next click places.
                   Board.Attr.Button設定.PerformClick()
                   Ui.Pump()
                   Board.ClickAt(910, 910)
                   ' The size set in the dialog, placed at its base point on the click.
                   Assert.Equal(4, Board.Rows(2).Count)
                   ' Rows 1 and 2 are the left and right sides, so their x difference and row 1's
                   ' y span give the size that was set.
                   Assert.Equal({2730.0, 1820.0}, {CDbl(CadData(2, 1) - CadData(1, 1)), CDbl(CadData(1, 4) - CadData(1, 2))})
                   Assert.InRange(910.0, CDbl(CadData(1, 1)), CDbl(CadData(2, 1)))
                   Assert.InRange(910.0, CDbl(CadData(1, 2)), CDbl(CadData(1, 4)))
                   ' 2.73 × 1.82 = 4.9686 m², shown as 4.97.
                   Assert.Equal("4.97", f.Label壁量Ｘ.Text)
                   f.RadioButton選択.Checked = True
                   Board.ClickAt(1500, 1500)
                   Assert.True(Board.Attr.Visible)
                   ' Under 選択, a click inside the floor opens the attribute dialog and marks row 1
                   ' with 5 in column 7.
                   Assert.Equal(5, CadData(1, 7))
                   Board.CloseAttr()
                   ' Closing the dialog enables the input group again.
                   Assert.True(f.GroupBox2.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Triangle_edit_moves_the_framed_corner_and_undo_puts_it_back()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   f.RadioButton三角床.Checked = True
                   Board.ClickAt(0, 0) : Board.ClickAt(1820, 0) : Board.ClickAt(0, 1820)
                   f.RadioButton三角編集.Checked = True
                   ' The drag frames only the corner at 0,1820, and the status line then asks for
                   ' the base point.
                   Board.Drag(-300, 1500, 300, 2100)
                   Assert.Equal("　基準点を左クリック　取り消しは、右クリック", f.ToolStripStatusLabel1.Text)
                   ' A base at the corner and a target 910 to its right move that corner, and both
                   ' sides meeting there follow it.
                   Board.ClickAt(0, 1820) : Board.ClickAt(910, 1820)
                   Assert.Equal({"0,0-1820,0", "1820,0-910,1820", "910,1820-0,0"}, Board.Rows(5))
                   ' ToolStrip戻る restores the three original sides.
                   App.Click(f.ToolStrip戻る)
                   Assert.Equal({"0,0-1820,0", "1820,0-0,1820", "0,1820-0,0"}, Board.Rows(5))
               End Sub)
    End Sub

    <Fact>
    Public Sub Measure_frame_perimeter_line_and_its_coordinates()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   f.RadioButton計測.Checked = True
                   Board.ClickAt(0, 0) : Board.ClickAt(3640, 2730)
                   ' 0,0 to 3640,2730 is a 3-4-5 triangle in steps of 910 mm: √(3640² + 2730²) =
                   ' 4550, shown with a thousands separator.
                   Assert.Equal("4,550.0", f.Label計測表示.Text)
                   f.RadioButton境界線.Checked = True
                   Board.ClickAt(-1820, -1820) : Board.ClickAt(5460, 4550)
                   ' Row 1 of KyokaiData is the frame's first side, the left edge from -1820,-1820
                   ' up to -1820,4550; column 0 is checked as stored.
                   Assert.Equal({1000.0, -1820.0, -1820.0, -1820.0, 4550.0}, {CDbl(KyokaiData(1, 0)), CDbl(KyokaiData(1, 1)), CDbl(KyokaiData(1, 2)), CDbl(KyokaiData(1, 3)), CDbl(KyokaiData(1, 4))})
                   f.RadioButton多角入力.Checked = True
                   Board.ClickAt(0, 0) : Board.ClickAt(3640, 0) : Board.ClickAt(3640, 2730) : Board.ClickAt(0, 2730)
                   ' The right click closes the polygon: the fourth side runs back to the first
                   ' point, all four sides are stored as kind 300, and floor 1's perimeter flag is
                   ' set.
                   Board.ClickAt(0, 2730, MouseButtons.Right)
                   Assert.Equal({"0,0-3640,0", "3640,0-3640,2730", "3640,2730-0,2730", "0,2730-0,0"}, Board.Rows(300))
                   Assert.True(GaisyuChk(1))
                   f.RadioButton外周点.Checked = True
                   ' The 外周点 pick snaps to the nearest perimeter corner and writes it into the
                   ' move boxes.
                   Board.ClickAt(3600, 2700)
                   Assert.Equal({"3640", "2730"}, {f.Text属性移動Ｘ.Text, f.Text属性移動Ｙ.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub Bearing_wall_input_stores_the_X_or_Y_wall_with_its_drag_readouts()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton壁20.Checked = True
                   Assert.Equal("耐力壁仕様", Board.Attr.Text)
                   Board.ClickAt(0, 0)
                   ' The readout shows 1818.1 for a target of 1820, because it follows the
                   ' pointer's pixel and only the click snaps.
                   Board.Raise("Move", Board.Pt(0, 1820))
                   Assert.Equal("1818.1", f.LabelＹ座標D.Text)
                   Board.ClickAt(0, 1820)
                   Board.ClickAt(0, 0) : Board.ClickAt(2730, 0)
                   Assert.Equal({"0,0-0,1820", "0,0-2730,0"}, Board.Rows(4))
                   ' Column 12 is 2 for the wall along Y and 1 for the wall along X, and column 11
                   ' holds the reverse.
                   Assert.Equal({2, 1}, {CadData(1, 12), CadData(2, 12)})
                   Assert.Equal({1, 2}, {CadData(1, 11), CadData(2, 11)})
                   ' The wall is drawn into the Image in a colour other than white.
                   Assert.NotEqual(Color.White.ToArgb(), Board.Pixel(1365, 0).ToArgb())
                   ' A right click ends wall input and hides the dialog.
                   Board.ClickAt(0, 0, MouseButtons.Right)
                   Assert.False(Board.Attr.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Wall_select_multi_edit_area_delete_and_numeric_wall()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton壁20.Checked = True
                   Board.ClickAt(0, 0) : Board.ClickAt(3640, 0)
                   Board.ClickAt(0, 0) : Board.ClickAt(0, 2730)
                   Board.ClickAt(5460, 0) : Board.ClickAt(5460, 2730)
                   Board.CloseAttr()
                   ' With the palette closed the tool is 選択, so clicking the wall opens the edit
                   ' dialog and marks the wall with 5.
                   Board.ClickAt(1820, 0)
                   Assert.Equal("　属性編集", Board.Attr.Text)
                   Assert.Equal(5, CadData(1, 7))
                   Board.CloseAttr()
                   ' 選択解除 changes the mark to 19.
                   App.Click(f.選択解除ToolStripMenuItem)
                   Assert.Equal(19, CadData(1, 7))
                   f.RadioButton選択2.Checked = True
                   ' The frame holds the first two walls but not the one at x 5460.
                   Board.Drag(-500, -500, 4000, 3000)
                   Assert.Equal({5, 5, 0}, {CadData(1, 7), CadData(2, 7), CadData(3, 7)})
                   Assert.True(Board.Attr.Visible)
                   Board.CloseAttr()
                   f.RadioButtonエリア削除.Checked = True
                   ' Area delete with a frame around the third wall only; the right click then
                   ' brings that wall back.
                   Board.Drag(5000, -500, 6000, 3000)
                   Assert.Equal(2, Board.Rows(4).Count)
                   Board.ClickAt(0, 0, MouseButtons.Right)
                   Assert.Contains("5460,0-5460,2730", Board.Rows(4))
                   f.RadioButton数値入力.Checked = True
                   Assert.Equal("耐力壁数値入力", Board.Attr.Text)
                   Board.Attr.TextＸ方向長.Text = "1820"
                   Board.Attr.Button設定.PerformClick()
                   Ui.Pump()
                   ' The numeric wall takes its length of 1820 from the dialog and starts at the
                   ' click.
                   Board.ClickAt(0, 2730)
                   Assert.Contains("0,2730-1820,2730", Board.Rows(4))
               End Sub)
    End Sub

    <Fact>
    Public Sub Column_input_under_the_traditional_method()
        Ui.Run(Sub()
                   Dim f = Board.Floor1(traditional:=True)
                   f.RadioButton柱入力.Checked = True
                   f.RadioButton単柱.Checked = True
                   Assert.Equal("柱仕様", Board.Attr.Text)
                   ' A single column snaps 1800,30 to the grid point 1820,0 and is stored as a
                   ' zero-length row of kind 6.
                   Board.ClickAt(1800, 30)
                   Assert.Equal({"1820,0-1820,0"}, Board.Rows(6))
               End Sub)
    End Sub

    <Fact>
    Public Sub Hanging_wall_with_the_crossing_snap_lands_on_the_crossing_of_two_walls()
        Ui.Run(Sub()
                   Dim f = Board.Floor1(traditional:=True)
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton壁20.Checked = True
                   Board.ClickAt(0, 0) : Board.ClickAt(5460, 0)
                   Board.ClickAt(1820, -1820) : Board.ClickAt(1820, 1820)
                   Board.ClickAt(3640, -1820) : Board.ClickAt(3640, 1820)
                   Board.CloseAttr()
                   f.RadioButton梁入力.Checked = True
                   f.RadioButton垂れ壁.Checked = True
                   Assert.Equal("垂壁・腰壁仕様", Board.Attr.Text)
                   f.RadioButton交点.Checked = True
                   ' With the crossing snap, the picks near 1820,0 and 3640,0 land on the
                   ' crossings of the long wall with the two cross walls; hanging walls are kind
                   ' 74.
                   Board.ClickAt(1700, 120)
                   Board.ClickAt(3500, -90)
                   Assert.Equal({"1820,0-3640,0"}, Board.Rows(74))
                   f.RadioButtonグリッド.Checked = True
                   ' Back on the grid snap, a second hanging wall runs from 1820,1820 to
                   ' 3640,1820.
                   Board.ClickAt(1820, 1820) : Board.ClickAt(3640, 1820)
                   ' Picking one hanging wall and then the other leaves only the second selected.
                   f.RadioButton選択.Checked = True
                   Board.ClickAt(2730, 0) : Board.ClickAt(2730, 1820)
                   Assert.Equal({"1820,0-3640,0", "1820,1820-3640,1820"}, Board.Rows(74))
                   ' Column 10 is 0 on the first hanging wall and 4 on the second, and closing the
                   ' dialog clears it to 0.
                   Assert.Equal({0, 4}, {CadData(LineCount - 1, 10), CadData(LineCount, 10)})
                   Board.CloseAttr()
                   Assert.Equal(0, CadData(LineCount, 10))
               End Sub)
    End Sub

    <Fact>
    Public Sub Room_line_erase_draws_erase_lines()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   Board.ClickAt(0, 0) : Board.ClickAt(3640, 2730)
                   f.RadioButton部屋線消去.Checked = True
                   ' The status shows 消去線 while this tool is on, and its lines are stored as kind
                   ' 11.
                   Assert.Equal("消去線", f.ToolStripStatusLabel3.Text)
                   Board.ClickAt(1820, 0) : Board.ClickAt(1820, 2730)
                   Assert.Equal({"1820,0-1820,2730"}, Board.Rows(11))
               End Sub)
    End Sub

    <Fact>
    Public Sub Floor_buttons_switch_the_page_and_the_floor_new_rows_go_to()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   Assert.True(f.main_bord.Visible)
                   Assert.False(f.TabControl1.Visible)
                   App.Click(f.ToolStrip２階)
                   ' Kaisu follows the floor button, so rows drawn now carry 2 in column 8.
                   Assert.Equal(2, Kaisu)
                   Board.ClickAt(0, 0) : Board.ClickAt(1820, 1820)
                   Assert.Equal(4, Board.Rows(2, 2).Count)
                   Assert.Equal("3.32", f.Label壁量Ｘ.Text)
                   App.Click(f.ToolStrip１階)
                   ' The area label counts only the floor shown: 3.32 on floor 2, 0.00 on floor 1.
                   Assert.Equal("0.00", f.Label壁量Ｘ.Text)
                   App.Click(f.ToolStrip概要)
                   ' 概要 hides the board and shows the tab pages.
                   Assert.False(f.main_bord.Visible)
                   Assert.True(f.TabControl1.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Zoom_and_pan_by_toolbar_keys_and_wheel_and_home_resets()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   Dim s0 = scaleFactor
                   App.Click(f.ToolStrip拡大１)
                   ' Each zoom step changes scaleFactor by 0.005.
                   Assert.Equal(s0 + 0.005, scaleFactor, 4)
                   App.Click(f.ToolStrip縮小)
                   Assert.Equal(s0, scaleFactor, 4)
                   App.Click(f.ToolStrip上移動)
                   App.Click(f.ToolStrip右移動)
                   ' Each pan step moves the origin by a tenth of the board: up raises GentenY to
                   ' 0.1, and right lowers GentenX to -0.1.
                   Assert.Equal({0.1, -0.1}, {Math.Round(GentenY, 2), Math.Round(GentenX, 2)})
                   ' The Left key moves GentenX back by the same 0.1.
                   Board.Key(Keys.Left)
                   Assert.Equal(0, Math.Round(GentenX, 2))
                   Board.Key(Keys.PageUp)
                   Assert.Equal(s0 + 0.005, scaleFactor, 4)
                   ' A wheel delta of -120 zooms out by one step.
                   GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.main_bord, {New MouseEventArgs(MouseButtons.None, 0, 300, 300, -120)})
                   Assert.Equal(s0, scaleFactor, 4)
                   ' Home resets the scale and both offsets.
                   Board.Key(Keys.Home)
                   Assert.Equal({s0, 0, 0}, {scaleFactor, GentenX, GentenY})
                   App.Click(f.ToolStrip拡大２)
                   ' 拡大２ zooms in on the clicked point to scaleFactor 0.058; by Pt, bringing x
                   ' 1820 to the middle needs GentenX = -1820·s/width, below 0, and bringing y
                   ' 1820 needs GentenY = 1820·s/height, above 0, which are the signs checked.
                   Board.ClickAt(1820, 1820)
                   Assert.Equal(0.058, scaleFactor, 4)
                   Assert.True(GentenX < 0 AndAlso GentenY > 0)
                   ' 標準 resets the view as Home does.
                   App.Click(f.ToolStrip標準)
                   Assert.Equal({s0, 0, 0}, {scaleFactor, GentenX, GentenY})
               End Sub)
    End Sub

    <Fact>
    Public Sub Snap_modes_put_the_pick_on_grid_end_crossing_midpoint_line_and_perpendicular()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   f.RadioButton補助線.Checked = True
                   Board.ClickAt(0, 0) : Board.ClickAt(3640, 0)
                   Board.ClickAt(1820, -1820) : Board.ClickAt(1820, 1820)
                   Board.ClickAt(0, 2730) : Board.ClickAt(3640, 2730)
                   ' grid: split 2 snaps to 455, split 4 also to its halves
                   Board.ClickAt(130, 120)
                   Assert.Equal({"0", "0"}, {f.LabelＸ座標.Text, f.LabelＹ座標.Text})
                   Board.ClickAt(0, 0, MouseButtons.Right)
                   f.RadioButton４分割.Checked = True
                   ' With split 4 the step is 227.5, and 1000 is nearest to 910 (4 steps) rather
                   ' than 1137.5.
                   Board.ClickAt(1000, 1000)
                   Assert.Equal({"910", "910"}, {f.LabelＸ座標.Text, f.LabelＹ座標.Text})
                   Board.ClickAt(0, 0, MouseButtons.Right)
                   ' Each tuple holds a snap key, a click near a feature, and the X and Y readouts
                   ' expected, where an empty X is not checked; each pick is then dropped with a
                   ' right click, so no row is added.
                   For Each c In {Tuple.Create(Keys.F3, 3600.0, 60.0, "3640", "0"), Tuple.Create(Keys.F4, 1780.0, 40.0, "1820", "0"), Tuple.Create(Keys.F7, 300.0, 2760.0, "1820", "2730"), Tuple.Create(Keys.F5, 1000.0, 2800.0, "", "2730")}
                       Board.Key(c.Item1)
                       Board.ClickAt(c.Item2, c.Item3)
                       If c.Item4 <> "" Then Assert.Equal(c.Item4, f.LabelＸ座標.Text)
                       Assert.Equal(c.Item5, f.LabelＹ座標.Text)
                       Board.ClickAt(0, 0, MouseButtons.Right)
                   Next
                   Board.Key(Keys.F2)
                   Board.ClickAt(500, 1000)
                   Board.Key(Keys.F6)
                   Board.ClickAt(2500, 40)
                   ' Row 4's two ends share their x, and its end lies at y 0, the foot of the
                   ' perpendicular on the first line.
                   Assert.Equal(CadData(4, 1), CadData(4, 3))
                   Assert.Equal(0, CadData(4, 2))
               End Sub)
    End Sub

    <Fact>
    Public Sub Floor_below_shows_in_grey_in_wall_input()
        Ui.Run(Sub()
                   Dim f = Board.Floor1()
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton壁20.Checked = True
                   Board.ClickAt(0, 910) : Board.ClickAt(3640, 910)
                   Board.CloseAttr()
                   App.Click(f.ToolStrip２階)
                   f.RadioButton壁入力.Checked = True
                   ' Sampled one pixel below the line of the floor 1 wall, with only floor 2
                   ' shown.
                   Dim alone = Board.Pixel(1820, 910, 1)
                   f.RadioButton下階.Checked = True
                   Ui.Pump()
                   Dim below = Board.Pixel(1820, 910, 1)
                   Assert.NotEqual(alone, below)
                   ' Under 下階 the floor below shows there in a grey (R = G = B), and 当階 brings
                   ' back the plain colour.
                   Assert.Equal({below.R, below.R}, {below.G, below.B})
                   f.RadioButton当階.Checked = True
                   Assert.Equal(alone, Board.Pixel(1820, 910, 1))
               End Sub)
    End Sub
End Class
