' Handles the view toolbar of the drawing panel main_bord. Depending on the clicked item's Tag, it
' calls 前に戻る, resets to the standard scale, steps the zoom, pans by a tenth of the panel, or puts
' the form into a state that disables other controls. The view is held in shared form state:
' scaleFactor (pixels per drawing unit), the origin shifts GentenX and GentenY (fractions of the
' visible size), and w and h (the visible size in drawing units). While drawFlag is set, the
' preview points ptStart, ptTotyu, ptHukusya1, ptHukusya2 and ptSakuzu are moved to match the new
' view. The order is fixed: capture the old scale and anchor, change the view, re-project the
' points, then redraw with GamenSaihyoji and any mode-specific routine.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ten toolbar items share this handler, and each item's Tag picks the action. Because Option
    ''' Strict is off, the Tag is compared at run time, and a Tag outside 5 to 14 leaves the view
    ''' untouched.
    ''' </summary>
    Private Sub ToolStripグループ２_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip拡大１.Click, ToolStrip縮小.Click, ToolStrip再表示.Click, ToolStrip上移動.Click, ToolStrip戻る.Click, ToolStrip標準.Click, ToolStrip右移動.Click, ToolStrip左移動.Click, ToolStrip拡大２.Click, ToolStrip下移動.Click

        ' cwp_x and cwp_y hold ptStart converted back to drawing coordinates under the view as it
        ' was before the click, so it can be re-projected once the scale or origin changes.
        Dim cwp_x As Single, cwp_y As Single
        Dim center_x As Integer, center_y As Integer
        Dim jj1 As Integer, j As Integer, jj2 As Integer
        Dim L As Integer, M As Integer, N As Integer, O As Integer, p As Integer, q As Integer
        Dim syori As Object
        Dim BackCadTemp As Double

        ' Saves the scale so that a zoom step leaving the 0.01 to 0.08 range can be rolled back
        ' exactly.
        BackCadTemp = scaleFactor

        cwp_x = 0
        cwp_y = 0

        ' Gives the drawing coordinate of the panel's left edge (center_x) and top edge
        ' (center_y). Example: w = 20000 and h = 15000 (an 800 by 600 panel at scale 0.04) with no
        ' shift give center_x = -10000 and center_y = 7500. A drawing point x then maps to pixel
        ' (x - center_x) * scaleFactor, so x = -10000 lands on pixel 0.
        center_x = Int((CInt((0 - w))) / 2 - w * GentenX)
        center_y = Int(h / 2 + h * GentenY)

        ' Applies the inverse of that mapping with the old scale. The Y sign flips because screen
        ' Y grows downward while drawing Y grows upward. Example: ptStart.X = 400 at scale 0.04
        ' with center_x = -10000 gives cwp_x = 400 / 0.04 - 10000 = 0.
        cwp_x = (ptStart.X / scaleFactor) + center_x
        cwp_y = (-ptStart.Y / scaleFactor) + center_y

        ' For WorkStyle 35 with drawFlag on, the standard-view and zoom buttons divide the points
        ' by the old scale here, then multiply them by the new one inside cases 7, 8 and 9, or by
        ' the old one again when a zoom step is refused. This rescales them about the panel origin.
        ' Points 0 and 1 are always handled, point 2 unless the count is 2, and point 3 unless
        ' the count is 2 or 3.
        If WorkStyle = 35 AndAlso drawFlag AndAlso (sender.Tag = 7 OrElse sender.Tag = 8 OrElse sender.Tag = 9) Then

            ptSakuzu(0).X = ptSakuzu(0).X / scaleFactor
            ptSakuzu(0).Y = ptSakuzu(0).Y / scaleFactor

            ptSakuzu(1).X = ptSakuzu(1).X / scaleFactor
            ptSakuzu(1).Y = ptSakuzu(1).Y / scaleFactor

            If SutiNyurokuDataCount <> 2 Then

                ptSakuzu(2).X = ptSakuzu(2).X / scaleFactor
                ptSakuzu(2).Y = ptSakuzu(2).Y / scaleFactor

                If SutiNyurokuDataCount <> 3 Then

                    ptSakuzu(3).X = ptSakuzu(3).X / scaleFactor
                    ptSakuzu(3).Y = ptSakuzu(3).Y / scaleFactor

                End If
            End If

        End If

        ' ************ 拡   大 ******************
        syori = sender.tag
        ' Tags 6 and 10 return before the redraw at the end, as do refused zoom or pan steps and
        ' unknown tags. Every other handled tag falls through to the redraw.
        Select Case syori
            ' Tag 5 changes nothing in the view and only leads to the redraw below.
            Case 5

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Tag 6 hands off to 前に戻る and skips this method's redraw and overlay steps.
            Case 6

                前に戻る()
                Exit Sub

            Case 7

                ' Standard view: the scale comes from HyojunBairitu, e.g. 3 gives 3 * 0.005 +
                ' 0.023 = 0.038. Both shifts are cleared, which puts drawing point (0, 0) at about
                ' the centre of the panel.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                ' 標準表示
                scaleFactor = HyojunBairitu * 0.005 + 0.023
                GentenX = 0
                GentenY = 0

                w = main_bord.Width
                h = main_bord.Height

                ' w and h become the visible extent in drawing units. Int truncates, e.g. 800 /
                ' 0.038 = 21052.6 gives 21052.
                w = Int(w / scaleFactor)
                h = Int(h / scaleFactor)
                ' Recomputes the edges with the new scale and shifts. The re-projections below use
                ' these values, not the ones from the top of the method.
                center_x = Int((CInt((0 - w))) / 2 - w * GentenX)
                center_y = Int(h / 2 + h * GentenY)

                ' With no drawing in progress, only the view changes and no point is moved.
                If drawFlag Then

                    ' Style 7: with Sankaku 0, the start and in-progress points both sit on vertex
                    ' 0. With Sankaku 1, the in-progress point is vertex 0 and the start is vertex
                    ' 1. ptTotyu is converted to screen coordinates while ptStart stays in panel
                    ' client coordinates. Any other Sankaku value leaves both points unchanged.
                    If WorkStyle = 7 Then

                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - center_x) * scaleFactor
                            ptStart.Y = (center_y - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - center_x) * scaleFactor
                            ptTotyu.Y = (center_y - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - center_x) * scaleFactor
                            ptTotyu.Y = (center_y - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)

                            ptStart.X = (SankakuX(1) - center_x) * scaleFactor
                            ptStart.Y = (center_y - SankakuY(1)) * scaleFactor
                        End If


                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then

                        ' Styles 5 and 6 rebuild ptSakuzu from ItijiData. Each row r holds two
                        ' endpoints in columns 1-2 and 3-4, stored at indices 2r-2 and 2r-1, so
                        ' row 2 fills indices 2 and 3. Under WorkSentakuSyile 0 or 6, four rows
                        ' are used when SutiNyurokuData(16) is 0 and three otherwise. Any other
                        ' selection uses ItijiDataCount rows.
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                            If SutiNyurokuData(16) = 0 Then
                                For jj1 = 1 To 4
                                    ' Coordinates are taken relative to PX1 and PY1, not to the
                                    ' panel edges. Val gives 0 for non-numeric text. Int floors
                                    ' the scaled value before Y is negated, so 12.7 gives -12.
                                    ptSakuzu(jj1 * 2 - 2).X = Int((Val(ItijiData(jj1, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(jj1 * 2 - 2).Y = -Int((Val(ItijiData(jj1, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(jj1 * 2 - 1).X = Int((Val(ItijiData(jj1, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(jj1 * 2 - 1).Y = -Int((Val(ItijiData(jj1, 4)) - PY1) * scaleFactor)
                                Next
                            Else
                                For j = 1 To 3
                                    ptSakuzu(j * 2 - 2).X = Int((Val(ItijiData(j, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(j * 2 - 2).Y = -Int((Val(ItijiData(j, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(j * 2 - 1).X = Int((Val(ItijiData(j, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(j * 2 - 1).Y = -Int((Val(ItijiData(j, 4)) - PY1) * scaleFactor)
                                Next j
                            End If
                        Else
                            For jj2 = 1 To ItijiDataCount
                                ptSakuzu(jj2 * 2 - 2).X = Int((Val(ItijiData(jj2, 1)) - PX1) * scaleFactor)
                                ptSakuzu(jj2 * 2 - 2).Y = -Int((Val(ItijiData(jj2, 2)) - PY1) * scaleFactor)
                                ptSakuzu(jj2 * 2 - 1).X = Int((Val(ItijiData(jj2, 3)) - PX1) * scaleFactor)
                                ptSakuzu(jj2 * 2 - 1).Y = -Int((Val(ItijiData(jj2, 4)) - PY1) * scaleFactor)
                            Next
                        End If
                        ' Re-projects ptStart from the anchor captured before the view changed,
                        ' now with the new edges and scale.
                        ptStart.X = (cwp_x - center_x) * scaleFactor
                        ptStart.Y = (center_y - cwp_y) * scaleFactor

                    ElseIf WorkStyle = 18 Then

                        ' Style 18: both ends of CadData row WorkLine are projected with the new
                        ' view and then converted to screen coordinates.
                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - center_x) * scaleFactor)
                        ptHukusya1.Y = Int((center_y - Val(CadData(WorkLine, 2))) * scaleFactor)
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - center_x) * scaleFactor)
                        ptHukusya2.Y = Int((center_y - Val(CadData(WorkLine, 4))) * scaleFactor)
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    ElseIf WorkStyle = 31 Then '中の高窓追加2014.4.11
                        ' Style 31: the in-progress point is TakakuX/TakakuY entry 1 and the start
                        ' is the last entry, at index TakakuCount - 1.
                        ptTotyu.X = (TakakuX(1) - center_x) * scaleFactor
                        ptTotyu.Y = (center_y - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ptStart.X = (TakakuX(TakakuCount - 1) - center_x) * scaleFactor
                        ptStart.Y = (center_y - TakakuY(TakakuCount - 1)) * scaleFactor

                    ElseIf WorkStyle = 35 Then

                        ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor
                        ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor

                        ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor
                        ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor

                        If SutiNyurokuDataCount <> 2 Then

                            ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor
                            ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor

                            If SutiNyurokuDataCount <> 3 Then

                                ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor
                                ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor

                            End If
                        End If

                    Else

                        ' Every other style only needs ptStart moved.
                        ptStart.X = (cwp_x - center_x) * scaleFactor
                        ptStart.Y = (center_y - cwp_y) * scaleFactor

                    End If

                End If

                ' Re-enables ToolStrip拡大２, the item that tag 10 marks as checked. The other
                ' controls tag 10 disables are not touched here.
                ToolStrip拡大２.Enabled = True

            Case 8

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                ' IdoKakuninCHK sets the direction. When it is True, tag 8 adds 0.005 and tag 9
                ' subtracts it; when False, the two swap. A step past 0.08 or below 0.01 is
                ' refused: the scale is restored and the method exits without a redraw.
                If IdoKakuninCHK Then
                    scaleFactor = scaleFactor + 0.005F
                    ' Example: 0.078 + 0.005 = 0.083 exceeds 0.08, so the scale goes back to
                    ' 0.078.
                    If scaleFactor > 0.08 Then
                        scaleFactor = BackCadTemp
                        If drawFlag AndAlso WorkStyle = 35 Then SakuzuScale(scaleFactor)
                        Exit Sub
                    End If
                Else
                    scaleFactor = scaleFactor - 0.005F
                    ' Example: 0.012 - 0.005 = 0.007 is below 0.01, so the step is refused.
                    If scaleFactor < 0.01 Then
                        scaleFactor = BackCadTemp
                        If drawFlag AndAlso WorkStyle = 35 Then SakuzuScale(scaleFactor)
                        Exit Sub
                    End If
                End If

                ' Unlike the standard view, w and h are recomputed here only when drawFlag is set.
                ' Otherwise only scaleFactor changes before the redraw.
                If drawFlag Then

                    w = main_bord.Width
                    h = main_bord.Height

                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)

                    ' GentenX and GentenY are kept. Since they are fractions of the visible size,
                    ' the view keeps the same relative offset after the zoom.
                    center_x = Int((CInt((0 - w))) / 2 - w * GentenX)
                    center_y = Int(h / 2 + h * GentenY)

                    ' Uses the same per-style re-projection as the standard view, now with the
                    ' stepped scale and the kept shifts.
                    If WorkStyle = 7 Then

                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - center_x) * scaleFactor
                            ptStart.Y = (center_y - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - center_x) * scaleFactor
                            ptTotyu.Y = (center_y - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - center_x) * scaleFactor
                            ptTotyu.Y = (center_y - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)

                            ptStart.X = (SankakuX(1) - center_x) * scaleFactor
                            ptStart.Y = (center_y - SankakuY(1)) * scaleFactor
                        End If


                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then

                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                            If SutiNyurokuData(16) = 0 Then
                                For L = 1 To 4
                                    ptSakuzu(L * 2 - 2).X = Int((Val(ItijiData(L, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(L * 2 - 2).Y = -Int((Val(ItijiData(L, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(L * 2 - 1).X = Int((Val(ItijiData(L, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(L * 2 - 1).Y = -Int((Val(ItijiData(L, 4)) - PY1) * scaleFactor)
                                Next
                            Else
                                For M = 1 To 3
                                    ptSakuzu(M * 2 - 2).X = Int((Val(ItijiData(M, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(M * 2 - 2).Y = -Int((Val(ItijiData(M, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(M * 2 - 1).X = Int((Val(ItijiData(M, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(M * 2 - 1).Y = -Int((Val(ItijiData(M, 4)) - PY1) * scaleFactor)
                                Next
                            End If
                        Else
                            For N = 1 To ItijiDataCount
                                ptSakuzu(N * 2 - 2).X = Int((Val(ItijiData(N, 1)) - PX1) * scaleFactor)
                                ptSakuzu(N * 2 - 2).Y = -Int((Val(ItijiData(N, 2)) - PY1) * scaleFactor)
                                ptSakuzu(N * 2 - 1).X = Int((Val(ItijiData(N, 3)) - PX1) * scaleFactor)
                                ptSakuzu(N * 2 - 1).Y = -Int((Val(ItijiData(N, 4)) - PY1) * scaleFactor)
                            Next
                        End If
                        ptStart.X = (cwp_x - center_x) * scaleFactor
                        ptStart.Y = (center_y - cwp_y) * scaleFactor

                    ElseIf WorkStyle = 18 Then

                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - center_x) * scaleFactor)
                        ptHukusya1.Y = Int((center_y - Val(CadData(WorkLine, 2))) * scaleFactor)
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - center_x) * scaleFactor)
                        ptHukusya2.Y = Int((center_y - Val(CadData(WorkLine, 4))) * scaleFactor)
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    ElseIf WorkStyle = 31 Then '中の高窓追加2014.4.11
                        ptTotyu.X = (TakakuX(1) - center_x) * scaleFactor
                        ptTotyu.Y = (center_y - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ptStart.X = (TakakuX(TakakuCount - 1) - center_x) * scaleFactor
                        ptStart.Y = (center_y - TakakuY(TakakuCount - 1)) * scaleFactor

                    ElseIf WorkStyle = 35 Then

                        ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor
                        ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor

                        ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor
                        ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor

                        If SutiNyurokuDataCount <> 2 Then

                            ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor
                            ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor

                            If SutiNyurokuDataCount <> 3 Then

                                ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor
                                ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor

                            End If
                        End If

                    Else

                        ptStart.X = (cwp_x - center_x) * scaleFactor
                        ptStart.Y = (center_y - cwp_y) * scaleFactor


                    End If

                End If


            ' Mirrors tag 8 with the step direction reversed, using the same limits and rollback.
            Case 9

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                If IdoKakuninCHK Then
                    scaleFactor = scaleFactor - 0.005F
                    If scaleFactor < 0.01 Then
                        scaleFactor = BackCadTemp
                        If drawFlag AndAlso WorkStyle = 35 Then SakuzuScale(scaleFactor)
                        Exit Sub
                    End If
                Else
                    scaleFactor = scaleFactor + 0.005F
                    If scaleFactor > 0.08 Then
                        scaleFactor = BackCadTemp
                        If drawFlag AndAlso WorkStyle = 35 Then SakuzuScale(scaleFactor)
                        Exit Sub
                    End If
                End If

                ' Recomputes the view and re-projects the points exactly as for tag 8.
                If drawFlag Then
                    w = main_bord.Width
                    h = main_bord.Height

                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)

                    center_x = Int((CInt((0 - w))) / 2 - w * GentenX)
                    center_y = Int(h / 2 + h * GentenY)

                    If WorkStyle = 7 Then

                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - center_x) * scaleFactor
                            ptStart.Y = (center_y - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - center_x) * scaleFactor
                            ptTotyu.Y = (center_y - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - center_x) * scaleFactor
                            ptTotyu.Y = (center_y - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)

                            ptStart.X = (SankakuX(1) - center_x) * scaleFactor
                            ptStart.Y = (center_y - SankakuY(1)) * scaleFactor
                        End If


                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then

                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                            If SutiNyurokuData(16) = 0 Then
                                For O = 1 To 4
                                    ptSakuzu(O * 2 - 2).X = Int((Val(ItijiData(O, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(O * 2 - 2).Y = -Int((Val(ItijiData(O, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(O * 2 - 1).X = Int((Val(ItijiData(O, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(O * 2 - 1).Y = -Int((Val(ItijiData(O, 4)) - PY1) * scaleFactor)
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
                        ptStart.X = (cwp_x - center_x) * scaleFactor
                        ptStart.Y = (center_y - cwp_y) * scaleFactor

                    ElseIf WorkStyle = 18 Then

                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - center_x) * scaleFactor)
                        ptHukusya1.Y = Int((center_y - Val(CadData(WorkLine, 2))) * scaleFactor)
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - center_x) * scaleFactor)
                        ptHukusya2.Y = Int((center_y - Val(CadData(WorkLine, 4))) * scaleFactor)
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    ElseIf WorkStyle = 31 Then '中の高窓追加2014.4.11
                        ptTotyu.X = (TakakuX(1) - center_x) * scaleFactor
                        ptTotyu.Y = (center_y - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ptStart.X = (TakakuX(TakakuCount - 1) - center_x) * scaleFactor
                        ptStart.Y = (center_y - TakakuY(TakakuCount - 1)) * scaleFactor

                    ElseIf WorkStyle = 35 Then

                        ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor
                        ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor

                        ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor
                        ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor

                        If SutiNyurokuDataCount <> 2 Then

                            ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor
                            ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor

                            If SutiNyurokuDataCount <> 3 Then

                                ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor
                                ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor

                            End If
                        End If

                    Else

                        ptStart.X = (cwp_x - center_x) * scaleFactor
                        ptStart.Y = (center_y - cwp_y) * scaleFactor


                    End If

                End If

            Case 10

                ' Tag 10 marks ToolStrip拡大２ checked and disables GroupBox1, GroupBox2, List室名一覧
                ' and ToolStrip1, then returns without a redraw.
                ToolStrip拡大２.Checked = True
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                List室名一覧.Enabled = False
                ToolStrip1.Enabled = False

                Exit Sub

            ' Each pan moves the origin by a tenth of the visible height or width. IdoKakuninCHK
            ' flips the direction, so tags 11 and 12 mirror each other, as do tags 13 and 14.
            Case 11  ' 下
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                If IdoKakuninCHK Then

                    ' 移動
                    GentenY = GentenY + 0.1
                    ' Recomputes h from the current scale so the limit test uses the visible
                    ' height in drawing units.
                    h = Int(main_bord.Height / scaleFactor)
                    ' Refuses the pan if the top edge, center_y, would pass 60000 drawing units;
                    ' the shift is undone and no redraw happens. Example: with h = 15000, GentenY
                    ' 3.4 gives 7500 + 51000 = 58500 and is allowed, while 3.6 gives 61500 and is
                    ' refused.
                    If Int(h / 2 + h * GentenY) > 60000 Then
                        GentenY = GentenY - 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ' Raising center_y by 0.1 * h drawing units moves every projected point
                        ' down by about 0.1 * Height pixels (60 for a 600-pixel panel). The
                        ' preview points are therefore shifted by that amount rather than
                        ' re-projected.
                        ptStart.Y = ptStart.Y + main_bord.Height * 0.1

                        ' ptTotyu and the ptHukusya points are in screen coordinates, but a shift
                        ' is the same in both systems. ptSakuzu is not moved by any pan.
                        ptTotyu.Y = ptTotyu.Y + main_bord.Height * 0.1
                        ptHukusya1.Y = ptHukusya1.Y + main_bord.Height * 0.1
                        ptHukusya2.Y = ptHukusya2.Y + main_bord.Height * 0.1
                    End If

                Else

                    GentenY = GentenY - 0.1
                    h = Int(main_bord.Height / scaleFactor)
                    ' Tests the bottom edge, center_y - h = -h / 2 + h * GentenY, against -60000.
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


            ' Behaves as tag 11 with the direction reversed, including the same edge limits.
            Case 12  ' 上

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                If IdoKakuninCHK Then

                    ' 移動
                    GentenY = GentenY - 0.1
                    h = Int(main_bord.Height / scaleFactor)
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

                    ' 移動
                    GentenY = GentenY + 0.1
                    h = Int(main_bord.Height / scaleFactor)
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

            ' Horizontal pans: raising GentenX lowers center_x by 0.1 * w, so projected points
            ' move right by about 0.1 * Width pixels.
            Case 13  '右

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                If IdoKakuninCHK Then
                    ' 移動
                    GentenX = GentenX + 0.1
                    w = Int(main_bord.Width / scaleFactor)
                    ' Tests the left edge, center_x, against -60000.
                    If Int(CInt((0 - w)) / 2 - w * GentenX) < -60000 Then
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
                    w = Int(main_bord.Width / scaleFactor)
                    ' Tests the right edge, center_x + w = w / 2 - w * GentenX, against 60000.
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

            ' Mirrors tag 13, with the same edge tests and pixel shifts.
            Case 14

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                If IdoKakuninCHK Then
                    ' 移動
                    GentenX = GentenX - 0.1
                    w = Int(main_bord.Width / scaleFactor)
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

                    ' 移動
                    GentenX = GentenX + 0.1
                    w = Int(main_bord.Width / scaleFactor)
                    If Int(CInt((0 - w)) / 2 - w * GentenX) < -60000 Then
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

            ' Unknown tags do nothing.
            Case Else

                Exit Sub

        End Select

        ' Places ptEnd at -500000, far beyond the ±60000 pan limits, before the redraw.
        ptEnd.X = -500000
        ptEnd.Y = -500000

        ' GamenSaihyoji runs with the updated scale, shifts and points. Style 31, and style 7 with
        ' Sankaku 1, then get their extra routine after it.
        GamenSaihyoji()
        If WorkStyle = 31 Then '中の高窓の配置
            HeyaGaisyLine2()
        ElseIf WorkStyle = 7 Then
            If Sankaku = 1 Then SankakuLine()
        End If
        ' Restores the normal cursor set by the handled tags. The early exits above return before
        ' this line.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

End Class
