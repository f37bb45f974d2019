Imports System.IO
Imports System.Reflection
Imports WeldaVia

''' <summary>Job I: the attribute dialog zokuseihensyu for walls, columns and hanging walls.</summary>
Public Class AttributeDialogTests
    ''' <summary>
    ''' Read through My.Forms on each use, so once the dialog has been closed the next access gives
    ''' a new default instance rather than the closed form.
    ''' </summary>
    Private Shared ReadOnly Property Dialog As zokuseihensyu
        Get
            Return Global.WeldaVia.My.MyProject.Forms.zokuseihensyu
        End Get
    End Property

    ''' <summary>Starts the program (without the dialogs an earlier test left open) on floor 1.</summary>
    Private Shared Function StartWithSpecLists() As maincad
        ' The backing fields are tested first because reading the properties would create the
        ' forms only to drop them; setting a property to Nothing makes the next use build a fresh
        ' dialog.
        With Global.WeldaVia.My.MyProject.Forms
            If .m_zokuseihensyu IsNot Nothing Then .zokuseihensyu = Nothing
            If .m_zokuseihensyu1 IsNot Nothing Then .zokuseihensyu1 = Nothing
        End With
        ' Without a settings file the program starts from its defaults, so palette choices saved
        ' by an earlier test do not carry over.
        Dim f = App.Start(withoutSettings:=True)
        App.Click(f.ToolStrip１階)
        Return f
    End Function

    ''' <summary>A left click (press and release) on the board at plan point x, y (mm).</summary>
    Private Shared Sub ClickBoard(x As Double, y As Double)
        Board.ClickAt(x, y)
        Ui.Pump()
    End Sub

    ''' <summary>Draws a bearing wall with the palette's current spec and colour.</summary>
    Private Shared Sub DrawWall(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
        ' Two clicks make one wall: the first fixes its start, the second its end and stores the
        ' row.
        ClickBoard(x1, y1)
        ClickBoard(x2, y2)
    End Sub

    ''' <summary>Closes the input palette (back to 選択) and clicks an element to edit it.</summary>
    Private Shared Sub EditAt(x As Double, y As Double)
        ' Closing the palette returns the board to 選択, so the next click picks an element instead
        ' of starting a new one.
        Dialog.Close()
        Ui.Pump()
        ClickBoard(x, y)
        Ui.Pump(700) ' the dialog's timer fills it from the picked element
    End Sub

    <Fact>
    Public Sub Wall_spec_and_colour_chosen_in_the_dialog_are_set_on_the_wall()
        Ui.Run(Sub()
                   Dim f = StartWithSpecLists()
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton壁20.Checked = True
                   Ui.Pump()
                   Assert.True(Dialog.Visible)
                   ' These entries come from the spec lists that App.Start copies into the data
                   ' folder.
                   Assert.Contains("58 窓型開口壁", Dialog.Combo耐震Ｃｏｎ2.Items.Cast(Of String))
                   DrawWall(0, 0, 3640, 0)
                   EditAt(1820, 0)
                   ' Slot 1 gets code 4 and slot 2 gets code 60, with its strength typed as 1.5 in
                   ' Text耐力2.
                   Dialog.Combo耐震Ｃｏｎ1.Text = "4 壁要素4"
                   Dialog.Combo耐震Ｃｏｎ2.Text = "60 耐力値入力"
                   Dialog.Text耐力2.Text = "1.5"
                   ' Radio色3 carries tag 13, the colour code expected in column 9 below.
                   Dialog.Radio色3.Checked = True
                   Assert.Equal("4.30", Dialog.Label耐震Ｃｏｎ合計.Text)
                   Dialog.Button設定.PerformClick()
                   ' Columns 27 and 28 hold the codes of slots 1 and 2, and column 14 holds the
                   ' strength typed for slot 2; row 1 is the only wall.
                   Assert.Equal({"4", "60"}, {CStr(CadData(1, 27)), CStr(CadData(1, 28))})
                   Assert.Equal(1.5, CDbl(CadData(1, 14)))
                   Assert.Equal(13, CInt(CadData(1, 9)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Wall_colour_follows_the_checked_radio_and_an_opening_wall_forces_the_first()
        Ui.Run(Sub()
                   Dim f = StartWithSpecLists()
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton壁20.Checked = True
                   Ui.Pump()
                   ' Chosen before drawing, so the new wall stores this radio's tag 17.
                   Dialog.Radio色7.Checked = True
                   DrawWall(0, 0, 3640, 0)
                   Assert.Equal(17, CInt(CadData(1, 9)))
                   ' Picking the opening wall in slot 1 also fills slot 3 with it, and the wall
                   ' drawn next gets colour code 10 even though Radio色7 was checked.
                   Dialog.Combo耐震Ｃｏｎ1.Text = "58 窓型開口壁"
                   Assert.Equal("58 窓型開口壁", Dialog.Combo耐震Ｃｏｎ3.Text)
                   DrawWall(0, 1820, 3640, 1820)
                   Assert.Equal(10, CInt(CadData(2, 9)))
                   ' Editing the first wall shows and keeps its own colour, not the palette's.
                   EditAt(1820, 0)
                   ' Editing the first wall checks Radio色7 from its stored 17, so 設定 writes 17
                   ' again.
                   Assert.True(Dialog.Radio色7.Checked)
                   Dialog.Button設定.PerformClick()
                   Assert.Equal(17, CInt(CadData(1, 9)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Clear_stores_no_spec_and_all_unknown_fills_code_1()
        Ui.Run(Sub()
                   Dim f = StartWithSpecLists()
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton壁20.Checked = True
                   Ui.Pump()
                   ' The unknown button puts code 1 into all three slots, and DrawWall then stores
                   ' that code in columns 27 to 29.
                   Dialog.Button耐震Ｃｏｎ不明.PerformClick()
                   Assert.Equal("2.00", Dialog.Label耐震Ｃｏｎ合計.Text)
                   DrawWall(0, 0, 3640, 0)
                   Assert.Equal({"1", "1", "1"}, {CStr(CadData(1, 27)), CStr(CadData(1, 28)), CStr(CadData(1, 29))})
                   EditAt(1820, 0)
                   Dialog.Combo耐震Ｃｏｎ3.Text = "60 耐力値入力"
                   Dialog.Text耐力3.Text = "2"
                   ' Clearing sets all three SelectedIndex values to -1, so the combo text empties
                   ' and the strength box hides, although slot 3 held 60 with 2 typed in.
                   Dialog.Button耐震Ｃｏｎクリア.PerformClick()
                   Assert.Equal("", Dialog.Combo耐震Ｃｏｎ3.Text)
                   Assert.False(Dialog.Text耐力3.Visible)
                   Dialog.Button設定.PerformClick()
                   ' After 設定 an empty slot is stored as -1 in columns 27 to 29, and its strength
                   ' as 0 in columns 13 to 15.
                   Assert.Equal({-1, -1, -1, 0, 0, 0}, {27, 28, 29, 13, 14, 15}.Select(Function(c) CInt(CadData(1, c))))
               End Sub)
    End Sub

    <Fact>
    Public Sub Spec_load_takes_the_spec_of_the_wall_clicked_next()
        Ui.Run(Sub()
                   Dim f = StartWithSpecLists()
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton壁20.Checked = True
                   Ui.Pump()
                   ' Cleared first, so the wall at y 0 carries no spec and the values read in
                   ' later can only come from the second wall.
                   Dialog.Button耐震Ｃｏｎクリア.PerformClick()
                   DrawWall(0, 0, 3640, 0)
                   Dialog.Combo耐震Ｃｏｎ2.Text = "7 壁要素7"
                   Dialog.Radio色6.Checked = True
                   ' The second wall gets code 7 in slot 2 and colour 16 from Radio色6.
                   DrawWall(0, 1820, 3640, 1820)
                   EditAt(1820, 0)
                   Dialog.Check仕様読込.Checked = True
                   Assert.True(SiyoYomikomiChk)
                   ' With the flag set, this click on the second wall copies that wall's spec into
                   ' the dialog and unchecks the box; the element being edited stays row 1.
                   ClickBoard(1820, 1820)
                   Assert.False(Dialog.Check仕様読込.Checked)
                   Assert.Equal("7 壁要素7", Dialog.Combo耐震Ｃｏｎ2.Text)
                   Dialog.Button設定.PerformClick()
                   ' Row 1 now holds the loaded values: -1 for the two empty slots, 7 in slot 2,
                   ' and 16 in column 9.
                   Assert.Equal({"-1", "7", "-1", "16"}, {27, 28, 29, 9}.Select(Function(c) CStr(CadData(1, c))))
               End Sub)
    End Sub

    <Fact>
    Public Sub Column_and_hanging_wall_store_the_chosen_classes()
        Ui.Run(Sub()
                   Dim f = StartWithSpecLists()
                   f.Radio伝統構法.Checked = True
                   f.RadioButton柱入力.Checked = True
                   f.RadioButton単柱.Checked = True
                   Ui.Pump()
                   ' Column radios carry tags 0 to 5, so Radio柱4 stores 3 and Radio柱6 later stores
                   ' 5.
                   Dialog.Radio柱4.Checked = True
                   ClickBoard(910, 910)
                   Assert.Equal(3, CInt(CadData(1, 29)))
                   EditAt(910, 910)
                   Assert.True(Dialog.Radio柱4.Checked)
                   Dialog.Radio柱6.Checked = True
                   Dialog.Button設定.PerformClick()
                   Assert.Equal(5, CInt(CadData(1, 29)))
                   ' Button終了 closes the dialog before the switch to hanging wall input, which
                   ' shows the dialog again with its hanging wall radios.
                   Dialog.Button終了.PerformClick()
                   f.RadioButton梁入力.Checked = True
                   f.RadioButton垂れ壁.Checked = True
                   Ui.Pump()
                   Dialog.Radio垂壁2.Checked = True
                   Dialog.Radio垂壁耐3.Checked = True
                   DrawWall(0, 0, 1820, 0)
                   ' Row 1 is the column, so the hanging wall is row 2: Radio垂壁2 stores 2 in
                   ' column 28, and Radio垂壁耐3 stores its tag 2 in column 29.
                   Assert.Equal({2, 2}, {CInt(CadData(2, 28)), CInt(CadData(2, 29))})
               End Sub)
    End Sub

    <Fact>
    Public Sub Calculator_opens_beside_the_dialog_and_follows_it()
        Ui.Run(Sub()
                   Dim f = StartWithSpecLists()
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton数値入力.Checked = True
                   Ui.Pump()
                   ' Button計算 opens zokuseihensyu1 with Group計算 shown; the dialog's Move handler
                   ' places it only while ZokuseiHensyu1FormChk is set and FromZokuseiHensyu1 is
                   ' 3.
                   Dialog.Button計算.PerformClick()
                   Dim calc = Global.WeldaVia.My.MyProject.Forms.zokuseihensyu1
                   Assert.True(calc.Visible)
                   Assert.True(calc.Group計算.Visible)
                   ' Moving the dialog raises Move, which puts the calculator 10 px right of the
                   ' dialog's right edge, at the same Top.
                   Dialog.Left += 40
                   Assert.Equal(Dialog.Left + Dialog.Width + 10, calc.Left)
                   Assert.Equal(Dialog.Top, calc.Top)
                   Dialog.Close()
                   Ui.Pump()
                   ' The flag is clear once the dialog has been closed.
                   Assert.False(ZokuseiHensyu1FormChk)
               End Sub)
    End Sub

    <Fact>
    Public Sub Entering_a_size_box_selects_its_text()
        Ui.Run(Sub()
                   Dim f = StartWithSpecLists()
                   f.RadioButton壁入力.Checked = True
                   f.RadioButton数値入力.Checked = True
                   Ui.Pump()
                   Dim box = Dialog.Text斜め軸長
                   ' The selection is emptied first so that the assertion can only pass through
                   ' the Enter handler's SelectAll.
                   box.Select(0, 0)
                   ' OnEnter raises Enter directly; no mouse button is down, so the handler
                   ' selects all without setting the flag for MouseDown.
                   GetType(Control).GetMethod("OnEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
                   Assert.Equal(box.Text.Length, box.SelectionLength)
               End Sub)
    End Sub
End Class
