' Switches the main form between a summary view and the plan of floor 1, 2 or 3, using one click
' handler for four tool-strip buttons that branches on the sender's Tag. Tag 15 shows the summary
' tab, hides the drawing panels and turns off the view and edit tools, then returns. Tags 16 to 18
' set Kaisu to the floor number, run DataSeiri and GaiyoSettei2, and work out the grid size. They
' then restore the input-mode radio buttons from the shared PointStyle, WorkSentakuSyile and
' WorkStyle values, turn the editing controls back on and redraw through GamenSaihyoji. The work
' runs in this order and relies on form-level state that other handlers also read and write, such
' as CadData, LineCount, GaisyuChk and the StatusLabelSet texts.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "Event定義 --------------------------------------------------"

    Private Sub ToolStripグループ１_Click(sender As System.Object, e As System.EventArgs) Handles ToolStrip概要.Click, ToolStrip１階.Click, ToolStrip２階.Click, ToolStrip３階.Click
        ' i walks the CadData rows and j walks the columns of one row in the outline-deletion loop
        ' near the end.
        Dim i, j As Integer
        Dim f_name As String

        ' Every button is unchecked and given its unselected image first, so that only the button
        ' picked below ends up highlighted.
        ToolStrip概要.Checked = False
        ToolStrip１階.Checked = False
        ToolStrip２階.Checked = False
        ToolStrip３階.Checked = False

        ToolStrip概要.Image = My.Resources.Settei1
        ToolStrip１階.Image = My.Resources.K1f1
        ToolStrip２階.Image = My.Resources.K2f1
        ToolStrip３階.Image = My.Resources.K3f1

        ' With Option Strict Off, sender is read late-bound, so Tag is compared with the integer
        ' cases at run time. Tag 15 is the summary view and tags 16, 17 and 18 are floors 1, 2 and
        ' 3.
        Select Case sender.tag
            Case 15 'メイン表示
                ToolStrip概要.Checked = True
                ToolStrip概要.Image = My.Resources.Settei2
                ToolStrip１階.Image = My.Resources.K1f1
                ToolStrip２階.Image = My.Resources.K2f1
                ToolStrip３階.Image = My.Resources.K3f1
                ' The summary view sets JikuHyoji to 4, while every floor case and the shared code
                ' below set it to 0.
                JikuHyoji = 4
                Panel属性移動.Visible = False
                GroupBox1.Visible = False
                GroupBox2.Visible = False
                Panel座標面積.Visible = False
                main_bord.Visible = False
                Panel計測.Visible = False
                ' Pending messages are processed after the panels are hidden and again after they
                ' are disabled, before the tab control is shown.
                Application.DoEvents()
                Panel入力状態.Enabled = False
                Panelグリッド分割.Enabled = False
                Panel上下階枠.Enabled = False
                Application.DoEvents()
                TabControl1.Visible = True
                StatusStrip1.Visible = False
                List室名一覧.Visible = False
                ToolStrip再表示.Enabled = False
                ToolStrip戻る.Enabled = False
                ToolStrip標準.Enabled = False
                ToolStrip拡大１.Enabled = False
                ToolStrip縮小.Enabled = False
                ToolStrip拡大２.Enabled = False
                ToolStrip上移動.Enabled = False
                ToolStrip下移動.Enabled = False
                ToolStrip左移動.Enabled = False
                ToolStrip右移動.Enabled = False
                バックＤＡＴＡ読込ToolStripMenuItem.Enabled = False
                壁重複整理ToolStripMenuItem.Enabled = False
                部屋整理ToolStripMenuItem.Enabled = False
                WEEデータ出力ToolStripMenu.Enabled = False
                ＤＸＦ出力ToolStripMenuItem.Enabled = False
                読込バックデータ保存ToolStripMenuItem.Enabled = False
                読込バックデータ破棄ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                ' Clearing the saved status texts here means that any pending status message is
                ' lost when the summary view opens, because the floor path shows them only when
                ' StatusLabelSet1 is non-empty.
                DXF_HyojiChk = False
                StatusLabelSet1 = ""
                StatusLabelSet2 = ""
                StatusLabelSet3 = ""
                ' The summary view leaves here and skips all the floor setup below.
                Exit Sub
            Case 16  '平面図
                ' A wait cursor is shown during the floor setup and is set back to the default
                ' just after the redraw. GamenHyojiChk stays True until just before that redraw.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                GamenHyojiChk = True
                Kaisu = 1
                ToolStrip１階.Checked = True
                ToolStrip１階.Image = My.Resources.K1f2
                JikuHyoji = 0
                FocusCHK = False
                ' Floor 1 has no lower-floor option, so only the upper-floor radio is enabled.
                RadioButton下階.Enabled = False
                RadioButton上階.Enabled = True


            Case 17 '平面図
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                GamenHyojiChk = True
                Kaisu = 2
                ToolStrip２階.Checked = True
                ToolStrip２階.Image = My.Resources.K2f2
                JikuHyoji = 0
                FocusCHK = False
                RadioButton下階.Enabled = True
                ' The upper-floor radio follows Kaidate: it is enabled when Kaidate is 2 and
                ' disabled when it is 1. Any other value leaves it as it was.
                If Kaidate = 2 Then RadioButton上階.Enabled = True
                If Kaidate = 1 Then RadioButton上階.Enabled = False


            Case 18 '平面図
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                GamenHyojiChk = True
                Kaisu = 3
                ToolStrip３階.Checked = True
                ToolStrip３階.Image = My.Resources.K3f2
                JikuHyoji = 0
                FocusCHK = False
                RadioButton下階.Enabled = True
                ' Floor 3 allows only the lower-floor reference.
                RadioButton上階.Enabled = False

        End Select

        ' A Tag outside 15 to 18 only resets the checks and images above and stops here.
        If Not (sender.tag >= 16 AndAlso sender.tag <= 18) Then Exit Sub

        ' If a move (WorkStyle 4) or copy (WorkStyle 5) is waiting at the base-point prompt,
        ' ToriyameIdoCopy runs and the attribute panel is hidden before the floor changes. The
        ' test compares the status text exactly, so changing that prompt text elsewhere disables
        ' this branch.
        If (WorkStyle = 4 Or WorkStyle = 5) And ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック" Then
            ToriyameIdoCopy()
            Panel属性移動.Visible = False
        End If

        ' DataSeiri and GaiyoSettei2 run before the grid span is read from Text１間寸法.
        DataSeiri()
        GaiyoSettei2()

        ' The grid pitch is a quarter of the span. For example, 2000 gives DfGRID 2000 and GRID
        ' 500. A value of 1000 or less, including blank or non-numeric text (Val returns 0), falls
        ' back to 1820 and 455 and writes 1820 back into the box.
        If Val(Text１間寸法.Text) > 1000 Then
            DfGRID = Val(Text１間寸法.Text)
            GRID = DfGRID / 4
        Else
            DfGRID = 1820
            GRID = 455
            Text１間寸法.Text = 1820
        End If
        JikuHyoji = 0
        DfJiku = 0
        DXF_HyojiChk = False

        ' On the first floor visit, three radios are unchecked and then checked again, so their
        ' CheckedChanged handlers run even if they were already checked. SaisyoChk then makes
        ' later visits restore the saved modes instead.
        If SaisyoChk = False Then
            RadioButtonグリッド.Checked = False
            RadioButton床入力.Checked = False
            RadioButton四角床.Checked = False
            RadioButtonグリッド.Checked = True
            RadioButton床入力.Checked = True
            RadioButton四角床.Checked = True
            SaisyoChk = True
        Else
            ' The Free radio is cleared first so that checking it again raises CheckedChanged when
            ' PointStyle is 0. Values above 6 match no snap button.
            RadioButtonフリー.Checked = False
            If PointStyle = 0 Then RadioButtonフリー.Checked = True
            If PointStyle = 1 Then RadioButton端点.Checked = True
            If PointStyle = 2 Then RadioButton交点.Checked = True
            If PointStyle = 3 Then RadioButtonグリッド.Checked = True
            If PointStyle = 4 Then RadioButton中点.Checked = True
            If PointStyle = 5 Then RadioButton線上点.Checked = True
            If PointStyle = 6 Then RadioButton直角点.Checked = True

            ' The input-category radio is restored from WorkSentakuSyile in the same way. The
            ' values 8 to 10 and anything above 11 match no button.
            RadioButton床入力.Checked = False
            If WorkSentakuSyile = 0 Then RadioButton床入力.Checked = True
            If WorkSentakuSyile = 1 Then RadioButton壁入力.Checked = True
            If WorkSentakuSyile = 2 Then RadioButton通り芯入力.Checked = True
            If WorkSentakuSyile = 3 Then RadioButton柱入力.Checked = True
            If WorkSentakuSyile = 4 Then RadioButton梁入力.Checked = True
            If WorkSentakuSyile = 5 Then RadioButton床面積入力.Checked = True
            If WorkSentakuSyile = 6 Then RadioButton小屋裏物置.Checked = True
            If WorkSentakuSyile = 7 Then RadioButton部屋線消去.Checked = True
            If WorkSentakuSyile = 11 Then RadioButton床剛性.Checked = True


            ' The tool radio is restored from WorkStyle. The numbers 25 to 30, 33, 34 and 69 to
            ' 300 have no button here, and 301 selects the outline-point tool.
            RadioButton補助線.Checked = False
            If WorkStyle = 0 Then RadioButton補助線.Checked = True
            If WorkStyle = 1 Then RadioButton単線削除.Checked = True
            If WorkStyle = 2 Then RadioButtonエリア削除.Checked = True
            If WorkStyle = 3 Then RadioButton四角床.Checked = True
            If WorkStyle = 4 Then RadioButton移動.Checked = True
            If WorkStyle = 5 Then RadioButton複写.Checked = True
            If WorkStyle = 6 Then RadioButton選択.Checked = True
            If WorkStyle = 7 Then RadioButton三角床.Checked = True
            If WorkStyle = 8 Then RadioButton壁01.Checked = True
            If WorkStyle = 9 Then RadioButton壁02.Checked = True
            If WorkStyle = 10 Then RadioButton壁03.Checked = True
            If WorkStyle = 11 Then RadioButton壁04.Checked = True
            If WorkStyle = 12 Then RadioButton壁05.Checked = True
            If WorkStyle = 13 Then RadioButton壁06.Checked = True
            If WorkStyle = 14 Then RadioButton壁07.Checked = True
            If WorkStyle = 15 Then RadioButton壁08.Checked = True
            If WorkStyle = 16 Then RadioButton壁09.Checked = True
            If WorkStyle = 17 Then RadioButton壁10.Checked = True
            If WorkStyle = 18 Then RadioButton平行複写.Checked = True
            If WorkStyle = 19 Then RadioButton単柱.Checked = True
            If WorkStyle = 20 Then RadioButton梁配置.Checked = True
            If WorkStyle = 21 Then RadioButtonＸ方向.Checked = True
            If WorkStyle = 22 Then RadioButtonＹ方向.Checked = True
            If WorkStyle = 23 Then RadioButton通し柱.Checked = True
            If WorkStyle = 24 Then RadioButton出隅柱.Checked = True
            If WorkStyle = 31 Then RadioButton多角入力.Checked = True
            If WorkStyle = 32 Then RadioButton火打.Checked = True
            If WorkStyle = 35 Then RadioButton数値入力.Checked = True
            If WorkStyle = 36 Then RadioButton制震金具.Checked = True
            If WorkStyle = 37 Then RadioButton垂れ壁.Checked = True

            If WorkStyle = 38 Then RadioButton壁11.Checked = True
            If WorkStyle = 39 Then RadioButton壁12.Checked = True
            If WorkStyle = 40 Then RadioButton壁13.Checked = True
            If WorkStyle = 41 Then RadioButton壁14.Checked = True
            If WorkStyle = 42 Then RadioButton壁15.Checked = True
            If WorkStyle = 43 Then RadioButton壁16.Checked = True
            If WorkStyle = 44 Then RadioButton壁17.Checked = True
            If WorkStyle = 45 Then RadioButton壁18.Checked = True
            If WorkStyle = 46 Then RadioButton壁19.Checked = True
            If WorkStyle = 47 Then RadioButton壁20.Checked = True
            If WorkStyle = 48 Then RadioButton制震壁.Checked = True


            If WorkStyle = 49 Then RadioButton特殊A.Checked = True
            If WorkStyle = 50 Then RadioButton特殊B.Checked = True
            If WorkStyle = 51 Then RadioButton特殊C.Checked = True
            If WorkStyle = 52 Then RadioButton特殊D.Checked = True
            If WorkStyle = 53 Then RadioButton特殊E.Checked = True
            If WorkStyle = 54 Then RadioButton特殊F.Checked = True
            If WorkStyle = 55 Then RadioButton特殊G.Checked = True
            If WorkStyle = 56 Then RadioButton特殊H.Checked = True
            If WorkStyle = 57 Then RadioButton特殊I.Checked = True
            If WorkStyle = 58 Then RadioButton特殊J.Checked = True
            If WorkStyle = 59 Then RadioButton特殊K.Checked = True
            If WorkStyle = 60 Then RadioButton特殊L.Checked = True
            If WorkStyle = 61 Then RadioButton特殊M.Checked = True
            If WorkStyle = 62 Then RadioButton特殊N.Checked = True
            If WorkStyle = 63 Then RadioButton特殊O.Checked = True
            If WorkStyle = 64 Then RadioButton特殊P.Checked = True
            If WorkStyle = 65 Then RadioButton特殊Q.Checked = True
            If WorkStyle = 66 Then RadioButton特殊R.Checked = True
            If WorkStyle = 67 Then RadioButton特殊S.Checked = True
            If WorkStyle = 68 Then RadioButton特殊T.Checked = True


            If WorkStyle = 301 Then RadioButton外周点.Checked = True
        End If

        ' If the restored category button is disabled on this floor, the selection falls back to
        ' floor input, so the user never lands in a mode they cannot use.
        If RadioButton壁入力.Checked = True And RadioButton壁入力.Enabled = False Then RadioButton床入力.Checked = True
        If RadioButton柱入力.Checked = True And RadioButton柱入力.Enabled = False Then RadioButton床入力.Checked = True
        If RadioButton梁入力.Checked = True And RadioButton梁入力.Enabled = False Then RadioButton床入力.Checked = True
        If RadioButton小屋裏物置.Checked = True And RadioButton小屋裏物置.Enabled = False Then RadioButton床入力.Checked = True
        If RadioButton部屋線消去.Checked = True And RadioButton部屋線消去.Enabled = False Then RadioButton床入力.Checked = True

        If RadioButton通り芯入力.Checked = True And RadioButton通り芯入力.Enabled = False Then RadioButton床入力.Checked = True
        If RadioButton床剛性.Checked = True And RadioButton床剛性.Enabled = False Then RadioButton床入力.Checked = True

        編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        ToolStrip保存.Enabled = True
        上書き保存ToolStripMenuItem.Enabled = True
        名前を付けて保存ToolStripMenuItem.Enabled = True
        WEEデータ出力ToolStripMenu.Enabled = True
        バックＤＡＴＡ読込ToolStripMenuItem.Enabled = True
        ＤＸＦ出力ToolStripMenuItem.Enabled = True
        壁重複整理ToolStripMenuItem.Enabled = True
        部屋整理ToolStripMenuItem.Enabled = True
        一般表示ToolStripMenuItem.Checked = True
        外周ライン外削除確認ToolStripMenuItem.Checked = False
        Check表示切替.Checked = False

        ' Pending messages are pumped twice around a 100 ms pause, so events raised by the radio
        ' changes above are handled before the panels are enabled again.
        Application.DoEvents()
        System.Threading.Thread.Sleep(100)
        Application.DoEvents()

        Panel入力状態.Enabled = True
        ' The grid-division panel is enabled only with grid snap, and the upper/lower floor frame
        ' panel only with wall input. Otherwise both keep the disabled state set earlier.
        If RadioButtonグリッド.Checked = True Then Panelグリッド分割.Enabled = True
        If RadioButton壁入力.Checked = True Then Panel上下階枠.Enabled = True

        TabControl1.Visible = False
        StatusStrip1.Visible = True
        FocusCHK = True


        Panel座標面積.Visible = True
        If LineCount = 0 Then GoTo pass99
        For i = 1 To LineCount
            If CadData(i, 0) = 4 Or CadData(i, 0) = 201 Then GoTo Pass89
        Next

        GoTo pass99

