' Tests whether a marked point lies inside any triangle drawn on the current floor by crossing
' each triangle with horizontal scan lines. For each triangle number, the first three matching
' CadData records fill the shared vertex arrays aaaX/aaaY. Two or four lines at heights
' VWyy1..VWyy4 are then intersected with the triangle's edges. The code checks whether the paired
' VWxx value lies strictly between the two crossings, inset by JuhukuGosa. A hit sets
' YukaJuhukuUMU to True and returns at once; the flag is never cleared here, so a negative result
' leaves its earlier value.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Late-bound margin added to the lower crossing and subtracted from the upper one, so a point
	''' must lie more than this far inside a triangle's span to count.
	''' </summary>
	Private JuhukuGosa As Object

#Region "床の重複CHK 4個"
	''' <summary>
	''' Walks triangles 1 to Kaku3Count only; quadrilaterals appear only in the early-exit test and
	''' are not scanned.
	''' </summary>
	Private Sub YukaJuhukuCHK4()
		Dim i As Integer
		Dim flg As Integer
		
		Dim Cnt As Integer
		Dim DanCount As Integer
		Dim HaniMin As Integer
		Dim HaniMax As Integer
		
		Dim btn As Integer
		Dim KousenPos(0 To 1) As Double
		Dim KousenPosY(0 To 1) As Double
		Dim JuhukuPx As Double
		Dim JuhukuPy As Double
		Dim JuhukuKx As Double
		Dim JuhukuKy As Double
		
		Dim kx4 As Double
		
		
		Dim KFlg As Integer
		
		Dim CnvKaX2 As Double
		Dim CnvKaY2 As Double
		Dim CnvPaX As Double
		Dim CnvPaY As Double
		
		Dim aX As Double
		Dim bY As Double
		Dim c As Double
		Dim dX As Double
		Dim eY As Double
		Dim f As Double
		Dim i1 As Double
		Dim j As Double
		Dim k As Double
		Dim l As Double
		Dim m As Double
		Dim n As Double
		
		'--- 2009/10/16
		Dim bairitu As Integer
		
		JuhukuPx = 0
		JuhukuPy = 0
		JuhukuKx = 0
		kx4 = 0
		CnvPaX = 0
		CnvPaY = 0
		CnvKaX2 = 0
		CnvKaY2 = 0
		
		' Tolerance for the determinant f below; edges whose f falls under it are treated as
		' parallel to the scan line and skipped.
		i1 = 0.000001
		
		'床・腰の杭が無い時は処理を抜ける
		
		If JuhukuYukaSeiri = 30 Then Exit Sub
		' With no triangles or quadrilaterals there is nothing to test, and YukaJuhukuUMU keeps
		' its prior value.
		If ((Kaku4Count + Kaku3Count) < 1) Then Exit Sub
		
		' Stores the board width divided by scaleFactor, truncated to an integer, in the shared
		' field w.
		w = CInt(Int(main_bord.Width / scaleFactor))
		
		' Endpoints of each scan line; only their difference and the shared height matter, because
		' the crossing is computed on the infinite line through them.
		HaniMin = -100000
		HaniMax = 100000
		
		If Kaku3Count > 0 Then
			For i = 1 To Kaku3Count Step 1
				Cnt = 0
				For flg = 1 To LineCount Step 1
					' Records for triangle i on floor Kaisu have column 9 equal to i, column 8
					' equal to Kaisu and column 0 of 5 or 51; columns 1 and 2 hold vertex X and Y.
					If CadData(flg, 9) = i And CadData(flg, 8) = Kaisu And (CadData(flg, 0) = 5 Or CadData(flg, 0) = 51) Then
						Cnt = Cnt + 1
						' The first vertex is copied to index 3 too, so edge KFlg runs from vertex
						' KFlg to KFlg+1 and the third edge closes the triangle; index 4 holds the
						' crossing point.
						If (Cnt = 1) Then
							aaaX(0) = CadData(flg, 1)
							aaaY(0) = CadData(flg, 2)
							aaaX(3) = CadData(flg, 1)
							aaaY(3) = CadData(flg, 2)
						ElseIf (Cnt = 2) Then 
							aaaX(1) = CadData(flg, 1)
							aaaY(1) = CadData(flg, 2)
						ElseIf (Cnt = 3) Then 
							aaaX(2) = CadData(flg, 1)
							aaaY(2) = CadData(flg, 2)

							' Precedence groups this as (Seiri 0 and (WorkStyle 3, or 35 with
							' SutiNyurokuData 16 and 17 both zero)) or Seiri 41, which scans VWyy1
							' and VWyy3; if neither this nor the four-line case matches, the
							' triangle is skipped.
							If ((JuhukuYukaSeiri = 0) And ((WorkStyle = 3) Or (WorkStyle = 35 And SutiNyurokuData(16) = 0 And SutiNyurokuData(17) = 0)) Or (JuhukuYukaSeiri = 41)) Then 
								For DanCount = 0 To 1 Step 1
									If DanCount = 0 Then
										JuhukuPx = HaniMin
										JuhukuPy = CDbl(VWyy1)
										JuhukuKx = HaniMax
										kx4 = CDbl(VWyy1)
									Else
										JuhukuPx = HaniMin
										JuhukuPy = CDbl(VWyy3)
										JuhukuKx = HaniMax
										kx4 = CDbl(VWyy3)
									End If
									
									' The scan line is held as bY*x + eY*y + c = 0; at height y0
									' this gives bY = 0, eY = 200000 and c = -200000*y0, which
									' reduces to y = y0.
									aX = JuhukuKx - JuhukuPx 'K2X-px
									dX = kx4 - JuhukuPy     'K2Y-py
									
									bY = -dX
									eY = aX
									
									c = JuhukuPx * kx4 - JuhukuKx * JuhukuPy
									
									btn = 0
									
									For KFlg = 0 To 2 Step 1
										CnvPaX = aaaX(KFlg)
										CnvPaY = aaaY(KFlg)
										CnvKaX2 = aaaX(KFlg + 1)
										CnvKaY2 = aaaY(KFlg + 1)
										 
										k = CnvKaX2 - CnvPaX          'K2X-px
										m = CnvKaY2 - CnvPaY          'K2Y-py
										
										'--- 2006/07/12
										l = -m
										n = k
										' Edge line as l*x + n*y + j = 0, which both endpoints
										' satisfy.
										j = CnvPaX * CnvKaY2 - CnvKaX2 * CnvPaY
										
										
										f = bY * n - l * eY
										' f is the Cramer's-rule determinant of the two line
										' equations; against a horizontal scan line it is 200000
										' times the edge's rise, so horizontal edges are skipped.
										' Example: edge (0,0)-(10,20) at y0 = 5 gives f = 4000000
										' and x = 10000000/4000000 = 2.5, y = 5.
										If (Math.Abs(f) < i1) Then
										Else
											'直線と線とに交点がある時は交点を求める
											aaaX(4) = Fix((eY * j - n * c) / f * 10) / 10
											' Fix truncates toward zero to one decimal, so 2.57
											' becomes 2.5 and -2.57 becomes -2.5; the bounds tests
											' below compare these truncated values.
											aaaY(4) = Fix((l * c - bY * j) / f * 10) / 10
											
											'線上点かCHK（該当点が端部に一致する場合は１回だけ記憶する）
											If (aaaX(KFlg) = aaaX(KFlg + 1)) Then
												' For a vertical edge only Y is tested. Ascending
												' ranges include their endpoints and descending
												' ranges exclude them, so a crossing at a vertex is
												' accepted only by an edge whose coordinates rise.
												If ((aaaY(KFlg) <= aaaY(KFlg + 1)) And (aaaY(KFlg) <= aaaY(4)) And (aaaY(4) <= aaaY(KFlg + 1))) Then
												ElseIf ((aaaY(KFlg) > aaaY(KFlg + 1)) And (aaaY(KFlg) > aaaY(4)) And (aaaY(4) > aaaY(KFlg + 1))) Then 
												Else
													Continue For
												End If
											ElseIf ((aaaX(KFlg) <= aaaX(KFlg + 1)) And (aaaX(KFlg) <= aaaX(4)) And (aaaX(4) <= aaaX(KFlg + 1))) Then 
												If ((aaaY(KFlg) <= aaaY(KFlg + 1)) And (aaaY(KFlg) <= aaaY(4)) And (aaaY(4) <= aaaY(KFlg + 1))) Then
												ElseIf ((aaaY(KFlg) > aaaY(KFlg + 1)) And (aaaY(KFlg) > aaaY(4)) And (aaaY(4) > aaaY(KFlg + 1))) Then 
												Else
													Continue For
												End If
											ElseIf ((aaaX(KFlg) > aaaX(KFlg + 1)) And (aaaX(KFlg) > aaaX(4)) And (aaaX(4) > aaaX(KFlg + 1))) Then 
												If ((aaaY(KFlg) <= aaaY(KFlg + 1)) And (aaaY(KFlg) <= aaaY(4)) And (aaaY(4) <= aaaY(KFlg + 1))) Then
												ElseIf ((aaaY(KFlg) > aaaY(KFlg + 1)) And (aaaY(KFlg) > aaaY(4)) And (aaaY(4) > aaaY(KFlg + 1))) Then 
												Else
													Continue For
												End If
											Else
												Continue For
											End If
											' The first two accepted crossings fill slots 0 and 1,
											' counted by btn.
											KousenPos(btn) = aaaX(4)
											KousenPosY(btn) = aaaY(4)
											btn = btn + 1
											
											' Two crossings bound the scan line's span inside the
											' triangle, so the VWxx value for this DanCount is
											' compared against that span.
											If (btn = 2) Then
												If (DanCount = 0) Then
													If (KousenPos(0) < KousenPos(1)) Then
														' Example: crossings 2.5 and 12.5 with JuhukuGosa 1
														' accept VWxx1 strictly between 3.5 and 11.5, so 5
														' is an overlap and 3 is not.
														If (VWxx1 > (KousenPos(0) + JuhukuGosa)) And (VWxx1 < (KousenPos(1) - JuhukuGosa)) Then
															YukaJuhukuUMU = True
															GoTo YukaJuhukuCHK4_EXIT
														End If
													Else
														' Crossings arrived in descending order, so the same
														' inset span is tested with bounds swapped; equal
														' crossings let no value pass.
														If (VWxx1 < (KousenPos(0) - JuhukuGosa)) And (VWxx1 > (KousenPos(1) + JuhukuGosa)) Then
															YukaJuhukuUMU = True
															GoTo YukaJuhukuCHK4_EXIT
														End If
													End If
												ElseIf (DanCount = 1) Then 
													If (KousenPos(0) < KousenPos(1)) Then
														If (VWxx3 > (KousenPos(0) + JuhukuGosa)) And (VWxx3 < (KousenPos(1) - JuhukuGosa)) Then
															YukaJuhukuUMU = True
															GoTo YukaJuhukuCHK4_EXIT
														End If
													Else
														If (VWxx3 < (KousenPos(0) - JuhukuGosa)) And (VWxx3 > (KousenPos(1) + JuhukuGosa)) Then
															YukaJuhukuUMU = True
															GoTo YukaJuhukuCHK4_EXIT
														End If
													End If
												End If
												' After two crossings the remaining edge is not
												' examined and the next scan line begins, whether or
												' not the point was inside.
												Exit For
											End If
										End If
									Next KFlg
								Next DanCount
							ElseIf (JuhukuYukaSeiri = 0 And WorkStyle = 35 And SutiNyurokuData(16) = 0 And SutiNyurokuData(17) <> 0) Or (JuhukuYukaSeiri = 42) Then 
								' Seiri 0 with WorkStyle 35, SutiNyurokuData(16) zero and (17)
								' non-zero, or Seiri 42, scans four lines, pairing VWyy1..VWyy4
								' with VWxx1..VWxx4.
								For DanCount = 0 To 3 Step 1
									If DanCount = 0 Then
										JuhukuPx = HaniMin
										JuhukuPy = CDbl(VWyy1)
										JuhukuKx = HaniMax
										kx4 = CDbl(VWyy1)
									ElseIf DanCount = 1 Then 
										JuhukuPx = HaniMin
										JuhukuPy = CDbl(VWyy2)
										JuhukuKx = HaniMax
										kx4 = CDbl(VWyy2)
									ElseIf DanCount = 2 Then 
										JuhukuPx = HaniMin
										JuhukuPy = CDbl(VWyy3)
										JuhukuKx = HaniMax
										kx4 = CDbl(VWyy3)
									ElseIf DanCount = 3 Then 
										JuhukuPx = HaniMin
										JuhukuPy = CDbl(VWyy4)
										JuhukuKx = HaniMax
										kx4 = CDbl(VWyy4)
									End If
									
									aX = JuhukuKx - JuhukuPx 'K2X-px
									dX = kx4 - JuhukuPy     'K2Y-py
									
									bY = -dX
									eY = aX
									
									c = JuhukuPx * kx4 - JuhukuKx * JuhukuPy
									
									btn = 0
									
									For KFlg = 0 To 2 Step 1
										CnvPaX = aaaX(KFlg)
										CnvPaY = aaaY(KFlg)
										CnvKaX2 = aaaX(KFlg + 1)
										CnvKaY2 = aaaY(KFlg + 1)
										
										k = CnvKaX2 - CnvPaX          'K2X-px
										m = CnvKaY2 - CnvPaY          'K2Y-py
										
										'--- 2006/07/12
										l = -m
										n = k
										j = CnvPaX * CnvKaY2 - CnvKaX2 * CnvPaY
										' Same determinant and crossing computation as in the
										' two-line case.
										f = bY * n - l * eY
										If (Math.Abs(f) < i1) Then
										Else
											'直線と線とに交点がある時は交点を求める
											aaaX(4) = Fix((eY * j - n * c) / f * 10) / 10
											aaaY(4) = Fix((l * c - bY * j) / f * 10) / 10
											
											'線上点かCHK（該当点が端部に一致する場合は１回だけ記憶する）
											If (aaaX(KFlg) = aaaX(KFlg + 1)) Then
												If ((aaaY(KFlg) <= aaaY(KFlg + 1)) And (aaaY(KFlg) <= aaaY(4)) And (aaaY(4) <= aaaY(KFlg + 1))) Then
												ElseIf ((aaaY(KFlg) > aaaY(KFlg + 1)) And (aaaY(KFlg) > aaaY(4)) And (aaaY(4) > aaaY(KFlg + 1))) Then 
												Else
													Continue For
												End If
											ElseIf ((aaaX(KFlg) <= aaaX(KFlg + 1)) And (aaaX(KFlg) <= aaaX(4)) And (aaaX(4) <= aaaX(KFlg + 1))) Then 
												If ((aaaY(KFlg) <= aaaY(KFlg + 1)) And (aaaY(KFlg) <= aaaY(4)) And (aaaY(4) <= aaaY(KFlg + 1))) Then
												ElseIf ((aaaY(KFlg) > aaaY(KFlg + 1)) And (aaaY(KFlg) > aaaY(4)) And (aaaY(4) > aaaY(KFlg + 1))) Then 
												Else
													Continue For
												End If
											ElseIf ((aaaX(KFlg) > aaaX(KFlg + 1)) And (aaaX(KFlg) > aaaX(4)) And (aaaX(4) > aaaX(KFlg + 1))) Then 
												If ((aaaY(KFlg) <= aaaY(KFlg + 1)) And (aaaY(KFlg) <= aaaY(4)) And (aaaY(4) <= aaaY(KFlg + 1))) Then
												ElseIf ((aaaY(KFlg) > aaaY(KFlg + 1)) And (aaaY(KFlg) > aaaY(4)) And (aaaY(4) > aaaY(KFlg + 1))) Then 
												Else
													Continue For
												End If
											Else
												Continue For
											End If
											KousenPos(btn) = aaaX(4)
											KousenPosY(btn) = aaaY(4)
											btn = btn + 1
											
											If (btn = 2) Then
												If (DanCount = 0) Then
													If (KousenPos(0) < KousenPos(1)) Then
														If (VWxx1 > (KousenPos(0) + JuhukuGosa)) And (VWxx1 < (KousenPos(1) - JuhukuGosa)) Then
															YukaJuhukuUMU = True
															GoTo YukaJuhukuCHK4_EXIT
														End If
													Else
														If (VWxx1 < (KousenPos(0) - JuhukuGosa)) And (VWxx1 > (KousenPos(1) + JuhukuGosa)) Then
															YukaJuhukuUMU = True
															GoTo YukaJuhukuCHK4_EXIT
														End If
													End If
												ElseIf (DanCount = 1) Then 
													If (KousenPos(0) < KousenPos(1)) Then
														If (VWxx2 > (KousenPos(0) + JuhukuGosa)) And (VWxx2 < (KousenPos(1) - JuhukuGosa)) Then
															YukaJuhukuUMU = True
															GoTo YukaJuhukuCHK4_EXIT
														End If
													Else
														If (VWxx2 < (KousenPos(0) - JuhukuGosa)) And (VWxx2 > (KousenPos(1) + JuhukuGosa)) Then
															YukaJuhukuUMU = True
															GoTo YukaJuhukuCHK4_EXIT
														End If
													End If
												ElseIf (DanCount = 2) Then 
													If (KousenPos(0) < KousenPos(1)) Then
														If (VWxx3 > (KousenPos(0) + JuhukuGosa)) And (VWxx3 < (KousenPos(1) - JuhukuGosa)) Then
															YukaJuhukuUMU = True
															GoTo YukaJuhukuCHK4_EXIT
														End If
													Else
														If (VWxx3 < (KousenPos(0) - JuhukuGosa)) And (VWxx3 > (KousenPos(1) + JuhukuGosa)) Then
															YukaJuhukuUMU = True
															GoTo YukaJuhukuCHK4_EXIT
														End If
													End If
												ElseIf (DanCount = 3) Then 
													If (KousenPos(0) < KousenPos(1)) Then
														If (VWxx4 > (KousenPos(0) + JuhukuGosa)) And (VWxx4 < (KousenPos(1) - JuhukuGosa)) Then
															YukaJuhukuUMU = True
															GoTo YukaJuhukuCHK4_EXIT
														End If
													Else
														If (VWxx4 < (KousenPos(0) - JuhukuGosa)) And (VWxx4 > (KousenPos(1) + JuhukuGosa)) Then
															YukaJuhukuUMU = True
															GoTo YukaJuhukuCHK4_EXIT
														End If
													End If
												End If
												' As above, the scan of this line stops after its
												' second crossing.
												Exit For
											End If
										End If
									Next KFlg
								Next DanCount
							End If
							' Once the third vertex has been scanned, further records for this
							' triangle are ignored; a triangle with fewer than three matching
							' records is never scanned.
							GoTo LINE_CHK_NEXT
						End If
					End If
				Next flg
LINE_CHK_NEXT: 
			Next i
		End If
' Reached on the first overlap found, so any remaining triangles go unchecked.
YukaJuhukuCHK4_EXIT: 
	End Sub
#End Region
End Class
