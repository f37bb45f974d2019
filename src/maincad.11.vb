' Handles keys pressed on the drawing board: arrow keys pan the view, PageUp, PageDown and Home
' change the zoom, Escape and F1 to F7 drive toolbar and input-mode controls, and other keys are
' ignored. Panning and zooming change the shared view state (scaleFactor, GentenX, GentenY). While
' drawFlag is set, they also move the rubber-band points of the current WorkStyle so they stay on
' the same drawing coordinates. Only the navigation keys reach the redraw at the end. SakuzuScale
' rescales the WorkStyle 35 points when a zoom step is refused.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Point
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The view is computed as the visible width and height in drawing units (board pixels divided
    ''' by scaleFactor), offset by GentenX and GentenY as fractions of that span. Drawing X runs
    ''' right and drawing Y runs up, while pixel Y runs down. That is why every projection uses (x -
    ''' deltax) * scale for X but (deltay - y) * scale for Y.
    ''' </summary>
    Private Sub main_bord_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles main_bord.KeyDown

        Dim ax As Single
        Dim ay As Single
        Dim deltax As Integer
        Dim deltay As Integer
        Dim reset_scl As Double

        ' reset_scl keeps the scale from before this key, so a zoom step that leaves the allowed
        ' range can restore it exactly.
        reset_scl = scaleFactor             ' 2014.7.9

        ax = 0 : ay = 0                     ' 2012.2.23
        w = main_bord.Width　　　　　 'bordの幅
        h = main_bord.Height　　　　　'bordの高さ
        w = Int(w / scaleFactor)　　　 '表示幅
        h = Int(h / scaleFactor)　　　 '表示高さ
        ' deltax is the drawing X at the board's left edge and deltay the drawing Y at its top
        ' edge. For example, an 800 by 600 board at scale 0.05 with both origins 0 gives w =
        ' 16000, h = 12000, deltax = -8000 and deltay = 6000, so the board centre is drawing point
        ' (0, 0).
        deltax = Int(-w / 2 - w * GentenX)
        deltay = Int(h / 2 + h * GentenY)

        ' ax and ay are the drawing coordinates under ptStart, taken with the old scale and
        ' origin. The zoom and Home branches project them back with the new values, which keeps
        ' ptStart on the same drawing point. With the numbers above, ptStart (400, 300) gives ax =
        ' 0 and ay = 0.
        ax = (ptStart.X / scaleFactor) + deltax　　　　 '原点X座標
        ay = (-ptStart.Y / scaleFactor) + deltay　　　　 '原点Y座標


        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim m As Integer
        Dim n As Integer
        Dim o As Integer
        Dim p As Integer
        Dim q As Integer


        ' In WorkStyle 35 the points are divided by the old scale here, only for a zoom or Home key
        ' while drawFlag is set, so those branches can multiply them by the new one (or by the old
        ' one again when a zoom step is refused). SutiNyurokuDataCount 2 touches points 0 and 1,
        ' 3 adds point 2, and any other value adds point 3.
        Select Case WorkStyle　'作図状態？
            Case 35
                If Not drawFlag OrElse (e.KeyCode <> Keys.PageUp AndAlso e.KeyCode <> Keys.PageDown AndAlso e.KeyCode <> Keys.Home) Then GoTo lbl_keydown
                ptSakuzu(0).X = ptSakuzu(0).X / scaleFactor　　　　'始点Ｘ座標
                ptSakuzu(0).Y = ptSakuzu(0).Y / scaleFactor　　　　'始点Ｙ座標

                ptSakuzu(1).X = ptSakuzu(1).X / scaleFactor　　　　'２点目Ｘ座標
                ptSakuzu(1).Y = ptSakuzu(1).Y / scaleFactor　　　　'２点目Ｙ座標

                If SutiNyurokuDataCount = 2 Then GoTo lbl_keydown
                ptSakuzu(2).X = ptSakuzu(2).X / scaleFactor　　　　'３点目Ｘ座標
                ptSakuzu(2).Y = ptSakuzu(2).Y / scaleFactor　　　　'３点目Ｙ座標

                If SutiNyurokuDataCount = 3 Then GoTo lbl_keydown
                ptSakuzu(3).X = ptSakuzu(3).X / scaleFactor　　　　'４点目Ｘ座標
                ptSakuzu(3).Y = ptSakuzu(3).Y / scaleFactor　　　　'４点目Ｙ座標

lbl_keydown:
        End Select

        ' Each arrow step moves the origin by a tenth of the visible span, and each zoom step
        ' changes scaleFactor by 0.005. A step whose result leaves the allowed range is undone and
        ' returns before the redraw.
        Select Case e.KeyCode

            Case Keys.Up 'Up Arrow ↑
                ' A non-False JikuHyoji blocks vertical panning only; the Left and Right cases
                ' have no such check.
                If JikuHyoji <> False Then Exit Sub
                ' IdoKakuninCHK picks the direction, so each arrow key has two mirrored branches
                ' that swap the sign of the step and the edge being checked.
                If IdoKakuninCHK Then '移動する
                    ' Raising GentenY raises deltay, which scrolls the view toward larger drawing
                    ' Y.
                    GentenY = GentenY + 0.1
                    h = Int(main_bord.Height / scaleFactor)　　　 '表示高さ

                    ' h / 2 + h * GentenY is the drawing Y of the top edge, which must stay within
                    ' 60000. For example, with h = 60000 (600 pixels at scale 0.01), GentenY
                    ' reaching 0.6 gives 30000 + 36000 = 66000, so the step is undone and no
                    ' redraw happens.
                    If Int(h / 2 + h * GentenY) > 60000 Then
                        GentenY = GentenY - 0.1
                        Exit Sub
                    End If
                    ' A fixed drawing point moves on screen by 0.1 * h * scaleFactor, which is
                    ' about a tenth of the board height in pixels. Shifting the rubber-band points
                    ' by that amount keeps them on the same drawing points. The same pixel shift
                    ' is used for ptTotyu and ptHukusya1/2, which hold screen coordinates, because
                    ' a translation is the same in both spaces.
                    If drawFlag Then
                        ptStart.Y = ptStart.Y + main_bord.Height * 0.1
                        ptTotyu.Y = ptTotyu.Y + main_bord.Height * 0.1
                        ptHukusya1.Y = ptHukusya1.Y + main_bord.Height * 0.1
                        ptHukusya2.Y = ptHukusya2.Y + main_bord.Height * 0.1
                    End If

                Else
                    GentenY = GentenY - 0.1
                    h = Int(main_bord.Height / scaleFactor)　　　 '表示高さ

                    ' -h / 2 + h * GentenY is the drawing Y of the bottom edge (deltay - h). It
                    ' must not go below -60000.
                    If Int(-h / 2 + h * GentenY) < -60000 Then
                        GentenY = GentenY + 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ptStart.Y = ptStart.Y - main_bord.Height * 0.1
                        ptTotyu.Y = ptTotyu.Y - main_bord.Height * 0.1
                        ptHukusya1.Y = ptHukusya1.Y - main_bord.Height * 0.1
                        ptHukusya2.Y = ptHukusya2.Y - main_bord.Height * 0.1
                    End If
                End If

            Case Keys.Down 'Down Arrow ↓
                If JikuHyoji <> False Then Exit Sub
                If IdoKakuninCHK Then '移動する
                    GentenY = GentenY - 0.1　　　　　'マウスの動きに合わせる２０１１．０８．０１
                    h = Int(main_bord.Height / scaleFactor)　　　 '表示高さ

                    ' This branch mirrors the opposite branch of Up: it checks the bottom edge and
                    ' shifts the points up the screen.
                    If Int(-h / 2 + h * GentenY) < -60000 Then
                        GentenY = GentenY + 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ptStart.Y = ptStart.Y - main_bord.Height * 0.1
                        ptTotyu.Y = ptTotyu.Y - main_bord.Height * 0.1
                        ptHukusya1.Y = ptHukusya1.Y - main_bord.Height * 0.1
                        ptHukusya2.Y = ptHukusya2.Y - main_bord.Height * 0.1
                    End If
                Else
                    GentenY = GentenY + 0.1
                    h = Int(main_bord.Height / scaleFactor)　　　 '表示高さ

                    ' This branch mirrors the first branch of Up: it checks the top edge and
                    ' shifts the points down the screen.
                    If Int(h / 2 + h * GentenY) > 60000 Then
                        GentenY = GentenY - 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ptStart.Y = ptStart.Y + main_bord.Height * 0.1
                        ptTotyu.Y = ptTotyu.Y + main_bord.Height * 0.1
                        ptHukusya1.Y = ptHukusya1.Y + main_bord.Height * 0.1
                        ptHukusya2.Y = ptHukusya2.Y + main_bord.Height * 0.1
                    End If
                End If

            Case Keys.Left 'LeftArrow ←
                If IdoKakuninCHK Then '移動する
                    ' Raising GentenX lowers deltax. The view then shows smaller drawing X, and
                    ' fixed points move right on the board.
                    GentenX = GentenX + 0.1　　　　　'マウスの動きに合わせる２０１１．０８．０１
                    w = Int(main_bord.Width / scaleFactor)　　　 '表示幅

                    ' -w / 2 - w * GentenX is the drawing X of the left edge, which must not go
                    ' below -60000.
                    If Int(-w / 2 - w * GentenX) < -60000 Then
                        GentenX = GentenX - 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ptStart.X = ptStart.X + main_bord.Width * 0.1
                        ptTotyu.X = ptTotyu.X + main_bord.Width * 0.1
                        ptHukusya1.X = ptHukusya1.X + main_bord.Width * 0.1
                        ptHukusya2.X = ptHukusya2.X + main_bord.Width * 0.1
                    End If
                Else
                    GentenX = GentenX - 0.1
                    w = Int(main_bord.Width / scaleFactor)　　　 '表示幅
                    ' w / 2 - w * GentenX is the drawing X of the right edge (deltax + w), which
                    ' must not exceed 60000.
                    If Int(w / 2 - w * GentenX) > 60000 Then
                        GentenX = GentenX + 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ptStart.X = ptStart.X - main_bord.Width * 0.1
                        ptTotyu.X = ptTotyu.X - main_bord.Width * 0.1
                        ptHukusya1.X = ptHukusya1.X - main_bord.Width * 0.1
                        ptHukusya2.X = ptHukusya2.X - main_bord.Width * 0.1
                    End If
                End If

            Case Keys.Right 'RightArrow →
                If IdoKakuninCHK Then '移動する
                    ' Right mirrors Left: each of its branches uses the step and edge check of the
                    ' opposite Left branch.
                    GentenX = GentenX - 0.1　　　　　'マウスの動きに合わせる２０１１．０８．０１
                    w = Int(main_bord.Width / scaleFactor)　　　 '表示幅　
                    If Int(w / 2 - w * GentenX) > 60000 Then
                        GentenX = GentenX + 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ptStart.X = ptStart.X - main_bord.Width * 0.1
                        ptTotyu.X = ptTotyu.X - main_bord.Width * 0.1
                        ptHukusya1.X = ptHukusya1.X - main_bord.Width * 0.1
                        ptHukusya2.X = ptHukusya2.X - main_bord.Width * 0.1
                    End If
                Else
                    GentenX = GentenX + 0.1
                    w = Int(main_bord.Width / scaleFactor)　　　 '表示幅
                    If Int(-w / 2 - w * GentenX) < -60000 Then
                        GentenX = GentenX - 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ptStart.X = ptStart.X + main_bord.Width * 0.1
                        ptTotyu.X = ptTotyu.X + main_bord.Width * 0.1
                        ptHukusya1.X = ptHukusya1.X + main_bord.Width * 0.1
                        ptHukusya2.X = ptHukusya2.X + main_bord.Width * 0.1
                    End If
                End If

            Case Keys.PageDown '縮小する
                If IdoKakuninCHK Then
                    ' Together with PageUp, this keeps scaleFactor between 0.01 and 0.08. A
                    ' smaller scaleFactor shows more drawing units per pixel.
                    scaleFactor = scaleFactor - 0.005F
                    If scaleFactor < 0.01 Then
                        ' The out-of-range scale is put back. In WorkStyle 35 the points were
                        ' already divided by the old scale on entry, so SakuzuScale multiplies
                        ' them back before leaving. Leaving here skips the redraw.
                        scaleFactor = reset_scl
                        If drawFlag AndAlso WorkStyle = 35 Then SakuzuScale(scaleFactor)
                        Exit Sub
                    End If
                Else
                    scaleFactor = scaleFactor + 0.005F
                    If scaleFactor > 0.08 Then
                        scaleFactor = reset_scl
                        If drawFlag AndAlso WorkStyle = 35 Then SakuzuScale(scaleFactor)
                        Exit Sub
                    End If
                End If
                ' The edges are recomputed with the new scale so the rubber-band points can be
                ' projected back from their stored drawing coordinates.
                If drawFlag Then
                    w = main_bord.Width　　　　　 'bordの幅
                    h = main_bord.Height　　　　　'bordの高さ
                    w = Int(w / scaleFactor)　　　 '表示幅
                    h = Int(h / scaleFactor)　　　 '表示高さ
                    deltax = Int(-w / 2 - w * GentenX)
                    deltay = Int(h / 2 + h * GentenY)

                    ' In WorkStyle 7, Sankaku tells how many vertices are fixed. With 0, both
                    ' points sit on vertex 0. With 1, ptTotyu marks vertex 0 and ptStart marks
                    ' vertex 1.
                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - deltax) * scaleFactor
                            ptStart.Y = (deltay - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - deltax) * scaleFactor
                            ptTotyu.Y = (deltay - SankakuY(0)) * scaleFactor
                            ' ptTotyu is kept in screen coordinates and ptStart in board
                            ' coordinates, so only ptTotyu goes through PointToScreen.
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - deltax) * scaleFactor
                            ptTotyu.Y = (deltay - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = (SankakuX(1) - deltax) * scaleFactor
                            ptStart.Y = (deltay - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        ' Rows 1 to 4 of ItijiData are rebuilt when SutiNyurokuData(16) is 0,
                        ' otherwise rows 1 to 3. Other values of WorkSentakuSyile rebuild
                        ' ItijiDataCount rows.
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                            If SutiNyurokuData(16) = 0 Then
                                For i = 1 To 4
                                    ' Row r fills ptSakuzu(2r - 2) from columns 1 and 2 and
                                    ' ptSakuzu(2r - 1) from columns 3 and 4. Positions are
                                    ' relative to PX1 and PY1, with Y negated. For example, row 2
                                    ' with "1500", "400", PX1 1000, PY1 200 and scale 0.05 gives
                                    ' ptSakuzu(2) = (25, -10).
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next
                            Else
                                For j = 1 To 3
                                    ptSakuzu(j * 2 - 2).X = Int((Val(ItijiData(j, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(j * 2 - 2).Y = -Int((Val(ItijiData(j, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(j * 2 - 1).X = Int((Val(ItijiData(j, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(j * 2 - 1).Y = -Int((Val(ItijiData(j, 4)) - PY1) * scaleFactor)
                                Next
                            End If
                        Else
                            ' With an ItijiDataCount of 0 or less the loop does not run, and only
                            ' ptStart is moved.
                            For k = 1 To ItijiDataCount
                                ptSakuzu(k * 2 - 2).X = Int((Val(ItijiData(k, 1)) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 2).Y = -Int((Val(ItijiData(k, 2)) - PY1) * scaleFactor)
                                ptSakuzu(k * 2 - 1).X = Int((Val(ItijiData(k, 3)) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 1).Y = -Int((Val(ItijiData(k, 4)) - PY1) * scaleFactor)
                            Next
                        End If
                        ' ptStart goes back to the drawing point it was over before the zoom,
                        ' using ax and ay from the entry calculation.
                        ptStart.X = (ax - deltax) * scaleFactor
                        ptStart.Y = (deltay - ay) * scaleFactor
                    ElseIf WorkStyle = 18 Then
                        ' The two points are rebuilt from columns 1 to 4 of CadData row WorkLine.
                        ' Val reads the text, so text that is not a number gives 0.
                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - deltax) * scaleFactor)
                        ptHukusya1.Y = Int((deltay - Val(CadData(WorkLine, 2))) * scaleFactor)　　'複写元始点Ｙ座標（画面上側が＋）
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)

                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - deltax) * scaleFactor)　　'複写元２点目Ｘ座標（左が－）
                        ptHukusya2.Y = Int((deltay - Val(CadData(WorkLine, 4))) * scaleFactor)　　'複写元２点目Ｙ座標（画面上側が＋）
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    ElseIf WorkStyle = 31 Then
                        ' ptTotyu follows the first Takaku point (index 1) and ptStart the last
                        ' one (index TakakuCount - 1).
                        ptTotyu.X = (TakakuX(1) - deltax) * scaleFactor　　　　'通り芯１点目Ｘ座標
                        ptTotyu.Y = (deltay - TakakuY(1)) * scaleFactor　　　　'通り芯１点目Ｙ座標
                        ptTotyu = main_bord.PointToScreen(ptTotyu)

                        ptStart.X = (TakakuX(TakakuCount - 1) - deltax) * scaleFactor　　'高さの点
                        ptStart.Y = (deltay - TakakuY(TakakuCount - 1)) * scaleFactor
                    ElseIf WorkStyle = 35 Then
                        ' These points were divided by the old scale on entry, so multiplying by
                        ' the new one completes the rescale.
                        ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor　　　　'始点Ｘ座標（サイズ変更）
                        ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor　　　　'始点Ｙ座標
                        ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor　　　　'２点目Ｘ座標
                        ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor　　　　'２点目Ｙ座標

                        ' The point count follows SutiNyurokuDataCount as on entry: 2 covers
                        ' points 0 and 1, 3 adds point 2, and any other value adds point 3.
                        If SutiNyurokuDataCount = 2 Then GoTo lbl_keydown2
                        ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor　　　　'３点目Ｘ座標
                        ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor　　　　'３点目Ｙ座標

                        If SutiNyurokuDataCount = 3 Then GoTo lbl_keydown2
                        ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor　　　　'４点目Ｘ座標
                        ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor　　　　'４点目Ｙ座標

lbl_keydown2:
                    Else
                        ' Any other WorkStyle only moves ptStart. For example, 800 by 600 at 0.05
                        ' zoomed to 0.055 gives deltax = Int(-7272.5) = -7273 and deltay = 5454.
                        ' ax = 0 and ay = 0 then map to (400.015, 299.97), so the point stays at
                        ' the board centre.
                        ptStart.X = (ax - deltax) * scaleFactor　'拡大・縮小した座標
                        ptStart.Y = (deltay - ay) * scaleFactor　'拡大・縮小した座標

                    End If
                End If
            Case Keys.PageUp　'拡大する
                ' PageUp is the mirror of PageDown: here IdoKakuninCHK true enlarges the view, and
                ' the 0.01 to 0.08 bounds and the undo path are the same.
                If IdoKakuninCHK Then
                    scaleFactor = scaleFactor + 0.005F
                    If scaleFactor > 0.08 Then 'max2011.9.19
                        scaleFactor = reset_scl
                        If drawFlag AndAlso WorkStyle = 35 Then SakuzuScale(scaleFactor)
                        Exit Sub
                    End If
                Else
                    scaleFactor = scaleFactor - 0.005F
                    If scaleFactor < 0.01 Then 'min2011.9.19
                        scaleFactor = reset_scl
                        If drawFlag AndAlso WorkStyle = 35 Then SakuzuScale(scaleFactor)
                        Exit Sub
                    End If
                End If
                ' This re-projection is the same as in the PageDown case and must be kept in step
                ' with it when either is changed.
                If drawFlag Then
                    w = main_bord.Width　　　　　 'bordの幅
                    h = main_bord.Height　　　　　'bordの高さ
                    w = Int(w / scaleFactor)　　　 '表示幅
                    h = Int(h / scaleFactor)　　　 '表示高さ
                    deltax = Int(-w / 2 - w * GentenX)
                    deltay = Int(h / 2 + h * GentenY)

                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - deltax) * scaleFactor
                            ptStart.Y = (deltay - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - deltax) * scaleFactor
                            ptTotyu.Y = (deltay - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - deltax) * scaleFactor
                            ptTotyu.Y = (deltay - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = (SankakuX(1) - deltax) * scaleFactor
                            ptStart.Y = (deltay - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                            If SutiNyurokuData(16) = 0 Then
                                For l = 1 To 4
                                    ptSakuzu(l * 2 - 2).X = Int((Val(ItijiData(l, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(l * 2 - 2).Y = -Int((Val(ItijiData(l, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(l * 2 - 1).X = Int((Val(ItijiData(l, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(l * 2 - 1).Y = -Int((Val(ItijiData(l, 4)) - PY1) * scaleFactor)
                                Next
                            Else
                                For m = 1 To 3
                                    ptSakuzu(m * 2 - 2).X = Int((Val(ItijiData(m, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(m * 2 - 2).Y = -Int((Val(ItijiData(m, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(m * 2 - 1).X = Int((Val(ItijiData(m, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(m * 2 - 1).Y = -Int((Val(ItijiData(m, 4)) - PY1) * scaleFactor)
                                Next
                            End If
                        Else
                            For n = 1 To ItijiDataCount
                                ptSakuzu(n * 2 - 2).X = Int((Val(ItijiData(n, 1)) - PX1) * scaleFactor)
                                ptSakuzu(n * 2 - 2).Y = -Int((Val(ItijiData(n, 2)) - PY1) * scaleFactor)
                                ptSakuzu(n * 2 - 1).X = Int((Val(ItijiData(n, 3)) - PX1) * scaleFactor)
                                ptSakuzu(n * 2 - 1).Y = -Int((Val(ItijiData(n, 4)) - PY1) * scaleFactor)
                            Next
                        End If
                        ptStart.X = (ax - deltax) * scaleFactor
                        ptStart.Y = (deltay - ay) * scaleFactor
                    ElseIf WorkStyle = 18 Then
                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - deltax) * scaleFactor)
                        ptHukusya1.Y = Int((deltay - Val(CadData(WorkLine, 2))) * scaleFactor)　　'複写元始点Ｙ座標（画面上側が＋）
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)

                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - deltax) * scaleFactor)　　'複写元２点目Ｘ座標（左が－）
                        ptHukusya2.Y = Int((deltay - Val(CadData(WorkLine, 4))) * scaleFactor)　　'複写元２点目Ｙ座標（画面上側が＋）
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    ElseIf WorkStyle = 31 Then
                        ptTotyu.X = (TakakuX(1) - deltax) * scaleFactor　　　　'通り芯１点目Ｘ座標
                        ptTotyu.Y = (deltay - TakakuY(1)) * scaleFactor　　　　'通り芯１点目Ｙ座標
                        ptTotyu = main_bord.PointToScreen(ptTotyu)

                        ptStart.X = (TakakuX(TakakuCount - 1) - deltax) * scaleFactor　　'高さの点
                        ptStart.Y = (deltay - TakakuY(TakakuCount - 1)) * scaleFactor
                    ElseIf WorkStyle = 35 Then
                        ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor　　　　'始点Ｘ座標（サイズ変更）
                        ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor　　　　'始点Ｙ座標
                        ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor　　　　'２点目Ｘ座標
                        ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor　　　　'２点目Ｙ座標

                        If SutiNyurokuDataCount = 2 Then GoTo lbl_keydown3
                        ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor　　　　'３点目Ｘ座標
                        ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor　　　　'３点目Ｙ座標

                        If SutiNyurokuDataCount = 3 Then GoTo lbl_keydown3
                        ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor　　　　'４点目Ｘ座標
                        ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor　　　　'４点目Ｙ座標

lbl_keydown3:
                    Else
                        ptStart.X = (ax - deltax) * scaleFactor　'拡大・縮小した座標
                        ptStart.Y = (deltay - ay) * scaleFactor　'拡大・縮小した座標

                    End If
                End If

            Case Keys.Home

                ' Home sets the scale from HyojunBairitu and centres the origin. For example,
                ' HyojunBairitu 3 gives 3 * 0.005 + 0.023 = 0.038. This value does not pass the
                ' 0.01 to 0.08 checks applied by the zoom keys.
                scaleFactor = HyojunBairitu * 0.005 + 0.023
                GentenX = 0
                GentenY = 0

                ' ax and ay were taken with the old origin, so ptStart keeps its drawing point
                ' even though Home moves the view.
                If drawFlag Then
                    w = main_bord.Width　　　　　 'bordの幅
                    h = main_bord.Height　　　　　'bordの高さ
                    w = Int(w / scaleFactor)　　　 '表示幅
                    h = Int(h / scaleFactor)　　　 '表示高さ
                    deltax = Int(-w / 2 - w * GentenX)
                    deltay = Int(h / 2 + h * GentenY)

                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - deltax) * scaleFactor
                            ptStart.Y = (deltay - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - deltax) * scaleFactor
                            ptTotyu.Y = (deltay - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - deltax) * scaleFactor
                            ptTotyu.Y = (deltay - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = (SankakuX(1) - deltax) * scaleFactor
                            ptStart.Y = (deltay - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                            If SutiNyurokuData(16) = 0 Then
                                For o = 1 To 4
                                    ptSakuzu(o * 2 - 2).X = Int((Val(ItijiData(o, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(o * 2 - 2).Y = -Int((Val(ItijiData(o, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(o * 2 - 1).X = Int((Val(ItijiData(o, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(o * 2 - 1).Y = -Int((Val(ItijiData(o, 4)) - PY1) * scaleFactor)
                                Next
                            Else
                                For p = 1 To 3
                                    ptSakuzu(p * 2 - 2).X = Int((Val(ItijiData(p, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(p * 2 - 2).Y = -Int((Val(ItijiData(p, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(p * 2 - 1).X = Int((Val(ItijiData(p, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(p * 2 - 1).Y = -Int((Val(ItijiData(p, 4)) - PY1) * scaleFactor)
                                Next
                            End If
                        Else
                            For q = 1 To ItijiDataCount
                                ptSakuzu(q * 2 - 2).X = Int((Val(ItijiData(q, 1)) - PX1) * scaleFactor)
                                ptSakuzu(q * 2 - 2).Y = -Int((Val(ItijiData(q, 2)) - PY1) * scaleFactor)
                                ptSakuzu(q * 2 - 1).X = Int((Val(ItijiData(q, 3)) - PX1) * scaleFactor)
                                ptSakuzu(q * 2 - 1).Y = -Int((Val(ItijiData(q, 4)) - PY1) * scaleFactor)
                            Next
                        End If
                        ptStart.X = (ax - deltax) * scaleFactor
                        ptStart.Y = (deltay - ay) * scaleFactor
                    ElseIf WorkStyle = 18 Then
                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - deltax) * scaleFactor)
                        ptHukusya1.Y = Int((deltay - Val(CadData(WorkLine, 2))) * scaleFactor)　　'複写元始点Ｙ座標（画面上側が＋）
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)

                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - deltax) * scaleFactor)　　'複写元２点目Ｘ座標（左が－）
                        ptHukusya2.Y = Int((deltay - Val(CadData(WorkLine, 4))) * scaleFactor)　　'複写元２点目Ｙ座標（画面上側が＋）
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    ElseIf WorkStyle = 31 Then
                        ptTotyu.X = (TakakuX(1) - deltax) * scaleFactor　　　　'通り芯１点目Ｘ座標
                        ptTotyu.Y = (deltay - TakakuY(1)) * scaleFactor　　　　'通り芯１点目Ｙ座標
                        ptTotyu = main_bord.PointToScreen(ptTotyu)

                        ptStart.X = (TakakuX(TakakuCount - 1) - deltax) * scaleFactor　　'高さの点
                        ptStart.Y = (deltay - TakakuY(TakakuCount - 1)) * scaleFactor
                    ElseIf WorkStyle = 35 Then
                        ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor　　　　'始点Ｘ座標（サイズ変更）
                        ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor　　　　'始点Ｙ座標
                        ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor　　　　'２点目Ｘ座標
                        ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor　　　　'２点目Ｙ座標

                        If SutiNyurokuDataCount = 2 Then GoTo lbl_keydown4
                        ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor　　　　'３点目Ｘ座標
                        ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor　　　　'３点目Ｙ座標

                        If SutiNyurokuDataCount = 3 Then GoTo lbl_keydown4
                        ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor　　　　'４点目Ｘ座標
                        ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor　　　　'４点目Ｙ座標

lbl_keydown4:
                    Else
                        ptStart.X = (ax - deltax) * scaleFactor　'拡大・縮小した座標
                        ptStart.Y = (deltay - ay) * scaleFactor　'拡大・縮小した座標

                    End If
                End If

            Case Keys.Enter
                ' Enter is consumed here without redrawing.
                Exit Sub

            Case Keys.Escape
                ' Escape runs 前に戻る only while ToolStrip戻る is enabled, so it follows the toolbar
                ' button's availability.
                If ToolStrip戻る.Enabled Then 前に戻る()
                Exit Sub

            ' F1 to F7 select one of the input-mode radio buttons, but only while Panel入力状態 is
            ' enabled. None of them trigger a redraw from here.
            Case Keys.F1
                'グリッド
                If Panel入力状態.Enabled Then RadioButtonグリッド.Checked = True
                Exit Sub

            Case Keys.F2
                'フリー
                If Panel入力状態.Enabled Then RadioButtonフリー.Checked = True
                Exit Sub

            Case Keys.F3
                '端点
                If Panel入力状態.Enabled Then RadioButton端点.Checked = True
                Exit Sub

            Case Keys.F4
                '交点
                If Panel入力状態.Enabled Then RadioButton交点.Checked = True
                Exit Sub

            Case Keys.F5
                '垂直点
                If Panel入力状態.Enabled Then RadioButton線上点.Checked = True
                Exit Sub

            Case Keys.F6
                '直角点
                If Panel入力状態.Enabled Then RadioButton直角点.Checked = True
                Exit Sub

            Case Keys.F7
                '中点
                If Panel入力状態.Enabled Then RadioButton中点.Checked = True
                Exit Sub

            Case Else
                ' Any other key returns at once, leaving the view and points unchanged.
                Exit Sub

        End Select

        ' Only the arrow, PageUp, PageDown and Home keys get here. ptEnd is set to a fixed far
        ' negative value before each of these redraws.
        ptEnd.X = -500000
        ptEnd.Y = -500000
        ' GamenSaihyoji redraws the board first. HeyaGaisyLine2 for WorkStyle 31, or SankakuLine
        ' for WorkStyle 7 with one vertex fixed, is then called after it.
        GamenSaihyoji()
        If WorkStyle = 31 Then
            HeyaGaisyLine2()
        ElseIf WorkStyle = 7 Then
            If Sankaku = 1 Then SankakuLine()
        End If
        Cursor.Current = Cursors.Default  ' Turns the hourglass back to an arrow.

    End Sub

    ' Multiplies the WorkStyle 35 points by f. The view handlers call it where a refused zoom
    ' step must undo the division by the scale made on entry.
    Private Sub SakuzuScale(ByVal f As Double)
        Dim i As Integer
        ' The upper index is 1 for a count of 2, 2 for a count of 3, and 3 otherwise, matching the
        ' points divided on entry to the key handler.
        For i = 0 To If(SutiNyurokuDataCount = 2, 1, If(SutiNyurokuDataCount = 3, 2, 3))
            ptSakuzu(i).X = ptSakuzu(i).X * f
            ptSakuzu(i).Y = ptSakuzu(i).Y * f
        Next
    End Sub


End Class
