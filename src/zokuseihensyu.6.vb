' Keeps the attribute-editing form in step with the current selection by polling on a timer tick
' instead of reacting to events. Each tick reads shared state: the endpoint fields WWxx1, WWxx2,
' WWyy1 and WWyy2, the row WWorkLine into CadData, the element kind WorkSentakuSyile and the
' selection counters. From these it enables, hides or fills the form's groups, text boxes and
' radio buttons for walls, floors, pillars or window frames. The full refill runs only when the
' endpoints differ from the copy cached in Work, so the user's edits survive later ticks. The tick
' then draws a blue marker on maincad.main_bord at the base coordinate unless the element kind or
' style rules it out. Option Strict Off lets the loosely typed CadData cells be compared with
' numbers directly.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class zokuseihensyu
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

	''' <summary>
	''' Runs on every tick of Timer1 and first decides which parts of the form may be used at all,
	''' then refreshes the controls for the selected element kind, then draws the base-point marker.
	''' Control values it sets here can be overwritten on later ticks only when the cached endpoints
	''' in Work change.
	''' </summary>
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		Dim tempZahyo As String = ""

		Dim Low, saiLow, Lowa As Integer
		Dim chUtilArray() As Integer
		Dim LinePen As Pen
		Dim myColor As Color

		'2015/05/26タイマーの処理が終わらないうちにタイマーイベントが発生する現象あり
		'初期化（カウンタセット）中にタイマーイベント処理を行う
		If SentakuZumiChk = False Then
			' Nothing is selected yet, so every editing group and the set button stay disabled
			' until SentakuZumiChk becomes True.
			Group基準点.Enabled = False
			Group大きさ.Enabled = False
			Group基準座標.Enabled = False
			Group部屋名.Enabled = False
			Panel耐震Con.Enabled = False
			Panel耐震Con柱.Enabled = False
			Button設定.Enabled = False
		Else
			' With several walls selected, size, base point and base coordinate cannot apply to
			' one element, so those groups are locked and all nine base-point radios are cleared
			' and shown in the neutral Control colour; only the room-name group stays usable.
			If SentakuKaku3Count > 0 Then
				'複数壁選択
				Group基準点.Enabled = False
				Group大きさ.Enabled = False
				Group基準座標.Enabled = False
				Group部屋名.Enabled = True
				Radio基準ＬＵ.Checked = False
				Radio基準ＬＭ.Checked = False
				Radio基準ＬＤ.Checked = False
				Radio基準ＣＵ.Checked = False
				Radio基準ＣＭ.Checked = False
				Radio基準ＣＤ.Checked = False
				Radio基準ＲＵ.Checked = False
				Radio基準ＲＭ.Checked = False
				Radio基準ＲＤ.Checked = False
				Radio基準ＬＵ.Visible = True
				Radio基準ＬＭ.Visible = True
				Radio基準ＬＤ.Visible = True
				Radio基準ＣＵ.Visible = True
				Radio基準ＣＭ.Visible = True
				Radio基準ＣＤ.Visible = True
				Radio基準ＲＵ.Visible = True
				Radio基準ＲＭ.Visible = True
				Radio基準ＲＤ.Visible = True
				Radio基準ＬＵ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				Radio基準ＬＭ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				Radio基準ＬＤ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				Radio基準ＣＵ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				Radio基準ＣＭ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				Radio基準ＣＤ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				Radio基準ＲＵ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				Radio基準ＲＭ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				Radio基準ＲＤ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				Text斜め軸増減.Text = ""
			Else
				' A single selection reopens the size and coordinate groups and restores the
				' normal window colour of the room-name combo.
				Group基準点.Enabled = True
				Group大きさ.Enabled = True
				Group基準座標.Enabled = True
				Combo部屋名.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
			End If
			' These four controls are enabled for any selection, whether single or multiple.
			Group部屋名.Enabled = True
			Panel耐震Con.Enabled = True
			Panel耐震Con柱.Enabled = True
			Button設定.Enabled = True
		End If
		' Single-wall path (kind 1): it needs a real record row (WWorkLine not 0) and
		' SiyoYomikomiChk False. Because the operator is And, not AndAlso, all three conditions
		' are evaluated on every tick.
		If WWorkLine <> 0 And WorkSentakuSyile = 1 And SiyoYomikomiChk = False Then
			Group基準点.Enabled = True
			Group大きさ.Enabled = True
			Group基準座標.Enabled = True
			' Work holds the endpoints seen on the last refill. Comparing against it makes the
			' expensive refill happen once per change of selection; without it each tick would
			' reset the increment boxes to 0.0 and re-check the radios, wiping anything the user
			' typed.
			If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then
				Work(0) = WWxx1
				Work(1) = WWxx2
				Work(2) = WWyy1
				Work(3) = WWyy2
				Call ZahyoSantei()
				' All nine base-point radios are hidden first, and only the ones that fit the
				' wall's direction are shown again below. The centre radio is shown but disabled
				' and greyed, so it cannot be chosen for a wall.
				Radio基準ＬＵ.Visible = False
				Radio基準ＬＭ.Visible = False
				Radio基準ＬＤ.Visible = False
				Radio基準ＣＵ.Visible = False
				Radio基準ＣＭ.Visible = False
				Radio基準ＣＤ.Visible = False
				Radio基準ＲＵ.Visible = False
				Radio基準ＲＭ.Visible = False
				Radio基準ＲＤ.Visible = False
				Radio基準ＣＭ.Enabled = False
				Radio基準ＣＭ.BackColor = System.Drawing.Color.DarkGray
				' Vertical wall (equal x): only the centre column of radios (CU, CM, CD) is shown,
				' and only the Y length, Y increment and their buttons are enabled.
				If WWxx1 = WWxx2 Then
					Radio基準ＣＵ.Visible = True
					Radio基準ＣＭ.Visible = True
					Radio基準ＣＤ.Visible = True
					TextＹ方向長.Enabled = True
					TextＸ方向長.Enabled = False
					Text斜め軸長.Enabled = False
					TextＸ方向増減.Enabled = False
					TextＸ方向増減.Text = "0.0"
					TextＹ方向増減.Enabled = True
					TextＹ方向増減.Text = "0.0"
					Text斜め軸増減.Enabled = False
					Text斜め軸増減.Text = "0.0"
					Button1.Enabled = False
					Button2.Enabled = True
					Button3.Enabled = False
					Button4.Enabled = False
					Button5.Enabled = True
					Button6.Enabled = False
					Label2.Enabled = False
					Label3.Enabled = True
					Label性能壁倍率.Enabled = True
					Label6.Enabled = True
				ElseIf WWyy1 = WWyy2 Then
					Radio基準ＬＭ.Visible = True
					Radio基準ＣＭ.Visible = True
					Radio基準ＲＭ.Visible = True
					TextＸ方向長.Enabled = True
					TextＹ方向長.Enabled = False
					Text斜め軸長.Enabled = False
					TextＸ方向増減.Enabled = True
					TextＸ方向増減.Text = "0.0"
					TextＹ方向増減.Enabled = False
					TextＹ方向増減.Text = "0.0"
					Text斜め軸増減.Enabled = False
					Text斜め軸増減.Text = "0.0"
					Button1.Enabled = True
					Button2.Enabled = False
					Button3.Enabled = False
					Button4.Enabled = True
					Button5.Enabled = False
					Button6.Enabled = False
					Label2.Enabled = True
					Label3.Enabled = False
					Label性能壁倍率.Enabled = True
					Label6.Enabled = True
				Else
					' Diagonal wall: the radios on the wall's two ends plus the centre are shown.
					' For example (0,0) to (10,5) has y1<y2 and x1<x2, so LD, CM and RU appear;
					' (0,5) to (10,0) gives LU, CM and RD.
					If WWyy1 < WWyy2 Then
						If WWxx1 < WWxx2 Then
							Radio基準ＬＤ.Visible = True
							Radio基準ＣＭ.Visible = True
							Radio基準ＲＵ.Visible = True
						Else
							Radio基準ＬＵ.Visible = True
							Radio基準ＣＭ.Visible = True
							Radio基準ＲＤ.Visible = True
						End If
					ElseIf WWyy1 > WWyy2 Then
						If WWxx1 < WWxx2 Then
							Radio基準ＬＵ.Visible = True
							Radio基準ＣＭ.Visible = True
							Radio基準ＲＤ.Visible = True
						Else
							Radio基準ＬＤ.Visible = True
							Radio基準ＣＭ.Visible = True
							Radio基準ＲＵ.Visible = True
						End If
					End If
					' A diagonal wall can be resized along X, Y and its own axis, so all three
					' length boxes, all three increment boxes and buttons 1 to 6 are enabled.
					TextＸ方向長.Enabled = True
					TextＹ方向長.Enabled = True
					Text斜め軸長.Enabled = True
					TextＸ方向増減.Enabled = True
					TextＸ方向増減.Text = "0.0"
					TextＹ方向増減.Enabled = True
					TextＹ方向増減.Text = "0.0"
					Text斜め軸増減.Enabled = True
					Text斜め軸増減.Text = "0.0"
					Button1.Enabled = True
					Button2.Enabled = True
					Button3.Enabled = True
					Button4.Enabled = True
					Button5.Enabled = True
					Button6.Enabled = True
					Label2.Enabled = True
					Label3.Enabled = True
					Label性能壁倍率.Enabled = True
					Label6.Enabled = True
				End If
				' Wall length is rounded down to one decimal after adding 0.01, so values just
				' under a tenth snap up. For example, dx=3 and dy=4 give sqrt=5, then
				' 5.01*10=50.1, Fix gives 50, and the result is 5.0; dx=dy=1 gives 1.414+0.01,
				' which becomes 14 and then 1.4.
				KabeKobaiXY = Fix((Math.Sqrt((Math.Abs((WWxx1 - WWxx2)) ^ 2) + (Math.Abs((WWyy1 - WWyy2)) ^ 2)) + 0.01) * 10) / 10
				' The signed X and Y spans are kept separately from the length because their signs
				' record the wall's direction from the first point to the second.
				KabeKobaiX = (WWxx2 - WWxx1)
				KabeKobaiY = (WWyy2 - WWyy1)
				Text斜め軸長.Text = VB.Format(KabeKobaiXY, "0.0")
				' Button7 and Label4 only make sense for a diagonal wall: a zero X or Y span means
				' axis-aligned, and a zero length means both points coincide.
				If KabeKobaiX = 0 Or KabeKobaiY = 0 Or KabeKobaiXY = 0 Then
					Button7.Enabled = False
					Label4.Enabled = False
				Else
					Button7.Enabled = True
					Label4.Enabled = True
				End If
				' Kijunten is re-chosen when it is 0 (centre, which is disabled for walls) or when
				' the radio it maps to is hidden or disabled. The mapping used throughout is 8=LU,
				' 3=LM, 7=LD, 1=CU, 0=CM, 2=CD, 5=RU, 4=RM, 6=RD.
				If Kijunten = 0 OrElse (Kijunten = 8 And Radio基準ＬＵ.Enabled = False) OrElse (Kijunten = 3 And Radio基準ＬＭ.Enabled = False) OrElse (Kijunten = 7 And Radio基準ＬＤ.Enabled = False) OrElse (Kijunten = 1 And Radio基準ＣＵ.Enabled = False) OrElse (Kijunten = 2 And Radio基準ＣＤ.Enabled = False) OrElse (Kijunten = 5 And Radio基準ＲＵ.Enabled = False) OrElse (Kijunten = 4 And Radio基準ＲＭ.Enabled = False) OrElse (Kijunten = 6 And Radio基準ＲＤ.Enabled = False) OrElse (Kijunten = 8 And Radio基準ＬＵ.Visible = False) OrElse (Kijunten = 3 And Radio基準ＬＭ.Visible = False) OrElse (Kijunten = 7 And Radio基準ＬＤ.Visible = False) OrElse (Kijunten = 1 And Radio基準ＣＵ.Visible = False) OrElse (Kijunten = 2 And Radio基準ＣＤ.Visible = False) OrElse (Kijunten = 5 And Radio基準ＲＵ.Visible = False) OrElse (Kijunten = 4 And Radio基準ＲＭ.Visible = False) OrElse (Kijunten = 6 And Radio基準ＲＤ.Visible = False) Then
					' The default is CU for vertical walls and LM for horizontal ones. On
					' diagonals an end value valid for that direction (5 or 7 when rising, 6 or 8
					' when falling) is kept; anything else falls back to 5 (RU) or 6 (RD).
					If WWxx1 = WWxx2 Then
						Kijunten = 1
						Radio基準ＣＵ.Checked = True
					ElseIf WWyy1 = WWyy2 Then
						Kijunten = 3
						Radio基準ＬＭ.Checked = True
					ElseIf WWyy1 < WWyy2 Then
						If WWxx1 < WWxx2 Then
							If Kijunten <> 5 And Kijunten <> 7 Then
								Kijunten = 5
								Radio基準ＲＵ.Checked = True
							End If
						Else
							If Kijunten <> 6 And Kijunten <> 8 Then
								Kijunten = 6
								Radio基準ＲＤ.Checked = True
							End If
						End If
					ElseIf WWyy1 > WWyy2 Then
						If WWxx1 < WWxx2 Then
							If Kijunten <> 6 And Kijunten <> 8 Then
								Kijunten = 6
								Radio基準ＲＤ.Checked = True
							End If
						Else
							If Kijunten <> 5 And Kijunten <> 7 Then
								Kijunten = 5
								Radio基準ＲＵ.Checked = True
							End If
						End If
					End If
				Else
					' Kijunten is still valid, so just the radio that matches it is checked again.
					If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
					If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
					If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
					If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
					If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
					If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
					If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
					If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
					If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
				End If
