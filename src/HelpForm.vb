Option Strict Off
Option Explicit On
''' <summary>
''' Help window that maincad_Activated brings to the front while HelpFormChk is set.
''' </summary>
Public Class HelpForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "ヘルプ"
        Me.ClientSize = New System.Drawing.Size(320, 200)
    End Sub

End Class
