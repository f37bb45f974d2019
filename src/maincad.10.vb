' Handles form mouse events: unless JikuHyoji is 0 or 4, a mouse release ends a left-button drag
' and sets MouseIdoChk.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    Private Sub maincad_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Past this guard, a mouse press does nothing further.
        If JikuHyoji = 0 Or JikuHyoji = 4 Then Exit Sub

    End Sub

    Private Sub maincad_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

    End Sub

    Private Sub maincad_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If JikuHyoji = 0 Or JikuHyoji = 4 Then Exit Sub

        ' Only a left-button release clears IsDragging.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            IsDragging = False
        End If
        If JikuHyoji = 0 Or JikuHyoji = 4 Then
            Exit Sub
        Else
            ' Reached on any button's release once past the first guard.
            MouseIdoChk = True
        End If
    End Sub
End Class
