' Draws one floor's walls, room lines and imported DXF geometry onto the shared Graphics g, for
' the floor chosen by Kaisu. Each routine scans a row-per-element string table (CadData, or
' DxfData1 to DxfData3), converts the columns with Val, and draws matching rows with a pen it
' creates and disposes itself. In CadData, column 0 holds the element type, column 8 the floor,
' and columns 1 to 4 the endpoints x1, y1, x2, y2. The Syokyo routines stroke the same type-11
' rows with a wide red pen or narrower white pens, so the last one called decides what shows.
Option Strict Off
Option Explicit On
Partial Public Class maincad
	Inherits System.Windows.Forms.Form
	Private Sub HeyaSyokyoHyoji()
		Dim i As Integer
		Dim X(4) As Integer
		Dim p As Integer
		Dim AsPen As System.Drawing.Pen
		Dim MrColor As System.Drawing.Color
		' Rows are indexed from 1 to LineCount, so row 0 and X(0) are never used; Int floors each
		' coordinate, turning -2.5 into -3.
		MrColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
		AsPen = New System.Drawing.Pen(MrColor)
		' At 60 this pen is wider than the 40 used by the white HiHyoji variants below.
		AsPen.Width = 60
		If LineCount > 0 Then
			For i = 1 To LineCount
				If Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 11 Then
					For p = 1 To 4
						X(p) = Int(Val(CadData(i, p)))
					Next p
					g.DrawLine(AsPen, X(1), X(2), X(3), X(4))
				End If
			Next i
		End If
		AsPen.Dispose()
	End Sub
	Private Sub HeyaSyokyoHiHyoji1()
		Dim i As Integer
		Dim X(4) As Integer
		Dim p As Integer
		Dim AsPen As System.Drawing.Pen
		Dim MrColor As System.Drawing.Color
		' Same row filter as HeyaSyokyoHyoji, but with a near-white colour and a narrower pen, so
		' these lines are painted over in a pale tone.
		MrColor = System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255))
		AsPen = New System.Drawing.Pen(MrColor)
		AsPen.Width = 40
		If LineCount > 0 Then
			For i = 1 To LineCount
				If Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 11 Then
					For p = 1 To 4
						X(p) = Int(Val(CadData(i, p)))
					Next p
					g.DrawLine(AsPen, X(1), X(2), X(3), X(4))
				End If
			Next i
		End If
		AsPen.Dispose()
	End Sub
	Private Sub HeyaSyokyoHiHyoji2()
		Dim i As Integer
		Dim X(4) As Integer
		Dim p As Integer
		Dim AsPen As System.Drawing.Pen
		Dim MrColor As System.Drawing.Color
		' Identical to HeyaSyokyoHiHyoji1 except the colour is pure white.
		MrColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
		AsPen = New System.Drawing.Pen(MrColor)
		AsPen.Width = 40
		If LineCount > 0 Then
			For i = 1 To LineCount
				If Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 11 Then
					For p = 1 To 4
						X(p) = Int(Val(CadData(i, p)))
					Next p
					g.DrawLine(AsPen, X(1), X(2), X(3), X(4))
				End If
			Next i
		End If
		AsPen.Dispose()
	End Sub
	Private Sub HeyaSyokyoHiHyoji3()
		'ＲＣの上下柱　壁の開口を隠す下線
		Dim i As Integer
		Dim X(4) As Integer
		Dim p As Integer
		Dim mkaisu As Integer
		Dim AsPen As System.Drawing.Pen
		Dim MrColor As System.Drawing.Color
		MrColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
		AsPen = New System.Drawing.Pen(MrColor)
		AsPen.Width = 40
		' The floor moves off Kaisu only in this mode: for Kaisu 2, the lower radio gives floor 1
		' and the upper gives floor 3. If neither radio is checked, mkaisu keeps its default of 0.
		If GenHasiraKabeNo = 2 And GenHasiraKabeHyoji = False Then
			If RadioButton下階.Checked = True Then
				mkaisu = Kaisu - 1
			ElseIf RadioButton上階.Checked = True Then
				mkaisu = Kaisu + 1
			End If
		Else : mkaisu = Kaisu
		End If
		If LineCount > 0 Then
			For i = 1 To LineCount
				If Val(CadData(i, 8)) = mkaisu And Val(CadData(i, 0)) = 11 Then
					For p = 1 To 4
						X(p) = Int(Val(CadData(i, p)))
					Next p
					g.DrawLine(AsPen, X(1), X(2), X(3), X(4))
				End If
			Next i
		End If
		AsPen.Dispose()
	End Sub
	Private Sub HeyaHiHyoji()
		Dim mMoji As String = ""
		Dim AsPen As System.Drawing.Pen
		Dim MrColor As System.Drawing.Color
		
		Dim i As Integer
		Dim X(4) As Integer
		Dim p As Integer
		
		MrColor = System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204))
		AsPen = New System.Drawing.Pen(MrColor)
		' The pen is created before this check, so it is disposed on the early exit as well.
		If LineCount = 0 Then AsPen.Dispose() : Exit Sub
		For i = 1 To LineCount
			' Only types 2 and 5 on the current floor are drawn; rows of other types are skipped
			' in both branches.
			If Val(CadData(i, 8)) = Kaisu Then
				If WorkSentakuSyile = 5 Then			'部分塗りつぶし処理
					mMoji = ""
					' mMoji takes column 5 only when Val reads it as 0, that is, when the field is
					' text rather than a nonzero number; otherwise it stays empty and counts as
					' not "Bal".
					If (Val(CadData(i, 0)) = 2 Or Val(CadData(i, 0)) = 5) And Val(CadData(i, 5)) = 0 Then mMoji = CadData(i, 5)
					If (Val(CadData(i, 0)) = 2 Or Val(CadData(i, 0)) = 5) And mMoji <> "Bal" Then
						'部分塗りつぶしＯＦＦ
						AsPen.Dispose()
						AsPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
						AsPen.Width = 30
						AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
						For p = 1 To 4
							X(p) = Int(Val(CadData(i, p)))
						Next p
						g.DrawLine(AsPen, X(1), X(2), X(3), X(4))
					ElseIf (Val(CadData(i, 0)) = 2 Or Val(CadData(i, 0)) = 5) And mMoji = "Bal" Then
						'部分塗りつぶしＯＮ
						AsPen.Dispose()
						' Rows marked "Bal" are drawn grey and dotted, while the other rows of the
						' same types are drawn solid blue; both use width 30.
						AsPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(100, 100, 100)))
						AsPen.Width = 30
						AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
						For p = 1 To 4
							X(p) = Int(Val(CadData(i, p)))
						Next p
						g.DrawLine(AsPen, X(1), X(2), X(3), X(4))
					End If
				Else
					If Val(CadData(i, 0)) = 2 Or Val(CadData(i, 0)) = 5 Then
						AsPen.Dispose()
						' Outside mode 5 the pen keeps the default width of 1 and is solid blue.
						AsPen = New System.Drawing.Pen(MrColor)
						AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
						For p = 1 To 4
							X(p) = Int(Val(CadData(i, p)))
						Next p
						g.DrawLine(AsPen, X(1), X(2), X(3), X(4))
					End If
				End If
			End If
		Next i
		AsPen.Dispose()
	End Sub
	Private Sub HeyaHiHyoji2()
		Dim i As Integer
		Dim AsPen As System.Drawing.Pen
		Dim MrColor As System.Drawing.Color
		Dim X(4) As Integer
		Dim p As Integer
		MrColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 208, 0))
		AsPen = New System.Drawing.Pen(MrColor)
		' Returns without drawing when Kaisu is 2 or higher; otherwise it overlays the floor-2
		' type-2 and type-5 lines in green on the current floor.
		If Kaisu >= 2 Then AsPen.Dispose() : Exit Sub
		If LineCount <> 0 Then
			For i = 1 To LineCount
				If Val(CadData(i, 8)) = 2 And (Val(CadData(i, 0)) = 2 Or Val(CadData(i, 0)) = 5) Then
					For p = 1 To 4
						X(p) = Int(Val(CadData(i, p)))
					Next p
					g.DrawLine(AsPen, X(1), X(2), X(3), X(4))
				End If
			Next i
		End If
		AsPen.Dispose()
	End Sub
	Private Sub DXFHeyaHyoji()
		Dim mMoji As String = ""
		Dim i As Integer
		Dim AsPen As System.Drawing.Pen
		Dim MrColor As System.Drawing.Color
		Dim AsBrush As System.Drawing.SolidBrush
		Dim X(4) As Integer
		Dim p As Integer
		Dim WsZ As Integer
		Dim WsSuB As System.Drawing.Font
		Dim WsTranFormat As New System.Drawing.StringFormat
		Dim Atai As Single
		Dim Atao As Single
		Dim W2 As System.Drawing.SizeF
		
		WsZ = 250		'フォントサイズセット
		' Default size is 250, but once scaleFactor exceeds 0.04 the size becomes 10/scaleFactor;
		' for example, 0.1 gives 100.
		If scaleFactor > 0.04 Then WsZ = Fix(10 / scaleFactor)
		WsSuB = New System.Drawing.Font("ＭＳ Ｐゴシック", WsZ, System.Drawing.FontStyle.Regular)
		MrColor = System.Drawing.ColorTranslator.FromOle(RGB(51, 153, 255))
		AsPen = New System.Drawing.Pen(MrColor)
		AsBrush = New System.Drawing.SolidBrush(MrColor)
        
		' Kaisu 1, 2 and 3 each read their own DXF table and count, and the three branches are
		' otherwise identical; any other floor draws nothing.
		If Kaisu = 1 Then
			If DxfData1count > 0 Then
				For i = 1 To DxfData1count
					' Column 6 values 0 to 4 pick the dash style. Any other value leaves the style
					' of the previous row in place, because one pen is shared across the loop.
					If Val(DxfData1(i, 6)) = 0 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
					If Val(DxfData1(i, 6)) = 1 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
					If Val(DxfData1(i, 6)) = 2 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
					If Val(DxfData1(i, 6)) = 3 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
					If Val(DxfData1(i, 6)) = 4 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDotDot
					If Val(DxfData1(i, 0)) = 1 Then
						For p = 1 To 4
							X(p) = Int(Val(DxfData1(i, p)))
						Next p
						g.DrawLine(AsPen, X(1), X(2), X(3), X(4))
					ElseIf Val(DxfData1(i, 0)) = 2 Then
						'円の描画
						For p = 1 To 3
							X(p) = Int(Val(DxfData1(i, p)))
						Next p
						' Columns 1 and 2 are the centre and column 3 the radius, so the bounding
						' box starts at the centre minus the radius and is twice the radius wide;
						' centre (100,50) with radius 20 gives the box (80,30,40,40).
						g.DrawEllipse(AsPen, X(1) - X(3), X(2) - X(3), X(3) * 2, X(3) * 2)
					ElseIf Val(DxfData1(i, 0)) = 3 Then
						'文字列描画
						g.ScaleTransform(1, -1)
						WsZ = Int(Val(DxfData1(i, 3)))
						' Column 3 is scaled by 0.04/scaleFactor; height 500 at scaleFactor 0.1
						' gives Fix(200) = 200. The result is clamped to at least 1 because a Font
						' needs a positive size.
						If scaleFactor > 0.04 Then WsZ = Fix(WsZ * 0.04 / scaleFactor)
						If WsZ < 1 Then WsZ = 1
						WsSuB.Dispose()
						WsSuB = New System.Drawing.Font("ＭＳ Ｐゴシック", WsZ, System.Drawing.FontStyle.Regular)
						' Column 6 holds both the text and the dash-style code read above; for a
						' text row that code only changes the pen, which this branch does not use.
						mMoji = DxfData1(i, 6)
						For p = 1 To 2
							X(p) = Int(Val(DxfData1(i, p)))
						Next p
						W2 = g.MeasureString(mMoji, WsSuB, 10000, WsTranFormat)
						Atai = X(1)
						' In the negated space the stored y becomes -y. Subtracting the measured
						' height places the top of the text so that its bottom edge falls at the
						' stored point.
						Atao = -X(2) - System.Math.Round(W2.Height, 0)
						' Strings whose length reaches DxfMojiSu are measured but not drawn.
						If Len(mMoji) < DxfMojiSu Then g.DrawString(mMoji, WsSuB, AsBrush, Atai, Atao)
						g.ScaleTransform(1, -1)
					End If
				Next i
			End If
		ElseIf Kaisu = 2 Then
			If DxfData2count > 0 Then
				For i = 1 To DxfData2count
					If Val(DxfData2(i, 6)) = 0 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
					If Val(DxfData2(i, 6)) = 1 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
					If Val(DxfData2(i, 6)) = 2 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
					If Val(DxfData2(i, 6)) = 3 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
					If Val(DxfData2(i, 6)) = 4 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDotDot
					If Val(DxfData2(i, 0)) = 1 Then
						For p = 1 To 4
							X(p) = Int(Val(DxfData2(i, p)))
						Next p
						g.DrawLine(AsPen, X(1), X(2), X(3), X(4))
					ElseIf Val(DxfData2(i, 0)) = 2 Then
						'円の描画
						For p = 1 To 3
							X(p) = Int(Val(DxfData2(i, p)))
						Next p
						g.DrawEllipse(AsPen, X(1) - X(3), X(2) - X(3), X(3) * 2, X(3) * 2)
					ElseIf Val(DxfData2(i, 0)) = 3 Then
						'文字列描画
						g.ScaleTransform(1, -1)
						WsZ = Int(Val(DxfData2(i, 3)))
						If scaleFactor > 0.04 Then WsZ = Fix(WsZ * 0.04 / scaleFactor)
						If WsZ < 1 Then WsZ = 1
						WsSuB.Dispose()
						WsSuB = New System.Drawing.Font("ＭＳ Ｐゴシック", WsZ, System.Drawing.FontStyle.Regular)
						mMoji = DxfData2(i, 6)
						For p = 1 To 2
							X(p) = Int(Val(DxfData2(i, p)))
						Next p
						W2 = g.MeasureString(mMoji, WsSuB, 10000, WsTranFormat)
						Atai = X(1)
						Atao = -X(2) - System.Math.Round(W2.Height, 0)
						If Len(mMoji) < DxfMojiSu Then g.DrawString(mMoji, WsSuB, AsBrush, Atai, Atao)
						g.ScaleTransform(1, -1)
					End If
				Next i
			End If
		ElseIf Kaisu = 3 Then
			If DxfData3count > 0 Then
				For i = 1 To DxfData3count
					If Val(DxfData3(i, 6)) = 0 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
					If Val(DxfData3(i, 6)) = 1 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
					If Val(DxfData3(i, 6)) = 2 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
					If Val(DxfData3(i, 6)) = 3 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
					If Val(DxfData3(i, 6)) = 4 Then AsPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDotDot
					If Val(DxfData3(i, 0)) = 1 Then
						For p = 1 To 4
							X(p) = Int(Val(DxfData3(i, p)))
						Next p
						g.DrawLine(AsPen, X(1), X(2), X(3), X(4))
					ElseIf Val(DxfData3(i, 0)) = 2 Then
						'円の描画
						For p = 1 To 3
							X(p) = Int(Val(DxfData3(i, p)))
						Next p
						g.DrawEllipse(AsPen, X(1) - X(3), X(2) - X(3), X(3) * 2, X(3) * 2)
					ElseIf Val(DxfData3(i, 0)) = 3 Then
						'文字列描画
						g.ScaleTransform(1, -1)
						WsZ = Int(Val(DxfData3(i, 3)))
						If scaleFactor > 0.04 Then WsZ = Fix(WsZ * 0.04 / scaleFactor)
						If WsZ < 1 Then WsZ = 1
						WsSuB.Dispose()
						WsSuB = New System.Drawing.Font("ＭＳ Ｐゴシック", WsZ, System.Drawing.FontStyle.Regular)
						mMoji = DxfData3(i, 6)
						For p = 1 To 2
							X(p) = Int(Val(DxfData3(i, p)))
						Next p
						W2 = g.MeasureString(mMoji, WsSuB, 10000, WsTranFormat)
						Atai = X(1)
						Atao = -X(2) - System.Math.Round(W2.Height, 0)
						If Len(mMoji) < DxfMojiSu Then g.DrawString(mMoji, WsSuB, AsBrush, Atai, Atao)
						g.ScaleTransform(1, -1)
					End If
				Next i
			End If
		End If
		' Releases the last font built in the loop, or the initial one if no text row was met,
		' along with the pen, brush and format.
		WsSuB.Dispose()
		AsPen.Dispose()
		AsBrush.Dispose()
		WsTranFormat.Dispose()
	End Sub
End Class
