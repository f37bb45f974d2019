' Works out floor areas per level from the rectangle and triangle outlines stored in CadData. It
' writes one output row per accepted shape into YukaSyuturyokuData1 to 3 and totals each level's
' area into SumYukaMenseki. Rectangles are groups of four rows with type code 2 and triangles are
' groups of three rows with type code 5. Column 9 of each row gives its group and column 8 its
' level, and column 11 decides whether the size comes from columns 12 and 13 or from the row
' coordinates. Shapes below the size threshold are erased from CadData instead of being counted.
' Outer extents per level are kept in MaxWidthX1/X2/Y1/Y2, and all outputs are reset at the start
' of each call.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Clears every output, then makes two passes over CadData, one over rectangle groups and one
    ''' over triangle groups, and finishes a shape when its last corner row is reached. Areas are
    ''' kept at two scales. Per-shape column 4 is Fix(area/100)/10000, while Sx adds
    ''' Fix(area/100)/100, which is exactly 100 times column 4. The closing loop rounds the totals
    ''' up and divides by 100, so SumYukaMenseki ends on the column-4 scale with at most two
    ''' decimals.
    ''' </summary>
    Private Sub YukaMensekiSantei()

        ' SanteiMax(k, L) is a first-time flag for extent k of level L (1 smallest x, 2 largest x,
        ' 3 smallest y, 4 largest y). It starts equal to L. Once level L's first shape has written
        ' that extent it is set to 0, and from then on only min/max comparisons apply.
        Dim SanteiMax(0 To 4, 0 To 3) As Integer
        ' For a rectangle sized by columns 12 and 13, xx2 and Maxx2 hold the smallest and largest
        ' x of its four rows, and yy2 and WorkXXYY4 the smallest and largest y. They feed only the
        ' level extents, not the shape's own size.
        Dim xx1, xx2, yy1, yy2, WorkXXYY4 As Integer
        Dim Maxx2 As Integer
        ' Per-level accumulators indexed by column 8. Sx sums areas on the 100-times-column-4
        ' scale. Sy and Sy0 sum area times the shape's centre x and centre y, divided by 10000,
        ' using the same scale for rectangles and triangles.
        Dim Sy(3), Sy0(3), Sx(3) As Object
        ' Triangle area in squared drawing units, truncated to a whole number. It is computed once
        ' per triangle and reused for the threshold test, the sums and the output row.
        Dim Menseki As Object
        ' Holds the column-5 label only when Val reads it as zero, that is, when the text does not
        ' start with a nonzero number. A label equal to "Bal" selects the 0.4 area factor in the
        ' output row and leaves the shape out of Sx, Sy, Sy0 and the extents.
        Dim NamaeChk As String
        ' Count3 and Count4 count the rows seen so far in the current triangle or rectangle group.
        ' A shape is only evaluated when its count reaches the last corner.
        Dim i, j, Count3, Count4 As Integer

        xx1 = 0
        xx2 = 0
        yy1 = 0
        yy2 = 0
        Maxx2 = 0
        Count3 = 0
        NamaeChk = ""

        ' Set ahead of the empty-drawing exit below, so the flag is True after every call,
        ' including one with no rows.
        YukaMensekiSanteiCHK = True

        ' Resets the per-level state for indexes 0 to 3. SanteiMax(j, i) = i arms the first-time
        ' flag for all four extents of level i, so the first shape of a level overwrites the
        ' zeroed extents instead of comparing against them.
        For i = 0 To 3
            MaxWidthX1(i) = 0
            MaxWidthX2(i) = 0
            MaxWidthY1(i) = 0
            MaxWidthY2(i) = 0
            For j = 1 To 4
                SanteiMax(j, i) = i
            Next
            ' YukaMaisu(i) is the row count of output table i. Because each shape increments it
            ' before writing, it always equals the index of the last written row.
            YukaMaisu(i) = 0
            SumYukaMenseki(i) = 0
            Sx(i) = 0
        Next

        ' Clears rows 0 to 100 and columns 0 to 9 of all three output tables. Rows are filled from
        ' 1 upward, so row 0 stays zero.
        For i = 0 To 100
            For j = 0 To 9
                YukaSyuturyokuData1(i, j) = 0
                YukaSyuturyokuData2(i, j) = 0
                YukaSyuturyokuData3(i, j) = 0
            Next
        Next

        ' With no CadData rows the method returns here, leaving every output just reset to zero.
        If LineCount = 0 Then
            Exit Sub
        End If
        ' Marks the first-display flag for the current Kaisu, but only while WorkSentakuSyile is
        ' 0. The triangle pass repeats the same check.
        If SaisyoHyoji1(Kaisu) = False Then
            If WorkSentakuSyile = 0 Then
                SaisyoHyoji1(Kaisu) = True
            End If
        End If

        ' Rectangle pass. For each group j from 1 to Kaku4Count, every CadData row is scanned for
        ' type 2 in column 0 and group j in column 9. Matching rows are taken in CadData order and
        ' the fourth one completes the shape. Rows after the fourth match neither Count4 branch
        ' and are ignored.
        If Kaku4Count <> 0 Then
            For j = 1 To Kaku4Count
                ' Count4 restarts for each group and is shared by both branches below, so a
                ' group's rows are counted in order whether column 11 is zero or not.
                Count4 = 0
                For i = 1 To LineCount
                    ' Column 11 nonzero: the shape's size comes from columns 12 and 13 of its
                    ' fourth row, while the row endpoints only feed the extents and the centre
                    ' point.
                    If CadData(i, 9) = j And CadData(i, 0) = 2 And CadData(i, 11) <> 0 Then
                        Count4 = Count4 + 1
                        ' The first row seeds the group's min/max box from its two endpoints.
                        ' Whichever coordinate is smaller goes to xx2 or yy2, and the larger to
                        ' Maxx2 or WorkXXYY4.
                        If Count4 = 1 Then
                            If CadData(i, 1) <= CadData(i, 3) Then
                                xx2 = CadData(i, 1)
                                Maxx2 = CadData(i, 3)
                            Else
                                Maxx2 = CadData(i, 1)
                                xx2 = CadData(i, 3)
                            End If
                            If CadData(i, 2) <= CadData(i, 4) Then
                                yy2 = CadData(i, 2)
                                WorkXXYY4 = CadData(i, 4)
                            Else
                                WorkXXYY4 = CadData(i, 2)
                                yy2 = CadData(i, 4)
                            End If
                            ' The centre point uses the start of this row (columns 1 and 2) and
                            ' the end of the next CadData row (columns 3 and 4). Later rows of
                            ' this branch do not change these four values, so a start of (0,0) and
                            ' an end of (3000,2000) give a centre of (1500,1000).
                            wxx1 = CadData(i, 1)
                            wxx2 = CadData(i + 1, 3)
                            wyy1 = CadData(i, 2)
                            wyy2 = CadData(i + 1, 4)
                        ElseIf Count4 = 2 Or Count4 = 3 Or Count4 = 4 Then
                            If CadData(i, 1) <= CadData(i, 3) Then
                                If xx2 > CadData(i, 1) Then
                                    xx2 = CadData(i, 1)
                                End If
                                If Maxx2 < CadData(i, 3) Then
                                    Maxx2 = CadData(i, 3)
                                End If
                            Else
                                If xx2 > CadData(i, 3) Then
                                    xx2 = CadData(i, 3)
                                End If
                                If Maxx2 < CadData(i, 1) Then
                                    Maxx2 = CadData(i, 1)
                                End If
                            End If
                            If CadData(i, 2) <= CadData(i, 4) Then
                                If yy2 > CadData(i, 2) Then
                                    yy2 = CadData(i, 2)
                                End If
                                If WorkXXYY4 < CadData(i, 4) Then
                                    WorkXXYY4 = CadData(i, 4)
                                End If
                            Else
                                If yy2 > CadData(i, 4) Then
                                    yy2 = CadData(i, 4)
                                End If
                                If WorkXXYY4 < CadData(i, 2) Then
                                    WorkXXYY4 = CadData(i, 2)
                                End If
                            End If
                            ' On the fourth row the rectangle is complete. If columns 12 × 13 is
                            ' below 10000 (e.g. 99 × 100 = 9900), the row is treated as too small.
                            ' Its 39 columns are zeroed, so it no longer matches type 2 or any
                            ' group on later calls, and Exit For leaves this group's row scan
                            ' without recording anything.
                            If Count4 = 4 Then
                                If CadData(i, 12) * CadData(i, 13) / 10000 < 1 Then
                                    For j21 As Integer = 0 To 38
                                        CadData(i, j21) = 0
                                    Next
                                    Exit For
                                Else
                                    ' The label check runs before the totals. A "Bal" label skips
                                    ' Sx, Sy and Sy0 but still gets an output row, with its area
                                    ' scaled by 0.4.
                                    NamaeChk = ""
                                    If Val(CadData(i, 5)) = 0 Then
                                        NamaeChk = CadData(i, 5)
                                    End If
                                    If NamaeChk = "Bal" Then
                                    Else
                                        ' Sy and Sy0 add area × centre ÷ 10000, because
                                        ' w×h×(x1+x2)/20000 equals w×h×((x1+x2)/2)/10000. Sx adds
                                        ' Fix(w×h/100)/100. For example, 3000 × 2000 adds 600, and
                                        ' 3001 × 2003 = 6,011,003 adds Fix(60110.03)/100 = 601.1.
                                        Sy(CadData(i, 8)) = Sy(CadData(i, 8)) + (CadData(i, 12) * CadData(i, 13) * (wxx1 + wxx2)) / 20000
                                        Sy0(CadData(i, 8)) = Sy0(CadData(i, 8)) + (CadData(i, 12) * CadData(i, 13) * (wyy1 + wyy2)) / 20000
                                        Sx(CadData(i, 8)) = Sx(CadData(i, 8)) + (Fix(CadData(i, 12) * CadData(i, 13) / 100)) / 100
                                        ' SumYukaMenseki copies the level's running Sx after each
                                        ' shape. It is rounded only once, at the end of the
                                        ' method.
                                        SumYukaMenseki(CadData(i, 8)) = Sx(CadData(i, 8))
                                        If CadData(i, 15) <> 2 Then

                                            NamaeChk = ""
                                            If Val(CadData(i, 5)) = 0 Then
                                                NamaeChk = CadData(i, 5)
                                            End If
                                        End If
                                    End If
                                    ' Column 8 picks output table 1, 2 or 3. Any other value
                                    ' matches no Case and writes no row, although the totals above
                                    ' have already been added.
                                    Select Case CadData(i, 8)
                                        Case 1
                                            ' Row layout: column 0 and column 1 hold the column-12
                                            ' and column-13 sizes, 2 and 3 the truncated centre, 4
                                            ' the area, 5 the type code, 6 and 7 the area times
                                            ' centre x or centre y divided by 1000, 8 the label
                                            ' and 9 a copy of column 15.
                                            YukaMaisu(1) = YukaMaisu(1) + 1
                                            YukaSyuturyokuData1(YukaMaisu(1), 0) = CadData(i, 12)
                                            YukaSyuturyokuData1(YukaMaisu(1), 1) = CadData(i, 13)
                                            YukaSyuturyokuData1(YukaMaisu(1), 2) = Fix((wxx1 + wxx2) / 2)
                                            YukaSyuturyokuData1(YukaMaisu(1), 3) = Fix((wyy1 + wyy2) / 2)
                                            YukaSyuturyokuData1(YukaMaisu(1), 5) = CadData(i, 0)
                                            NamaeChk = ""
                                            If Val(CadData(i, 5)) = 0 Then
                                                NamaeChk = CadData(i, 5)
                                            End If
                                            ' Column 4 is Fix(w×h/100)/10000, so 3001 × 2003 gives
                                            ' 60110/10000 = 6.011. For "Bal" the product is scaled
                                            ' by 0.4 first, giving Fix(24044.012)/10000 = 2.4044.
                                            ' With a centre x of 1500, column 6 is Fix(6.011 ×
                                            ' 1500)/1000 = 9.016.
                                            If NamaeChk = "Bal" Then
                                                YukaSyuturyokuData1(YukaMaisu(1), 4) = Fix(0.4 * CadData(i, 12) * CadData(i, 13) / 100) / 10000
                                                YukaSyuturyokuData1(YukaMaisu(1), 6) = Fix(YukaSyuturyokuData1(YukaMaisu(1), 4) * YukaSyuturyokuData1(YukaMaisu(1), 2)) / 1000
                                                YukaSyuturyokuData1(YukaMaisu(1), 7) = Fix(YukaSyuturyokuData1(YukaMaisu(1), 4) * YukaSyuturyokuData1(YukaMaisu(1), 3)) / 1000
                                            Else
                                                YukaSyuturyokuData1(YukaMaisu(1), 4) = Fix(CadData(i, 12) * CadData(i, 13) / 100) / 10000
                                                YukaSyuturyokuData1(YukaMaisu(1), 6) = Fix(YukaSyuturyokuData1(YukaMaisu(1), 4) * YukaSyuturyokuData1(YukaMaisu(1), 2)) / 1000
                                                YukaSyuturyokuData1(YukaMaisu(1), 7) = Fix(YukaSyuturyokuData1(YukaMaisu(1), 4) * YukaSyuturyokuData1(YukaMaisu(1), 3)) / 1000
                                            End If
                                            YukaSyuturyokuData1(YukaMaisu(1), 8) = CadData(i, 5)
                                            YukaSyuturyokuData1(YukaMaisu(1), 9) = CadData(i, 15)
                                        Case 2
                                            ' Level 2 goes into YukaSyuturyokuData2 with the same
                                            ' column layout and arithmetic as table 1.
                                            YukaMaisu(2) = YukaMaisu(2) + 1
                                            YukaSyuturyokuData2(YukaMaisu(2), 0) = CadData(i, 12)
                                            YukaSyuturyokuData2(YukaMaisu(2), 1) = CadData(i, 13)
                                            YukaSyuturyokuData2(YukaMaisu(2), 2) = Fix((wxx1 + wxx2) / 2)
                                            YukaSyuturyokuData2(YukaMaisu(2), 3) = Fix((wyy1 + wyy2) / 2)
                                            YukaSyuturyokuData2(YukaMaisu(2), 5) = CadData(i, 0)
                                            NamaeChk = ""
                                            If Val(CadData(i, 5)) = 0 Then
                                                NamaeChk = CadData(i, 5)
                                            End If
                                            If NamaeChk = "Bal" Then
                                                YukaSyuturyokuData2(YukaMaisu(2), 4) = Fix(0.4 * CadData(i, 12) * CadData(i, 13) / 100) / 10000
                                                YukaSyuturyokuData2(YukaMaisu(2), 6) = Fix(YukaSyuturyokuData2(YukaMaisu(2), 4) * YukaSyuturyokuData2(YukaMaisu(2), 2)) / 1000
                                                YukaSyuturyokuData2(YukaMaisu(2), 7) = Fix(YukaSyuturyokuData2(YukaMaisu(2), 4) * YukaSyuturyokuData2(YukaMaisu(2), 3)) / 1000
                                            Else
                                                YukaSyuturyokuData2(YukaMaisu(2), 4) = Fix(CadData(i, 12) * CadData(i, 13) / 100) / 10000
                                                YukaSyuturyokuData2(YukaMaisu(2), 6) = Fix(YukaSyuturyokuData2(YukaMaisu(2), 4) * YukaSyuturyokuData2(YukaMaisu(2), 2)) / 1000
                                                YukaSyuturyokuData2(YukaMaisu(2), 7) = Fix(YukaSyuturyokuData2(YukaMaisu(2), 4) * YukaSyuturyokuData2(YukaMaisu(2), 3)) / 1000
                                            End If
                                            YukaSyuturyokuData2(YukaMaisu(2), 8) = CadData(i, 5)
                                            YukaSyuturyokuData2(YukaMaisu(2), 9) = CadData(i, 15)
                                        Case 3
                                            ' Level 3 goes into YukaSyuturyokuData3, again with
                                            ' the same layout as table 1.
                                            YukaMaisu(3) = YukaMaisu(3) + 1
                                            YukaSyuturyokuData3(YukaMaisu(3), 0) = CadData(i, 12)
                                            YukaSyuturyokuData3(YukaMaisu(3), 1) = CadData(i, 13)
                                            YukaSyuturyokuData3(YukaMaisu(3), 2) = Fix((wxx1 + wxx2) / 2)
                                            YukaSyuturyokuData3(YukaMaisu(3), 3) = Fix((wyy1 + wyy2) / 2)
                                            YukaSyuturyokuData3(YukaMaisu(3), 5) = CadData(i, 0)
                                            NamaeChk = ""
                                            If Val(CadData(i, 5)) = 0 Then
                                                NamaeChk = CadData(i, 5)
                                            End If
                                            If NamaeChk = "Bal" Then
                                                YukaSyuturyokuData3(YukaMaisu(3), 4) = Fix(0.4 * CadData(i, 12) * CadData(i, 13) / 100) / 10000
                                                YukaSyuturyokuData3(YukaMaisu(3), 6) = Fix(YukaSyuturyokuData3(YukaMaisu(3), 4) * YukaSyuturyokuData3(YukaMaisu(3), 2)) / 1000
                                                YukaSyuturyokuData3(YukaMaisu(3), 7) = Fix(YukaSyuturyokuData3(YukaMaisu(3), 4) * YukaSyuturyokuData3(YukaMaisu(3), 3)) / 1000
                                            Else
                                                YukaSyuturyokuData3(YukaMaisu(3), 4) = Fix(CadData(i, 12) * CadData(i, 13) / 100) / 10000
                                                YukaSyuturyokuData3(YukaMaisu(3), 6) = Fix(YukaSyuturyokuData3(YukaMaisu(3), 4) * YukaSyuturyokuData3(YukaMaisu(3), 2)) / 1000
                                                YukaSyuturyokuData3(YukaMaisu(3), 7) = Fix(YukaSyuturyokuData3(YukaMaisu(3), 4) * YukaSyuturyokuData3(YukaMaisu(3), 3)) / 1000
                                            End If
                                            YukaSyuturyokuData3(YukaMaisu(3), 8) = CadData(i, 5)
                                            YukaSyuturyokuData3(YukaMaisu(3), 9) = CadData(i, 15)
                                    End Select
                                    ' The extents are updated only for shapes not labelled "Bal".
                                    ' They use the group's min/max box xx2..Maxx2 and
                                    ' yy2..WorkXXYY4, not the centre points.
                                    NamaeChk = ""
                                    If Val(CadData(i, 5)) = 0 Then
                                        NamaeChk = CadData(i, 5)
                                    End If
                                    If NamaeChk <> "Bal" Then
                                        ' The first shape of the level writes the extent directly
                                        ' and clears its flag, and later shapes only move
                                        ' MaxWidthX1 lower. Without the flag, the 0 left by the
                                        ' reset would win every minimum comparison whenever
                                        ' coordinates are positive.
                                        If SanteiMax(1, CadData(i, 8)) = CadData(i, 8) Then
                                            MaxWidthX1(CadData(i, 8)) = xx2
                                            SanteiMax(1, CadData(i, 8)) = 0
                                        Else
                                            If MaxWidthX1(CadData(i, 8)) > xx2 Then
                                                MaxWidthX1(CadData(i, 8)) = xx2
                                            End If
                                        End If
                                        ' Same pattern for the largest x: the first shape sets
                                        ' MaxWidthX2, and later shapes raise it only if their
                                        ' Maxx2 is greater.
                                        If SanteiMax(2, CadData(i, 8)) = CadData(i, 8) Then
                                            MaxWidthX2(CadData(i, 8)) = Maxx2
                                            SanteiMax(2, CadData(i, 8)) = 0
                                        Else
                                            If MaxWidthX2(CadData(i, 8)) < Maxx2 Then
                                                MaxWidthX2(CadData(i, 8)) = Maxx2
                                            End If
                                        End If
                                        ' Smallest y of the level, seeded by the first shape and
                                        ' then lowered by later shapes.
                                        If SanteiMax(3, CadData(i, 8)) = CadData(i, 8) Then
                                            MaxWidthY1(CadData(i, 8)) = yy2
                                            SanteiMax(3, CadData(i, 8)) = 0
                                        Else
                                            If MaxWidthY1(CadData(i, 8)) > yy2 Then
                                                MaxWidthY1(CadData(i, 8)) = yy2
                                            End If
                                        End If
                                        ' Largest y of the level, seeded by the first shape and
                                        ' then raised by later shapes.
                                        If SanteiMax(4, CadData(i, 8)) = CadData(i, 8) Then
                                            MaxWidthY2(CadData(i, 8)) = WorkXXYY4
                                            SanteiMax(4, CadData(i, 8)) = 0
                                        Else
                                            If MaxWidthY2(CadData(i, 8)) < WorkXXYY4 Then
                                                MaxWidthY2(CadData(i, 8)) = WorkXXYY4
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    ElseIf CadData(i, 9) = j And CadData(i, 0) = 2 And CadData(i, 11) = 0 Then
                        ' Column 11 zero: the size comes from the corner rows themselves, as the
                        ' bounding box wxx1..wxx2 and wyy1..wyy2 of all endpoints of the group's
                        ' four rows.
                        Count4 = Count4 + 1
                        ' The first row seeds the box with its own endpoints in sorted order. This
                        ' overwrites whatever the previous group left in wxx1..wyy2.
                        If Count4 = 1 Then
                            If CadData(i, 1) <= CadData(i, 3) Then
                                wxx1 = CadData(i, 1)
                                wxx2 = CadData(i, 3)
                            Else
                                wxx2 = CadData(i, 1)
                                wxx1 = CadData(i, 3)
                            End If
                            If CadData(i, 2) <= CadData(i, 4) Then
                                wyy1 = CadData(i, 2)
                                wyy2 = CadData(i, 4)
                            Else
                                wyy2 = CadData(i, 2)
                                wyy1 = CadData(i, 4)
                            End If
                        ElseIf Count4 = 2 Or Count4 = 3 Or Count4 = 4 Then
                            ' Rows 2 to 4 stretch the box outward with each endpoint. The box can
                            ' only grow, so its final size is the span of all eight endpoints.
                            If CadData(i, 1) <= CadData(i, 3) Then
                                If wxx1 > CadData(i, 1) Then
                                    wxx1 = CadData(i, 1)
                                End If
                                If wxx2 < CadData(i, 3) Then
                                    wxx2 = CadData(i, 3)
                                End If
                            Else
                                If wxx1 > CadData(i, 3) Then
                                    wxx1 = CadData(i, 3)
                                End If
                                If wxx2 < CadData(i, 1) Then
                                    wxx2 = CadData(i, 1)
                                End If
                            End If
                            If CadData(i, 2) <= CadData(i, 4) Then
                                If wyy1 > CadData(i, 2) Then
                                    wyy1 = CadData(i, 2)
                                End If
                                If wyy2 < CadData(i, 4) Then
                                    wyy2 = CadData(i, 4)
                                End If
                            Else
                                If wyy1 > CadData(i, 4) Then
                                    wyy1 = CadData(i, 4)
                                End If
                                If wyy2 < CadData(i, 2) Then
                                    wyy2 = CadData(i, 2)
                                End If
                            End If
                            ' On the fourth row the box area decides. Corners spanning 0..3000 and
                            ' 0..2000 give 6,000,000 and the shape is kept. A 99 × 100 box gives
                            ' 9900/10000 < 1, so the row is erased and the group scan ends, as in
                            ' the sized branch.
                            If Count4 = 4 Then
                                If Math.Abs(wxx2 - wxx1) * (Math.Abs(wyy2 - wyy1)) / 10000 < 1 Then
                                    For j2 As Integer = 0 To 38
                                        CadData(i, j2) = 0
                                    Next
                                    Exit For
                                Else
                                    NamaeChk = ""
                                    If Val(CadData(i, 5)) = 0 Then
                                        NamaeChk = CadData(i, 5)
                                    End If
                                    If NamaeChk = "Bal" Then
                                    Else
                                        ' Same moment and area sums as the sized branch, with the
                                        ' box width and height in place of columns 12 and 13 and
                                        ' the box midpoints as the centre.
                                        Sy(CadData(i, 8)) = Sy(CadData(i, 8)) + (Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (wxx1 + wxx2)) / 20000
                                        Sy0(CadData(i, 8)) = Sy0(CadData(i, 8)) + (Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (wyy1 + wyy2)) / 20000
                                        Sx(CadData(i, 8)) = Sx(CadData(i, 8)) + (Fix((Math.Abs(wxx2 - wxx1) * (Math.Abs(wyy2 - wyy1))) / 100)) / 100
                                        SumYukaMenseki(CadData(i, 8)) = Sx(CadData(i, 8))
                                        If CadData(i, 15) <> 2 Then
                                            NamaeChk = ""
                                            If Val(CadData(i, 5)) = 0 Then
                                                NamaeChk = CadData(i, 5)
                                            End If
                                        End If
                                    End If
                                    ' The output row has the same layout as the sized branch,
                                    ' except that columns 0 and 1 hold the box width and height.
                                    Select Case CadData(i, 8)
                                        Case 1
                                            YukaMaisu(1) = YukaMaisu(1) + 1
                                            YukaSyuturyokuData1(YukaMaisu(1), 0) = Math.Abs(wxx2 - wxx1)
                                            YukaSyuturyokuData1(YukaMaisu(1), 1) = Math.Abs(wyy2 - wyy1)
                                            YukaSyuturyokuData1(YukaMaisu(1), 2) = Fix((wxx1 + wxx2) / 2)
                                            YukaSyuturyokuData1(YukaMaisu(1), 3) = Fix((wyy1 + wyy2) / 2)
                                            YukaSyuturyokuData1(YukaMaisu(1), 5) = CadData(i, 0)
                                            NamaeChk = ""
                                            If Val(CadData(i, 5)) = 0 Then
                                                NamaeChk = CadData(i, 5)
                                            End If
                                            If NamaeChk = "Bal" Then
                                                ' For a "Bal" box of 3000 × 2000, column 4 is
                                                ' Fix(0.4 × 6,000,000/100)/10000 = 2.4. Otherwise it
                                                ' is 6.
                                                YukaSyuturyokuData1(YukaMaisu(1), 4) = Fix(0.4 * Math.Abs(wxx2 - wxx1) * (Math.Abs(wyy2 - wyy1)) / 100) / 10000
                                                YukaSyuturyokuData1(YukaMaisu(1), 6) = Fix(YukaSyuturyokuData1(YukaMaisu(1), 4) * YukaSyuturyokuData1(YukaMaisu(1), 2)) / 1000
                                                YukaSyuturyokuData1(YukaMaisu(1), 7) = Fix(YukaSyuturyokuData1(YukaMaisu(1), 4) * YukaSyuturyokuData1(YukaMaisu(1), 3)) / 1000
                                            Else
                                                YukaSyuturyokuData1(YukaMaisu(1), 4) = Fix(Math.Abs(wxx2 - wxx1) * (Math.Abs(wyy2 - wyy1)) / 100) / 10000
                                                YukaSyuturyokuData1(YukaMaisu(1), 6) = Fix(YukaSyuturyokuData1(YukaMaisu(1), 4) * YukaSyuturyokuData1(YukaMaisu(1), 2)) / 1000
                                                YukaSyuturyokuData1(YukaMaisu(1), 7) = Fix(YukaSyuturyokuData1(YukaMaisu(1), 4) * YukaSyuturyokuData1(YukaMaisu(1), 3)) / 1000
                                            End If
                                            YukaSyuturyokuData1(YukaMaisu(1), 8) = CadData(i, 5)
                                            YukaSyuturyokuData1(YukaMaisu(1), 9) = CadData(i, 15)
                                        Case 2
                                            YukaMaisu(2) = YukaMaisu(2) + 1
                                            YukaSyuturyokuData2(YukaMaisu(2), 0) = Math.Abs(wxx2 - wxx1)
                                            YukaSyuturyokuData2(YukaMaisu(2), 1) = Math.Abs(wyy2 - wyy1)
                                            YukaSyuturyokuData2(YukaMaisu(2), 2) = Fix((wxx1 + wxx2) / 2)
                                            YukaSyuturyokuData2(YukaMaisu(2), 3) = Fix((wyy1 + wyy2) / 2)
                                            YukaSyuturyokuData2(YukaMaisu(2), 5) = CadData(i, 0)
                                            NamaeChk = ""
                                            If Val(CadData(i, 5)) = 0 Then
                                                NamaeChk = CadData(i, 5)
                                            End If
                                            If NamaeChk = "Bal" Then
                                                YukaSyuturyokuData2(YukaMaisu(2), 4) = Fix(0.4 * Math.Abs(wxx2 - wxx1) * (Math.Abs(wyy2 - wyy1)) / 100) / 10000
                                                YukaSyuturyokuData2(YukaMaisu(2), 6) = Fix(YukaSyuturyokuData2(YukaMaisu(2), 4) * YukaSyuturyokuData2(YukaMaisu(2), 2)) / 1000
                                                YukaSyuturyokuData2(YukaMaisu(2), 7) = Fix(YukaSyuturyokuData2(YukaMaisu(2), 4) * YukaSyuturyokuData2(YukaMaisu(2), 3)) / 1000
                                            Else
                                                YukaSyuturyokuData2(YukaMaisu(2), 4) = Fix(Math.Abs(wxx2 - wxx1) * (Math.Abs(wyy2 - wyy1)) / 100) / 10000
                                                YukaSyuturyokuData2(YukaMaisu(2), 6) = Fix(YukaSyuturyokuData2(YukaMaisu(2), 4) * YukaSyuturyokuData2(YukaMaisu(2), 2)) / 1000
                                                YukaSyuturyokuData2(YukaMaisu(2), 7) = Fix(YukaSyuturyokuData2(YukaMaisu(2), 4) * YukaSyuturyokuData2(YukaMaisu(2), 3)) / 1000
                                            End If
                                            YukaSyuturyokuData2(YukaMaisu(2), 8) = CadData(i, 5)
                                            YukaSyuturyokuData2(YukaMaisu(2), 9) = CadData(i, 15)
                                        Case 3
                                            YukaMaisu(3) = YukaMaisu(3) + 1
                                            YukaSyuturyokuData3(YukaMaisu(3), 0) = Math.Abs(wxx2 - wxx1)
                                            YukaSyuturyokuData3(YukaMaisu(3), 1) = Math.Abs(wyy2 - wyy1)
                                            YukaSyuturyokuData3(YukaMaisu(3), 2) = Fix((wxx1 + wxx2) / 2)
                                            YukaSyuturyokuData3(YukaMaisu(3), 3) = Fix((wyy1 + wyy2) / 2)
                                            YukaSyuturyokuData3(YukaMaisu(3), 5) = CadData(i, 0)
                                            NamaeChk = ""
                                            If Val(CadData(i, 5)) = 0 Then
                                                NamaeChk = CadData(i, 5)
                                            End If
                                            If NamaeChk = "Bal" Then
                                                YukaSyuturyokuData3(YukaMaisu(3), 4) = Fix(0.4 * Math.Abs(wxx2 - wxx1) * (Math.Abs(wyy2 - wyy1)) / 100) / 10000
                                                YukaSyuturyokuData3(YukaMaisu(3), 6) = Fix(YukaSyuturyokuData3(YukaMaisu(3), 4) * YukaSyuturyokuData3(YukaMaisu(3), 2)) / 1000
                                                YukaSyuturyokuData3(YukaMaisu(3), 7) = Fix(YukaSyuturyokuData3(YukaMaisu(3), 4) * YukaSyuturyokuData3(YukaMaisu(3), 3)) / 1000
                                            Else
                                                YukaSyuturyokuData3(YukaMaisu(3), 4) = Fix(Math.Abs(wxx2 - wxx1) * (Math.Abs(wyy2 - wyy1)) / 100) / 10000
                                                YukaSyuturyokuData3(YukaMaisu(3), 6) = Fix(YukaSyuturyokuData3(YukaMaisu(3), 4) * YukaSyuturyokuData3(YukaMaisu(3), 2)) / 1000
                                                YukaSyuturyokuData3(YukaMaisu(3), 7) = Fix(YukaSyuturyokuData3(YukaMaisu(3), 4) * YukaSyuturyokuData3(YukaMaisu(3), 3)) / 1000
                                            End If
                                            YukaSyuturyokuData3(YukaMaisu(3), 8) = CadData(i, 5)
                                            YukaSyuturyokuData3(YukaMaisu(3), 9) = CadData(i, 15)
                                    End Select
                                    ' For this branch the extents use the box corners wxx1, wxx2,
                                    ' wyy1 and wyy2, so the level extents and the recorded shape
                                    ' share the same coordinates.
                                    NamaeChk = ""
                                    If Val(CadData(i, 5)) = 0 Then
                                        NamaeChk = CadData(i, 5)
                                    End If
                                    If NamaeChk <> "Bal" Then
                                        ' First-time flag handling is identical to the sized
                                        ' branch: the first shape overwrites the extent, and later
                                        ' ones compare.
                                        If SanteiMax(1, CadData(i, 8)) = CadData(i, 8) Then
                                            MaxWidthX1(CadData(i, 8)) = wxx1
                                            SanteiMax(1, CadData(i, 8)) = 0
                                        Else
                                            If MaxWidthX1(CadData(i, 8)) > wxx1 Then
                                                MaxWidthX1(CadData(i, 8)) = wxx1
                                            End If
                                        End If
                                        If SanteiMax(2, CadData(i, 8)) = CadData(i, 8) Then
                                            MaxWidthX2(CadData(i, 8)) = wxx2
                                            SanteiMax(2, CadData(i, 8)) = 0
                                        Else
                                            If MaxWidthX2(CadData(i, 8)) < wxx2 Then
                                                MaxWidthX2(CadData(i, 8)) = wxx2
                                            End If
                                        End If
                                        If SanteiMax(3, CadData(i, 8)) = CadData(i, 8) Then
                                            MaxWidthY1(CadData(i, 8)) = wyy1
                                            SanteiMax(3, CadData(i, 8)) = 0
                                        Else
                                            If MaxWidthY1(CadData(i, 8)) > wyy1 Then
                                                MaxWidthY1(CadData(i, 8)) = wyy1
                                            End If
                                        End If
                                        If SanteiMax(4, CadData(i, 8)) = CadData(i, 8) Then
                                            MaxWidthY2(CadData(i, 8)) = wyy2
                                            SanteiMax(4, CadData(i, 8)) = 0
                                        Else
                                            If MaxWidthY2(CadData(i, 8)) < wyy2 Then
                                                MaxWidthY2(CadData(i, 8)) = wyy2
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        End If
        ' Triangle pass. For groups 1 to Kaku3Count, rows with type 5 in column 0 are collected.
        ' Each matching row contributes only its start point (columns 1 and 2) as one vertex, in
        ' CadData order.
        If Kaku3Count <> 0 Then
            If SaisyoHyoji1(Kaisu) = False Then
                If WorkSentakuSyile = 0 Then
                    SaisyoHyoji1(Kaisu) = True
                End If
            End If
            For j = 1 To Kaku3Count
                ' Count3 restarts for each group and is shared by both branches, so the vertex
                ' order follows row order regardless of column 11.
                Count3 = 0
                For i = 1 To LineCount
                    If CadData(i, 9) = j And CadData(i, 0) = 5 And CadData(i, 11) <> 0 Then
                        Count3 = Count3 + 1
                        ' The first vertex goes into slot 0, and the same point is also written to
                        ' slot 3 of aaaX and aaaY.
                        If Count3 = 1 Then
                            aaaX(0) = CadData(i, 1)
                            aaaY(0) = CadData(i, 2)
                            aaaX(3) = CadData(i, 1)
                            aaaY(3) = CadData(i, 2)
                        ElseIf Count3 = 2 Then
                            aaaX(1) = CadData(i, 1)
                            aaaY(1) = CadData(i, 2)
                        Else
                            ' Slot 2 is written only on the third row. This else branch also runs
                            ' for any later row of the group, reusing the three stored vertices.
                            If Count3 = 3 Then
                                aaaX(2) = CadData(i, 1)
                                aaaY(2) = CadData(i, 2)
                            End If
                            ' Sized triangle: the area is half of column 12 × column 13,
                            ' truncated, so 4000 × 3000 gives 6,000,000. Below 10000 the row is
                            ' zeroed and the group's scan ends, just as for rectangles.
                            Menseki = Fix(CadData(i, 12) * CadData(i, 13) / 2)
                            If Menseki < 10000 Then
                                For j2 As Integer = 0 To 38
                                    CadData(i, j2) = 0
                                Next
                                Exit For
                            Else
                                NamaeChk = ""
                                If Val(CadData(i, 5)) = 0 Then
                                    NamaeChk = CadData(i, 5)
                                End If
                                If NamaeChk = "Bal" Then
                                Else
                                    ' The moments use the centroid, the truncated mean of the
                                    ' three vertices, times the area ÷ 10000, matching the
                                    ' rectangle scale. Sx adds Fix(Menseki/100)/100, which is 600
                                    ' for 6,000,000.
                                    Sy(CadData(i, 8)) = Sy(CadData(i, 8)) + (Menseki * Fix(((aaaX(0) + aaaX(1) + aaaX(2)) / 3))) / 10000
                                    Sy0(CadData(i, 8)) = Sy0(CadData(i, 8)) + (Menseki * Fix(((aaaY(0) + aaaY(1) + aaaY(2)) / 3))) / 10000
                                    Sx(CadData(i, 8)) = Sx(CadData(i, 8)) + (Fix(Menseki / 100)) / 100
                                    SumYukaMenseki(CadData(i, 8)) = Sx(CadData(i, 8))
                                    If CadData(i, 15) <> 2 Then
                                        NamaeChk = ""
                                        If Val(CadData(i, 5)) = 0 Then
                                            NamaeChk = CadData(i, 5)
                                        End If
                                    End If
                                End If
                                ' Triangle rows put 0 in column 0 and the three vertices as text
                                ' in column 1, each coordinate divided by 1000. Vertices (0,0),
                                ' (4000,0), (0,3000) give "(0,0)(4,0)(0,3)". Columns 2 and 3 hold
                                ' the truncated centroid, here (1333, 1000).
                                Select Case CadData(i, 8)
                                    Case 1
                                        YukaMaisu(1) = YukaMaisu(1) + 1
                                        YukaSyuturyokuData1(YukaMaisu(1), 0) = 0
                                        YukaSyuturyokuData1(YukaMaisu(1), 1) = "(" & aaaX(0) / 1000 & "," & aaaY(0) / 1000 & ")(" & aaaX(1) / 1000 & "," & aaaY(1) / 1000 & ")(" & aaaX(2) / 1000 & "," & aaaY(2) / 1000 & ")"
                                        YukaSyuturyokuData1(YukaMaisu(1), 2) = Fix(((aaaX(0) + aaaX(1) + aaaX(2)) / 3))
                                        YukaSyuturyokuData1(YukaMaisu(1), 3) = Fix(((aaaY(0) + aaaY(1) + aaaY(2)) / 3))
                                        NamaeChk = ""
                                        If Val(CadData(i, 5)) = 0 Then
                                            NamaeChk = CadData(i, 5)
                                        End If
                                        ' Column 4 is Fix(Menseki/100)/10000, which is 6 for the
                                        ' example. For "Bal" the area is scaled by 0.4 before
                                        ' truncation, giving 2.4.
                                        If NamaeChk = "Bal" Then
                                            YukaSyuturyokuData1(YukaMaisu(1), 4) = Fix(0.4 * Menseki / 100) / 10000
                                        Else
                                            YukaSyuturyokuData1(YukaMaisu(1), 4) = Fix(Menseki / 100) / 10000
                                        End If
                                        YukaSyuturyokuData1(YukaMaisu(1), 5) = CadData(i, 0)
                                        ' Column 6 is computed from the stored column 4 and
                                        ' centroid, so the example gives Fix(6 × 1333)/1000 =
                                        ' 7.998. Column 7 gives Fix(6 × 1000)/1000 = 6.
                                        YukaSyuturyokuData1(YukaMaisu(1), 6) = Fix(YukaSyuturyokuData1(YukaMaisu(1), 4) * YukaSyuturyokuData1(YukaMaisu(1), 2)) / 1000
                                        YukaSyuturyokuData1(YukaMaisu(1), 7) = Fix(YukaSyuturyokuData1(YukaMaisu(1), 4) * YukaSyuturyokuData1(YukaMaisu(1), 3)) / 1000
                                        YukaSyuturyokuData1(YukaMaisu(1), 8) = CadData(i, 5)
                                        YukaSyuturyokuData1(YukaMaisu(1), 9) = CadData(i, 15)

                                    Case 2
                                        ' Level 2 triangle row, same layout and arithmetic as
                                        ' table 1.
                                        YukaMaisu(2) = YukaMaisu(2) + 1
                                        YukaSyuturyokuData2(YukaMaisu(2), 0) = 0
                                        YukaSyuturyokuData2(YukaMaisu(2), 1) = "(" & aaaX(0) / 1000 & "," & aaaY(0) / 1000 & ")(" & aaaX(1) / 1000 & "," & aaaY(1) / 1000 & ")(" & aaaX(2) / 1000 & "," & aaaY(2) / 1000 & ")"
                                        YukaSyuturyokuData2(YukaMaisu(2), 2) = Fix(((aaaX(0) + aaaX(1) + aaaX(2)) / 3))
                                        YukaSyuturyokuData2(YukaMaisu(2), 3) = Fix(((aaaY(0) + aaaY(1) + aaaY(2)) / 3))
                                        NamaeChk = ""
                                        If Val(CadData(i, 5)) = 0 Then
                                            NamaeChk = CadData(i, 5)
                                        End If
                                        If NamaeChk = "Bal" Then
                                            YukaSyuturyokuData2(YukaMaisu(2), 4) = Fix(0.4 * Menseki / 100) / 10000
                                        Else
                                            YukaSyuturyokuData2(YukaMaisu(2), 4) = Fix(Menseki / 100) / 10000
                                        End If
                                        YukaSyuturyokuData2(YukaMaisu(2), 5) = CadData(i, 0)
                                        YukaSyuturyokuData2(YukaMaisu(2), 6) = Fix(YukaSyuturyokuData2(YukaMaisu(2), 4) * YukaSyuturyokuData2(YukaMaisu(2), 2)) / 1000
                                        YukaSyuturyokuData2(YukaMaisu(2), 7) = Fix(YukaSyuturyokuData2(YukaMaisu(2), 4) * YukaSyuturyokuData2(YukaMaisu(2), 3)) / 1000
                                        YukaSyuturyokuData2(YukaMaisu(2), 8) = CadData(i, 5)
                                        YukaSyuturyokuData2(YukaMaisu(2), 9) = CadData(i, 15)
                                    Case 3
                                        ' Level 3 triangle row, same layout and arithmetic as
                                        ' table 1.
                                        YukaMaisu(3) = YukaMaisu(3) + 1
                                        YukaSyuturyokuData3(YukaMaisu(3), 0) = 0
                                        YukaSyuturyokuData3(YukaMaisu(3), 1) = "(" & aaaX(0) / 1000 & "," & aaaY(0) / 1000 & ")(" & aaaX(1) / 1000 & "," & aaaY(1) / 1000 & ")(" & aaaX(2) / 1000 & "," & aaaY(2) / 1000 & ")"
                                        YukaSyuturyokuData3(YukaMaisu(3), 2) = Fix(((aaaX(0) + aaaX(1) + aaaX(2)) / 3))
                                        YukaSyuturyokuData3(YukaMaisu(3), 3) = Fix(((aaaY(0) + aaaY(1) + aaaY(2)) / 3))
                                        NamaeChk = ""
                                        If Val(CadData(i, 5)) = 0 Then
                                            NamaeChk = CadData(i, 5)
                                        End If
                                        If NamaeChk = "Bal" Then
                                            YukaSyuturyokuData3(YukaMaisu(3), 4) = Fix(0.4 * Menseki / 100) / 10000
                                        Else
                                            YukaSyuturyokuData3(YukaMaisu(3), 4) = Fix(Menseki / 100) / 10000
                                        End If
                                        YukaSyuturyokuData3(YukaMaisu(3), 5) = CadData(i, 0)
                                        YukaSyuturyokuData3(YukaMaisu(3), 6) = Fix(YukaSyuturyokuData3(YukaMaisu(3), 4) * YukaSyuturyokuData3(YukaMaisu(3), 2)) / 1000
                                        YukaSyuturyokuData3(YukaMaisu(3), 7) = Fix(YukaSyuturyokuData3(YukaMaisu(3), 4) * YukaSyuturyokuData3(YukaMaisu(3), 3)) / 1000
                                        YukaSyuturyokuData3(YukaMaisu(3), 8) = CadData(i, 5)
                                        YukaSyuturyokuData3(YukaMaisu(3), 9) = CadData(i, 15)
                                End Select
                                ' The triangle's bounding box is built from its three vertices
                                ' into wxx1..wyy2. The extent update below reads these in place of
                                ' rectangle values, so this must run before it.
                                wxx1 = aaaX(0)
                                If wxx1 > aaaX(1) Then
                                    wxx1 = aaaX(1)
                                End If
                                If wxx1 > aaaX(2) Then
                                    wxx1 = aaaX(2)
                                End If
                                wxx2 = aaaX(0)
                                If wxx2 < aaaX(1) Then
                                    wxx2 = aaaX(1)
                                End If
                                If wxx2 < aaaX(2) Then
                                    wxx2 = aaaX(2)
                                End If
                                wyy1 = aaaY(0)
                                If wyy1 > aaaY(1) Then
                                    wyy1 = aaaY(1)
                                End If
                                If wyy1 > aaaY(2) Then
                                    wyy1 = aaaY(2)
                                End If
                                wyy2 = aaaY(0)
                                If wyy2 < aaaY(1) Then
                                    wyy2 = aaaY(1)
                                End If
                                If wyy2 < aaaY(2) Then
                                    wyy2 = aaaY(2)
                                End If
                                NamaeChk = ""
                                If Val(CadData(i, 5)) = 0 Then
                                    NamaeChk = CadData(i, 5)
                                End If
                                ' Extent update as in the rectangle pass, skipped for "Bal". It
                                ' uses the triangle's box, not its centroid.
                                If NamaeChk <> "Bal" Then
                                    If SanteiMax(1, CadData(i, 8)) = CadData(i, 8) Then
                                        MaxWidthX1(CadData(i, 8)) = wxx1
                                        SanteiMax(1, CadData(i, 8)) = 0
                                    Else
                                        If MaxWidthX1(CadData(i, 8)) > wxx1 Then
                                            MaxWidthX1(CadData(i, 8)) = wxx1
                                        End If
                                    End If
                                    If SanteiMax(2, CadData(i, 8)) = CadData(i, 8) Then
                                        MaxWidthX2(CadData(i, 8)) = wxx2
                                        SanteiMax(2, CadData(i, 8)) = 0
                                    Else
                                        If MaxWidthX2(CadData(i, 8)) < wxx2 Then
                                            MaxWidthX2(CadData(i, 8)) = wxx2
                                        End If
                                    End If
                                    If SanteiMax(3, CadData(i, 8)) = CadData(i, 8) Then
                                        MaxWidthY1(CadData(i, 8)) = wyy1
                                        SanteiMax(3, CadData(i, 8)) = 0
                                    Else
                                        If MaxWidthY1(CadData(i, 8)) > wyy1 Then
                                            MaxWidthY1(CadData(i, 8)) = wyy1
                                        End If
                                    End If
                                    If SanteiMax(4, CadData(i, 8)) = CadData(i, 8) Then
                                        MaxWidthY2(CadData(i, 8)) = wyy2
                                        SanteiMax(4, CadData(i, 8)) = 0
                                    Else
                                        If MaxWidthY2(CadData(i, 8)) < wyy2 Then
                                            MaxWidthY2(CadData(i, 8)) = wyy2
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    ElseIf CadData(i, 9) = j And CadData(i, 0) = 5 And CadData(i, 11) = 0 Then
                        ' Column 11 zero: same vertex collection as the sized branch, but the area
                        ' is computed from the coordinates.
                        Count3 = Count3 + 1
                        If Count3 = 1 Then
                            aaaX(0) = CadData(i, 1)
                            aaaY(0) = CadData(i, 2)
                            aaaX(3) = CadData(i, 1)
                            aaaY(3) = CadData(i, 2)
                        ElseIf Count3 = 2 Then
                            aaaX(1) = CadData(i, 1)
                            aaaY(1) = CadData(i, 2)
                        Else
                            If Count3 = 3 Then
                                aaaX(2) = CadData(i, 1)
                                aaaY(2) = CadData(i, 2)
                            End If
                            ' Half the absolute cross product of edges v0→v1 and v0→v2, truncated.
                            ' For (0,0), (4000,0), (0,3000) it is |4000×3000 − 0×0|/2 = 6,000,000.
                            ' The absolute value makes vertex order irrelevant, and three
                            ' collinear points give 0, which falls under the threshold and is
                            ' erased.
                            Menseki = Fix(Math.Abs((aaaX(1) - aaaX(0)) * (aaaY(2) - aaaY(0)) - (aaaX(2) - aaaX(0)) * (aaaY(1) - aaaY(0))) / 2)
                            If Menseki < 10000 Then
                                For j2 As Integer = 0 To 38
                                    CadData(i, j2) = 0
                                Next
                                Exit For
                            Else
                                NamaeChk = ""
                                If Val(CadData(i, 5)) = 0 Then
                                    NamaeChk = CadData(i, 5)
                                End If
                                If NamaeChk = "Bal" Then
                                Else
                                    ' Totals are accumulated exactly as in the sized triangle
                                    ' branch, so both kinds of triangle share the Sx, Sy and Sy0
                                    ' scales.
                                    Sy(CadData(i, 8)) = Sy(CadData(i, 8)) + (Menseki * Fix(((aaaX(0) + aaaX(1) + aaaX(2)) / 3))) / 10000
                                    Sy0(CadData(i, 8)) = Sy0(CadData(i, 8)) + (Menseki * Fix(((aaaY(0) + aaaY(1) + aaaY(2)) / 3))) / 10000
                                    Sx(CadData(i, 8)) = Sx(CadData(i, 8)) + (Fix(Menseki / 100)) / 100
                                    SumYukaMenseki(CadData(i, 8)) = Sx(CadData(i, 8))
                                    If CadData(i, 15) <> 2 Then
                                        NamaeChk = ""
                                        If Val(CadData(i, 5)) = 0 Then
                                            NamaeChk = CadData(i, 5)
                                        End If
                                    End If
                                End If
                                ' Output rows follow the sized triangle layout. The vertex text,
                                ' centroid and area columns come from the same aaaX and aaaY
                                ' values.
                                Select Case CadData(i, 8)
                                    Case 1
                                        YukaMaisu(1) = YukaMaisu(1) + 1
                                        YukaSyuturyokuData1(YukaMaisu(1), 0) = 0
                                        YukaSyuturyokuData1(YukaMaisu(1), 1) = "(" & aaaX(0) / 1000 & "," & aaaY(0) / 1000 & ")(" & aaaX(1) / 1000 & "," & aaaY(1) / 1000 & ")(" & aaaX(2) / 1000 & "," & aaaY(2) / 1000 & ")"
                                        YukaSyuturyokuData1(YukaMaisu(1), 2) = Fix(((aaaX(0) + aaaX(1) + aaaX(2)) / 3))
                                        YukaSyuturyokuData1(YukaMaisu(1), 3) = Fix(((aaaY(0) + aaaY(1) + aaaY(2)) / 3))
                                        NamaeChk = ""
                                        If Val(CadData(i, 5)) = 0 Then
                                            NamaeChk = CadData(i, 5)
                                        End If
                                        If NamaeChk = "Bal" Then
                                            YukaSyuturyokuData1(YukaMaisu(1), 4) = Fix(0.4 * Menseki / 100) / 10000
                                        Else
                                            YukaSyuturyokuData1(YukaMaisu(1), 4) = Fix(Menseki / 100) / 10000
                                        End If
                                        YukaSyuturyokuData1(YukaMaisu(1), 5) = CadData(i, 0)
                                        ' Column 6 and column 7 again multiply the stored column-4
                                        ' area by the centroid and divide by 1000 after
                                        ' truncation.
                                        YukaSyuturyokuData1(YukaMaisu(1), 6) = Fix(YukaSyuturyokuData1(YukaMaisu(1), 4) * YukaSyuturyokuData1(YukaMaisu(1), 2)) / 1000
                                        YukaSyuturyokuData1(YukaMaisu(1), 7) = Fix(YukaSyuturyokuData1(YukaMaisu(1), 4) * YukaSyuturyokuData1(YukaMaisu(1), 3)) / 1000
                                        YukaSyuturyokuData1(YukaMaisu(1), 8) = CadData(i, 5)
                                        YukaSyuturyokuData1(YukaMaisu(1), 9) = CadData(i, 15)

                                    Case 2
                                        YukaMaisu(2) = YukaMaisu(2) + 1
                                        YukaSyuturyokuData2(YukaMaisu(2), 0) = 0
                                        YukaSyuturyokuData2(YukaMaisu(2), 1) = "(" & aaaX(0) / 1000 & "," & aaaY(0) / 1000 & ")(" & aaaX(1) / 1000 & "," & aaaY(1) / 1000 & ")(" & aaaX(2) / 1000 & "," & aaaY(2) / 1000 & ")"
                                        YukaSyuturyokuData2(YukaMaisu(2), 2) = Fix(((aaaX(0) + aaaX(1) + aaaX(2)) / 3))
                                        YukaSyuturyokuData2(YukaMaisu(2), 3) = Fix(((aaaY(0) + aaaY(1) + aaaY(2)) / 3))
                                        NamaeChk = ""
                                        If Val(CadData(i, 5)) = 0 Then
                                            NamaeChk = CadData(i, 5)
                                        End If
                                        If NamaeChk = "Bal" Then
                                            YukaSyuturyokuData2(YukaMaisu(2), 4) = Fix(0.4 * Menseki / 100) / 10000
                                        Else
                                            YukaSyuturyokuData2(YukaMaisu(2), 4) = Fix(Menseki / 100) / 10000
                                        End If
                                        YukaSyuturyokuData2(YukaMaisu(2), 5) = CadData(i, 0)
                                        YukaSyuturyokuData2(YukaMaisu(2), 6) = Fix(YukaSyuturyokuData2(YukaMaisu(2), 4) * YukaSyuturyokuData2(YukaMaisu(2), 2)) / 1000
                                        YukaSyuturyokuData2(YukaMaisu(2), 7) = Fix(YukaSyuturyokuData2(YukaMaisu(2), 4) * YukaSyuturyokuData2(YukaMaisu(2), 3)) / 1000
                                        YukaSyuturyokuData2(YukaMaisu(2), 8) = CadData(i, 5)
                                        YukaSyuturyokuData2(YukaMaisu(2), 9) = CadData(i, 15)
                                    Case 3
                                        YukaMaisu(3) = YukaMaisu(3) + 1
                                        YukaSyuturyokuData3(YukaMaisu(3), 0) = 0
                                        YukaSyuturyokuData3(YukaMaisu(3), 1) = "(" & aaaX(0) / 1000 & "," & aaaY(0) / 1000 & ")(" & aaaX(1) / 1000 & "," & aaaY(1) / 1000 & ")(" & aaaX(2) / 1000 & "," & aaaY(2) / 1000 & ")"
                                        YukaSyuturyokuData3(YukaMaisu(3), 2) = Fix(((aaaX(0) + aaaX(1) + aaaX(2)) / 3))
                                        YukaSyuturyokuData3(YukaMaisu(3), 3) = Fix(((aaaY(0) + aaaY(1) + aaaY(2)) / 3))
                                        NamaeChk = ""
                                        If Val(CadData(i, 5)) = 0 Then
                                            NamaeChk = CadData(i, 5)
                                        End If
                                        If NamaeChk = "Bal" Then
                                            YukaSyuturyokuData3(YukaMaisu(3), 4) = Fix(0.4 * Menseki / 100) / 10000
                                        Else
                                            YukaSyuturyokuData3(YukaMaisu(3), 4) = Fix(Menseki / 100) / 10000
                                        End If
                                        YukaSyuturyokuData3(YukaMaisu(3), 5) = CadData(i, 0)
                                        YukaSyuturyokuData3(YukaMaisu(3), 6) = Fix(YukaSyuturyokuData3(YukaMaisu(3), 4) * YukaSyuturyokuData3(YukaMaisu(3), 2)) / 1000
                                        YukaSyuturyokuData3(YukaMaisu(3), 7) = Fix(YukaSyuturyokuData3(YukaMaisu(3), 4) * YukaSyuturyokuData3(YukaMaisu(3), 3)) / 1000
                                        YukaSyuturyokuData3(YukaMaisu(3), 8) = CadData(i, 5)
                                        YukaSyuturyokuData3(YukaMaisu(3), 9) = CadData(i, 15)
                                End Select
                                ' The bounding box of the computed triangle becomes wxx1..wyy2 for
                                ' the level extents.
                                wxx1 = aaaX(0)
                                If wxx1 > aaaX(1) Then
                                    wxx1 = aaaX(1)
                                End If
                                If wxx1 > aaaX(2) Then
                                    wxx1 = aaaX(2)
                                End If
                                wxx2 = aaaX(0)
                                If wxx2 < aaaX(1) Then
                                    wxx2 = aaaX(1)
                                End If
                                If wxx2 < aaaX(2) Then
                                    wxx2 = aaaX(2)
                                End If
                                wyy1 = aaaY(0)
                                If wyy1 > aaaY(1) Then
                                    wyy1 = aaaY(1)
                                End If
                                If wyy1 > aaaY(2) Then
                                    wyy1 = aaaY(2)
                                End If
                                wyy2 = aaaY(0)
                                If wyy2 < aaaY(1) Then
                                    wyy2 = aaaY(1)
                                End If
                                If wyy2 < aaaY(2) Then
                                    wyy2 = aaaY(2)
                                End If
                                NamaeChk = ""
                                If Val(CadData(i, 5)) = 0 Then
                                    NamaeChk = CadData(i, 5)
                                End If
                                ' Extents for triangles not labelled "Bal", using the first-time
                                ' flags shared with the rectangle pass. A level's first shape,
                                ' rectangle or triangle, seeds them.
                                If NamaeChk <> "Bal" Then
                                    If SanteiMax(1, CadData(i, 8)) = CadData(i, 8) Then
                                        MaxWidthX1(CadData(i, 8)) = wxx1
                                        SanteiMax(1, CadData(i, 8)) = 0
                                    Else
                                        If MaxWidthX1(CadData(i, 8)) > wxx1 Then
                                            MaxWidthX1(CadData(i, 8)) = wxx1
                                        End If
                                    End If
                                    If SanteiMax(2, CadData(i, 8)) = CadData(i, 8) Then
                                        MaxWidthX2(CadData(i, 8)) = wxx2
                                        SanteiMax(2, CadData(i, 8)) = 0
                                    Else
                                        If MaxWidthX2(CadData(i, 8)) < wxx2 Then
                                            MaxWidthX2(CadData(i, 8)) = wxx2
                                        End If
                                    End If
                                    If SanteiMax(3, CadData(i, 8)) = CadData(i, 8) Then
                                        MaxWidthY1(CadData(i, 8)) = wyy1
                                        SanteiMax(3, CadData(i, 8)) = 0
                                    Else
                                        If MaxWidthY1(CadData(i, 8)) > wyy1 Then
                                            MaxWidthY1(CadData(i, 8)) = wyy1
                                        End If
                                    End If
                                    If SanteiMax(4, CadData(i, 8)) = CadData(i, 8) Then
                                        MaxWidthY2(CadData(i, 8)) = wyy2
                                        SanteiMax(4, CadData(i, 8)) = 0
                                    Else
                                        If MaxWidthY2(CadData(i, 8)) < wyy2 Then
                                            MaxWidthY2(CadData(i, 8)) = wyy2
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        End If
        ' Converts each level's total from the Sx scale. Adding 0.9999 and taking Fix rounds any
        ' fractional part up to the next whole number, then /100 brings it to the column-4 scale.
        ' For example, 601.1 becomes Fix(602.0999) = 602, giving 6.02, while 600 stays at 6. Only
        ' levels 1 to 3 are converted.
        For i = 1 To 3
            SumYukaMenseki(i) = Fix(SumYukaMenseki(i) + 0.9999) / 100
        Next i

    End Sub

End Class
