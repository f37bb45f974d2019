Imports System.IO
Imports WeldaVia

''' <summary>Building overview, deterioration survey (RekkaKeisan), ground and foundation.</summary>
Public Class OverviewTests
    Private Shared Function Check(f As maincad, name As String) As CheckBox
        ' Find with searchAllChildren True searches the whole form. Single throws unless exactly
        ' one control has the name, so each name in the theory data must be unique on the form.
        Return CType(f.Controls.Find(name, True).Single(), CheckBox)
    End Function

    <Fact>
    Public Sub Building_overview_choices_reach_the_floor_pages()
        ' Each choice on the overview page is read back from the module value it sets, for example
        ' 地盤割増2 giving JibanBairitu 1.5 and 床仕様３ giving WYukaSiyo 3. HozonCHK must be set after
        ' the edits.
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   f.Text建物名称.Text = "見本邸"
                   f.Radio補強計算.Checked = True
                   f.Radio伝統構法.Checked = True
                   f.Radio２階建.Checked = True
                   f.Radio重い建物.Checked = True
                   f.Combo屋根仕様.SelectedIndex = 2
                   f.Combo壁仕様.SelectedIndex = 1
                   f.Radio地域係数08.Checked = True
                   f.Radio積雪多雪.Checked = True
                   f.Text最深積雪量.Text = "150"
                   f.Radio地盤割増2.Checked = True
                   f.Radio基礎2.Checked = True
                   f.Radio床仕様３.Checked = True
                   f.Check４ｍ吹抜.Checked = True
                   f.Radio接合一般４.Checked = True
                   f.Combo築年数.SelectedIndex = 2
                   f.Text築年.Text = "55"
                   f.Text調査年月日1.Text = "2024"
                   f.Text１間寸法.Text = "2000"
                   Assert.Equal(1, CInt(SindanNaiyoChk))
                   Assert.Equal(2, CInt(TaiShindanKOHO))
                   Assert.Equal(1, CInt(Kaidate))
                   Assert.Equal(1, CInt(YaneSyurui))
                   Assert.Equal("桟瓦葺等", f.Combo屋根仕様.Text)
                   Assert.Equal(0.8, CDbl(JisinTiikiKeisu), 3)
                   Assert.Equal(2, CInt(TasetuTiku))
                   Assert.Equal(1.5, CDbl(JibanBairitu), 3)
                   Assert.Equal(2, CInt(KisoBunRui))
                   Assert.Equal(3, CInt(WYukaSiyo))
                   Assert.True(CBool(WYukaSiyoHukinuke))
                   Assert.Equal(2, CInt(HasiraHabaChk))
                   Assert.Equal(4, CInt(WSetugoNo))
                   Assert.True(HozonCHK)

                   ' Showing floor 1 takes the snow depth 150 in as 1.5 and the span 2000 as
                   ' DfGRID, with GRID at 500, a quarter of it. A two-storey building enables page
                   ' 2 but not page 3.
                   App.Click(f.ToolStrip１階)
                   Assert.True(f.main_bord.Visible)
                   Assert.Equal(1.5, CDbl(SekisetuHukasa), 3)
                   Assert.Equal(2000.0, CDbl(DfGRID))
                   Assert.Equal(500.0, CDbl(GRID))
                   Assert.True(f.RadioButton柱入力.Enabled)
                   Assert.True(f.ToolStrip２階.Enabled)
                   Assert.False(f.ToolStrip３階.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Declining_the_reinforcement_prompt_asks_once_and_keeps_the_flags()
        ' This wall row is 27 entries long with 100 in column 26. WritePlan pads it to 30 with
        ' zeros.
        Dim reinforced = New Object() {4, 0, 1820, 1820, 1820, 0, 2, 0, 1, 0, 0, 0, 1, 0, 0, 0, 0, 0, 1, 0, 0, 0, 0, 0, 0, 0, 100}
        Dim plan = FileTests.NewPlan(extra:={reinforced})
        Ui.Run(Sub()
                   Dim f = FileTests.StartFresh()
                   FileTests.OpenByDialog(f, plan)
                   App.Click(f.ToolStrip１階)
                   f.RadioButton選択.Checked = True
                   f.Radio補強計算.Checked = True
                   Ui.Seen.Clear()
                   ' Checking Radio現況診断 must ask once with a text starting 補強材. No keeps Radio補強計算
                   ' checked and the row with 100 in column 26.
                   Ui.Answer(DialogResult.No)
                   f.Radio現況診断.Checked = True
                   ' Pump lets the prompt raised by the radio change run before the checks.
                   Ui.Pump()
                   Assert.Equal(1, Ui.Seen.Where(Function(t) t.StartsWith("補強材")).Count())
                   Assert.True(f.Radio補強計算.Checked)
                   Assert.Contains(Enumerable.Range(1, LineCount), Function(i) CadData(i, 0) = 4 AndAlso CadData(i, 26) = 100)
               End Sub)
    End Sub

    <Fact>
    Public Sub Diagnostician_saved_is_read_back_after_a_restart()
        Ui.Run(Sub()
                   ' The settings file keeps text in the code page of the user's culture, Japanese here as on a Japanese PC.
                   Dim culture = Threading.Thread.CurrentThread.CurrentCulture
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
                   Try
                       Dim f = App.Start(withoutSettings:=True)
                       f.Text診断者名前.Text = "山田"
                       f.Radio講習会2.Checked = True
                       Assert.True(f.Text公共団体.Visible)
                       f.Text公共団体.Text = "某県"
                       f.Text講習番号.Text = "123"
                       ' Saves the diagnostician, then exits with Yes so the settings are written.
                       f.Button診断者保存.PerformClick()
                       Ui.Answer(DialogResult.Yes)
                       App.Click(f.終了ToolStripMenuItem)

                       ' Clearing KankyoSettei before the restart means the values read back below
                       ' can only come from the file, not from the shared array.
                       Array.Clear(KankyoSettei, 0, KankyoSettei.Length)
                       f = App.Start()
                       ' After the restart the fields are at their defaults, with 講習会3 checked,
                       ' until 診断者読込 reads the saved values.
                       Assert.Equal("", f.Text診断者名前.Text)
                       Assert.True(f.Radio講習会3.Checked)
                       f.Button診断者読込.PerformClick()
                       Assert.Equal("山田", f.Text診断者名前.Text)
                       Assert.True(f.Radio講習会2.Checked)
                       Assert.Equal("某県", f.Text公共団体.Text)
                       Assert.Equal("123", f.Text講習番号.Text)
                   Finally
                       ' The previous culture is restored in Finally, so later code on this thread
                       ' keeps it.
                       Threading.Thread.CurrentThread.CurrentCulture = culture
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub Floor_count_enables_the_floor_pages()
        ' 平家建, 2階建 and 3階建 give Kaidate 0, 1 and 2. Three storeys enable both upper pages and show
        ' Group形状割増2.
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   Assert.False(f.ToolStrip２階.Enabled)
                   f.Radio３階建.Checked = True
                   Assert.Equal(2, CInt(Kaidate))
                   Assert.True(f.ToolStrip２階.Enabled)
                   Assert.True(f.ToolStrip３階.Enabled)
                   Assert.True(f.Group形状割増2.Visible)
                   f.Radio接合一般３.Checked = True
                   f.Radio２階建.Checked = True
                   Assert.Equal(1, CInt(Kaidate))
                   Assert.True(f.ToolStrip２階.Enabled)
                   Assert.False(f.ToolStrip３階.Enabled)
                   Assert.False(f.Group形状割増2.Visible)
                   ' Going single-storey disables 接合一般３ and moves the choice to 接合一般１.
                   f.Radio平家建.Checked = True
                   Assert.Equal(0, CInt(Kaidate))
                   Assert.False(f.ToolStrip２階.Enabled)
                   Assert.False(f.Radio接合一般３.Enabled)
                   Assert.True(f.Radio接合一般１.Checked)
               End Sub)
    End Sub

    ''' <summary>Rows: a wall with an opening (27 = 58), a plain wall, a column (6), a hanging wall (74).</summary>
    Private Shared Sub MakePlan()
        ' Each array supplies columns 0-4 and, as its sixth entry, column 27. The first wall has
        ' 58 there and the second 0.
        Dim rows = {New Object() {4, 0, 0, 1820, 0, 58}, New Object() {4, 0, 910, 1820, 910, 0},
                    New Object() {6, 0, 0, 0, 0, 0}, New Object() {74, 0, 1820, 1820, 1820, 0}}
        ' All 30 columns of rows 1-4 are zeroed first, so no values from an earlier plan remain.
        ' Column 8 is 1 for every row, and LineCount 4 limits the plan to these rows.
        For i = 1 To 4
            For j = 0 To 29
                CadData(i, j) = 0
            Next
            For j = 0 To 4
                CadData(i, j) = rows(i - 1)(j)
            Next
            CadData(i, 8) = 1
            CadData(i, 27) = rows(i - 1)(5)
        Next
        LineCount = 4
    End Sub

    Private Shared Function Kinds() As String
        ' Joins column 0 of each row, giving 4,4,6,74 for MakePlan's rows.
        Return String.Join(",", Enumerable.Range(1, LineCount).Select(Function(i) CStr(CadData(i, 0))))
    End Function

    <Fact>
    Public Sub Switching_the_method_deletes_what_the_other_method_cannot_use()
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   ' Kinds start as 4,4,6,74. Yes to Radio伝統構法 removes one wall row, leaving
                   ' 4,6,74, and enables column and beam input. No on the way back keeps 伝統構法 and
                   ' the rows. Yes removes the column and the hanging wall, leaving 4, and sets
                   ' TaiShindanKOHO to 1.
                   MakePlan()
                   Assert.False(f.RadioButton柱入力.Enabled)
                   Ui.Answer(DialogResult.Yes)
                   f.Radio伝統構法.Checked = True
                   Assert.Equal("4,6,74", Kinds())
                   Assert.True(f.RadioButton柱入力.Enabled)
                   Assert.True(f.RadioButton梁入力.Enabled)
                   Assert.False(f.Radio柱120未満.Enabled)

                   Ui.Answer(DialogResult.No)
                   f.Radio在来軸組.Checked = True
                   Assert.True(f.Radio伝統構法.Checked)
                   Assert.Equal(2, CInt(TaiShindanKOHO))
                   Assert.Equal("4,6,74", Kinds())

                   Ui.Answer(DialogResult.Yes)
                   f.Radio在来軸組.Checked = True
                   Assert.Equal("4", Kinds())
                   Assert.Equal(1, CInt(TaiShindanKOHO))
                   Assert.False(f.RadioButton柱入力.Enabled)
                   Assert.False(f.RadioButton梁入力.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Deterioration_ticks_give_the_reduction_factor()
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   f.TabControl1.SelectedIndex = 1
                   ' With nothing ticked, the total for ten years or more is 24 and the factor
                   ' 1.00. Two ticks give 4 points, and 1 - 4/24 = 0.8333 is shown as 0.83.
                   Assert.Equal("24", f.Label劣化１０以上計.Text)
                   Assert.Equal("1.00", f.Label劣化計算値.Text)
                   f.Check劣化点数１.Checked = True
                   f.Check劣化点数２.Checked = True
                   Assert.Equal("4", f.Label劣化点数.Text)
                   Assert.Equal("0.83", f.Label劣化計算値.Text)
                   Assert.Equal("1 - ( 4 / 24 )", f.Label劣化計算.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' RekkaKeisan: 1 - points / total, rounded to two places and raised to at least 0.70; an
    ''' unticked item leaves the total and disables its points.
    ''' </summary>
    <Theory>
    <InlineData(False, "", "Check劣化点数１,Check劣化点数２,Check劣化点数３", "24", "0.75", "1 - ( 6 / 24 )")>
    <InlineData(False, "", "Check劣化点数１,Check劣化点数２,Check劣化点数３,Check劣化点数４,Check劣化点数５,Check劣化点数９,Check劣化点数１０", "24", "0.70", "1 - ( 16 / 24 ) = 0.33")>
    <InlineData(False, "Check劣化１０以上１", "Check劣化点数２,Check劣化点数３", "22", "0.82", "1 - ( 4 / 22 )")>
    <InlineData(True, "", "Check劣化点数１,Check劣化点数２", "20", "0.80", "1 - ( 4 / 20 )")>
    <InlineData(True, "", "Check劣化点数１,Check劣化１０未満６,Check劣化点数６", "21", "0.86", "1 - ( 3 / 21 )")>
    Public Sub Reduction_factor_follows_the_ticks(under10 As Boolean, untick As String, ticks As String, total As String, factor As String, formula As String)
        ' 6/24 = 0.25 gives 0.75. 16/24 = 0.667 gives 0.33, which is below 0.70, so 0.70 is shown
        ' and the formula ends in = 0.33. Unticking item 1 drops the total to 22, and 4/22 = 0.182
        ' gives 0.82. Under ten years the total is 20, and 4/20 gives 0.80. Ticking 未満6 there
        ' gives a total of 21, and 3/21 = 0.143 gives 0.86.
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   If under10 Then f.Radio築10年未満.Checked = True
                   If untick <> "" Then
                       Check(f, untick).Checked = False
                       Assert.False(f.Check劣化点数１.Enabled)
                   End If
                   For Each n In ticks.Split(","c)
                       Check(f, n).Checked = True
                   Next
                   ' The total is read from the label of the age group that is selected.
                   Assert.Equal(total, If(under10, f.Label劣化１０未満計.Text, f.Label劣化１０以上計.Text))
                   Assert.Equal(factor, f.Label劣化計算値.Text)
                   Assert.Equal(formula, f.Label劣化計算.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Ground_and_foundation_marks_follow_the_choice_and_set_the_foundation_class()
        ' Each choice marks its own radio with ○ and blanks the one marked before.
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   f.TabControl1.SelectedIndex = 2
                   f.Radio地盤悪い２.Checked = True
                   Assert.Equal("○", f.Radio地盤悪い２.Text)
                   Assert.Equal("", f.Radio地盤良い.Text)
                   f.Radio地形がけ１.Checked = True
                   Assert.Equal("○", f.Radio地形がけ１.Text)
                   Assert.Equal("", f.Radio地形平坦.Text)
                   f.Text基礎注意事項.Text = "ひび割れ"
                   Ui.Seen.Clear()
                   ' With a note in 基礎注意事項, choosing 無筋１ must show exactly one message containing
                   ' 「Ⅱ」ではありません. It must also leave 基礎2 checked and KisoBunRui at 2.
                   f.Radio基礎無筋１.Checked = True
                   Assert.Equal("○", f.Radio基礎無筋１.Text)
                   Assert.Equal("", f.Radio基礎鉄筋１.Text)
                   Assert.Contains("「Ⅱ」ではありません", Ui.Seen.Single())
                   Assert.True(f.Radio基礎2.Checked)
                   Assert.Equal(2, CInt(KisoBunRui))
               End Sub)
    End Sub
End Class
