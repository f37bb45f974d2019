' Switches the form between its main input modes (floor, wall, column, 梁入力, room-line erase and
' others) when one of twelve mode radio buttons changes state. One shared CheckedChanged handler
' first puts the whole tool panel back into a neutral layout: coordinate labels shown, wall-amount
' and score labels hidden, every sub-tool radio button hidden, and mode-specific menu items
' hidden. It then branches on the sender's Tag to show and arrange the sub-tools, menus, tooltips
' and status texts for the chosen mode. Each mode also writes its own code into WorkSentakuSyile.
' The handler finishes by calling GamenSaihyoji, showing GroupBox2 and focusing main_bord.
Imports System.Math
Imports Microsoft.VisualBasic.FileIO

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "グループ１  床、壁、・・・"
    ''' <summary>
    ''' WinForms raises CheckedChanged both on the button being unchecked and on the one being
    ''' checked, so this runs twice per switch. The reset part runs both times, but cases 1–4 and 6
    ''' return early on the unchecking event, so their layout and the common tail run only for the
    ''' newly checked button. Cases 5 and 7–12 have no body and do not check Checked, so for them
    ''' only the reset and the tail run, on both events.
    ''' </summary>
    Private Sub RadioButtonグループ１_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton床剛性.CheckedChanged, RadioButtonバルコニー.CheckedChanged, RadioButton準耐力壁.CheckedChanged, RadioButton耐力壁線.CheckedChanged, RadioButton部屋線消去.CheckedChanged, RadioButton小屋裏物置.CheckedChanged, RadioButton床面積入力.CheckedChanged, RadioButton梁入力.CheckedChanged, RadioButton柱入力.CheckedChanged, RadioButton通り芯入力.CheckedChanged, RadioButton壁入力.CheckedChanged, RadioButton床入力.CheckedChanged

        ' Used only in case 1, to hold the result of Dir when looking for the room-name list file.
        Dim OpenDataName As String
        ' While ToolStrip概要 is checked, mode changes are ignored entirely: nothing is reset and no
        ' flags are touched.
        If ToolStrip概要.Checked Then
            Return
        End If
        ' The wait cursor is put back to Default only at the very end, so paths that return early
        ' inside the Select do not reach that reset.
        Cursor.Current = Cursors.WaitCursor
        GroupBox2.Visible = False
        ' SiyoYomikomiChk and the back/undo items are cleared on every mode change, including the
        ' unchecking event.
        SiyoYomikomiChk = False
        ToolStrip戻る.Enabled = False
        戻るToolStripMenuItem.Enabled = False
        '座標表示に戻す
        LabelＸ座標題.Visible = True
        LabelＹ座標題.Visible = True
        LabelＸ座標D題.Visible = True
        LabelＹ座標D題.Visible = True
        Label壁量Ｘ題.Visible = False
        Label壁量Ｙ題.Visible = False
        LabelＸ座標.Visible = True
        LabelＹ座標.Visible = True
        LabelＸ座標D.Visible = True
        LabelＹ座標D.Visible = True
        Label壁量Ｘ.Visible = False
        Label壁量Ｙ.Visible = False
        RadioButtonグリッド.Enabled = True
        RadioButtonフリー.Enabled = True
        RadioButton端点.Enabled = True
        RadioButton交点.Enabled = True
        RadioButton線上点.Enabled = True
        RadioButton直角点.Enabled = True
        RadioButton中点.Enabled = True
        ' Resets the delta readouts to their neutral "△" captions and zero values, in black, so no
        ' leftover value from the previous mode is shown.
        LabelＸ座標D題.Text = "△Ｘ="
        LabelＹ座標D題.Text = "△Ｙ="
        LabelＸ座標D.Text = "0"
        LabelＹ座標D.Text = "0"
        LabelＹ座標D.ForeColor = Color.Black
        Panel属性移動.Visible = False
        ' This works only when WorkStyle is 4 or 5 and the status bar still shows the exact
        ' base-point prompt. The string must match character for character, including the
        ' full-width spaces. In that state ToriyameIdoCopy is called before the rest of the reset,
        ' and the attribute-move panel is hidden again after the call.
        If (WorkStyle = 4 Or WorkStyle = 5) And ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック" Then
            ToriyameIdoCopy()
            Panel属性移動.Visible = False
        End If
        Panel計測.Visible = False
        ToolStripSeparator14.Visible = False
        四角床全削除ToolStripMenuItem.Visible = False
        三角床全削除ToolStripMenuItem.Visible = False
        部屋線消去全削除ToolStripMenuItem.Visible = False
        外周ライン削除ToolStripMenuItem.Visible = False
        耐力壁全削除ToolStripMenuItem.Visible = False
        単柱全削除ToolStripMenuItem.Visible = False
        垂壁全削除ToolStripMenuItem.Visible = False
        室名リストの修正ToolStripMenuItem.Visible = False
        外周ライン外削除ToolStripMenuItem.Visible = False
        原点移動ToolStripMenuItem.Enabled = True
        データ２点移動ToolStripMenuItem.Enabled = True
        補助線全削除ToolStripMenuItem.Enabled = True
        前に戻すToolStripMenuItem.Enabled = False
        ToolStripSeparator30.Visible = False
        床入力時柱壁表示ToolStripMenuItem.Visible = False
        床入力時塗床表示ToolStripMenuItem.Visible = False
        床外周ライン表示ToolStripMenu.Visible = False
        床外周ライン表示ToolStripMenu.Enabled = False
        ToolTip1.SetToolTip(RadioButton補助線, "補助線")
        ToolTip1.SetToolTip(RadioButton選択, "選択")

        ' Sub-tool buttons sit on a two-column grid, Left 4 and Left 27, with rows 23 pixels apart
        ' starting at Top 33. For example, Top 79 is (79−33)/23 = row 2, the third row. Modes move
        ' shared buttons such as 数値入力 or 計測 to different cells, so positions are reapplied on each
        ' switch.
        RadioButtonエリア削除.Top = 33
        RadioButton平行複写.Left = 4
        RadioButton平行複写.Top = 79
        RadioButton選択.Enabled = True
        ' KekkaFormChk is zeroed and GamenSaihyojiChk is raised before the final GamenSaihyoji
        ' call at the end of the handler.
        KekkaFormChk = 0
        DataSeiri()
        GamenSaihyojiChk = True

        ' All twelve mode buttons go back to Standard style; the chosen case then sets only its
        ' own button to Popup, marking the active mode.
        RadioButton床入力.FlatStyle = FlatStyle.Standard
        RadioButton壁入力.FlatStyle = FlatStyle.Standard
        RadioButton柱入力.FlatStyle = FlatStyle.Standard
        RadioButton梁入力.FlatStyle = FlatStyle.Standard
        RadioButton小屋裏物置.FlatStyle = FlatStyle.Standard
        RadioButton部屋線消去.FlatStyle = FlatStyle.Standard


        RadioButton通り芯入力.FlatStyle = FlatStyle.Standard
        RadioButton床面積入力.FlatStyle = FlatStyle.Standard
        RadioButtonバルコニー.FlatStyle = FlatStyle.Standard
        RadioButton準耐力壁.FlatStyle = FlatStyle.Standard
        RadioButton床剛性.FlatStyle = FlatStyle.Standard
        RadioButton耐力壁線.FlatStyle = FlatStyle.Standard

        ' Every sub-tool is hidden here. Each case re-shows only the subset it uses, so a tool not
        ' named in a case stays hidden in that mode.
        RadioButton補助線.Visible = False
        RadioButton単線削除.Visible = False
        RadioButtonエリア削除.Visible = False

        RadioButton四角床.Visible = False

        RadioButton移動.Visible = False
        RadioButton複写.Visible = False

        RadioButton選択.Visible = False

        RadioButton三角床.Visible = False

        RadioButton壁01.Visible = False
        RadioButton壁02.Visible = False
        RadioButton壁03.Visible = False
        RadioButton壁04.Visible = False
        RadioButton壁05.Visible = False
        RadioButton壁06.Visible = False
        RadioButton壁07.Visible = False
        RadioButton壁08.Visible = False
        RadioButton壁09.Visible = False
        RadioButton壁10.Visible = False
        RadioButton壁11.Visible = False
        RadioButton壁12.Visible = False
        RadioButton壁13.Visible = False
        RadioButton壁14.Visible = False
        RadioButton壁15.Visible = False
        RadioButton壁16.Visible = False
        RadioButton壁17.Visible = False
        RadioButton壁18.Visible = False
        RadioButton壁19.Visible = False
        RadioButton壁20.Visible = False

        RadioButton平行複写.Visible = False
        RadioButton単柱.Visible = False
        RadioButton梁配置.Visible = False
        RadioButtonＸ方向.Visible = False
        RadioButtonＹ方向.Visible = False
        RadioButton通し柱.Visible = False
        RadioButton出隅柱.Visible = False
        RadioButton外周点.Visible = False
        RadioButton準壁2.Visible = False
        RadioButton準壁3.Visible = False
        RadioButton準壁4.Visible = False
        RadioButton準壁5.Visible = False
        RadioButton準壁6.Visible = False
        RadioButton多角入力.Visible = False
        RadioButton火打.Visible = False
        RadioButton耐壁線.Visible = False
        RadioButton特殊壁.Visible = False
        RadioButton数値入力.Visible = False
        RadioButton制震金具.Visible = False
        RadioButton垂れ壁.Visible = False
        RadioButton垂腰壁.Visible = False
        RadioButton制震壁.Visible = False
        RadioButton特殊A.Visible = False
        RadioButton特殊B.Visible = False
        RadioButton特殊C.Visible = False
        RadioButton特殊D.Visible = False
        RadioButton特殊E.Visible = False
        RadioButton特殊F.Visible = False
        RadioButton特殊G.Visible = False
        RadioButton特殊H.Visible = False
        RadioButton特殊I.Visible = False
        RadioButton特殊J.Visible = False
        RadioButton特殊K.Visible = False
        RadioButton特殊L.Visible = False
        RadioButton特殊M.Visible = False
        RadioButton特殊N.Visible = False
        RadioButton特殊O.Visible = False
        RadioButton特殊P.Visible = False
        RadioButton特殊Q.Visible = False
        RadioButton特殊R.Visible = False
        RadioButton特殊S.Visible = False
        RadioButton特殊T.Visible = False
        RadioButton垂れ壁.Visible = False

        RadioButton三角編集.Visible = False
        RadioButton計測.Visible = False
        RadioButton選択2.Visible = False
        RadioButton境界線.Visible = False


        RadioButton平行複写.Left = 4
        RadioButton平行複写.Top = 79

        RadioButtonエリア削除.Top = 33

        List室名一覧.Visible = False
        GroupBox1.Visible = True

        ' Processes queued window messages so the hidden controls are repainted before the
        ' mode-specific layout is applied. Other event handlers may also run at this point.
        System.Windows.Forms.Application.DoEvents()

        ' The floor-level frame is disabled by default; only wall mode (case 2) enables it again.
        Panel上下階枠.Enabled = False
        Button壁表示切替.Visible = False
        ' Tag is read late-bound from the sender and matched against 1 to 12. A Tag outside that
        ' range matches no case and goes straight to the common tail.
        Select Case sender.tag


            ' Floor mode sets WorkSentakuSyile to 0 and shows the floor editing tools. It also
            ' shows floor-specific delete and display menu items.
            Case 1   '床入力
                If RadioButton床入力.Checked = False Then Return
                WorkSentakuSyile = 0
                ToolStripStatusLabel2.Text = "床入力"
                RadioButton床入力.FlatStyle = FlatStyle.Popup
                ToolStripSeparator14.Visible = True
                四角床全削除ToolStripMenuItem.Visible = True
                三角床全削除ToolStripMenuItem.Visible = True

                外周ライン削除ToolStripMenuItem.Visible = True

                室名リストの修正ToolStripMenuItem.Visible = True

                外周ライン外削除ToolStripMenuItem.Visible = True

                外周ライン外削除確認ToolStripMenuItem.Enabled = False

                ToolStripSeparator30.Visible = True
                床入力時柱壁表示ToolStripMenuItem.Visible = True
                床入力時塗床表示ToolStripMenuItem.Visible = True
                床外周ライン表示ToolStripMenu.Visible = True
                ' 外周ライン外削除確認 is disabled in this mode. If it was left checked, the display options
                ' return to 一般表示 so no hidden check state stays active. Case 3 does the same,
                ' while cases 4 and 6 apply this reset unconditionally.
                If 外周ライン外削除確認ToolStripMenuItem.Checked Then
                    一般表示ToolStripMenuItem.Checked = True
                    一般バックデータ表示ToolStripMenuItem.Checked = False
                    バックデータ表示ToolStripMenuItem.Checked = False
                    外周ライン外削除確認ToolStripMenuItem.Checked = False
                End If
                床外周ライン表示ToolStripMenu.Enabled = True

                ' The wall-amount X caption is reused here to show "床面積＝" with the X value label;
                ' the Y pair stays hidden.
                Check表示切替.Checked = False
                Label壁量Ｘ題.Text = "床面積＝"
                Label壁量Ｘ題.Visible = True
                Label壁量Ｘ.Visible = True
                Label壁量Ｙ題.Visible = False
                Label壁量Ｙ.Visible = False

                Label評点X.Visible = False
                Label評点表X.Visible = False
                Label評点Y.Visible = False
                Label評点表Y.Visible = False


                RadioButton補助線.Visible = True
                RadioButton単線削除.Visible = True
                RadioButton四角床.Visible = True
                RadioButton移動.Visible = True
                RadioButton複写.Visible = True
                RadioButton選択.Visible = True
                RadioButton三角床.Visible = True
                RadioButton平行複写.Visible = True
                RadioButton数値入力.Visible = True
                RadioButton三角編集.Visible = True
                RadioButton計測.Visible = True
                RadioButton境界線.Visible = True
                RadioButton多角入力.Visible = True
                RadioButton外周点.Visible = True
                RadioButton四角床.Top = 148
                RadioButton三角床.Top = 148
                RadioButton数値入力.Top = 125
                RadioButton数値入力.Left = 27
                RadioButton多角入力.Top = 125
                RadioButton多角入力.Left = 4
                RadioButton三角編集.Top = 33
                RadioButton三角編集.Left = 27
                RadioButton計測.Top = 79
                RadioButton計測.Left = 27
                RadioButton境界線.Top = 102
                RadioButton境界線.Left = 4
                RadioButton外周点.Top = 102
                RadioButton外周点.Left = 27
                ' GroupBox2 is 176 high in this mode (152 for walls, 82 for columns and 梁入力, 61
                ' for room-line erase). The room-name list is placed 3 pixels below the box. For
                ' example, a box at Top 10 puts the list at 10 + 176 + 3 = 189.
                GroupBox2.Height = 176
                List室名一覧.Top = GroupBox2.Top + GroupBox2.Height + 3
                ' The room-name list appears only if 四角床 is the active sub-tool, Saisyo1Chk is
                ' False, and Dir finds 室名一覧.DAT in KihonFolder. Dir returns an empty string when
                ' there is no match.
                If RadioButton四角床.Checked = True Then
                    OpenDataName = Dir(KihonFolder & "\室名一覧.DAT")
                    If Saisyo1Chk = False And OpenDataName <> "" Then

                        List室名一覧.Visible = True
                    End If
                Else
                End If

                ToolTip1.SetToolTip(RadioButton三角編集, "Shiftを押して　　：外周ライン編集" & vbCr & "Shiftを押さないで：三角床・補助線編集" & vbCr & "　　　 右クリック：三角床選択")

                ToolTip1.SetToolTip(RadioButton単線削除, "床・補助線削除")
                ToolTip1.SetToolTip(RadioButton数値入力, "床数値入力")
                ToolTip1.SetToolTip(RadioButton多角入力, "外周ライン")

                ' In WorkStyle 6 the status bar prompt is replaced with the edit instruction for
                ' this mode's element; each case that handles WorkStyle 6 has its own wording.
                If WorkStyle = 6 Then
                    ToolStripStatusLabel1.Text = "　編集床を左クリック"
                End If
                ' The 補助線 tool is usable only while 補助線表示 is checked. 三角編集 stays enabled here
                ' because in floor mode it also edits floors and the outer line.
                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False

                Else
                    RadioButton補助線.Enabled = True
                End If
                RadioButton三角編集.Enabled = True

            ' Wall mode sets WorkSentakuSyile to 1. It is the only mode that enables 外周ライン外削除確認,
            ' and it leaves the display options as they are.
            Case 2  '壁入力
                If RadioButton壁入力.Checked = False Then Return
                WorkSentakuSyile = 1

                ToolStripStatusLabel2.Text = "壁入力"

                RadioButton壁入力.FlatStyle = FlatStyle.Popup
                ToolStripSeparator14.Visible = True
                耐力壁全削除ToolStripMenuItem.Visible = True


                外周ライン外削除確認ToolStripMenuItem.Enabled = True
                RadioButton補助線.Visible = True
                RadioButton単線削除.Visible = True
                RadioButtonエリア削除.Visible = True

                RadioButton移動.Visible = True
                RadioButton複写.Visible = True
                RadioButton選択.Visible = True
                RadioButton壁20.Visible = True
                RadioButton計測.Visible = True
                RadioButton選択2.Visible = True
                RadioButton三角編集.Visible = True
                RadioButton壁20.Enabled = True
                RadioButton壁20.Top = 125
                RadioButton壁20.Left = 27
                RadioButton平行複写.Visible = True
                RadioButton数値入力.Visible = True
                Label壁量Ｘ題.Text = "壁量X："
                Label壁量Ｙ題.Text = "壁量Y："

                RadioButton数値入力.Top = 102
                RadioButton数値入力.Left = 27
                RadioButton計測.Top = 125
                RadioButton計測.Left = 4
                RadioButton選択2.Top = 102
                RadioButton選択2.Left = 4
                RadioButton三角編集.Top = 79
                RadioButton三角編集.Left = 27
                ToolTip1.SetToolTip(RadioButton三角編集, "耐力壁・補助線編集")
                ToolTip1.SetToolTip(RadioButton単線削除, "単線削除")
                ToolTip1.SetToolTip(RadioButton数値入力, "壁数値入力")
                ToolTip1.SetToolTip(RadioButton選択2, "耐力壁複数選択編集")
                ' Here DoEvents runs after the new height is set and before the level frame is
                ' enabled and 選択 is forced on.
                GroupBox2.Height = 152
                System.Windows.Forms.Application.DoEvents()


                Panel上下階枠.Enabled = True
                ' Wall mode always starts with the 選択 sub-tool checked, whatever tool was active
                ' before.
                RadioButton選択.Checked = True

                If WorkStyle = 6 Then
                    ToolStripStatusLabel1.Text = "　編集壁又は補助線を左クリック"
                End If
                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False

                Else
                    RadioButton補助線.Enabled = True
                End If
                RadioButton三角編集.Enabled = True
            ' Column mode sets WorkSentakuSyile to 3 and hides the delta and wall-amount readouts
            ' that the reset had shown.
            Case 3  '柱入力
                If RadioButton柱入力.Checked = False Then Return
                WorkSentakuSyile = 3
                ToolStripStatusLabel2.Text = "柱入力"
                RadioButton柱入力.FlatStyle = FlatStyle.Popup
                ToolStripSeparator14.Visible = True

                単柱全削除ToolStripMenuItem.Visible = True

                外周ライン外削除確認ToolStripMenuItem.Enabled = False
                If 外周ライン外削除確認ToolStripMenuItem.Checked = True Then
                    一般表示ToolStripMenuItem.Checked = True
                    一般バックデータ表示ToolStripMenuItem.Checked = False
                    バックデータ表示ToolStripMenuItem.Checked = False
                    外周ライン外削除確認ToolStripMenuItem.Checked = False

                End If
                LabelＸ座標D題.Visible = False
                LabelＹ座標D題.Visible = False
                Label壁量Ｘ題.Visible = False
                Label壁量Ｙ題.Visible = False
                Label評点X.Visible = False
                Label評点Y.Visible = False
                LabelＸ座標D.Visible = False
                LabelＹ座標D.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ.Visible = False
                Label評点表X.Visible = False
                Label評点表Y.Visible = False

                RadioButton補助線.Visible = True
                RadioButtonエリア削除.Visible = True
                RadioButton選択.Visible = True
                RadioButton単柱.Visible = True
                RadioButton三角編集.Visible = True
                ' 単柱 and 通し柱 are both given left-column cells, but only 単柱 is made visible here.
                ' 通し柱 stays hidden from the reset.
                RadioButton単柱.Top = 33
                RadioButton単柱.Left = 4
                RadioButton通し柱.Top = 56
                RadioButton通し柱.Left = 4
                RadioButton三角編集.Top = 56
                RadioButton三角編集.Left = 27
                GroupBox2.Height = 82
                ' Checking 選択 only when it is not already checked leaves an existing selection
                ' untouched. It still guarantees that a sub-tool is active on entry.
                If RadioButton選択.Checked = True Then
                Else
                    RadioButton選択.Checked = True
                End If

                ToolTip1.SetToolTip(RadioButton三角編集, "補助線編集")
                ToolTip1.SetToolTip(RadioButtonエリア削除, "エリア削除")

                If WorkStyle = 6 Then
                    ToolStripStatusLabel1.Text = "　編集柱を左クリック"
                End If
                ' In this mode 三角編集 only edits auxiliary lines, so it follows the 補助線表示 menu
                ' together with the 補助線 tool.
                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False
                    RadioButton三角編集.Enabled = False

                Else
                    RadioButton補助線.Enabled = True
                    RadioButton三角編集.Enabled = True
                End If

            ' Sets WorkSentakuSyile to 4, and the status bar names the mode 垂れ壁入力. GroupBox2 is
            ' narrowed to 55 here and in case 6; other modes do not set Width, so they keep
            ' whatever width was last applied.
            Case 4     '梁入力
                If RadioButton梁入力.Checked = False Then Return
                WorkSentakuSyile = 4
                ToolStripStatusLabel2.Text = "垂れ壁入力"
                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True
                RadioButton単線削除.Visible = True
                RadioButton三角編集.Visible = True
                RadioButton垂れ壁.Visible = True
                RadioButton垂れ壁.Top = 33
                RadioButton垂れ壁.Left = 27
                RadioButton三角編集.Top = 56
                RadioButton三角編集.Left = 27
                GroupBox2.Width = 55
                GroupBox2.Height = 82
                If RadioButton選択.Checked = True Then
                Else
                    RadioButton選択.Checked = True
                End If
                RadioButton梁入力.FlatStyle = FlatStyle.Popup
                ToolStripSeparator14.Visible = True
                垂壁全削除ToolStripMenuItem.Visible = True


                外周ライン外削除確認ToolStripMenuItem.Enabled = False

                一般表示ToolStripMenuItem.Checked = True
                一般バックデータ表示ToolStripMenuItem.Checked = False
                バックデータ表示ToolStripMenuItem.Checked = False
                外周ライン外削除確認ToolStripMenuItem.Checked = False

                Label壁量Ｘ題.Visible = False
                Label壁量Ｙ題.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ.Visible = False
                Label評点X.Visible = False
                Label評点表X.Visible = False
                Label評点Y.Visible = False
                Label評点表Y.Visible = False
                ToolTip1.SetToolTip(RadioButton三角編集, "補助線編集")
                ToolTip1.SetToolTip(RadioButton単線削除, "垂れ壁削除")

                If WorkStyle = 6 Then
                    ToolStripStatusLabel1.Text = "　編集垂壁・腰壁を左クリック"
                End If
                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False
                    RadioButton三角編集.Enabled = False

                Else
                    RadioButton補助線.Enabled = True
                    RadioButton三角編集.Enabled = True
                End If

            ' Cases 5 and 7 to 12 only receive the common reset and tail, and they leave
            ' WorkSentakuSyile at its previous value.
            Case 5  ' 小屋裏物置
            Case 6  ' 部屋線消去
                ' Room-line erase sets WorkSentakuSyile to 7 and starts with 補助線 checked, so the
                ' first click draws an erase line.
                If RadioButton部屋線消去.Checked = False Then Return
                WorkSentakuSyile = 7
                ToolStripStatusLabel1.Text = "消去する部屋線の始点を左クリック"
                ToolStripStatusLabel2.Text = "部屋線消去"
                ToolTip1.SetToolTip(RadioButton補助線, "部屋消去線")
                ToolTip1.SetToolTip(RadioButtonエリア削除, "部屋消去線削除")
                RadioButton補助線.Visible = True
                RadioButtonエリア削除.Visible = True
                GroupBox2.Width = 55
                GroupBox2.Height = 61
                RadioButton部屋線消去.FlatStyle = FlatStyle.Popup
                If RadioButton補助線.Checked = True Then
                Else
                    RadioButton補助線.Checked = True
                End If
                ToolStripStatusLabel3.Text = "消去線"
                ' Snapshots the current LineCount into WorkLineCount on entry to this mode.
                WorkLineCount = LineCount
                ToolStripSeparator14.Visible = True

                部屋線消去全削除ToolStripMenuItem.Visible = True


                外周ライン外削除確認ToolStripMenuItem.Enabled = False

                一般表示ToolStripMenuItem.Checked = True
                一般バックデータ表示ToolStripMenuItem.Checked = False
                バックデータ表示ToolStripMenuItem.Checked = False
                外周ライン外削除確認ToolStripMenuItem.Checked = False

                Label壁量Ｘ題.Visible = False
                Label壁量Ｙ題.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ.Visible = False
                Label評点X.Visible = False
                Label評点表X.Visible = False
                Label評点Y.Visible = False
                Label評点表Y.Visible = False
                ToolTip1.SetToolTip(RadioButton補助線, "部屋消去線")
                ToolTip1.SetToolTip(RadioButtonエリア削除, "部屋消去線削除")
                ' In this mode the 補助線 tool is always enabled, regardless of the 補助線表示 menu.
                RadioButton補助線.Enabled = True

            Case 7  '   通り芯
            Case 8  '    面積入力
            Case 9  '    バルコニー
            Case 10  '   準耐力壁
            Case 11  '   床剛性
            Case 12  '   耐力壁線表示


        End Select

        ' The tail runs only when no early Return was taken. It re-shows GroupBox2, which was
        ' hidden at the start, and returns keyboard focus to the drawing board.
        GamenSaihyoji()
        GroupBox2.Visible = True

        main_bord.Focus()
        Cursor.Current = Cursors.Default

    End Sub
#End Region

End Class