'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
				If CadData(WWorkLine, 0) = 4 Then
					' The seismic panel is shown only when column 0 of the record is 4. Column 9
					' values 11 to 19 check colour radios 色1 to 色9, and any other value checks 色0.
					Panel耐震Con.Visible = True
					'壁線色
'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
					If CadData(WWorkLine, 9) = 11 Then
						Radio色1.Checked = True
					ElseIf CadData(WWorkLine, 9) = 12 Then
						Radio色2.Checked = True
					ElseIf CadData(WWorkLine, 9) = 13 Then
						Radio色3.Checked = True
					ElseIf CadData(WWorkLine, 9) = 14 Then
						Radio色4.Checked = True
					ElseIf CadData(WWorkLine, 9) = 15 Then
						Radio色5.Checked = True
					ElseIf CadData(WWorkLine, 9) = 16 Then
						Radio色6.Checked = True
					ElseIf CadData(WWorkLine, 9) = 17 Then
						Radio色7.Checked = True
					ElseIf CadData(WWorkLine, 9) = 18 Then
						Radio色8.Checked = True
					ElseIf CadData(WWorkLine, 9) = 19 Then
						Radio色9.Checked = True
					Else
						Radio色0.Checked = True
					End If
					'壁種類
'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
					If CadData(WWorkLine, 27) = -1 Then
						' A value of -1 in column 27 means no wall type: the combo is cleared, and
						' the computed-strength label shows 0 in place of the free-entry box.
						Combo耐震Ｃｏｎ1.SelectedIndex = -1
						Label耐震Ｃｏｎ1.Text = "0"
						Text耐力1.Text = "0"
						Label耐震Ｃｏｎ1.Visible = True
						Text耐力1.Visible = False
					Else
						' The combo is matched by the code before the first space of each item.
						' Str puts a leading space before positive numbers, hence the Trim; for
						' example 12 becomes "12" and matches an item "12 ...". Each item must
						' contain a space, because the length passed to Left is the space position
						' minus one.
						For Low = 0 To Combo耐震Ｃｏｎ1.Items.Count - 1
							If Trim(Str(CadData(WWorkLine, 27))) = Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ1.Items(Low).ToString, InStr(Combo耐震Ｃｏｎ1.Items(Low).ToString, " ") - 1) Then
								Combo耐震Ｃｏｎ1.Text = Combo耐震Ｃｏｎ1.Items(Low).ToString
								Exit For
							End If
						Next Low
						' Type 60 takes its strength as typed, so column 13 is shown in the
						' editable box. For any other type, KabeKyodo1 is set before
						' KabeTuyosaSantei is called and KabeKyodo2 is read after it, so that
						' order must be kept.
						If Val(CadData(WWorkLine, 27)) = 60 Then
							Text耐力1.Text = CadData(WWorkLine, 13)
							Text耐力1.Visible = True
							Label耐震Ｃｏｎ1.Text = "0"
							Label耐震Ｃｏｎ1.Visible = False
						Else
							KabeKyodo1 = CadData(WWorkLine, 27)
							Call KabeTuyosaSantei()
							Label耐震Ｃｏｎ1.Text = KabeKyodo2
							Label耐震Ｃｏｎ1.Visible = True
							Text耐力1.Text = "0"
							Text耐力1.Visible = False
						End If
					End If
