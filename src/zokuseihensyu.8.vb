' Turns the form's coordinate and size text fields into an extent stored in the shared WWork
' array, and resets CadData rows whose column 7 holds 5 to a value chosen from other columns.
' ZahyoHenko builds each coordinate from a base plus an offset, and each span from a length plus
' an increment. It places the extent around the base according to Kijunten, and WWorkLine and
' WorkSentakuSyile choose which set of rules applies. WWork(0) and WWork(1) receive X values, and
' WWork(2) and WWork(3) receive Y values. TansenSentakuKaijo walks rows 1 through LineCount.
Option Strict Off
Option Explicit On

Partial Public Class zokuseihensyu
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Values are parsed with Val, so text that is not a number counts as 0. Nothing is returned,
	''' and callers read WWork afterwards.
	''' </summary>
	Private Sub ZahyoHenko()
		Dim Uu As Integer
		Dim Ua As Integer
		Dim Ug As Integer
		
		
		' In this branch the offset and increment fields are added in but not cleared afterwards,
		' unlike the other branch.
		If WWorkLine Then
			'図形選択
			Select Case Kijunten
				Case 0
					' Kijunten 0 centres the extent on base plus offset. For example, base X 100,
					' offset 10, length 40 and increment 0 give WWork(0)=90 and WWork(1)=130. When
					' WWyy1 is not below WWyy2, the Else part swaps these to 130 and 90, while Y
					' stays ascending.
					If WWyy1 < WWyy2 Then
						'外形に設定
						WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
						WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
						WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
						WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
					Else
						'外形に設定
						WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
						WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
						WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
						WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
					End If
					
				' Cases 1 and 2 keep X centred and put the full Y span on one side of the base:
				' below it in case 1 and above it in case 2.
				Case 1
					'左下に設定
					WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
					WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
					WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
					WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
					
				Case 2
					'右下に設定
					WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
					WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
					WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
					WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
					
				' Cases 3 and 4 keep Y centred. Case 3 extends X rightward from the base and case
				' 4 extends it leftward.
				Case 3
					'左上に設定
					WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
					WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
					WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
					WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
					
				Case 4
					'右上に設定
					WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
					WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
					WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
					WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
					
				' Cases 5 to 8 anchor both axes at the base and extend a full span in one
				' direction on each axis. With base 0 and lengths 10, case 5 gives X from -10 to 0
				' and Y from -10 to 0. Cases 6 and 8 leave WWork(2) greater than WWork(3).
				Case 5
					'左横の中央に設定
					WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
					WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
					WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
					WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
					
				Case 6
					'左上に設定
					WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
					WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
					WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
					WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
					
				Case 7
					'右下に設定
					WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
					WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
					WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
					WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
					
				Case 8
					'右上に設定
					WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
					WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
					WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
					WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
					
			End Select
		Else
			'図形選択
			If WorkSentakuSyile = 0 Then
				'外形に設定
				Select Case Kijunten
					' These cases give the same ranges as the WWorkLine branch, but case 0 never
					' swaps X, and cases 6 and 8 keep Y ascending, with case 6 above the base and
					' case 8 below it.
					Case 0
						'中央
						WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
						WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
						WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
						WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
						
					Case 1
						'左下
						WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
						WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
						WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
						WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
						
					Case 2
						'右下
						WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
						WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
						WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
						WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)
						
					Case 3
						'左上
						WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
						WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)
						WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
						WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
						
					Case 4
						'右上
						WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
						WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
						WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
						WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
						
					Case 5
						'左横の中央
						WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
						WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
						WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
						WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
						
					Case 6
						'左上
						WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
						WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
						WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
						WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
						
					Case 7
						'右下
						WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
						WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
						WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
						WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
						
					Case 8
						'右上
						WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
						WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
						WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
						WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
						
				End Select
				
				' Offsets and increments are cleared once they are folded into WWork, so a
				' following call computes from base and length alone. The base and length fields
				' keep their text.
				TextＸ座標オフセット.Text = "0.0"
				TextＹ座標オフセット.Text = "0.0"
				TextＸ方向増減.Text = "0.0"
				TextＹ方向増減.Text = "0.0"
				
			Else
				' In this mode the X and Y offsets are ignored and one axis collapses to a single
				' value. Case 1 runs Y down from the base, case 2 runs Y up, case 3 runs X right,
				' and case 4 runs X left. Kijunten values outside 1 to 4 leave WWork as it was.
				Select Case Kijunten
					Case 1
						'左下に設定
						WWork(0) = Val(TextＸ座標基準.Text)
						WWork(1) = Val(TextＸ座標基準.Text)
						WWork(2) = Val(TextＹ座標基準.Text) - Val(TextＹ方向長.Text) - Val(TextＹ方向増減.Text)
						WWork(3) = Val(TextＹ座標基準.Text)
						
					Case 2
						'左上に設定
						WWork(0) = Val(TextＸ座標基準.Text)
						WWork(1) = Val(TextＸ座標基準.Text)
						WWork(2) = Val(TextＹ座標基準.Text)
						WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)
						
					Case 3
						'右上に設定
						WWork(0) = Val(TextＸ座標基準.Text)
						WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)
						WWork(2) = Val(TextＹ座標基準.Text)
						WWork(3) = Val(TextＹ座標基準.Text)
						
					Case 4
						'右下に設定
						WWork(0) = Val(TextＸ座標基準.Text) - Val(TextＸ方向長.Text) - Val(TextＸ方向増減.Text)
						WWork(1) = Val(TextＸ座標基準.Text)
						WWork(2) = Val(TextＹ座標基準.Text)
						WWork(3) = Val(TextＹ座標基準.Text)
				End Select
				
				' The fields are cleared even when no case matched, so any offset typed for this
				' mode is discarded.
				TextＸ座標オフセット.Text = "0.0"
				TextＹ座標オフセット.Text = "0.0"
				TextＸ方向増減.Text = "0.0"
				TextＹ方向増減.Text = "0.0"
			End If
		End If
	End Sub
	''' <summary>
	''' Rewrites column 7 of each CadData row from 1 to LineCount where it equals 5. The new value
	''' is chosen from column 0, and for column 0 equal to 4 also from column 9. Rows with any other
	''' column 7 value, and row 0, are left untouched.
	''' </summary>
	Private Sub TansenSentakuKaijo()
		Dim i As Integer
		
		For i = 1 To LineCount
			If CadData(i, 7) = 5 And CadData(i, 0) = 4 Then
				' A column 9 value below 11 maps to that value plus 9 (3 gives 12). A value from
				' 11 to below 21 maps to that value plus 39 (15 gives 54). Anything from 21 upward
				' gives 20.
				If CadData(i, 9) < 11 Then
					CadData(i, 7) = CadData(i, 9) + 9
				ElseIf CadData(i, 9) < 21 Then 
					CadData(i, 7) = CadData(i, 9) + 39
				Else
					CadData(i, 7) = 20
				End If
			ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 1 Then 
				CadData(i, 7) = 6
			ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 201 Then 
				CadData(i, 7) = 46
			End If
		Next i
	End Sub
End Class
