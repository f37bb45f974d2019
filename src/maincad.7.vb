' Event handlers for the drawing form's toolbar controls: a snap-mode radio group, a grid-division
' group, a toggle that shows walls deleted outside the perimeter line, and a floor selector. Each
' radio-group CheckedChanged handler identifies the raising control by its numeric Tag, resets
' every button in its group to Standard style, and gives the checked one Popup style. The handlers
' share form state such as PointStyle, GridBunkatu, GenHasiraKabeHyoji and GenHasiraKabeNo, update
' the status labels, and most finish by calling GamenSaihyoji to redraw. Setting one control from
' another handler, such as checking RadioButton当階, raises that control's own handler in turn.
Option Strict Off
Option Explicit On

Imports System.Math
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------------------------------------
    '    機能      :グリッドの分割数
    '--------------------------------------------------------------------------------
    '--------------------------------------
    '正投影（一般表示）切替
    Private Sub RadioButtonグループ３_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonフリー.CheckedChanged, RadioButtonグリッド.CheckedChanged, RadioButton交点.CheckedChanged, RadioButton端点.CheckedChanged, RadioButton直角点.CheckedChanged, RadioButton線上点.CheckedChanged, RadioButton中点.CheckedChanged
        ' Runs once for the button losing its check and once for the button gaining it; both runs
        ' reset all seven styles and hide the division panel, but only the run whose button is
        ' checked gets past the Exit Sub and applies a mode.
        Dim tagst
        '
        RadioButtonグリッド.FlatStyle = FlatStyle.Standard
        RadioButtonフリー.FlatStyle = FlatStyle.Standard
        RadioButton端点.FlatStyle = FlatStyle.Standard
        RadioButton交点.FlatStyle = FlatStyle.Standard
        RadioButton線上点.FlatStyle = FlatStyle.Standard
        RadioButton直角点.FlatStyle = FlatStyle.Standard
        RadioButton中点.FlatStyle = FlatStyle.Standard
        '
        ''メイン画面再表示
        Application.DoEvents()
        ' Hidden on every run and shown again only in the grid branch, so the division panel is
        ' visible only while grid snapping is selected.
        Panelグリッド分割.Visible = False
        ' Tag is read late bound, which Option Strict Off permits, and compared as a number; a tag
        ' outside 80 to 86 sets no mode but still reaches the redraw check.
        tagst = sender.tag
        If tagst = 80 Then
            ''グリッド
            If RadioButtonグリッド.Checked = False Then Exit Sub
            RadioButtonグリッド.FlatStyle = FlatStyle.Popup
            ''メイン画面再表示
            Application.DoEvents()
            Panelグリッド分割.Visible = True
            ' Status text follows whichever division button is already checked, so returning to
            ' grid mode reports the earlier choice; GridBunkatu itself is set only by the division
            ' handler.
            If RadioButton２分割.Checked = True Then
                ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ2分割"
            ElseIf RadioButton３分割.Checked = True Then
                ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ3分割"
            ElseIf RadioButton４分割.Checked = True Then
                ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ4分割"
            ElseIf RadioButton６分割.Checked = True Then
                ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ6分割"
            End If
            PointStyle = 3
        ElseIf tagst = 81 Then
            ''フリー
            If RadioButtonフリー.Checked = False Then Exit Sub
            RadioButtonフリー.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel4.Text = "フリー"
            PointStyle = 0
        ElseIf tagst = 82 Then
            ''端点
            If RadioButton端点.Checked = False Then Exit Sub
            RadioButton端点.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel4.Text = "端点"
            PointStyle = 1
        ElseIf tagst = 83 Then
            ''交点
            If RadioButton交点.Checked = False Then Exit Sub
            RadioButton交点.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel4.Text = "交点"
            PointStyle = 2
            ' KohTenSerch is called only when switching into intersection mode.
            KohTenSerch()
        ElseIf tagst = 84 Then
            ''線上点
            If RadioButton線上点.Checked = False Then Exit Sub
            RadioButton線上点.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel4.Text = "線上点"
            PointStyle = 5
        ElseIf tagst = 85 Then
            ''直角点
            If RadioButton直角点.Checked = False Then Exit Sub
            RadioButton直角点.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel4.Text = "直角点"
            PointStyle = 6
        ElseIf tagst = 86 Then
            ''中点
            If RadioButton中点.Checked = False Then Exit Sub
            RadioButton中点.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel4.Text = "中点"
            PointStyle = 4
        End If
        ' Redraw happens only when GRIDONCHK and DXF_HyojiChk are both False; with DXF_HyojiChk
        ' True the mode changes without redrawing.
        If GRIDONCHK = False Then
            If DXF_HyojiChk = True Then
            Else
                ''目的：グリッドが外れたのと、座標を合わせるため
                GamenSaihyoji()
            End If
        End If
        main_bord.Focus()
    End Sub
    '--------------------------------------
    '正投影（グリッド分割）切替
    Private Sub RadioButtonグループ４_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton２分割.CheckedChanged, RadioButton３分割.CheckedChanged, RadioButton４分割.CheckedChanged, RadioButton６分割.CheckedChanged
        Dim tagst
        '
        RadioButton２分割.FlatStyle = FlatStyle.Standard
        RadioButton３分割.FlatStyle = FlatStyle.Standard
        RadioButton４分割.FlatStyle = FlatStyle.Standard
        RadioButton６分割.FlatStyle = FlatStyle.Standard
        ''
        tagst = sender.tag
        If tagst = 90 Then
            ''２分割
            If RadioButton２分割.Checked = False Then Exit Sub
            RadioButton２分割.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ2分割"
            GridBunkatu = 2
        ElseIf tagst = 91 Then
            ''３分割
            If RadioButton３分割.Checked = False Then Exit Sub
            RadioButton３分割.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ3分割"
            GridBunkatu = 3
        ElseIf tagst = 92 Then
            ''４分割
            If RadioButton４分割.Checked = False Then Exit Sub
            RadioButton４分割.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ4分割"
            GridBunkatu = 4
        ElseIf tagst = 93 Then
            ''6分割
            If RadioButton６分割.Checked = False Then Exit Sub
            RadioButton６分割.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ6分割"
            GridBunkatu = 6
        End If
        GamenSaihyoji()
        main_bord.Focus()
    End Sub


    Private Sub Check表示切替_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check表示切替.CheckedChanged
        If Check表示切替.Checked = True Then
            Check表示切替.FlatStyle = FlatStyle.Popup
            一般表示ToolStripMenuItem.Checked = False
            外周ライン外削除確認ToolStripMenuItem.Checked = True
            ' Checking RadioButton当階 raises the floor handler, which resets the column/wall
            ' display state and redraws before this handler continues.
            If RadioButton当階.Checked = False Then
                RadioButton当階.Checked = True
                RadioButton下階.Checked = False
                RadioButton上階.Checked = False
            End If
            ' The empty branches mean the message appears only when the current floor's wall count
            ' is zero or Kaisu is not 1, 2 or 3; for example Kaisu = 2 with KabeData2Count = 0
            ' shows it, and the view still switches.
            If Kaisu = 1 And KabeData1Count > 0 Then
            ElseIf Kaisu = 2 And KabeData2Count > 0 Then
            ElseIf Kaisu = 3 And KabeData3Count > 0 Then
            Else
                MessageBox.Show("外周ライン外で、削除された壁は、有りません。" + vbCr + vbCr +
                                "または、「編集」「外周ライン外ＤＡＴＡ削除」が" + vbCr +
                                "行われていません。" + vbCr, "情報",
                                MessageBoxButtons.OK, MessageBoxIcon.Question,
                                MessageBoxDefaultButton.Button1)
            End If
            If WorkStyle = 6 Then
                ToolStripStatusLabel1.Text = "　左クリックで、編集壁・補助線指定　Shift＋左クリックで、削除壁等復活"
            End If
        Else
            Check表示切替.FlatStyle = FlatStyle.Standard
            一般表示ToolStripMenuItem.Checked = True
            外周ライン外削除確認ToolStripMenuItem.Checked = False
        End If
        GamenSaihyoji()
    End Sub

    Private Sub RadioButtonグループ５_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton上階.CheckedChanged, RadioButton当階.CheckedChanged, RadioButton下階.CheckedChanged
        Dim tagst
        RadioButton下階.FlatStyle = FlatStyle.Standard
        RadioButton当階.FlatStyle = FlatStyle.Standard
        RadioButton上階.FlatStyle = FlatStyle.Standard
        tagst = sender.tag
        ' Tags 95, 96 and 97 select the lower, current and upper floor.
        If tagst = 95 Then
            ''下階
            If RadioButton下階.Checked = False Then Exit Sub
            RadioButton下階.FlatStyle = FlatStyle.Popup
            ' Unchecking the toggle raises its handler, which restores the general display menu
            ' state and redraws, so viewing another floor ends the deleted-wall view.
            Check表示切替.Checked = False
        ElseIf tagst = 96 Then
            ''当階
            If RadioButton当階.Checked = False Then Exit Sub
            RadioButton当階.FlatStyle = FlatStyle.Popup
        ElseIf tagst = 97 Then
            ''上階
            If RadioButton上階.Checked = False Then Exit Sub
            RadioButton上階.FlatStyle = FlatStyle.Popup
            Check表示切替.Checked = False
        End If
        main_bord.Focus()
        ' Every floor change restarts the pair at True and 1, which the Click handler below
        ' depends on.
        GenHasiraKabeHyoji = True
        GenHasiraKabeNo = 1
        GamenSaihyoji()
    End Sub

    Private Sub RadioButton上下階_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton下階.Click, RadioButton上階.Click
        ' A click that newly checks a button raises CheckedChanged before Click, so the first
        ' click only moves GenHasiraKabeNo from 1 to 2; later clicks on the already checked button
        ' raise Click alone and flip GenHasiraKabeHyoji, for example True to False then back to
        ' True, redrawing each time.
        If GenHasiraKabeNo = 1 Then
            GenHasiraKabeNo = 2
        Else
            If GenHasiraKabeHyoji = True Then
                GenHasiraKabeHyoji = False
            Else
                GenHasiraKabeHyoji = True
            End If
            GamenSaihyoji()
        End If
    End Sub
End Class