'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
					If CadData(WWorkLine, 28) = -1 Then
						' The same handling is applied to the second wall-type slot: column 28
						' selects the type and column 14 holds the typed strength used for type
						' 60.
						Combo耐震Ｃｏｎ2.SelectedIndex = -1
						Label耐震Ｃｏｎ2.Text = "0"
						Text耐力2.Text = "0"
						Label耐震Ｃｏｎ2.Visible = True
						Text耐力2.Visible = False
					Else
						For saiLow = 0 To Combo耐震Ｃｏｎ2.Items.Count - 1
							If Trim(Str(CadData(WWorkLine, 28))) = Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ2.Items(saiLow).ToString, InStr(Combo耐震Ｃｏｎ2.Items(saiLow).ToString, " ") - 1) Then
								Combo耐震Ｃｏｎ2.Text = Combo耐震Ｃｏｎ2.Items(saiLow).ToString
								Exit For
							End If
						Next saiLow
						If Val(CadData(WWorkLine, 28)) = 60 Then
							Text耐力2.Text = CadData(WWorkLine, 14)
							Text耐力2.Visible = True
							Label耐震Ｃｏｎ2.Text = "0"
							Label耐震Ｃｏｎ2.Visible = False
						Else
							KabeKyodo1 = CadData(WWorkLine, 28)
							Call KabeTuyosaSantei()
							Label耐震Ｃｏｎ2.Text = KabeKyodo2
							Label耐震Ｃｏｎ2.Visible = True
							Text耐力2.Text = "0"
							Text耐力2.Visible = False
						End If
					End If
