' Keeps the three wall rows Combo耐震Ｃｏｎ1 to 3 consistent and derives each row's value and the total
' in Label耐震Ｃｏｎ合計. Each combo's text starts with a numeric code before the first space. Codes 58
' and 59 force a shared choice and fix the total. Code 60 switches a row to a hand-typed value in
' Text耐力n. Any other code is passed to KabeTuyosaSantei through KabeKyodo1, and its KabeKyodo2
' result fills the row's label. Edits also clear Check仕様読込 and SiyoYomikomiChk, and GroupBox5 is
' enabled only when row 1 is not 58 or 59 and Radio補強 is unchecked.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles combos 1 to 3 by dispatching on sender.tag, which must be 1, 2 or 3. A combo with
    ''' any other Tag skips the Select and runs only the GroupBox5 and total logic at the end. The
    ''' three cases repeat the same steps with the row indices rotated.
    ''' </summary>
    Private Sub Combo耐震Ｃｏｎ_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo耐震Ｃｏｎ3.SelectedIndexChanged, Combo耐震Ｃｏｎ2.SelectedIndexChanged, Combo耐震Ｃｏｎ1.SelectedIndexChanged

        ' Clears the spec-read state first, so any change of wall choice leaves Check仕様読込
        ' unchecked and it must be selected again.
        Check仕様読込.Checked = False
        Check仕様読込.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        SiyoYomikomiChk = False
        ToolTip1.SetToolTip(Check仕様読込, "選択すると仕様読込ができます")

        Dim cmb耐震CNo As String
        ' Tag is read late-bound as an Object and compared numerically to 1, 2 and 3.
        Select Case sender.tag
            Case 1
                ' An empty row contributes zero from both its label and its manual box.
                If Len(Combo耐震Ｃｏｎ1.Text) = 0 Then
                    Label耐震Ｃｏｎ1.Text = "0"
                    Text耐力1.Text = "0"
                Else
                    ' The code is the text before the first space, so "58 窓型開口壁" gives "58". The
                    ' comparisons below are made on this string.
                    cmb耐震CNo = Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ1.Text, InStr(Combo耐震Ｃｏｎ1.Text, " ") - 1)
                    ' For 58 and 59 the label is shown, and the manual box is hidden and set to
                    ' "0" so that its Val adds nothing to the sum.
                    If cmb耐震CNo = "58" Or cmb耐震CNo = "59" Then
                        Label耐震Ｃｏｎ1.Visible = True
                        Text耐力1.Visible = False
                        Text耐力1.Text = "0"
                        ' With TaiShindanKOHO 1 the same code is copied into the other two rows.
                        ' Setting Text to a list item can raise this handler again for those
                        ' combos, which takes the same branch and settles on the same values.
                        If TaiShindanKOHO = 1 Then
                            If cmb耐震CNo = "58" Then
                                Combo耐震Ｃｏｎ2.Text = "58 窓型開口壁"
                                Combo耐震Ｃｏｎ3.Text = "58 窓型開口壁"
                            Else
                                Combo耐震Ｃｏｎ2.Text = "59 掃き出し型開口壁"
                                Combo耐震Ｃｏｎ3.Text = "59 掃き出し型開口壁"
                            End If
                        ElseIf TaiShindanKOHO = 2 Then
                            Combo耐震Ｃｏｎ1.Text = "0 無し"
                            Combo耐震Ｃｏｎ2.Text = "0 無し"
                            Combo耐震Ｃｏｎ3.Text = "0 無し"
                            MessageBox.Show("方法２（伝統的構法）の場合、" & Chr(13) & "窓型開口壁、掃き出し型開口壁を、" & Chr(13) & "選択することはできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        ' All three labels are zeroed because the 58/59 total is a fixed value set
                        ' at the end, not a sum.
                        Label耐震Ｃｏｎ1.Text = "0"
                        Label耐震Ｃｏｎ2.Text = "0"
                        Label耐震Ｃｏｎ3.Text = "0"
                    ElseIf cmb耐震CNo = "60" Then
                        ' Code 60 means the strength is typed by hand in Text耐力1, so the label is
                        ' zeroed and hidden and the box is shown. DoEvents processes pending
                        ' messages between the two visibility changes.
                        Label耐震Ｃｏｎ1.Text = "0"
                        Label耐震Ｃｏｎ1.Visible = False
                        Application.DoEvents()
                        Text耐力1.Visible = True
                        ' A 58 or 59 left in another row cannot coexist with an individual entry,
                        ' so that row is reset to code 0 and its label zeroed. Val turns the
                        ' extracted "58" into 58 for the numeric test.
                        If Combo耐震Ｃｏｎ2.Text <> "" Then
                            If Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ2.Text, InStr(Combo耐震Ｃｏｎ2.Text, " ") - 1)) = 58 Or Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ2.Text, InStr(Combo耐震Ｃｏｎ2.Text, " ") - 1)) = 59 Then
                                Combo耐震Ｃｏｎ2.Text = "0 無し"
                                Label耐震Ｃｏｎ2.Text = "0"
                            End If
                        End If
                        If Combo耐震Ｃｏｎ3.Text <> "" Then
                            If Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ3.Text, InStr(Combo耐震Ｃｏｎ3.Text, " ") - 1)) = 58 Or Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ3.Text, InStr(Combo耐震Ｃｏｎ3.Text, " ") - 1)) = 59 Then
                                Combo耐震Ｃｏｎ3.Text = "0 無し"
                                Label耐震Ｃｏｎ3.Text = "0"
                            End If
                        End If
                    Else '筋違の場合
                        ' For any other code, the label holds a computed value and the manual box
                        ' is hidden and zeroed.
                        Label耐震Ｃｏｎ1.Visible = True
                        Text耐力1.Visible = False
                        Text耐力1.Text = "0"
                        If Combo耐震Ｃｏｎ2.Text <> "" Then
                            If Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ2.Text, InStr(Combo耐震Ｃｏｎ2.Text, " ") - 1)) = 58 Or Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ2.Text, InStr(Combo耐震Ｃｏｎ2.Text, " ") - 1)) = 59 Then
                                Combo耐震Ｃｏｎ2.Text = "0 無し"
                                Label耐震Ｃｏｎ2.Text = "0"
                            End If
                        End If
                        If Combo耐震Ｃｏｎ3.Text <> "" Then
                            If Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ3.Text, InStr(Combo耐震Ｃｏｎ3.Text, " ") - 1)) = 58 Or Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ3.Text, InStr(Combo耐震Ｃｏｎ3.Text, " ") - 1)) = 59 Then
                                Combo耐震Ｃｏｎ3.Text = "0 無し"
                                Label耐震Ｃｏｎ3.Text = "0"
                            End If
                        End If
                        ' KabeKyodo1 and KabeKyodo2 are shared with KabeTuyosaSantei. The code
                        ' string goes in, and the result comes back in KabeKyodo2 and is shown in
                        ' this row's label, which then feeds the total.
                        KabeKyodo1 = cmb耐震CNo
                        KabeTuyosaSantei() '耐力値の計算ルーチン
                        Label耐震Ｃｏｎ1.Text = KabeKyodo2
                    End If
                End If
            ' Mirrors case 1, with Combo耐震Ｃｏｎ2 as the edited row and rows 1 and 3 as the others.
            Case 2
                If Len(Combo耐震Ｃｏｎ2.Text) = 0 Then
                    Label耐震Ｃｏｎ2.Text = "0"
                    Text耐力2.Text = "0"
                Else
                    cmb耐震CNo = Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ2.Text, InStr(Combo耐震Ｃｏｎ2.Text, " ") - 1)
                    If cmb耐震CNo = "58" Or cmb耐震CNo = "59" Then
                        Label耐震Ｃｏｎ2.Visible = True
                        Text耐力2.Visible = False
                        Text耐力2.Text = "0"
                        If TaiShindanKOHO = 1 Then
                            If cmb耐震CNo = "58" Then
                                Combo耐震Ｃｏｎ1.Text = "58 窓型開口壁"
                                Combo耐震Ｃｏｎ3.Text = "58 窓型開口壁"
                            Else
                                Combo耐震Ｃｏｎ1.Text = "59 掃き出し型開口壁"
                                Combo耐震Ｃｏｎ3.Text = "59 掃き出し型開口壁"
                            End If
                        ElseIf TaiShindanKOHO = 2 Then
                            Combo耐震Ｃｏｎ1.Text = "0 無し"
                            Combo耐震Ｃｏｎ2.Text = "0 無し"
                            Combo耐震Ｃｏｎ3.Text = "0 無し"
                            MessageBox.Show("方法２（伝統的構法）の場合、" & Chr(13) & "窓型開口壁、掃き出し型開口壁を、" & Chr(13) & "選択することはできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        Label耐震Ｃｏｎ1.Text = "0"
                        Label耐震Ｃｏｎ2.Text = "0"
                        Label耐震Ｃｏｎ3.Text = "0"
                    ElseIf cmb耐震CNo = "60" Then
                        Label耐震Ｃｏｎ2.Text = "0"
                        Label耐震Ｃｏｎ2.Visible = False
                        Application.DoEvents()
                        Text耐力2.Visible = True
                        If Combo耐震Ｃｏｎ1.Text <> "" Then
                            If Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ1.Text, InStr(Combo耐震Ｃｏｎ1.Text, " ") - 1)) = 58 Or Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ1.Text, InStr(Combo耐震Ｃｏｎ1.Text, " ") - 1)) = 59 Then
                                Combo耐震Ｃｏｎ1.Text = "0 無し"
                                Label耐震Ｃｏｎ1.Text = "0"
                            End If
                        End If
                        If Combo耐震Ｃｏｎ3.Text <> "" Then
                            If Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ3.Text, InStr(Combo耐震Ｃｏｎ3.Text, " ") - 1)) = 58 Or Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ3.Text, InStr(Combo耐震Ｃｏｎ3.Text, " ") - 1)) = 59 Then
                                Combo耐震Ｃｏｎ3.Text = "0 無し"
                                Label耐震Ｃｏｎ3.Text = "0"
                            End If
                        End If
                    Else '筋違の場合
                        Label耐震Ｃｏｎ2.Visible = True
                        Text耐力2.Visible = False
                        Text耐力2.Text = "0"
                        If Combo耐震Ｃｏｎ1.Text <> "" Then
                            If Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ1.Text, InStr(Combo耐震Ｃｏｎ1.Text, " ") - 1)) = 58 Or Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ1.Text, InStr(Combo耐震Ｃｏｎ1.Text, " ") - 1)) = 59 Then
                                Combo耐震Ｃｏｎ1.Text = "0 無し"
                                Label耐震Ｃｏｎ1.Text = "0"
                            End If
                        End If
                        If Combo耐震Ｃｏｎ3.Text <> "" Then
                            If Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ3.Text, InStr(Combo耐震Ｃｏｎ3.Text, " ") - 1)) = 58 Or Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ3.Text, InStr(Combo耐震Ｃｏｎ3.Text, " ") - 1)) = 59 Then
                                Combo耐震Ｃｏｎ3.Text = "0 無し"
                                Label耐震Ｃｏｎ3.Text = "0"
                            End If
                        End If
                        KabeKyodo1 = cmb耐震CNo
                        KabeTuyosaSantei() '耐力値の計算ルーチン
                        Label耐震Ｃｏｎ2.Text = KabeKyodo2
                    End If
                End If
            ' Mirrors case 1, with Combo耐震Ｃｏｎ3 as the edited row and rows 1 and 2 as the others.
            Case 3
                If Len(Combo耐震Ｃｏｎ3.Text) = 0 Then
                    Label耐震Ｃｏｎ3.Text = "0"
                    Text耐力3.Text = "0"
                Else
                    cmb耐震CNo = Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ3.Text, InStr(Combo耐震Ｃｏｎ3.Text, " ") - 1)
                    If cmb耐震CNo = "58" Or cmb耐震CNo = "59" Then
                        Label耐震Ｃｏｎ3.Visible = True
                        Text耐力3.Visible = False
                        Text耐力3.Text = "0"
                        If TaiShindanKOHO = 1 Then
                            If cmb耐震CNo = "58" Then
                                Combo耐震Ｃｏｎ1.Text = "58 窓型開口壁"
                                Combo耐震Ｃｏｎ2.Text = "58 窓型開口壁"
                            Else
                                Combo耐震Ｃｏｎ1.Text = "59 掃き出し型開口壁"
                                Combo耐震Ｃｏｎ2.Text = "59 掃き出し型開口壁"
                            End If
                        ElseIf TaiShindanKOHO = 2 Then
                            Combo耐震Ｃｏｎ1.Text = "0 無し"
                            Combo耐震Ｃｏｎ2.Text = "0 無し"
                            Combo耐震Ｃｏｎ3.Text = "0 無し"
                            MessageBox.Show("方法２（伝統的構法）の場合、" & Chr(13) & "窓型開口壁、掃き出し型開口壁を、" & Chr(13) & "選択することはできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        Label耐震Ｃｏｎ1.Text = "0"
                        Label耐震Ｃｏｎ2.Text = "0"
                        Label耐震Ｃｏｎ3.Text = "0"
                    ElseIf cmb耐震CNo = "60" Then
                        Label耐震Ｃｏｎ3.Text = "0"
                        Label耐震Ｃｏｎ3.Visible = False
                        Application.DoEvents()
                        Text耐力3.Visible = True
                        If Combo耐震Ｃｏｎ1.Text <> "" Then
                            If Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ1.Text, InStr(Combo耐震Ｃｏｎ1.Text, " ") - 1)) = 58 Or Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ1.Text, InStr(Combo耐震Ｃｏｎ1.Text, " ") - 1)) = 59 Then
                                Combo耐震Ｃｏｎ1.Text = "0 無し"
                                Label耐震Ｃｏｎ1.Text = "0"
                            End If
                        End If
                        If Combo耐震Ｃｏｎ2.Text <> "" Then
                            If Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ2.Text, InStr(Combo耐震Ｃｏｎ2.Text, " ") - 1)) = 58 Or Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ2.Text, InStr(Combo耐震Ｃｏｎ2.Text, " ") - 1)) = 59 Then
                                Combo耐震Ｃｏｎ2.Text = "0 無し"
                                Label耐震Ｃｏｎ2.Text = "0"
                            End If
                        End If
                    Else '筋違の場合
                        Label耐震Ｃｏｎ3.Visible = True
                        Text耐力3.Visible = False
                        Text耐力3.Text = "0"
                        If Combo耐震Ｃｏｎ1.Text <> "" Then
                            If Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ1.Text, InStr(Combo耐震Ｃｏｎ1.Text, " ") - 1)) = 58 Or Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ1.Text, InStr(Combo耐震Ｃｏｎ1.Text, " ") - 1)) = 59 Then
                                Combo耐震Ｃｏｎ1.Text = "0 無し"
                                Label耐震Ｃｏｎ1.Text = "0"
                            End If
                        End If
                        If Combo耐震Ｃｏｎ2.Text <> "" Then
                            If Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ2.Text, InStr(Combo耐震Ｃｏｎ2.Text, " ") - 1)) = 58 Or Val(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ2.Text, InStr(Combo耐震Ｃｏｎ2.Text, " ") - 1)) = 59 Then
                                Combo耐震Ｃｏｎ2.Text = "0 無し"
                                Label耐震Ｃｏｎ2.Text = "0"
                            End If
                        End If
                        KabeKyodo1 = cmb耐震CNo
                        KabeTuyosaSantei() '耐力値の計算ルーチン
                        Label耐震Ｃｏｎ3.Text = KabeKyodo2
                    End If
                End If
        End Select

        ' GroupBox5 is disabled and Radio色0 forced on when row 1 holds 58 or 59 or when Radio補強 is
        ' checked. Only row 1 is tested because under TaiShindanKOHO 1 a 58/59 choice is copied
        ' into every row.
        If Combo耐震Ｃｏｎ1.Text = "58 窓型開口壁" Or Combo耐震Ｃｏｎ1.Text = "59 掃き出し型開口壁" Then
            GroupBox5.Enabled = False
            Me.Radio色0.Checked = True
        Else
            If Radio補強.Checked = True Then
                GroupBox5.Enabled = False
                Me.Radio色0.Checked = True
            Else
                GroupBox5.Enabled = True
            End If
        End If
        ' A 58 or 59 in row 1 fixes the total at 0.60 or 0.30 and returns early, skipping both the
        ' sum and the focus move.
        If Combo耐震Ｃｏｎ1.Text <> "" Then
            cmb耐震CNo = Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ1.Text, InStr(Combo耐震Ｃｏｎ1.Text, " ") - 1)
            If cmb耐震CNo = "58" Then
                Label耐震Ｃｏｎ合計.Text = "0.60"
                Exit Sub
            End If
            If cmb耐震CNo = "59" Then
                Label耐震Ｃｏｎ合計.Text = "0.30"
                Exit Sub
            End If
        End If
        ' Left 2 then Trim keeps the first two characters, so "1 不明" gives "1" while "10 …" gives
        ' "10". Only when all three rows are code 1 is the total fixed at 2.00.
        If Trim(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ1.Text, 2)) = "1" And Trim(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ2.Text, 2)) = "1" And
            Trim(Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ3.Text, 2)) = "1" Then
            Label耐震Ｃｏｎ合計.Text = "2.00"
        Else
            ' Otherwise the total is the sum of the three labels and the three manual boxes. Val
            ' reads each one as a number, and text that does not start with a number counts as 0.
            Label耐震Ｃｏｎ合計.Text = Val(Label耐震Ｃｏｎ1.Text) + Val(Label耐震Ｃｏｎ2.Text) + Val(Label耐震Ｃｏｎ3.Text) + Val(Text耐力1.Text) + Val(Text耐力2.Text) + Val(Text耐力3.Text)
            ' The total is capped at 10 and shown with two decimals. For example, 1.5 + 0.7 + 0 +
            ' 2.25 gives "4.45", and a sum of 12.3 gives "10.00".
            If Val(Label耐震Ｃｏｎ合計.Text) > 10 Then
                Label耐震Ｃｏｎ合計.Text = "10.00"
            Else
                Label耐震Ｃｏｎ合計.Text = Format(Val(Label耐震Ｃｏｎ合計.Text), "0.00")
            End If
            ' Focus moves to Panel耐震Con, so the combo no longer holds it.
            Me.ActiveControl = Panel耐震Con
        End If
    End Sub

    ''' <summary>
    ''' Combos 4 and 5 do not enter the total. A change only clears the spec-read state and moves
    ''' focus to the panel.
    ''' </summary>
    Private Sub Combo耐震Ｃｏｎ2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo耐震Ｃｏｎ5.SelectedIndexChanged, Combo耐震Ｃｏｎ4.SelectedIndexChanged
        Check仕様読込.Checked = False
        Check仕様読込.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        SiyoYomikomiChk = False
        ToolTip1.SetToolTip(Check仕様読込, "選択すると仕様読込ができます")
        Me.ActiveControl = Panel耐震Con
    End Sub

    ''' <summary>
    ''' Takes focus from any of the five combos once the pointer leaves it, so later keyboard or
    ''' wheel input goes to the panel instead of changing the selection.
    ''' </summary>
    Private Sub Combo耐震Ｃｏｎ_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo耐震Ｃｏｎ3.MouseLeave, Combo耐震Ｃｏｎ2.MouseLeave, Combo耐震Ｃｏｎ1.MouseLeave, Combo耐震Ｃｏｎ5.MouseLeave, Combo耐震Ｃｏｎ4.MouseLeave
        Me.ActiveControl = Panel耐震Con
    End Sub

    ''' <summary>
    ''' Recomputes the total whenever a manual box changes, with the same cap of 10 and the same
    ''' formatting. It has no 58/59 or all-code-1 special cases. When the selection handler writes
    ''' "0" into a box, this handler can run first, and the selection handler's tail then sets the
    ''' final total.
    ''' </summary>
    Private Sub Text耐力_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text耐力3.TextChanged, Text耐力2.TextChanged, Text耐力1.TextChanged
        Label耐震Ｃｏｎ合計.Text = Val(Label耐震Ｃｏｎ1.Text) + Val(Label耐震Ｃｏｎ2.Text) + Val(Label耐震Ｃｏｎ3.Text) + Val(Text耐力1.Text) + Val(Text耐力2.Text) + Val(Text耐力3.Text)
        If Val(Label耐震Ｃｏｎ合計.Text) > 10 Then Label耐震Ｃｏｎ合計.Text = "10.00" Else : Label耐震Ｃｏｎ合計.Text = Format(Val(Label耐震Ｃｏｎ合計.Text), "0.00")
    End Sub

    ''' <summary>
    ''' Both radios raise CheckedChanged on a switch, so this can run twice. Each run reads only the
    ''' current Checked values and gives the same result. The checked radio is tinted RGB
    ''' 192,255,255 and the other returns to the control colour.
    ''' </summary>
    Private Sub Radio現況_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio補強.CheckedChanged, Radio現況.CheckedChanged
        If Radio現況.Checked = True Then
            Radio現況.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            Radio補強.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Else
            Radio現況.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Radio補強.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If

        ' Applies the same GroupBox5 rule as the end of the combo handler, so choosing Radio補強
        ' disables the group whatever the wall codes are.
        If Combo耐震Ｃｏｎ1.Text = "58 窓型開口壁" Or Combo耐震Ｃｏｎ1.Text = "59 掃き出し型開口壁" Then
            GroupBox5.Enabled = False
            Me.Radio色0.Checked = True
        Else
            If Radio補強.Checked = True Then
                GroupBox5.Enabled = False
                Me.Radio色0.Checked = True
            Else
                GroupBox5.Enabled = True
            End If
        End If
        ' A switch between the two radios counts as an edit and clears the spec-read state, like a
        ' combo change.
        Check仕様読込.Checked = False
        Check仕様読込.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        SiyoYomikomiChk = False
        ToolTip1.SetToolTip(Check仕様読込, "選択すると仕様読込ができます")
    End Sub

    ''' <summary>
    ''' Only recolours this pair of radios; unlike the wall radios, it leaves GroupBox5 and the
    ''' spec-read state untouched.
    ''' </summary>
    Private Sub Radio柱現況_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio柱補強.CheckedChanged, Radio柱現況.CheckedChanged
        If Radio柱現況.Checked = True Then
            Radio柱現況.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            Radio柱補強.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Else
            Radio柱現況.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Radio柱補強.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
    End Sub

    ''' <summary>
    ''' Sets all three rows to "1 不明". If that text matches a list item, the selection handler runs
    ''' for each row and the all-code-1 rule gives a total of 2.00.
    ''' </summary>
    Private Sub Button耐震Ｃｏｎ不明_Click(sender As Object, e As EventArgs) Handles Button耐震Ｃｏｎ不明.Click
        Combo耐震Ｃｏｎ1.Text = "1 不明"
        Combo耐震Ｃｏｎ2.Text = "1 不明"
        Combo耐震Ｃｏｎ3.Text = "1 不明"
        Check仕様読込.Checked = False
        Check仕様読込.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        SiyoYomikomiChk = False
        ToolTip1.SetToolTip(Check仕様読込, "選択すると仕様読込ができます")
    End Sub

End Class
