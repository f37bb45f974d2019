' Draws wall-related marks for the floor held in Kaisu onto the shared Graphics g, walking CadData
' entries 1 to LineCount twice. Column 0 picks the kind of mark, column 8 the floor, columns 1 to
' 4 the end points, and column 27 a sub-kind for kind 4. The first pass draws kinds 74 and 75 as
' outlined bands. The second pass draws kinds 4, 6, 8 and 9, and TaiShindanKOHO changes how kind 4
' looks. Both passes share one pen, whose width is set before each use, and one brush, and both
' are disposed at the end.
Option Strict Off
Option Explicit On
Partial Public Class maincad
	Inherits System.Windows.Forms.Form

	Private Sub KabeHiHyoji1() '一請求→火打梁指示記号描画・・・・・・・・・・・・・・・・・・・・・・・・版I
		
		' The pen and the fill brush use the same grey. The pen width changes per kind, so each
		' branch that draws with the pen sets the width first.
		Dim ibPen As Pen = New Drawing.Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
		Dim myBrush4 As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))
		Dim Out(6) As Integer
		Dim Rect As Rectangle
		
		
		' With LineCount 0 nothing is drawn, but the pen and brush are still disposed.
		If LineCount <> 0 Then
			For i As Integer = 1 To LineCount
				If Val(CadData(i, 8)) = Kaisu And (Val(CadData(i, 0)) = 74 Or Val(CadData(i, 0)) = 75) Then
					ibPen.Width = 20
					' An axis-aligned segment becomes a rectangle 150 wide, centred on the
					' segment. All four Rect fields are set again for each entry, so no values
					' carry over from an earlier one.
					If Val(CadData(i, 1)) = Val(CadData(i, 3)) Then
						Rect.X = CInt(Int(Val(CadData(i, 1))) - 75)
						Rect.Y = CInt(Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4)))))
						Rect.Width = 150
						Rect.Height = CInt(Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4)))))
						g.DrawRectangle(ibPen, Rect)
					ElseIf Val(CadData(i, 2)) = Val(CadData(i, 4)) Then
						Rect.X = CInt(Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3)))))
						Rect.Y = CInt(Int(Val(CadData(i, 2))) - 75)
						Rect.Width = CInt(Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3)))))
						Rect.Height = 150
						g.DrawRectangle(ibPen, Rect)
					Else
						' For a slanted segment, (Deg1, Deg1Ver) is its direction, and Ratio
						' scales it to length 75. That makes (Out(6), -Out(5)) a perpendicular
						' offset of 75. Example: (0,0) to (300,400) gives -300 and -400, length
						' 500, Ratio 0.15, Out(5) -45, Out(6) -60, so the offset is (-60, 45). The
						' length is never zero here because both coordinates differ.
						Dim Deg1, Deg1Ver, Ratio As Object
						Deg1 = Val(CadData(i, 1)) - Val(CadData(i, 3))
						Deg1Ver = Val(CadData(i, 2)) - Val(CadData(i, 4))
						Ratio = 75 / Math.Sqrt(Deg1 ^ 2 + Deg1Ver ^ 2)
						For j As Integer = 1 To 4
							Out(j) = CInt(Int(Val(CadData(i, j))))
						Next
						Out(5) = CInt(Int(Deg1 * Ratio))
						Out(6) = CInt(Int(Deg1Ver * Ratio))
						' These are the two sides of the band, parallel to the segment.
						g.DrawLine(ibPen, (Out(1) + Out(6)), (Out(2) - Out(5)), (Out(3) + Out(6)), (Out(4) - Out(5)))
						g.DrawLine(ibPen, (Out(1) - Out(6)), (Out(2) + Out(5)), (Out(3) - Out(6)), (Out(4) + Out(5)))
						
						' The end caps close the band into a rotated rectangle, matching the
						' axis-aligned case.
						g.DrawLine(ibPen, (Out(1) + Out(6)), (Out(2) - Out(5)), (Out(1) - Out(6)), (Out(2) + Out(5)))
						g.DrawLine(ibPen, (Out(3) + Out(6)), (Out(4) - Out(5)), (Out(3) - Out(6)), (Out(4) + Out(5)))
					End If
				End If
			Next
			For i As Integer = 1 To LineCount
				' When TaiShindanKOHO is 3, kind 4 is drawn like kinds 74 and 75 but with a pen of
				' width 40.
				If TaiShindanKOHO = 3 Then
					If Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 4 Then
						ibPen.Width = 40
						If Val(CadData(i, 1)) = Val(CadData(i, 3)) Then
							Rect.X = CInt(Int(Val(CadData(i, 1))) - 75)
							Rect.Y = CInt(Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4)))))
							Rect.Width = 150
							Rect.Height = CInt(Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4)))))
							g.DrawRectangle(ibPen, Rect)
						ElseIf Val(CadData(i, 2)) = Val(CadData(i, 4)) Then
							Rect.X = CInt(Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3)))))
							Rect.Y = CInt(Int(Val(CadData(i, 2))) - 75)
							Rect.Width = CInt(Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3)))))
							Rect.Height = 150
							g.DrawRectangle(ibPen, Rect)
						Else
							Dim Deg1, Deg1Ver, Ratio As Object
							Deg1 = Val(CadData(i, 1)) - Val(CadData(i, 3))
							Deg1Ver = Val(CadData(i, 2)) - Val(CadData(i, 4))
							Ratio = 75 / Math.Sqrt(Deg1 ^ 2 + Deg1Ver ^ 2)
							For j As Integer = 1 To 4
								Out(j) = CInt(Int(Val(CadData(i, j))))
							Next
							Out(5) = CInt(Int(Deg1 * Ratio))
							Out(6) = CInt(Int(Deg1Ver * Ratio))
							g.DrawLine(ibPen, (Out(1) + Out(6)), (Out(2) - Out(5)), (Out(3) + Out(6)), (Out(4) - Out(5)))
							g.DrawLine(ibPen, (Out(1) - Out(6)), (Out(2) + Out(5)), (Out(3) - Out(6)), (Out(4) + Out(5)))
							
							g.DrawLine(ibPen, (Out(1) + Out(6)), (Out(2) - Out(5)), (Out(1) - Out(6)), (Out(2) + Out(5)))
							g.DrawLine(ibPen, (Out(3) + Out(6)), (Out(4) - Out(5)), (Out(3) - Out(6)), (Out(4) + Out(5)))
						End If
					End If
				Else
					If Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 4 Then
						' Kind 4 is otherwise a width-80 line with a filled 160 square on each
						' end. If column 27 is 58 or 59, it is instead a thin band of half-width
						' 65 with the same squares.
						If Val(CadData(i, 27)) <> 58 And Val(CadData(i, 27)) <> 59 Then
							ibPen.Width = 80
							For j As Integer = 1 To 4
								Out(j) = CInt(Int(Val(CadData(i, j))))
							Next
							g.DrawLine(ibPen, Out(1), Out(2), Out(3), Out(4))
							g.FillRectangle(myBrush4, Out(1) - 80, Out(2) - 80, 160, 160)
							g.FillRectangle(myBrush4, Out(3) - 80, Out(4) - 80, 160, 160)
						Else
							ibPen.Width = 20
							If Val(CadData(i, 1)) = Val(CadData(i, 3)) Then
								Rect.X = CInt(Int(Val(CadData(i, 1))) - 65)
								Rect.Y = CInt(Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4)))))
								Rect.Width = 130
								Rect.Height = CInt(Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4)))))
								g.DrawRectangle(ibPen, Rect)
							ElseIf Val(CadData(i, 2)) = Val(CadData(i, 4)) Then
								Rect.X = CInt(Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3)))))
								Rect.Y = CInt(Int(Val(CadData(i, 2))) - 65)
								Rect.Width = CInt(Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3)))))
								Rect.Height = 130
								g.DrawRectangle(ibPen, Rect)
							Else
								Dim Deg1, Deg1Ver, Ratio As Object
								Deg1 = Val(CadData(i, 1)) - Val(CadData(i, 3))
								Deg1Ver = Val(CadData(i, 2)) - Val(CadData(i, 4))
								Ratio = 65 / Math.Sqrt(Deg1 ^ 2 + Deg1Ver ^ 2)
								For j As Integer = 1 To 4
									Out(j) = CInt(Int(Val(CadData(i, j))))
								Next
								Out(5) = CInt(Int(Deg1 * Ratio))
								Out(6) = CInt(Int(Deg1Ver * Ratio))
								g.DrawLine(ibPen, (Out(1) + Out(6)), (Out(2) - Out(5)), (Out(3) + Out(6)), (Out(4) - Out(5)))
								g.DrawLine(ibPen, (Out(1) - Out(6)), (Out(2) + Out(5)), (Out(3) - Out(6)), (Out(4) + Out(5)))
							End If
							' Out is reloaded here because the axis-aligned branches above never
							' set it.
							For j As Integer = 1 To 4
								Out(j) = CInt(Int(Val(CadData(i, j))))
							Next
							g.FillRectangle(myBrush4, Out(1) - 80, Out(2) - 80, 160, 160)
							g.FillRectangle(myBrush4, Out(3) - 80, Out(4) - 80, 160, 160)
						End If
					ElseIf Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 6 Then
						For j As Integer = 1 To 2
							Out(j) = CInt(Int(Val(CadData(i, j))))
						Next
						g.FillRectangle(myBrush4, Out(1) - 80, Out(2) - 80, 160, 160)
					ElseIf Val(CadData(i, 0)) = 8 Then '2006/03/17 筋交い貫通記号追加
						If Check非木造割増.Checked = True And Kaisu = 1 Then
							'何も描画しない
						Else
							ibPen.Width = 1
							For j As Integer = 1 To 2
								Out(j) = CInt(Int(Val(CadData(i, j))))
							Next
							g.DrawEllipse(ibPen, Out(1) - 250, Out(2) - 250, 250 * 2, 250 * 2)
						End If
					ElseIf Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 9 Then
						ibPen.Width = 1
						For j As Integer = 1 To 2
							Out(j) = CInt(Int(Val(CadData(i, j))))
						Next
						g.DrawRectangle(ibPen, Out(1) - 280, Out(2) - 280, 280 * 2, 280 * 2)
					End If
				End If
			Next
		End If
		
		' The pen and brush are created on every call, so they are released here.
		ibPen.Dispose()
		myBrush4.Dispose()
	End Sub

End Class
