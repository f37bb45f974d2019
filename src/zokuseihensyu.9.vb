' Partial form code that keeps the shared CadData row table and the form's selection fields in
' step with the radio buttons. Three helpers loop over rows 1 to LineCount and rewrite column 7
' (and, for one group, column 10) according to the row kind held in column 0. Each handler stores
' the raising button's Tag in a field (Kijunten, SutiNyurokuData, YukaRitu, YukaZokuSei), paints
' that button light cyan and resets its siblings to the Control colour. The direction handler sets
' Checked on reference-point buttons, which raises the reference-point handler; that handler
' recalculates through ZahyoSantei unless WorkStyle is 35. Both of those handlers also clear the
' specification-load check box and SiyoYomikomiChk.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Private Sub YukaGoseiHyoji()
        Dim i, j As Integer
        ' The outer loop only repeats the same scan YukaGoseiCount times. After the first pass no
        ' kind 12 or 13 row still holds 5 in column 7, so later passes change nothing. A count of
        ' zero or less leaves every row as it was.
        For j = 1 To YukaGoseiCount
            For i = 1 To LineCount
                ' Only rows whose column 7 is 5 are rewritten: kind 13 becomes 28 and kind 12
                ' becomes 25. Rows of any other kind or state keep their value, and row 0 is never
                ' visited because the loop starts at 1.
                If CadData(i, 7) = 5 And CadData(i, 0) = 13 Then
                    CadData(i, 7) = 28
                ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 12 Then
                    CadData(i, 7) = 25
                End If
            Next
        Next
    End Sub
    Private Sub TenSentakuKaijo()
        Dim i As Integer
        For i = 1 To LineCount
            ' Same pattern for two other kinds: a column 7 value of 5 becomes 26 for kind 6 and 18
            ' for kind 400. Every other row is untouched.
            If CadData(i, 7) = 5 And CadData(i, 0) = 6 Then
                CadData(i, 7) = 26
            ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 400 Then
                CadData(i, 7) = 18
            End If
        Next
    End Sub

    ''' <summary>
    ''' Every kind 7 or 74 row is reset to 31 and has column 10 cleared, whatever its current column 7
    ''' value.
    ''' </summary>
    Private Sub HariSentakuKaijo()
        Dim Syunyu As Integer

        For Syunyu = 1 To LineCount
            If CadData(Syunyu, 0) = 7 Or CadData(Syunyu, 0) = 74 Then
                CadData(Syunyu, 7) = 31
                CadData(Syunyu, 10) = 0
            End If
        Next
    End Sub

    Private Sub Radio基準点_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio基準ＲＤ.CheckedChanged, Radio基準ＣＤ.CheckedChanged, Radio基準ＬＤ.CheckedChanged, Radio基準ＲＭ.CheckedChanged, Radio基準ＣＭ.CheckedChanged, Radio基準ＬＭ.CheckedChanged, Radio基準ＲＵ.CheckedChanged, Radio基準ＣＵ.CheckedChanged, Radio基準ＬＵ.CheckedChanged
        ' Tags laid out on a 3×3 grid: left column up/middle/down = 8/3/7, centre = 1/0/2, right =
        ' 5/4/6. Tag is read late-bound and compared as a number.
        Kijunten = sender.tag
        ' CheckedChanged fires for a button being cleared as well as one being set, and
        ' sender.Checked is not tested. The code therefore acts on the Tag of whichever button
        ' raised the event. With WorkStyle 35 only Kijunten and the colours change; no coordinate
        ' recalculation happens.
        If WorkStyle <> 35 Then
            ' The reference point is written into slot 1 for the X direction or slot 2 for Y,
            ' before ZahyoSantei runs, so the recalculation sees the new value.
            If RadioButtonＸ方向.Checked = True Then
                SutiNyurokuData(1) = sender.tag
            End If
            If RadioButtonＹ方向.Checked = True Then
                SutiNyurokuData(2) = sender.tag
            End If
            ZahyoSantei()
        End If
        Radio基準ＬＵ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＬＭ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＬＤ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＣＵ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＣＭ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＣＤ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＲＵ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＲＭ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＲＤ.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' And binds tighter than Or, so this reads (WorkSentakuSyile = 0 And YukaHojosenChk) Or
        ' WorkSentakuSyile = 1. The centre button is greyed first; if the centre button itself
        ' (tag 0) raised the event, the cyan set further down overwrites the grey.
        If WorkSentakuSyile = 0 And (Me.YukaHojosenChk) Or WorkSentakuSyile = 1 Then
            Radio基準ＣＭ.BackColor = Color.DarkGray
        End If

        '左上
        If sender.tag = 8 Then
            Radio基準ＬＵ.BackColor = Color.FromArgb(192, 255, 255)
        End If
        '左中
        If sender.tag = 3 Then
            Radio基準ＬＭ.BackColor = Color.FromArgb(192, 255, 255)
        End If
        '左下
        If sender.tag = 7 Then
            Radio基準ＬＤ.BackColor = Color.FromArgb(192, 255, 255)
        End If
        '中上
        If sender.tag = 1 Then
            Radio基準ＣＵ.BackColor = Color.FromArgb(192, 255, 255)
        End If
        '中中
        If sender.tag = 0 Then
            Radio基準ＣＭ.BackColor = Color.FromArgb(192, 255, 255)
        End If
        '中下
        If sender.tag = 2 Then
            Radio基準ＣＤ.BackColor = Color.FromArgb(192, 255, 255)
        End If
        '右上
        If sender.tag = 5 Then
            Radio基準ＲＵ.BackColor = Color.FromArgb(192, 255, 255)
        End If
        '右中
        If sender.tag = 4 Then
            Radio基準ＲＭ.BackColor = Color.FromArgb(192, 255, 255)
        End If
        '右下
        If sender.tag = 6 Then
            Radio基準ＲＤ.BackColor = Color.FromArgb(192, 255, 255)
        End If
        ' Any change of reference point cancels a pending specification load: the box is unticked,
        ' its colour reset, the flag cleared and its tooltip reset.
        Check仕様読込.Checked = False
        Check仕様読込.BackColor = Color.FromKnownColor(KnownColor.Control)
        SiyoYomikomiChk = False
        '-----------------------------
        'ツールチップセット
        '-----------------------------
        ToolTip1.SetToolTip(Check仕様読込, "選択すると仕様読込ができます")
    End Sub

    Private Sub RadioButtonＸＹ方向_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonＸ方向.CheckedChanged, RadioButtonＹ方向.CheckedChanged
        ' Both direction buttons are reset to Standard first, so only the one matching the tag is
        ' left in Popup style at the end.
        RadioButtonＸ方向.FlatStyle = Windows.Forms.FlatStyle.Standard
        RadioButtonＹ方向.FlatStyle = Windows.Forms.FlatStyle.Standard
        ' Slot 0 of SutiNyurokuData holds the direction: 0 is X, 1 is Y. Slots 1 and 2 are filled
        ' by the reference-point handler.
        SutiNyurokuData(0) = sender.tag

        If sender.tag = 0 Then                      'X方向
            ' For X only the left-middle and right-middle points are shown. The centre-middle
            ' button's visibility is not touched here, so it stays as it was.
            Radio基準ＬＵ.Visible = False
            Radio基準ＬＭ.Visible = True
            Radio基準ＬＤ.Visible = False
            Radio基準ＣＵ.Visible = False
            Radio基準ＣＤ.Visible = False
            Radio基準ＲＵ.Visible = False
            Radio基準ＲＭ.Visible = True
            Radio基準ＲＤ.Visible = False

            ' Setting Checked raises Radio基準点_CheckedChanged, which updates Kijunten and may run
            ' ZahyoSantei. If the chosen button is already checked, no event fires and nothing is
            ' recalculated.
            If WorkSentakuSyile = 1 And WorkStyle = 35 Then
                Radio基準ＬＭ.Checked = True
            Else
                Radio基準ＣＭ.Checked = True
            End If

            ' Only the X length and X increment stay editable. The Y and diagonal increments are
            ' forced to "0.0", so leftover values from a previous Y selection cannot carry over.
            TextＸ方向長.Enabled = True
            TextＹ方向長.Enabled = False
            Text斜め軸長.Enabled = False
            Button7.Enabled = False
            Label4.Enabled = False
            TextＸ方向増減.Enabled = True
            TextＹ方向増減.Enabled = False
            TextＹ方向増減.Text = "0.0"
            Text斜め軸増減.Enabled = False
            Text斜め軸増減.Text = "0.0"

            Button1.Enabled = True
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = True
            Button5.Enabled = False
            Button6.Enabled = False
            RadioButtonＸ方向.FlatStyle = Windows.Forms.FlatStyle.Popup
        ElseIf sender.tag = 1 Then                      'Y方向
            ' The Y case mirrors X: only centre-up and centre-down are shown, and in the
            ' WorkSentakuSyile 1 / WorkStyle 35 case the default becomes centre-down instead of
            ' left-middle.
            Radio基準ＬＵ.Visible = False
            Radio基準ＬＭ.Visible = False
            Radio基準ＬＤ.Visible = False
            Radio基準ＣＵ.Visible = True
            Radio基準ＣＤ.Visible = True
            Radio基準ＲＵ.Visible = False
            Radio基準ＲＭ.Visible = False
            Radio基準ＲＤ.Visible = False
            If WorkSentakuSyile = 1 And WorkStyle = 35 Then
                Radio基準ＣＤ.Checked = True
            Else
                Radio基準ＣＭ.Checked = True
            End If
            ' Only the Y length and Y increment stay editable. The X and diagonal increments are
            ' reset to "0.0".
            TextＸ方向長.Enabled = False
            TextＹ方向長.Enabled = True
            Text斜め軸長.Enabled = False
            Button7.Enabled = False
            Label4.Enabled = False
            TextＸ方向増減.Enabled = False
            TextＸ方向増減.Text = "0.0"
            TextＹ方向増減.Enabled = True
            Text斜め軸増減.Enabled = False
            Text斜め軸増減.Text = "0.0"
            Button1.Enabled = False
            Button2.Enabled = True
            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = True
            Button6.Enabled = False
            RadioButtonＹ方向.FlatStyle = Windows.Forms.FlatStyle.Popup
        End If

        '寸法値　クリア
        If WorkSentakuSyile = 1 And WorkStyle = 35 Then
        Else
            ' These lengths are cleared only outside the WorkSentakuSyile 1 / WorkStyle 35 case,
            ' the same condition that picked a non-centre default above. The reset runs after the
            ' reference button was checked, so any ZahyoSantei triggered there has already run
            ' with the old text.
            TextＸ方向長.Text = "0.0"
            TextＹ方向長.Text = "0.0"
            Text斜め軸長.Text = "0.0"
        End If

        Check仕様読込.Checked = False
        Check仕様読込.BackColor = Color.FromKnownColor(KnownColor.Control)
        SiyoYomikomiChk = False
        '-----------------------------
        'ツールチップセット
        '-----------------------------
        ToolTip1.SetToolTip(Check仕様読込, "選択すると仕様読込ができます")
    End Sub


    Private Sub Radio筋かい変更_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio筋かい変更有.CheckedChanged, Radio筋かい変更無.CheckedChanged
        ' Tag 0 highlights the "none" button; any other tag highlights the "present" button.
        If sender.tag = 0 Then
            Radio筋かい変更無.BackColor = Color.FromArgb(192, 255, 255)
            Radio筋かい変更有.BackColor = Color.FromKnownColor(KnownColor.Control)
        Else
            Radio筋かい変更無.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio筋かい変更有.BackColor = Color.FromArgb(192, 255, 255)
        End If
    End Sub


    '-------------------------------------------
    '水平構面　変更
    '-------------------------------------------
    Private Sub Radio水平構面仕様_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio面材０.CheckedChanged, Radio面材１６.CheckedChanged, Radio面材１５.CheckedChanged, Radio面材１４.CheckedChanged, Radio面材１３.CheckedChanged, Radio面材１２.CheckedChanged, Radio面材１１.CheckedChanged, Radio面材１０.CheckedChanged, Radio面材９.CheckedChanged, Radio面材７.CheckedChanged, Radio面材６.CheckedChanged, Radio面材５.CheckedChanged, Radio面材４.CheckedChanged, Radio面材３.CheckedChanged, Radio面材２.CheckedChanged, Radio面材８.CheckedChanged, Radio面材１.CheckedChanged
        Radio面材１.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材３.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材４.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材５.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材６.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材７.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材８.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材９.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１０.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１１.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１３.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１４.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１５.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１６.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材０.BackColor = Color.FromKnownColor(KnownColor.Control)


        ' Tags are offset by one from the control names: tag 0 lights 面材１, tag 15 lights 面材１６, and
        ' tag 16 lights 面材０ with a ratio of 0. For example, tag 4 paints 面材５ and sets YukaRitu to
        ' 1.12. A tag outside 0–16 leaves every button uncoloured and YukaRitu unchanged.
        Select Case sender.tag
            Case 0 '0.912mm - 2
                Radio面材１.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 2
            Case 1 '1.0mm - 1.6
                Radio面材２.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 1.6
            Case 2 '1.2mm - 1
                Radio面材３.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 1
            Case 3 '1.4mm - 1.4
                Radio面材４.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 1.4
            Case 4 '1.6mm - 1.12
                Radio面材５.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 1.12
            Case 5 '2.0mm - 0.7
                Radio面材６.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.7
            Case 6 '0.335mm - 3
                Radio面材７.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 3
            Case 7 '0.45mm - 1.2
                Radio面材８.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 1.2
            Case 8 '0.8mm - 0.39
                Radio面材９.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.39
            Case 9 '0.9mm - 0.3
                Radio面材１０.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.3
            Case 10 '18mm - 0.26
                Radio面材１１.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.26
            Case 11 '21mm - 0.24
                Radio面材１２.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.24
            Case 12 '1.4mm - 0.7
                Radio面材１３.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.7
            Case 13 '1.6mm - 0.5
                Radio面材１４.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.5
            Case 14 '3.4mm - 0.2
                Radio面材１５.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.2
            Case 15 '3.6mm - 0.1
                Radio面材１６.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.1
            Case 16 '剛床　便宜的につける0.0
                Radio面材０.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0
        End Select
    End Sub
    Private Sub Radio床属性_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio面積重心考慮無.CheckedChanged, Radio面積考慮有重心考慮無.CheckedChanged, Radio面積重心考慮有.CheckedChanged
        ' Only the Tag is stored, with no highlighting. Because the event also fires on the button
        ' being cleared, the last event raised decides the value.
        YukaZokuSei = sender.tag
    End Sub

    Private Sub RadioButton9_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged, RadioButton12.CheckedChanged, RadioButton11.CheckedChanged, RadioButton10.CheckedChanged, RadioButton9.CheckedChanged
        RadioButton9.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioButton10.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioButton11.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioButton12.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioButton13.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' Tags 3 to 7 map in order to RadioButton9 through RadioButton13. Any other tag leaves all
        ' five in the Control colour.
        If sender.tag = 3 Then RadioButton9.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 4 Then RadioButton10.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 5 Then RadioButton11.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 6 Then RadioButton12.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 7 Then RadioButton13.BackColor = Color.FromArgb(192, 255, 255)
    End Sub
End Class
