' Opens project and DXF files through OpenFileDialog1 and keeps a hidden lock file beside each
' .tv5 project, so a project already open on another PC is offered read-only. Each open routine
' disables the menus and panels while the dialog is up, then re-enables them on cancel, on refusal
' or after loading. For a .tv5 file it writes a lock holding Hostname, date and time; if a lock
' already exists it calls 優先権 and asks the user how to proceed. HAYAIMONOGATI and KanriPCname
' record the lock this PC owns, and that lock is deleted when another project is opened. The
' chosen folder is kept in DATADRIVE or DXFDRIVE for the next dialog, and paths with eleven or
' more "\" are refused.
Imports System.IO
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Hands the chosen path on with "\": the code splits it on "\" into DATADRIVE, FileName and
    ''' the lock name, and the dialogs of a host whose paths use "/" give it with "/".
    ''' </summary>
    Private Sub FileDialog_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk, SaveFileDialog1.FileOk
        sender.FileName = Replace(sender.FileName, "/", "\")
    End Sub

    ''' <summary>
    ''' Opens a .tv5 or .tv3 project. The lock is settled before FileNew runs, so refusing at any
    ''' prompt leaves the current project untouched. Every route except cancel and JUMPLAST ends in
    ''' JUMPOP9, including a successful load, which falls through to it.
    ''' </summary>
    Private Sub 読込操作()
        ' htn counts path levels and kai holds the position of the next "\" while the path is
        ' checked for depth.
        Dim htn, kai As Integer

        Dim kBun As DialogResult
        Dim fname, Buf As String
        Dim i As String
        Dim Dwk As Date
        Dim kFolder As String
        Dim hen, hyo, stp As Boolean
        ' Becomes True once FileNew has cleared the project; JUMPOP9 then leaves the edit and view
        ' menus and the input panel as they are instead of restoring them.
        Dim yomi As Boolean = False

        kFolder = ""

        htn = 0
        kai = 0

        fname = ""
        i = ""

        ' In DXF display mode the routine leaves before any control is disabled, so nothing needs
        ' restoring.
        If DXF_HyojiChk = True Then Exit Sub

        If HozonCHK = True Then
            ' The default button is No, so pressing Enter keeps the unsaved data.
            If System.Windows.Forms.MessageBox.Show("保存されていないＤＡＴＡが有ります。" + vbCr + vbCr + "続けますか？", "確　認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

        End If


        ' These three states are saved so that cancel or refusal can put them back exactly; the
        ' other menus are simply re-enabled afterwards.
        hen = 編集ToolStripMenuItem.Enabled
        hyo = 表示ToolStripMenuItem.Enabled
        stp = Panel入力状態.Enabled
        ファイルToolStripMenuItem.Enabled = False '20131304
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False

        ' Lets the disabled menus repaint before the modal dialog opens.
        Application.DoEvents()

        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False


        main_bord.Enabled = False
        TabControl1.Enabled = False
        OpenFileDialog1.Title = "開く"
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True  '20130209
        kFolder = KihonFolder    '20120920

        ' Initial folder order: DATADRIVE if it is set and still exists, then KihonFolder if it
        ' exists, then My Documents.
        If DATADRIVE = "" Then
            If IO.Directory.Exists(kFolder) Then
                OpenFileDialog1.InitialDirectory = kFolder
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            If IO.Directory.Exists(DATADRIVE) Then
                OpenFileDialog1.InitialDirectory = DATADRIVE
            Else
                If IO.Directory.Exists(kFolder) Then
                    OpenFileDialog1.InitialDirectory = kFolder
                Else

                    OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            End If
        End If

        ' The filter and the cleared name are set only when FileChk is 1; otherwise whatever the
        ' last use of OpenFileDialog1 left stays in place.
        If FileChk = 1 Then
            OpenFileDialog1.Filter = "耐震Con5用ﾌｧｲﾙ (*.tv5)|*.tv5|耐震Con3用ﾌｧｲﾙ (*.tv3)|*.tv3|すべてのﾌｧｲﾙ (*.*)|*.*"
            OpenFileDialog1.FileName = ""
        End If

        kBun = OpenFileDialog1.ShowDialog
        If kBun = System.Windows.Forms.DialogResult.OK Then
            fname = OpenFileDialog1.FileName
            htn = 1


            ' Strips one "\" segment per pass. For "C:\d\a.tv5" (two "\") the loop ends with htn =
            ' 3; with eleven or more "\" it stops with htn = 12. This keeps the path within the
            ' eleven levels that the DATADRIVE split below handles.
            Do While htn <= 11
                If InStr(fname, "\") > 0 Then
                    kai = InStr(fname, "\")
                    fname = Mid(fname, kai + 1)
                Else
                    Exit Do
                End If
                htn = htn + 1
            Loop

            If htn >= 12 Then
                System.Windows.Forms.MessageBox.Show("フォルダの階層が深すぎて、読込できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo JUMPOP9
            End If

            If LCase(Microsoft.VisualBasic.Strings.Right(OpenFileDialog1.FileName, 3)) = "tv5" Then

                ' Lock name example: "C:\d\a.tv5" gives "C:\d\a.$tv5".
                YomikomiFileName = Microsoft.VisualBasic.Left(OpenFileDialog1.FileName, Len(OpenFileDialog1.FileName) - 3)
                YomikomiFileName = YomikomiFileName + "$tv5"
                ' The Hidden attribute lets Dir find the hidden lock; an empty result means no
                ' lock exists yet.
                fname = Dir(YomikomiFileName, FileAttribute.Hidden)
                Dwk = Date.Now
                KIdoDate = Dwk.ToLongDateString
                KidoTime = Dwk.ToLongTimeString

                If fname = "" Then
                    ' Before taking a new lock, the lock this PC holds on the previously opened
                    ' project is removed.
                    If HAYAIMONOGATI = True Then

                        i = Dir(KanriPCname, FileAttribute.Hidden)
                        If i <> "" Then
                            SetAttr(KanriPCname, FileAttribute.Normal)
                            System.IO.File.Delete(KanriPCname)
                        End If

                    End If

                    ' The lock holds three lines (Hostname, date, time) and is hidden only after
                    ' it is closed.
                    FileOpen(1, YomikomiFileName, OpenMode.Output)
                    PrintLine(1, Hostname)
                    PrintLine(1, KIdoDate)
                    PrintLine(1, KidoTime)
                    FileClose(1)
                    SetAttr(YomikomiFileName, FileAttribute.Hidden)

                    HAYAIMONOGATI = True
                    KanriPCname = YomikomiFileName

                Else
                    ' YusenkenChk is cleared first so that only 優先権 can set it; True sends control
                    ' to JUMPLAST, which closes the form.
                    YusenkenChk = False
                    優先権()
                    If YusenkenChk = True Then GoTo JUMPLAST

                    ' The same host name can remain after an earlier session ended abnormally, so
                    ' the user may force the load.
                    If Hostname = ZZ(0) Then
                        If System.Windows.Forms.MessageBox.Show("既に、このＰＣで、開いています。" + vbCr + vbCr + _
                                                                "もし、先回不具合が有り、このＰＣで開いていない場合でも" + vbCr + _
                                                                "表示される場合は、強制的に読み込むことができます。" + vbCr + vbCr + _
                                                                "読み込みしますか？" + vbCr, _
                                                                "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then

                            ' A second confirmation; both prompts default to No.
                            If System.Windows.Forms.MessageBox.Show("選択したファイルを、強制的に読み込みますか？", _
                                                                 "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                                旧ロック削除()
                                ' The existing lock file is adopted as this PC's lock, not
                                ' rewritten.
                                HAYAIMONOGATI = True
                                KanriPCname = YomikomiFileName

                            Else
                                GoTo JUMPOP9
                            End If

                        Else
                            GoTo JUMPOP9
                        End If


                    ElseIf Not Hostname = ZZ(0) Then

                        ' Unlike the prompts above, this one defaults to Yes.
                        If System.Windows.Forms.MessageBox.Show("既に、" & ZZ(0) & "で、開いています。" + vbCr + vbCr + _
                                                                            "読込専用で、開きますか？" + vbCr + vbCr + _
                                                                            "そのままのファイル名では、保存はできません。" + vbCr + _
                                                                             "「名前を付けて保存」から、保存はできます。", _
                                                                            "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

                            旧ロック削除()
                            ' 旧ロック削除 must run before these two assignments because it tests the
                            ' previous HAYAIMONOGATI and KanriPCname. With HAYAIMONOGATI False,
                            ' later lock clean-up never deletes the other PC's lock.
                            HAYAIMONOGATI = False
                            KanriPCname = YomikomiFileName

                        Else
                            GoTo JUMPOP9
                        End If

                    End If

                End If

            ElseIf LCase(Microsoft.VisualBasic.Strings.Right(OpenFileDialog1.FileName, 3)) = "tv3" Then

                ' .tv3 files get no lock, so only this PC's previous lock is released and the lock
                ' state is cleared.
                If HAYAIMONOGATI = True Then

                    i = Dir(KanriPCname, FileAttribute.Hidden)


                    If i <> "" Then
                        SetAttr(KanriPCname, FileAttribute.Normal)
                        System.IO.File.Delete(KanriPCname)
                    End If

                End If
                HAYAIMONOGATI = False    '20131101 他のＰＣでも開けるようにする
                KanriPCname = ""
                YomikomiFileName = ""
            Else
                System.Windows.Forms.MessageBox.Show("選択したファイルは、読み込みできません。", _
                     "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                GoTo JUMPOP9

            End If

            ' Example: a HyojunBairitu of 100 gives 100 × 0.005 + 0.023 = 0.523.
            scaleFactor = HyojunBairitu * 0.005 + 0.023

            GentenX = 0#
            GentenY = 0#

            ToolStrip概要.Checked = False '20130803
            ToolStrip１階.Checked = False
            ToolStrip２階.Checked = False
            ToolStrip３階.Checked = False

            ' Clears the current project before data_read. VELRAVEL3Chk tells data_read which format to
            ' expect.
            FileNew()
            ' From here, JUMPOP9 no longer restores the saved menu and panel states.
            yomi = True

            ' Cleared while data_read runs and set again from the split path below.
            FileName = "" '20130306

            ' Only .tv5 and .tv3 reach this point, because any other extension has already jumped
            ' to JUMPOP9.
            If LCase(Microsoft.VisualBasic.Strings.Right(OpenFileDialog1.FileName, 3)) = "tv5" Then
                VELRAVEL3Chk = False
                data_read()
            ElseIf LCase(Microsoft.VisualBasic.Strings.Right(OpenFileDialog1.FileName, 3)) = "tv3" Then
                VELRAVEL3Chk = True
                data_read()
            End If

            ' Splits the path into its folder and file name, up to eleven separators. Example:
            ' "C:\Data\a.tv5" builds DATADRIVE "C:\Data\" and leaves Buf = "a.tv5".
            DATADRIVE = "" '20130305
            Buf = OpenFileDialog1.FileName   '20130305 
            RirekiName = OpenFileDialog1.FileName
            htn = 0
            For htn = 0 To 10
                If InStr(Buf, "\") > 0 Then
                    DATADRIVE = DATADRIVE + Microsoft.VisualBasic.Left(Buf, InStr(Buf, "\"))
                    Buf = Mid(Buf, InStr(Buf, "\") + 1)       '11行目ファイル名目当て引き戻し
                Else
                    Exit For
                End If
            Next htn
            ' Drops the trailing "\", so "C:\Data\" becomes "C:\Data".
            DATADRIVE = Microsoft.VisualBasic.Left(DATADRIVE, Len(DATADRIVE) - 1)  '最後の￥マーク消去

            FileName = Buf
            YukaMensekiSantei() '20130718
            ' Shows the floor area of the floor indexed by Kaisu, with two decimals.
            Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")


            読込リスト作成()
            履歴リスト読込()

        Else
            ファイルToolStripMenuItem.Enabled = True
            ' The history menu comes back only when KOJIFOLDACount is above zero.
            If KOJIFOLDACount > 0 Then 読込履歴ToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            Application.DoEvents()
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True

            main_bord.Enabled = True
            TabControl1.Enabled = True
            編集ToolStripMenuItem.Enabled = hen
            表示ToolStripMenuItem.Enabled = hyo
            Panel入力状態.Enabled = stp

            Exit Sub
        End If
        ' Reached only after a successful load.
        FileName2 = ""
        BukenName = ""

        ' The title becomes "耐震診断Converter5" followed by two full-width spaces and the file name.
        Text = "耐震診断Converter5"
        Text = Text + "　　" + FileName


' Reached after a successful load, after a refused prompt or an unreadable extension, and when the
' path is too deep.
JUMPOP9:

        ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then 読込履歴ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        Application.DoEvents()
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True

        main_bord.Enabled = True
        TabControl1.Enabled = True
        ' Saved states are restored only when nothing was loaded.
        If yomi = False Then
            編集ToolStripMenuItem.Enabled = hen
            表示ToolStripMenuItem.Enabled = hyo
            Panel入力状態.Enabled = stp
        End If
        Panel設計概要.Focus()
        Exit Sub

' Reached only when 優先権 has set YusenkenChk; the form closes without its controls being
' re-enabled.
JUMPLAST:
        Me.Close()


    End Sub

    ''' <summary>
    ''' Deletes the lock this PC holds on an earlier project when a different project is opened.
    ''' </summary>
    Private Sub 旧ロック削除()
        ' Deletes only a lock this PC owns. Reopening the same project keeps its lock, because
        ' KanriPCname then equals YomikomiFileName.
        If HAYAIMONOGATI = True AndAlso KanriPCname <> "" AndAlso KanriPCname <> YomikomiFileName Then
            If Dir(KanriPCname, FileAttribute.Hidden) <> "" Then
                SetAttr(KanriPCname, FileAttribute.Normal)
                System.IO.File.Delete(KanriPCname)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows OpenFileDialog1 only so the user can look through a folder; nothing is opened and the
    ''' chosen file is ignored.
    ''' </summary>
    Private Sub 確認読込操作()
        Dim kBun As DialogResult

        Dim stp As Boolean = False
        Dim path As String = ""
        ファイルToolStripMenuItem.Enabled = False '20131304
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False

        Application.DoEvents()
        ' The panel state is read after the menus are disabled but before the panel itself is, so
        ' it reflects the state the user had.
        stp = Panel入力状態.Enabled
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False


        main_bord.Enabled = False
        TabControl1.Enabled = False
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True  '20130209

        OpenFileDialog1.InitialDirectory = Application.StartupPath
        ' For any other SelectKabeNo value the dialog opens in the startup folder, keeping the
        ' previous title and filter.
        If SelectKabeNo = 1 Then
            OpenFileDialog1.InitialDirectory = Application.StartupPath
            OpenFileDialog1.Title = "耐震診断Converter5フォルダ内確認"
            OpenFileDialog1.Filter = "耐震Con5起動ﾌｫﾙﾀﾞ(*.*)|*.*|耐震Con5アプリ (*.exe)|*.exe"


        ElseIf SelectKabeNo = 2 Then
            OpenFileDialog1.InitialDirectory = KihonFolder
            OpenFileDialog1.Title = "ﾃﾞﾌｫﾙﾄDATAﾌｫﾙﾀﾞ内確認"
            OpenFileDialog1.Filter = "ﾃﾞﾌｫﾙﾄDATAﾌｫﾙﾀﾞ(*.*)|*.*|耐震Con5用ﾌｧｲﾙ (*.tv5)|*.tv5"
        End If

        OpenFileDialog1.FileName = ""
        kBun = OpenFileDialog1.ShowDialog


        ' Both outcomes lead to the same re-enabling below.
        If kBun = System.Windows.Forms.DialogResult.OK Then


        Else

        End If
        ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then 読込履歴ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        ToolStrip1.Enabled = True
        ' The input panel gets its saved state back, while the other controls are simply enabled.
        Panel入力状態.Enabled = stp
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True

        main_bord.Enabled = True
        TabControl1.Enabled = True


        'ﾒｲﾝ図面が二点の時にToolStripMenuItemがEnabled = Trueになった時にErrになることがあったので、
        'JikuHyoji = 4 で一旦止める
        Application.DoEvents()
        If JikuHyoji = 4 Then
            Exit Sub
        Else
            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
        End If


    End Sub


    ''' <summary>
    ''' Imports a DXF drawing. Unlike 読込操作, it neither asks about unsaved data nor creates a lock.
    ''' </summary>
    Private Sub 読込操作DXF()
        Dim topDrive As String

        Dim kBun As DialogResult
        Dim path As String = ""


        path = ""
        topDrive = ""

        Dim htn, kai As Integer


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
        TabControl1.Enabled = False

        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True
        ' DXFDRIVE is used without checking that the folder still exists.
        If DXFDRIVE = "" Then
            If IO.Directory.Exists(KihonFolder) Then
                OpenFileDialog1.InitialDirectory = KihonFolder
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            OpenFileDialog1.InitialDirectory = DXFDRIVE
        End If

        OpenFileDialog1.Filter = "ＤＸＦファイル(*.dxf)|*.dxf"
        OpenFileDialog1.FileName = ""

        kBun = OpenFileDialog1.ShowDialog
        If kBun = System.Windows.Forms.DialogResult.OK Then
            path = OpenFileDialog1.FileName

            htn = 1
            ' The same depth limit as in 読込操作: eleven or more "\" are rejected.
            Do While htn <= 11
                If InStr(path, "\") > 0 Then
                    kai = InStr(path, "\")
                    path = Mid(path, kai + 1)
                Else
                    Exit Do
                End If
                htn = htn + 1
            Loop

            If htn >= 12 Then
                System.Windows.Forms.MessageBox.Show("フォルダの階層が深すぎて、読込できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo JUMPOP9
            End If

            ' data_readDXF runs only after the depth check has passed.
            data_readDXF()

            一般表示ToolStripMenuItem.Checked = False
            一般バックデータ表示ToolStripMenuItem.Checked = False
            バックデータ表示ToolStripMenuItem.Checked = True

            ' Shows the DXF view options, with back-data display as the checked choice.
            ToolStripSeparator27.Visible = True
            一般表示ToolStripMenuItem.Visible = True
            一般バックデータ表示ToolStripMenuItem.Visible = True
            バックデータ表示ToolStripMenuItem.Visible = True
            '上下階、ＤＸＦ混在修正
            外周ライン外削除確認ToolStripMenuItem.Visible = True

            Application.DoEvents()
            ' The upper and lower floor frame panel is enabled only when Kaidate is above zero.
            If Kaidate > 0 Then
                Panel上下階枠.Enabled = True
            End If

            GamenSaihyoji()

            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True


            ' Remembers the DXF folder the same way DATADRIVE is built, e.g. "C:\Dxf\p.dxf" gives
            ' "C:\Dxf".
            DXFDRIVE = "" '20130305
            topDrive = OpenFileDialog1.FileName
            htn = 0
            For htn = 0 To 10
                If InStr(topDrive, "\") > 0 Then
                    DXFDRIVE = DXFDRIVE + Microsoft.VisualBasic.Left(topDrive, InStr(topDrive, "\"))
                    topDrive = Mid(topDrive, InStr(topDrive, "\") + 1)  '20130829
                Else
                    Exit For
                End If
            Next htn
            DXFDRIVE = Microsoft.VisualBasic.Left(DXFDRIVE, Len(DXFDRIVE) - 1)
        Else


            ファイルToolStripMenuItem.Enabled = True '20131304
            If KOJIFOLDACount > 0 Then 読込履歴ToolStripMenuItem.Enabled = True
            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            Application.DoEvents()
            ' On cancel, the input panel and the edit and view menus are enabled outright rather
            ' than restored to earlier states.
            Panel入力状態.Enabled = True
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True

            main_bord.Enabled = True
            TabControl1.Enabled = True

            Exit Sub
        End If

' Reached both by the depth error and by falling through after a successful import; both leave
' every control enabled.
JUMPOP9:

        ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then 読込履歴ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        Application.DoEvents()
        Panel入力状態.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True

        main_bord.Enabled = True
        TabControl1.Enabled = True
        編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True

    End Sub

End Class
