Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tags 10 to 19 are the wall colour codes that 設定 and the wall input store in column 9.
    ''' </summary>
    Private Sub Radio色_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio色0.CheckedChanged, Radio色1.CheckedChanged, Radio色2.CheckedChanged, Radio色3.CheckedChanged, Radio色4.CheckedChanged, Radio色5.CheckedChanged, Radio色6.CheckedChanged, Radio色7.CheckedChanged, Radio色8.CheckedChanged, Radio色9.CheckedChanged
        If sender.Checked Then KabeIro = sender.tag
    End Sub

    ''' <summary>
    ''' Tags 0 to 5 are the column size classes stored in column 29.
    ''' </summary>
    Private Sub Radio柱_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio柱1.CheckedChanged, Radio柱2.CheckedChanged, Radio柱3.CheckedChanged, Radio柱4.CheckedChanged, Radio柱5.CheckedChanged, Radio柱6.CheckedChanged
        If sender.Checked Then HasiraHaba = sender.tag
    End Sub

    ''' <summary>
    ''' Tag 1 is a hanging wall only, tag 2 a hanging and waist wall (column 28).
    ''' </summary>
    Private Sub Radio垂壁_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio垂壁1.CheckedChanged, Radio垂壁2.CheckedChanged
        If sender.Checked Then TareKosiBetu = sender.tag
    End Sub

    ''' <summary>
    ''' Tags 0 to 5 are the strength classes stored in column 29.
    ''' </summary>
    Private Sub Radio垂壁耐_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio垂壁耐1.CheckedChanged, Radio垂壁耐2.CheckedChanged, Radio垂壁耐3.CheckedChanged, Radio垂壁耐4.CheckedChanged, Radio垂壁耐5.CheckedChanged, Radio垂壁耐6.CheckedChanged
        If sender.Checked Then TarekabeAtu = sender.tag
    End Sub

    ''' <summary>
    ''' While checked, a click on a wall loads its spec into this dialog (壁仕様読込).
    ''' </summary>
    Private Sub Check仕様読込_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check仕様読込.CheckedChanged
        SiyoYomikomiChk = Check仕様読込.Checked
        If Check仕様読込.Checked = True Then
            Check仕様読込.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Else
            Check仕様読込.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        End If
    End Sub

    ''' <summary>
    ''' Empties the three slots, which 設定 stores as -1 (no spec).
    ''' </summary>
    Private Sub Button耐震Ｃｏｎクリア_Click(sender As Object, e As EventArgs) Handles Button耐震Ｃｏｎクリア.Click
        Combo耐震Ｃｏｎ1.SelectedIndex = -1
        Combo耐震Ｃｏｎ2.SelectedIndex = -1
        Combo耐震Ｃｏｎ3.SelectedIndex = -1
        Label耐震Ｃｏｎ1.Visible = True
        Label耐震Ｃｏｎ2.Visible = True
        Label耐震Ｃｏｎ3.Visible = True
        Text耐力1.Visible = False
        Text耐力2.Visible = False
        Text耐力3.Visible = False
        Check仕様読込.Checked = False
        Check仕様読込.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        SiyoYomikomiChk = False
        ToolTip1.SetToolTip(Check仕様読込, "選択すると仕様読込ができます")
    End Sub

    ''' <summary>
    ''' Keeps the calculator (zokuseihensyu1, mode 3) beside this dialog.
    ''' </summary>
    Private Sub zokuseihensyu_Move(sender As Object, e As EventArgs) Handles Me.Move
        If ZokuseiHensyu1FormChk = True And FromZokuseiHensyu1 = 3 Then
            zokuseihensyu1.Left = Me.Left + Me.Width + 10
            zokuseihensyu1.Top = Me.Top
        End If
    End Sub

    Private Sub Text壁内法高_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text壁内法高.Enter, Text斜め軸増減.Enter, Text斜め軸長.Enter, TextＸ座標オフセット.Enter, TextＸ座標基準.Enter, TextＸ方向増減.Enter, TextＸ方向長.Enter, TextＹ座標オフセット.Enter, TextＹ座標基準.Enter, TextＹ方向増減.Enter, TextＹ方向長.Enter
        sender.SelectAll()
        ' Entering by mouse click sets the flag, so MouseDown selects the text again instead of
        ' leaving just a caret.
        If Control.MouseButtons <> Windows.Forms.MouseButtons.None Then
            m_bFlag = True
        End If
    End Sub

    Private Sub Text壁内法高_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Text壁内法高.MouseDown, Text斜め軸増減.MouseDown, Text斜め軸長.MouseDown, TextＸ座標オフセット.MouseDown, TextＸ座標基準.MouseDown, TextＸ方向増減.MouseDown, TextＸ方向長.MouseDown, TextＹ座標オフセット.MouseDown, TextＹ座標基準.MouseDown, TextＹ方向増減.MouseDown, TextＹ方向長.MouseDown
        If (m_bFlag) Then
            sender.SelectAll()
        End If
        m_bFlag = False
    End Sub

End Class
