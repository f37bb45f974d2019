' Manages the main form's read-history menu and draws items in a few owner-drawn controls. The
' history is a fixed array KOJIFOLDA of twenty path slots, with KOJIFOLDACount entries in use,
' kept packed from slot 0. 読込記録読込 fills the array from 読込記録.dat in KihonFolder, 読込記録保存 writes it
' back, and 読込リスト作成 moves the file just opened to slot 0. The shared MouseUp handler opens an
' entry on left click or deletes it on right click; both paths end by calling 履歴リスト読込 to rebuild
' the menu. For .tv5 files, opening also takes a hidden lock file, tracked through HAYAIMONOGATI
' and KanriPCname.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by all twenty history items. Each item's Tag holds its 1-based slot number, so
    ''' sender.Tag picks the KOJIFOLDA entry. A left click opens the file and a right click removes
    ''' the entry from the history.
    ''' </summary>
    Private Sub 読込履歴ToolStripMenuItem_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 読込履歴01ToolStripMenuItem.MouseUp, 読込履歴02ToolStripMenuItem.MouseUp, 読込履歴03ToolStripMenuItem.MouseUp, 読込履歴04ToolStripMenuItem.MouseUp, 読込履歴05ToolStripMenuItem.MouseUp, 読込履歴06ToolStripMenuItem.MouseUp, 読込履歴07ToolStripMenuItem.MouseUp, 読込履歴08ToolStripMenuItem.MouseUp, 読込履歴09ToolStripMenuItem.MouseUp, 読込履歴10ToolStripMenuItem.MouseUp, 読込履歴11ToolStripMenuItem.MouseUp, 読込履歴12ToolStripMenuItem.MouseUp, 読込履歴13ToolStripMenuItem.MouseUp, 読込履歴14ToolStripMenuItem.MouseUp, 読込履歴15ToolStripMenuItem.MouseUp, 読込履歴16ToolStripMenuItem.MouseUp, 読込履歴17ToolStripMenuItem.MouseUp, 読込履歴18ToolStripMenuItem.MouseUp, 読込履歴19ToolStripMenuItem.MouseUp, 読込履歴20ToolStripMenuItem.MouseUp
        Dim kojifoldaW As String = ""
        Dim Dirkey As String = ""
        Dim Dirkey2 As String = ""
        ' Scratch space for packing the history: non-empty entries are copied here in order, then
        ' copied back to the front of KOJIFOLDA.
        Dim ihen(19) As String
        Dim i, s As Integer

        For i = 0 To 19
            ihen(i) = ""
        Next

        Select Case e.Button
            Case MouseButtons.Left

                ' HozonCHK marks unsaved edits. Answering No, the default button, leaves
                ' everything unchanged.
                If HozonCHK = True Then
                    If MessageBox.Show("保存されていないＤＡＴＡが有ります。" & vbCr & vbCr & "続けますか？", _
                                   "確　認", _
                                    MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Question, _
                                    MessageBoxDefaultButton.Button2) _
                      = Windows.Forms.DialogResult.No Then Exit Sub
                End If

                ' Tag 1 maps to KOJIFOLDA(0) and tag 20 maps to KOJIFOLDA(19).
                i = Val(sender.tag)              'rireki01 から順に番号を入れてあります
                kojifoldaW = Trim(KOJIFOLDA(i - 1))         'kojifoldaW に 指定フォルダーを入れる
                ' RirekiName keeps the selected path for the load below and for 読込リスト作成, which
                ' moves it to the front of the history.
                RirekiName = kojifoldaW
                ' Dir returns an empty string when no normal file matches the path, which is how a
                ' vanished file is detected.
                Dirkey2 = Dir(kojifoldaW, vbNormal)

                If Dirkey2 = "" Then                            '最初でなくて、指定フォルダーの存在が無い場合
                    If MessageBox.Show("読込予定のファイルが、存在していません。" & vbCr & vbCr & "この内容を削除しますか？", "確認", _
                          MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub

                    ' The slot is blanked and the rest packed. For example, entries A, B, C with B
                    ' missing become A, C in slots 0 and 1, with a count of 2.
                    KOJIFOLDA(i - 1) = ""
                    s = 0
                    i = 0
                    Do
                        If KOJIFOLDA(i) <> "" Then
                            ihen(s) = KOJIFOLDA(i)
                            s += 1
                            ' Neither counter can pass 19, so both 20-slot arrays are indexed
                            ' within range.
                            If s = 20 Then Exit Do
                        End If
                        i += 1
                        If i = 20 Then Exit Do
                    Loop
                    ' When no entries are left, the history file on disk is also removed, so a
                    ' later 読込記録読込 finds no file and hides the menu.
                    If s = 0 Then
                        Dirkey2 = Dir(KihonFolder & "\読込記録.dat", FileAttribute.Normal)
                        If Dirkey2 <> "" Then
                            ' FozonHenkoChk2 chooses between IO.File.Delete and the VB Kill
                            ' statement for removing the file.
                            If FozonHenkoChk2 = True Then
                                IO.File.Delete(KihonFolder & "\読込記録.dat")
                            Else
                                Kill(KihonFolder & "\読込記録.dat")
                            End If
                        End If

                        For i = 0 To 19
                            KOJIFOLDA(i) = ""
                        Next
                        KOJIFOLDACount = 0

                    Else
                        For i = 0 To 19
                            KOJIFOLDA(i) = ""
                        Next
                        KOJIFOLDACount = s
                        For i = 0 To KOJIFOLDACount - 1
                            KOJIFOLDA(i) = ihen(i)
                        Next
                    End If
                    履歴リスト読込()

                Else
                    If HozonCHK = True Then
                        If MessageBox.Show("保存されていないＤＡＴＡが有ります。" & vbCr & vbCr & "続けますか？", _
                                       "確　認", _
                                        MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Question, _
                                        MessageBoxDefaultButton.Button2) _
                          = Windows.Forms.DialogResult.No Then Exit Sub
                    End If

                    ファイルToolStripMenuItem.Enabled = False
                    読込履歴ToolStripMenuItem.Enabled = False
                    編集ToolStripMenuItem.Enabled = False
                    表示ToolStripMenuItem.Enabled = False
                    環境設定ToolStripMenuItem.Enabled = False
                    ヘルプToolStripMenuItem.Enabled = False
                    ' Menus and panels stay disabled while the file is locked and read. Every
                    ' early exit below re-enables all of them before Exit Sub.
                    GroupBox1.Enabled = False
                    GroupBox2.Enabled = False
                    ToolStrip1.Enabled = False
                    main_bord.Enabled = False
                    TabControl1.Enabled = False

                    kojifoldaW = RirekiName
                    ' .tv5 files are guarded by a lock file named by replacing the last three
                    ' characters with "$tv5". For example, C:\work\house.tv5 uses the hidden file
                    ' C:\work\house.$tv5.
                    If LCase(Microsoft.VisualBasic.Right(kojifoldaW, 3)) = "tv5" Then
                        YomikomiFileName = Microsoft.VisualBasic.Left(kojifoldaW, Len(kojifoldaW) - 3)
                        YomikomiFileName = YomikomiFileName & "$tv5"
                        ' Passing the Hidden attribute lets Dir find the lock even though it is
                        ' hidden.
                        Dirkey = Dir(YomikomiFileName, FileAttribute.Hidden)            '管理用ファイル操作
                        Dim sysdate As Date = Date.Now
                        KIdoDate = sysdate.ToLongDateString
                        KidoTime = sysdate.ToLongTimeString
                        ' No lock exists yet. Any lock this session already holds (HAYAIMONOGATI
                        ' True, path in KanriPCname) is deleted first, then a new lock is created.
                        If Dirkey = "" Then
                            If HAYAIMONOGATI = True Then
                                Dirkey2 = Dir(KanriPCname, FileAttribute.Hidden)
                                If Dirkey2 <> "" Then
                                    SetAttr(KanriPCname, vbNormal)
                                    IO.File.Delete(KanriPCname)
                                End If
                            End If
                            ' The lock holds three lines: host name, date and time of opening. It
                            ' is hidden after writing, and the branch below reads it back in the
                            ' same order.
                            FileOpen(1, YomikomiFileName, OpenMode.Output)
                            PrintLine(1, Hostname)
                            PrintLine(1, KIdoDate)
                            PrintLine(1, KidoTime)
                            FileClose(1)
                            SetAttr(YomikomiFileName, vbHidden)
                            ' HAYAIMONOGATI True means this session owns the lock at KanriPCname
                            ' and deletes it before switching to another file.
                            HAYAIMONOGATI = True
                            KanriPCname = YomikomiFileName
                        Else
                            Dim RecCode(2) As String
                            ' The attribute is set to normal only for reading and then restored to
                            ' hidden, leaving the lock as it was found.
                            SetAttr(YomikomiFileName, vbNormal)
                            FileOpen(1, YomikomiFileName, OpenMode.Input)
                            RecCode(0) = LineInput(1)
                            RecCode(1) = LineInput(1)
                            RecCode(2) = LineInput(1)
                            FileClose(1)
                            SetAttr(YomikomiFileName, vbHidden)
                            ' The lock names this same host. The dialog offers forced loading, and
                            ' two separate Yes answers are needed before 旧ロック削除 runs and the lock
                            ' is taken over.
                            If Hostname = RecCode(0) Then
                                If MessageBox.Show("既に、このＰＣで、開いています。" & vbCr & vbCr & "もし、先回不具合が有り、このＰＣで開いていない場合でも" & vbCr & "表示される場合は、強制的に読み込むことができます。" & vbCr & vbCr & "読み込みしますか？" & vbCr, "確認", _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                                    If MessageBox.Show("選択したファイルを、強制的に読み込みますか？" & vbCr, "確認", _
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                                        旧ロック削除()
                                        ' After a forced load, this session owns the lock just as
                                        ' if it had created it.
                                        HAYAIMONOGATI = True
                                        KanriPCname = YomikomiFileName
                                    Else
                                        ファイルToolStripMenuItem.Enabled = True
                                        読込履歴ToolStripMenuItem.Enabled = True
                                        編集ToolStripMenuItem.Enabled = True
                                        表示ToolStripMenuItem.Enabled = True
                                        環境設定ToolStripMenuItem.Enabled = True
                                        ヘルプToolStripMenuItem.Enabled = True
                                        GroupBox1.Enabled = True
                                        GroupBox2.Enabled = True
                                        ToolStrip1.Enabled = True
                                        main_bord.Enabled = True
                                        TabControl1.Enabled = True
                                        Exit Sub
                                    End If
                                Else
                                    ファイルToolStripMenuItem.Enabled = True
                                    読込履歴ToolStripMenuItem.Enabled = True
                                    編集ToolStripMenuItem.Enabled = True
                                    表示ToolStripMenuItem.Enabled = True
                                    環境設定ToolStripMenuItem.Enabled = True
                                    ヘルプToolStripMenuItem.Enabled = True
                                    GroupBox1.Enabled = True
                                    GroupBox2.Enabled = True
                                    ToolStrip1.Enabled = True
                                    main_bord.Enabled = True
                                    TabControl1.Enabled = True
                                    Exit Sub
                                End If
                            Else
                                ' Another host's name is in the lock, and the user is offered
                                ' read-only opening. HAYAIMONOGATI False keeps this session from
                                ' deleting the lock at KanriPCname when it later switches files.
                                If Hostname <> RecCode(0) Then
                                    If MessageBox.Show("既に、" & RecCode(0) & "で、開いています。" & vbCr & vbCr & "読込専用で、開きますか？" & vbCr & "保存はできません。", "情報", _
                                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                                        旧ロック削除()
                                        HAYAIMONOGATI = False
                                        KanriPCname = YomikomiFileName
                                    Else
                                        ファイルToolStripMenuItem.Enabled = True
                                        読込履歴ToolStripMenuItem.Enabled = True
                                        編集ToolStripMenuItem.Enabled = True
                                        表示ToolStripMenuItem.Enabled = True
                                        環境設定ToolStripMenuItem.Enabled = True
                                        ヘルプToolStripMenuItem.Enabled = True
                                        GroupBox1.Enabled = True
                                        GroupBox2.Enabled = True
                                        ToolStrip1.Enabled = True
                                        main_bord.Enabled = True
                                        TabControl1.Enabled = True
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' .tv3 files use no lock. Any lock held for the previous file is released
                        ' and the lock path fields are cleared.
                        If LCase(Microsoft.VisualBasic.Right(kojifoldaW, 3)) = "tv3" Then
                            If HAYAIMONOGATI = True Then
                                Dirkey2 = Dir(KanriPCname, FileAttribute.Hidden)
                                If Dirkey2 <> "" Then
                                    SetAttr(KanriPCname, vbNormal)
                                    IO.File.Delete(KanriPCname)
                                End If
                            End If
                            HAYAIMONOGATI = False
                            KanriPCname = ""
                            YomikomiFileName = ""
                        Else
                            ' Any other extension is refused, and the disabled controls are
                            ' restored before leaving.
                            MessageBox.Show("読込可能なファイルではありません。", "注意", _
                                                MessageBoxButtons.OK, _
                                                MessageBoxIcon.Warning)
                            ファイルToolStripMenuItem.Enabled = True
                            読込履歴ToolStripMenuItem.Enabled = True
                            編集ToolStripMenuItem.Enabled = True
                            表示ToolStripMenuItem.Enabled = True
                            環境設定ToolStripMenuItem.Enabled = True
                            ヘルプToolStripMenuItem.Enabled = True
                            GroupBox1.Enabled = True
                            GroupBox2.Enabled = True
                            ToolStrip1.Enabled = True
                            main_bord.Enabled = True
                            TabControl1.Enabled = True
                            Exit Sub
                        End If

                        If HAYAIMONOGATI = True Then
                            Dirkey2 = Dir(KanriPCname, FileAttribute.Hidden)
                            If Dirkey2 <> "" Then
                                SetAttr(KanriPCname, vbNormal)
                                IO.File.Delete(KanriPCname)
                            End If
                        End If
                        HAYAIMONOGATI = False
                        KanriPCname = ""
                        YomikomiFileName = ""
                    End If

                    ' Display scale is derived from the standard magnification. For example,
                    ' HyojunBairitu 100 gives 100 × 0.005 + 0.023 = 0.523.
                    scaleFactor = (HyojunBairitu * 0.005) + 0.023

                    ' The origin and the floor toggle buttons are reset, so the loaded drawing
                    ' starts from a default view.
                    GentenX = 0
                    GentenY = 0

                    ToolStrip概要.Checked = False
                    ToolStrip１階.Checked = False
                    ToolStrip２階.Checked = False
                    ToolStrip３階.Checked = False
                    ' GamenHyojiChk is True only while FileNew runs and is cleared right after it.
                    GamenHyojiChk = True

                    FileNew()
                    GamenHyojiChk = False
                    FileName = ""
                    FileChk = 111

                    kojifoldaW = RirekiName
                    ' data_read runs only for the two accepted extensions; every other case has
                    ' already returned above.
                    If LCase(Microsoft.VisualBasic.Right(kojifoldaW, 3)) = "tv5" Then
                        data_read()
                    ElseIf LCase(Microsoft.VisualBasic.Right(kojifoldaW, 3)) = "tv3" Then
                        data_read()
                    End If

                    ' Splits the path into folder and file name by peeling off segments that end
                    ' in a backslash, at most eleven of them. For C:\data\house.tv5 the passes
                    ' build C:\ then C:\data\, leaving house.tv5. Cutting the trailing backslash
                    ' gives DATADRIVE C:\data and FileName house.tv5.
                    DATADRIVE = ""
                    kojifoldaW = RirekiName
                    For i = 0 To 10
                        If InStr(kojifoldaW, "\") > 0 Then
                            DATADRIVE = DATADRIVE & Microsoft.VisualBasic.Left(kojifoldaW, InStr(kojifoldaW, "\"))
                            kojifoldaW = Mid(kojifoldaW, InStr(kojifoldaW, "\") + 1)
                        Else
                            Exit For
                        End If
                    Next
                    DATADRIVE = Microsoft.VisualBasic.Left(DATADRIVE, Len(DATADRIVE) - 1)

                    FileName = kojifoldaW
                    ' Floor area is recomputed for the loaded data, and the total for floor index
                    ' Kaisu is shown with two decimals.
                    YukaMensekiSantei()
                    Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")
                    FileName2 = ""
                    BukenName = ""
                    Me.Text = "耐震診断Converter5"
                    Me.Text = Me.Text & "　　" & FileName

                    読込リスト作成()

                    履歴リスト読込()

                    ファイルToolStripMenuItem.Enabled = True
                    ' 読込リスト作成 has just run, and it always sets the count to at least 1 because
                    ' slot 0 holds the opened file.
                    If KOJIFOLDACount > 0 Then 読込履歴ToolStripMenuItem.Enabled = True
                    環境設定ToolStripMenuItem.Enabled = True
                    ヘルプToolStripMenuItem.Enabled = True
                    GroupBox1.Enabled = True
                    GroupBox2.Enabled = True
                    ToolStrip1.Enabled = True
                    main_bord.Enabled = True
                    TabControl1.Enabled = True
                    Panel設計概要.Focus()
                End If
            Case MouseButtons.Right
                i = Val(sender.tag) - 1
                ' TopMost is raised around the confirmation so the dialog, owned by Me, shows
                ' above other windows. It is lowered again on both answers.
                TopMost = True
                If MessageBox.Show(Me, "選択読込履歴を削除します。" & vbCr & vbCr & "よろしいですか？", "確認", _
                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then TopMost = False : Exit Sub
                TopMost = False
                ' Same packing as for a missing file, but here the history file on disk is left
                ' untouched.
                KOJIFOLDA(i) = ""
                s = 0
                i = 0
                Do
                    If KOJIFOLDA(i) <> "" Then
                        ihen(s) = KOJIFOLDA(i)
                        s += 1
                        If s = 20 Then Exit Do
                    End If
                    i += 1
                    If i = 20 Then Exit Do
                Loop
                KOJIFOLDACount = s
                For i = 0 To 19
                    KOJIFOLDA(i) = ""
                Next
                For i = 0 To KOJIFOLDACount - 1
                    KOJIFOLDA(i) = ihen(i)
                Next
                履歴リスト読込()
        End Select
    End Sub

    ''' <summary>
    ''' Moves RirekiName to slot 0 and shifts the others down in their old order, dropping blanks
    ''' and any earlier copy of the same path. For example, A, B, C with B opened gives B, A, C. A
    ''' new path D with a full list of 20 keeps D plus the first 19 others, so the last entry is
    ''' dropped.
    ''' </summary>
    Private Sub 読込リスト作成()
        Dim kojifoldaW As String = ""
        Dim Ihen(19) As String
        Dim TC, N, S As Integer

        For TC = 0 To 19
            Ihen(TC) = ""
        Next
        ' Ihen fills from index 1 because index 0 is reserved for the opened file.
        S = 1
        For N = 0 To KOJIFOLDACount - 1
            If KOJIFOLDA(N) = RirekiName Or KOJIFOLDA(N) = "" Then
            Else
                Ihen(S) = KOJIFOLDA(N)
                S += 1
                If S = 20 Then Exit For
            End If
        Next

        For TC = 0 To 19
            KOJIFOLDA(TC) = ""
        Next

        ' S is one more than the number of entries copied, which is the count including slot 0.
        KOJIFOLDACount = S

        For N = 1 To KOJIFOLDACount - 1
            KOJIFOLDA(N) = Ihen(N)
        Next
        KOJIFOLDA(0) = RirekiName
    End Sub
    ''' <summary>
    ''' Loads up to 20 history paths, one per line, from 読込記録.dat. If the file is missing, the
    ''' history menu is hidden and the count stays 0.
    ''' </summary>
    Private Sub 読込記録読込()
        Dim dirkey As String = ""
        Dim file As String = ""
        Dim i, kensu As Integer
        i = 0
        kensu = 0

        ' Any read error jumps to iraira, which discards the whole history and deletes the file.
        On Error GoTo iraira
        For i = 0 To 19
            KOJIFOLDA(i) = ""
        Next
        KOJIFOLDACount = 0

        file = KihonFolder & "\読込記録.dat"
        dirkey = Dir(file, FileAttribute.Normal)
        kensu = 0
        If dirkey <> "" Then
            ' fileNO is a form-level field shared with 読込記録保存. The error handler also uses it to
            ' close the file.
            fileNO = FreeFile()
            FileOpen(fileNO, file, OpenMode.Input)

            Do Until EOF(fileNO)
                KOJIFOLDA(kensu) = LineInput(fileNO)
                kensu += 1
                ' Lines beyond the twentieth are ignored, so KOJIFOLDA is never indexed past its
                ' last slot.
                If kensu = 20 Then Exit Do
            Loop
            FileClose(fileNO)
            KOJIFOLDACount = kensu
        Else
            読込履歴ToolStripMenuItem.Visible = False
        End If
        Exit Sub                                                    '読込がスムースに出来たら終了

' Error path: the record is treated as broken, so the in-memory history is cleared, the file
' deleted and the menu hidden.
iraira:                                                         'ファイルが壊れている場合
        FileClose(fileNO)
        MessageBox.Show("読込記録ファイルに不具合が、生じています。" & vbCr & vbCr & "今までの読込記録を、破棄します。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        IO.File.Delete(file)
        For i = 0 To 19
            KOJIFOLDA(i) = ""
        Next
        KOJIFOLDACount = 0
        読込履歴ToolStripMenuItem.Visible = False
    End Sub
    ''' <summary>
    ''' Rewrites 読込記録.dat from scratch with the first KOJIFOLDACount entries, one per line, in menu
    ''' order. The file is read back by 読込記録読込 in the same layout.
    ''' </summary>
    Private Sub 読込記録保存()
        Dim dirkey As String = ""
        Dim file As String = ""
        Dim i, kensu As Integer
        i = 0
        kensu = 0

        On Error GoTo iraira
        file = KihonFolder & "\読込記録.dat"
        dirkey = Dir(file, FileAttribute.Normal)
        ' The old file is removed first, using IO.File.Delete or Kill depending on FozonHenkoChk2,
        ' as in the history handler.
        If dirkey <> "" Then
            If FozonHenkoChk2 = True Then
                IO.File.Delete(file)
            Else
                Kill(file)
            End If
        End If

        fileNO = FreeFile()
        FileOpen(fileNO, file, OpenMode.Output)

        For i = 0 To KOJIFOLDACount - 1
            PrintLine(fileNO, KOJIFOLDA(i))
        Next

        FileClose(fileNO)
        Exit Sub

' On a write error the user is warned and any partly written file is removed. The next 読込記録読込 then
' starts with an empty history rather than a damaged one.
iraira:                                                         'ファイルが壊れている場合
        FileClose(fileNO)
        MessageBox.Show("読込記録ファイルに不具合が、生じています。" & vbCr & vbCr & "今までの読込記録を、破棄します。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        dirkey = Dir(file, FileAttribute.Normal)
        If dirkey <> "" Then
            If FozonHenkoChk2 = True Then
                IO.File.Delete(file)
            Else
                Kill(file)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Owner-draw handler that centres each item's text vertically in its row. It has no Handles
    ''' clause, so it draws only once attached to a combo box's DrawItem event. For example, a
    ''' 20-pixel row with text 12 pixels high gives a top offset of (20 − 12) / 2 = 4.
    ''' </summary>
    Friend Sub Combo屋根仕様_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        'DrawItemイベントでユーザーが描画を行うことを指定する

        '項目の描画
        e.DrawBackground()

        '描画するComboBoxを取得
        Dim cmb As ComboBox = DirectCast(sender, ComboBox)

        '描画する文字列を取得
        Dim itemText As String
        ' Index -1 is the edit area of an editable box, which shows cmb.Text instead of a list
        ' item.
        If e.Index > -1 Then
            itemText = cmb.Items(e.Index).ToString()
        Else
            '編集可能の時のe.Indexは-1なので、Textプロパティを参照する
            itemText = cmb.Text
        End If

        '描画に使うブラシを決定する
        Dim foreBrush As Brush = New SolidBrush(e.ForeColor)
        '文字を描画する位置を決定する
        '項目の高さを求める
        Dim yPos As Single = (e.Bounds.Height - e.Graphics.MeasureString(itemText, cmb.Font).Height) / 2
        '描画する
        e.Graphics.DrawString(itemText, cmb.Font, foreBrush, e.Bounds.X, e.Bounds.Y + yPos)

        'リソースを解放する
        foreBrush.Dispose()


        '描画が壊れた部分を修復
        e.DrawFocusRectangle()      'ベースの枠を追加

    End Sub

    ''' <summary>
    ''' Focus moves to GroupBox13 whenever the pointer leaves any of the three combo boxes, so none
    ''' of them keeps keyboard focus.
    ''' </summary>
    Private Sub Combo屋根仕様_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo築年数.MouseLeave, Combo壁仕様.MouseLeave, Combo屋根仕様.MouseLeave
        Me.ActiveControl = GroupBox13
    End Sub

    ''' <summary>
    ''' After a selection change in any of the three combo boxes, focus moves to GroupBox13, as it
    ''' does on mouse leave.
    ''' </summary>
    Private Sub Combo屋根仕様_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo築年数.SelectedIndexChanged, Combo壁仕様.SelectedIndexChanged, Combo屋根仕様.SelectedIndexChanged
        Me.ActiveControl = GroupBox13
    End Sub

    ''' <summary>
    ''' Draws each room name in the list's font and the item's current foreground colour. Items are
    ''' converted to String with CType before drawing.
    ''' </summary>
    Private Sub List室名一覧_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles List室名一覧.DrawItem

        e.DrawBackground()

        Dim textBrush As New SolidBrush(e.ForeColor)

        ' 文字を描く。
        If e.Index > -1 Then
            ' Passing a RectangleF instead of a point makes DrawString wrap and clip the text to
            ' the item bounds.
            e.Graphics.DrawString( _
                CType(List室名一覧.Items(e.Index), String), _
                e.Font, _
                textBrush, _
                New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height) _
            )
        End If
        ' A new brush is created for each item drawn, so it is disposed at the end of every call.
        textBrush.Dispose()

        e.DrawFocusRectangle()
    End Sub

End Class
