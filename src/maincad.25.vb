' Manages parts of the main drawing form: editing the room-name list file, switching display
' options, and checking a newly entered line. The room-name menu handler loads the file into an
' edit panel, sets ComboChkNo to 100 and disables the menus and input controls. The shared
' panel-button handler acts only while ComboChkNo is 100. It either saves the text back to the
' file and reloads the list, or just closes the panel, then re-enables the controls. Display
' toggles flip a menu check and redraw through GamenSaihyoji, and several obey them only for
' certain WorkSentakuSyile values.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 室名リストの修正ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 室名リストの修正ToolStripMenuItem.Click
        Dim workyomikomi As String = ""


        ' Any runtime error after this point, including one from the loader or from the trimming
        ' below, jumps to Err_Renamed and shows the damaged-file message instead of opening the
        ' panel.
        On Error GoTo Err_Renamed

        Label344.Visible = False
        Label345.Visible = False
        Label346.Visible = False
        Label347.Visible = False
        Label348.Visible = False
        Label349.Visible = False
        Text部屋名編集.Text = ""

        ' Dir returns an empty string when the file is not present, so the panel is never opened
        ' without a file to load.
        If Dir(KihonFolder & "\室名一覧.DAT", FileAttribute.Normal) = "" Then
            MessageBox.Show("アプリケーションのフォルダ内を、検索しましたが、" & vbCr & vbCr & "「室名一覧.DAT」のファイルがありません。" & vbCr & vbCr & "必ず、同ファイルを、アプリと同じフォルダに、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The value 100 tells Button部屋名編集_Click that the open panel belongs to the room-name list;
        ' without it that handler does nothing.
        ComboChkNo = 100
        室名一覧ファイル３()


        ' Cuts the last two characters from the loaded text. If the text has fewer than two
        ' characters the length is negative, Left raises an error, and control reaches
        ' Err_Renamed.
        Text部屋名編集.Text = Microsoft.VisualBasic.Left(Text部屋名編集.Text, Len(Text部屋名編集.Text) - 2)

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False

        ' Lets the menu bar repaint as disabled before the rest of the form is locked.
        System.Windows.Forms.Application.DoEvents()

        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        Label99.Text = "室名一覧.DAT"
        Label99.Top = 8
        Text部屋名編集.Top = 26
        ' Centres the panel, with a 3-pixel shift to the left. For example, a form width of 1000
        ' and a panel width of 600 give (400 / 2) - 3 = 197.
        Panel部屋名編集.Left = Int((Me.Width - Panel部屋名編集.Width) / 2 - 3)
        Panel部屋名編集.Top = 70
        Panel部屋名編集.Visible = True

        Exit Sub
Err_Renamed:
        MessageBox.Show("「室名一覧.DAT」のファイルが、壊れている可能性があります。" & vbCr & vbCr & "一旦フォルダから削除し、新しい「室名一覧.DAT」を、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Handles both panel buttons, which are told apart by Tag: 100 saves and 101 only closes. Any
    ''' other tag skips the Select but still restores the controls.
    ''' </summary>
    Private Sub Button部屋名編集_Click(sender As System.Object, e As System.EventArgs) Handles Button部屋名編集戻る.Click, Button部屋名編集設定.Click
        Dim work_tuika As String = ""
        Dim Workyobi2 As String = ""
        Dim MojiPass As String = ""

        If ComboChkNo = 100 Then
            Select Case sender.tag
                Case 100
                    ' The default button is No. Answering No exits with the panel still shown and
                    ' the rest of the form still disabled.
                    If MessageBox.Show("編集を保存します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        MojiPass = KihonFolder & "\室名一覧.DAT"
                        Workyobi2 = Dir(MojiPass, FileAttribute.Normal)
                        If Workyobi2 <> "" Then
                            ' FozonHenkoChk2 only chooses which delete call is used; either way
                            ' the old file is removed before it is written again.
                            If FozonHenkoChk2 Then
                                System.IO.File.Delete(MojiPass)
                            Else
                                Kill(MojiPass)
                            End If
                        End If
                        fileNO = FreeFile()

                        ' Output mode creates the file fresh. Print writes the edited text as it
                        ' stands and adds no final line break.
                        FileOpen(fileNO, MojiPass, OpenMode.Output)
                        Print(fileNO, Text部屋名編集.Text)
                        FileClose(fileNO)
                        ' The list is rebuilt from the saved file, and one empty entry is then
                        ' added after the reloaded names.
                        List室名一覧.Items.Clear()
                        室名一覧ファイル２()
                        List室名一覧.Items.Add("")
                    Else
                        Exit Sub
                    End If
                Case 101
            End Select

            ファイルToolStripMenuItem.Enabled = True
            ' The history menu comes back only when KOJIFOLDACount is positive, while the other
            ' menus are always re-enabled.
            If KOJIFOLDACount > 0 Then
                読込履歴ToolStripMenuItem.Enabled = True
            End If

            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            System.Windows.Forms.Application.DoEvents()

            Panel入力状態.Enabled = True
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True
            Panel部屋名編集.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Turning the auxiliary lines on enables both mode radio buttons. Turning them off makes the
    ''' current mode decide each button: for example, mode 3 disables both, and mode 2 enables both.
    ''' </summary>
    Private Sub 補助線表示ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 補助線表示ToolStripMenuItem.Click
        Dim polato As Integer

        If 補助線表示ToolStripMenuItem.Checked = True Then
            補助線表示ToolStripMenuItem.Checked = False

            polato = WorkSentakuSyile
            ' The auxiliary-line radio button stays usable only in modes 2 and 7.
            If polato = 2 Or polato = 7 Then
                RadioButton補助線.Enabled = True
            Else
                RadioButton補助線.Enabled = False
            End If
            '三角編集モードチェック
            polato = WorkSentakuSyile
            ' Triangle editing is blocked in modes 3, 4 and 6.
            If polato = 3 Or polato = 4 Or polato = 6 Then
                RadioButton三角編集.Enabled = False
            Else
                RadioButton三角編集.Enabled = True
            End If
        Else
            補助線表示ToolStripMenuItem.Checked = True
            RadioButton補助線.Enabled = True
            RadioButton三角編集.Enabled = True
        End If
        Call GamenSaihyoji()
    End Sub

    Private Sub グリッド表示ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles グリッド表示ToolStripMenuItem.Click
        ' GRIDONCHK is kept in step with the menu check. When the grid is turned off while its
        ' radio button is selected, the selection moves to free input so that a disabled option is
        ' never left checked.
        If グリッド表示ToolStripMenuItem.Checked = True Then
            グリッド表示ToolStripMenuItem.Checked = False
            GRIDONCHK = False
            RadioButtonグリッド.Enabled = False
            If RadioButtonグリッド.Checked = True Then
                RadioButtonフリー.Checked = True
            End If
        Else
            グリッド表示ToolStripMenuItem.Checked = True
            GRIDONCHK = True
            RadioButtonグリッド.Enabled = True
            ' Turning the grid on also selects grid input straight away.
            RadioButtonグリッド.Checked = True
        End If
        Call GamenSaihyoji()
    End Sub

    Private Sub 部屋名表示ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 部屋名表示ToolStripMenuItem.Click
        If 部屋名表示ToolStripMenuItem.Checked = True Then
            部屋名表示ToolStripMenuItem.Checked = False
        Else
            部屋名表示ToolStripMenuItem.Checked = True
        End If
        Call GamenSaihyoji()
    End Sub

    ''' <summary>
    ''' The four items work as one exclusive group keyed by Tag 1 to 4. Clicking an item that is
    ''' already checked changes nothing but still redraws.
    ''' </summary>
    Private Sub 表示関連ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 一般表示ToolStripMenuItem.Click, 一般バックデータ表示ToolStripMenuItem.Click, バックデータ表示ToolStripMenuItem.Click, 外周ライン外削除確認ToolStripMenuItem.Click
        Dim workPolata As Integer
        Select Case sender.tag
            Case 1
                workPolata = WorkSentakuSyile
                ' Tags 1 to 3 act only in modes 0, 1, 3, 6, 9 and 10; in any other mode the click
                ' is ignored and there is no redraw.
                If workPolata = 0 Or workPolata = 1 Or workPolata = 3 Or workPolata = 6 Or workPolata = 9 Or workPolata = 10 Then
                    If 一般表示ToolStripMenuItem.Checked = False Then
                        一般表示ToolStripMenuItem.Checked = True
                        一般バックデータ表示ToolStripMenuItem.Checked = False
                        バックデータ表示ToolStripMenuItem.Checked = False
                        外周ライン外削除確認ToolStripMenuItem.Checked = False
                        ' Check表示切替 is cleared by tag 1, set by tag 4, and left unchanged by tags
                        ' 2 and 3.
                        Check表示切替.Checked = False
                    End If
                    Call GamenSaihyoji()
                End If

            Case 2
                workPolata = WorkSentakuSyile
                If workPolata = 0 Or workPolata = 1 Or workPolata = 3 Or workPolata = 6 Or workPolata = 9 Or workPolata = 10 Then
                    If 一般バックデータ表示ToolStripMenuItem.Checked = False Then
                        一般表示ToolStripMenuItem.Checked = False
                        一般バックデータ表示ToolStripMenuItem.Checked = True
                        バックデータ表示ToolStripMenuItem.Checked = False
                        外周ライン外削除確認ToolStripMenuItem.Checked = False
                    End If
                    Call GamenSaihyoji()
                End If

            Case 3
                workPolata = WorkSentakuSyile
                If workPolata = 0 Or workPolata = 1 Or workPolata = 3 Or workPolata = 6 Or workPolata = 9 Or workPolata = 10 Then
                    If バックデータ表示ToolStripMenuItem.Checked = False Then
                        一般表示ToolStripMenuItem.Checked = False
                        一般バックデータ表示ToolStripMenuItem.Checked = False
                        バックデータ表示ToolStripMenuItem.Checked = True
                        外周ライン外削除確認ToolStripMenuItem.Checked = False
                    End If
                    Call GamenSaihyoji()
                End If

            Case 4
                workPolata = WorkSentakuSyile
                ' The outside-boundary delete check is available only in mode 1.
                If workPolata = 1 Then
                    If 外周ライン外削除確認ToolStripMenuItem.Checked = False Then
                        一般表示ToolStripMenuItem.Checked = False
                        一般バックデータ表示ToolStripMenuItem.Checked = False
                        バックデータ表示ToolStripMenuItem.Checked = False
                        外周ライン外削除確認ToolStripMenuItem.Checked = True
                        Check表示切替.Checked = True
                    End If
                    Call GamenSaihyoji()
                End If

        End Select
    End Sub

    Private Sub 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 床入力時柱壁表示ToolStripMenuItem.Click
        '"0""柱選択" "6""小屋裏選択" "11""床剛性選択"
        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 11 Then
            If 床入力時柱壁表示ToolStripMenuItem.Checked = True Then
                床入力時柱壁表示ToolStripMenuItem.Checked = False
            Else
                床入力時柱壁表示ToolStripMenuItem.Checked = True
            End If
            Call GamenSaihyoji()
        End If
    End Sub

    Private Sub 床入力時塗床表示ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 床入力時塗床表示ToolStripMenuItem.Click
        ' This toggle works only in modes 0, 6 and 10.
        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
            If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                床入力時塗床表示ToolStripMenuItem.Checked = False
            Else
                床入力時塗床表示ToolStripMenuItem.Checked = True
            End If
            Call GamenSaihyoji()
        End If
    End Sub

    Private Sub 表示座標範囲線表示ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 表示座標範囲線表示ToolStripMenuItem.Click
        If 表示座標範囲線表示ToolStripMenuItem.Checked = True Then
            表示座標範囲線表示ToolStripMenuItem.Checked = False
        Else
            表示座標範囲線表示ToolStripMenuItem.Checked = True
        End If
        Call GamenSaihyoji()
    End Sub

    Private Sub 建物外周３ｍ線表示ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 建物外周３ｍ線表示ToolStripMenuItem.Click
        If 建物外周３ｍ線表示ToolStripMenuItem.Checked = True Then
            建物外周３ｍ線表示ToolStripMenuItem.Checked = False
        Else
            建物外周３ｍ線表示ToolStripMenuItem.Checked = True
            ' The notice appears only when the line is switched on, not when it is switched off.
            MessageBox.Show("建物床の外周線を表示します。" & vbCr & vbCr & "予定外の形状ならば、" & vbCr & "「編集」「表示座標範囲外ＤＡＴＡ削除」で対処可能", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        Call GamenSaihyoji()
    End Sub

    Private Sub List室名一覧_Click(sender As System.Object, e As System.EventArgs) Handles List室名一覧.Click
        ' Clicking where no item is selected leaves the previous Situmei1 value unchanged.
        If List室名一覧.SelectedItem IsNot Nothing Then
            Situmei1 = List室名一覧.SelectedItem.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Checks row LineCount of CadData. If columns 1 and 3 differ but by less than 100, the line is
    ''' reported as not vertical; for example, 1000 and 1050 set Errcheck to 1. Only if that test
    ''' fails are columns 2 and 4 tested the same way for horizontal.
    ''' </summary>
    Private Sub 水平垂直線確認()
        Dim SiyouNoMax As Integer
        Dim i As Integer
        Dim Errcheck As Integer
        Errcheck = 0

        If (CadData(LineCount, 1) <> CadData(LineCount, 3)) And (System.Math.Abs(CadData(LineCount, 1) - CadData(LineCount, 3)) < 100) Then
            Errcheck = 1
        ElseIf (CadData(LineCount, 2) <> CadData(LineCount, 4)) And (System.Math.Abs(CadData(LineCount, 2) - CadData(LineCount, 4)) < 100) Then
            Errcheck = 2
        Else
            ' A line whose pairs are equal, or 100 or more apart, is accepted without a prompt.
            Exit Sub
        End If
        If Errcheck = 1 Then
            ' Yes keeps the line as entered; No jumps to kisu, which discards it.
            If MessageBox.Show("入力されたラインは、垂直ではありません。" & vbCr & "誤差 < 100mm" & vbCr & vbCr & "登録しますか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then GoTo kisu
        ElseIf Errcheck = 2 Then
            If MessageBox.Show("入力されたラインは、水平ではありません。" & vbCr & "誤差 < 100mm" & vbCr & vbCr & "登録しますか？", "確認", _
           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then GoTo kisu
        End If
        Exit Sub

' Clears columns 0 to 29 of the current row, with SiyouNoMax serving as the column counter.
' DataSeiri is then called on the data and the drawing is redrawn.
kisu:
        SiyouNoMax = 0
        For i = 0 To 29
            CadData(LineCount, SiyouNoMax) = 0 : SiyouNoMax = SiyouNoMax + 1
        Next i
        Call DataSeiri()
        Call GamenSaihyoji()
    End Sub

End Class
