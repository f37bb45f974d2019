Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves three buttons, and the sender's Tag picks the action: 0 applies the edit,
    ''' 1 cancels and 2 opens the calculator. Inside the apply branch, WorkSentakuSyile and
    ''' WorkStyle decide which kind of element is edited.
    ''' </summary>
    Private Sub Button属性設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設定.Click, Button終了.Click, Button計算.Click
        ' ibairitu scales every preview point built below. CC is the row index for the CadData
        ' loops, which run from 1 to LineCount.
        Dim ibairitu As Single = 0
        Dim CC As Integer

        ' Maps display zoom levels 1 to 5 to 1.0, 1.25, 1.5, 1.75 and 2.0. Any other level leaves
        ' ibairitu at 0, and every preview point then collapses to 0. Example: level 3 with
        ' scaleFactor 100 puts x = 2 at Int(2 * 100 * 1.5) = 300.
        If HyojiKakudairitu = 1 Then
            ibairitu = 1
        ElseIf HyojiKakudairitu = 2 Then
            ibairitu = 1.25
        ElseIf HyojiKakudairitu = 3 Then
            ibairitu = 1.5
        ElseIf HyojiKakudairitu = 4 Then
            ibairitu = 1.75
        ElseIf HyojiKakudairitu = 5 Then
            ibairitu = 2.0
        End If

        Dim WCircleColor As Color
        ' The spec-load check is switched off on every press, so spec loading has to be chosen
        ' again each time.
        Check仕様読込.Checked = False
        Check仕様読込.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' SiyoYomikomiChk is cleared together with the check box, so the flag and the box agree
        ' after every button press, whichever button it was. The tooltip is set back to its prompt
        ' text at the same time.
        SiyoYomikomiChk = False
        ToolTip1.SetToolTip(Check仕様読込, "選択すると仕様読込ができます")

        '編集対象選択*************************************************************************************
        Select Case sender.tag
            ' The apply branch tests WorkSentakuSyile first, and WorkStyle and WWorkLine narrow it
            ' further. The tests run in order, so selection mode 1 with WorkStyle 112 always takes
            ' the bulk edit, even when WWorkLine is set.
            Case 0
                '通り芯修正--------------------------------------------------
                If WorkSentakuSyile = 1 And WorkStyle = 112 Then
                    ' Every row from 1 to LineCount is visited. Only rows with type 4 in column 0
                    ' and 5 in column 7 are rewritten, and all of them get the same values from
                    ' the form.
                    For CC = 1 To LineCount
                        If CadData(CC, 7) = 5 And CadData(CC, 0) = 4 Then
                            ' Each matched row takes the current KabeIro in column 9, so after the
                            ' loop every matched row holds the same value there.
                            CadData(CC, 9) = KabeIro
                            ' An empty combo stores -1 in the spec column as "no spec" and clears
                            ' the matching strength column.
                            If Combo耐震Ｃｏｎ1.Text = "" Then
                                CadData(CC, 27) = -1
                                CadData(CC, 13) = 0
                            Else
                                ' Stores the code in front of the first space of the combo text,
                                ' so "60 ..." stores "60". Only code 60 keeps the typed strength
                                ' in column 13. Any other code writes 0 there, so a typed value is
                                ' dropped when the spec changes.
                                CadData(CC, 27) = Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ1.Text, InStr(Combo耐震Ｃｏｎ1.Text, " ") - 1)
                                If Val(CadData(CC, 27)) = 60 Then
                                    ' Val reads only the leading number of the strength text. So
                                    ' "2.5kN" stores 2.5, and an empty or non-numeric box stores
                                    ' 0.
                                    CadData(CC, 13) = Val(Text耐力1.Text)
                                Else
                                    CadData(CC, 13) = 0
                                End If
                            End If

                            ' The second spec combo is split the same way into columns 28 and 14.
                            ' Its text needs a space as well. Without one, InStr returns 0, and
                            ' Left is then asked for -1 characters, which raises an
                            ' ArgumentException.
                            If Combo耐震Ｃｏｎ2.Text = "" Then
                                CadData(CC, 28) = -1
                                CadData(CC, 14) = 0
                            Else
                                CadData(CC, 28) = Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ2.Text, InStr(Combo耐震Ｃｏｎ2.Text, " ") - 1)
                                If Val(CadData(CC, 28)) = 60 Then
                                    CadData(CC, 14) = Val(Text耐力2.Text)
                                Else
                                    CadData(CC, 14) = 0
                                End If
                            End If

                            ' The third combo follows the same rule. The three spec and strength
                            ' pairs are therefore columns 27/13, 28/14 and 29/15.
                            If Combo耐震Ｃｏｎ3.Text = "" Then
                                CadData(CC, 29) = -1
                                CadData(CC, 15) = 0
                            Else
                                CadData(CC, 29) = Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ3.Text, InStr(Combo耐震Ｃｏｎ3.Text, " ") - 1)
                                If Val(CadData(CC, 29)) = 60 Then
                                    CadData(CC, 15) = Val(Text耐力3.Text)
                                Else
                                    CadData(CC, 15) = 0
                                End If
                            End If

                            ' Column 26 holds 100 when reinforcement is selected and 0 otherwise.
                            If Radio補強.Checked = True Then
                                CadData(CC, 26) = 100
                            Else
                                CadData(CC, 26) = 0
                            End If

                            ' Column 16 holds a joint grade from 0 to 4, where 0 means the
                            ' overview spec. Text that matches none of the listed strings exactly,
                            ' full-width space included, also gives 0.
                            If Combo耐震Ｃｏｎ4.Text = "概要の接合部仕様" Then
                                CadData(CC, 16) = 0
                            ElseIf Combo耐震Ｃｏｎ4.Text = "接合部　Ⅰ" Then
                                CadData(CC, 16) = 1
                            ElseIf Combo耐震Ｃｏｎ4.Text = "接合部　Ⅱ" Then
                                CadData(CC, 16) = 2
                            ElseIf Combo耐震Ｃｏｎ4.Text = "接合部　Ⅲ" Then
                                CadData(CC, 16) = 3
                            ElseIf Combo耐震Ｃｏｎ4.Text = "接合部　Ⅳ" Then
                                CadData(CC, 16) = 4
                            Else
                                CadData(CC, 16) = 0
                            End If

                            ' Column 23 holds a foundation grade from 0 to 3, with the same
                            ' fallback to 0 as the joint grade.
                            If Combo耐震Ｃｏｎ5.Text = "概要の基礎仕様" Then
                                CadData(CC, 23) = 0
                            ElseIf Combo耐震Ｃｏｎ5.Text = "基礎　Ⅰ" Then
                                CadData(CC, 23) = 1
                            ElseIf Combo耐震Ｃｏｎ5.Text = "基礎　Ⅱ" Then
                                CadData(CC, 23) = 2
                            ElseIf Combo耐震Ｃｏｎ5.Text = "基礎　Ⅲ" Then
                                CadData(CC, 23) = 3
                            Else
                                CadData(CC, 23) = 0
                            End If
                        End If

                    Next

                    ' The outer condition already requires WorkStyle 112, so this test is always
                    ' true here and the dialog always closes after a bulk edit.
                    If WorkStyle = 112 Then
                        Me.Close()
                    End If
                ElseIf WWorkLine <> 0 And WorkSentakuSyile = 1 And WorkStyle <> 35 Then
                    ' Single-line edit. The length check follows the stored direction code in
                    ' column 12: 1 checks X and 2 checks Y. Codes 3 and 4 skip the check and go
                    ' straight to ZahyoHenko.
                    If CadData(WWorkLine, 12) = 1 Then
                        ' Length plus increment must stay above 0. Example: 3.64 with an increment
                        ' of -3.64 gives 0 and is refused before any coordinates change.
                        If Val(Me.TextＸ方向長.Text) + Val(Me.TextＸ方向増減.Text) <= 0 Then
                            MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            ' Leaving here leaves CadData and WWork untouched and keeps the dialog
                            ' open, so the values can be corrected and applied again.
                            Exit Sub
                        End If
                    ElseIf CadData(WWorkLine, 12) = 2 Then
                        ' Direction 2 checks the Y boxes instead. Example: a length of 2.73 with
                        ' an increment of -1 gives 1.73 and passes.
                        If Val(Me.TextＹ方向長.Text) + Val(Me.TextＹ方向増減.Text) <= 0 Then
                            MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If

                    ' WWork is read as x1, x2, y1, y2, while CadData keeps a line as x1, y1, x2,
                    ' y2 in columns 1 to 4. That is why the indexes here and in the other branches
                    ' cross over: WWork(1) goes to column 3 and WWork(2) to column 2.
                    ZahyoHenko()

                    ' Only type 4 lines take the attributes from the form. They use the same
                    ' column layout as the bulk loop: 9, 13 to 16, 23 and 26 to 29.
                    If CadData(WWorkLine, 0) = 4 Then
                        CadData(WWorkLine, 1) = WWork(0)
                        CadData(WWorkLine, 2) = WWork(2)
                        CadData(WWorkLine, 3) = WWork(1)
                        CadData(WWorkLine, 4) = WWork(3)
                        ' Direction code is recomputed after the edit: 1 when both Y values match,
                        ' 2 when both X values match, otherwise 3 when the X span is at least the
                        ' Y span and 4 when it is not. Example: (0,0) to (4,3) gives 3.
                        If WWork(2) = WWork(3) Then
                            CadData(WWorkLine, 12) = 1
                        ElseIf WWork(0) = WWork(1) Then
                            CadData(WWorkLine, 12) = 2
                        Else
                            ' A 45-degree line such as (0,0) to (3,3) has equal spans and gets 3,
                            ' because the test is >=. Only a strictly larger Y span gives 4.
                            If Math.Abs(WWork(0) - WWork(1)) >= Math.Abs(WWork(2) - WWork(3)) Then
                                CadData(WWorkLine, 12) = 3
                            Else
                                CadData(WWorkLine, 12) = 4
                            End If
                        End If

                        ' The single-line path also refreshes column 9, so an edited type 4 line
                        ' takes the KabeIro value current at the time of the press.
                        CadData(WWorkLine, 9) = KabeIro

                        ' These blocks apply the same spec, strength, reinforcement, joint and
                        ' foundation rules as the bulk loop, but only to row WWorkLine. The two
                        ' copies have to be kept in step when a rule changes.
                        If Combo耐震Ｃｏｎ1.Text = "" Then
                            CadData(WWorkLine, 27) = -1
                            CadData(WWorkLine, 13) = 0
                        Else
                            CadData(WWorkLine, 27) = Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ1.Text, InStr(Combo耐震Ｃｏｎ1.Text, " ") - 1)
                            If Val(CadData(WWorkLine, 27)) = 60 Then
                                CadData(WWorkLine, 13) = Val(Text耐力1.Text)
                            Else
                                CadData(WWorkLine, 13) = 0
                            End If
                        End If

                        If Combo耐震Ｃｏｎ2.Text = "" Then
                            CadData(WWorkLine, 28) = -1
                            CadData(WWorkLine, 14) = 0
                        Else
                            CadData(WWorkLine, 28) = Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ2.Text, InStr(Combo耐震Ｃｏｎ2.Text, " ") - 1)
                            If Val(CadData(WWorkLine, 28)) = 60 Then
                                CadData(WWorkLine, 14) = Val(Text耐力2.Text)
                            Else
                                CadData(WWorkLine, 14) = 0
                            End If
                        End If

                        If Combo耐震Ｃｏｎ3.Text = "" Then
                            CadData(WWorkLine, 29) = -1
                            CadData(WWorkLine, 15) = 0
                        Else
                            CadData(WWorkLine, 29) = Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ3.Text, InStr(Combo耐震Ｃｏｎ3.Text, " ") - 1)
                            If Val(CadData(WWorkLine, 29)) = 60 Then
                                CadData(WWorkLine, 15) = Val(Text耐力3.Text)
                            Else
                                CadData(WWorkLine, 15) = 0
                            End If
                        End If

                        If Radio補強.Checked = True Then
                            CadData(WWorkLine, 26) = 100
                        Else
                            CadData(WWorkLine, 26) = 0
                        End If

                        If Combo耐震Ｃｏｎ4.Text = "概要の接合部仕様" Then
                            CadData(WWorkLine, 16) = 0
                        ElseIf Combo耐震Ｃｏｎ4.Text = "接合部　Ⅰ" Then
                            CadData(WWorkLine, 16) = 1
                        ElseIf Combo耐震Ｃｏｎ4.Text = "接合部　Ⅱ" Then
                            CadData(WWorkLine, 16) = 2
                        ElseIf Combo耐震Ｃｏｎ4.Text = "接合部　Ⅲ" Then
                            CadData(WWorkLine, 16) = 3
                        ElseIf Combo耐震Ｃｏｎ4.Text = "接合部　Ⅳ" Then
                            CadData(WWorkLine, 16) = 4
                        Else
                            CadData(WWorkLine, 16) = 0
                        End If

                        If Combo耐震Ｃｏｎ5.Text = "概要の基礎仕様" Then
                            CadData(WWorkLine, 23) = 0
                        ElseIf Combo耐震Ｃｏｎ5.Text = "基礎　Ⅰ" Then
                            CadData(WWorkLine, 23) = 1
                        ElseIf Combo耐震Ｃｏｎ5.Text = "基礎　Ⅱ" Then
                            CadData(WWorkLine, 23) = 2
                        ElseIf Combo耐震Ｃｏｎ5.Text = "基礎　Ⅲ" Then
                            CadData(WWorkLine, 23) = 3
                        Else
                            CadData(WWorkLine, 23) = 0
                        End If
                    Else


                        ' Lines that are not type 4 only get the new coordinates; their attributes
                        ' stay as they were.
                        CadData(WWorkLine, 1) = WWork(0)
                        CadData(WWorkLine, 2) = WWork(2)
                        CadData(WWorkLine, 3) = WWork(1)
                        CadData(WWorkLine, 4) = WWork(3)
                    End If

                    ' The dialog stays open on this path. WWxx and WWyy keep the edited extent,
                    ' and the size groups are shown.
                    ZokuHenkoChk = True
                    ' WWxx1 and WWxx2 take the two X values, and WWyy1 and WWyy2 the two Y values.
                    ' They follow WWork's x1, x2, y1, y2 order, not the crossed CadData layout
                    ' just written.
                    WWxx1 = WWork(0)
                    WWxx2 = WWork(1)
                    WWyy1 = WWork(2)
                    WWyy2 = WWork(3)
                    ' Both groups are made visible on this path, so the size and reference inputs
                    ' stay on screen for a further edit in the same dialog.
                    Me.Group大きさ.Visible = True
                    Me.Group基準座標.Visible = True

                ElseIf WorkSentakuSyile = 1 And WorkStyle = 35 Then
                    '壁------------------------------------------------
                    If SutiNyurokuData(0) = 0 Then
                        If Val(Me.TextＸ方向長.Text) + Val(Me.TextＸ方向増減.Text) <= 0 Then
                            MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    ElseIf SutiNyurokuData(0) = 1 Then
                        If Val(Me.TextＹ方向長.Text) + Val(Me.TextＹ方向増減.Text) <= 0 Then
                            MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If


                    ' The increments are stored before ZahyoHenko is called. Cancel resets both to
                    ' 0.
                    SutiNyurokuData(21) = Val(Me.TextＸ方向増減.Text)
                    SutiNyurokuData(22) = Val(Me.TextＹ方向増減.Text)

                    ZahyoHenko()

                    ' Slots 3 and 4 take the typed X and Y lengths without the increments. They
                    ' are read from the boxes as they stand after ZahyoHenko has run.
                    SutiNyurokuData(3) = Val(Me.TextＸ方向長.Text)
                    SutiNyurokuData(4) = Val(Me.TextＹ方向長.Text)

                    ' A wall whose two ends share the chosen axis is refused here, after the
                    ' coordinates have been computed. The dialog stays open so it can be
                    ' corrected.
                    If (Me.RadioButtonＸ方向.Checked = True And WWork(0) = WWork(1)) Or (Me.RadioButtonＹ方向.Checked = True And WWork(2) = WWork(3)) Then
                        MessageBox.Show("壁の長さが　０　なので、入力できません。" & Chr(13) & Chr(13) & "確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    ' With rotation on, the preview ends come from row 0 of KaitenKeisan, filled
                    ' after 回転値算定, rather than from WWork.
                    If Check回転.Checked = True Then
                        ' SutiNyurokuData(20) records the rotation choice for later use: 1 with
                        ' rotation and 0 without. It is set before 回転値算定 runs.
                        SutiNyurokuData(20) = 1
                        回転値算定()
                        WWxx1 = KaitenKeisan(0, 0)
                        WWyy1 = KaitenKeisan(0, 1)
                        ' Row 0 of KaitenKeisan is read as x1, y1, x2, y2 in columns 0 to 3, which
                        ' is the CadData order and not WWork's.
                        WWxx2 = KaitenKeisan(0, 2)
                        WWyy2 = KaitenKeisan(0, 3)
                    Else
                        SutiNyurokuData(20) = 0
                        WWxx1 = WWork(0)
                        WWxx2 = WWork(1)
                        WWyy1 = WWork(2)
                        WWyy2 = WWork(3)
                    End If

                    ' Wall colour is offset by range. Example: numbers below 10 become 10 to 19,
                    ' so 3 gives 13, and 12 gives 52.
                    If SentakukabeBango < 10 Then
                        KabeColor = SentakukabeBango + 10
                    Else
                        KabeColor = SentakukabeBango + 40
                    End If

                    ' The wall preview is a two-point line. Each coordinate is multiplied by
                    ' scaleFactor and ibairitu and then cut with Int. Y is negated because screen
                    ' Y grows downward. Example: y = 2.5 with scaleFactor 100 and ibairitu 1 gives
                    ' -250.
                    SutiNyurokuDataCount = 2
                    ptSakuzu(0).X = Int(WWxx1 * scaleFactor * ibairitu)
                    ptSakuzu(0).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                    ptSakuzu(1).X = Int(WWxx2 * scaleFactor * ibairitu)
                    ptSakuzu(1).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                    ' Once both ptSakuzu points are filled, drawFlag is raised and ptEnd is set to
                    ' -500000 on both axes.
                    drawFlag = True
                    ptEnd.X = -500000
                    ptEnd.Y = -500000

                    ' SyuryoChk False marks a close that applied the edit; Cancel sets it True.
                    SyuryoChk = False
                    Me.Close()
                ElseIf WorkSentakuSyile = 0 Then


                    ' Rejected room names: with Kaidate 0, "Bal", "OH" and "吹抜"; on the top floor
                    ' (Kaisu 2 with Kaidate 1, Kaisu 3 with Kaidate 2), "Bal" and "OH"; on floor 1
                    ' of Kaidate 1 or 2, "吹抜". The middle floor of Kaidate 2 accepts every name.
                    Situmei = Me.Combo部屋名.Text

                    ' Each rejected name returns before any coordinates or attributes change.
                    ' Kaidate values other than 0, 1 and 2 skip every name check.
                    If Kaidate = 0 Then
                        If Situmei = "Bal" Or Situmei = "OH" Or Situmei = "吹抜" Then
                            MessageBox.Show("平家建の場合、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    ElseIf Kaidate = 1 Then
                        ' With Kaidate 1, a Kaisu other than 1 or 2 passes every name.
                        If Kaisu = 2 Then
                            If Situmei = "Bal" Or Situmei = "OH" Then
                                MessageBox.Show("２階建の２階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        ElseIf Kaisu = 1 Then
                            If Situmei = "吹抜" Then
                                MessageBox.Show("２階建の１階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        End If

                    ElseIf Kaidate = 2 Then
                        If Kaisu = 3 Then
                            If Situmei = "Bal" Or Situmei = "OH" Then
                                MessageBox.Show("３階建の３階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        ElseIf Kaisu = 1 Then
                            If Situmei = "吹抜" Then
                                MessageBox.Show("３階建の１階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        End If

                    End If
                    ' Type 1 entries only get new coordinates. The method returns without a size
                    ' check, redraw or close.
                    If CadData(WWorkLine, 0) = 1 Then

                        ' ZahyoHenko fills WWork here too. The same crossover writes it into
                        ' CadData's x1, y1, x2, y2 layout.
                        ZahyoHenko()
                        CadData(WWorkLine, 1) = WWork(0)
                        CadData(WWorkLine, 2) = WWork(2)
                        CadData(WWorkLine, 3) = WWork(1)
                        CadData(WWorkLine, 4) = WWork(3)

                        WWxx1 = WWork(0)
                        WWxx2 = WWork(1)
                        WWyy1 = WWork(2)
                        WWyy2 = WWork(3)
                        ' This Exit Sub also skips the floor attributes, the redraw and the
                        ' preview further down, and it leaves the dialog open.
                        Exit Sub
                    ElseIf SentakuKaku3Count <> 0 Or (SentakuKaku4Count <> 0 And KaitenChk = True) Then
                    Else
                        ' Both sizes must stay above 0. Example: width 0.91 with an increment of
                        ' -1.0 is refused.
                        If Val(Me.TextＸ方向長.Text) + Val(Me.TextＸ方向増減.Text) <= 0 Or Val(Me.TextＹ方向長.Text) + Val(Me.TextＹ方向増減.Text) <= 0 Then
                            MessageBox.Show("大きさが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If

                        ' Only WorkStyle 35 stores the increments in SutiNyurokuData(21) and (22)
                        ' before ZahyoHenko, as the wall path does. Other styles leave those slots
                        ' as they were.
                        If WorkStyle = 35 Then '壁

                            SutiNyurokuData(21) = Val(Me.TextＸ方向増減.Text)
                            SutiNyurokuData(22) = Val(Me.TextＹ方向増減.Text)

                        End If
                        ' ZahyoHenko runs only after the size check passes. For a triangle
                        ' selection, or a rotated quad selection, the empty branch above skips
                        ' both, and WWork keeps its earlier contents.
                        ZahyoHenko()

                    End If

                    ' Floors only. YukaZokuSei takes 0, 1 or 2 from the three radios and keeps its
                    ' previous value when none is checked.
                    If WorkStyle <> 35 Then
                        If Radio面積重心考慮有.Checked = True Then
                            YukaZokuSei = 0
                        End If

                        If Radio面積考慮有重心考慮無.Checked = True Then
                            YukaZokuSei = 1
                        End If

                        If Radio面積重心考慮無.Checked = True Then
                            YukaZokuSei = 2
                        End If

                        '属性処理地割り選択 *****************************************************

                        Dim progressCount As Integer = 0

                        ' For an unrotated rectangle, every line with this selection number in
                        ' column 9, type 2, the current floor and column 11 = 0 is rewritten.
                        ' Which edge a line gets depends only on the order it is met in CadData:
                        ' the first takes the edge at x1, the second the edge at x2, the third the
                        ' edge at y1 and the fourth the edge at y2. A fifth or later match keeps
                        ' its old coordinates but still gets the name and attributes.
                        If SentakuKaku4Count > 0 And SentakuKaku3Count = 0 And KaitenChk = False Then

                            ' Column 9 is compared with SentakuKaku4Count, so only lines grouped
                            ' under that selection number, on floor Kaisu, are touched.
                            For CC = 1 To LineCount
                                If CadData(CC, 9) = SentakuKaku4Count And CadData(CC, 0) = 2 And _
                                   CadData(CC, 8) = Kaisu And CadData(CC, 11) = 0 Then

                                    progressCount += 1

                                    ' Example: for a rectangle with x from 0 to 3.64 and y from 0
                                    ' to 2.73, the first match becomes (0,0)-(0,2.73), the second
                                    ' (3.64,0)-(3.64,2.73), the third (0,0)-(3.64,0) and the
                                    ' fourth (0,2.73)-(3.64,2.73).
                                    Select Case progressCount - 1


                                        Case 0

                                            ' Case 0 is a vertical segment at x1 running from y1
                                            ' to y2.
                                            WWxx1 = WWork(0)
                                            WWxx2 = WWork(0)
                                            WWyy1 = WWork(2)
                                            WWyy2 = WWork(3)
                                        ' Case 1 is the vertical segment at x2.
                                        Case 1
                                            WWxx1 = WWork(1)
                                            WWxx2 = WWork(1)
                                            WWyy1 = WWork(2)
                                            WWyy2 = WWork(3)
                                        ' Case 2 is a horizontal segment at y1 running from x1 to
                                        ' x2.
                                        Case 2
                                            WWxx1 = WWork(0)
                                            WWxx2 = WWork(1)
                                            WWyy1 = WWork(2)
                                            WWyy2 = WWork(2)
                                        ' Case 3 is the horizontal segment at y2.
                                        Case 3
                                            WWxx1 = WWork(0)
                                            WWxx2 = WWork(1)
                                            WWyy1 = WWork(3)
                                            WWyy2 = WWork(3)
                                    End Select


                                    ' The chosen edge is written into columns 1 to 4 in the same
                                    ' x1, y1, x2, y2 layout as other lines.
                                    CadData(CC, 1) = WWxx1
                                    CadData(CC, 2) = WWyy1
                                    CadData(CC, 3) = WWxx2
                                    CadData(CC, 4) = WWyy2
                                    ' Column 5 takes the room name text exactly as it stands in
                                    ' the combo.
                                    CadData(CC, 5) = Me.Combo部屋名.Text
                                    ' Column 14 holds 1 to hide the room name. SitumeiHyoji ends
                                    ' up holding the setting of the last matched line.
                                    If Me.Check部屋名非表示.Checked = True Then
                                        CadData(CC, 14) = 1
                                        SitumeiHyoji = 1
                                    Else
                                        CadData(CC, 14) = 0
                                        SitumeiHyoji = 0
                                    End If
                                    ' Column 15 takes YukaZokuSei as set just above from the three
                                    ' radios.
                                    CadData(CC, 15) = YukaZokuSei
                                End If
                            Next

                            ' After the edges are moved, WWxx and WWyy go back to the whole
                            ' rectangle.
                            WWxx1 = WWork(0)
                            WWxx2 = WWork(1)
                            WWyy1 = WWork(2)
                            WWyy2 = WWork(3)

                        ElseIf SentakuKaku4Count > 0 And SentakuKaku3Count = 0 And KaitenChk = True Then
                            ' For a rotated quad, only lines with a nonzero column 11 are matched.
                            ' Only the name, the hide flag and YukaZokuSei are written, and the
                            ' coordinates stay as they are.
                            For CC = 1 To LineCount
                                If CadData(CC, 9) = SentakuKaku4Count And CadData(CC, 0) = 2 And _
                                   CadData(CC, 8) = Kaisu And CadData(CC, 11) <> 0 Then
                                    CadData(CC, 5) = Me.Combo部屋名.Text
                                    If Me.Check部屋名非表示.Checked = True Then
                                        CadData(CC, 14) = 1
                                        SitumeiHyoji = 1
                                    Else
                                        CadData(CC, 14) = 0
                                        SitumeiHyoji = 0
                                    End If
                                    CadData(CC, 15) = YukaZokuSei
                                End If
                            Next
                        ElseIf SentakuKaku4Count = 0 And SentakuKaku3Count > 0 Then
                            ' Triangle selections match type 5 lines by SentakuKaku3Count in
                            ' column 9 on floor Kaisu, with no column 11 test. Again only the name
                            ' and the attributes change.
                            For CC = 1 To LineCount
                                If CadData(CC, 9) = SentakuKaku3Count And CadData(CC, 0) = 5 And _
                                   CadData(CC, 8) = Kaisu Then
                                    CadData(CC, 5) = Me.Combo部屋名.Text
                                    If Me.Check部屋名非表示.Checked = True Then
                                        CadData(CC, 14) = 1
                                        SitumeiHyoji = 1
                                    Else
                                        CadData(CC, 14) = 0
                                        SitumeiHyoji = 0
                                    End If
                                    CadData(CC, 15) = YukaZokuSei
                                End If
                            Next
                        End If

                        ' If SentakuKaku4Count and SentakuKaku3Count are both nonzero, or both
                        ' zero, none of the three loops runs. Only Situmei and the redraw follow.
                        Situmei = Me.Combo部屋名.Text


                        ' This path redraws the screen but leaves the dialog open.
                        maincad.GamenSaihyoji()

                    ElseIf WWork(0) = WWork(1) Or WWork(2) = WWork(3) Then
                        ' This zero-size check and the preview below are reached only when
                        ' WorkStyle is 35, because every other style took the attribute branch
                        ' above. Example: x1 = x2 = 1.82 is refused.
                        MessageBox.Show("床の大きさが　０　なので、入力できません。" & Chr(13) & Chr(13) & "確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    Else
                        ' Rotation values are computed before SutiNyurokuData(20) records whether
                        ' rotation is on.
                        If Check回転.Checked = True Then
                            回転値算定()
                        End If

                        If Check回転.Checked = True Then
                            SutiNyurokuData(20) = 1
                        Else
                            SutiNyurokuData(20) = 0
                        End If

                        ' SutiNyurokuData(16) picks the floor shape: 0 is a four-corner quad and 1
                        ' to 4 are triangles. When SutiNyurokuZahyo is used, 1 leaves out corner
                        ' 2, 2 leaves out corner 1, 3 leaves out corner 3 and 4 leaves out corner
                        ' 0. If no radio is checked, the previous value stays.
                        If RadioButton9.Checked = True Then
                            SutiNyurokuData(16) = 0
                        End If

                        If RadioButton10.Checked = True Then
                            SutiNyurokuData(16) = 1
                        End If

                        If RadioButton11.Checked = True Then
                            SutiNyurokuData(16) = 2
                        End If

                        If RadioButton12.Checked = True Then
                            SutiNyurokuData(16) = 3
                        End If

                        If RadioButton13.Checked = True Then
                            SutiNyurokuData(16) = 4
                        End If

                        ' SutiNyurokuData(7) and (8) keep the typed sizes without increments, and
                        ' (9) keeps the room name. All three are read before the preview is built.
                        SutiNyurokuData(7) = Val(Me.TextＸ方向長.Text)
                        SutiNyurokuData(8) = Val(Me.TextＹ方向長.Text)
                        SutiNyurokuData(9) = Combo部屋名.Text

                        WWxx1 = WWork(0)
                        WWxx2 = WWork(1)
                        WWyy1 = WWork(2)
                        WWyy2 = WWork(3)

                        Situmei = Me.Combo部屋名.Text

                        ' On this path the hide setting goes to SitumeiHyoji1, not SitumeiHyoji as
                        ' in the attribute branch.
                        If Me.Check部屋名非表示.Checked = True Then
                            SitumeiHyoji1 = 1
                        Else
                            SitumeiHyoji1 = 0
                        End If

                        ' A nonzero SutiNyurokuData(17) makes the preview use the stored
                        ' SutiNyurokuZahyo corners instead of the edited box.
                        If SutiNyurokuData(17) <> 0 Then

                            If SutiNyurokuData(16) = 0 Then
                                ' Each stored corner is scaled as in the wall preview. Example:
                                ' with scaleFactor 100 and ibairitu 1.5, a corner at (1, 2)
                                ' becomes (150, -300).
                                SutiNyurokuDataCount = 4
                                ptSakuzu(0).X = Int(SutiNyurokuZahyo(0, 0) * scaleFactor * ibairitu)
                                ptSakuzu(0).Y = -Int(SutiNyurokuZahyo(0, 1) * scaleFactor * ibairitu)
                                ptSakuzu(1).X = Int(SutiNyurokuZahyo(1, 0) * scaleFactor * ibairitu)
                                ptSakuzu(1).Y = -Int(SutiNyurokuZahyo(1, 1) * scaleFactor * ibairitu)
                                ptSakuzu(2).X = Int(SutiNyurokuZahyo(2, 0) * scaleFactor * ibairitu)
                                ptSakuzu(2).Y = -Int(SutiNyurokuZahyo(2, 1) * scaleFactor * ibairitu)
                                ptSakuzu(3).X = Int(SutiNyurokuZahyo(3, 0) * scaleFactor * ibairitu)
                                ptSakuzu(3).Y = -Int(SutiNyurokuZahyo(3, 1) * scaleFactor * ibairitu)
                            ElseIf SutiNyurokuData(16) = 1 Then
                                SutiNyurokuDataCount = 3
                                ptSakuzu(0).X = Int(SutiNyurokuZahyo(0, 0) * scaleFactor * ibairitu)
                                ptSakuzu(0).Y = -Int(SutiNyurokuZahyo(0, 1) * scaleFactor * ibairitu)
                                ptSakuzu(1).X = Int(SutiNyurokuZahyo(1, 0) * scaleFactor * ibairitu)
                                ptSakuzu(1).Y = -Int(SutiNyurokuZahyo(1, 1) * scaleFactor * ibairitu)
                                ptSakuzu(2).X = Int(SutiNyurokuZahyo(3, 0) * scaleFactor * ibairitu)
                                ptSakuzu(2).Y = -Int(SutiNyurokuZahyo(3, 1) * scaleFactor * ibairitu)
                            ElseIf SutiNyurokuData(16) = 2 Then
                                SutiNyurokuDataCount = 3
                                ptSakuzu(0).X = Int(SutiNyurokuZahyo(0, 0) * scaleFactor * ibairitu)
                                ptSakuzu(0).Y = -Int(SutiNyurokuZahyo(0, 1) * scaleFactor * ibairitu)
                                ptSakuzu(1).X = Int(SutiNyurokuZahyo(2, 0) * scaleFactor * ibairitu)
                                ptSakuzu(1).Y = -Int(SutiNyurokuZahyo(2, 1) * scaleFactor * ibairitu)
                                ptSakuzu(2).X = Int(SutiNyurokuZahyo(3, 0) * scaleFactor * ibairitu)
                                ptSakuzu(2).Y = -Int(SutiNyurokuZahyo(3, 1) * scaleFactor * ibairitu)
                            ElseIf SutiNyurokuData(16) = 3 Then
                                SutiNyurokuDataCount = 3
                                ptSakuzu(0).X = Int(SutiNyurokuZahyo(0, 0) * scaleFactor * ibairitu)
                                ptSakuzu(0).Y = -Int(SutiNyurokuZahyo(0, 1) * scaleFactor * ibairitu)
                                ptSakuzu(1).X = Int(SutiNyurokuZahyo(1, 0) * scaleFactor * ibairitu)
                                ptSakuzu(1).Y = -Int(SutiNyurokuZahyo(1, 1) * scaleFactor * ibairitu)
                                ptSakuzu(2).X = Int(SutiNyurokuZahyo(2, 0) * scaleFactor * ibairitu)
                                ptSakuzu(2).Y = -Int(SutiNyurokuZahyo(2, 1) * scaleFactor * ibairitu)
                            ElseIf SutiNyurokuData(16) = 4 Then
                                SutiNyurokuDataCount = 3
                                ptSakuzu(0).X = Int(SutiNyurokuZahyo(1, 0) * scaleFactor * ibairitu)
                                ptSakuzu(0).Y = -Int(SutiNyurokuZahyo(1, 1) * scaleFactor * ibairitu)
                                ptSakuzu(1).X = Int(SutiNyurokuZahyo(2, 0) * scaleFactor * ibairitu)
                                ptSakuzu(1).Y = -Int(SutiNyurokuZahyo(2, 1) * scaleFactor * ibairitu)
                                ptSakuzu(2).X = Int(SutiNyurokuZahyo(3, 0) * scaleFactor * ibairitu)
                                ptSakuzu(2).Y = -Int(SutiNyurokuZahyo(3, 1) * scaleFactor * ibairitu)
                            End If
                        Else
                            ' Corners come from WWxx and WWyy, chosen by the reference row radio
                            ' (U, M or D row). If none of the nine reference radios is checked, no
                            ' points are set and SutiNyurokuDataCount keeps its previous value.
                            If SutiNyurokuData(16) = 0 Then
                                ' For a quad, only the row of the reference radio is tested. L, C
                                ' and R in the same row give the same corners. In the U row,
                                ' corners 1 and 2 use a Y that is not negated: Int((WWyy2 - 2 ×
                                ' reference Y) × scale).
                                If Radio基準ＬＵ.Checked = True Or Radio基準ＣＵ.Checked = True Or Radio基準ＲＵ.Checked = True Then
                                    SutiNyurokuDataCount = 4
                                    ptSakuzu(0).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(0).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ' Example: WWyy2 = 3, reference Y 1, scaleFactor 100 and
                                    ' ibairitu 1 give Int(100) = 100 here. The M row would give
                                    ' -300 for the same corner.
                                    ptSakuzu(1).Y = Int((WWyy2 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = Int((WWyy2 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                    ptSakuzu(3).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(3).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                ElseIf Radio基準ＬＭ.Checked = True Or Radio基準ＣＭ.Checked = True Or Radio基準ＲＭ.Checked = True Then
                                    SutiNyurokuDataCount = 4
                                    ptSakuzu(0).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(0).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(1).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                                    ptSakuzu(3).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(3).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                ElseIf Radio基準ＬＤ.Checked = True Or Radio基準ＣＤ.Checked = True Or Radio基準ＲＤ.Checked = True Then
                                    SutiNyurokuDataCount = 4
                                    ptSakuzu(0).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ' Int rounds toward minus infinity, so the non-negated form
                                    ' and the negated form can differ by 1 for fractional
                                    ' products. Example: Int(-2.5) is -3, but -Int(2.5) is -2.
                                    ptSakuzu(0).Y = Int((WWyy1 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(1).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                                    ptSakuzu(3).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(3).Y = Int((WWyy1 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                End If
                            ElseIf SutiNyurokuData(16) = 1 Then
                                ' Shape 1 keeps corners (x1, y2), (x2, y2) and (x1, y1). The row
                                ' radio decides which of them take the reference-based Y: the y2
                                ' corners for U, none for M and the y1 corner for D.
                                If Radio基準ＬＵ.Checked = True Or Radio基準ＣＵ.Checked = True Or Radio基準ＲＵ.Checked = True Then
                                    SutiNyurokuDataCount = 3
                                    ptSakuzu(0).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(0).Y = Int((WWyy2 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).Y = Int((WWyy2 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                ElseIf Radio基準ＬＭ.Checked = True Or Radio基準ＣＭ.Checked = True Or Radio基準ＲＭ.Checked = True Then
                                    SutiNyurokuDataCount = 3
                                    ptSakuzu(0).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(0).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                ElseIf Radio基準ＬＤ.Checked = True Or Radio基準ＣＤ.Checked = True Or Radio基準ＲＤ.Checked = True Then
                                    SutiNyurokuDataCount = 3
                                    ptSakuzu(0).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(0).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = Int((WWyy1 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                End If
                            ElseIf SutiNyurokuData(16) = 2 Then
                                ' Shape 2 keeps corners (x1, y2), (x2, y1) and (x1, y1). U moves
                                ' the y2 corner to the reference form, and D moves both y1
                                ' corners.
                                If Radio基準ＬＵ.Checked = True Or Radio基準ＣＵ.Checked = True Or Radio基準ＲＵ.Checked = True Then
                                    SutiNyurokuDataCount = 3
                                    ptSakuzu(0).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(0).Y = Int((WWyy2 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                ElseIf Radio基準ＬＭ.Checked = True Or Radio基準ＣＭ.Checked = True Or Radio基準ＲＭ.Checked = True Then
                                    SutiNyurokuDataCount = 3
                                    ptSakuzu(0).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(0).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                ElseIf Radio基準ＬＤ.Checked = True Or Radio基準ＣＤ.Checked = True Or Radio基準ＲＤ.Checked = True Then
                                    SutiNyurokuDataCount = 3
                                    ptSakuzu(0).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(0).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).Y = Int((WWyy1 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = Int((WWyy1 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                End If
                            ElseIf SutiNyurokuData(16) = 3 Then
                                ' Shape 3 keeps corners (x2, y2), (x2, y1) and (x1, y2). U applies
                                ' the reference form to both y2 corners, and D applies it to the
                                ' single y1 corner.
                                If Radio基準ＬＵ.Checked = True Or Radio基準ＣＵ.Checked = True Or Radio基準ＲＵ.Checked = True Then
                                    SutiNyurokuDataCount = 3
                                    ptSakuzu(0).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(0).Y = Int((WWyy2 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = Int((WWyy2 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                ElseIf Radio基準ＬＭ.Checked = True Or Radio基準ＣＭ.Checked = True Or Radio基準ＲＭ.Checked = True Then

                                    SutiNyurokuDataCount = 3
                                    ptSakuzu(0).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(0).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = -Int(WWyy2 * scaleFactor * ibairitu)

                                ElseIf Radio基準ＬＤ.Checked = True Or Radio基準ＣＤ.Checked = True Or Radio基準ＲＤ.Checked = True Then

                                    SutiNyurokuDataCount = 3
                                    ptSakuzu(0).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(0).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).Y = Int((WWyy1 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = -Int(WWyy2 * scaleFactor * ibairitu)

                                End If

                            ElseIf SutiNyurokuData(16) = 4 Then

                                ' Shape 4 keeps corners (x2, y2), (x2, y1) and (x1, y1). U changes
                                ' the y2 corner, and D changes both y1 corners.
                                If Radio基準ＬＵ.Checked = True Or Radio基準ＣＵ.Checked = True Or Radio基準ＲＵ.Checked = True Then

                                    SutiNyurokuDataCount = 3
                                    ptSakuzu(0).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(0).Y = Int((WWyy2 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                ElseIf Radio基準ＬＭ.Checked = True Or Radio基準ＣＭ.Checked = True Or Radio基準ＲＭ.Checked = True Then

                                    SutiNyurokuDataCount = 3
                                    ptSakuzu(0).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(0).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = -Int(WWyy1 * scaleFactor * ibairitu)
                                ElseIf Radio基準ＬＤ.Checked = True Or Radio基準ＣＤ.Checked = True Or Radio基準ＲＤ.Checked = True Then

                                    SutiNyurokuDataCount = 3
                                    ptSakuzu(0).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(0).Y = -Int(WWyy2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).X = Int(WWxx2 * scaleFactor * ibairitu)
                                    ptSakuzu(1).Y = Int((WWyy1 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)
                                    ptSakuzu(2).X = Int(WWxx1 * scaleFactor * ibairitu)
                                    ptSakuzu(2).Y = Int((WWyy1 - (Val(Me.TextＹ座標基準.Text) * 2)) * scaleFactor * ibairitu)

                                End If
                            End If
                        End If

                        ' As on the wall path, drawFlag is set and ptEnd is set to -500000 once
                        ' ptSakuzu is filled. The dialog then closes with SyuryoChk False.
                        drawFlag = True
                        ptEnd.X = -500000
                        ptEnd.Y = -500000

                        SyuryoChk = False
                        Me.Close()
                    End If


                ElseIf WorkSentakuSyile = 6 Then

                ElseIf WorkSentakuSyile = 3 Then
                    ' A column's position is reference plus offset. Example: 1.82 + 0.455 = 2.275.
                    ' The dialog stays open.
                    CadData(WWorkLine, 1) = Val(Me.TextＸ座標基準.Text) + Val(Me.TextＸ座標オフセット.Text)
                    CadData(WWorkLine, 2) = Val(Me.TextＹ座標基準.Text) + Val(Me.TextＹ座標オフセット.Text)

                    ' WWxx1 and WWyy1 take the same sums just stored. WWxx2 and WWyy2 are not
                    ' touched on this path.
                    WWxx1 = Val(Me.TextＸ座標基準.Text) + Val(Me.TextＸ座標オフセット.Text)
                    WWyy1 = Val(Me.TextＹ座標基準.Text) + Val(Me.TextＹ座標オフセット.Text)
                    ' Column 28 holds 100 for a reinforced column, and column 29 holds HasiraHaba.
                    If Radio柱補強.Checked = True Then
                        CadData(WWorkLine, 28) = 100
                    Else
                        CadData(WWorkLine, 28) = 0
                    End If
                    CadData(WWorkLine, 29) = HasiraHaba
                ElseIf WorkSentakuSyile = 4 Then
                    ' The length check follows the stored orientation: equal Y values check X,
                    ' equal X values check Y, and any other line is not checked.
                    If CadData(WWorkLine, 2) = CadData(WWorkLine, 4) Then
                        ' Example: a length of 1.82 with an increment of -1.82 gives 0 and is
                        ' refused before ZahyoHenko runs.
                        If Val(Me.TextＸ方向長.Text) + Val(Me.TextＸ方向増減.Text) <= 0 Then
                            MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    ElseIf CadData(WWorkLine, 1) = CadData(WWorkLine, 3) Then
                        If Val(Me.TextＹ方向長.Text) + Val(Me.TextＹ方向増減.Text) <= 0 Then
                            MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If

                    ' ZahyoHenko runs even when the stored line is neither horizontal nor vertical
                    ' and no length check was made.
                    ZahyoHenko()

                    ' A horizontal or vertical line is stored with its smaller coordinate first.
                    ' Example: x from 5 to 2 is stored as 2 to 5. A line that is neither
                    ' horizontal nor vertical is not written back here.
                    If WWork(2) = WWork(3) Then
                        If WWork(0) <= WWork(1) Then
                            ' Equal X values also take this branch and keep WWork's order.
                            CadData(WWorkLine, 1) = WWork(0)
                            CadData(WWorkLine, 2) = WWork(2)
                            CadData(WWorkLine, 3) = WWork(1)
                            CadData(WWorkLine, 4) = WWork(3)
                        Else
                            CadData(WWorkLine, 1) = WWork(1)
                            CadData(WWorkLine, 2) = WWork(2)
                            CadData(WWorkLine, 3) = WWork(0)
                            CadData(WWorkLine, 4) = WWork(3)
                        End If
                    ElseIf WWork(0) = WWork(1) Then
                        ' Example: y running from 4 to 1 is stored as (x, 1) then (x, 4), swapping
                        ' WWork(2) and WWork(3).
                        If WWork(2) <= WWork(3) Then
                            CadData(WWorkLine, 1) = WWork(0)
                            CadData(WWorkLine, 2) = WWork(2)
                            CadData(WWorkLine, 3) = WWork(1)
                            CadData(WWorkLine, 4) = WWork(3)
                        Else
                            CadData(WWorkLine, 1) = WWork(0)
                            CadData(WWorkLine, 2) = WWork(3)
                            CadData(WWorkLine, 3) = WWork(1)
                            CadData(WWorkLine, 4) = WWork(2)
                        End If
                    End If
                    ' WWxx and WWyy keep WWork's unsorted order, so they can differ from the
                    ' sorted values just stored in CadData.
                    WWxx1 = WWork(0)
                    WWxx2 = WWork(1)
                    WWyy1 = WWork(2)
                    WWyy2 = WWork(3)
                    ' Column 27 holds 100 for reinforcement, and columns 28 and 29 take
                    ' TareKosiBetu and TarekabeAtu.
                    If Radio柱補強.Checked = True Then
                        CadData(WWorkLine, 27) = 100
                    Else
                        CadData(WWorkLine, 27) = 0
                    End If
                    ' Columns 28 and 29 take TareKosiBetu and TarekabeAtu as they stand when the
                    ' button is pressed.
                    CadData(WWorkLine, 28) = TareKosiBetu
                    CadData(WWorkLine, 29) = TarekabeAtu
                ElseIf WorkSentakuSyile = 11 Then
                End If
            ' Cancel zeroes the stored increments so that none carry over into the next edit.
            Case 1
                'ｷｬﾝｾﾙ
                SyuryoChk = True
                SutiNyurokuData(21) = 0
                SutiNyurokuData(22) = 0
                ' This path leaves CadData untouched. Edits already applied by earlier presses
                ' that kept the dialog open stay in place.
                Me.Close()
            Case 2
                '数値計算
                FromZokuseiHensyu1 = 3
                ' FromZokuseiHensyu1 is set to 3 before zokuseihensyu1 is shown. Nothing else
                ' changes, and this dialog is not closed.
                zokuseihensyu1.Show()
        End Select
    End Sub
End Class
