' Handles the room-name list file, the binary settings file and a hidden three-line file, and the
' main form's activate, resize and close events. Every file routine reuses the form-level fileNO
' from FreeFile, except the 優先権 routines, which use number 1. Both room-name loaders rely on
' 室名一覧ファイル１ to rebuild a default file after deleting a bad one. 環境設定ファイル reads KankyoSettei from
' the file that FormClosing writes back, after folding window geometry, drive settings and
' KoFormSettei into the array.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes 27 fixed room names, one per line, but only when Dir$ finds no file; an existing
    ''' file, even an empty or damaged one, is left unchanged.
    ''' </summary>
    Private Sub 室名一覧ファイル１()
        If Dir$(KihonFolder & "\室名一覧.DAT", FileAttribute.Normal) = "" Then
            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & "\室名一覧.DAT", OpenMode.Output)
            PrintLine(fileNO, "玄関")
            PrintLine(fileNO, "ホール")
            PrintLine(fileNO, "廊下")
            PrintLine(fileNO, "縁側")
            PrintLine(fileNO, "和室")
            PrintLine(fileNO, "仏間")
            PrintLine(fileNO, "神棚")
            PrintLine(fileNO, "床の間")
            PrintLine(fileNO, "洋室")
            PrintLine(fileNO, "居間")
            PrintLine(fileNO, "主寝室")
            PrintLine(fileNO, "老人室")
            PrintLine(fileNO, "子供室")
            PrintLine(fileNO, "台所")
            PrintLine(fileNO, "食堂")
            PrintLine(fileNO, "便所")
            PrintLine(fileNO, "浴室")
            PrintLine(fileNO, "洗面")
            PrintLine(fileNO, "洗濯")
            PrintLine(fileNO, "脱衣")
            PrintLine(fileNO, "勝手口")
            PrintLine(fileNO, "蔵")
            PrintLine(fileNO, "倉庫")
            PrintLine(fileNO, "物置")
            PrintLine(fileNO, "押入")
            PrintLine(fileNO, "階段")
            PrintLine(fileNO, "吹抜")
            ' The file must be closed here because both loaders reopen it for Input as soon as
            ' this routine returns.
            FileClose(fileNO)
        End If
    End Sub
    ''' <summary>
    ''' Fills List室名一覧 from the room-name file; if the file is missing or fails to read, it deletes
    ''' it, rebuilds the default and loads that instead.
    ''' </summary>
    Private Sub 室名一覧ファイル２()
        On Error GoTo errHandler
        Dim KidoKankyoLoadFileName As String
        KidoKankyoLoadFileName = KihonFolder & "\室名一覧.DAT"

        fileNO = FreeFile()
        ' A missing file makes this open fail, so control goes to errHandler, which creates the
        ' default file.
        FileOpen(fileNO, KidoKankyoLoadFileName, OpenMode.Input)
        ' A blank first item means index 0 is always empty and the names start at index 1; the 27
        ' default names give 28 items.
        List室名一覧.Items.Add("")
        While Not EOF(fileNO)
            List室名一覧.Items.Add(LineInput(fileNO))
        End While
        FileClose(fileNO)
        Exit Sub

        '-------------------------------------------------------------------------------
        '   不具合あれば
        '-------------------------------------------------------------------------------
