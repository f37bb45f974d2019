' Finds which stored line segment lies under the working point (WX, WY) on the current floor
' (Kaisu) and records its row index in WorkLine, with 0 meaning nothing was found. Both routines
' use the same test: a segment is a candidate when its infinite line passes strictly within a
' radius of the point and the point also falls inside the segment's extent. SakujoLineSarch works
' on a copy of the wall table in ItijiData, filters by entry type and floor, widens the radius in
' steps, and can snap WX/WY onto the found line. LineSarchDXF applies one fixed radius, Gosa, to
' the DXF line tables and only sets WorkLine.
Imports hdc
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the first wall row that passes the test at the smallest 10-unit radius. Depending on
    ''' WorkStyle and PointStyle, it also moves WX/WY to the foot of the perpendicular on that row's
    ''' line.
    ''' </summary>
    Private Sub SakujoLineSarch()

        Dim gx1First As Double
        Dim gy1First As Double
        Dim gx2First As Double
        Dim gy2First As Double
        Dim kk As Double
        Dim j As Integer

        Dim polAAA As Double
        Dim plbBBB As Double
        Dim pcdCCC As Double
        Dim peeEEE As Double
        Dim pfqFFF As Double

        Dim powr As Double
        Dim ppp As Double

        Dim t As Double
        Dim ss As Integer
        Dim StartX1 As Double
        Dim StartY1 As Double
        Dim SearchRange As Double
        Dim KabeCount As Integer

        Dim rr
        Dim XX As Object()
        Dim YY As Object()
        Dim rx As Double
        Dim ss2 As Double
        Dim mk As Double
        Dim my As Integer

        ' Slots 0 and 1 hold the two points where the search circle cuts the line; their midpoint
        ' is the snapped position.
        XX = New Object(1) {}
        YY = New Object(1) {}


        ' Reset first so every early exit, including an empty table, leaves WorkLine at 0 (no
        ' hit).
        WorkLine = 0


        Dim gosafirst As Double

        ' Tolerance for kk: the line must cut the circle at two distinct points, not just touch
        ' it.
        gosafirst = 0.000001

        StartX1 = WX
        StartY1 = WY

        ' Copies the current floor's wall rows (1-based, 30 columns each) into ItijiData so the
        ' search loop reads one table whatever the floor. For any Kaisu other than 1 to 3,
        ' KabeCount stays 0 and the sub exits below.
        If Kaisu = 1 Then
            KabeCount = KabeData1Count
            If KabeData1Count > 0 Then
                For ss = 1 To KabeData1Count
                    For j = 0 To 29
                        ItijiData(ss, j) = KabeData1(ss, j)
                    Next j
                Next ss
            End If
        ElseIf Kaisu = 2 Then
            KabeCount = KabeData2Count
            If KabeData2Count > 0 Then
                For ss = 1 To KabeData2Count
                    For j = 0 To 29
                        ItijiData(ss, j) = KabeData2(ss, j)
                    Next j
                Next ss
            End If
        ElseIf Kaisu = 3 Then
            KabeCount = KabeData3Count
            If KabeData3Count > 0 Then
                For ss = 1 To KabeData3Count
                    For j = 0 To 29
                        ItijiData(ss, j) = KabeData3(ss, j)
                    Next j
                Next ss
            End If
        End If

        If KabeCount = 0 Then
            Exit Sub
        End If

        ' rr is the pass number; a second pass with a stricter type filter runs only when
        ' WorkSentakuSyile = 1 and the first pass finds nothing.
        rr = 1


Mk1:

        ' Radii 10, 20, 30 … up to Gosa are tried in turn, so a line in a nearer band wins over a
        ' lower-numbered line farther away. If Gosa is below 10, the loop runs zero times and
        ' nothing is found.
        For SearchRange = 10 To Gosa Step 10
            For ss = 1 To KabeCount
                ' With WorkSentakuSyile = 1, a row goes on only when WorkStyle = 6 and its type in
                ' column 0 is 4 or 74. Pass 1 first rejects the listed types, and pass 2 also
                ' rejects type 4. Without the flag, rows of every type are tested.
                If WorkSentakuSyile = 1 Then
                    If rr = 1 And (ItijiData(ss, 0) = 1 Or ItijiData(ss, 0) = 2 Or ItijiData(ss, 0) = 5 Or ItijiData(ss, 0) = 7 Or ItijiData(ss, 0) = 10 Or ItijiData(ss, 0) = 12 Or ItijiData(ss, 0) = 13 Or ItijiData(ss, 0) = 14) Then
                        GoTo 900
                    ElseIf rr = 2 And ItijiData(ss, 0) = 4 Then
                        GoTo 900
                    ElseIf WorkStyle = 6 And (ItijiData(ss, 0) = 4 Or ItijiData(ss, 0) = 74) Then
                    Else
                        GoTo 900
                    End If
                End If

                ' Column 8 holds the floor number; rows for other floors are skipped.
                If ItijiData(ss, 8) <> Kaisu Then
                    GoTo 900
                End If

                gx1First = ItijiData(ss, 1)
                gy1First = ItijiData(ss, 2)
                gx2First = ItijiData(ss, 3)
                gy2First = ItijiData(ss, 4)


                '直線の式ax+by+c=0を求める
                polAAA = gx2First - gx1First             'x係数
                peeEEE = gy2First - gy1First             'y係数
                ' Squared segment length. For a zero-length segment, both this and pcdCCC are 0,
                ' so kk is 0 and the segment can never match.
                plbBBB = (polAAA ^ 2) + (peeEEE ^ 2)

                ppp = StartX1 - gx1First
                pfqFFF = StartY1 - gy1First

                ' pcdCCC is the cross product of the segment vector with the vector to the point,
                ' so |pcdCCC|/sqrt(plbBBB) is the point's distance from the line. powr is their
                ' dot product, which locates the perpendicular foot along the segment.
                pcdCCC = polAAA * pfqFFF - peeEEE * ppp
                powr = polAAA * ppp + peeEEE * pfqFFF

                ' kk = R²·L² − cross², which is positive exactly when the distance is less than R.
                ' Example: segment (0,0)-(100,0), point (30,5), R = 10 gives cross = 500, L² =
                ' 10000, and kk = 1000000 − 250000 = 750000.
                kk = ((SearchRange) ^ 2) * plbBBB - (pcdCCC ^ 2)

                If kk > gosafirst Then
                    ' For horizontal (or vertical, below) segments, the point's x (or y) must lie
                    ' strictly between the endpoints, in either direction. A point level with an
                    ' endpoint is rejected.
                    If gy1First = gy2First Then
                        If gx1First <= gx2First And gx1First < StartX1 And gx2First > StartX1 Then
                        ElseIf gx1First >= gx2First And gx1First > StartX1 And gx2First < StartX1 Then
                        Else
                            GoTo 900
                        End If
                    ElseIf gx1First = gx2First Then
                        If gy1First <= gy2First And gy1First < StartY1 And gy2First > StartY1 Then
                        ElseIf gy1First >= gy2First And gy1First > StartY1 And gy2First < StartY1 Then
                        Else
                            GoTo 900
                        End If
                    Else

                        ' For sloped segments, the point only has to fall inside the segment's
                        ' bounding box widened by 100 in x and in y.
                        If gx1First <= gx2First And gx1First - 100 < StartX1 And gx2First + 100 > StartX1 Then
                        ElseIf gx1First >= gx2First And gx1First + 100 > StartX1 And gx2First - 100 < StartX1 Then
                        Else
                            GoTo 900
                        End If

                        If gy1First <= gy2First And gy1First - 100 < StartY1 And gy2First + 100 > StartY1 Then
                        ElseIf gy1First >= gy2First And gy1First + 100 > StartY1 And gy2First - 100 < StartY1 Then
                        Else
                            GoTo 900
                        End If

                    End If

                    ' The first row that passes is taken; later rows and larger radii are not
                    ' examined.
                    WorkLine = ss

                    ' Snapping happens only for these WorkStyle values combined with PointStyle =
                    ' 5. For other styles (except 18 below), only WorkLine is set and WX/WY stay
                    ' unchanged.
                    If (WorkStyle = 0 Or WorkStyle = 3 Or WorkStyle = 7 Or WorkStyle = 8 Or WorkStyle = 9 Or WorkStyle = 10 Or WorkStyle = 11 Or WorkStyle = 12 Or WorkStyle = 13 Or WorkStyle = 14 Or WorkStyle = 15 Or WorkStyle = 16 Or WorkStyle = 17 Or WorkStyle = 38 Or WorkStyle = 39 Or WorkStyle = 40 Or WorkStyle = 41 Or WorkStyle = 42 Or WorkStyle = 43 Or WorkStyle = 44 Or WorkStyle = 45 Or WorkStyle = 46 Or WorkStyle = 47 Or WorkStyle = 49 Or WorkStyle = 50 Or WorkStyle = 51 Or WorkStyle = 52 Or WorkStyle = 53 Or WorkStyle = 54 Or WorkStyle = 55 Or WorkStyle = 56 Or WorkStyle = 57 Or WorkStyle = 58 Or WorkStyle = 59 Or WorkStyle = 60 Or WorkStyle = 61 Or WorkStyle = 62 Or WorkStyle = 63 Or WorkStyle = 64 Or WorkStyle = 65 Or WorkStyle = 66 Or WorkStyle = 67 Or WorkStyle = 68 Or WorkStyle = 110 Or WorkStyle = 111) And PointStyle = 5 Then

                        kk = Sqrt(kk)

                        For my = 0 To 1
                            If my = 0 Then
                                mk = kk
                            Else
                                mk = -kk
                            End If
                            ' t = (dot ± sqrt(kk))/L² gives the two circle–line crossings along
                            ' the segment. Their average is dot/L², the perpendicular foot. In the
                            ' example, t = 0.3866 and 0.2134 give x = 38.66 and 21.34, whose mean
                            ' is 30, with y = 0.
                            t = (powr + mk) / plbBBB

                            rx = gx1First + polAAA * t
                            ss2 = gy1First + peeEEE * t

                            XX(my) = rx
                            YY(my) = ss2
                        Next my

                        ' Fix truncates toward zero at one decimal, so 30.07 becomes 30.0 and
                        ' −2.35 becomes −2.3.
                        WX = Fix(((XX(0) + XX(1)) / 2) * 10) / 10
                        WY = Fix(((YY(0) + YY(1)) / 2) * 10) / 10

                    End If

                    ' WorkStyle 18 snaps the same way whatever PointStyle is. It is not in the
                    ' list above, so kk is square-rooted only once.
                    If WorkStyle = 18 Then
                        kk = Sqrt(kk)
                        For my = 0 To 1
                            If my = 0 Then
                                mk = kk
                            Else
                                mk = -kk
                            End If
                            t = (powr + mk) / plbBBB

                            rx = gx1First + polAAA * t
                            ss2 = gy1First + peeEEE * t

                            XX(my) = rx
                            YY(my) = ss2
                        Next my

                        WX = Fix(((XX(0) + XX(1)) / 2) * 10) / 10
                        WY = Fix(((YY(0) + YY(1)) / 2) * 10) / 10

                    End If

                    ' Leaving here keeps WorkLine and any snapped WX/WY; nothing else in the
                    ' tables is changed.
                    Exit Sub


                End If
900:
            Next ss
        Next SearchRange


        ' Reached only when every radius failed; retries all radii from 10 with the pass-2 filter.
        If WorkSentakuSyile = 1 And rr = 1 Then
            rr = 2
            GoTo Mk1
        End If

    End Sub

    ''' <summary>
    ''' Finds the first DXF line on the current floor that passes the distance and extent test at
    ''' radius Gosa. It sets WorkLine to that row and leaves WX/WY unchanged.
    ''' </summary>
    Private Sub LineSarchDXF()

        Dim gx1First As Double
        Dim gy1First As Double
        Dim gx2First As Double
        Dim gy2First As Double
        Dim kk As Double
        Dim i As Integer
        Dim SearchRange As Double
        Dim polAAA As Double
        Dim plbBBB As Double
        Dim pcdCCC As Double
        Dim peeEEE As Double
        Dim pfqFFF As Double

        Dim powr As Double
        Dim ppp As Double
        Dim StartX1 As Double
        Dim StartY1 As Double

        Dim XX As Object()
        Dim YY As Object()

        WorkLine = 0

        XX = New Object(1) {}
        YY = New Object(1) {}


        Dim gosafirst As Double

        gosafirst = 0.000001

        ' The point is read once. Unlike the wall search, the DXF rows are read in place, without
        ' a copy and without type or floor-column filters.
        StartX1 = WX
        StartY1 = WY

        ' One fixed radius, so the lowest-numbered passing row wins, not the nearest one.
        SearchRange = Gosa

        ' Each floor has its own table with endpoints in columns 1 to 4. For a Kaisu outside 1 to
        ' 3, nothing is searched and WorkLine stays 0.
        If Kaisu = 1 Then
            If DxfData1count = 0 Then
                Exit Sub
            End If
            For i = 1 To DxfData1count
                gx1First = DxfData1(i, 1)
                gy1First = DxfData1(i, 2)
                gx2First = DxfData1(i, 3)
                gy2First = DxfData1(i, 4)

                '直線の式ax+by+c=0を求める
                polAAA = gx2First - gx1First             'x係数
                peeEEE = gy2First - gy1First             'y係数
                plbBBB = (polAAA ^ 2) + (peeEEE ^ 2)

                ppp = StartX1 - gx1First
                pfqFFF = StartY1 - gy1First

                pcdCCC = polAAA * pfqFFF - peeEEE * ppp
                powr = polAAA * ppp + peeEEE * pfqFFF

                ' Same sign test as in the wall search: positive only when the line passes
                ' strictly closer than Gosa to the point.
                kk = ((SearchRange) ^ 2) * plbBBB - (pcdCCC ^ 2)

                If kk > gosafirst Then
                    ' WorkLine is set only after the extent checks pass. A row that fails them
                    ' jumps to the next row, and WorkLine keeps its earlier value of 0.
                    If gy1First = gy2First Then
                        If gx1First <= gx2First And gx1First < StartX1 And gx2First > StartX1 Then
                            WorkLine = i
                        ElseIf gx1First >= gx2First And gx1First > StartX1 And gx2First < StartX1 Then
                            WorkLine = i
                        Else
                            GoTo 900
                        End If
                    ElseIf gx1First = gx2First Then
                        If gy1First <= gy2First And gy1First < StartY1 And gy2First > StartY1 Then
                            WorkLine = i

                        ElseIf gy1First >= gy2First And gy1First > StartY1 And gy2First < StartY1 Then
                            WorkLine = i

                        Else
                            GoTo 900
                        End If
                    Else

                        If gx1First <= gx2First And gx1First - 100 < StartX1 And gx2First + 100 > StartX1 Then
                        ElseIf gx1First >= gx2First And gx1First + 100 > StartX1 And gx2First - 100 < StartX1 Then
                        Else
                            GoTo 900
                        End If

                        If gy1First <= gy2First And gy1First - 100 < StartY1 And gy2First + 100 > StartY1 Then
                        ElseIf gy1First >= gy2First And gy1First + 100 > StartY1 And gy2First - 100 < StartY1 Then
                        Else
                            GoTo 900
                        End If
                        WorkLine = i
                    End If

                    ' A row that passed both the distance and extent tests ends the search.
                    Exit Sub
                End If
900:
            Next i

        ElseIf Kaisu = 2 Then

            ' Floor 2 repeats the floor 1 logic on DxfData2, using its own loop-continue label.
            If DxfData2count = 0 Then
                Exit Sub
            End If

            For i = 1 To DxfData2count

                gx1First = DxfData2(i, 1)
                gy1First = DxfData2(i, 2)
                gx2First = DxfData2(i, 3)
                gy2First = DxfData2(i, 4)

                '直線の式ax+by+c=0を求める
                polAAA = gx2First - gx1First             'x係数
                peeEEE = gy2First - gy1First             'y係数
                plbBBB = (polAAA ^ 2) + (peeEEE ^ 2)

                ppp = StartX1 - gx1First
                pfqFFF = StartY1 - gy1First

                pcdCCC = polAAA * pfqFFF - peeEEE * ppp
                powr = polAAA * ppp + peeEEE * pfqFFF

                ' Same radius test as floor 1, with the same worked values.
                kk = ((SearchRange) ^ 2) * plbBBB - (pcdCCC ^ 2)

                If kk > gosafirst Then
                    If gy1First = gy2First Then
                        If gx1First <= gx2First And gx1First < StartX1 And gx2First > StartX1 Then
                            WorkLine = i
                        ElseIf gx1First >= gx2First And gx1First > StartX1 And gx2First < StartX1 Then
                            WorkLine = i
                        Else
                            GoTo 901
                        End If
                    ElseIf gx1First = gx2First Then
                        If gy1First <= gy2First And gy1First < StartY1 And gy2First > StartY1 Then
                            WorkLine = i

                        ElseIf gy1First >= gy2First And gy1First > StartY1 And gy2First < StartY1 Then
                            WorkLine = i

                        Else
                            GoTo 901
                        End If
                    Else

                        If gx1First <= gx2First And gx1First - 100 < StartX1 And gx2First + 100 > StartX1 Then
                        ElseIf gx1First >= gx2First And gx1First + 100 > StartX1 And gx2First - 100 < StartX1 Then
                        Else
                            GoTo 901
                        End If

                        If gy1First <= gy2First And gy1First - 100 < StartY1 And gy2First + 100 > StartY1 Then
                        ElseIf gy1First >= gy2First And gy1First + 100 > StartY1 And gy2First - 100 < StartY1 Then
                        Else
                            GoTo 901
                        End If
                        WorkLine = i
                    End If

                    ' First floor-2 match ends the sub.
                    Exit Sub
                End If
901:
            Next i


        ElseIf Kaisu = 3 Then

            ' Floor 3 repeats the same logic on DxfData3.
            If DxfData3count = 0 Then
                Exit Sub
            End If

            For i = 1 To DxfData3count

                gx1First = DxfData3(i, 1)
                gy1First = DxfData3(i, 2)
                gx2First = DxfData3(i, 3)
                gy2First = DxfData3(i, 4)

                '直線の式ax+by+c=0を求める
                polAAA = gx2First - gx1First             'x係数
                peeEEE = gy2First - gy1First             'y係数
                plbBBB = (polAAA ^ 2) + (peeEEE ^ 2)

                ppp = StartX1 - gx1First
                pfqFFF = StartY1 - gy1First

                pcdCCC = polAAA * pfqFFF - peeEEE * ppp
                powr = polAAA * ppp + peeEEE * pfqFFF

                ' Same radius test for floor-3 rows.
                kk = ((SearchRange) ^ 2) * plbBBB - (pcdCCC ^ 2)

                If kk > gosafirst Then
                    If gy1First = gy2First Then
                        If gx1First <= gx2First And gx1First < StartX1 And gx2First > StartX1 Then
                            WorkLine = i
                        ElseIf gx1First >= gx2First And gx1First > StartX1 And gx2First < StartX1 Then
                            WorkLine = i
                        Else
                            GoTo 902
                        End If
                    ElseIf gx1First = gx2First Then
                        If gy1First <= gy2First And gy1First < StartY1 And gy2First > StartY1 Then
                            WorkLine = i

                        ElseIf gy1First >= gy2First And gy1First > StartY1 And gy2First < StartY1 Then
                            WorkLine = i

                        Else
                            GoTo 902
                        End If
                    Else

                        If gx1First <= gx2First And gx1First - 100 < StartX1 And gx2First + 100 > StartX1 Then
                        ElseIf gx1First >= gx2First And gx1First + 100 > StartX1 And gx2First - 100 < StartX1 Then
                        Else
                            GoTo 902
                        End If

                        If gy1First <= gy2First And gy1First - 100 < StartY1 And gy2First + 100 > StartY1 Then
                        ElseIf gy1First >= gy2First And gy1First + 100 > StartY1 And gy2First - 100 < StartY1 Then
                        Else
                            GoTo 902
                        End If
                        WorkLine = i
                    End If

                    ' First floor-3 match ends the sub. If no row passes, the loop ends with
                    ' WorkLine still 0.
                    Exit Sub
                End If
902:
            Next i
        End If
    End Sub


End Class
