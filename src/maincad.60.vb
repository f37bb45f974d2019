' Tests whether a shape being entered overlaps shapes already stored in CadData, and reports a hit
' by setting the shared flag YukaJuhukuUMU to True. YukaJuhukuCHK1 looks for the point J_ZahyoX,
' J_ZahyoY lying inside an existing three-vertex shape, built from rows of type 5 or 51 grouped by
' column 9. YukaJuhukuCHK2 looks for an edge of the new shape crossing any stored segment. Both
' choose the shape under test from JuhukuYukaSeiri, WorkStyle and SutiNyurokuData(16)/(17), and
' consider only rows whose column 8 equals Kaisu. Both find line intersections by Cramer's rule
' truncated to one decimal, with JuhukuGosa as a tolerance. Neither method sets the flag back to
' False, so a True from an earlier call remains until something else clears it.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Reports overlap when J_ZahyoX, J_ZahyoY lies inside a stored triangle, or, in WorkStyle 3,
    ''' when a triangle vertex lies strictly inside the VWxx1..VWxx3, VWyy1..VWyy3 rectangle. A
    ''' horizontal line through J_ZahyoY is cut against each triangle edge. The point is inside when
    ''' it falls strictly between the two crossings, by more than JuhukuGosa on each side.
    ''' </summary>
    Private Sub YukaJuhukuCHK1()

        Dim Cj1 As Double
        Dim Ck1 As Double
        Dim Cj3 As Double
        Dim Ck3 As Double
        Dim Cj5 As Double
        Dim Ck5 As Double
        Dim Cj As Double
        Dim aa As Double
        Dim Cj2 As Double
        Dim Ck2 As Double
        Dim Cj4 As Double
        Dim Ck4 As Double

        Dim Scheck15 As Integer
        Dim Sck1 As Integer
        Dim Scheck11 As Integer
        Dim Sck2 As Integer
        Dim Sck4 As Integer

        Dim Sck5 As Integer
        Dim Sck3 As Integer


        Dim CheckJx(1) As Double
        Dim CheckJy(1) As Double

        Dim Scheck5 As Double = 0
        Dim Scheck9 As Double = 0
        Dim Scheck6 As Double = 0
        Dim Scheck10 As Double = 0
        Dim Scheck2 As Double = 0
        Dim Scheck4 As Double = 0
        Dim Scheck3 As Double = 0
        Dim Scheck14 As Double = 0

        Dim Scheck7 As Integer
        Dim Scheck8 As Integer

        Sck2 = 0
        Sck3 = 0

        ' Determinant threshold below which the test line and an edge are treated as parallel.
        aa = 0.000001


        ' With no lines or no triangles stored there is nothing to overlap, and the flag is left
        ' unchanged.
        If Not (LineCount = 0) And Not (Kaku3Count = 0) Then


            'description for zoomx starts here

            w = Int(main_bord.Width / scaleFactor)
            ' Ends of the horizontal test line through J_ZahyoY, running x from -100000 to 100000,
            ' so shapes beyond that range are never crossed.
            Scheck7 = -100000
            Scheck8 = 100000


            'end of description for zoomx

            'description for line starts here

            If (JuhukuYukaSeiri = 0 And WorkStyle = 3) _
                Or (JuhukuYukaSeiri = 41) _
                Or (JuhukuYukaSeiri = 42) Or (JuhukuYukaSeiri = 30) Then

                ' Sck3 is the highest triangle group index to test, and here every index up to
                ' Kaku3Count is checked. If no branch matches, Sck3 stays 0 and no triangle is
                ' tested.
                Sck3 = Kaku3Count

            ElseIf JuhukuYukaSeiri = 0 And WorkStyle = 7 Then

                ' Leaves out index Kaku3Count, which YukaJuhukuCHK2 also skips as the shape under
                ' test in this mode.
                Sck3 = Kaku3Count - 1

            ElseIf JuhukuYukaSeiri = 0 And WorkStyle = 35 And _
                SutiNyurokuData(16) = 0 Then

                Sck3 = Kaku3Count

            ElseIf JuhukuYukaSeiri = 0 And WorkStyle = 35 And _
                SutiNyurokuData(16) > 0 Then

                ' Same exclusion of index Kaku3Count as for WorkStyle 7.
                Sck3 = Kaku3Count - 1

            End If

            'end of description for line


            For Sck1 = 1 To Sck3

                ' Counts the vertices of triangle Sck1 seen so far in the row scan.
                Scheck11 = 0

                For Scheck15 = 1 To LineCount

                    ' Rows of type 5 or 51 whose column 9 equals the triangle index supply its
                    ' vertices in row order, with column 1 as x and column 2 as y.
                    If CadData(Scheck15, 9) = Sck1 And CadData(Scheck15, 8) = Kaisu _
                    And (CadData(Scheck15, 0) = 5 _
                    Or CadData(Scheck15, 0) = 51) Then

                        ' In mode 30 triangle JuhukuKobetuNo is skipped by leaving the row scan
                        ' early; Scheck11 is still 0, so nothing from it is used.
                        If JuhukuYukaSeiri = 30 And JuhukuKobetuNo = Sck1 Then
                            Exit For
                        End If


                        Scheck11 += 1

                        ' Vertex 0 is also copied to slot 3, so edge Sck4 runs from slot Sck4 to
                        ' slot Sck4+1 and edge 2 closes back to the first vertex.
                        If Scheck11 = 1 Then
                            aaaX(0) = CadData(Scheck15, 1)
                            aaaY(0) = CadData(Scheck15, 2)
                            aaaX(3) = CadData(Scheck15, 1)
                            aaaY(3) = CadData(Scheck15, 2)
                        ElseIf Scheck11 = 2 Then
                            aaaX(1) = CadData(Scheck15, 1)
                            aaaY(1) = CadData(Scheck15, 2)
                        Else
                            ' The edge test runs from the third row on. A fourth or later row of
                            ' the same triangle reruns it with the same three vertices, since only
                            ' the third row is stored.
                            If Scheck11 = 3 Then
                                aaaX(2) = CadData(Scheck15, 1)
                                aaaY(2) = CadData(Scheck15, 2)
                            End If

                            Dim L_Top As Object
                            L_Top = aaaY(0)
                            If L_Top < aaaY(1) Then
                                L_Top = aaaY(1)
                            End If

                            If L_Top < aaaY(2) Then
                                L_Top = aaaY(2)
                            End If

                            Dim L_Bot As Object
                            L_Bot = aaaY(0)
                            If L_Bot > aaaY(1) Then
                                L_Bot = aaaY(1)
                            End If

                            If L_Bot > aaaY(2) Then
                                L_Bot = aaaY(2)
                            End If

                            Scheck5 = Scheck7
                            Scheck9 = J_ZahyoY
                            Scheck6 = Scheck8
                            Scheck10 = J_ZahyoY

                            Cj2 = Scheck6 - Scheck5
                            Cj4 = Scheck10 - Scheck9


                            ' Line coefficients in the form A·x + B·y + C = 0, built from two
                            ' points: A = -(y2-y1), B = x2-x1, C = x1·y2 - x2·y1. For the test
                            ' line A is 0, B is 200000 and C is -200000·J_ZahyoY, which reduces to
                            ' y = J_ZahyoY.
                            Cj1 = -Cj4
                            Cj3 = Cj2
                            Cj5 = Scheck5 * Scheck10 - Scheck6 * Scheck9


                            ' Counts the crossings found on this triangle; two are needed to
                            ' bracket the point.
                            Sck5 = 0

                            For Sck4 = 0 To 2


                                Scheck2 = aaaX(Sck4)
                                Scheck4 = aaaY(Sck4)
                                Scheck3 = aaaX(Sck4 + 1)
                                Scheck14 = aaaY(Sck4 + 1)

                                ' In WorkStyle 3 a triangle vertex strictly inside the rectangle
                                ' is an overlap by itself, and the method returns at once.
                                If WorkStyle = 3 Then
                                    If (Scheck2 > VWxx1) And (Scheck2 < VWxx3) _
                                      And (Scheck4 > VWyy1) And (Scheck4 < VWyy3) Then

                                        YukaJuhukuUMU = True

                                        Exit Sub

                                    End If
                                End If

                                Ck2 = Scheck3 - Scheck2
                                Ck4 = Scheck14 - Scheck4

                                ' Same A, B, C form for the current edge.
                                Ck1 = -Ck4
                                Ck3 = Ck2
                                Ck5 = Scheck2 * Scheck14 - Scheck3 * Scheck4


                                ' Determinant of the two lines. Because A of the test line is 0,
                                ' it equals 200000 times the edge's height, so a horizontal edge
                                ' gives nearly 0 and is skipped.
                                Cj = Cj1 * Ck3 - Ck1 * Cj3
                                If Math.Abs(Cj) < aa Then
                                    GoTo Jadge2
                                End If

                                ' Cramer's rule for the crossing, truncated toward zero to 0.1.
                                ' Example: with J_ZahyoY 5 and the edge (10,0) to (0,10), A=-10,
                                ' B=-10, C=100 and Cj=2000000, so
                                ' x=(200000·100-(-10)(-1000000))/2000000=5 and y=5.
                                aaaX(4) = Fix((Cj3 * Ck5 - Ck3 * Cj5) / Cj * 10) / 10
                                aaaY(4) = Fix((Ck1 * Cj5 - Cj1 * Ck5) / Cj * 10) / 10

                                ' For a vertical edge only the y range can be tested. Each edge
                                ' includes its start and excludes its end, so a vertex is met once.
                                If (aaaX(Sck4) = aaaX(Sck4 + 1)) Then
                                    If aaaY(Sck4) <= aaaY(Sck4 + 1) And _
                                        aaaY(Sck4) <= aaaY(4) And _
                                            aaaY(4) < aaaY(Sck4 + 1) Then
                                        GoTo Jadge1
                                    End If
                                    If aaaY(Sck4) > aaaY(Sck4 + 1) And _
                                        aaaY(Sck4) >= aaaY(4) And _
                                        aaaY(4) > aaaY(Sck4 + 1) Then
                                        GoTo Jadge1
                                    End If
                                Else
                                    ' For sloped edges x must lie within the edge's x range with
                                    ' both ends included, while y keeps the same half-open rule as
                                    ' vertical edges.
                                    If aaaX(Sck4) <= aaaX(Sck4 + 1) And _
                                        aaaX(Sck4) <= aaaX(4) And _
                                        aaaX(4) <= aaaX(Sck4 + 1) Then
                                        If aaaY(Sck4) <= aaaY(Sck4 + 1) And _
                                            aaaY(Sck4) <= aaaY(4) And _
                                            aaaY(4) < aaaY(Sck4 + 1) Then
                                            GoTo Jadge1
                                        End If
                                        If aaaY(Sck4) > aaaY(Sck4 + 1) And _
                                            aaaY(Sck4) >= aaaY(4) And _
                                            aaaY(4) > aaaY(Sck4 + 1) Then
                                            GoTo Jadge1
                                        End If

                                    ElseIf aaaX(Sck4) > aaaX(Sck4 + 1) And _
                                        aaaX(Sck4) >= aaaX(4) And _
                                        aaaX(4) >= aaaX(Sck4 + 1) Then
                                        If aaaY(Sck4) <= aaaY(Sck4 + 1) And _
                                            aaaY(Sck4) <= aaaY(4) And _
                                            aaaY(4) < aaaY(Sck4 + 1) Then
                                            GoTo Jadge1
                                        End If
                                        If aaaY(Sck4) > aaaY(Sck4 + 1) And _
                                        aaaY(Sck4) >= aaaY(4) And _
                                        aaaY(4) > aaaY(Sck4 + 1) Then
                                            GoTo Jadge1
                                        End If

                                    End If
                                End If

                                ' No crossing on this edge.
                                GoTo Jadge2