Pass89:

' Each floor change leaves all three undo entries and the back button disabled.
pass99:
        前に戻すToolStripMenuItem.Enabled = False
        前に戻す２ToolStripMenuItem.Enabled = False
        前に戻す３ToolStripMenuItem.Enabled = False

        ToolStrip戻る.Enabled = False
        ToolStrip再表示.Enabled = True

        ToolStrip標準.Enabled = True
        ToolStrip拡大１.Enabled = True
        ToolStrip縮小.Enabled = True
        ToolStrip拡大２.Enabled = True
        ToolStrip上移動.Enabled = True
        ToolStrip下移動.Enabled = True
        ToolStrip左移動.Enabled = True
        ToolStrip右移動.Enabled = True

        ToolStrip保存.Enabled = True
        上書き保存ToolStripMenuItem.Enabled = True
        名前を付けて保存ToolStripMenuItem.Enabled = True
        読込バックデータ保存ToolStripMenuItem.Enabled = True
        読込バックデータ破棄ToolStripMenuItem.Enabled = True
        ToolStrip1.Enabled = True

        ' The room-name list appears only for floor input with the square or triangle floor tool
        ' (WorkStyle 3 or 7), when Saisyo1Chk is False and 室名一覧.DAT exists in KihonFolder. Dir
        ' returns an empty string when no file matches.
        If WorkSentakuSyile = 0 And (WorkStyle = 3 Or WorkStyle = 7) Then
            f_name = Dir(KihonFolder & "\室名一覧.DAT")
            If Saisyo1Chk = False And f_name <> "" Then List室名一覧.Visible = True
        End If
        ' The drawing board is shown and GamenHyojiChk is cleared before GamenSaihyoji redraws the
        ' selected floor. Focus then goes to the board so it receives input.
        main_bord.Visible = True
        GamenHyojiChk = False
        GamenSaihyoji()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        main_bord.Focus()
        ' Status label 4 names the current snap mode. For grid snap (3) the text comes from
        ' whichever division radio is checked, and if none is checked the label keeps its old
        ' text.
        Select Case PointStyle
            Case 0
                ToolStripStatusLabel4.Text = "フリー"
            Case 1
                ToolStripStatusLabel4.Text = "端点"
            Case 2
                ToolStripStatusLabel4.Text = "交点"
            Case 3
                If RadioButton２分割.Checked = True Then
                    ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ2分割"
                ElseIf RadioButton３分割.Checked = True Then
                    ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ3分割"
                ElseIf RadioButton４分割.Checked = True Then
                    ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ4分割"
                ElseIf RadioButton６分割.Checked = True Then
                    ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ6分割"
                End If
            Case 5
                ToolStripStatusLabel4.Text = "線上点"
            Case 6
                ToolStripStatusLabel4.Text = "直角点"
            Case 4
                ToolStripStatusLabel4.Text = "中点"
        End Select
        ' Status texts saved earlier in StatusLabelSet1 to 3 are shown once and then cleared. They
        ' are applied only when the first text is non-empty.
        If StatusLabelSet1 <> "" Then
            ToolStripStatusLabel1.Text = StatusLabelSet1
            ToolStripStatusLabel2.Text = StatusLabelSet2
            ToolStripStatusLabel3.Text = StatusLabelSet3
            StatusLabelSet1 = ""
            StatusLabelSet2 = ""
            StatusLabelSet3 = ""
        End If

        ' In polygon input, a floor that already has an outer outline (GaisyuChk for this floor)
        ' triggers a delete prompt. Yes zeroes columns 0 to 29 of every CadData row of type 300
        ' whose column 8 equals Kaisu. It then marks the drawing as changed, clears the floor's
        ' outline flag, and tidies and redraws.
        If RadioButton多角入力.Checked = True Then
            If GaisyuChk(Kaisu) = True Then
                If MessageBox.Show("この階に、床外周ラインが存在しています。" & vbCr & vbCr & _
                    "削除しますか？", "確認",
                MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    For i = 1 To LineCount
                        If CadData(i, 0) = 300 And CadData(i, 8) = Kaisu Then
                            For j = 0 To 29
                                CadData(i, j) = 0
                            Next
                        End If
                    Next
                    HozonCHK = True
                    GaisyuChk(Kaisu) = False

                    DataSeiri()
                    GamenSaihyoji()
                End If
            End If
        End If

        ' The outline-point tool disables the outline display menu and shows the attribute panel
        ' with empty X and Y boxes. When this floor has no outline, it only shows a message, and
        ' the panel stays visible.
        If RadioButton外周点.Checked = True Then
            床外周ライン表示ToolStripMenu.Enabled = False
            Panel属性移動.Visible = True
            Text属性移動Ｘ.Text = ""
            Text属性移動Ｙ.Text = ""
            If GaisyuChk(Kaisu) = False Then
                System.Windows.Forms.MessageBox.Show("この階に、外周ラインは存在していませんので、" & vbCr &
                "座標を計測する事は、できません。",
                "情報",
                     MessageBoxButtons.OK, MessageBoxIcon.Asterisk,
                    MessageBoxDefaultButton.Button1)
            End If

        End If


    End Sub


#End Region


End Class
