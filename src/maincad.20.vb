' These are menu, toolbar and drag-and-drop handlers of the main form. They delete the settings
' file, export the floor plan to DXF for one floor or several, reset to new data, and load a
' dropped file, creating or checking a hidden lock file for ".tv5" files. Several share one
' pattern: they disable the menus, group boxes, toolbar and main_bord before a modal step and
' re-enable them afterwards. HAYAIMONOGATI and KanriPCname record whether this PC holds a lock
' file and where it is. MMKai and MMSyuturyokuChk drive the DXF floor loop. ヘルプ参照_Click shows the
' drop panel and locks the form, and either a completed drop or ButtonDragDrop_Click hides the
' panel and unlocks it.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '＊＊＊ 画面表示処理（未修正のまま）＊＊＊
    '＊＊＊ 画面表示処理（未修正のまま）＊＊＊
    '＊＊＊　階層指定変数
    '＊＊＊　階層指定変数
    Private Sub 環境設定削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 環境設定削除ToolStripMenuItem.Click
        ' The confirmation defaults to No. Only a Yes answer with the file present under
        ' KihonFolder deletes it and closes the form. A Yes answer when Dir returns "" (file
        ' absent) exits without any message, and saved data files are never touched.
        Dim msg1 As String = ""
        Dim ans As DialogResult
        msg1 = "環境設定ファイル「" & "耐震診断Con.dat" & "」を削除します。" & vbCr & vbCr & _
                    "尚、今まで保存しているDATAは削除しません。" & vbCr & vbCr & _
                    "よろしいですか？"

        ans = MessageBox.Show(msg1, "確認", _
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If ans = DialogResult.Yes Then
            If Dir(KihonFolder & "\" & "耐震診断Con.dat", FileAttribute.Normal) <> "" Then
                ' FozonHenkoChk2 only decides whether File.Delete or the VB Kill statement removes
                ' the file; both target the same path.
                If FozonHenkoChk2 = True Then
                    File.Delete(KihonFolder & "\" & "耐震診断Con.dat")
                Else
                    Kill(KihonFolder & "\" & "耐震診断Con.dat")
                End If
                msg1 = "削除が完了しました。" & vbCr & vbCr & _
                                "耐震診断Converter５を終了します。" & vbCr & _
                                "再度起動してください。" & vbCr & vbCr & _
                                "デフォルトの状態で起動します。" & vbCr & _
                                "今まで保存しているDATAは、削除していません。" & vbCr & _
                                "デフォルトのフォルダ以外に保存されている場合は、" & vbCr & _
                                "そのフォルダに合わせると、読み込みできます。"
                MessageBox.Show(msg1, "削除完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' KankyoDataChk is cleared before Close(), so any code that runs while the form
                ' closes sees it as False.
                KankyoDataChk = False
                Close()
                Exit Sub
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub

    Private Sub ＤＸＦ出力当階ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＤＸＦ出力当階ToolStripMenuItem.Click
        ' Current-floor export: MMKai starts at the displayed floor Kaisu, and MMSyuturyokuChk
        ' False stops the floor loop after one pass.
        MMSyuturyokuChk = False                                                                 '<<<----- V5.17改善
        MMKai = Kaisu
        平面図ＤＸＦ出力()
    End Sub

    Private Sub ＤＸＦ出力全階ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＤＸＦ出力全階ToolStripMenuItem.Click
        ' All-floor export: MMKai starts at 1, and MMSyuturyokuChk True makes the export jump back
        ' to L0 until MMKai passes Kaidate + 1. For example, Kaidate = 1 exports floor 1 (MMKai
        ' becomes 2, and 2 <= 2 repeats), then floor 2 (MMKai becomes 3, and the loop stops).
        MMSyuturyokuChk = True                                                                  '  <<<----- V5.17改善
        MMKai = 1
        平面図ＤＸＦ出力()
    End Sub

    ''' <summary>
    ''' The export first checks the gates and returns early if one fails, disabling nothing. It then
    ''' locks the UI and runs DataSeiri once. For each floor it shows a notice, asks for a file
    ''' name, refuses over-deep paths, calls SaveFileDXF and confirms completion. At L1 it always
    ''' restores the UI.
    ''' </summary>
    Private Sub 平面図ＤＸＦ出力()
        Dim dxfFileName As String = ""
        Dim dp1 As Integer = 0
        Dim dp2 As Integer = 0
        ' PTypeChk 1 refuses the export outright. Otherwise Pswkakunin1 runs, and the export
        ' continues only if PTypeChk is 10 afterwards.
        If PTypeChk = 1 Then                                                 ' 体験版か？    ★
            MessageBox.Show("体験版なので、出力できません。", "確認", _
                 MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        '  完全版で、DXF出力を可能としている。
        If PTypeChk <> 1 Then   ' 体験版でない
            Call Pswkakunin1()
        End If

        If PTypeChk <> 10 Then
            Exit Sub
        End If

        '------------------------------
        If LineCount = 0 Then
            Exit Sub
        End If

        Call TatemonogaiDataChk()
        Cursor.Current = Cursors.WaitCursor                                                     '<<20160327

        ' DXF_HyojiChk stays True for the whole export, across every floor, and is cleared only at
        ' L1. FileChk is set to 2 and is not reset by this method.
        DXF_HyojiChk = True


        StatusStrip1.Visible = False
        FileChk = 2
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' DoEvents lets the disabled menus repaint before the lengthy work that follows on the UI
        ' thread.
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False                                      '<<<----- V5.17改善
        Call DataSeiri()                                               '<<<----- V5.17改善
        Cursor.Current = Cursors.Default

' L0 is re-entered once per floor in all-floor mode. Only MMKai values 1 to 3 get the before and
' after messages; other floors are saved silently.
L0:     '<<<----- V5.17改善
        If MMKai = 1 Then                                          ' ５.１７改善
            MessageBox.Show("１階を出力します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If                                                     ' <<<----- V5.17改善
        If MMKai = 2 Then                                          ' ５.１７改善
            MessageBox.Show("２階を出力します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If MMKai = 3 Then                                          ' ５.１７改善
            MessageBox.Show("３階を出力します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

        SaveFileDialog1.OverwritePrompt = True
        ' The initial folder is DXFDRIVE when it is set, else KihonFolder if it exists, else My
        ' Documents.
        If DXFDRIVE = "" Then
            If Directory.Exists(KihonFolder) Then
                SaveFileDialog1.InitialDirectory = KihonFolder
            Else
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            SaveFileDialog1.InitialDirectory = DXFDRIVE
        End If
        SaveFileDialog1.Filter = "ＤＸＦファイル(*.dxf)|*.dxf"
        ' The suggested name is FileName cut before its first "."; for example, "house.tv5" gives
        ' "house".
        If FileName = "" Then
            SaveFileDialog1.FileName = ""
        Else
            dxfFileName = FileName
            dxfFileName = Microsoft.VisualBasic.Left(dxfFileName, InStr(dxfFileName, ".") - 1)
            SaveFileDialog1.FileName = dxfFileName
        End If

        Dim res As DialogResult
        res = (SaveFileDialog1.ShowDialog())

        If res = Windows.Forms.DialogResult.OK Then
            dxfFileName = SaveFileDialog1.FileName
            ' Each pass strips one leading folder and counts it in dp1. For example, "C:\a\b.dxf"
            ' strips twice and exits with dp1 = 3. A path with 11 or more backslashes ends the
            ' loop with dp1 = 12 and is refused. Within this method the stripped name serves only
            ' this count.
            dp1 = 1
            Do
                If InStr(dxfFileName, "\") > 0 Then
                    dp2 = InStr(dxfFileName, "\")
                    dxfFileName = Mid(dxfFileName, dp2 + 1)
                Else
                    Exit Do
                End If
                dp1 = dp1 + 1
            Loop While dp1 <= 11

            If dp1 = 12 Then
                MessageBox.Show("フォルダの階層が深すぎて、保存できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Jumping to L1 abandons any remaining floors and goes straight to restoring the
                ' UI.
                GoTo L1
            End If
            Cursor.Current = Cursors.WaitCursor                                                     '<<20160327
            Call SaveFileDXF()
        End If

        ' A cancelled dialog skips both saving and the completion message, but MMKai still
        ' advances below, so all-floor mode moves on to the next floor.
        If res = Windows.Forms.DialogResult.OK Then
            If MMKai = 1 Then
                MessageBox.Show("１階平面図ＤＸＦ出力が、完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else                                                   ' <<<--- V5.17改善
                If MMKai = 2 Then
                    MessageBox.Show("２階平面図ＤＸＦ出力が、完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    If MMKai = 3 Then
                        MessageBox.Show("３階平面図ＤＸＦ出力が、完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
        End If

        MMKai = MMKai + 1                                   '<<<----- V5.17改善
        ' In single-floor mode the condition is False whatever MMKai is, so control always falls
        ' through to L1.
        If (MMSyuturyokuChk = True And MMKai <= (Kaidate + 1)) Then    '<<<----- V5.17改善
            GoTo L0
        End If
L1:
        DXF_HyojiChk = False
        StatusStrip1.Visible = True

        ファイルToolStripMenuItem.Enabled = True
        ' The history menu is re-enabled only when there are history entries, matching the other
        ' handlers that unlock the form.
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        Application.DoEvents()
        Panel入力状態.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True                                      '<<<----- V5.17改善

        Cursor.Current = Cursors.Default                                                     '<<20160327

    End Sub

    ''' <summary>
    ''' After a confirmation that defaults to No, this resets to new data. If this PC holds a lock
    ''' (HAYAIMONOGATI), the hidden lock file at KanriPCname is unhidden and deleted first. The lock
    ''' and file-name globals are then cleared before 新規作成操作 runs, and HozonTime is zeroed
    ''' afterwards.
    ''' </summary>
    Private Sub 新規作成ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新規作成ToolStripMenuItem.Click, ToolStrip新規作成.Click

        '＊＊＊　平面図作成フラグ有効・無効処理は、保存フラグに移行　＊＊＊
        Dim lockFile As String = ""
        Dim ans As DialogResult
        ans = MessageBox.Show("新規にＤＡＴＡを作成できるように、" & vbCr & _
                              "デフォルト状態にします。" & vbCr & _
                              vbCr & _
                              "よろしいですか？", "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If ans = DialogResult.No Then
            Exit Sub
        End If

        If HAYAIMONOGATI = True Then
            lockFile = Dir(KanriPCname, FileAttribute.Hidden)
            If lockFile <> "" Then
                SetAttr(KanriPCname, vbNormal)
                File.Delete(KanriPCname)
            End If
        End If
        HAYAIMONOGATI = False
        KanriPCname = ""
        YomikomiFileName = ""
        FileName = ""
        BukenName = ""
        FileName2 = ""
        Call 新規作成操作()

        HozonTime = 0
        Panel設計概要.Select()

    End Sub


    ''' <summary>
    ''' When HozonCHK flags unsaved data, the user must confirm before continuing; the default is
    ''' No. The drop panel is then shown and the rest of the form is disabled, including
    ''' TabControl1, so that only the panel takes input until a drop or ButtonDragDrop_Click.
    ''' </summary>
    Private Sub ヘルプ参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ヘルプToolStripMenuItem1.Click, ToolStripヘルプ.Click
        Dim ans As DialogResult
        If HozonCHK = True Then
            ans = MessageBox.Show("保存されていないＤＡＴＡが有ります。" & vbCr & _
                                  vbCr & "続けますか？", "確　認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If ans = DialogResult.No Then
                Exit Sub
            End If

        End If


        Panelドラッグドロップ.Visible = True

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False
    End Sub

    ''' <summary>
    ''' Shows fixed advice about resetting the settings through the delete-settings menu; no state
    ''' changes.
    ''' </summary>
    Private Sub 起動不具合ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 起動不具合ToolStripMenuItem.Click
        MessageBox.Show("・起動時に、今までと違う画面や、読込・保存ができない等、" & vbCr & _
                            "　不具合を感じ場合" & vbCr & _
                            "・環境設定の内容で、変更できないような内容になった場合" & vbCr & _
                            vbCr & _
                            "「ファイル」「環境設定削除」より、現在の環境設定を削除し" & vbCr & _
                            "て、起動し直すと、デフォルトに戻りますが、それまで設定し" & vbCr & _
                            "た内容は、なくなりますので、再度、設定が必要となります。" & vbCr & _
                            vbCr & _
                            "この現象が出る場合は、ＨＤＤに不具合が生じているかもし" & vbCr & _
                            "れませんので、スキャンディスク等を考慮された方が、" & vbCr & _
                            "良いかもしれません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Shows a fixed note about display scaling of 125% or more affecting mouse positions; no state
    ''' changes.
    ''' </summary>
    Private Sub 赤枠異常ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 赤枠異常ToolStripMenuItem.Click
        MessageBox.Show("Windows10で画面表示を、125%以上に設定している場合、" & vbCr & _
                "床・壁等の入力で、マウスの指示が予定外に表示されます。" & vbCr & _
                vbCr & _
                "「環境設定」「Windows画面表示」で変更すると、" & vbCr & _
                "予定の位置に表示されます。" & vbCr & _
                "ディスプレイの種類により、この補正ができない場合もあります。" & vbCr & _
                vbCr & _
                "その他のWindowsでは、有効でないと思われます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Shows a fixed disclaimer message; no state changes.
    ''' </summary>
    Private Sub 免責ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 免責ToolStripMenuItem.Click
        MessageBox.Show("このプログラムを使って生じた金銭的なトラブルまでは" & vbCr & _
                "関知しませんのでご了承下さい。" & vbCr & _
                vbCr & _
                "このプログラムをインストール等した際に、Ｗｉｎｄｏｗｓ" & vbCr & _
                "自体が動かなくなったり、その他のプログラムが動かなく" & vbCr & _
                "なっても、当方には責任はありませんので、" & vbCr & _
                "各自で修復して下さい。" & vbCr & _
                vbCr & _
                "当方の責任は、プログラム上のバグの修正のみ" & vbCr & _
                "とさせていただきます。", "プログラム使用上の免責", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Cancels the drop panel: hides it and re-enables every control that ヘルプ参照_Click disabled. The
    ''' history menu again depends on KOJIFOLDACount.
    ''' </summary>
    Private Sub ButtonDragDrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDragDrop.Click, Panelドラッグドロップ.DoubleClick
        Dim FN2 As String = ""

        Panelドラッグドロップ.Visible = False

        ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True

    End Sub

    ''' <summary>
    ''' Exactly one dropped file is accepted. A ".tv5" file goes through lock handling, a ".tv3"
    ''' file releases any lock held and loads without one, and other extensions are refused with a
    ''' warning. After that the view is reset, FileNew and data_read run, the path is split into
    ''' DATADRIVE and FileName, the lists are rebuilt and the floor area is recomputed.
    ''' </summary>
    Private Sub Panelドラッグドロップ_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panelドラッグドロップ.DragDrop
        Dim parts() As String        ' 文字列を入れる動的これ配列を作成する
        Dim n1 As Integer
        Dim dropFile As String = ""
        Dim lockFile As String = ""
        Dim ownLockFile As String = ""
        Dim 現在時間 As Date
        Dim Rx1(2) As String
        ListBox1.Items.Clear()           ' リストボックスを一度クリア
        ' GetData returns the dropped paths as a string array; they pass through the list box so
        ' that later steps can reread the path from it.
        parts = e.Data.GetData(DataFormats.FileDrop, False)
        ' A "/" path of this host is handed on with "\", which the code below splits.
        For n1 = 0 To UBound(parts) : parts(n1) = Replace(parts(n1), "/", "\") : Next
        ListBox1.Items.AddRange(parts)

        If ListBox1.Items.Count = 0 Then
            Exit Sub
        End If

        If ListBox1.Items.Count > 1 Then
            MessageBox.Show("ファイルが複数のため、読み込みできません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        dropFile = ListBox1.Items(0).ToString()

        ' The extension test is case-insensitive. The lock path replaces the last three characters
        ' with "$tv5"; for example, "D:\w\house.tv5" gives "D:\w\house.$tv5".
        If LCase(Microsoft.VisualBasic.Right(dropFile, 3)) = "tv5" Then '-----------------
            YomikomiFileName = Microsoft.VisualBasic.Left(dropFile, Len(dropFile) - 3)
            YomikomiFileName = YomikomiFileName & "$tv5"
            ' Dir with FileAttribute.Hidden also matches hidden files, so an existing lock is
            ' found; "" means there is no lock. KIdoDate and KidoTime are taken now, before the
            ' lock file is written.
            lockFile = Dir(YomikomiFileName, FileAttribute.Hidden)
            現在時間 = DateTime.Now
            KIdoDate = 現在時間.ToLongDateString()
            KidoTime = 現在時間.ToLongTimeString()
            ' With no lock, any lock this PC holds on another file is deleted first. A three-line
            ' lock (host, date, time) is then written, hidden and recorded as owned through
            ' HAYAIMONOGATI and KanriPCname.
            If lockFile = "" Then
                If HAYAIMONOGATI = True Then
                    ownLockFile = Dir(KanriPCname, FileAttribute.Hidden)
                    If ownLockFile <> "" Then
                        SetAttr(KanriPCname, vbNormal)
                        File.Delete(KanriPCname)
                    End If
                End If
                FileOpen(1, YomikomiFileName, OpenMode.Output)
                PrintLine(1, Hostname)
                PrintLine(1, KIdoDate)
                PrintLine(1, KidoTime)
                FileClose(1)
                SetAttr(YomikomiFileName, FileAttribute.Hidden)
                HAYAIMONOGATI = True
                KanriPCname = YomikomiFileName
            Else
                ' An existing lock is unhidden so that its three lines can be read, then hidden
                ' again. The first line names the host that wrote it.
                SetAttr(YomikomiFileName, vbNormal)
                FileOpen(1, YomikomiFileName, OpenMode.Input)
                Rx1(0) = LineInput(1)
                Rx1(1) = LineInput(1)
                Rx1(2) = LineInput(1)
                FileClose(1)
                SetAttr(YomikomiFileName, FileAttribute.Hidden)
                ' Same host: two confirmations, each defaulting to No, are needed before 旧ロック削除
                ' runs and this PC takes ownership. Declining either one ends the drop before
                ' anything is loaded.
                If Hostname = Rx1(0) Then
                    If MessageBox.Show("既に、このＰＣで、開いています。" & vbCr & _
                                        vbCr & _
                                        "もし、先回不具合が有り、このＰＣで開いていない場合でも" & vbCr & _
                                        "表示される場合は、強制的に読み込むことができます。" & vbCr & _
                                        vbCr & _
                                        "読み込みしますか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                        If MessageBox.Show("選択したファイルを、強制的に読み込みますか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                            旧ロック削除()
                            HAYAIMONOGATI = True
                            KanriPCname = YomikomiFileName
                        Else
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    If Hostname <> Rx1(0) Then
                        ' Other host: the read-only offer defaults to Yes. HAYAIMONOGATI becomes
                        ' False while KanriPCname still records the lock path.
                        If MessageBox.Show("既に、" & Rx1(0) & "で、開いています。" & vbCr & _
                                                vbCr & _
                                                "読込専用で、開きますか？" & vbCr & _
                                                "保存はできません。", "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                            旧ロック削除()
                            HAYAIMONOGATI = False
                            KanriPCname = YomikomiFileName
                        Else
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Else                                                                                                                '-----------------
            ' ".tv3" files take no lock, so any lock this PC holds is deleted and the lock state
            ' and YomikomiFileName are cleared.
            If LCase(Microsoft.VisualBasic.Right(dropFile, 3)) = "tv3" Then
                If HAYAIMONOGATI = True Then
                    ownLockFile = Dir(KanriPCname, FileAttribute.Hidden)
                    If ownLockFile <> "" Then
                        SetAttr(KanriPCname, vbNormal)
                        File.Delete(KanriPCname)
                    End If
                End If
                HAYAIMONOGATI = False
                KanriPCname = ""
                YomikomiFileName = ""
            Else
                MessageBox.Show("読込可能なファイルではありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If                                                                                                                  '-----------------

        ' The scale follows the standard magnification; for example, HyojunBairitu 100 gives 100 ×
        ' 0.005 + 0.023 = 0.523. The origin is reset and no floor button stays checked.
        scaleFactor = HyojunBairitu * 0.005 + 0.023   '　縮小率（画面倍率を基準にして計算）
        GentenX = 0
        GentenY = 0
        ToolStrip概要.Checked = False
        ToolStrip１階.Checked = False
        ToolStrip２階.Checked = False
        ToolStrip３階.Checked = False

        ' GamenHyojiChk is True only while FileNew runs.
        GamenHyojiChk = True

        Call FileNew()

        GamenHyojiChk = False
        FileName = ""
        ' FileChk is set to 110 before data_read. Only ".tv5" and ".tv3" can reach this point, and
        ' both call data_read.
        FileChk = 110
        ' dropFile was changed by the branches above, so the path is read again from the list
        ' box.
        dropFile = ListBox1.Items(0).ToString()
        If LCase(Microsoft.VisualBasic.Right(dropFile, 3)) = "tv5" Then '-----------------
            Call data_read()
        Else                                                                                 '-----------------
            If LCase(Microsoft.VisualBasic.Right(dropFile, 3)) = "tv3" Then
                Call data_read()
            End If
        End If                                                                               '-----------------

        ' Each pass moves one folder segment, with its "\", into DATADRIVE, consuming at most 11
        ' separators; the trailing "\" is then dropped. For example, "D:\w\house.tv5" gives
        ' DATADRIVE "D:\w" and FileName "house.tv5".
        DATADRIVE = ""
        dropFile = ListBox1.Items(0).ToString()

        ' RirekiName keeps the full dropped path for 読込リスト作成 and 履歴リスト読込, which run after FileName
        ' is set.
        RirekiName = ListBox1.Items(0).ToString()                           ' $Nameの作成のため変数に移行


        For n1 = 0 To 10
            If InStr(dropFile, "\") > 0 Then
                DATADRIVE = DATADRIVE & Microsoft.VisualBasic.Left(dropFile, InStr(dropFile, "\"))
                dropFile = Mid(dropFile, InStr(dropFile, "\") + 1)
            Else
                Exit For
            End If
        Next
        DATADRIVE = Microsoft.VisualBasic.Left(DATADRIVE, Len(DATADRIVE) - 1)

        FileName = dropFile
        読込リスト作成()
        履歴リスト読込()
        ' The floor area is recomputed and the value for the current floor Kaisu is shown with two
        ' decimals.
        YukaMensekiSantei()
        Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")

        FileName2 = ""
        BukenName = ""
        ' Text and Me.Text are the same form property, so the title becomes the base title
        ' followed by the file name.
        Text = "耐震診断Converter5"
        Me.Text = Text & "　　" & (FileName)


        ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True
        Panelドラッグドロップ.Visible = False

        Panel設計概要.Focus()

    End Sub

    Private Sub Panelドラッグドロップ_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panelドラッグドロップ.DragEnter
        ' Only file drops get the Copy effect; any other data shows no-drop, so DragDrop is not
        ' raised for it.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Panelドラッグドロップ_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panelドラッグドロップ.MouseMove


    End Sub

    Private Sub Panelドラッグドロップ_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panelドラッグドロップ.MouseUp

        ' Releasing the mouse over the panel clears mouseDownPoint; the MouseMove handler above
        ' does nothing.
        mouseDownPoint = Point.Empty


    End Sub
    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        ' The whole main form is disabled before Versionaa is shown with the non-blocking Show
        ' call.
        Me.Enabled = False
        Versionaa.Show()
    End Sub
    Private Sub 戻るToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 戻るToolStripMenuItem.Click
        Call 前に戻る()
    End Sub

    Private Sub 選択解除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 選択解除ToolStripMenuItem.Click

        属性編集ToolStripMenuItem.Enabled = False
        Call TansenSentakuKaijo()
        Call GamenSaihyoji()
        drawFlag = False
        TansenSakujoChk = False
        EriaSerchChk = False
    End Sub
    Private Sub 属性編集ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 属性編集ToolStripMenuItem.Click
        Call 属性編集()
    End Sub
    Private Sub 原点移動ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全ＤＡＴＡToolStripMenuItem.Click, 表示階ToolStripMenuItem.Click
        ' The menu item's Tag chooses the mode through late binding. Tag 1 moves all data
        ' (GenTenIDO_AllCHK True) and Tag 2 moves only the displayed floor (False). Both lock the
        ' UI, zero the offsets, set FromZokuseiHensyu1 to 1 and show zokuseihensyu1 without
        ' blocking.
        Select Case sender.tag
            Case 1
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                Application.DoEvents()
                Panel入力状態.Enabled = False
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip1.Enabled = False
                main_bord.Enabled = False
                GenTenSousaCHK = False
                GenTenIDO_AllCHK = True
                FromZokuseiHensyu1 = 1
                GenTenSousaX = 0
                GenTenSousaY = 0
                zokuseihensyu1.Show()

            Case 2
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                Application.DoEvents()
                Panel入力状態.Enabled = False
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip1.Enabled = False
                main_bord.Enabled = False
                GenTenSousaCHK = False
                GenTenIDO_AllCHK = False
                FromZokuseiHensyu1 = 1
                GenTenSousaX = 0
                GenTenSousaY = 0
                zokuseihensyu1.Show()
        End Select
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False

    End Sub
End Class