errHandler:
        FileClose(fileNO)
        MessageBox.Show("室名一覧ファイルに不具合が、生じています。" & vbCr & vbCr & _
          "今までの室名一覧ファイルを破棄し、" & vbCr & "デフォルトの室名一覧ファイルで読み込みます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ' The delete must come first: 室名一覧ファイル１ writes only when no file exists, so otherwise the
        ' damaged file would be read again unchanged.
        System.IO.File.Delete(KidoKankyoLoadFileName)
        室名一覧ファイル１()
        ' Clearing drops whatever was added before the failure, including the first blank item,
        ' which is then added again.
        List室名一覧.Items.Clear()
        fileNO = FreeFile()
        FileOpen(fileNO, KidoKankyoLoadFileName, OpenMode.Input)
        List室名一覧.Items.Add("")
        While Not EOF(fileNO)
            List室名一覧.Items.Add(LineInput(fileNO))
        End While
        FileClose(fileNO)
    End Sub
    ''' <summary>
    ''' Loads the same file into Text部屋名編集, each line followed by vbNewLine and with no blank first
    ''' entry; names A and B give "A", newline, "B", newline. On the normal path the text already in
    ''' the box is kept and the names are appended.
    ''' </summary>
    Private Sub 室名一覧ファイル３()
        On Error GoTo errHandler   '+++ 2001.8.31
        Dim KidoKankyoLoadFileName As String
        Dim kara As String
        KidoKankyoLoadFileName = KihonFolder & "\室名一覧.DAT"

        fileNO = FreeFile()
        FileOpen(fileNO, KidoKankyoLoadFileName, OpenMode.Input)
        While Not EOF(fileNO)
            kara = LineInput(fileNO)
            Text部屋名編集.Text = Text部屋名編集.Text & kara & vbNewLine
        End While
        FileClose(fileNO)
        Exit Sub

        '-------------------------------------------------------------------------------
        '   不具合あれば
        '-------------------------------------------------------------------------------
errHandler:
        FileClose(fileNO)
        MessageBox.Show("室名一覧ファイルに不具合が、生じています。" & vbCr & vbCr & _
          "今までの室名一覧ファイルを破棄し、" & vbCr & "デフォルトの室名一覧ファイルで読み込みます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        System.IO.File.Delete(KidoKankyoLoadFileName)
        室名一覧ファイル１()
        ' Only the recovery path clears the box, so names appended before the failure are not
        ' repeated.
        Text部屋名編集.Clear()
        fileNO = FreeFile()
        FileOpen(fileNO, KidoKankyoLoadFileName, OpenMode.Input)
        While Not EOF(fileNO)
            kara = LineInput(fileNO)
            Text部屋名編集.Text = Text部屋名編集.Text & kara & vbNewLine
        End While
        FileClose(fileNO)
    End Sub
    '-------------------------------------------------------------------------------
    '   環境設定ファイル
    '-------------------------------------------------------------------------------
    Private Sub 環境設定ファイル()
        'すでに作ってあれば、起動時の位置，サイズを取り出しておく
        On Error GoTo errHandler
        ' The whole KankyoSettei array is read with one binary FileGet from the file FormClosing
        ' writes with FilePut, so the layout matches only while the array's size and element type
        ' stay the same.
        Dim KidoKankyoLoadFileName As String
        KidoKankyoLoadFileName = KihonFolder & "\耐震診断Con.dat"
        fileNO = FreeFile()
        FileOpen(fileNO, KidoKankyoLoadFileName, OpenMode.Binary, OpenAccess.Read)
        FileGet(fileNO, KankyoSettei)
        FileClose(fileNO)

        Exit Sub

        '-------------------------------------------------------------------------------
        '   不具合あれば
        '-------------------------------------------------------------------------------
errHandler:
        FileClose(fileNO)
        MessageBox.Show("環境設定ファイルに不具合が、生じています。" & vbCr & vbCr & _
                  "今までの環境設定を破棄し、" & _
                  "デフォルトの環境設定で読み込みます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ' With the bad file gone, 初期環境設定 supplies the values; a new file is written at close when
        ' KankyoDataChk is True.
        System.IO.File.Delete(KidoKankyoLoadFileName)
        初期環境設定()
        Exit Sub
        '-------------------------------------------------------------------------------
    End Sub
    '-------------------------------------------------------------------------------
    '   優先権
    '-------------------------------------------------------------------------------
    ''' <summary>
    ''' The file is kept hidden. It is made Normal to read and hidden again afterwards. File number
    ''' 1 is fixed, so nothing else may hold number 1 while this runs.
    ''' </summary>
    Private Sub 優先権()
        On Error GoTo errHandler
        ' Clearing first means a read that fails partway leaves the unread entries empty, not
        ' holding values from an earlier call.
        ZZ(0) = ""
        ZZ(1) = ""
        ZZ(2) = ""
        SetAttr(YomikomiFileName, FileAttribute.Normal)  '=== 30/09/13
        FileOpen(1, YomikomiFileName, OpenMode.Input)
        ' The file needs at least three lines; a shorter one makes LineInput fail at end of file
        ' and go to errHandler.
        ZZ(0) = LineInput(1)
        ZZ(1) = LineInput(1)
        ZZ(2) = LineInput(1)
        FileClose(1)
        SetAttr(YomikomiFileName, FileAttribute.Hidden)  '=== 30/09/13
        Exit Sub
errHandler:
        FileClose(1)
        MessageBox.Show("優先権を書き込んだファイルに不具合が生じています。" & vbCr & "削除します。" & vbCr & vbCr & "一旦、耐震Ｃｈｅｃｋ５を終了します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ' On failure the file is deleted instead of hidden again, and YusenkenChk is set True, the
        ' only sign of failure this routine gives.
        SetAttr(YomikomiFileName, FileAttribute.Normal)
        System.IO.File.Delete(YomikomiFileName)
        YusenkenChk = True
    End Sub
    ''' <summary>
    ''' Reads the same three lines into ZZ with the same recovery as 優先権; only the warning text
    ''' differs.
    ''' </summary>
    Private Sub 優先権2()
        On Error GoTo errHandler
        Dim i As Integer
        Dim MainFormX100 As Double
        Dim MainFormY100 As Double
        ZZ(0) = ""
        ZZ(1) = ""
        ZZ(2) = ""
        SetAttr(YomikomiFileName, FileAttribute.Normal)  '=== 30/09/13
        FileOpen(1, YomikomiFileName, OpenMode.Input)
        ZZ(0) = LineInput(1)
        ZZ(1) = LineInput(1)
        ZZ(2) = LineInput(1)
        FileClose(1)
        SetAttr(YomikomiFileName, FileAttribute.Hidden)  '=== 30/09/13
        Exit Sub
        '-------------------------------------------------------------------------------
errHandler:
        FileClose(1)
        MessageBox.Show("優先権を書き込んだファイルに不具合が生じています。" & vbCr & "優先権のファイル削除します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        SetAttr(YomikomiFileName, FileAttribute.Normal)
        System.IO.File.Delete(YomikomiFileName)
        YusenkenChk = True
    End Sub
    '----------------------------------------------------------------
    Private Sub maincad_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Only the first open helper form in this order is brought to the front; otherwise the
        ' drawing is redrawn and main_bord focused only when JikuHyoji is 0, and for 1 or 2
        ' nothing happens.
        If HelpFormChk = True Then
            HelpForm.BringToFront()
        ElseIf VersionFormChk = True Then
            Versionaa.BringToFront()
        ElseIf KankyoFormChk = True Then
            kankyo.BringToFront()
        ElseIf DXF_HyojiChk = True Then
            '再表示
            If JikuHyoji = 0 Then
                GamenSaihyoji()
                main_bord.Focus()
            ElseIf JikuHyoji = 1 Or JikuHyoji = 2 Then
            End If
        Else
            If JikuHyoji = 0 Then
                GamenSaihyoji()
                main_bord.Focus()
            End If
        End If
    End Sub
    Private Sub maincad_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Panelドラッグドロップ.Width = Me.Width - 30
        Panelドラッグドロップ.Height = TabControl1.Height
        ' Width is the form width minus 30, so Left is Int(30/2) - 8 = 7 at any size; a form 1000
        ' wide gives a panel 970 wide at x 7.
        Panelドラッグドロップ.Left = Int((Me.Width - Panelドラッグドロップ.Width) / 2) - 8
        Panelドラッグドロップ.Top = 55
        ' Centres the progress panel: a form 800 by 600 with a panel 300 by 100 gives Left Int(250
        ' - 3) = 247 and Top Int(250) = 250.
        Panel進捗.Left = Int((Me.Width - Panel進捗.Width) / 2 - 3)
        Panel進捗.Top = Int((Me.Height - Panel進捗.Height) / 2)
        GamenSaihyoji()
    End Sub
    Private Sub maincad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim a62 As String = ""
        Dim test As String = ""
        Dim test1 As String = ""
        ' Button2 (No) is the default; answering No sets e.Cancel so the form stays open and
        ' nothing is saved.
        If MessageBox.Show("終了します。" & vbCr & vbCr & "よろしいですか？", "確認", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
        MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            If KOJIFOLDACount > 0 Then Call 読込記録保存()
            TempCad削除()
            ' A missing VELRAVEL5KidoPCdai.DAT is treated as a count of 1, so the file is simply not
            ' recreated.
            If Dir(TempPath & "VELRAVEL5KidoPCdai.DAT", FileAttribute.Normal) <> "" Then
                fileNO = FreeFile()
                ' The file holds two lines: a count, then a total.
                FileOpen(fileNO, TempPath & "VELRAVEL5KidoPCdai.DAT", OpenMode.Input)
                KidoPCdai = LineInput(fileNO)
                KidoPCdaiTotalNo = LineInput(fileNO)
                FileClose(fileNO)
            Else
                KidoPCdai = 1
            End If

            ' A count of 1 removes the file; otherwise the count drops by one and the total is
            ' written back unchanged, so 3 and 5 become 2 and 5.
            If KidoPCdai = 1 Then
                If FozonHenkoChk2 = True Then
                    ' Both branches delete the file; FozonHenkoChk2 only picks File.Delete or
                    ' Kill, as it does for the settings file below.
                    If Dir(TempPath & "VELRAVEL5KidoPCdai.DAT", FileAttribute.Normal) <> "" Then System.IO.File.Delete(TempPath & "VELRAVEL5KidoPCdai.DAT")
                Else
                    If Dir(TempPath & "VELRAVEL5KidoPCdai.DAT", FileAttribute.Normal) <> "" Then Kill(TempPath & "VELRAVEL5KidoPCdai.DAT")
                End If
            Else
                KidoPCdai = KidoPCdai - 1
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "VELRAVEL5KidoPCdai.DAT", OpenMode.Output)
                PrintLine(fileNO, KidoPCdai)
                PrintLine(fileNO, KidoPCdaiTotalNo)
                FileClose(fileNO)
            End If
            '電源スイッチOFF処理終わり---------------------------------------------------

            If WindowState = FormWindowState.Minimized Then
            ElseIf WindowState = FormWindowState.Maximized Then
                ' Minimized leaves slots 0 to 4 unchanged. Maximized stores the WindowState number
                ' in slot 4 and keeps the saved normal bounds. Normal stores "0" and the current
                ' bounds.
                KankyoSettei(4) = CStr(WindowState)
            Else
                KankyoSettei(4) = "0"
                KankyoSettei(0) = Me.Left
                KankyoSettei(1) = Me.Top
                KankyoSettei(2) = Me.Width
                KankyoSettei(3) = Me.Height
            End If

            KankyoSettei(45) = DATADRIVE
            KankyoSettei(46) = DXFDRIVE
            KankyoSettei(47) = WEEDRIVE
            KankyoSettei(49) = TaihiDRIVE

            ' The 6 by 2 KoFormSettei array is stored row by row, so (r, c) goes to 300 + 2r + c;
            ' (4, 1) goes to 309.
            KankyoSettei(300) = KoFormSettei(0, 0)
            KankyoSettei(301) = KoFormSettei(0, 1)
            KankyoSettei(302) = KoFormSettei(1, 0)
            KankyoSettei(303) = KoFormSettei(1, 1)
            KankyoSettei(304) = KoFormSettei(2, 0)
            KankyoSettei(305) = KoFormSettei(2, 1)
            KankyoSettei(306) = KoFormSettei(3, 0)
            KankyoSettei(307) = KoFormSettei(3, 1)
            KankyoSettei(308) = KoFormSettei(4, 0)
            KankyoSettei(309) = KoFormSettei(4, 1)
            KankyoSettei(310) = KoFormSettei(5, 0)
            KankyoSettei(311) = KoFormSettei(5, 1)

            ' When KankyoDataChk is False, the changes made to KankyoSettei above are not written
            ' to disk.
            If KankyoDataChk = True Then
                a62 = KihonFolder & "\耐震診断Con.dat"
                test = Dir(a62, FileAttribute.Normal)
                If test <> "" Then
                    If FozonHenkoChk2 = True Then
                        System.IO.File.Delete(a62)
                    Else
                        Kill(a62)
                    End If
                End If
                ' The old file is deleted first because Binary mode does not shorten an existing
                ' file, so a shorter write would leave old bytes after the new data.
                fileNO = FreeFile()
                FileOpen(fileNO, a62, OpenMode.Binary, OpenAccess.Write)
                FilePut(fileNO, KankyoSettei)
                FileClose(fileNO)
            End If

            ' Each helper form is closed only if its flag marks it as open.
            If ZokuseiHensyuFormChk = True Then zokuseihensyu.Close()
            If ZokuseiHensyu1FormChk = True Then zokuseihensyu1.Close()
            If KankyoFormChk = True Then kankyo.Close()
            If HeikoHukusyaChk = True Then Call OffsetBord.Close()
            If HAYAIMONOGATI = True Then
                ' Dir with the Hidden attribute matches hidden and normal files; if nothing
                ' matches, the jump skips resetting attributes and deleting.
                test1 = Dir(KanriPCname, FileAttribute.Hidden)
                If test1 = "" Then GoTo ppp3
                SetAttr(KanriPCname, FileAttribute.Normal)
                System.IO.File.Delete(KanriPCname)
            End If
ppp3:
        Else
            e.Cancel = True
        End If
    End Sub

End Class
