' Form event handlers for maincad that turn the user's choices of diagnosis type, construction
' method, foundation, floor, joint and roof options into shared module-level settings, and set
' HozonCHK on most of those changes. Switching the diagnosis type or construction method scans the
' first LineCount rows of CadData, asks before clearing rows that no longer fit, then calls
' DataSeiri or RekkaKeisan. Menu items delete the current floor's perimeter lines and move
' DATADRIVE between the default folder and TaihiDRIVE, then reload through 読込操作. Clicks on the
' settings pages move focus without losing the scroll position, and Pswhenkan turns digit strings
' into text.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub Radio診断補強_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio補強計算.CheckedChanged, Radio現況診断.CheckedChanged '//「現況診断」「補強計算」'
        Dim i As Integer
        HozonCHK = True
        ' Selects on the sender's tag and does not test Checked, so both the button being cleared
        ' and the one being set run their case. RekkaKeisan is called on every event.
        Select Case sender.tag
            Case 1
                SindanNaiyoChk = 0
                ' The reinforcement scan runs only when SaisyoChk is True and this button is the
                ' checked one. It is skipped while SaisyoChk is False, which is the initial-load
                ' state noted in the foundation handler.
                If SaisyoChk = True AndAlso Radio現況診断.Checked Then
                    ' The scan checks one flag column per row type: column 26 for type 4, 28 for
                    ' type 6 and 27 for type 74. The first row whose flag is 100 jumps to the
                    ' prompt; if none is found, GoTo xEnd skips it.
                    If LineCount > 0 Then
                        For i = 1 To LineCount
                            If CadData(i, 0) = 4 And CadData(i, 26) = 100 Then GoTo xExit
                            If CadData(i, 0) = 6 And CadData(i, 28) = 100 Then GoTo xExit
                            If CadData(i, 0) = 74 And CadData(i, 27) = 100 Then GoTo xExit
                        Next i
                        GoTo xEnd
