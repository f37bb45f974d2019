' Handles events on the main CAD form: menu and radio-button handlers that set design parameters,
' load and save of inspector details and version text through the KankyoSettei array, and two
' routines for a protection key. Every radio handler sets HozonCHK to True and branches on the
' sender's Tag, which is read late-bound as an Object. PasswordSakusei1 builds an 8-digit request
' key from the clock, keeps it in Time_PASSWORD(0) and (3), and writes split copies to settings
' and to the registry. PasswordCHK4 derives a key from PASSWORD1 and compares it with those two
' slots, so they must be filled before it runs.
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles the menu check by hand. When the outline is hidden while polygon input is selected,
    ''' selection mode is selected instead, so polygon input is only left active while the outline
    ''' is shown.
    ''' </summary>
    Private Sub 床外周ライン表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 床外周ライン表示ToolStripMenu.Click

        If 床外周ライン表示ToolStripMenu.Checked = True Then
            床外周ライン表示ToolStripMenu.Checked = False
            If RadioButton多角入力.Checked = True Then
                RadioButton選択.Checked = True
            End If
        Else
            床外周ライン表示ToolStripMenu.Checked = True
        End If

        ' Redraws in both branches so the screen matches the new check state.
        GamenSaihyoji()

    End Sub

    '　保護キーの照合
    Private Sub PasswordCHK4()
        ' The two in-memory copies of the request key must agree. If they do not, the user is
        ' warned, and both copies, PASSWORD1, the eight Ktsc settings and the eight ProNo registry
        ' values are blanked, clearing every place PasswordSakusei1 writes to.
        If Not (Str(Time_PASSWORD(0)) = (Str(Time_PASSWORD(3)))) Then
            MessageBox.Show("特定ＰＣ解除キーの照合で、" & vbCr &
                            "不具合が生じました。" & vbCr &
                            vbCr &
                            "不適当な操作が行われた" & vbCr &
                            "可能性があります。" & vbCr &
                            vbCr &
                            "特定ＰＣ請求キーを変更します。", "エラー", MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
            '保護モード請求キー更新
            Time_PASSWORD(0) = ""
            Time_PASSWORD(3) = ""
            PASSWORD1 = ""

            SaveSetting(RG1REED, "Settei", "Ktsc01", "")
            SaveSetting(RG1REED, "Settei", "Ktsc06", "")
            SaveSetting(RG1REED, "Settei", "Ktsc02", "")
            SaveSetting(RG1REED, "Settei", "Ktsc05", "")
            SaveSetting(RG1REED, "Settei", "Ktsc03", "")
            SaveSetting(RG1REED, "Settei", "Ktsc08", "")
            SaveSetting(RG1REED, "Settei", "Ktsc04", "")
            SaveSetting(RG1REED, "Settei", "Ktsc07", "")

            SaveSetting(RG1REED, "User", "Password1", "")

            '　保護キーコピーをレジストリに保存(レジストリキィー)
            Dim regkey As RegistryKey = Registry.CurrentUser

            ' CreateSubKey opens the subkey under HKEY_CURRENT_USER, or creates it if absent, so
            ' the blanking works even when no key was saved before.
            regkey = regkey.CreateSubKey(abeTvPw)
            regkey.SetValue("ProNo01", "")
            regkey.SetValue("ProNo06", "")
            regkey.SetValue("ProNo02", "")
            regkey.SetValue("ProNo05", "")
            regkey.SetValue("ProNo03", "")
            regkey.SetValue("ProNo08", "")
            regkey.SetValue("ProNo04", "")
            regkey.SetValue("ProNo07", "")

        End If

        Dim i As Integer

        Dim pas As Object = ""
        Dim pas0 As Object = ""
        Dim pt As Object = ""

        ' PASSWORD1 must begin with the 5 characters of abcTvPw and end with the 3 of abdTvPw.
        ' Otherwise the method returns with PTypeChk unchanged.
        If Strings.Left(PASSWORD1, 5) <> abcTvPw Then
            Exit Sub
        End If

        '★パスチェック

        If Strings.Right(PASSWORD1, 3) <> abdTvPw Then
            Exit Sub
        End If

        ' Mid from position 6 drops the 5-character prefix.
        pas0 = Mid(PASSWORD1, 6)

        If Strings.Right(pas0, 3) = abdTvPw Then
            If Strings.Right(pas0, 3) = abdTvPw Then
                ' Keeps only the text before the first occurrence of abdTvPw. pas is then emptied
                ' because the loop below appends to it.
                pas = Strings.Left(pas0, InStr(pas0, abdTvPw) - 1)
                pas0 = pas
                pas = ""
            End If

        End If

        ' Removes hyphens, e.g. "4950-5152" becomes "49505152".
        For i = 1 To Len(pas0)
            Dim pass2 As String = Mid(pas0, i, 1)
            If pass2 <> "-" Then
                pas = pas + pass2
            End If
        Next i

        pas0 = ""
        For i = 1 To Len(pas) Step 2
            ' Each 2-digit group is converted to a number and used as a character code. With the
            ' example above, 49, 50, 51 and 52 give "1234".
            pas0 = pas0 + ChrW(Mid(pas, i, 2))
        Next
        ' Val reads the digits and the result is halved. Trim removes the leading space that Str
        ' puts before positive numbers.
        pas0 = Trim(Str(Val(pas0) / 2))
        ' Takes 2-digit groups A B C D from positions 1, 3, 5 and 7 and reorders them as A C D B.
        pt = pt + Mid(pas0, 1, 2)
        pt = pt + Mid(pas0, 5, 2)
        pt = pt + Mid(pas0, 7, 2)
        pt = pt + Mid(pas0, 3, 2)
        If Strings.Right(PASSWORD1, 3) = abdTvPw Then
            ' Subtracts Module1.TagWbb from the reordered number.
            pas = Trim(Str(Val(pt) - Module1.TagWbb))
        End If
        ' Left-pads with zeros to 8 digits, so the group positions below stay fixed.
        If Len(pas) < 8 Then
            For i = 1 To 8 - Len(pas)
                pas = "0" & pas
            Next
        End If
        pas0 = ""

        ' Reorders groups as A D C B and multiplies by 3. This is the same scramble
        ' PasswordSakusei1 applies, so a valid PASSWORD1 reproduces the stored request key.
        pas0 = pas0 + Mid(pas, 1, 2): pas0 = pas0 + Mid(pas, 7, 2)
        pas0 = pas0 + Mid(pas, 5, 2): pas0 = pas0 + Mid(pas, 3, 2)
        pas0 = Trim(Str(Val(pas0) * 3))

        If Len(pas0) < 8 Then
            For i = 1 To 8 - Len(pas0)
                pas0 = "0" & pas0
            Next
        End If
        ' The result must match both stored copies to set PTypeChk to 10. Any mismatch sets
        ' PTypeChk to 1.
        If Str(pas0) = Str(Time_PASSWORD(0)) And Str(pas0) = Str(Time_PASSWORD(3)) Then
            If Strings.Right(PASSWORD1, 3) = abdTvPw Then
                PTypeChk = 10
            End If
        Else
            PTypeChk = 1
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Builds the request key from the current time. The day (the last 2 characters of the
    ''' 10-character date text) is joined to HHMMSS, groups A B C D are reordered to A D C B, and
    ''' the number is tripled. Example: day 07 at 9:05:03 gives "07090503", then "07030509", then
    ''' 7030509 × 3 = 21091527.
    ''' </summary>
    Private Sub PasswordSakusei1()
        Dim i As Integer

        Dim sDate As Object = Strings.Left(Now, 10)
        ' The split assumes the date part of Now's text is 10 characters long and the time follows
        ' after it.
        Dim sTime As Object = Strings.Trim(Mid(Now, 11))
        Dim HHMMSS As Object = ""

        For i = 1 To Len(sTime)
            Dim base As String = Mid(sTime, i, 1)
            If base <> ":" Then
                HHMMSS = HHMMSS + base
            End If
        Next i

        ' A one-digit hour such as "90503" is padded to "090503", keeping the total at 8 digits.
        If Len(HHMMSS) < 6 Then
            For i = 1 To 6 - Len(HHMMSS)
                HHMMSS = "0" & HHMMSS
            Next
        End If

        Dim DateTime As Object = Strings.Right(sDate, 2) & HHMMSS

        sTime = ""

        sTime = sTime + Mid(DateTime, 1, 2)
        sTime = sTime + Mid(DateTime, 7, 2)
        sTime = sTime + Mid(DateTime, 5, 2)
        sTime = sTime + Mid(DateTime, 3, 2)

        sTime = Trim(Str(Val(sTime) * 3))

        If Len(sTime) < 8 Then
            For i = 1 To 8 - Len(sTime)
                sTime = "0" & sTime
            Next
        End If

        ' Both slots get the same value. PasswordCHK4 treats any difference between them as a
        ' fault.
        Time_PASSWORD(0) = sTime
        Time_PASSWORD(3) = sTime

        '保護モード請求キー更新
        sDate = "1" & Mid(Time_PASSWORD(0), 1, 2) & "0"
        ' Each 2-digit group is wrapped as its index digit, then the group, then "0". Each value
        ' is stored under two names (01/06, 02/05, 03/08, 04/07). From 21091527 this gives "1210",
        ' "2090", "3150" and "4270".
        SaveSetting(RG1REED, "Settei", "Ktsc01", sDate)
        SaveSetting(RG1REED, "Settei", "Ktsc06", sDate)
        sDate = "2" & Mid(Time_PASSWORD(0), 3, 2) & "0"
        SaveSetting(RG1REED, "Settei", "Ktsc02", sDate)
        SaveSetting(RG1REED, "Settei", "Ktsc05", sDate)
        sDate = "3" & Mid(Time_PASSWORD(0), 5, 2) & "0"
        SaveSetting(RG1REED, "Settei", "Ktsc03", sDate)
        SaveSetting(RG1REED, "Settei", "Ktsc08", sDate)
        sDate = "4" & Mid(Time_PASSWORD(0), 7, 2) & "0"
        SaveSetting(RG1REED, "Settei", "Ktsc04", sDate)
        SaveSetting(RG1REED, "Settei", "Ktsc07", sDate)

        '　保護キーコピーをレジストリに保存(レジストリキィー)
        Dim regkey As RegistryKey = Registry.CurrentUser

        ' Mirrors the same four values into registry values ProNo01 to ProNo08 under abeTvPw.
        regkey = regkey.CreateSubKey(abeTvPw)
        sDate = "1" & Mid(Time_PASSWORD(0), 1, 2) & "0"
        regkey.SetValue("ProNo01", sDate)
        regkey.SetValue("ProNo06", sDate)
        sDate = "2" & Mid(Time_PASSWORD(0), 3, 2) & "0"
        regkey.SetValue("ProNo02", sDate)
        regkey.SetValue("ProNo05", sDate)
        sDate = "3" & Mid(Time_PASSWORD(0), 5, 2) & "0"
        regkey.SetValue("ProNo03", sDate)
        regkey.SetValue("ProNo08", sDate)
        sDate = "4" & Mid(Time_PASSWORD(0), 7, 2) & "0"
        regkey.SetValue("ProNo04", sDate)
        regkey.SetValue("ProNo07", sDate)

    End Sub

    Private Sub Radio講習会_CheckedChanged(sender As Object, e As EventArgs) Handles Radio講習会3.CheckedChanged, Radio講習会2.CheckedChanged, Radio講習会1.CheckedChanged
        Dim i As Object
        HozonCHK = True

        ' The Tag (0, 1 or 2) is stored directly in KousyuKai. Tag 0 shows only the course number,
        ' tag 1 also shows the public-body field, and tag 2 hides and clears both.
        KousyuKai = sender.tag  '講習会
        i = sender.tag
        Select Case i
            Case 0
                Text公共団体.Visible = False
                Text講習番号.Visible = True
                Label講習番号.Visible = True
                Text公共団体.Text = ""
            Case 1
                Text公共団体.Visible = True
                Text講習番号.Visible = True
                Label講習番号.Visible = True
            Case 2
                Text公共団体.Visible = False
                Text講習番号.Visible = False
                Label講習番号.Visible = False
                Text公共団体.Text = ""
                Text講習番号.Text = ""

        End Select

    End Sub

    ''' <summary>
    ''' Slots 480 to 486 hold the inspector fields. Slot 486 holds "0", "1" or "2", which selects
    ''' one of the three course radios; any other value leaves the radios as they are.
    ''' </summary>
    Private Sub Button診断者読込_Click(sender As Object, e As EventArgs) Handles Button診断者読込.Click

        Text診断者名前.Text = KankyoSettei(480)
        Text診断者所属.Text = KankyoSettei(481)
        Text診断者連絡先.Text = KankyoSettei(482)
        Text診断者電話.Text = KankyoSettei(483)
        If KankyoSettei(486) = "0" Then
            Radio講習会1.Checked = True
        Else
            If KankyoSettei(486) = "1" Then
                Radio講習会2.Checked = True
            Else
                If KankyoSettei(486) = "2" Then
                    Radio講習会3.Checked = True
                End If
            End If
        End If
        ' These fields are filled after the radio is set, because setting the radio raises
        ' Radio講習会_CheckedChanged, which can clear them.
        Text公共団体.Text = KankyoSettei(484)
        Text講習番号.Text = KankyoSettei(485)

    End Sub

    ''' <summary>
    ''' Does the reverse of the read button. If no course radio is checked, slot 486 keeps its
    ''' previous value.
    ''' </summary>
    Private Sub Button診断者保存_Click(sender As Object, e As EventArgs) Handles Button診断者保存.Click
        KankyoSettei(480) = Text診断者名前.Text
        KankyoSettei(481) = Text診断者所属.Text
        KankyoSettei(482) = Text診断者連絡先.Text
        KankyoSettei(483) = Text診断者電話.Text
        KankyoSettei(484) = Text公共団体.Text
        KankyoSettei(485) = Text講習番号.Text
        If Radio講習会1.Checked = True Then
            KankyoSettei(486) = "0"
        Else
            If Radio講習会2.Checked = True Then
                KankyoSettei(486) = "1"
            Else
                If Radio講習会3.Checked = True Then
                    KankyoSettei(486) = "2"
                End If
            End If
        End If

    End Sub
    Private Sub Radio地域係数_CheckedChanged(sender As Object, e As EventArgs) _
                                                                              Handles Radio地域係数他.CheckedChanged,
                                                                              Radio地域係数07.CheckedChanged,
                                                                              Radio地域係数08.CheckedChanged,
                                                                              Radio地域係数09.CheckedChanged,
                                                                              Radio地域係数10.CheckedChanged
        Dim i As Object

        HozonCHK = True

        ' Tags 1 to 4 set JisinTiikiKeisu to 1, 0.9, 0.8 or 0.7 and hide the custom box. Tag 5
        ' shows the box prefilled with "1.0" and leaves JisinTiikiKeisu untouched.
        i = sender.tag
        Select Case i
            Case 1
                Text地域係数他.Visible = False
                Text地域係数他.Text = ""
                JisinTiikiKeisu = 1
            Case 2
                Text地域係数他.Visible = False
                Text地域係数他.Text = ""
                JisinTiikiKeisu = 0.9
            Case 3
                Text地域係数他.Visible = False
                Text地域係数他.Text = ""
                JisinTiikiKeisu = 0.8
            Case 4
                Text地域係数他.Visible = False
                Text地域係数他.Text = ""
                JisinTiikiKeisu = 0.7
            Case 5
                Text地域係数他.Visible = True
                Text地域係数他.Text = "1.0"
            Case Else

        End Select

    End Sub

    Private Sub Radio積雪一般_CheckedChanged(sender As Object, e As EventArgs) _
                                                                              Handles Radio積雪一般.CheckedChanged,
                                                                              Radio積雪多雪.CheckedChanged

        Dim i As Object
        HozonCHK = True


        ' Tag 1 sets TasetuTiku to 1 and hides the depth box. Tag 2 sets TasetuTiku to 2 and
        ' SekisetuHukasa to 1, and shows the box prefilled with "100".
        i = sender.tag
        Select Case i
            Case 1
                Text最深積雪量.Visible = False
                Text最深積雪量.Text = ""
                TasetuTiku = 1
            Case 2
                Text最深積雪量.Visible = True
                Text最深積雪量.Text = "100"
                SekisetuHukasa = 1
                TasetuTiku = 2
            Case Else

        End Select

    End Sub
    Private Sub Radio階建_CheckedChanged(sender As Object, e As EventArgs) _
                Handles Radio２階建.CheckedChanged, Radio平家建.CheckedChanged, Radio３階建.CheckedChanged

        Dim i As Object

        HozonCHK = True

        ' Tags 1, 2 and 3 map to Kaidate 0, 1 and 2. Each enables only the floor toolstrips up to
        ' that count.
        i = sender.tag

        Select Case i
            Case 1
                ' Besides setting the storey value, this branch disables the shape groups and
                ' resets their radios to the 100 option.
                Kaidate = 0

                Check非木造割増.Enabled = False
                Check非木造割増.Checked = False
                Group形状割増1.Visible = False
                Group形状割増2.Visible = False
                Radio形状１階100.Checked = True
                Radio形状２階100.Checked = True
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = False
                ToolStrip３階.Enabled = False
                Radio接合一般３.Enabled = False
                ' Because joint option 3 is being disabled, the selection moves off it so a
                ' disabled radio is not left checked.
                If Radio接合一般３.Checked = True Then
                    Radio接合一般１.Checked = True
                End If

            Case 2
                Kaidate = 1

                Check非木造割増.Enabled = True
                Group形状割増1.Visible = True
                Group形状割増2.Visible = False
                Radio形状２階100.Checked = True
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = True
                ToolStrip３階.Enabled = False
                Radio接合一般３.Enabled = True

            ' Unlike tags 1 and 2, this branch resets no shape radio.
            Case 3
                Kaidate = 2

                Check非木造割増.Enabled = True
                Group形状割増1.Visible = True
                Group形状割増2.Visible = True
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = True
                ToolStrip３階.Enabled = True
                Radio接合一般３.Enabled = True
            Case Else

        End Select

    End Sub
    Private Sub Radio地盤割増_CheckedChanged(sender As Object, e As EventArgs) Handles Radio地盤割増1.CheckedChanged,
                                                                                     Radio地盤割増2.CheckedChanged

        Dim i As Object
        HozonCHK = True

        ' Tag 1 sets JibanBairitu to 1 and hides the box. Tag 2 sets it to 1.5 and shows the box
        ' prefilled with "1.5".
        i = sender.tag

        Select Case i
            Case 1
                JibanBairitu = 1
                Text地盤割増係数.Visible = False
                Text地盤割増係数.Text = ""

            Case 2
                JibanBairitu = 1.5
                Text地盤割増係数.Visible = True
                Text地盤割増係数.Text = "1.5"

            Case Else
        End Select

    End Sub

    Private Sub ButtonWEE保存_Click(sender As Object, e As EventArgs) Handles ButtonWEE保存.Click
        ' No is the default button. The three version fields are copied into slots 490 to 492 only
        ' when Yes is chosen.
        If MessageBox.Show("WEEのバージョンを保存します。" & vbCr &
                                vbCr &
                               "これを変更しても、診断結果には、" & vbCr &
                               "反映されません。", "確認",
                                MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question,
                                MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
            KankyoSettei(490) = TextVER1.Text
            KankyoSettei(491) = TextVER2.Text
            KankyoSettei(492) = TextVER3.Text

        End If
    End Sub

End Class
