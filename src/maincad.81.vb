' Implements the main form's save commands: save-as to a tv5 file, save-as to a w12 file,
' overwrite save, and starting a new document. It also holds keyboard filters and arrow-key
' navigation for several input boxes. Each save first requires PTypeChk to be 10, disables the
' menus and panels, compacts the data with TatemonogaiDataChk and DataSeiri, writes through
' savefileALL or WeeSave, and re-enables the UI at the over1 label. The tv5 save-as keeps a hidden
' lock file beside the target, and HAYAIMONOGATI and KanriPCname record the lock this session
' owns. Overwrite save refuses to run unless HAYAIMONOGATI is set.
Imports System.IO

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '//////////////////////     名前保存操作     ////////////////////////////
    Private Sub 名前保存操作()
        Dim Coutw As Integer = 0, cout As Integer = 0
        Dim DialogResult As System.Windows.Forms.DialogResult
        Dim Dirstr As String = "", filename3 As String = "", fn As String = ""
        Dim nowDate As Date

        ' Pswkakunin is called only when PTypeChk is not already 1, but only the value 10 lets the
        ' save go on, so a PTypeChk of 1 with no call also exits here.
        If Module1.PTypeChk <> 1 Then Pswkakunin()
        If Module1.PTypeChk <> 10 Then Exit Sub

        ' JikuHyoji 0 locks the whole main screen and 4 locks only TabControl1; any other value
        ' leaves the UI untouched, and the same split is undone at over1.
        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False
            Application.DoEvents()
            Me.Panel入力状態.Enabled = False
            Me.GroupBox1.Enabled = False
            Me.GroupBox2.Enabled = False
            Me.ToolStrip1.Enabled = False
            Me.main_bord.Enabled = False
            Me.StatusStrip1.Visible = False
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = False
        End If

        ' HozonCHK is the unsaved-changes flag that the edit handlers at the end of this file set
        ' back to True, so clearing it here marks the data as saved.
        HozonCHK = False
        GaiyoSetteiCHK = False

        Call TatemonogaiDataChk()      '建物以外の軸組データが残っていたら、配列を詰める

        Call DataSeiri()   '//再配置

        HozonTime = 0

        SaveFileDialog1.OverwritePrompt = True

        ' Only FileChk 2 sets the start folder and the tv5 filter; the FileChk 10 branch is empty,
        ' so in that case and for other values the dialog keeps whatever settings it already had.
        If FileChk = 2 Then
            Dirstr = KihonFolder
            ' The folder is chosen in this order: DATADRIVE when it is set and exists, then
            ' KihonFolder when it exists, then My Documents.
            If DATADRIVE = "" Then        '2011/3/19
                If Directory.Exists(Dirstr) = True Then
                    SaveFileDialog1.InitialDirectory = Dirstr
                Else
                    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            Else
                If Directory.Exists(DATADRIVE) = True Then  '2011/3/19
                    SaveFileDialog1.InitialDirectory = DATADRIVE
                ElseIf Directory.Exists(Dirstr) = True Then
                    SaveFileDialog1.InitialDirectory = Dirstr
                Else
                    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            End If
            SaveFileDialog1.Filter = "耐震Con5用ﾌｧｲﾙ (*.tv5)|*.tv5"

        ElseIf FileChk = 10 Then
        End If

        If Module1.FileName = "" Then
            SaveFileDialog1.FileName = ""
        Else
            filename3 = Module1.FileName
            ' Cuts the name at its first period, so "house.v2.tv5" becomes "house" and the
            ' dialog's filter supplies the extension again.
            If InStr(filename3, ".", CompareMethod.Binary) > 0 Then filename3 = Microsoft.VisualBasic.Left(filename3, InStr(filename3, ".", CompareMethod.Binary) - 1)
            SaveFileDialog1.FileName = filename3
        End If

        DialogResult = SaveFileDialog1.ShowDialog()
        If DialogResult = System.Windows.Forms.DialogResult.OK Then
            filename3 = SaveFileDialog1.FileName
            ' Each pass strips one leading "folder\" segment. "C:\a\b.tv5" reaches hozon1 on its
            ' third pass. A path with 11 or more backslashes uses up all 11 passes, falls out of
            ' the loop and is refused.
            For Coutw = 1 To 11
                If InStr(filename3, "\", CompareMethod.Binary) > 0 Then
                    cout = InStr(filename3, "\", CompareMethod.Binary)
                    filename3 = Mid(filename3, cout + 1)
                Else
                    GoTo hozon1
                End If
            Next

            MessageBox.Show("フォルダの階層が深すぎて、保存できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo over1

hozon1:
            ' The lock name replaces the last three characters of the chosen path, so "C:\a\b.tv5"
            ' gives the lock file "C:\a\b.$tv5".
            YomikomiFileName = Microsoft.VisualBasic.Left(SaveFileDialog1.FileName, Len(SaveFileDialog1.FileName) - 3)
            YomikomiFileName = YomikomiFileName & "$tv5"
            ' Dir$ with the Hidden attribute also matches hidden files and returns an empty string
            ' when no lock exists, which picks the branch below.
            filename3 = Dir$(YomikomiFileName, FileAttribute.Hidden)
            nowDate = Date.Now
            KIdoDate = nowDate.ToLongDateString
            KidoTime = nowDate.ToLongTimeString

            If filename3 = "" Then '既に開かれていない場合

                ' When this session already owns a lock from an earlier file, that lock at
                ' KanriPCname is made normal and deleted before the new one is written.
                If HAYAIMONOGATI = True Then
                    fn = Dir$(KanriPCname, FileAttribute.Hidden)
                    If fn <> "" Then
                        SetAttr(KanriPCname, vbNormal)
                        Call System.IO.File.Delete(KanriPCname)
                    End If
                End If

                ' The lock holds three lines, the host name, the long date and the long time, and
                ' is then hidden; this session is recorded as its owner.
                FileOpen(1, YomikomiFileName, OpenMode.Output)
                PrintLine(1, Hostname)
                PrintLine(1, KIdoDate)
                PrintLine(1, KidoTime)
                FileClose(1)
                SetAttr(YomikomiFileName, vbHidden)
                Module1.HAYAIMONOGATI = True
                KanriPCname = YomikomiFileName

            Else

                ' When a lock already exists, the save goes ahead without changes when 優先権2 leaves
                ' YusenkenChk True. Otherwise ZZ(0) is compared with Hostname: the same host
                ' removes the old lock and takes ownership, and a different host cancels the save.
                YusenkenChk = False
                優先権2()
                If YusenkenChk = True Then
                ElseIf Hostname = ZZ(0) Then
                    旧ロック削除()
                    Module1.HAYAIMONOGATI = True
                    KanriPCname = YomikomiFileName
                ElseIf Hostname <> ZZ(0) Then
                    MessageBox.Show("既に、" & ZZ(0) & "で、開いています。" & vbCr & vbCr & "保存はできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    GoTo over1
                End If

            End If

            ' Reached from every path that did not jump to over1, including the case where
            ' YusenkenChk came back True.
            Call savefileALL()

            ' The history name is set before the two history routines run, and those routines run
            ' only after the write.
            RirekiName = Trim(SaveFileDialog1.FileName)
            Call 読込リスト作成()     '読込履歴リスト作成
            Call 履歴リスト読込()     '読込履歴作成

        End If

' Reached after a successful save, a cancelled dialog, a path that is too deep, or a lock held by
' another host. The history menu comes back only when KOJIFOLDACount is positive.
over1:
        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = True
            If KOJIFOLDACount > 0 Then 読込履歴ToolStripMenuItem.Enabled = True
            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            Application.DoEvents()
            Me.Panel入力状態.Enabled = True
            Me.GroupBox1.Enabled = True
            Me.GroupBox2.Enabled = True
            Me.ToolStrip1.Enabled = True
            Me.main_bord.Enabled = True
            Me.StatusStrip1.Visible = True
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = True
        End If

    End Sub

    '//////////////////////     名前保存操作2     ////////////////////////////
    Private Sub 名前保存操作2()
        Dim Dirstring, filename3, filename4 As String
        Dim cout, Coutw As Integer
        Dim DialogResult As System.Windows.Forms.DialogResult

        If Module1.PTypeChk <> 1 Then Pswkakunin()
        If Module1.PTypeChk <> 10 Then Exit Sub

        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False
            Application.DoEvents()
            Me.Panel入力状態.Enabled = False
            Me.GroupBox1.Enabled = False
            Me.GroupBox2.Enabled = False
            Me.ToolStrip1.Enabled = False
            Me.main_bord.Enabled = False
            Me.StatusStrip1.Visible = False
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = False
        End If

        HozonCHK = False
        GaiyoSetteiCHK = False

        Call TatemonogaiDataChk()      '建物以外の軸組データが残っていたら、配列を詰める


        Call DataSeiri()   '//再配置

        HozonTime = 0

        SaveFileDialog1.OverwritePrompt = True

        ' When WEEDRIVE is set it is used as the start folder without checking that it exists;
        ' only the fallback path checks KihonFolder.
        If WEEDRIVE = "" Then
            If Directory.Exists(KihonFolder) = True Then
                SaveFileDialog1.InitialDirectory = KihonFolder
            Else
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            SaveFileDialog1.InitialDirectory = WEEDRIVE
        End If

        SaveFileDialog1.Filter = "WEE用ﾌｧｲﾙ (*.w12)|*.w12"

        ' FileName2 is preferred as the suggested name. When it is empty, it is filled from
        ' Module1.FileName, so this call changes FileName2 even if the dialog is cancelled.
        If FileName2 = "" Then
            If Module1.FileName = "" Then
                SaveFileDialog1.FileName = ""
            Else
                ' Here the test is "> 1", so a name whose first character is the period is kept
                ' whole instead of being cut to nothing.
                If InStr(Module1.FileName, ".", CompareMethod.Binary) > 1 Then
                    FileName2 = Microsoft.VisualBasic.Left(Module1.FileName, InStr(Module1.FileName, ".", CompareMethod.Binary) - 1)
                Else
                    FileName2 = Module1.FileName
                End If
                SaveFileDialog1.FileName = FileName2
            End If
        Else
            If InStr(FileName2, ".", CompareMethod.Binary) > 1 Then
                FileName2 = Microsoft.VisualBasic.Left(FileName2, InStr(FileName2, ".", CompareMethod.Binary) - 1)
            End If
            SaveFileDialog1.FileName = FileName2
        End If

        DialogResult = SaveFileDialog1.ShowDialog
        If DialogResult = System.Windows.Forms.DialogResult.OK Then
            Dirstring = SaveFileDialog1.FileName
            ' Same depth limit as the tv5 save: paths with 11 or more backslashes are refused.
            For Coutw = 1 To 11
                If InStr(Dirstring, "\", CompareMethod.Binary) > 0 Then
                    cout = InStr(Dirstring, "\", CompareMethod.Binary)
                    Dirstring = Mid(Dirstring, cout + 1)
                Else
                    GoTo hozon1
                End If
            Next

            MessageBox.Show("フォルダの階層が深すぎて、保存できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo over1

hozon1:
            ' Rebuilds WEEDRIVE as the folder of the chosen file. "C:\w\x.w12" appends "C:\" and
            ' then "w\", the trailing backslash is dropped to give "C:\w", and "x.w12" is left in
            ' filename3.
            WEEDRIVE = ""
            filename3 = SaveFileDialog1.FileName
            For Coutw = 0 To 10
                If InStr(filename3, "\", CompareMethod.Binary) > 0 Then
                    WEEDRIVE = WEEDRIVE & Microsoft.VisualBasic.Left(filename3, InStr(filename3, "\", CompareMethod.Binary))
                    filename3 = Mid(filename3, InStr(filename3, "\", CompareMethod.Binary) + 1)
                Else
                    Exit For
                End If
            Next
            WEEDRIVE = Microsoft.VisualBasic.Left(WEEDRIVE, Len(WEEDRIVE) - 1)
            ' WEEDRIVE and FileName2 are both updated before WeeSave is called, so the next w12
            ' save starts in this folder with this name.
            FileName2 = filename3
            Call WeeSave()    '  WEE用書込み
        End If

over1:
        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = True
            If KOJIFOLDACount > 0 Then 読込履歴ToolStripMenuItem.Enabled = True
            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            Application.DoEvents()
            Me.Panel入力状態.Enabled = True
            Me.GroupBox1.Enabled = True
            Me.GroupBox2.Enabled = True
            Me.ToolStrip1.Enabled = True
            Me.main_bord.Enabled = True
            Me.StatusStrip1.Visible = True
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = True
        End If


    End Sub

    '///////////////////////    上書保存操作     ///////////////////////////
    Private Sub 上書保存操作()
        Dim overfile As String = ""

        If Module1.PTypeChk <> 1 Then Pswkakunin()
        If Module1.PTypeChk <> 10 Then Exit Sub

        ' Overwrite needs a current name that ends in "tv5"; any other name must go through
        ' save-as.
        If Module1.FileName = "" Or Microsoft.VisualBasic.Right(Module1.FileName, 3) <> "tv5" Then
            MessageBox.Show("ファイル名が無い又は拡張子が違っている為" & vbCr & "上書き保存できません。" & vbCr & vbCr & "名前を付けて保存して下さい。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            ' HAYAIMONOGATI False means the file was opened without the lock; this exit and the
            ' two below happen before the UI is disabled, so there is nothing to restore.
            If Module1.HAYAIMONOGATI = False Then
                MessageBox.Show("読込専用として開いていますので、上書き保存はできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Button2 makes No the default answer.
            If MessageBox.Show("上書き保存します。" + ControlChars.Cr + ControlChars.Cr +
                "よろしいですか？", "確　認",
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' FileChk is set to 3 here, while the save-as start-folder logic above runs only for
            ' FileChk 2.
            FileChk = 3

            If JikuHyoji = 0 Then
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                Application.DoEvents()
                Me.Panel入力状態.Enabled = False
                Me.GroupBox1.Enabled = False
                Me.GroupBox2.Enabled = False
                Me.ToolStrip1.Enabled = False
                Me.main_bord.Enabled = False
                Me.StatusStrip1.Visible = False
            ElseIf JikuHyoji = 4 Then
                TabControl1.Enabled = False
            End If

            HozonCHK = False
            GaiyoSetteiCHK = False

            Call TatemonogaiDataChk()      '建物以外の軸組データが残っていたら、配列を詰める

            Call DataSeiri()   '//再配置

            HozonTime = 0

            ' When DATADRIVE cannot be found, the save is skipped, but the jump to over1 still
            ' re-enables the UI.
            If Directory.Exists(DATADRIVE) = True Then
            Else
                MessageBox.Show("設定されていたドライブ・フォルダが、見つかりません。" & vbCr & "ネットワークドライブの場合、そのドライブに接続されていません。" & vbCr & vbCr & "「名前を付けて保存」より、別の場所に保存し手下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo over1
            End If

            Call savefileALL()

over1:

            If JikuHyoji = 0 Then
                ファイルToolStripMenuItem.Enabled = True
                If KOJIFOLDACount > 0 Then 読込履歴ToolStripMenuItem.Enabled = True
                編集ToolStripMenuItem.Enabled = True
                表示ToolStripMenuItem.Enabled = True
                環境設定ToolStripMenuItem.Enabled = True
                ヘルプToolStripMenuItem.Enabled = True
                Application.DoEvents()
                Me.Panel入力状態.Enabled = True
                Me.GroupBox1.Enabled = True
                Me.GroupBox2.Enabled = True
                Me.ToolStrip1.Enabled = True
                Me.main_bord.Enabled = True
                Me.StatusStrip1.Visible = True
            ElseIf JikuHyoji = 4 Then
                TabControl1.Enabled = True
            End If

        End If


    End Sub

    '/////////////////////新規作成操作///////////////////////////////
    Private Sub 新規作成操作()

        StatusStrip1.Visible = False
        属性編集ToolStripMenuItem.Enabled = False
        SentakuZumiChk = False
        ' The zoom is derived linearly from HyojunBairitu; for example, 100 gives 100 * 0.005 +
        ' 0.023 = 0.523.
        scaleFactor = HyojunBairitu * 0.005 + 0.023

        ' The drawing origin and the floor toolbar checks are reset before FileNew runs.
        GentenX = 0.0
        GentenY = 0.0
        ToolStrip概要.Checked = False
        ToolStrip１階.Checked = False
        ToolStrip２階.Checked = False
        ToolStrip３階.Checked = False

        Call FileNew()

    End Sub

    ''' <summary>
    ''' Only digits, backspace and the period get through. HozonCHK is set before filtering, so even
    ''' a rejected key marks the data as changed.
    ''' </summary>
    Private Sub Text数字以外_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text１間寸法.KeyPress, Text最深積雪量.KeyPress, Text築年.KeyPress, TextVER1.KeyPress, TextVER2.KeyPress, TextVER3.KeyPress, Text地域係数他.KeyPress, Text地盤割増係数.KeyPress
        HozonCHK = True
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' The four move boxes form a grid: Ｘ above Ｙ, each with its 座標 box to the left. Left reaches
    ''' the 座標 box only when WorkStyle is 110 and that box is enabled. Each arrow key is marked
    ''' handled whether or not focus moves.
    ''' </summary>
    Private Sub Text属性移動Ｘ_KeyDown(sender As Object, e As KeyEventArgs) Handles Text属性移動Ｘ.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
            Case Keys.Left
                If WorkStyle = 110 And Text属性移動座標Ｘ.Enabled = True Then
                    Text属性移動座標Ｘ.Focus()
                End If
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text属性移動Ｙ.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Up returns to Ｘ, and Left reaches 座標Ｙ under the same WorkStyle 110 and Enabled condition.
    ''' </summary>
    Private Sub Text属性移動Ｙ_KeyDown(sender As Object, e As KeyEventArgs) Handles Text属性移動Ｙ.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text属性移動Ｘ.Focus()
                e.Handled = True
            Case Keys.Left
                If WorkStyle = 110 And Text属性移動座標Ｙ.Enabled = True Then
                    Text属性移動座標Ｙ.Focus()
                End If
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Right goes back to Ｘ on the same row and Down goes to 座標Ｙ; the other arrows only set
    ''' Handled.
    ''' </summary>
    Private Sub Text属性移動座標Ｘ_KeyDown(sender As Object, e As KeyEventArgs) Handles Text属性移動座標Ｘ.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                Text属性移動Ｘ.Focus()
                e.Handled = True
            Case Keys.Down
                Text属性移動座標Ｙ.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Up goes to 座標Ｘ and Right goes to Ｙ, closing the grid.
    ''' </summary>
    Private Sub Text属性移動座標Ｙ_KeyDown(sender As Object, e As KeyEventArgs) Handles Text属性移動座標Ｙ.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text属性移動座標Ｘ.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                Text属性移動Ｙ.Focus()
                e.Handled = True
            Case Keys.Down
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Enter is swallowed and applies the move through 線分等属性移動設定. Unlike the first filter, the
    ''' minus sign is allowed here so offsets can be negative, and HozonCHK is not set.
    ''' </summary>
    Private Sub Text数字以外３_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text属性移動Ｘ.KeyPress, Text属性移動Ｙ.KeyPress, Text属性移動座標Ｘ.KeyPress, Text属性移動座標Ｙ.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            Call 線分等属性移動設定()
            Exit Sub
        End If
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." And e.KeyChar <> "-" Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the check state into WYukaSiyoHukinuke and marks the data unsaved.
    ''' </summary>
    Private Sub Check４ｍ吹抜_CheckedChanged(sender As Object, e As EventArgs) Handles Check４ｍ吹抜.CheckedChanged
        HozonCHK = True
        If Check４ｍ吹抜.Checked = True Then
            WYukaSiyoHukinuke = True
        Else
            WYukaSiyoHukinuke = False
        End If
    End Sub

End Class