Jadge1:
                                ' Stores the crossing; Sck5 is handled as soon as it reaches 2, so
                                ' the two slots are enough.
                                CheckJx(Sck5) = aaaX(4)
                                CheckJy(Sck5) = aaaY(4)

                                Sck5 += 1

                                ' With two crossings the point is inside when J_ZahyoX lies
                                ' strictly between them by more than JuhukuGosa, whichever order
                                ' they were found in. Example: the triangle (0,0),(10,0),(0,10)
                                ' with J_ZahyoY 5 gives crossings at x 5 and 0, so J_ZahyoX 3 with
                                ' JuhukuGosa 0.5 is inside.
                                If Sck5 = 2 Then
                                    If CheckJx(0) < CheckJx(1) Then
                                        If J_ZahyoX > CheckJx(0) + JuhukuGosa And _
                                                J_ZahyoX < CheckJx(1) - JuhukuGosa Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        End If
                                    Else
                                        If J_ZahyoX < CheckJx(0) - JuhukuGosa And _
                                                J_ZahyoX > CheckJx(1) + JuhukuGosa Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        End If
                                    End If
                                    ' Leaves the edge loop after two crossings, whether or not the
                                    ' point was inside.
                                    Exit For

                                End If

Jadge2:


                            Next
                        End If
                    End If

                Next
            Next


        End If

    End Sub

    ''' <summary>
    ''' Reports overlap when any edge of the shape under test crosses a stored segment at a point
    ''' away from the ends of both. Each of up to four passes picks one edge. It then intersects
    ''' that edge with the column 1–4 segment of every row of type 2, 21, 5 or 51 whose column 8
    ''' equals Kaisu.
    ''' </summary>
    Private Sub YukaJuhukuCHK2()

        Dim Cj As Double
        Dim Cj1 As Double
        Dim Cj2 As Double
        Dim Cj3 As Double
        Dim Cj4 As Double
        Dim Cj5 As Double
        Dim Ck1 As Double
        Dim Ck3 As Double
        Dim Ck5 As Double

        Dim Scheck2 As Double
        Dim Scheck3 As Double
        Dim Scheck5 As Double
        Dim Scheck6 As Double
        Dim Scheck7 As Double
        Dim Scheck8 As Double
        Dim Scheck12 As Double
        Dim Sck3 As Integer

        Dim Scheck13 As Double
        Dim Scheck14 As Double
        Dim Scheck15 As Integer
        Dim Scheck16 As Double

        Dim KotenX As Double
        Dim KotenY As Double

        Dim aa As Double

        Scheck2 = 0
        Scheck5 = 0
        Scheck3 = 0
        Scheck7 = 0
        Scheck12 = 0
        Scheck14 = 0
        Scheck13 = 0
        Scheck16 = 0

        aa = 0.000001

        For Sck3 = 1 To 4


            ' Axis-aligned rectangle with corners (VWxx1,VWyy1) and (VWxx3,VWyy3); passes 1 to 4
            ' take its sides at VWxx1, VWxx3, VWyy1 and VWyy3. If none of the three branches
            ' matches, the edge keeps the previous pass's values, initially all zero.
            If (JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or _
                    (WorkStyle = 35 And SutiNyurokuData(16) = 0 And _
                    SutiNyurokuData(17) = 0))) Or _
                    JuhukuYukaSeiri = 41 Then

                If Sck3 = 1 Then

                    Scheck2 = VWxx1
                    Scheck5 = VWyy1
                    Scheck3 = VWxx1
                    Scheck7 = VWyy3

                ElseIf Sck3 = 2 Then

                    Scheck2 = VWxx3
                    Scheck5 = VWyy1
                    Scheck3 = VWxx3
                    Scheck7 = VWyy3

                ElseIf Sck3 = 3 Then

                    Scheck2 = VWxx1
                    Scheck5 = VWyy1
                    Scheck3 = VWxx3
                    Scheck7 = VWyy1

                ElseIf Sck3 = 4 Then

                    Scheck2 = VWxx1
                    Scheck5 = VWyy3
                    Scheck3 = VWxx3
                    Scheck7 = VWyy3

                End If

            ElseIf (JuhukuYukaSeiri = 0 And WorkStyle = 35 And SutiNyurokuData(16) = 0 And _
                SutiNyurokuData(17) <> 0) Or JuhukuYukaSeiri = 42 Then

                ' Four-corner shape visited in the order 1, 2, 3, 4 and back to 1, so its sides
                ' need not be axis-aligned.
                If Sck3 = 1 Then

                    Scheck2 = VWxx1
                    Scheck5 = VWyy1
                    Scheck3 = VWxx2
                    Scheck7 = VWyy2

                ElseIf Sck3 = 2 Then

                    Scheck2 = VWxx2
                    Scheck5 = VWyy2
                    Scheck3 = VWxx3
                    Scheck7 = VWyy3

                ElseIf Sck3 = 3 Then

                    Scheck2 = VWxx3
                    Scheck5 = VWyy3
                    Scheck3 = VWxx4
                    Scheck7 = VWyy4

                ElseIf Sck3 = 4 Then

                    Scheck2 = VWxx4
                    Scheck5 = VWyy4
                    Scheck3 = VWxx1
                    Scheck7 = VWyy1


                End If
            ElseIf (JuhukuYukaSeiri = 0 And (WorkStyle = 7 Or _
                        (WorkStyle = 35 And SutiNyurokuData(16) > 0))) Or _
                        JuhukuYukaSeiri = 30 Then

                ' The SankakuX/Y triangle has three sides, so the fourth pass returns without
                ' reporting an overlap.
                If Sck3 = 1 Then

                    Scheck2 = SankakuX(0)
                    Scheck5 = SankakuY(0)
                    Scheck3 = SankakuX(1)
                    Scheck7 = SankakuY(1)

                ElseIf Sck3 = 2 Then

                    Scheck2 = SankakuX(1)
                    Scheck5 = SankakuY(1)
                    Scheck3 = SankakuX(2)
                    Scheck7 = SankakuY(2)

                ElseIf Sck3 = 3 Then

                    Scheck2 = SankakuX(0)
                    Scheck5 = SankakuY(0)
                    Scheck3 = SankakuX(2)
                    Scheck7 = SankakuY(2)

                ElseIf Sck3 = 4 Then
                    Exit Sub
                End If
            End If


            Scheck6 = Scheck3 - Scheck2
            Scheck8 = Scheck7 - Scheck5


            ' A, B, C line coefficients of the edge under test, in the same form as in
            ' YukaJuhukuCHK1.
            Cj1 = -Scheck8
            Cj3 = Scheck6
            Cj5 = Scheck2 * Scheck7 - Scheck3 * Scheck5

            For Scheck15 = 1 To LineCount

                If CadData(Scheck15, 8) = Kaisu And _
                ((CadData(Scheck15, 0) = 2 Or CadData(Scheck15, 0) = 21) _
                    Or CadData(Scheck15, 0) = 5 _
                    Or CadData(Scheck15, 0) = 51) Then

                    ' The empty branches skip rows of the shape being tested, so it is not
                    ' reported as overlapping itself. These are type 2/21 rows with column 9 equal
                    ' to Kaku4Count, type 5/51 rows with column 9 equal to Kaku3Count, or rows of
                    ' group JuhukuKobetuNo in modes 41, 42 and 30.
                    If ((JuhukuYukaSeiri = 0 And _
                        (WorkStyle = 3 Or (WorkStyle = 35 And SutiNyurokuData(16) = 0)) _
                        And (CadData(Scheck15, 0) = 2 Or CadData(Scheck15, 0) = 21)) And _
                        (CadData(Scheck15, 9) = Kaku4Count)) Then

                    ElseIf (JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42) And _
                        (CadData(Scheck15, 0) = 2 Or CadData(Scheck15, 0) = 21) And _
                        (CadData(Scheck15, 9) = JuhukuKobetuNo) Then


                    ElseIf (JuhukuYukaSeiri = 0 And _
                        (WorkStyle = 7 Or (WorkStyle = 35 And SutiNyurokuData(16) > 0)) _
                        And (CadData(Scheck15, 0) = 5 _
                    Or CadData(Scheck15, 0) = 51) And (CadData(Scheck15, 9) = Kaku3Count)) Then


                    ElseIf JuhukuYukaSeiri = 30 And _
                        (CadData(Scheck15, 0) = 5 Or CadData(Scheck15, 0) = 51) And _
                        (CadData(Scheck15, 9) = JuhukuKobetuNo) Then


                    Else

                        ' Every other row is taken as a segment from (column 1, column 2) to
                        ' (column 3, column 4).
                        Scheck12 = CadData(Scheck15, 1)
                        Scheck14 = CadData(Scheck15, 2)
                        Scheck13 = CadData(Scheck15, 3)
                        Scheck16 = CadData(Scheck15, 4)

                        KotenX = 0
                        KotenY = 0

                        Cj2 = Scheck13 - Scheck12
                        Cj4 = Scheck16 - Scheck14


                        Ck1 = -Cj4
                        Ck3 = Cj2
                        Ck5 = Scheck12 * Scheck16 - Scheck13 * Scheck14

                        ' Parallel or nearly parallel lines give a determinant below aa and cannot
                        ' cross at a single point.
                        Cj = Cj1 * Ck3 - Ck1 * Cj3
                        If Math.Abs(Cj) < aa Then
                            GoTo Skipjuhuku2
                        End If

                        ' Crossing point by Cramer's rule, truncated toward zero to one decimal.
                        KotenX = Fix((Cj3 * Ck5 - Ck3 * Cj5) / Cj * 10) / 10
                        KotenY = Fix((Ck1 * Cj5 - Cj1 * Ck5) / Cj * 10) / 10

                        ' The crossing must lie strictly inside each segment's x and y span, more
                        ' than JuhukuGosa from either end, so touching at a corner or end does not
                        ' count. An axis on which a segment's ends are equal is not tested, so
                        ' vertical and horizontal sides are checked only along their length.
                        ' Example: an edge spanning x 0..10 with JuhukuGosa 0.5 accepts x only
                        ' above 0.5 and below 9.5.
                        If Scheck2 < Scheck3 Then
                            If KotenX <= Scheck2 + JuhukuGosa Or _
                                Scheck3 - JuhukuGosa <= KotenX Then
                                GoTo Skipjuhuku2
                            End If
                        ElseIf Scheck2 > Scheck3 Then
                            If KotenX <= Scheck3 + JuhukuGosa Or _
                                Scheck2 - JuhukuGosa <= KotenX Then
                                GoTo Skipjuhuku2
                            End If
                        End If

                        If Scheck5 < Scheck7 Then
                            If KotenY <= Scheck5 + JuhukuGosa Or _
                                Scheck7 - JuhukuGosa <= KotenY Then
                                GoTo Skipjuhuku2
                            End If
                        ElseIf Scheck5 > Scheck7 Then
                            If KotenY <= Scheck7 + JuhukuGosa Or _
                                Scheck5 - JuhukuGosa <= KotenY Then
                                GoTo Skipjuhuku2
                            End If
                        End If
                        If Scheck12 < Scheck13 Then
                            If KotenX <= Scheck12 + JuhukuGosa Or _
                                Scheck13 - JuhukuGosa <= KotenX Then
                                GoTo Skipjuhuku2
                            End If
                        ElseIf Scheck12 > Scheck13 Then
                            If KotenX <= Scheck13 + JuhukuGosa Or _
                                Scheck12 - JuhukuGosa <= KotenX Then
                                GoTo Skipjuhuku2
                            End If
                        End If
                        If Scheck14 < Scheck16 Then
                            If KotenY <= Scheck14 + JuhukuGosa Or _
                                Scheck16 - JuhukuGosa <= KotenY Then
                                GoTo Skipjuhuku2
                            End If
                        ElseIf Scheck14 > Scheck16 Then
                            If KotenY <= Scheck16 + JuhukuGosa Or _
                                Scheck14 - JuhukuGosa <= KotenY Then
                                GoTo Skipjuhuku2
                            End If
                        End If

                        ' The first qualifying crossing is enough; the remaining rows and edges
                        ' are not examined.
                        YukaJuhukuUMU = True

                        Exit Sub

Skipjuhuku2:

                    End If


                End If

            Next
        Next

    End Sub


End Class
