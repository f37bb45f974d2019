' Handles mouse input on the drawing surface main_bord. Each event turns the pixel position into
' model coordinates, using the origin offset GentenX/GentenY and scaleFactor with Y pointing up.
' MouseDown records the first point of an operation in model units (PX1/PY1) and in pixels
' (ptStart), sets drawFlag and bDown, and resets ptEnd to the -500000 marker. MouseMove then uses
' those shared fields to redraw a rubber line from ptStart to the cursor, following WorkStyle,
' WorkSentakuSyile, IdoHukusyaChk and DXF_IdoChk. Where a branch shows it, MouseMove also snaps
' the line with Shift and writes the X/Y lengths to the labels. Option Strict Off lets Object
' values such as WX take part in arithmetic and be assigned straight to label Text.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic


Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Model coordinates of the first clicked point, kept between events; MouseDown fills them only
    ''' while drawFlag is False.
    ''' </summary>
    Dim PX1, PY1 As Object 'オブジェクトに定義(Sinなどが代入できない）
    ''' <summary>
    ''' Written by MouseDown with the cursor position in model units; MouseMove declares its own
    ''' locals of the same names, so it never updates these fields.
    ''' </summary>
    Dim WX, WY As Object    'マウス座標


    ''' <summary>
    ''' Each move converts the cursor to model units for the coordinate labels, then picks a branch
    ''' by mode and redraws the rubber line from ptStart to the cursor; most branches do nothing
    ''' until a first point has set drawFlag.
    ''' </summary>
    Private Sub main_bord_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseMove
        ' A fresh Graphics is made on every move so it matches the current size, origin and scale;
        ' the previous one is disposed first so handles are not leaked.
        If gMove IsNot Nothing Then gMove.Dispose()
        gMove = main_bord.CreateGraphics()
        Dim w, x, h, y As Integer
        w = main_bord.Width 'PictureBoxの幅
        h = main_bord.Height 'PictureBoxの高さ
        ' Moves the origin to the panel centre, shifted by GentenX/GentenY as a fraction of
        ' width/height, then scales with Y negated so model Y grows upward.
        gMove.TranslateTransform(CSng(w / 2 + w * GentenX), CSng(h / 2 + h * GentenY))
        gMove.ScaleTransform(CSng(scaleFactor), CSng(-scaleFactor))
        ' From here on, w and h hold the visible extent in model units rather than pixels.
        w = CInt(Int(w / scaleFactor))
        h = CInt(Int(h / scaleFactor))
        ' x is the model X at the left edge and y the model Y at the top edge; for example, width
        ' 800, height 600, scale 2 and zero offsets give w=400, h=300, x=-200, y=150.
        x = CInt(Int(-w / 2 - w * GentenX))
        y = CInt(Int(h / 2 + h * GentenY))

        ' These locals hide the class fields for the rest of this handler.
        Dim WX, WY As Object    'マウス座標
        WX = e.X
        WY = e.Y
        ' Continuing the example, the pixel (500,100) becomes 250 then 50 in X, and 50 then
        ' 150-50=100 in Y, which matches the transform set on gMove.
        WX = WX / scaleFactor '画面のピクセル(marginWtを含む)からmm単位に変換
        WY = WY / scaleFactor
        WX = WX + x  'Ｘ方向補正
        WY = y - WY  'Y方向とY軸符号反転補正

        Dim c As Color
        ' Fix(v*10)/10 truncates toward zero to one decimal, e.g. 12.37 shows 12.3 and -12.37
        ' shows -12.3; the display updates only in WorkStyle 35 or while no line is being drawn.
        If WorkStyle = 35 Or drawFlag = False Then
            LabelＸ座標.Text = Fix(WX * 10) / 10
            LabelＹ座標.Text = Fix(WY * 10) / 10
        End If
        ' In DXF move mode, the rubber-line handling below runs for every WorkStyle, and the mode
        ' branches are skipped.
        If DXF_IdoChk = True Then    'DXF移動処理


            If drawFlag = False Then Exit Sub
            ' -500000 marks that no end point has been drawn yet since the first click, so the
            ' first move skips the call with the old end and only draws the new line.
            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X
            ptEnd.Y = e.Y
            ' With Shift held, the line snaps to the longer axis: from start (100,100) to
            ' (130,180), |dx|=30 ≤ |dy|=80, so X is set to 100 and the line is vertical.
            If ShiftDownChk = True Then
                If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                    ptEnd.X = ptStart.X
                Else
                    ptEnd.Y = ptStart.Y
                End If
            End If
            DrawRubberLine(ptStart, ptEnd)

            ' Lengths are in model units to one decimal; Y is start minus end because pixel Y
            ' grows downward. At scale 2, start (100,200) and end (151,150) show 25.5 and 25.
            LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / (scaleFactor)) / 10 'Ｘ方向

            LabelＹ座標D.ForeColor = Color.Black
            LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / (scaleFactor)) / 10 'Ｙ方向

        Else

            ' And binds tighter than Or, so this covers 0, 6, 8–18, 20, 25–30, 34, 37, 40–59, 69
            ' and 111; since 18 falls here, the later branch for 18 or 19 is reached only by 19.
            If WorkStyle = 0 Or WorkStyle = 6 Or WorkStyle >= 8 And WorkStyle < 19 Or WorkStyle = 20 Or WorkStyle > 24 And WorkStyle < 31 Or WorkStyle = 34 Or WorkStyle > 39 And WorkStyle < 60 Or WorkStyle = 37 Or WorkStyle = 69 Or WorkStyle = 111 Then
                '追加項目WorkStyle=8,分割移動 9,コーナー面取り 10,複線コーナー面取り 11,複線 (12)-(19)連続座標

                If drawFlag = False Then Exit Sub
                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                If ShiftDownChk = True Then
                    If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                        ptEnd.X = ptStart.X
                    Else
                        ptEnd.Y = ptStart.Y
                    End If
                End If
                DrawRubberLine(ptStart, ptEnd)


                'マウスをドラックして長さを入力する項目
                If WorkStyle <> 18 Then
                    LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / (scaleFactor)) / 10 'Ｘ方向

                    LabelＹ座標D.ForeColor = Color.Black
                    LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / (scaleFactor)) / 10 'Ｙ方向
                End If
            ElseIf WorkStyle = 7 Then
                ' WorkStyle 7 does the same as the group above, but without the exception for 18.
                If drawFlag = False Then Exit Sub
                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                If ShiftDownChk = True Then
                    If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                        ptEnd.X = ptStart.X
                    Else
                        ptEnd.Y = ptStart.Y
                    End If
                End If
                DrawRubberLine(ptStart, ptEnd)
                LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / (scaleFactor)) / 10 'Ｘ方向

                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / (scaleFactor)) / 10 'Ｙ方向

            ElseIf WorkStyle = 2 Or WorkStyle = 3 Or WorkStyle = 300 Then
                'workstyle=300 2点複線図
                If drawFlag = False Then Exit Sub
                ' Mode 2 follows the cursor only while bDown is set by MouseDown; modes 3 and 300
                ' follow it with the button up. None of them apply the Shift snap.
                If WorkStyle = 2 And bDown = False Then Exit Sub

                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
                LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / (scaleFactor)) / 10 'Ｘ方向

                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / (scaleFactor)) / 10 'Ｙ方向
                'FunctionStyle Setteiの時マウス座標が下でないとき
                If WorkStyle = 2 Then
                    If WorkSentakuSyile = 3 Then
                        DrawstyleChk = False
                    Else
                        ' DrawstyleChk becomes True only when the cursor is above the start point
                        ' on screen (smaller pixel Y); with WorkSentakuSyile 3 it stays False.
                        If ptStart.Y <= e.Y Then
                            DrawstyleChk = False
                        Else
                            DrawstyleChk = True
                        End If
                    End If
                ElseIf WorkStyle = 3 Or WorkStyle = 300 Then
                    DrawstyleChk = False

                End If


            ElseIf WorkStyle = 112 Then     '漸減勾配品種追加

                ' When IdoHukusyaChk is True, mode 112 draws nothing on move.
                If IdoHukusyaChk = False Then
                    If drawFlag = False Then Exit Sub

                    If ptEnd.X <> -500000 Then
                        DrawRubberLine(ptStart, ptEnd)
                    End If
                    ptEnd.X = e.X
                    ptEnd.Y = e.Y
                    DrawRubberLine(ptStart, ptEnd)
                    LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / (scaleFactor)) / 10 'Ｘ方向

                    LabelＹ座標D.ForeColor = Color.Black
                    LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / (scaleFactor)) / 10 'Ｙ方向
                    If ptStart.Y <= e.Y Then
                        DrawstyleChk = False
                    Else
                        DrawstyleChk = True
                    End If
                End If


            ElseIf WorkStyle = 4 Or WorkStyle = 5 Then

                If IdoHukusyaChk = False Then
                    If drawFlag = False Then Exit Sub
                    ' In the first stage, modes 4 and 5 need the button held; no lengths are
                    ' shown, and DrawstyleChk uses the same above/below rule as mode 2.
                    If bDown = False Then
                        Exit Sub
                    End If

                    If ptEnd.X <> -500000 Then
                        DrawRubberLine(ptStart, ptEnd)
                    End If
                    ptEnd.X = e.X
                    ptEnd.Y = e.Y

                    DrawRubberLine(ptStart, ptEnd)
                    If ptStart.Y <= e.Y Then
                        DrawstyleChk = False
                    Else
                        DrawstyleChk = True
                    End If
                Else

                    ' With IdoHukusyaChk set, the line follows the cursor with or without the
                    ' button, applies the Shift snap and shows the lengths.
                    If drawFlag = False Then Exit Sub

                    If ptEnd.X <> -500000 Then
                        DrawRubberLine(ptStart, ptEnd)
                    End If
                    ptEnd.X = e.X
                    ptEnd.Y = e.Y
                    If ShiftDownChk = True Then         '0801add
                        If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                            ptEnd.X = ptStart.X
                        Else
                            ptEnd.Y = ptStart.Y
                        End If
                    End If
                    DrawRubberLine(ptStart, ptEnd)
                    LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / (scaleFactor)) / 10 'Ｘ方向

                    LabelＹ座標D.ForeColor = Color.Black
                    LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / (scaleFactor)) / 10 'Ｙ方向
                End If
            ElseIf WorkStyle = 18 Or WorkStyle = 19 Then
                'コーナー半Ｒコーナー（１回目）（ 2回目）
                '何もしない
            ElseIf WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then   'コーナー面取り跳ね出し
                ' Modes 21, 22 and 31 show a rubber line only for WorkSentakuSyile 0, 5 or 11;
                ' other values leave the screen unchanged.
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 5 Or WorkSentakuSyile = 11 Then

                    If drawFlag = False Then Exit Sub
                    If ptEnd.X <> -500000 Then
                        DrawRubberLine(ptStart, ptEnd)
                    End If
                    ptEnd.X = e.X
                    ptEnd.Y = e.Y


                    DrawRubberLine(ptStart, ptEnd)

                End If
            ElseIf WorkStyle = 32 Then    '連続跳ね出し

                If drawFlag = False Then Exit Sub

                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
            ElseIf WorkStyle = 35 Then    '出隅

                If drawFlag = False Then Exit Sub

                ' For WorkSentakuSyile 0 or 6, the handler returns after drawing; values 1 and
                ' above fall through to set drawFlag.
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then        '出隅面取
                    If ptEnd.X <> -500000 Then
                        DrawRubberLine(ptStart, ptEnd)
                    End If
                    ptEnd.X = e.X
                    ptEnd.Y = e.Y

                    DrawRubberLine(ptStart, ptEnd)
                    Exit Sub
                ElseIf WorkSentakuSyile = 1 Then         'R一回目

                    If ptEnd.X <> -500000 Then
                        DrawRubberLine(ptStart, ptEnd)
                    End If
                    ptEnd.X = e.X
                    ptEnd.Y = e.Y

                    DrawRubberLine(ptStart, ptEnd)
                End If
                ' drawFlag is already True on this path, because the check above returns when it
                ' is False.
                drawFlag = True
            ElseIf WorkStyle = 36 Then    '外周跳ね上げ

                If drawFlag = False Then Exit Sub
                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
            ElseIf WorkStyle = 110 Then     'ブリスAGコピー
                ' When IdoHukusyaChk is False, mode 110 works like modes 4/5 with the button held,
                ' and DrawstyleChk is always False.
                If IdoHukusyaChk = False Then
                    'ブリーズコピー元(AG)の左上を決定

                    If drawFlag = False Then Exit Sub
                    If bDown = False Then
                        Exit Sub
                    End If
                    If ptEnd.X <> -500000 Then
                        DrawRubberLine(ptStart, ptEnd)
                    End If
                    ptEnd.X = e.X
                    ptEnd.Y = e.Y

                    DrawRubberLine(ptStart, ptEnd)
                    DrawstyleChk = False
                Else
                    If drawFlag = False Then Exit Sub
                    If ptEnd.X <> -500000 Then
                        DrawRubberLine(ptStart, ptEnd)
                    End If
                    ptEnd.X = e.X
                    ptEnd.Y = e.Y


                    If ShiftDownChk = True Then
                        If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                            ptEnd.X = ptStart.X
                        Else
                            ptEnd.Y = ptStart.Y
                        End If
                    End If
                    DrawRubberLine(ptStart, ptEnd)

                    LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / (scaleFactor)) / 10 'Ｘ方向

                    LabelＹ座標D.ForeColor = Color.Black
                    LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / (scaleFactor)) / 10 'Ｙ方向
                End If


            Else

            End If
        End If
    End Sub


    ''' <summary>
    ''' Left clicks record the first point of a two-point operation for the modes listed; later
    ''' clicks leave the stored point unchanged while drawFlag stays True. The handler also opens
    ''' the origin-entry dialog when that mode is active.
    ''' </summary>
    Private Sub main_bord_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseDown

        ' Same transform as on move, so clicks and moves map pixels to model units identically.
        If gM IsNot Nothing Then gM.Dispose()
        gM = main_bord.CreateGraphics()

        w = main_bord.Width 'PictureBoxの幅
        h = main_bord.Height 'PictureBoxの高さ

        gM.TranslateTransform(CSng(w / 2 + w * GentenX), CSng(h / 2 + h * GentenY))

        gM.ScaleTransform(CSng(scaleFactor), CSng(-scaleFactor))

        ' w and h here are class-level members, not locals, and this call leaves them holding
        ' model units.
        w = CInt(Int(w / scaleFactor))
        h = CInt(Int(h / scaleFactor))
        Dim x, y As Integer
        x = CInt(Int(-w / 2 - w * GentenX))
        y = CInt(Int(h / 2 + h * GentenY))

        ' These assignments go to the class fields WX/WY, so the clicked model position stays
        ' available after this handler returns.
        WX = e.X
        WY = e.Y
        WX = WX / scaleFactor '画面のピクセル(marginWtを含む)からmm単位に変換
        WY = WY / scaleFactor
        WX = WX + x  'Ｘ方向補正
        WY = y - WY  'Y方向とY軸符号反転補正
        ' In DXF move mode a click records nothing.
        If DXF_IdoChk = True Then    'DXF移動処理
            Exit Sub
        Else    'それ以外の場合
            ' Stores the clicked point truncated to one decimal as the origin position, disables
            ' the board and input panel, and shows the dialog; execution then still continues into
            ' the button handling below.
            If FromZokuseiHensyu1 = 1 And GenTenSousaCHK = True Then
                PointStyleSelect()
                GenTenSousaX = Fix(WX * 10) / 10
                GenTenSousaY = Fix(WY * 10) / 10
                main_bord.Enabled = False
                ' Processes pending messages between disabling the board and disabling the panel.
                System.Windows.Forms.Application.DoEvents()
                Panel入力状態.Enabled = False
                zokuseihensyu1.Show()
            End If

            Select Case e.Button
                Case System.Windows.Forms.MouseButtons.Left
                    ' The branches below act only for WorkSentakuSyile 1, 2, 3, 4 or 7, or for 0
                    ' together with WorkStyle 110; all other combinations ignore the click.
                    If WorkSentakuSyile = 1 Or WorkSentakuSyile = 2 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 7 Then
                        'ここから　＝＝＝＝追加部分＝＝＝＝＝0702
                        If WorkStyle = 2 Then      'FunctionStyle Setteiの時
                            ' bDown is set on every left click in mode 2, but the first point is
                            ' stored only while drawFlag is False.
                            bDown = True
                            If drawFlag = False Then
                                PX1 = WX         'ここでＸ座標をオブジェクトに保存
                                PY1 = WY         'ここでＹ座標をオブジェクトに保存
                                ' Mode 2 stores ptStart as the raw pixel position.
                                ptStart.X = e.X  'X座標をフォームのイベントから
                                ptStart.Y = e.Y
                                drawFlag = True  '1点目を打ったことをALLOCATE
                                ptEnd.X = -500000
                                ptEnd.Y = -500000
                            End If
                        ElseIf WorkStyle = 110 Then    'FunctionStyle AG_Copyの時
                            If IdoHukusyaChk = False Then
                                bDown = True
                                If drawFlag = False Then
                                    PX1 = WX         'ここでＸ座標をオブジェクトに保存
                                    PY1 = WY         'ここでＹ座標をオブジェクトに保存
                                    ' Reverses the conversion above, ((e.X/scale + x) - x)*scale,
                                    ' so ptStart equals the clicked pixel up to rounding.
                                    ptStart.X = (WX - x) * scaleFactor  'X座標をフォームのイベントから
                                    ptStart.Y = (y - WY) * scaleFactor

                                    drawFlag = True  '1点目を打ったことをALLOCATE
                                    ptEnd.X = -500000
                                    ptEnd.Y = -500000
                                End If
                            End If
                        ElseIf WorkStyle = 112 Then    '漸減勾配AG_Copyの時

                            ' Unlike 110, 4 and 5, mode 112 sets bDown even when IdoHukusyaChk is
                            ' True, but it stores the first point only when both drawFlag and
                            ' IdoHukusyaChk are False.
                            bDown = True
                            If drawFlag = False And IdoHukusyaChk = False Then
                                PX1 = WX         'ここでＸ座標をオブジェクトに保存
                                PY1 = WY         'ここでＹ座標をオブジェクトに保存
                                ptStart.X = (WX - x) * scaleFactor  'X座標をフォームのイベントから
                                ptStart.Y = (y - WY) * scaleFactor

                                drawFlag = True  '1点目を打ったことをALLOCATE
                                ptEnd.X = -500000
                                ptEnd.Y = -500000
                            End If
                            '追後0802
                        ElseIf WorkStyle = 4 Or WorkStyle = 5 Then    'FunctionStyle AG_Copyの時
                            If IdoHukusyaChk = False Then
                                bDown = True
                                If drawFlag = False Then
                                    PX1 = WX         'ここでＸ座標をオブジェクトに保存
                                    PY1 = WY         'ここでＹ座標をオブジェクトに保存
                                    ptStart.X = (WX - x) * scaleFactor  'X座標をフォームのイベントから
                                    ptStart.Y = (y - WY) * scaleFactor
                                    drawFlag = True  '1点目を打ったことをALLOCATE
                                    ptEnd.X = -500000
                                    ptEnd.Y = -500000
                                End If
                            End If
                            '追後0802
                        End If
                        '追前　0702
                    ElseIf WorkSentakuSyile = 0 And WorkStyle = 110 Then

                        If IdoHukusyaChk = False Then
                            bDown = True
                            If drawFlag = False Then
                                PX1 = WX         'ここでＸ座標をオブジェクトに保存
                                PY1 = WY         'ここでＹ座標をオブジェクトに保存
                                ptStart.X = (WX - x) * scaleFactor  'X座標をフォームのイベントから
                                ptStart.Y = (y - WY) * scaleFactor

                                drawFlag = True  '1点目を打ったことをALLOCATE
                                ptEnd.X = -500000
                                ptEnd.Y = -500000
                            End If
                        End If

                    Else

                        '何もしない
                    End If
                ' A right click takes no action.
                Case System.Windows.Forms.MouseButtons.Right


            End Select
        End If


    End Sub

End Class