xExit:
                        If MessageBox.Show("壁等入力した補強材がありますので、" & vbCr & _
                                      "現況材料に変更します。" & vbCr & vbCr & _
                                      "よろしいですか？" & vbCr, _
                                      "補強材", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
                                      Windows.Forms.DialogResult.Yes Then
                            ' After confirmation, each flagged column is reset from 100 to 0. No
                            ' rows are removed.
                            For i = 1 To LineCount
                                If CadData(i, 0) = 4 And CadData(i, 26) = 100 Then
                                    CadData(i, 26) = 0
                                ElseIf CadData(i, 0) = 6 And CadData(i, 28) = 100 Then
                                    CadData(i, 28) = 0
                                ElseIf CadData(i, 0) = 74 And CadData(i, 27) = 100 Then
                                    CadData(i, 27) = 0
                                End If
                            Next i
                        Else
                            ' If the user declines, the other mode is checked again, which raises
                            ' this handler once more.
                            Radio補強計算.Checked = True
                        End If
xEnd:
                    End If
                End If
            Case 2
                SindanNaiyoChk = 1
        End Select
        Call RekkaKeisan()
    End Sub
    Private Sub Radio方法_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio伝統構法.CheckedChanged, Radio在来軸組.CheckedChanged '「在来」'
        Dim i, j, k, G, GG, z As Integer
        HozonCHK = True
        ' Uses the current Checked state rather than the sender, so the two events raised by one
        ' switch both take the same branch.
        If Radio在来軸組.Checked = True Then
            If LineCount > 0 Then
                G = 0
                For i = 1 To LineCount
                    ' Finding any one row of type 6 or 74 is enough to ask, and the loop stops
                    ' there.
                    If CadData(i, 0) = 6 Or CadData(i, 0) = 74 Then G = 1 : Exit For
                Next i
                If G = 1 Then
                    If MessageBox.Show("独立柱・垂れ壁等が存在します。" & vbCr & vbCr & _
                                       "在来軸組構法では、使用できませんので、削除します。" & vbCr & _
                                       "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                      MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                        ' Each matching row has all 30 columns set to 0. DataSeiri is then called
                        ' on the cleared table.
                        For GG = 1 To LineCount
                            If CadData(GG, 0) = 6 Or CadData(GG, 0) = 74 Then
                                For z = 0 To 29
                                    CadData(GG, z) = 0
                                Next z
                            End If
                        Next GG
                        Call DataSeiri()
                    Else
                        ' Declining checks the previous method again and leaves through Exit Sub,
                        ' so TaiShindanKOHO and the enabled states stay as they were.
                        Radio伝統構法.Checked = True
                        Exit Sub
                    End If
                End If
            End If
            ' For mode 1, the column and beam input buttons are disabled and the under-120 column
            ' width is selected. Both width options stay usable.
            TaiShindanKOHO = 1
            RadioButton柱入力.Enabled = False
            RadioButton梁入力.Enabled = False
            Radio柱120未満.Checked = True
            Radio柱120未満.Enabled = True
            Radio柱120以上.Enabled = True
        ElseIf Radio伝統構法.Checked = True Then
            If LineCount > 0 Then
                G = 0
                For i = 1 To LineCount
                    ' In this branch a type-4 row counts only when column 27 is 58 or 59.
                    If CadData(i, 0) = 4 And (CadData(i, 27) = 58 Or CadData(i, 27) = 59) Then G = 1 : Exit For
                Next i
                If G = 1 Then
                    If MessageBox.Show("有開口壁が存在します。" & vbCr & vbCr & _
                                       "伝統的構法では、使用できませんので、削除します。" & vbCr & _
                                       "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                      MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                        For GG = 1 To LineCount
                            If CadData(GG, 0) = 4 And (CadData(GG, 27) = 58 Or CadData(GG, 27) = 59) Then
                                For z = 0 To 29
                                    CadData(GG, z) = 0
                                Next z
                            End If
                        Next GG
                        Call DataSeiri()
                    Else
                        Radio在来軸組.Checked = True
                        Exit Sub
                    End If
                End If
            End If
            ' For mode 2, the column and beam input buttons are enabled and the under-120 width is
            ' disabled. This forces the 120-or-more option.
            TaiShindanKOHO = 2
            RadioButton柱入力.Enabled = True
            RadioButton梁入力.Enabled = True
            Radio柱120未満.Enabled = False
            Radio柱120以上.Checked = True
        End If
    End Sub
    Private Sub Check非木造割増_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check非木造割増.CheckedChanged
        HozonCHK = True
        ' The multiplier is 1.2 when checked and 1 otherwise.
        If Check非木造割増.Checked = True Then KonKozoWarimasi = 1.2 Else KonKozoWarimasi = 1
    End Sub
    Private Sub Radio柱巾_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio柱120以上.CheckedChanged, Radio柱120未満.CheckedChanged
        HozonCHK = True
        ' Does not test Checked, so each of the two events for one switch writes its own tag. A
        ' tag other than 1 or 2 leaves HasiraHabaChk unchanged.
        Select Case sender.tag
            Case 1
                HasiraHabaChk = 1
            Case 2
                HasiraHabaChk = 2
        End Select
    End Sub
    Private Sub Radio基礎仕様_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio基礎1.CheckedChanged, Radio基礎2.CheckedChanged, Radio基礎3.CheckedChanged
        HozonCHK = True
        Select Case sender.tag
            Case 1
                ' Events from the button that is losing its check stop here, so only the newly
                ' chosen foundation sets KisoBunRui.
                If Not Radio基礎1.Checked Then Exit Sub
                KisoBunRui = 1
                ' Each case exits quietly when a matching option in the other foundation group is
                ' already checked. Example: choosing 基礎2 while 基礎鉄筋１ is checked matches none of
                ' the four listed options, so the code falls through to the warning.
                If Radio基礎鉄筋１.Checked Then Exit Sub
            Case 2
                If Not Radio基礎2.Checked Then Exit Sub
                KisoBunRui = 2
                If Radio基礎鉄筋２.Checked Or Radio基礎無筋１.Checked Or Radio基礎無筋２.Checked Or Radio基礎玉石１.Checked Then Exit Sub
            Case 3
                If Not Radio基礎3.Checked Then Exit Sub
                KisoBunRui = 3
                If Radio基礎無筋３.Checked Or Radio基礎玉石２.Checked Or Radio基礎その他.Checked Then Exit Sub
        End Select
        ' Restoring saved values at start-up, or a choice made before any floor page was opened, does not warn.
        If Not SaisyoChk Then Exit Sub 'イニシャル時
        MessageBox.Show("基礎仕様と、基礎形式で、違いが生じています。" & vbCr & vbCr & _
                        "確認が必要です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
    Private Sub Radio床仕様_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio床仕様１.CheckedChanged, Radio床仕様２.CheckedChanged, Radio床仕様３.CheckedChanged
        HozonCHK = True
        ' The tag is copied to WYukaSiyo. Tags outside 1–3 keep the previous value.
        Select Case sender.tag
            Case 1
                WYukaSiyo = 1
            Case 2
                WYukaSiyo = 2
            Case 3
                WYukaSiyo = 3
        End Select
    End Sub
    Private Sub Radio接合一般１_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio接合一般１.CheckedChanged, Radio接合一般２.CheckedChanged, Radio接合一般３.CheckedChanged, Radio接合一般４.CheckedChanged
        HozonCHK = True
        ' The tag is copied to WSetugoNo. Tags outside 1–4 keep the previous value.
        Select Case sender.tag
            Case 1
                WSetugoNo = 1
            Case 2
                WSetugoNo = 2
            Case 3
                WSetugoNo = 3
            Case 4
                WSetugoNo = 4
        End Select
    End Sub
    Private Sub 外周ライン削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 外周ライン削除ToolStripMenuItem.Click
        Dim i, z As Integer
        If MessageBox.Show("この階の、床外周ラインを、削除します。" & vbCr & vbCr & _
                           "よろしいですか？" & vbCr & vbCr & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                          MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        ' The confirmation is shown before this test, so an empty table still prompts and then
        ' does nothing.
        If LineCount = 0 Then Exit Sub
        ' Starts at row 0, unlike the other scans, which start at 1.
        For i = 0 To LineCount
            ' Only type-300 rows whose column 8 equals the current floor Kaisu are cleared. Lines
            ' on other floors are kept.
            If CadData(i, 0) = 300 And CadData(i, 8) = Kaisu Then
                For z = 0 To 29
                    CadData(i, z) = 0
                Next z
            End If
        Next
        HozonCHK = True
        ' Marks this floor as having no perimeter. The table is then compacted by DataSeiri before
        ' GamenSaihyoji redraws it.
        GaisyuChk(Kaisu) = False
        Call DataSeiri()
        Call GamenSaihyoji()
    End Sub
    Private Sub Radio軽い建物_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio軽い建物.CheckedChanged, Radio重い建物.CheckedChanged, Radio非常に重い建物.CheckedChanged
        ' Stores the raw tag from whichever button raised the event. Unlike the other option
        ' handlers, this one does not set HozonCHK.
        YaneSyurui = sender.tag		'屋根重量'
    End Sub
    Private Sub フォルダ変更ToolStripMenuItem_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles フォルダ変更ToolStripMenuItem.MouseEnter
        ' The evacuation-folder item is enabled only when TaihiDRIVE holds a folder.
        If TaihiDRIVE = "" Then
            退避フォルダToolStripMenuItem.Enabled = False
        Else
            退避フォルダToolStripMenuItem.Enabled = True
        End If
    End Sub
    Private Sub デフォルトフォルダToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles デフォルトフォルダToolStripMenuItem.Click
        Dim NoFile, NewFile As String
        NoFile = ""
        NewFile = ""
        ' KihonFolder is passed through the dialog's InitialDirectory and read back, and NoFile
        ' holds the default folder from then on.
        OpenFileDialog1.InitialDirectory = KihonFolder
        NoFile = OpenFileDialog1.InitialDirectory
        If DATADRIVE = NoFile Then
            MessageBox.Show("現在のフォルダが、" & vbCr & _
                            "DATAの「開く・保存」に使用する" & vbCr & _
                            "デフォルトフォルダ：ライブラリ＞ドキュメント＞WeldaVia" & vbCr & _
                            "です。", "フォルダ確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf MessageBox.Show("DATAの「開く・保存」に使用する" & vbCr & _
                               "現在のフォルダ" & vbCr & DATADRIVE & vbCr & vbCr & _
                               "デフォルトフォルダ：ライブラリ＞ドキュメント＞WeldaVia" & vbCr & _
                               NoFile & vbCr & vbCr & _
                               "退避フォルダ" & vbCr & TaihiDRIVE & vbCr & vbCr & _
                               "デフォルトフォルダに設定します。" & vbCr & vbCr & _
                               "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                              MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            ' If the current folder is already the evacuation folder, the default simply replaces
            ' it and TaihiDRIVE is kept.
            If DATADRIVE = TaihiDRIVE Then
                DATADRIVE = NoFile
            Else
                If MessageBox.Show("現在のフォルダを、退避フォルダに設定します。" & vbCr & vbCr & _
                                   "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                  MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    ' Swaps the folders. Example: with DATADRIVE = A and TaihiDRIVE = B, two Yes
                    ' answers give DATADRIVE = default and TaihiDRIVE = A, so B is no longer
                    ' stored.
                    NewFile = DATADRIVE
                    DATADRIVE = NoFile
                    TaihiDRIVE = NewFile
                Else
                    DATADRIVE = NoFile
                End If
            End If
        End If
        ' Reached on every path, including the information message and a No answer, so 読込操作 always
        ' runs with FileChk = 1 and HozonTime is reset.
        FileChk = 1
        Call 読込操作()
        HozonTime = 0
        Me.Panel設計概要.Select()
    End Sub
    Private Sub 退避フォルダToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退避フォルダToolStripMenuItem.Click
        Dim NoFile, NewFile As String
        NoFile = ""
        NewFile = ""
        OpenFileDialog1.InitialDirectory = KihonFolder
        NoFile = OpenFileDialog1.InitialDirectory
        ' Mirror of the default-folder handler with the roles reversed. If DATADRIVE is already
        ' the evacuation folder, nothing is changed before the reload.
        If DATADRIVE = TaihiDRIVE Then
            MessageBox.Show("現在のフォルダが、" & vbCr & _
                            "DATAの「開く・保存」に使用する" & vbCr & _
                            "退避フォルダ" & vbCr & TaihiDRIVE & vbCr & _
                            "です。", "フォルダ確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf TaihiDRIVE = "" Then
            MessageBox.Show("退避フォルダが設定されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf MessageBox.Show("DATAの「開く・保存」に使用する" & vbCr & _
                           "現在のフォルダ" & vbCr & DATADRIVE & vbCr & vbCr & _
                           "デフォルトフォルダ：ライブラリ＞ドキュメント＞WeldaVia" & vbCr & _
                           NoFile & vbCr & vbCr & _
                           "退避フォルダ" & vbCr & TaihiDRIVE & vbCr & vbCr & _
                           "退避フォルダに設定します。" & vbCr & vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                          MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            ' When the current folder is the default, it is replaced without a second question.
            ' Otherwise a Yes swaps DATADRIVE and TaihiDRIVE.
            If DATADRIVE = NoFile Then
                DATADRIVE = TaihiDRIVE
            Else
                If MessageBox.Show("現在のフォルダを、退避フォルダに設定します。" & vbCr & vbCr & _
                                   "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                  MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    NewFile = DATADRIVE
                    DATADRIVE = TaihiDRIVE
                    TaihiDRIVE = NewFile
                Else
                    DATADRIVE = TaihiDRIVE
                End If
            End If
        End If
        ' As in the default-folder handler, every path ends by reloading through 読込操作 and
        ' resetting HozonTime.
        FileChk = 1
        Call 読込操作()
        HozonTime = 0
        Me.Panel設計概要.Select()
    End Sub
    Private Sub フォルダクリップToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダクリップToolStripMenuItem.Click
        If DATADRIVE = "" Then Exit Sub
        If MessageBox.Show("現在のＤＡＴＡ保存位置を、" & vbCr & _
                           "クリップボードへコピーします。" & vbCr & vbCr & _
                           "よろしいですか？" & vbCr & vbCr & _
                           "エクスプローラの上段に右クリックで貼付て、" & vbCr & _
                           "Enterキーで、場所が表示できます。", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
                           MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            ' Passing True to SetDataObject keeps the copied path on the clipboard after the
            ' application exits. The separator replacement leaves a Windows path unchanged.
            Clipboard.SetDataObject(DATADRIVE.Replace("\"c, IO.Path.DirectorySeparatorChar), True)
        End If
    End Sub

    Private Sub 地盤基礎_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox6.Click, GroupBox21.Click, GroupBox23.Click, GroupBox24.Click, TabPage4.Click, Panel3.Click
        ' Selecting the panel can move the scroll position of the tab page. The value is saved
        ' first and written back afterwards, so the page stays where it was clicked.
        Dim tempscroll As Single = TabPage4.VerticalScroll.Value
        Panel3.Select()
        TabPage4.AutoScrollPosition = New System.Drawing.Point(0, tempscroll)
    End Sub
    Private Sub 設計概要入力_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox20.Click, GroupBox22.Click, GroupBox19.Click, GroupBox18.Click, GroupBox16.Click, GroupBox17.Click, GroupBox15.Click, GroupBox14.Click, GroupBox13.Click, GroupBox12.Click, GroupBox11.Click, GroupBox10.Click, GroupBox9.Click, GroupBox8.Click, GroupBox7.Click, GroupBox5.Click, GroupBox3.Click, Panel設計概要.Click, Group接合部仕様.Click, Group床仕様.Click, TabPage1.Click
        ' Same focus-and-restore step for the design-summary page, shared by all of its group
        ' boxes.
        Dim tempscroll As Single = TabPage1.VerticalScroll.Value
        Panel設計概要.Select()
        TabPage1.AutoScrollPosition = New System.Drawing.Point(0, tempscroll)
    End Sub
    ''' <summary>
    ''' Rebuilds abcTvPw, abdTvPw and TagWbc in place, then sets TagWbb from the numeric value of
    ''' TagWbc.
    ''' </summary>
    Private Sub Pswhenkan()
        Dim S, S1 As String
        Dim i As Integer
        S = abcTvPw
        abcTvPw = ""
        ' Each two-character slice is parsed as an integer character code. Example: "6566" becomes
        ' "AB". With an odd length the last slice is a single digit, and a slice that is not
        ' numeric makes CInt throw.
        For i = 1 To Len(S) Step 2
            abcTvPw = abcTvPw & ChrW(CInt(Mid(S, i, 2)))
        Next i
        S = abdTvPw
        abdTvPw = ""
        For i = 1 To Len(S) Step 2
            abdTvPw = abdTvPw & ChrW(CInt(Mid(S, i, 2)))
        Next i
        S = TagWbc
        TagWbc = ""
        For i = 1 To Len(S) Step 2
            TagWbc = TagWbc & ChrW(CInt(Mid(S, i, 2)))
        Next i
        ' Val reads the leading numeric part of the rebuilt text and returns 0 if there is none.
        TagWbb = Val(TagWbc)
    End Sub
End Class