'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
					If CadData(WWorkLine, 29) = -1 Then
						' The same handling is applied to the third slot: column 29 selects the
						' type and column 15 holds the typed strength.
						Combo耐震Ｃｏｎ3.SelectedIndex = -1
						Label耐震Ｃｏｎ3.Text = "0"
						Text耐力3.Text = "0"
						Label耐震Ｃｏｎ3.Visible = True
						Text耐力3.Visible = False
					Else
						For Lowa = 0 To Combo耐震Ｃｏｎ3.Items.Count - 1
							If Trim(Str(CadData(WWorkLine, 29))) = Microsoft.VisualBasic.Left(Combo耐震Ｃｏｎ3.Items(Lowa).ToString, InStr(Combo耐震Ｃｏｎ3.Items(Lowa).ToString, " ") - 1) Then
								Combo耐震Ｃｏｎ3.Text = Combo耐震Ｃｏｎ3.Items(Lowa).ToString
								Exit For
							End If
						Next Lowa
						If Val(CadData(WWorkLine, 29)) = 60 Then
							Text耐力3.Text = CadData(WWorkLine, 15)
							Text耐力3.Visible = True
							Label耐震Ｃｏｎ3.Text = "0"
							Label耐震Ｃｏｎ3.Visible = False
						Else
							KabeKyodo1 = CadData(WWorkLine, 29)
							Call KabeTuyosaSantei()
							Label耐震Ｃｏｎ3.Text = KabeKyodo2
							Label耐震Ｃｏｎ3.Visible = True
							Text耐力3.Text = "0"
							Text耐力3.Visible = False
						End If
					End If
'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
					If CadData(WWorkLine, 26) = 100 Then
						' Column 26 equal to 100 marks reinforcement; any other value is shown as
						' the existing state.
						Radio補強.Checked = True
					Else
						Radio現況.Checked = True
					End If
'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
					If CadData(WWorkLine, 16) = 0 Then
						' Column 16 values 0 to 4 set the joint-spec combo text. Any other value
						' leaves the combo showing whatever it held before.
						Combo耐震Ｃｏｎ4.Text = "概要の接合部仕様"
					ElseIf CadData(WWorkLine, 16) = 1 Then
						Combo耐震Ｃｏｎ4.Text = "接合部　Ⅰ"
					ElseIf CadData(WWorkLine, 16) = 2 Then
						Combo耐震Ｃｏｎ4.Text = "接合部　Ⅱ"
					ElseIf CadData(WWorkLine, 16) = 3 Then
						Combo耐震Ｃｏｎ4.Text = "接合部　Ⅲ"
					ElseIf CadData(WWorkLine, 16) = 4 Then
						Combo耐震Ｃｏｎ4.Text = "接合部　Ⅳ"
					End If
'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
					If CadData(WWorkLine, 23) = 0 Then
						' Column 23 values 0 to 3 set the foundation-spec combo text in the same
						' way, and other values leave it unchanged.
						Combo耐震Ｃｏｎ5.Text = "概要の基礎仕様"
					ElseIf CadData(WWorkLine, 23) = 1 Then
						Combo耐震Ｃｏｎ5.Text = "基礎　Ⅰ"
					ElseIf CadData(WWorkLine, 23) = 2 Then
						Combo耐震Ｃｏｎ5.Text = "基礎　Ⅱ"
					ElseIf CadData(WWorkLine, 23) = 3 Then
						Combo耐震Ｃｏｎ5.Text = "基礎　Ⅲ"
					End If
				Else
