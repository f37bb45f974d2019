Option Strict Off
Option Explicit On
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Owner-draw handler that zokuseihensyu_Load attaches to the strength, joint, foundation and
    ''' room-name combos; it draws the items as maincad does for its own combos.
    ''' </summary>
    Private Sub Combo耐震Ｃｏｎ1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        maincad.Combo屋根仕様_DrawItem(sender, e)
    End Sub

End Class
