Option Strict Off
Option Explicit On
''' <summary>
''' Splash window that maincad_Load shows while the program starts, and closes again.
''' </summary>
Public Class Start
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label名称 As System.Windows.Forms.Label

    Public Sub New()
        Me.Label名称 = New System.Windows.Forms.Label
        Me.Label名称.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label名称.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label名称.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.0!)
        ' VERSION and VERSIONSUB are joined with no separator between them, on the line under the
        ' program name.
        Me.Label名称.Text = "耐震診断Converter5" & vbCrLf & VERSION & VERSIONSUB
        Me.ClientSize = New System.Drawing.Size(320, 120)
        Me.Controls.Add(Me.Label名称)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' With no control box the user cannot close the splash, so it goes away only when the
        ' program's own code closes it.
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    End Sub

End Class
