Option Strict Off
Option Explicit On
''' <summary>
''' Non-modal window of the parallel copy/move tool (WorkStyle 18). maincad disables its menus,
''' input panels, toolbar and board and then shows it; while it is open the board takes the
''' picks, each of which reads the distance in Text平行距離 and copies (CopyMoveChk 0) or moves
''' (CopyMoveChk 1) the picked line. Closing it (right click on the board or its close box) gives
''' back what maincad disabled and returns to the select tool.
''' </summary>
Public Class OffsetBord
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label平行距離 As System.Windows.Forms.Label
    Friend WithEvents Text平行距離 As System.Windows.Forms.TextBox
    Friend WithEvents Radio複写 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio移動 As System.Windows.Forms.RadioButton

    Public Sub New()
        Me.Label平行距離 = New System.Windows.Forms.Label
        Me.Text平行距離 = New System.Windows.Forms.TextBox
        Me.Radio複写 = New System.Windows.Forms.RadioButton
        Me.Radio移動 = New System.Windows.Forms.RadioButton
        Me.Label平行距離.Text = "距離(mm)"
        Me.Label平行距離.SetBounds(8, 12, 64, 20)
        Me.Text平行距離.SetBounds(76, 10, 80, 20)
        Me.Text平行距離.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Radio複写.Text = "複写"
        Me.Radio複写.Tag = 0
        Me.Radio複写.Checked = True
        Me.Radio複写.SetBounds(8, 40, 70, 20)
        Me.Radio移動.Text = "移動"
        Me.Radio移動.Tag = 1
        Me.Radio移動.SetBounds(86, 40, 70, 20)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label平行距離, Me.Text平行距離, Me.Radio複写, Me.Radio移動})
        Me.Text = "平行複写・移動"
        Me.ClientSize = New System.Drawing.Size(170, 70)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.ShowInTaskbar = False
        Me.TopMost = True
    End Sub

    Private Sub OffsetBord_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OffsetFormChk = True
        HeikoHukusyaChk = True
        CopyMoveChk = 0
        '図面で線を選択できるようにする
        maincad.main_bord.Enabled = True
    End Sub

    Private Sub Radio複写_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio複写.CheckedChanged, Radio移動.CheckedChanged
        If sender.Checked = True Then CopyMoveChk = sender.Tag
    End Sub

    Private Sub OffsetBord_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        OffsetFormChk = False
        HeikoHukusyaChk = False
        With maincad
            .ファイルToolStripMenuItem.Enabled = True
            .読込履歴ToolStripMenuItem.Enabled = True
            .編集ToolStripMenuItem.Enabled = True
            .表示ToolStripMenuItem.Enabled = True
            .環境設定ToolStripMenuItem.Enabled = True
            .ヘルプToolStripMenuItem.Enabled = True
            .Panel入力状態.Enabled = True
            .GroupBox1.Enabled = True
            .GroupBox2.Enabled = True
            .ToolStrip1.Enabled = True
            .main_bord.Enabled = True
            '閉じるボタンで閉じた時も選択に戻す
            If WorkStyle = 18 Then .RadioButton選択.Checked = True
        End With
    End Sub

End Class