'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
					If CadData(WWorkLine, 0) = 1 Then
						' A record whose column 0 is 1 has no wall attributes, so the joint,
						' foundation and damper groups and the seismic panel are all hidden.
						Group接合部仕様.Visible = False
						Group基礎仕様.Visible = False
						Group制震金具.Visible = False
						Panel耐震Con.Visible = False
					End If
				End If
				' Focus is moved to the end button so that no edited text box keeps the caret
				' after a refill.
				Button終了.Focus()
			End If
		ElseIf WorkSentakuSyile = 0 Then
'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
			If CadData(WWorkLine, 0) = 1 Then
				'床の時
				YukaHojosenChk = True
				' A floor record (column 0 equal to 1) in kind 0 is laid out exactly like a wall:
				' the same endpoint cache, radio visibility, length rounding and base-point
				' fallback are used. The only difference is that the room-name, storage-height and
				' floor-attribute groups are hidden at the end.
				If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then
					Work(0) = WWxx1
					Work(1) = WWxx2
					Work(2) = WWyy1
					Work(3) = WWyy2
					Call ZahyoSantei()
					Radio基準ＬＵ.Visible = False
					Radio基準ＬＭ.Visible = False
					Radio基準ＬＤ.Visible = False
					Radio基準ＣＵ.Visible = False
					Radio基準ＣＭ.Visible = False
					Radio基準ＣＤ.Visible = False
					Radio基準ＲＵ.Visible = False
					Radio基準ＲＭ.Visible = False
					Radio基準ＲＤ.Visible = False
					Radio基準ＣＭ.Enabled = False
					Radio基準ＣＭ.BackColor = System.Drawing.Color.DarkGray
					If WWxx1 = WWxx2 Then
						Radio基準ＣＵ.Visible = True
						Radio基準ＣＭ.Visible = True
						Radio基準ＣＤ.Visible = True
						TextＹ方向長.Enabled = True
						TextＸ方向長.Enabled = False
						Text斜め軸長.Enabled = False
						TextＸ方向増減.Enabled = False
						TextＸ方向増減.Text = "0.0"
						TextＹ方向増減.Enabled = True
						TextＹ方向増減.Text = "0.0"
						Text斜め軸増減.Enabled = False
						Text斜め軸増減.Text = "0.0"
						Button1.Enabled = False
						Button2.Enabled = True
						Button3.Enabled = False
						Button4.Enabled = False
						Button5.Enabled = True
						Button6.Enabled = False
						Label2.Enabled = False
						Label3.Enabled = True
						Label性能壁倍率.Enabled = True
						Label6.Enabled = True
					ElseIf WWyy1 = WWyy2 Then
						Radio基準ＬＭ.Visible = True
						Radio基準ＣＭ.Visible = True
						Radio基準ＲＭ.Visible = True
						TextＸ方向長.Enabled = True
						TextＹ方向長.Enabled = False
						Text斜め軸長.Enabled = False
						TextＸ方向増減.Enabled = True
						TextＸ方向増減.Text = "0.0"
						TextＹ方向増減.Enabled = False
						TextＹ方向増減.Text = "0.0"
						Text斜め軸増減.Enabled = False
						Text斜め軸増減.Text = "0.0"
						Button1.Enabled = True
						Button2.Enabled = False
						Button3.Enabled = False
						Button4.Enabled = True
						Button5.Enabled = False
						Button6.Enabled = False
						Label2.Enabled = True
						Label3.Enabled = False
						Label性能壁倍率.Enabled = True
						Label6.Enabled = True
					Else
						If WWyy1 < WWyy2 Then
							If WWxx1 < WWxx2 Then
								Radio基準ＬＤ.Visible = True
								Radio基準ＣＭ.Visible = True
								Radio基準ＲＵ.Visible = True
							Else
								Radio基準ＬＵ.Visible = True
								Radio基準ＣＭ.Visible = True
								Radio基準ＲＤ.Visible = True
							End If
						ElseIf WWyy1 > WWyy2 Then
							If WWxx1 < WWxx2 Then
								Radio基準ＬＵ.Visible = True
								Radio基準ＣＭ.Visible = True
								Radio基準ＲＤ.Visible = True
							Else
								Radio基準ＬＤ.Visible = True
								Radio基準ＣＭ.Visible = True
								Radio基準ＲＵ.Visible = True
							End If
						End If
						TextＸ方向長.Enabled = True
						TextＹ方向長.Enabled = True
						Text斜め軸長.Enabled = True
						TextＸ方向増減.Enabled = True
						TextＸ方向増減.Text = "0.0"
						TextＹ方向増減.Enabled = True
						TextＹ方向増減.Text = "0.0"
						Text斜め軸増減.Enabled = True
						Text斜め軸増減.Text = "0.0"
						Button1.Enabled = True
						Button2.Enabled = True
						Button3.Enabled = True
						Button4.Enabled = True
						Button5.Enabled = True
						Button6.Enabled = True
						Label2.Enabled = True
						Label3.Enabled = True
						Label性能壁倍率.Enabled = True
						Label6.Enabled = True
					End If
					' The same rounding is used as for walls, so for example dx=6 and dy=8 give
					' 10.01, which becomes 100 and then 10.0.
					KabeKobaiXY = Fix((Math.Sqrt((Math.Abs((WWxx1 - WWxx2)) ^ 2) + (Math.Abs((WWyy1 - WWyy2)) ^ 2)) + 0.01) * 10) / 10
					KabeKobaiX = (WWxx2 - WWxx1)
					KabeKobaiY = (WWyy2 - WWyy1)
					Text斜め軸長.Text = VB.Format(KabeKobaiXY, "0.0")
					If KabeKobaiX = 0 Or KabeKobaiY = 0 Or KabeKobaiXY = 0 Then
						Button7.Enabled = False
						Label4.Enabled = False
					Else
						Button7.Enabled = True
						Label4.Enabled = True
					End If
					' The same validity test and per-direction defaults for Kijunten are applied
					' as in the wall path.
					If Kijunten = 0 OrElse (Kijunten = 8 And Radio基準ＬＵ.Enabled = False) OrElse (Kijunten = 3 And Radio基準ＬＭ.Enabled = False) OrElse (Kijunten = 7 And Radio基準ＬＤ.Enabled = False) OrElse (Kijunten = 1 And Radio基準ＣＵ.Enabled = False) OrElse (Kijunten = 2 And Radio基準ＣＤ.Enabled = False) OrElse (Kijunten = 5 And Radio基準ＲＵ.Enabled = False) OrElse (Kijunten = 4 And Radio基準ＲＭ.Enabled = False) OrElse (Kijunten = 6 And Radio基準ＲＤ.Enabled = False) OrElse (Kijunten = 8 And Radio基準ＬＵ.Visible = False) OrElse (Kijunten = 3 And Radio基準ＬＭ.Visible = False) OrElse (Kijunten = 7 And Radio基準ＬＤ.Visible = False) OrElse (Kijunten = 1 And Radio基準ＣＵ.Visible = False) OrElse (Kijunten = 2 And Radio基準ＣＤ.Visible = False) OrElse (Kijunten = 5 And Radio基準ＲＵ.Visible = False) OrElse (Kijunten = 4 And Radio基準ＲＭ.Visible = False) OrElse (Kijunten = 6 And Radio基準ＲＤ.Visible = False) Then
						If WWxx1 = WWxx2 Then
							Kijunten = 1
							Radio基準ＣＵ.Checked = True
						ElseIf WWyy1 = WWyy2 Then
							Kijunten = 3
							Radio基準ＬＭ.Checked = True
						ElseIf WWyy1 < WWyy2 Then
							If WWxx1 < WWxx2 Then
								If Kijunten <> 5 And Kijunten <> 7 Then
									Kijunten = 5
									Radio基準ＲＵ.Checked = True
								End If
							Else
								If Kijunten <> 6 And Kijunten <> 8 Then
									Kijunten = 6
									Radio基準ＲＤ.Checked = True
								End If
							End If
						ElseIf WWyy1 > WWyy2 Then
							If WWxx1 < WWxx2 Then
								If Kijunten <> 6 And Kijunten <> 8 Then
									Kijunten = 6
									Radio基準ＲＤ.Checked = True
								End If
							Else
								If Kijunten <> 5 And Kijunten <> 7 Then
									Kijunten = 5
									Radio基準ＲＵ.Checked = True
								End If
							End If
						End If
					Else
						If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
						If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
						If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
						If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
						If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
						If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
						If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
						If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
						If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
					End If
					' This floor variant carries no room data, so the room-related groups are
					' hidden.
					Group部屋名.Visible = False
					Group物置高.Visible = False
					Group床属性.Visible = False
					Button終了.Focus()
				End If
			Else
				' Any other kind-0 record is treated as an ordinary floor area. Its refill is also
				' gated on the Work cache and it shows the room and floor-attribute groups.
				If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then
					Work(0) = WWxx1
					Work(1) = WWxx2
					Work(2) = WWyy1
					Work(3) = WWyy2
					YukaHojosenChk = False
					Text斜め軸長.Enabled = False
					Text斜め軸増減.Enabled = False
					Group部屋名.Visible = True
					Group床属性.Visible = True
					' In VB, And binds tighter than Or, so this reads as Kaku3>0 Or (Kaku4>0 And
					' KaitenChk). For example, Kaku3=0, Kaku4=2 and KaitenChk False give False,
					' which takes the editable branch.
					If SentakuKaku3Count > 0 Or SentakuKaku4Count > 0 And KaitenChk = True Then
						' For a multi-selection or a rotated area, the size and coordinate boxes
						' are emptied and their buttons locked, since no single value applies.
						TextＸ方向長.Text = ""
						TextＹ方向長.Text = ""
						TextＸ方向増減.Text = ""
						TextＹ方向増減.Text = ""
						Text斜め軸長.Text = ""
						Text斜め軸増減.Text = ""
						TextＸ座標基準.Text = ""
						TextＹ座標基準.Text = ""
						TextＸ座標オフセット.Text = ""
						TextＹ座標オフセット.Text = ""
						Button1.Enabled = False
						Button4.Enabled = False
						Button2.Enabled = False
						Button5.Enabled = False
						Button3.Enabled = False
						Button6.Enabled = False
						Button7.Enabled = False
						Label4.Enabled = False
						Group基準点.Enabled = False
						Group大きさ.Enabled = False
						Group基準座標.Enabled = False
						Group部屋名.Enabled = True
					Else
						' A plain rectangle can be resized along X and Y, but the diagonal-only
						' controls (buttons 3, 6 and 7, and Label4) stay disabled.
						Button1.Enabled = True
						Button4.Enabled = True
						Button2.Enabled = True
						Button5.Enabled = True
						Button3.Enabled = False
						Button6.Enabled = False
						Button7.Enabled = False
						Label4.Enabled = False
						TextＸ方向長.Enabled = True
						TextＹ方向長.Enabled = True
						TextＸ方向増減.Enabled = True
						TextＹ方向増減.Enabled = True
						Text斜め軸長.Text = "0.0"
						Label2.Enabled = True
						Label3.Enabled = True
						Label性能壁倍率.Enabled = True
						Label6.Enabled = True
						Group基準点.Enabled = True
						Group大きさ.Enabled = True
						Group基準座標.Enabled = True
						Group部屋名.Enabled = True
					End If
					' The ordinary two-point area recalculates coordinates only when Kaku4 is
					' positive and there is no rotation. It shows all nine radios with the centre
					' enabled, and highlights the centre in light cyan while Kijunten is 0.
					If SentakuKaku3Count = 0 Then
						'通常の二点指定
						If SentakuKaku4Count > 0 And KaitenChk = False Then
							Call ZahyoSantei()
						End If
						Radio基準ＬＵ.Visible = True
						Radio基準ＬＭ.Visible = True
						Radio基準ＬＤ.Visible = True
						Radio基準ＣＵ.Visible = True
						Radio基準ＣＭ.Visible = True
						Radio基準ＣＤ.Visible = True
						Radio基準ＲＵ.Visible = True
						Radio基準ＲＭ.Visible = True
						Radio基準ＲＤ.Visible = True
						Radio基準ＣＭ.Enabled = True
						If Kijunten = 0 Then
							Radio基準ＣＭ.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
						Else
							Radio基準ＣＭ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
						End If
						If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
						If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
						If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
						If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
						If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
						If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
						If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
						If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
						If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
					End If

					' Room name, hidden flag and floor attribute are copied from shared fields.
					' SitumeiHyoji 1 ticks the hide box, and YukaZokuSei 1 or 2 picks its radio,
					' with any other value checking the third option.
					Combo部屋名.Text = Situmei
					If SitumeiHyoji = 1 Then
						Check部屋名非表示.Checked = True
					Else
						Check部屋名非表示.Checked = False
					End If
					If YukaZokuSei = 1 Then
						Radio面積考慮有重心考慮無.Checked = True
					ElseIf YukaZokuSei = 2 Then
						Radio面積重心考慮無.Checked = True
					Else
						Radio面積重心考慮有.Checked = True
					End If
					Button終了.Focus()
				End If
			End If
		ElseIf WorkSentakuSyile = 6 Then
			'ハット梁
		ElseIf WorkSentakuSyile = 3 Then
			'柱
			If Work(0) <> WWxx1 Or Work(2) <> WWyy1 Then
				' A pillar is a single point, so only Work(0) and Work(2) are compared and the
				' base-coordinate boxes simply show its x and y to one decimal.
				Work(0) = WWxx1
				Work(2) = WWyy1
				TextＸ座標基準.Text = VB.Format(WWxx1, "0.0")
				TextＹ座標基準.Text = VB.Format(WWyy1, "0.0")
