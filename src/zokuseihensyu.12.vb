' Keeps the wall and opening options on this form consistent as radio buttons change. Each handler
' is shared by a set of radio buttons and branches on the sender's Tag, so the Tag values on those
' buttons decide which branch runs. For the X and Y directions, the chosen option does four
' things. It highlights its own button, enables or disables the dependent thickness and length
' buttons and their group boxes, and writes the WKabeAtu, WHutanHaba and WSantei fields for that
' direction, which the rest of this class shares. The opening-width choice likewise controls the
' opening-type buttons, and their own handler resets their look.
Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler does not test sender.Checked, so it also runs for the button being cleared, and
    ''' the final controls and fields come from whichever call runs last. A Tag other than 0, 1 or 2
    ''' changes nothing.
    ''' </summary>
    Private Sub Radio垂腰壁X_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio垂腰壁X1.CheckedChanged, Radio垂腰壁X2.CheckedChanged, Radio垂腰壁X3.CheckedChanged
        If sender.tag = 0 Then
            ' Pale cyan (R192, G255, B255) marks the chosen button, while the other two go back to
            ' the system control color.
            Radio垂腰壁X1.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Radio垂腰壁X2.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁X3.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂壁厚X1.Enabled = True
            Radio垂壁厚X2.Enabled = True
            Radio垂壁厚X3.Enabled = True
            Radio垂壁厚X4.Enabled = True
            Radio垂壁厚X5.Enabled = True
            Radio垂壁厚X6.Enabled = True
            Radio垂壁LX1.Enabled = True
            Radio垂壁LX2.Enabled = True
            ' Each time tag 0 or 1 runs, the first thickness and first length options are
            ' re-selected. For example, moving from X1 to X2 throws away any other thickness or
            ' length the user had picked.
            Radio垂壁厚X1.Checked = True
            Radio垂壁LX1.Checked = True
            GroupBox10.Enabled = True
            Group垂壁Ｘ.Enabled = True
            Group垂壁ＸＬ.Enabled = True
            ' Tags 0 and 1 set the same state except for WSanteiX, which is 1 here and 2 in the
            ' next branch.
            WKabeAtuX = 1
            WHutanHabaX = 1
            WSanteiX = 1
        ElseIf sender.tag = 1 Then
            Radio垂腰壁X1.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁X2.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Radio垂腰壁X3.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂壁厚X1.Enabled = True
            Radio垂壁厚X2.Enabled = True
            Radio垂壁厚X3.Enabled = True
            Radio垂壁厚X4.Enabled = True
            Radio垂壁厚X5.Enabled = True
            Radio垂壁厚X6.Enabled = True
            Radio垂壁LX1.Enabled = True
            Radio垂壁LX2.Enabled = True
            Radio垂壁厚X1.Checked = True
            Radio垂壁LX1.Checked = True
            GroupBox10.Enabled = True
            Group垂壁Ｘ.Enabled = True
            Group垂壁ＸＬ.Enabled = True
            WKabeAtuX = 1
            WHutanHabaX = 1
            WSanteiX = 2
        ElseIf sender.tag = 2 Then
            Radio垂腰壁X1.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁X2.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁X3.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            ' Tag 2 turns the dependent choices off entirely. Each button is disabled and
            ' unchecked one by one so that none stays selected while unusable, and all three X
            ' fields drop to 0.
            Radio垂壁厚X1.Enabled = False
            Radio垂壁厚X2.Enabled = False
            Radio垂壁厚X3.Enabled = False
            Radio垂壁厚X4.Enabled = False
            Radio垂壁厚X5.Enabled = False
            Radio垂壁厚X6.Enabled = False
            Radio垂壁LX1.Enabled = False
            Radio垂壁LX2.Enabled = False
            Radio垂壁厚X1.Checked = False
            Radio垂壁厚X2.Checked = False
            Radio垂壁厚X3.Checked = False
            Radio垂壁厚X4.Checked = False
            Radio垂壁厚X5.Checked = False
            Radio垂壁厚X6.Checked = False
            Radio垂壁LX1.Checked = False
            Radio垂壁LX2.Checked = False
            GroupBox10.Enabled = False
            Group垂壁Ｘ.Enabled = False
            Group垂壁ＸＬ.Enabled = False
            WKabeAtuX = 0
            WHutanHabaX = 0
            WSanteiX = 0
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the X handler for the Y direction, using the Y buttons, GroupBox13 and the Y fields.
    ''' WSanteiY becomes 1 for tag 0, 2 for tag 1 and 0 for tag 2.
    ''' </summary>
    Private Sub Radio垂腰壁Y_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio垂腰壁Y1.CheckedChanged, Radio垂腰壁Y2.CheckedChanged, Radio垂腰壁Y3.CheckedChanged
        If sender.tag = 0 Then
            Radio垂腰壁Y1.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Radio垂腰壁Y2.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁Y3.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂壁厚Y1.Enabled = True
            Radio垂壁厚Y2.Enabled = True
            Radio垂壁厚Y3.Enabled = True
            Radio垂壁厚Y4.Enabled = True
            Radio垂壁厚Y5.Enabled = True
            Radio垂壁厚Y6.Enabled = True
            Radio垂壁LY1.Enabled = True
            Radio垂壁LY2.Enabled = True
            ' As in the X handler, entering tag 0 or 1 resets the Y thickness and length to their
            ' first options.
            Radio垂壁厚Y1.Checked = True
            Radio垂壁LY1.Checked = True
            GroupBox13.Enabled = True
            Group垂壁Ｙ.Enabled = True
            Group垂壁ＹＬ.Enabled = True
            WKabeAtuY = 1
            WHutanHabaY = 1
            WSanteiY = 1
        ElseIf sender.tag = 1 Then
            Radio垂腰壁Y1.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁Y2.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Radio垂腰壁Y3.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂壁厚Y1.Enabled = True
            Radio垂壁厚Y2.Enabled = True
            Radio垂壁厚Y3.Enabled = True
            Radio垂壁厚Y4.Enabled = True
            Radio垂壁厚Y5.Enabled = True
            Radio垂壁厚Y6.Enabled = True
            Radio垂壁LY1.Enabled = True
            Radio垂壁LY2.Enabled = True
            Radio垂壁厚Y1.Checked = True
            Radio垂壁LY1.Checked = True
            GroupBox13.Enabled = True
            Group垂壁Ｙ.Enabled = True
            Group垂壁ＹＬ.Enabled = True
            WKabeAtuY = 1
            WHutanHabaY = 1
            WSanteiY = 2
        ElseIf sender.tag = 2 Then
            Radio垂腰壁Y1.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁Y2.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁Y3.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Radio垂壁厚Y1.Enabled = False
            Radio垂壁厚Y2.Enabled = False
            Radio垂壁厚Y3.Enabled = False
            Radio垂壁厚Y4.Enabled = False
            Radio垂壁厚Y5.Enabled = False
            Radio垂壁厚Y6.Enabled = False
            Radio垂壁LY1.Enabled = False
            Radio垂壁LY2.Enabled = False
            ' Clearing every Y thickness and length button leaves nothing selected, which matches
            ' the Y fields being set to 0 below.
            Radio垂壁厚Y1.Checked = False
            Radio垂壁厚Y2.Checked = False
            Radio垂壁厚Y3.Checked = False
            Radio垂壁厚Y4.Checked = False
            Radio垂壁厚Y5.Checked = False
            Radio垂壁厚Y6.Checked = False
            Radio垂壁LY1.Checked = False
            Radio垂壁LY2.Checked = False
            GroupBox13.Enabled = False
            Group垂壁Ｙ.Enabled = False
            Group垂壁ＹＬ.Enabled = False
            WKabeAtuY = 0
            WHutanHabaY = 0
            WSanteiY = 0
        End If
    End Sub

    Private Sub Radio接仕変_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio接仕変1.CheckedChanged, Radio接仕変2.CheckedChanged, Radio接仕変3.CheckedChanged, Radio接仕変4.CheckedChanged

    End Sub

    Private Sub Radio基仕変_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio基仕変1.CheckedChanged, Radio基仕変2.CheckedChanged, Radio基仕変3.CheckedChanged
    End Sub

    Private Sub Radio劣変_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio劣変1.CheckedChanged, Radio劣変2.CheckedChanged, Radio劣変3.CheckedChanged
    End Sub

    Private Sub Radio開口幅_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio開口幅1.CheckedChanged, Radio開口幅2.CheckedChanged
        ' Tag 0 clears and disables both opening-type buttons. Tag 1 only enables them and checks
        ' neither, so no opening type is selected until the user picks one.
        If sender.tag = 0 Then
            ' Unchecking a checked button raises its CheckedChanged event, so this line also runs
            ' the opening-type handler below.
            Radio開口種1.Checked = False
            Radio開口種2.Checked = False
            Radio開口種1.Enabled = False
            Radio開口種2.Enabled = False
        ElseIf sender.tag = 1 Then
            Radio開口種1.Enabled = True
            Radio開口種2.Enabled = True
        End If
    End Sub

    Private Sub Radio開口種_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio開口種1.CheckedChanged, Radio開口種2.CheckedChanged
        ' Both buttons get Standard style whichever one raised the event, including when the
        ' opening-width handler clears them.
        Radio開口種1.FlatStyle = FlatStyle.Standard
        Radio開口種2.FlatStyle = FlatStyle.Standard
    End Sub

End Class
