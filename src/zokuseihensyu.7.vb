' Recomputes the reference point and size fields of the editing form from the selected item's
' extents WWxx1/WWxx2/WWyy1/WWyy2, choosing the point from Kijunten. It marks that point on the
' main board with a ring of diameter 100 in drawing units. First, the ring at the point currently
' shown in the text boxes is painted white, when the selection is unchanged. Then the text boxes
' are rewritten, and a blue ring is drawn at the new point. The wall branch (WorkSentakuSyile 1)
' and the floor branches (0 or 6) each track their own last selection, so a newly picked item
' skips the white pass.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D

Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form


    Private Sub ZahyoSantei()

        ' And binds tighter than Or, so this exits whenever SentakuKaku3Count is nonzero, or when
        ' SentakuKaku4Count is nonzero while KaitenChk is True.
        If SentakuKaku3Count <> 0 Or SentakuKaku4Count <> 0 And KaitenChk = True Then
            Exit Sub
        End If

        Dim Ten(2) As Integer
        Dim PenP As Pen
        Dim ua As Integer
        Dim YukaHenkou As Boolean = False

        PenP = New Pen(ColorTranslator.FromOle(RGB(245, 255, 255)))


        ' The Graphics object is created here and disposed at the end, so every ring is drawn
        ' straight onto the board rather than through its Paint handler.
        gZO = maincad.main_bord.CreateGraphics

        wZO = maincad.main_bord.Width
        hZO = maincad.main_bord.Height

        ' Moves the origin to the board centre, shifted by GentenX/GentenY as fractions of the
        ' board size, then flips Y so drawing coordinates increase upward.
        gZO.TranslateTransform(wZO / 2.0# + (wZO * GentenX), hZO / 2.0# + (hZO * GentenY))
        gZO.ScaleTransform(scaleFactor, -scaleFactor)

        ' Int floors the parsed text, so "12.5" gives 12 and "-12.5" gives -13; the ring is
        ' centred on this whole-unit point.
        Ten(1) = Int(Val(TextＸ座標基準.Text))
        Ten(2) = Int(Val(TextＹ座標基準.Text))

        PenP.Width = 50

        ' Runs before the text boxes are rewritten, so it still sees the point of the previous
        ' call.
        If WorkSentakuSyile = 1 Then
            If WWorkLine <> SentakuKabeNo Then
                ' A different wall was picked, so its number is remembered and no white ring is
                ' drawn.
                SentakuKabeNo = WWorkLine
            ElseIf TextＸ座標基準.Text <> Format$((WWxx1 + WWxx2) / 2, "0.0") _
                Or TextＹ座標基準.Text <> Format$((WWyy1 + WWyy2) / 2, "0.0") Then
                PenP.Color = ColorTranslator.FromOle(RGB(255, 255, 255))
                PenP.Width = 50
                gZO.DrawEllipse(PenP, Ten(1) - 50, Ten(2) - 50, 100, 100)

            End If
        ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
            ' Stores the floor extents when they differ from the last call, and YukaHenkou lets
            ' the later blue ring be drawn only in that case.
            If SentakuYukaZahyo(1) <> WWxx1 Or SentakuYukaZahyo(2) <> WWxx2 _
               Or SentakuYukaZahyo(3) <> WWyy1 Or SentakuYukaZahyo(4) <> WWyy2 Then
                SentakuYukaZahyo(1) = WWxx1
                SentakuYukaZahyo(2) = WWxx2
                SentakuYukaZahyo(3) = WWyy1
                SentakuYukaZahyo(4) = WWyy2
                YukaHenkou = True
            Else
                PenP.Color = ColorTranslator.FromOle(RGB(255, 255, 255))
                PenP.Width = 50
                gZO.DrawEllipse(PenP, Ten(1) - 50, Ten(2) - 50, 100, 100)

            End If
        End If

        ' Each case writes the extent widths, e.g. WWxx1=100 and WWxx2=300 give "200.0", plus the
        ' chosen reference corner, edge midpoint or centre (here "200.0"). A Kijunten outside 0 to
        ' 8 leaves all four boxes unchanged.
        Select Case Kijunten

            Case 0
                TextＸ方向長.Text = Format$(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format$(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format$((WWxx1 + WWxx2) / 2, "0.0")
                TextＹ座標基準.Text = Format$((WWyy1 + WWyy2) / 2, "0.0")

            Case 1
                TextＸ方向長.Text = Format$(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format$(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format$((WWxx1 + WWxx2) / 2, "0.0")
                TextＹ座標基準.Text = Format$(WWyy2, "0.0")

            Case 2
                TextＸ方向長.Text = Format$(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format$(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format$((WWxx1 + WWxx2) / 2, "0.0")
                TextＹ座標基準.Text = Format$(WWyy1, "0.0")

            Case 3
                TextＸ方向長.Text = Format$(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format$(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format$(WWxx1, "0.0")
                TextＹ座標基準.Text = Format$((WWyy1 + WWyy2) / 2, "0.0")

            Case 4
                TextＸ方向長.Text = Format$(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format$(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format$(WWxx2, "0.0")
                TextＹ座標基準.Text = Format$((WWyy1 + WWyy2) / 2, "0.0")

            Case 5
                TextＸ方向長.Text = Format$(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format$(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format$(WWxx2, "0.0")
                TextＹ座標基準.Text = Format$(WWyy2, "0.0")

            Case 6
                TextＸ方向長.Text = Format$(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format$(Math.Abs(WWyy1 - WWyy2), "0.0")
                ' Read as (WorkSentakuSyile = 0 And CadData(WWorkLine, 0) <> 1) Or 6 Or 10; the
                ' other branch picks the end by which Y is larger.
                If WorkSentakuSyile = 0 And CadData(WWorkLine, 0) <> 1 _
                   Or WorkSentakuSyile = 6 _
                   Or WorkSentakuSyile = 10 Then
                    If WWorkLine <> 0 Then
                        TextＸ座標基準.Text = Format$(WWxx2, "0.0")
                        TextＹ座標基準.Text = Format$(WWyy2, "0.0")
                    Else
                        TextＸ座標基準.Text = Format$(WWxx2, "0.0")
                        TextＹ座標基準.Text = Format$(WWyy1, "0.0")
                    End If
                Else
                    If WWyy2 > WWyy1 Then
                        TextＸ座標基準.Text = Format$(WWxx1, "0.0")
                        TextＹ座標基準.Text = Format$(WWyy1, "0.0")
                    Else
                        TextＸ座標基準.Text = Format$(WWxx2, "0.0")
                        TextＹ座標基準.Text = Format$(WWyy2, "0.0")
                    End If
                End If

            Case 7
                TextＸ方向長.Text = Format$(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format$(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format$(WWxx1, "0.0")
                TextＹ座標基準.Text = Format$(WWyy1, "0.0")

            Case 8
                TextＸ方向長.Text = Format$(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format$(Math.Abs(WWyy1 - WWyy2), "0.0")
                ' Uses the same grouping as case 6, with the opposite ends chosen.
                If WorkSentakuSyile = 0 And CadData(WWorkLine, 0) <> 1 _
                   Or WorkSentakuSyile = 6 _
                   Or WorkSentakuSyile = 10 _
                   Then
                    If WWorkLine <> 0 Then
                        TextＸ座標基準.Text = Format$(WWxx1, "0.0")
                        TextＹ座標基準.Text = Format$(WWyy1, "0.0")

                    Else
                        TextＸ座標基準.Text = Format$(WWxx1, "0.0")
                        TextＹ座標基準.Text = Format$(WWyy2, "0.0")
                    End If
                Else
                    If WWyy2 > WWyy1 Then
                        TextＸ座標基準.Text = Format$(WWxx2, "0.0")
                        TextＹ座標基準.Text = Format$(WWyy2, "0.0")
                    Else
                        TextＸ座標基準.Text = Format$(WWxx1, "0.0")
                        TextＹ座標基準.Text = Format$(WWyy1, "0.0")
                    End If
                End If

        End Select
        ' Offsets and increments are reset so that later edits start from the newly computed
        ' point.
        TextＸ座標オフセット.Text = "0.0"
        TextＹ座標オフセット.Text = "0.0"
        TextＸ方向増減.Text = "0.0"
        TextＹ方向増減.Text = "0.0"
        Text斜め軸増減.Text = "0.0"

        PenP.Color = ColorTranslator.FromOle(RGB(0, 0, 255))

        ' Re-read after the Select, so the blue ring sits on the rounded text value and not on the
        ' raw extents.
        Ten(1) = Int(Val(TextＸ座標基準.Text))
        Ten(2) = Int(Val(TextＹ座標基準.Text))

        PenP.Width = 50


        If WorkSentakuSyile = 1 Then
            ' For a wall with Kijunten 0 the text equals the midpoint, so no blue ring is drawn.
            If TextＸ座標基準.Text <> Format$((WWxx1 + WWxx2) / 2, "0.0") _
               Or TextＹ座標基準.Text <> Format$((WWyy1 + WWyy2) / 2, "0.0") Then
                If KaitenChk = False Then
                    gZO.DrawEllipse(PenP, Ten(1) - 50, Ten(2) - 50, 100, 100)
                End If
            End If
        ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
            If YukaHenkou Then

                If KaitenChk = False Then
                    gZO.DrawEllipse(PenP, Ten(1) - 50, Ten(2) - 50, 100, 100)
                End If

            End If
        End If

        ' Both GDI objects were created in this method and are released here.
        gZO.Dispose()
        PenP.Dispose()
        Exit Sub

    End Sub


End Class
