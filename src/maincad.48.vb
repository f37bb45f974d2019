Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '============================================
    '	耐力壁の表示　準耐力壁以外
    '	短期
    '============================================
    Private Sub KabeHiHyoji3()
        ' Draws the walls of storey Kaisu onto g in two passes over that storey's wall table. The
        ' first pass draws the general elevation walls (types 74 and 75) as outlined bands; the
        ' second draws load-bearing walls, brace positions, openings and wall sections. Rows start
        ' at index 1, column 0 holds the type code and columns 1 to 4 hold the end points x1, y1,
        ' x2, y2.
        Dim Rec As Rectangle
        ' Every outline and line in both passes uses this pen. Its colour stays fixed for the
        ' whole call, and its width is reassigned per symbol to 20, 40, 80 or 1.
        Dim KabeZikuBrush As Pen
        ' Fills the solid 160-wide squares at wall ends and at brace positions. Outlined bands and
        ' hairline symbols use the pen instead.
        Dim KabeDanmenBrush As SolidBrush
        ' Slots 1 to 4 hold the integer end points of the current row and slots 5 and 6 the
        ' perpendicular offset. Slot 0 is never touched. The array persists across rows, so a
        ' branch that loads only slots 1 and 2 leaves slots 3 to 6 holding an earlier row's
        ' values.
        Dim Tix(0 To 6) As Integer
        ' Row index, running from 1 up to the storey's wall count in each pass.
        Dim i As Integer
        ' Xu, Yu and cosθ are Object, so the arithmetic on them is late-bound at run time.
        Dim cosθ As Object
        Dim Xu As Object
        Dim Yu As Object
        ' Despite its name, this is only the column index used when copying columns 1 to 4, or 1
        ' to 2, of a row into Tix.
        Dim KaisuTypeCount As Integer
        ' The pen and the brush are shared by every row, so each drawing branch sets the pen width
        ' itself. A branch that did not would draw with whatever width the previous row left
        ' behind.
        KabeZikuBrush = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        ' The same grey as the pen, so filled squares and outlined bands read as one drawing.
        KabeDanmenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))
        ' The Finally block runs on every exit from here, including the Exit Sub lines for empty
        ' storeys and any exception raised by Val, by integer conversion or by a drawing call.
        ' There is no Catch, so an exception still reaches the caller after the pen and brush are
        ' disposed.
        Try
        ' Only storeys 1, 2 and 3 are checked here. Any other value of Kaisu skips the check and
        ' falls into the first-storey branch below.
        If Kaisu = 1 Then
            ' Exit Sub inside the Try still passes through Finally, so the pen and brush are
            ' disposed even when a storey has no walls.
            If KabeData1Count = 0 Then Exit Sub
        ElseIf Kaisu = 2 Then
            ' The same early exit for the second-storey table, which is read only in its own
            ' branch further down.
            If KabeData2Count = 0 Then Exit Sub
        ElseIf Kaisu = 3 Then
            ' The same early exit for the third-storey table, read only in the last branch.
            If KabeData3Count = 0 Then Exit Sub
        End If

        '-----------------------------------------------------
        ''壁芯描画
        '-----------------------------------------------------
        If Kaisu <> 2 And Kaisu <> 3 Then
            ' This pass runs before the second loop, so the symbols drawn later are painted over
            ' these outlines where they overlap.
            For i = 1 To KabeData1Count
                ' Val reads the leading number of the type column, so 74 and 75 select the same
                ' outlined band. Every other type is ignored in this pass and is handled, if at
                ' all, by the second loop.
                If Val(KabeData1(i, 0)) = 74 Or Val(KabeData1(i, 0)) = 75 Then '立面図一般壁（窓下・窓の上）
                    KabeZikuBrush.Width = 20
                    ' A vertical wall becomes a rectangle 150 wide centred on the wall line,
                    ' starting at y1 and as tall as the wall. A horizontal wall gets the same
                    ' treatment on the other axis.
                    If Val(KabeData1(i, 1)) = Val(KabeData1(i, 3)) Then
                        ' Vertical case. For x1 = x2 = 910, y1 = 0 and y2 = 1820, the rectangle
                        ' sits at (835, 0) with size 150 by 1820, so the band spans 835 to 985
                        ' across the wall line.
                        Rec.X = Int(Val(KabeData1(i, 1))) - 75
                        Rec.Y = Int(Val(KabeData1(i, 2)))
                        Rec.Width = 150
                        ' Math.Abs keeps the height non-negative whichever way the end points are
                        ' listed, and Int drops any fractional part of the coordinates.
                        Rec.Height = Int(Math.Abs(Val(KabeData1(i, 2)) - Val(KabeData1(i, 4))))
                        ' DrawRectangle centres the 20-wide pen on the outline, so each drawn edge
                        ' reaches 10 beyond the 150 band on either side.
                        g.DrawRectangle(KabeZikuBrush, Rec)
                    ElseIf Val(KabeData1(i, 2)) = Val(KabeData1(i, 4)) Then
                        ' Horizontal case. The band starts at x1, runs |x1 - x2| along x, and sits
                        ' 75 above and below y1.
                        Rec.X = Int(Val(KabeData1(i, 1)))
                        Rec.Y = Int(Val(KabeData1(i, 2))) - 75
                        Rec.Width = Int(Math.Abs(Val(KabeData1(i, 1)) - Val(KabeData1(i, 3))))
                        Rec.Height = 150
                        g.DrawRectangle(KabeZikuBrush, Rec)
                    Else
                        ' Only slanted walls reach here, so x1 differs from x2 and the length used
                        ' as the divisor below is never zero.
                        Xu = Val(KabeData1(i, 1)) - Val(KabeData1(i, 3))
                        Yu = Val(KabeData1(i, 2)) - Val(KabeData1(i, 4))
                        ' Worked example: for x1 - x2 = 2880 and y1 - y2 = 3840 the length is
                        ' 4800, so cosθ = 75 / 4800 = 1/64. That gives Tix(5) = 45 and Tix(6) =
                        ' 60, and the offset (60, -45) is 75 long and perpendicular to the wall.
                        cosθ = 75 / Math.Sqrt(Xu ^ 2 + Yu ^ 2)
                        For KaisuTypeCount = 1 To 4
                            ' Int returns a whole Double, and storing it in an Integer element
                            ' throws OverflowException for coordinates outside the Integer range.
                            ' The Finally still disposes the pen and brush in that case.
                            Tix(KaisuTypeCount) = Int(Val(KabeData1(i, KaisuTypeCount)))
                        Next KaisuTypeCount
                        ' Int rounds down, so on slanted walls the half-width can come out one
                        ' unit short of 75.
                        Tix(5) = Int(Xu * cosθ)
                        ' When a component is negative, Int moves it further from zero; for
                        ' example, Int(-44.6) is -45.
                        Tix(6) = Int(Yu * cosθ)

                        ' The first two lines are the long sides, shifted by (Tix(6), -Tix(5)) and
                        ' by its negative, a vector perpendicular to the wall. The last two lines
                        ' close the ends, giving the same 150-wide band as the straight cases.
                        g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(3) + Tix(6), Tix(4) - Tix(5))
                        ' The mirror of the line above with the offset negated, giving the
                        ' opposite long side of the band.
                        g.DrawLine(KabeZikuBrush, Tix(1) - Tix(6), Tix(2) + Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                        ' End cap joining the two long sides across end point 1.
                        g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(1) - Tix(6), Tix(2) + Tix(5))
                        ' End cap across end point 2. Together the four lines close a rectangle
                        ' around the slanted wall, drawn with the 20-wide pen.
                        g.DrawLine(KabeZikuBrush, Tix(3) + Tix(6), Tix(4) - Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                    End If
                End If
            Next
            ' Nothing in this loop assigns TaiShindanKOHO, so every row takes the same branch of
            ' the method test for the whole pass.
            For i = 1 To KabeData1Count
                ' With assessment method 3 only load-bearing walls are drawn, as 150-wide outlines
                ' with a 40 pen. Brace positions, openings and wall sections are left out, and
                ' high-strength walls are not told apart.
                If TaiShindanKOHO = 3 Then  '###120424
                    ' Under method 3, type 4 is the only code that draws anything. Rows of types
                    ' 6, 8 and 9 pass through without output.
                    If Val(KabeData1(i, 0)) = 4 Then '耐力壁
                        ' 40 is twice the width used for the 74 and 75 bands. With the same
                        ' 150-wide geometry, load-bearing walls therefore read as heavier
                        ' outlines.
                        KabeZikuBrush.Width = 40
                        ' These are the same three cases and the same 75 half-width as the first
                        ' pass: vertical first, then horizontal, then slanted.
                        If Val(KabeData1(i, 1)) = Val(KabeData1(i, 3)) Then
                            Rec.X = Int(Val(KabeData1(i, 1))) - 75
                            Rec.Y = Int(Val(KabeData1(i, 2)))
                            Rec.Width = 150
                            Rec.Height = Int(Math.Abs(Val(KabeData1(i, 2)) - Val(KabeData1(i, 4))))
                            g.DrawRectangle(KabeZikuBrush, Rec)
                        ElseIf Val(KabeData1(i, 2)) = Val(KabeData1(i, 4)) Then
                            Rec.X = Int(Val(KabeData1(i, 1)))
                            Rec.Y = Int(Val(KabeData1(i, 2))) - 75
                            Rec.Width = Int(Math.Abs(Val(KabeData1(i, 1)) - Val(KabeData1(i, 3))))
                            Rec.Height = 150
                            g.DrawRectangle(KabeZikuBrush, Rec)
                        Else
                            Xu = Val(KabeData1(i, 1)) - Val(KabeData1(i, 3))
                            Yu = Val(KabeData1(i, 2)) - Val(KabeData1(i, 4))
                            ' This works exactly as in the first pass. A 2880 by 3840 wall gives
                            ' the offset (60, -45) again, because the half-width is 75 in both
                            ' places.
                            cosθ = 75 / Math.Sqrt(Xu ^ 2 + Yu ^ 2)
                            For KaisuTypeCount = 1 To 4
                                Tix(KaisuTypeCount) = Int(Val(KabeData1(i, KaisuTypeCount)))
                            Next KaisuTypeCount
                            Tix(5) = Int(Xu * cosθ)
                            Tix(6) = Int(Yu * cosθ)

                            ' All four sides are drawn here, including both end caps. This differs
                            ' from the high-strength branch further down, which leaves its ends to
                            ' the filled squares.
                            g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(3) + Tix(6), Tix(4) - Tix(5))
                            g.DrawLine(KabeZikuBrush, Tix(1) - Tix(6), Tix(2) + Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                            g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(1) - Tix(6), Tix(2) + Tix(5))
                            g.DrawLine(KabeZikuBrush, Tix(3) + Tix(6), Tix(4) - Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                        End If
                    End If
                Else
                    ' Any method other than 3 draws the full symbol set: solid walls, hollow
                    ' high-strength walls, brace points, opening circles and section squares.
                    If Val(KabeData1(i, 0)) = 4 Then '耐力壁
                        ' A value of 58 or 59 in column 27 marks a high-strength wall. Every other
                        ' value gets the solid 80-wide line.
                        If (Not Val(KabeData1(i, 27)) = 58 And Not Val(KabeData1(i, 27)) = 59) Then  '高耐力壁以外
                            ' An 80-wide pen centred on the wall line gives a solid band 40 either
                            ' side. That is narrower than the 160 end squares, so each end shows
                            ' as a wider block.
                            KabeZikuBrush.Width = 80
                            For KaisuTypeCount = 1 To 4
                                Tix(KaisuTypeCount) = Int(Val(KabeData1(i, KaisuTypeCount)))
                            Next KaisuTypeCount
                            ' The pen's default flat caps stop the 80-wide stroke exactly at the
                            ' end points, and the squares that follow cover both ends.
                            g.DrawLine(KabeZikuBrush, Tix(1), Tix(2), Tix(3), Tix(4))
                            ' Solid squares 160 wide, centred on each end point, so 80 either
                            ' side.
                            g.FillRectangle(KabeDanmenBrush, Tix(1) - 80, Tix(2) - 80, 160, 160)
                            ' For ends (0, 0) and (1820, 0), the squares span -80 to 80 and 1740
                            ' to 1900 in x, and each spans -80 to 80 in y.
                            g.FillRectangle(KabeDanmenBrush, Tix(3) - 80, Tix(4) - 80, 160, 160)
                        Else '高耐力壁
                            KabeZikuBrush.Width = 20
                            ' High-strength walls use a narrower 130-wide band (65 each side)
                            ' drawn with a thin pen, so they show hollow beside the solid ordinary
                            ' walls.
                            If Val(KabeData1(i, 1)) = Val(KabeData1(i, 3)) Then
                                ' For x1 = 910 this gives X = 835 + 10 = 845 and width 130, so the
                                ' band spans 845 to 975 around the wall line.
                                Rec.X = Int(Val(KabeData1(i, 1))) - 65
                                Rec.Y = Int(Val(KabeData1(i, 2)))
                                Rec.Width = 130
                                Rec.Height = Int(Math.Abs(Val(KabeData1(i, 2)) - Val(KabeData1(i, 4))))
                                g.DrawRectangle(KabeZikuBrush, Rec)
                            ElseIf Val(KabeData1(i, 2)) = Val(KabeData1(i, 4)) Then
                                Rec.X = Int(Val(KabeData1(i, 1)))
                                Rec.Y = Int(Val(KabeData1(i, 2))) - 65
                                Rec.Width = Int(Math.Abs(Val(KabeData1(i, 1)) - Val(KabeData1(i, 3))))
                                Rec.Height = 130
                                g.DrawRectangle(KabeZikuBrush, Rec)
                            Else
                                Xu = Val(KabeData1(i, 1)) - Val(KabeData1(i, 3))
                                Yu = Val(KabeData1(i, 2)) - Val(KabeData1(i, 4))
                                ' Worked example: x1 - x2 = 2496 and y1 - y2 = 3328 give a length
                                ' of 4160, so cosθ = 65 / 4160 = 1/64. That makes Tix(5) = 39 and
                                ' Tix(6) = 52, and the offset (52, -39) is 65 long.
                                cosθ = 65 / Math.Sqrt(Xu ^ 2 + Yu ^ 2)
                                For KaisuTypeCount = 1 To 4
                                    Tix(KaisuTypeCount) = Int(Val(KabeData1(i, KaisuTypeCount)))
                                Next KaisuTypeCount
                                Tix(5) = Int(Xu * cosθ)
                                Tix(6) = Int(Yu * cosθ)

                                ' Only the two long sides are drawn here. The end squares drawn
                                ' below reach 80 either side of each end point, more than the
                                ' band's 65 plus half the 20 pen, so they cover the place where
                                ' end caps would be.
                                g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(3) + Tix(6), Tix(4) - Tix(5))
                                g.DrawLine(KabeZikuBrush, Tix(1) - Tix(6), Tix(2) + Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                            End If
                            ' The vertical and horizontal branches above never load Tix. This
                            ' reload keeps the end squares on this wall's own end points and not
                            ' on those left by an earlier row.
                            For KaisuTypeCount = 1 To 4
                                Tix(KaisuTypeCount) = Int(Val(KabeData1(i, KaisuTypeCount)))
                            Next KaisuTypeCount
                            ' The squares are filled after the outlines, so they sit on top of the
                            ' band ends rather than under them.
                            g.FillRectangle(KabeDanmenBrush, Tix(1) - 80, Tix(2) - 80, 160, 160)
                            g.FillRectangle(KabeDanmenBrush, Tix(3) - 80, Tix(4) - 80, 160, 160)
                        End If
                    ElseIf Val(KabeData1(i, 0)) = 6 Then '筋交い位置
                        ' Tix(3) to Tix(6) still hold values from an earlier row, but nothing in
                        ' this branch reads them.
                        For KaisuTypeCount = 1 To 2
                            Tix(KaisuTypeCount) = Int(Val(KabeData1(i, KaisuTypeCount)))
                        Next KaisuTypeCount
                        ' A brace position is a single point, drawn as one solid square at (x1,
                        ' y1). Columns 3 and 4 are not read.
                        g.FillRectangle(KabeDanmenBrush, Tix(1) - 80, Tix(2) - 80, 160, 160)
                    ElseIf Val(KabeData1(i, 0)) = 8 Then '開口
                        ' Openings are not drawn on the first storey when the non-wood option is
                        ' checked. Jumping to the label ends this row, because nothing else in the
                        ' loop body follows it.
                        If Check非木造割増.Checked = True And Kaisu = 1 Then
                            GoTo Jump120424 '############120424
                        End If
                        ' A 1-wide pen makes a hairline circle, which keeps openings distinct from
                        ' the filled squares used for brace points.
                        KabeZikuBrush.Width = 1
                        For KaisuTypeCount = 1 To 2
                            Tix(KaisuTypeCount) = Int(Val(KabeData1(i, KaisuTypeCount)))
                        Next KaisuTypeCount
                        ' A circle of diameter 500 centred on (x1, y1).
                        g.DrawEllipse(KabeZikuBrush, Tix(1) - 250, Tix(2) - 250, 500, 500)
                    ElseIf Val(KabeData1(i, 0)) = 9 Then '壁区画
                        ' Also a hairline, so a section square differs from a brace point by being
                        ' hollow and larger: 280 either side against 80.
                        KabeZikuBrush.Width = 1
                        For KaisuTypeCount = 1 To 2
                            Tix(KaisuTypeCount) = Int(Val(KabeData1(i, KaisuTypeCount)))
                        Next KaisuTypeCount
                        ' A square outline 560 wide centred on (x1, y1).
                        g.DrawRectangle(KabeZikuBrush, Tix(1) - 280, Tix(2) - 280, 560, 560)
                    End If

' The label lies inside the Else of the method test, after the chain of type checks. A jump to it
' lands at the end of the row, and Next moves on to the following row.
Jump120424: '############120424
                End If

            Next
        ElseIf Kaisu = 2 Then
            ' Second storey: the same two passes and symbols as the first storey, read from
            ' KabeData2.
            For i = 1 To KabeData2Count
                ' KabeData2 is read with the same layout as KabeData1: column 0 holds the type,
                ' columns 1 to 4 the end points, and column 27 the high-strength code.
                If Val(KabeData2(i, 0)) = 74 Or Val(KabeData2(i, 0)) = 75 Then '立面図一般壁（窓下・窓の上）
                    ' Only 74 and 75 rows reach here, so every band in this pass uses the 20-wide
                    ' pen.
                    KabeZikuBrush.Width = 20
                    If Val(KabeData2(i, 1)) = Val(KabeData2(i, 3)) Then
                        Rec.X = Int(Val(KabeData2(i, 1))) - 75
                        Rec.Y = Int(Val(KabeData2(i, 2)))
                        Rec.Width = 150
                        Rec.Height = Int(Math.Abs(Val(KabeData2(i, 2)) - Val(KabeData2(i, 4))))
                        g.DrawRectangle(KabeZikuBrush, Rec)
                    ElseIf Val(KabeData2(i, 2)) = Val(KabeData2(i, 4)) Then
                        Rec.X = Int(Val(KabeData2(i, 1)))
                        Rec.Y = Int(Val(KabeData2(i, 2))) - 75
                        Rec.Width = Int(Math.Abs(Val(KabeData2(i, 1)) - Val(KabeData2(i, 3))))
                        Rec.Height = 150
                        g.DrawRectangle(KabeZikuBrush, Rec)
                    Else
                        Xu = Val(KabeData2(i, 1)) - Val(KabeData2(i, 3))
                        Yu = Val(KabeData2(i, 2)) - Val(KabeData2(i, 4))
                        ' The half-width is 75 again, so a 2880 by 3840 wall gives the offset (60,
                        ' -45), as on the first storey.
                        cosθ = 75 / Math.Sqrt(Xu ^ 2 + Yu ^ 2)
                        For KaisuTypeCount = 1 To 4
                            Tix(KaisuTypeCount) = Int(Val(KabeData2(i, KaisuTypeCount)))
                        Next KaisuTypeCount
                        Tix(5) = Int(Xu * cosθ)
                        Tix(6) = Int(Yu * cosθ)

                        g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(3) + Tix(6), Tix(4) - Tix(5))
                        g.DrawLine(KabeZikuBrush, Tix(1) - Tix(6), Tix(2) + Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                        g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(1) - Tix(6), Tix(2) + Tix(5))
                        g.DrawLine(KabeZikuBrush, Tix(3) + Tix(6), Tix(4) - Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                    End If
                End If
            Next
            ' This second pass over the storey 2 rows starts only after every 74 and 75 band for
            ' the storey has been drawn.
            For i = 1 To KabeData2Count
                If TaiShindanKOHO = 3 Then  '###120424
                    If Val(KabeData2(i, 0)) = 4 Then '耐力壁
                        ' The same 40-wide pen and 150-wide band as method 3 uses on the first
                        ' storey.
                        KabeZikuBrush.Width = 40
                        If Val(KabeData2(i, 1)) = Val(KabeData2(i, 3)) Then
                            Rec.X = Int(Val(KabeData2(i, 1))) - 75
                            Rec.Y = Int(Val(KabeData2(i, 2)))
                            Rec.Width = 150
                            Rec.Height = Int(Math.Abs(Val(KabeData2(i, 2)) - Val(KabeData2(i, 4))))
                            g.DrawRectangle(KabeZikuBrush, Rec)
                        ElseIf Val(KabeData2(i, 2)) = Val(KabeData2(i, 4)) Then
                            Rec.X = Int(Val(KabeData2(i, 1)))
                            Rec.Y = Int(Val(KabeData2(i, 2))) - 75
                            Rec.Width = Int(Math.Abs(Val(KabeData2(i, 1)) - Val(KabeData2(i, 3))))
                            Rec.Height = 150
                            g.DrawRectangle(KabeZikuBrush, Rec)
                        Else
                            Xu = Val(KabeData2(i, 1)) - Val(KabeData2(i, 3))
                            Yu = Val(KabeData2(i, 2)) - Val(KabeData2(i, 4))
                            cosθ = 75 / Math.Sqrt(Xu ^ 2 + Yu ^ 2)
                            For KaisuTypeCount = 1 To 4
                                Tix(KaisuTypeCount) = Int(Val(KabeData2(i, KaisuTypeCount)))
                            Next KaisuTypeCount
                            Tix(5) = Int(Xu * cosθ)
                            Tix(6) = Int(Yu * cosθ)

                            g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(3) + Tix(6), Tix(4) - Tix(5))
                            g.DrawLine(KabeZikuBrush, Tix(1) - Tix(6), Tix(2) + Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                            g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(1) - Tix(6), Tix(2) + Tix(5))
                            g.DrawLine(KabeZikuBrush, Tix(3) + Tix(6), Tix(4) - Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                        End If
                    End If
                Else
                    If Val(KabeData2(i, 0)) = 4 Then '耐力壁
                        ' A code of 58 or 59 in column 27 picks the hollow high-strength form
                        ' here, just as it does for the first storey.
                        If (Not Val(KabeData2(i, 27)) = 58 And Not Val(KabeData2(i, 27)) = 59) Then    '高耐力壁以外
                            ' This 80 width replaces whatever width the previous row left,
                            ' including 1 from an opening or section symbol.
                            KabeZikuBrush.Width = 80
                            For KaisuTypeCount = 1 To 4
                                Tix(KaisuTypeCount) = Int(Val(KabeData2(i, KaisuTypeCount)))
                            Next KaisuTypeCount
                            g.DrawLine(KabeZikuBrush, Tix(1), Tix(2), Tix(3), Tix(4))
                            g.FillRectangle(KabeDanmenBrush, Tix(1) - 80, Tix(2) - 80, 160, 160)
                            g.FillRectangle(KabeDanmenBrush, Tix(3) - 80, Tix(4) - 80, 160, 160)
                        Else '高耐力壁
                            KabeZikuBrush.Width = 20
                            If Val(KabeData2(i, 1)) = Val(KabeData2(i, 3)) Then
                                Rec.X = Int(Val(KabeData2(i, 1))) - 65
                                Rec.Y = Int(Val(KabeData2(i, 2)))
                                Rec.Width = 130
                                Rec.Height = Int(Math.Abs(Val(KabeData2(i, 2)) - Val(KabeData2(i, 4))))
                                g.DrawRectangle(KabeZikuBrush, Rec)
                            ElseIf Val(KabeData2(i, 2)) = Val(KabeData2(i, 4)) Then
                                Rec.X = Int(Val(KabeData2(i, 1)))
                                Rec.Y = Int(Val(KabeData2(i, 2))) - 65
                                Rec.Width = Int(Math.Abs(Val(KabeData2(i, 1)) - Val(KabeData2(i, 3))))
                                Rec.Height = 130
                                g.DrawRectangle(KabeZikuBrush, Rec)
                            Else
                                Xu = Val(KabeData2(i, 1)) - Val(KabeData2(i, 3))
                                Yu = Val(KabeData2(i, 2)) - Val(KabeData2(i, 4))
                                ' 65 / length again. A 2496 by 3328 wall gives Tix(5) = 39 and
                                ' Tix(6) = 52.
                                cosθ = 65 / Math.Sqrt(Xu ^ 2 + Yu ^ 2)
                                For KaisuTypeCount = 1 To 4
                                    Tix(KaisuTypeCount) = Int(Val(KabeData2(i, KaisuTypeCount)))
                                Next KaisuTypeCount
                                Tix(5) = Int(Xu * cosθ)
                                Tix(6) = Int(Yu * cosθ)

                                g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(3) + Tix(6), Tix(4) - Tix(5))
                                g.DrawLine(KabeZikuBrush, Tix(1) - Tix(6), Tix(2) + Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                            End If
                            ' Both straight cases above leave Tix untouched, so without this copy
                            ' the squares would land on the previous row's end points.
                            For KaisuTypeCount = 1 To 4
                                Tix(KaisuTypeCount) = Int(Val(KabeData2(i, KaisuTypeCount)))
                            Next KaisuTypeCount
                            g.FillRectangle(KabeDanmenBrush, Tix(1) - 80, Tix(2) - 80, 160, 160)
                            g.FillRectangle(KabeDanmenBrush, Tix(3) - 80, Tix(4) - 80, 160, 160)
                        End If
                    ElseIf Val(KabeData2(i, 0)) = 6 Then '筋交い位置
                        For KaisuTypeCount = 1 To 2
                            Tix(KaisuTypeCount) = Int(Val(KabeData2(i, KaisuTypeCount)))
                        Next KaisuTypeCount
                        ' The fill brush has no width, so the pen width left by the previous row
                        ' does not affect this square.
                        g.FillRectangle(KabeDanmenBrush, Tix(1) - 80, Tix(2) - 80, 160, 160)
                    ElseIf Val(KabeData2(i, 0)) = 8 Then '開口
                        If Check非木造割増.Checked = True And Kaisu = 1 Then
                            GoTo Jump120424_2 '############120424
                        End If

                        KabeZikuBrush.Width = 1
                        For KaisuTypeCount = 1 To 2
                            Tix(KaisuTypeCount) = Int(Val(KabeData2(i, KaisuTypeCount)))
                        Next KaisuTypeCount
                        ' An opening circle of diameter 500 around (x1, y1). The 1 width set just
                        ' above keeps it a hairline whatever width the previous row used.
                        g.DrawEllipse(KabeZikuBrush, Tix(1) - 250, Tix(2) - 250, 500, 500)
                    ElseIf Val(KabeData2(i, 0)) = 9 Then  '壁区画
                        KabeZikuBrush.Width = 1
                        For KaisuTypeCount = 1 To 2
                            Tix(KaisuTypeCount) = Int(Val(KabeData2(i, KaisuTypeCount)))
                        Next KaisuTypeCount
                        ' A section square reaching 280 either side of (x1, y1), outlined with the
                        ' 1-wide pen.
                        g.DrawRectangle(KabeZikuBrush, Tix(1) - 280, Tix(2) - 280, 560, 560)
                    End If
' The jump target for this storey's opening branch. It sits at the end of the row, so only the
' rest of the current row is skipped.
Jump120424_2: '############120424
                End If
            Next
        ElseIf Kaisu = 3 Then
            ' Third storey: the same two passes and symbols as the first storey, read from
            ' KabeData3.
            For i = 1 To KabeData3Count
                ' KabeData3 uses the same column layout and type codes as the other two storeys.
                If Val(KabeData3(i, 0)) = 74 Or Val(KabeData3(i, 0)) = 75 Then '立面図一般壁（窓下・窓の上）
                    KabeZikuBrush.Width = 20
                    If Val(KabeData3(i, 1)) = Val(KabeData3(i, 3)) Then
                        Rec.X = Int(Val(KabeData3(i, 1))) - 75
                        Rec.Y = Int(Val(KabeData3(i, 2)))
                        Rec.Width = 150
                        Rec.Height = Int(Math.Abs(Val(KabeData3(i, 2)) - Val(KabeData3(i, 4))))
                        g.DrawRectangle(KabeZikuBrush, Rec)
                    ElseIf Val(KabeData3(i, 2)) = Val(KabeData3(i, 4)) Then
                        Rec.X = Int(Val(KabeData3(i, 1)))
                        Rec.Y = Int(Val(KabeData3(i, 2))) - 75
                        Rec.Width = Int(Math.Abs(Val(KabeData3(i, 1)) - Val(KabeData3(i, 3))))
                        Rec.Height = 150
                        g.DrawRectangle(KabeZikuBrush, Rec)
                    Else
                        Xu = Val(KabeData3(i, 1)) - Val(KabeData3(i, 3))
                        Yu = Val(KabeData3(i, 2)) - Val(KabeData3(i, 4))
                        ' A 2880 by 3840 wall again gives the offset (60, -45) from the 75
                        ' half-width.
                        cosθ = 75 / Math.Sqrt(Xu ^ 2 + Yu ^ 2)
                        For KaisuTypeCount = 1 To 4
                            Tix(KaisuTypeCount) = Int(Val(KabeData3(i, KaisuTypeCount)))
                        Next KaisuTypeCount
                        Tix(5) = Int(Xu * cosθ)
                        Tix(6) = Int(Yu * cosθ)

                        g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(3) + Tix(6), Tix(4) - Tix(5))
                        g.DrawLine(KabeZikuBrush, Tix(1) - Tix(6), Tix(2) + Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                        g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(1) - Tix(6), Tix(2) + Tix(5))
                        g.DrawLine(KabeZikuBrush, Tix(3) + Tix(6), Tix(4) - Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                    End If
                End If
            Next
            ' This second pass repeats the storey 1 drawing rules for the third-storey rows.
            For i = 1 To KabeData3Count
                If TaiShindanKOHO = 3 Then  '###120424
                    If Val(KabeData3(i, 0)) = 4 Then '耐力壁
                        ' Under method 3 the storey 3 load-bearing walls use the same 40-wide pen
                        ' as the other storeys.
                        KabeZikuBrush.Width = 40
                        If Val(KabeData3(i, 1)) = Val(KabeData3(i, 3)) Then
                            Rec.X = Int(Val(KabeData3(i, 1))) - 75
                            Rec.Y = Int(Val(KabeData3(i, 2)))
                            Rec.Width = 150
                            Rec.Height = Int(Math.Abs(Val(KabeData3(i, 2)) - Val(KabeData3(i, 4))))
                            g.DrawRectangle(KabeZikuBrush, Rec)
                        ElseIf Val(KabeData3(i, 2)) = Val(KabeData3(i, 4)) Then
                            Rec.X = Int(Val(KabeData3(i, 1)))
                            Rec.Y = Int(Val(KabeData3(i, 2))) - 75
                            Rec.Width = Int(Math.Abs(Val(KabeData3(i, 1)) - Val(KabeData3(i, 3))))
                            Rec.Height = 150
                            g.DrawRectangle(KabeZikuBrush, Rec)
                        Else
                            Xu = Val(KabeData3(i, 1)) - Val(KabeData3(i, 3))
                            Yu = Val(KabeData3(i, 2)) - Val(KabeData3(i, 4))
                            ' The same 75 / length scaling as the first pass, giving a 150-wide
                            ' band around slanted walls.
                            cosθ = 75 / Math.Sqrt(Xu ^ 2 + Yu ^ 2)
                            For KaisuTypeCount = 1 To 4
                                Tix(KaisuTypeCount) = Int(Val(KabeData3(i, KaisuTypeCount)))
                            Next KaisuTypeCount
                            Tix(5) = Int(Xu * cosθ)
                            Tix(6) = Int(Yu * cosθ)

                            g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(3) + Tix(6), Tix(4) - Tix(5))
                            g.DrawLine(KabeZikuBrush, Tix(1) - Tix(6), Tix(2) + Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                            g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(1) - Tix(6), Tix(2) + Tix(5))
                            g.DrawLine(KabeZikuBrush, Tix(3) + Tix(6), Tix(4) - Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                        End If
                    End If
                Else
                    If Val(KabeData3(i, 0)) = 4 Then '耐力壁
                        ' Column 27 of KabeData3 again picks solid or hollow wall drawing.
                        If (Not Val(KabeData3(i, 27)) = 58 And Not Val(KabeData3(i, 27)) = 59) Then   '高耐力壁以外
                            KabeZikuBrush.Width = 80
                            For KaisuTypeCount = 1 To 4
                                Tix(KaisuTypeCount) = Int(Val(KabeData3(i, KaisuTypeCount)))
                            Next KaisuTypeCount
                            g.DrawLine(KabeZikuBrush, Tix(1), Tix(2), Tix(3), Tix(4))
                            g.FillRectangle(KabeDanmenBrush, Tix(1) - 80, Tix(2) - 80, 160, 160)
                            g.FillRectangle(KabeDanmenBrush, Tix(3) - 80, Tix(4) - 80, 160, 160)
                        Else '高耐力壁
                            KabeZikuBrush.Width = 20
                            If Val(KabeData3(i, 1)) = Val(KabeData3(i, 3)) Then
                                Rec.X = Int(Val(KabeData3(i, 1))) - 65
                                Rec.Y = Int(Val(KabeData3(i, 2)))
                                Rec.Width = 130
                                Rec.Height = Int(Math.Abs(Val(KabeData3(i, 2)) - Val(KabeData3(i, 4))))
                                g.DrawRectangle(KabeZikuBrush, Rec)
                            ElseIf Val(KabeData3(i, 2)) = Val(KabeData3(i, 4)) Then
                                Rec.X = Int(Val(KabeData3(i, 1)))
                                Rec.Y = Int(Val(KabeData3(i, 2))) - 65
                                Rec.Width = Int(Math.Abs(Val(KabeData3(i, 1)) - Val(KabeData3(i, 3))))
                                Rec.Height = 130
                                g.DrawRectangle(KabeZikuBrush, Rec)
                            Else
                                Xu = Val(KabeData3(i, 1)) - Val(KabeData3(i, 3))
                                Yu = Val(KabeData3(i, 2)) - Val(KabeData3(i, 4))
                                ' A 65 half-width makes this band 20 narrower than the 150-wide
                                ' bands drawn for ordinary and general walls.
                                cosθ = 65 / Math.Sqrt(Xu ^ 2 + Yu ^ 2)
                                For KaisuTypeCount = 1 To 4
                                    Tix(KaisuTypeCount) = Int(Val(KabeData3(i, KaisuTypeCount)))
                                Next KaisuTypeCount
                                Tix(5) = Int(Xu * cosθ)
                                Tix(6) = Int(Yu * cosθ)

                                g.DrawLine(KabeZikuBrush, Tix(1) + Tix(6), Tix(2) - Tix(5), Tix(3) + Tix(6), Tix(4) - Tix(5))
                                g.DrawLine(KabeZikuBrush, Tix(1) - Tix(6), Tix(2) + Tix(5), Tix(3) - Tix(6), Tix(4) + Tix(5))
                            End If
                            ' The end points are reloaded here because the vertical and horizontal
                            ' cases do not fill Tix.
                            For KaisuTypeCount = 1 To 4
                                Tix(KaisuTypeCount) = Int(Val(KabeData3(i, KaisuTypeCount)))
                            Next KaisuTypeCount
                            g.FillRectangle(KabeDanmenBrush, Tix(1) - 80, Tix(2) - 80, 160, 160)
                            g.FillRectangle(KabeDanmenBrush, Tix(3) - 80, Tix(4) - 80, 160, 160)
                        End If
                    ElseIf Val(KabeData3(i, 0)) = 6 Then '筋交い位置
                        For KaisuTypeCount = 1 To 2
                            Tix(KaisuTypeCount) = Int(Val(KabeData3(i, KaisuTypeCount)))
                        Next KaisuTypeCount
                        ' A solid 160 square at (x1, y1), drawn with the brush and so unaffected
                        ' by the current pen width.
                        g.FillRectangle(KabeDanmenBrush, Tix(1) - 80, Tix(2) - 80, 160, 160)
                    ElseIf Val(KabeData3(i, 0)) = 8 Then '開口
                        If Check非木造割増.Checked = True And Kaisu = 1 Then
                            GoTo Jump120424_3 '###########120424
                        End If

                        KabeZikuBrush.Width = 1
                        For KaisuTypeCount = 1 To 2
                            Tix(KaisuTypeCount) = Int(Val(KabeData3(i, KaisuTypeCount)))
                        Next KaisuTypeCount
                        ' Openings on this storey are drawn as 500-wide hairline circles, the same
                        ' as on the lower storeys.
                        g.DrawEllipse(KabeZikuBrush, Tix(1) - 250, Tix(2) - 250, 500, 500)
                    ElseIf Val(KabeData3(i, 0)) = 9 Then '壁区画
                        KabeZikuBrush.Width = 1
                        For KaisuTypeCount = 1 To 2
                            Tix(KaisuTypeCount) = Int(Val(KabeData3(i, KaisuTypeCount)))
                        Next KaisuTypeCount
                        ' The section square uses the same 560 size as on the other storeys.
                        g.DrawRectangle(KabeZikuBrush, Tix(1) - 280, Tix(2) - 280, 560, 560)
                    End If
' The jump target for the storey 3 opening branch. It ends the current row.
Jump120424_3: '###########120424
                End If
            Next
        End If
        Finally
            ' The pen and brush are created by this method, so they are disposed here. g is not
            ' created here and is left open.
            KabeZikuBrush.Dispose()
            ' Disposing the brush in the same Finally releases both drawing objects on every exit
            ' path, including an early exit or an exception.
            KabeDanmenBrush.Dispose()
        End Try
    End Sub


End Class
