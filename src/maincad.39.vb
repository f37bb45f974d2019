Option Strict Off
Option Explicit On
Partial Public Class maincad
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Draws a red line on g between the points at index 0 and index 1 of SankakuX and SankakuY.
	''' </summary>
	Private Sub SankakuLine()
		Dim xp(4) As Integer
		Dim myPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
		
		On Error Resume Next
		
		' Int floors each coordinate, so 2.7 becomes 2 and -2.3 becomes -3; xp(0) is never used.
		xp(1) = Int(SankakuX(0))
		xp(2) = Int(SankakuY(0))
		xp(3) = Int(SankakuX(1))
		xp(4) = Int(SankakuY(1))
		
		g.DrawLine(myPen, xp(1), xp(2), xp(3), xp(4))
		myPen.Dispose()
		
	End Sub
	
End Class