'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
				If CadData(WWorkLine, 28) = 100 Then
					' Column 28 equal to 100 marks a reinforced pillar, and column 29 values 0 to
					' 5 check pillar radios 柱1 to 柱6. Other values leave the previous radio
					' checked.
					Radio柱補強.Checked = True
				Else
					Radio柱現況.Checked = True
				End If
'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
				If CadData(WWorkLine, 29) = 0 Then Radio柱1.Checked = True
				If CadData(WWorkLine, 29) = 1 Then Radio柱2.Checked = True
				If CadData(WWorkLine, 29) = 2 Then Radio柱3.Checked = True
				If CadData(WWorkLine, 29) = 3 Then Radio柱4.Checked = True
				If CadData(WWorkLine, 29) = 4 Then Radio柱5.Checked = True
				If CadData(WWorkLine, 29) = 5 Then Radio柱6.Checked = True
				Button終了.Focus()
			End If
		ElseIf WorkSentakuSyile = 4 Then  '窓枠
			' The window frame follows the same Work-gated refill, but only vertical or horizontal
			' frames get radios and size boxes. A diagonal frame leaves all nine radios hidden.
			If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then
				Work(0) = WWxx1
				Work(1) = WWxx2
				Work(2) = WWyy1
				Work(3) = WWyy2
				Call ZahyoSantei()
				Radio基準ＬＵ.Visible = False
				Radio基準ＬＭ.Visible = False
				Radio基準ＬＤ.Visible = False
				Radio基準ＣＵ.Visible = False
				Radio基準ＣＭ.Visible = False
				Radio基準ＣＤ.Visible = False
				Radio基準ＲＵ.Visible = False
				Radio基準ＲＭ.Visible = False
				Radio基準ＲＤ.Visible = False
				If WWxx1 = WWxx2 Then
					Radio基準ＣＵ.Visible = True
					Radio基準ＣＭ.Visible = True
					Radio基準ＣＤ.Visible = True
					TextＸ方向長.Enabled = False
					TextＹ方向長.Enabled = True
					TextＸ方向増減.Enabled = False
					TextＸ方向増減.Text = "0.0"
					TextＹ方向増減.Enabled = True
					TextＹ方向増減.Text = "0.0"
					Button1.Enabled = False
					Button2.Enabled = True
					Button4.Enabled = False
					Button5.Enabled = True
				ElseIf WWyy1 = WWyy2 Then
					Radio基準ＣＭ.Visible = True
					Radio基準ＬＭ.Visible = True
					Radio基準ＲＭ.Visible = True
					TextＸ方向長.Enabled = True
					TextＹ方向長.Enabled = False
					TextＸ方向増減.Enabled = True
					TextＸ方向増減.Text = "0.0"
					TextＹ方向増減.Enabled = False
					TextＹ方向増減.Text = "0.0"
					Button1.Enabled = True
					Button2.Enabled = False
					Button4.Enabled = True
					Button5.Enabled = False
				End If
				' Unlike walls, an invalid base point for a window always falls back to 0 and
				' checks the centre radio, without any per-direction default.
				If Kijunten = 0 OrElse (Kijunten = 8 And Radio基準ＬＵ.Enabled = False) OrElse (Kijunten = 3 And Radio基準ＬＭ.Enabled = False) OrElse (Kijunten = 7 And Radio基準ＬＤ.Enabled = False) OrElse (Kijunten = 1 And Radio基準ＣＵ.Enabled = False) OrElse (Kijunten = 2 And Radio基準ＣＤ.Enabled = False) OrElse (Kijunten = 5 And Radio基準ＲＵ.Enabled = False) OrElse (Kijunten = 4 And Radio基準ＲＭ.Enabled = False) OrElse (Kijunten = 6 And Radio基準ＲＤ.Enabled = False) OrElse (Kijunten = 8 And Radio基準ＬＵ.Visible = False) OrElse (Kijunten = 3 And Radio基準ＬＭ.Visible = False) OrElse (Kijunten = 7 And Radio基準ＬＤ.Visible = False) OrElse (Kijunten = 1 And Radio基準ＣＵ.Visible = False) OrElse (Kijunten = 2 And Radio基準ＣＤ.Visible = False) OrElse (Kijunten = 5 And Radio基準ＲＵ.Visible = False) OrElse (Kijunten = 4 And Radio基準ＲＭ.Visible = False) OrElse (Kijunten = 6 And Radio基準ＲＤ.Visible = False) Then
					Kijunten = 0
					Radio基準ＣＭ.Checked = True
				Else
					If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
					If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
					If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
					If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
					If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
					If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
					If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
					If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
					If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
				End If
