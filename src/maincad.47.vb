' Draws a grey reference view of another floor's elements behind the current drawing, onto the
' shared Graphics object g, which must be ready before the call. Each row 1 to LineCount of
' CadData is one element: column 0 holds a type code, columns 1 to 4 hold the end points, and
' column 8 holds the floor number. The floor drawn is Kaisu minus or plus one, chosen by the floor
' radio buttons. The element types are drawn in separate passes, so later passes paint over
' earlier ones: connection lines, elevators, walls, then columns and point markers.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The pens and brush are created up front and disposed on both exit paths. Pn is reused with a
    ''' different Width per element kind, so every branch sets its width before drawing.
    ''' </summary>
    Private Sub KabeHiHyoji2()
        Dim Pn As New Pen(ColorTranslator.FromOle(RGB(178, 178, 178)))
        Dim Pn2 As New Pen(ColorTranslator.FromOle(RGB(255, 255, 255)))
        Dim bhs As System.Drawing.SolidBrush
        bhs = New SolidBrush(ColorTranslator.FromOle(RGB(178, 178, 178)))
        Dim i As Integer
        Dim R As Rectangle
        Dim BUNPU(6) As Integer
        Dim KAKU, ENSINFO As Object
        Dim X As Integer
        Dim TTTTX, TTTTY As Object
        Dim Kai As Integer

        '階移動、追加
        If RadioButton下階.Checked = True Then
            ' If none of the three buttons is checked, Kai stays 0 and only rows whose floor
            ' column is 0 are drawn.
            Kai = Kaisu - 1
        ElseIf RadioButton当階.Checked = True Then
            ' Selecting the current floor shows no reference layer, so the drawing objects are
            ' released before leaving early.
            Pn.Dispose()
            Pn2.Dispose()
            bhs.Dispose()
            Exit Sub
        ElseIf RadioButton上階.Checked = True Then
            Kai = Kaisu + 1
        End If

        ' With no rows there is nothing to draw, and control goes straight to disposal.
        If LineCount <> 0 Then
            Pn.Width = 30
            For i = 1 To LineCount

                '接続線
                If Val(CadData(i, 8)) = Kai Then
                    ' Types 2 and 5 are drawn as plain 30-wide lines between the two end points;
                    ' Int truncates the Val results to whole coordinates.
                    If Val(CadData(i, 0)) = 2 Or Val(CadData(i, 0)) = 5 Then
                        For X = 1 To 4
                            BUNPU(X) = Int(Val(CadData(i, X)))
                        Next
                        g.DrawLine(Pn, BUNPU(1), BUNPU(2), BUNPU(3), BUNPU(4))
                    End If
                End If
                '接続線    
            Next

            ' Elevators (type 11) use the white pen at width 40, so they stand out as light
            ' strokes over the grey connection lines.
            Pn2.Width = 40
            For i = 1 To LineCount
                'エレベータ    
                If CadData(i, 8) = Kai Then
                    If CadData(i, 0) = 11 Then
                        For X = 1 To 4
                            BUNPU(X) = Int(Val(CadData(i, X)))
                        Next
                        g.DrawLine(Pn2, BUNPU(1), BUNPU(2), BUNPU(3), BUNPU(4))
                    End If
                End If
            Next

            For i = 1 To LineCount
                '壁              
                If Val(CadData(i, 8)) = Kai And (Val(CadData(i, 0)) = 74 Or Val(CadData(i, 0)) = 75) Then
                    Pn.Width = 20
                    '縦
                    If Val(CadData(i, 1)) = Val(CadData(i, 3)) Then
                        ' The rectangle starts at the smaller end point and is 150 wide, centred on the
                        ' wall line.
                        R.X = Int(Val(CadData(i, 1))) - 75
                        R.Y = Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4))))
                        R.Width = 150
                        R.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                        g.DrawRectangle(Pn, R)
                        '横
                    ElseIf Val(CadData(i, 2)) = Val(CadData(i, 4)) Then
                        R.X = Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3))))
                        R.Y = Int(Val(CadData(i, 2))) - 75
                        R.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                        R.Height = 150
                        g.DrawRectangle(Pn, R)
                        '斜め
                    Else
                        ' Diagonal walls are reached only when both x and y differ, so the length
                        ' under the square root is never zero here.
                        TTTTX = Val(CadData(i, 1)) - Val(CadData(i, 3))
                        TTTTY = Val(CadData(i, 2)) - Val(CadData(i, 4))
                        ' KAKU scales the direction vector down to length 75. For example, (0,0)
                        ' to (300,400) gives TTTTX = -300, TTTTY = -400 and length 500, so KAKU =
                        ' 0.15, BUNPU(5) = -45 and BUNPU(6) = -60.
                        KAKU = 75 / Math.Sqrt(TTTTX ^ 2 + TTTTY ^ 2)
                        For X = 1 To 4
                            BUNPU(X) = Int(Val(CadData(i, X)))
                        Next
                        BUNPU(5) = Int(TTTTX * KAKU)
                        BUNPU(6) = Int(TTTTY * KAKU)

                        ' Adding (BUNPU(6), -BUNPU(5)) turns the offset at right angles to the
                        ' wall, (-60, 45) in the example, so these two lines run 75 units to
                        ' either side of the centre line.
                        g.DrawLine(Pn, BUNPU(1) + BUNPU(6), BUNPU(2) - BUNPU(5), BUNPU(3) + BUNPU(6), BUNPU(4) - BUNPU(5))
                        g.DrawLine(Pn, BUNPU(1) - BUNPU(6), BUNPU(2) + BUNPU(5), BUNPU(3) - BUNPU(6), BUNPU(4) + BUNPU(5))

                        ' These two lines close the band at each end point, giving the same
                        ' outline as the straight cases.
                        g.DrawLine(Pn, BUNPU(1) + BUNPU(6), BUNPU(2) - BUNPU(5), BUNPU(1) - BUNPU(6), BUNPU(2) + BUNPU(5))
                        g.DrawLine(Pn, BUNPU(3) + BUNPU(6), BUNPU(4) - BUNPU(5), BUNPU(3) - BUNPU(6), BUNPU(4) + BUNPU(5))
                    End If
                End If
                '壁
            Next

            For i = 1 To LineCount
                '耐震診断
                If TaiShindanKOHO = 3 Then

                    '柱  
                    If Val(CadData(i, 8)) = Kai And (Val(CadData(i, 0)) = 4 Or Val(CadData(i, 0)) = 41) Then
                        Pn.Width = 40
                        '縦
                        If Val(CadData(i, 1)) = Val(CadData(i, 3)) Then
                            R.X = Int(Val(CadData(i, 1))) - 75
                            R.Y = Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4))))
                            R.Width = 150
                            R.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                            g.DrawRectangle(Pn, R)
                            '横
                        ElseIf Val(CadData(i, 2)) = Val(CadData(i, 4)) Then
                            R.X = Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3))))
                            R.Y = Int(Val(CadData(i, 2))) - 75
                            R.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                            R.Height = 150
                            g.DrawRectangle(Pn, R)
                            '斜め
                        Else
                            TTTTX = Val(CadData(i, 1)) - Val(CadData(i, 3))
                            TTTTY = Val(CadData(i, 2)) - Val(CadData(i, 4))
                            KAKU = 75 / Math.Sqrt(TTTTX ^ 2 + TTTTY ^ 2)

                            For X = 1 To 4
                                BUNPU(X) = Int(Val(CadData(i, X)))
                            Next
                            BUNPU(5) = Int(TTTTX * KAKU)
                            BUNPU(6) = Int(TTTTY * KAKU)

                            g.DrawLine(Pn, BUNPU(1) + BUNPU(6), BUNPU(2) - BUNPU(5), BUNPU(3) + BUNPU(6), BUNPU(4) - BUNPU(5))
                            g.DrawLine(Pn, BUNPU(1) - BUNPU(6), BUNPU(2) + BUNPU(5), BUNPU(3) - BUNPU(6), BUNPU(4) + BUNPU(5))

                            g.DrawLine(Pn, BUNPU(1) + BUNPU(6), BUNPU(2) - BUNPU(5), BUNPU(1) - BUNPU(6), BUNPU(2) + BUNPU(5))
                            g.DrawLine(Pn, BUNPU(3) + BUNPU(6), BUNPU(4) - BUNPU(5), BUNPU(3) - BUNPU(6), BUNPU(4) + BUNPU(5))

                        End If
                    End If

                Else
                    '柱
                    If Val(CadData(i, 8)) = Kai And Val(CadData(i, 0)) = 4 Then
                        ' Type-4 rows whose column 27 is neither 58 nor 59 are drawn as a solid
                        ' 80-wide line with filled 160-square end blocks.
                        If Val(CadData(i, 27)) <> 58 And Val(CadData(i, 27)) <> 59 Then

                            Pn.Width = 80

                            For X = 1 To 4
                                BUNPU(X) = Int(Val(CadData(i, X)))
                            Next
                            g.DrawLine(Pn, BUNPU(1), BUNPU(2), BUNPU(3), BUNPU(4))
                            ' Each square is centred on its end point: offset 80, size 160.
                            g.FillRectangle(bhs, BUNPU(1) - 80, BUNPU(2) - 80, 160, 160)
                            g.FillRectangle(bhs, BUNPU(3) - 80, BUNPU(4) - 80, 160, 160)


                        Else
                            ' Column-27 values 58 and 59 are drawn as a thinner band, 65 units to
                            ' each side (130 wide), instead of a solid line.
                            Pn.Width = 20
                            '縦
                            If Val(CadData(i, 1)) = Val(CadData(i, 3)) Then
                                R.X = Int(Val(CadData(i, 1))) - 65
                                R.Y = Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4))))
                                R.Width = 130
                                R.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                                g.DrawRectangle(Pn, R)
                                '横
                            ElseIf Val(CadData(i, 2)) = Val(CadData(i, 4)) Then
                                R.X = Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3))))
                                R.Y = Int(Val(CadData(i, 2))) - 65
                                R.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                                R.Height = 130
                                g.DrawRectangle(Pn, R)
                                '斜め
                            Else
                                TTTTX = Val(CadData(i, 1)) - Val(CadData(i, 3))
                                TTTTY = Val(CadData(i, 2)) - Val(CadData(i, 4))
                                ' Same perpendicular-offset method as the walls, but the offset is
                                ' 65. Only the two side lines are drawn, with no end caps, because
                                ' the end squares cover the ends.
                                KAKU = 65 / Math.Sqrt(TTTTX ^ 2 + TTTTY ^ 2)
                                For X = 1 To 4
                                    BUNPU(X) = Int(Val(CadData(i, X)))
                                Next
                                BUNPU(5) = Int(TTTTX * KAKU)
                                BUNPU(6) = Int(TTTTY * KAKU)
                                g.DrawLine(Pn, BUNPU(1) + BUNPU(6), BUNPU(2) - BUNPU(5), BUNPU(3) + BUNPU(6), BUNPU(4) - BUNPU(5))
                                g.DrawLine(Pn, BUNPU(1) - BUNPU(6), BUNPU(2) + BUNPU(5), BUNPU(3) - BUNPU(6), BUNPU(4) + BUNPU(5))
                            End If
                            ' The end points are read again because the vertical and horizontal
                            ' branches never fill BUNPU, so it could still hold another row's
                            ' values.
                            For X = 1 To 4
                                BUNPU(X) = Int(Val(CadData(i, X)))
                            Next
                            g.FillRectangle(bhs, BUNPU(1) - 80, BUNPU(2) - 80, 160, 160)
                            g.FillRectangle(bhs, BUNPU(3) - 80, BUNPU(4) - 80, 160, 160)
                        End If
                        '柱  

                    ElseIf Val(CadData(i, 8)) = Kai And Val(CadData(i, 0)) = 6 Then
                        ' Type 6 is a single point, so only columns 1 and 2 are read, and it is
                        ' marked with one filled 160 square.
                        For X = 1 To 2
                            BUNPU(X) = Int(Val(CadData(i, X)))
                        Next
                        g.FillRectangle(bhs, BUNPU(1) - 80, BUNPU(2) - 80, 160, 160)

                    ElseIf Val(CadData(i, 0)) = 8 Then
                        Pn.Width = 1
                        For X = 1 To 2
                            BUNPU(X) = Int(Val(CadData(i, X)))
                        Next
                        ' Pn.Width was set to 1 just above; later type-4 rows reset it to 80 or 20
                        ' before they draw.
                        g.DrawEllipse(Pn, BUNPU(1) - 250, BUNPU(2) - 250, 500, 500)
                    ElseIf Val(CadData(i, 8)) = Kai And Val(CadData(i, 0)) = 9 Then
                        Pn.Width = 1
                        For X = 1 To 2
                            BUNPU(X) = Int(Val(CadData(i, X)))
                        Next
                        ' Type 9 is marked by a 560-square outline centred on the point, on the
                        ' selected floor only.
                        g.DrawRectangle(Pn, BUNPU(1) - 280, BUNPU(2) - 280, 560, 560)
                    End If
                End If
            Next
        End If
        ' Reached after drawing, and also when LineCount is 0; the early exit above disposes the
        ' same three objects itself.
        Pn.Dispose()
        Pn2.Dispose()
        bhs.Dispose()
    End Sub

End Class
