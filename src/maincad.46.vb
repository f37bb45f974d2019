' Draws wall-related CAD markings and a wall label onto the shared Graphics object g, reading each
' element from the CadData table, where column 0 holds a type code and columns 1 to 4 hold two end
' points. KabeHiHyoji loops over rows 1 to LineCount and chooses a shape by type code and by the
' TaiShindanKOHO mode. HariSiyoHyoji labels the single row KabeNumber, flipping the Y axis so the
' text reads upright, and restores the flip before returning. Both routines create their own pens,
' brushes and fonts and dispose them at the end.
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    '壁芯表示
    Private Sub KabeHiHyoji()

        Dim x1, y1, x2, y2 As Object
        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        Dim fbrAtari As New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))
        ' Slots 1 to 4 hold the truncated end-point coordinates, and slots 5 and 6 hold the
        ' perpendicular offset used for diagonal outlines; slot 0 is not used.
        Dim Aite(6) As Integer

        If LineCount <> 0 Then
            For AtariLoop = 1 To LineCount
                Dim myrect As Rectangle
                main_bord.ForeColor = ((KabeColorNO(3)))
                ' In mode 3 only type 4 rows are drawn, as a hollow band 150 units wide around the
                ' segment; every other mode draws the solid shapes below.
                If TaiShindanKOHO = 3 Then
                    If Val(CadData(AtariLoop, 0)) = 4 Then
                        Pen1.Width = 40
                        If Val(CadData(AtariLoop, 1)) = Val(CadData(AtariLoop, 3)) Then

                            myrect.X = Int(Val(CadData(AtariLoop, 1))) - 75
                            ' Min and Abs make the rectangle valid whichever end point comes
                            ' first; a zero-length segment also lands in this branch, so the
                            ' diagonal branch never divides by zero.
                            myrect.Y = Int(Min(Val(CadData(AtariLoop, 2)), Val(CadData(AtariLoop, 4))))
                            myrect.Width = 150
                            myrect.Height = Int(Abs(Val(CadData(AtariLoop, 2)) - Val(CadData(AtariLoop, 4))))
                            g.DrawRectangle(Pen1, myrect)

                        ElseIf Val(CadData(AtariLoop, 2)) = Val(CadData(AtariLoop, 4)) Then

                            myrect.X = Int(Min(Val(CadData(AtariLoop, 1)), Val(CadData(AtariLoop, 3))))
                            myrect.Y = Int(Val(CadData(AtariLoop, 2))) - 75
                            myrect.Width = Int(Abs(Val(CadData(AtariLoop, 1)) - Val(CadData(AtariLoop, 3))))
                            myrect.Height = 150
                            g.DrawRectangle(Pen1, myrect)

                        Else

                            x1 = Val(CadData(AtariLoop, 1)) - Val(CadData(AtariLoop, 3))
                            y1 = Val(CadData(AtariLoop, 2)) - Val(CadData(AtariLoop, 4))
                            Dim penKei As Object
                            ' penKei scales the direction vector to length 75, half the band
                            ' width; for example, (0,0)-(300,400) gives x1=-300, y1=-400, length
                            ' 500, penKei=0.15, Aite(5)=-45 and Aite(6)=-60.
                            penKei = 75 / (Sqrt(x1 ^ 2 + y1 ^ 2))
                            For j = 1 To 4
                                Aite(j) = Int(Val(CadData(AtariLoop, j)))
                            Next
                            Aite(5) = Int(x1 * penKei)
                            Aite(6) = Int(y1 * penKei)

                            ' Adding (Aite(6), -Aite(5)) offsets a point at right angles to the
                            ' segment, so these two calls draw the band's long sides 75 units on
                            ' either side; in the example the first start corner is (-60,45),
                            ' which is 75 from (0,0).
                            g.DrawLine(Pen1, Aite(1) + Aite(6), Aite(2) - Aite(5), Aite(3) + Aite(6), Aite(4) - Aite(5))
                            g.DrawLine(Pen1, Aite(1) - Aite(6), Aite(2) + Aite(5), Aite(3) - Aite(6), Aite(4) + Aite(5))
                            ' These two calls join the ends of the long sides to close the band.
                            g.DrawLine(Pen1, Aite(1) + Aite(6), Aite(2) - Aite(5), Aite(1) - Aite(6), Aite(2) + Aite(5))
                            g.DrawLine(Pen1, Aite(3) + Aite(6), Aite(4) - Aite(5), Aite(3) - Aite(6), Aite(4) + Aite(5))

                        End If

                    End If
                Else
                    If Val(CadData(AtariLoop, 0)) = 4 Then
                        ' Each branch sets its own width because Pen1 is reused and would
                        ' otherwise keep the previous row's width.
                        Pen1.Width = 80
                        For j = 1 To 4
                            Aite(j) = Int(Val(CadData(AtariLoop, j)))
                        Next
                        g.DrawLine(Pen1, Aite(1), Aite(2), Aite(3), Aite(4))
                        ' The 160-unit squares are centred on each end point and cover the line
                        ' ends.
                        g.FillRectangle(fbrAtari, Aite(1) - 80, Aite(2) - 80, 160, 160)
                        g.FillRectangle(fbrAtari, Aite(3) - 80, Aite(4) - 80, 160, 160)

                    ElseIf Val(CadData(AtariLoop, 0)) = 6 Then
                        For j = 1 To 2
                            Aite(j) = Int(Val(CadData(AtariLoop, j)))
                        Next
                        g.FillRectangle(fbrAtari, Aite(1) - 80, Aite(2) - 80, 160, 160)

                    ElseIf Val(CadData(AtariLoop, 0)) = 8 Then
                        ' When the checkbox is ticked and Kaisu is 1, type 8 rows are skipped.
                        If Check非木造割増.Checked = True And Kaisu = 1 Then
                        Else
                            Pen1.Width = 1
                            For j = 1 To 2
                                Aite(j) = Int(Val(CadData(AtariLoop, j)))
                            Next
                            g.DrawEllipse(Pen1, Aite(1) - 250, Aite(2) - 250, 500, 500)
                        End If
                    ElseIf Val(CadData(AtariLoop, 0)) = 9 Then
                        Pen1.Width = 1
                        For j = 1 To 2
                            Aite(j) = Int(Val(CadData(AtariLoop, j)))
                        Next
                        g.DrawRectangle(Pen1, Aite(1) - 280, Aite(2) - 280, 560, 560)
                    End If
                End If
            Next
        End If

        Pen1.Dispose()
        fbrAtari.Dispose()

    End Sub

    '文字表示
    Private Sub HariSiyoHyoji()
        ' The font size is in drawing units; 220 is used when the view is zoomed out to
        ' scaleFactor 0.04 or below.
        Dim Fsaizu As Integer = 220
        Dim Mozi As String

        If scaleFactor > 0.04 Then
            ' This keeps text a fairly constant size on screen, for example scaleFactor 0.1 gives
            ' 88; at 0.04 it gives 220, so the two cases meet.
            Fsaizu = Fix(8.8 / scaleFactor)
        Else
        End If

        Dim font1 As New Font("ＭＳ Ｐゴシック", Fsaizu, FontStyle.Regular)
        Dim format As New StringFormat
        Dim fbrAtari As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim SetY As Single
        Dim SetX As Single

        Dim str As String = ""

        ' A label is drawn only for work selections 1, 3 and 4.
        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Then

            If Val(CadData(KabeNumber, 0)) = 71 Then
            ElseIf Val(CadData(KabeNumber, 0)) = 72 Then
            ElseIf Val(CadData(KabeNumber, 0)) = 73 Then
            ElseIf Val(CadData(KabeNumber, 0)) = 74 Then
                If CadData(KabeNumber, 28) = 1 Then
                    ' The addition binds tighter than the concatenation, so column 29 holding 2
                    ' gives "T3"; rows of other types leave str empty, and nothing visible is
                    ' drawn.
                    str = "T" & CadData(KabeNumber, 29) + 1
                ElseIf CadData(KabeNumber, 28) = 2 Then
                    str = "TK" & CadData(KabeNumber, 29) + 1
                End If
            ElseIf Val(CadData(KabeNumber, 0)) = 75 Then
            End If

            ' Flipping Y makes text read upright in a Y-up world, which is why every Y below is
            ' negated; the matching flip at the end of the block restores g for later drawing.
            g.ScaleTransform(1, -1)
            Dim sizee As SizeF = g.MeasureString(str, font1, 3000, format)

            If Val(CadData(KabeNumber, 2)) = Val(CadData(KabeNumber, 4)) Then
                SetX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - sizee.Width / 2
                ' This centres the text on the midpoint of a horizontal wall, with its bottom edge
                ' 80 units above the line.
                SetY = -Val(CadData(KabeNumber, 4)) - 80 - sizee.Height
                g.DrawString(str, font1, fbrAtari, SetX, SetY)

            ElseIf Val(CadData(KabeNumber, 1)) = Val(CadData(KabeNumber, 3)) Then
                If YkabeMojiHyojiChk = True Then
                    ' Coordinates are truncated to 0.1 before the translate, so the exact negated
                    ' values undo it afterward.
                    SetX = Fix(Val(CadData(KabeNumber, 3)) * 10) / 10
                    SetY = Fix(-(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 * 10) / 10
                    g.TranslateTransform(SetX, SetY)
                    ' Rotating -90 runs the text along the vertical wall, and the reverse rotate
                    ' and translate below must follow in that order to return g to its earlier
                    ' state.
                    g.RotateTransform(-90)
                    g.DrawString(str, font1, fbrAtari, -sizee.Width / 2, -sizee.Height - 80)
                    g.RotateTransform(90)
                    g.TranslateTransform(-SetX, -SetY)
                Else
                    ' Without rotation the text is right-aligned 50 units left of the wall and
                    ' roughly centred on its midpoint.
                    SetX = Int(Val(CadData(KabeNumber, 3)) - 50) - Round(sizee.Width)
                    SetY = -Int((Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2) - 30 - Round(sizee.Height / 2)
                    g.DrawString(str, font1, fbrAtari, SetX, SetY)
                End If

            Else
                If NanameMojiHyojiChk = True Then
                    Dim myKakudo As Double
                    myKakudo = (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) / (Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1)))
                    myKakudo = Math.Atan(myKakudo)
                    Dim myKakudo1 As Double
                    ' The angle is converted to degrees and truncated to one decimal; angles
                    ' between -45 and -90 are moved by 180, for example -60 becomes 120.
                    myKakudo1 = Fix(myKakudo * 1800 / Math.PI) / 10
                    If myKakudo1 < -45 And myKakudo1 > -90 Then
                        myKakudo1 = 180 + myKakudo1
                    End If
                    SetX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                    SetY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2
                    g.TranslateTransform(SetX, SetY)
                    ' The rotation is negated because the Y axis is flipped.
                    g.RotateTransform(-myKakudo1)
                    g.DrawString(str, font1, fbrAtari, -sizee.Width / 2, -sizee.Height - 80)
                    g.RotateTransform(myKakudo1)
                    g.TranslateTransform(-SetX, -SetY)
                Else
                    ' Column 12 chooses where unrotated text goes on a diagonal wall; values other
                    ' than 3 or 4 draw nothing.
                    If CadData(KabeNumber, 12) = 3 Then
                        ' When the first end point is lower, the text ends at the midpoint;
                        ' otherwise it starts there.
                        If CadData(KabeNumber, 2) < CadData(KabeNumber, 4) Then
                            SetX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - sizee.Width
                            SetY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - sizee.Height
                            g.DrawString(str, font1, fbrAtari, SetX, SetY)
                        Else
                            SetX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                            SetY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - sizee.Height
                            g.DrawString(str, font1, fbrAtari, SetX, SetY)
                        End If
                    ElseIf CadData(KabeNumber, 12) = 4 Then
                        SetX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - 50 - sizee.Width
                        SetY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - sizee.Height / 2
                        g.DrawString(str, font1, fbrAtari, SetX, SetY)
                    End If
                End If
            End If
            g.ScaleTransform(1, -1)
        Else

        End If

        ' The font, format and brush are created on each call, so they are released here.
        font1.Dispose()
        format.Dispose()
        fbrAtari.Dispose()

    End Sub
End Class