'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
				If CadData(WWorkLine, 27) = 100 Then
					' Window records reuse the pillar reinforce/existing radios via column 27.
					' Column 28 values 1 or 2 pick a hanging-wall radio, and column 29 values 0 to
					' 5 pick one of six strength radios.
					Radio柱補強.Checked = True
				Else
					Radio柱現況.Checked = True
				End If
'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
				If CadData(WWorkLine, 28) = 1 Then Radio垂壁1.Checked = True
				If CadData(WWorkLine, 28) = 2 Then Radio垂壁2.Checked = True

'UPGRADE_WARNING: オブジェクト CadData() の既定プロパティを解決できませんでした。詳細については、ヘルプを参照してください。'
				If CadData(WWorkLine, 29) = 0 Then Radio垂壁耐1.Checked = True
				If CadData(WWorkLine, 29) = 1 Then Radio垂壁耐2.Checked = True
				If CadData(WWorkLine, 29) = 2 Then Radio垂壁耐3.Checked = True
				If CadData(WWorkLine, 29) = 3 Then Radio垂壁耐4.Checked = True
				If CadData(WWorkLine, 29) = 4 Then Radio垂壁耐5.Checked = True
				If CadData(WWorkLine, 29) = 5 Then Radio垂壁耐6.Checked = True
				Button終了.Focus()
			End If
		ElseIf WorkSentakuSyile = 11 Then  '勝手口庇
			'勝手口庇配置
		Else
			' Kind 2 with style 6 leaves at once, skipping the marker drawing below. For other
			' kinds the editing groups are locked unless SiyoYomikomiChk is True.
			If WorkSentakuSyile = 2 And WorkStyle = 6 Then
				Exit Sub
			Else
				If SiyoYomikomiChk = False Then
					Group基準点.Enabled = False
					Group大きさ.Enabled = False
					Group基準座標.Enabled = False
					Button設定.Enabled = False
				End If
			End If
		End If

		' Drawing is skipped for a floor multi-selection, is left out entirely for pillars and
		' kind 11, and is not done for style 35.
		If WorkSentakuSyile = 0 And SentakuKaku3Count > 0 Then
			'床に描く時は
		ElseIf WorkSentakuSyile = 3 Or WorkSentakuSyile = 11 Then
			Exit Sub
		ElseIf WorkStyle <> 35 Then
			' A blue circle of diameter 100 is drawn around the point typed in the base-coordinate
			' boxes. Int floors the value, so "12.7" gives 12 and "-3.5" gives -4.
			ReDim chUtilArray(2)
			LinePen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
			' The Graphics comes from CreateGraphics, so the circle is not kept on repaint and is
			' drawn again on each tick.
			gZO = maincad.main_bord.CreateGraphics()
			wZO = maincad.main_bord.Width
			hZO = maincad.main_bord.Height
			' The origin is moved to the board centre plus a fraction of its size. For example,
			' width 800 and GentenX 0.1 put x=0 at 400+80=480 pixels. The negative Y scale then
			' makes y grow upward.
			gZO.TranslateTransform((((wZO / 2) + wZO * GentenX)), (((hZO / 2) + hZO * GentenY)))
			gZO.ScaleTransform(scaleFactor, -scaleFactor)
			chUtilArray(1) = Int(Val(TextＸ座標基準.Text))
			chUtilArray(2) = Int(Val(TextＹ座標基準.Text))
			' Pen width and circle size are in drawing units, so they are multiplied by
			' scaleFactor like the coordinates. The box starts 50 below and left of the point so
			' that the circle is centred on it.
			LinePen.Width = 50
			' A rotated selection gets no marker.
			If KaitenChk = False Then
				gZO.DrawEllipse(LinePen, CInt((chUtilArray(1)) - 50), CInt((chUtilArray(2)) - 50), 100, 100)
			End If
			' The pen and Graphics are created on every tick, so both are disposed here to avoid
			' piling up GDI handles.
			LinePen.Dispose()
			gZO.Dispose()
		End If
	End Sub
#End Region
End Class
