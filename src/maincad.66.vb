' Finds wall rows in the shared CadData table that repeat or overlap an earlier row, clears them,
' and counts how many were cleared for each value of column 8. KabeSeiri2 compares pairs of rows
' that both have 4 in column 0 and share the same column 8 and column 12 values. Column 12 chooses
' the test: 1 and 2 compare rows lying on one shared coordinate, and 3 and 4 compare sloped
' segments running from (column 1, column 2) to (column 3, column 4). SwapKabeEnds reverses a
' row's end points so that two sloped rows run the same way before they are tested.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares each row i with every lower-numbered row j using a tolerance of sk units. At the
    ''' first j that row i repeats or overlaps, row i is counted and then cleared. If no j matches,
    ''' row i is left unchanged.
    ''' </summary>
    Private Sub KabeSeiri2()
        Dim i, j As Integer
        Dim sk As Integer
        Dim flg As Boolean
        Dim Slopea, Slopeb
        Dim swp As Boolean
        ' Tolerance in coordinate units used by every comparison below. The checks that use "+ sk"
        ' on the low end and "- sk" on the high end shrink row j's range, so an end of row i must
        ' lie well inside row j to count.
        sk = 1
        ' The three counters start from zero on every call, so they report only the rows removed
        ' by this pass.
        JuhukukabeMaisu1 = 0
        JuhukukabeMaisu2 = 0
        JuhukukabeMaisu3 = 0
        If LineCount < 2 Then Exit Sub
        ' Scans from the last row downward against lower rows only, so the copy with the higher
        ' index is removed and the lower one is kept. A cleared row is never visited again as j,
        ' because later values of i are smaller than it.
        For i = LineCount To 2 Step -1
            For j = i - 1 To 1 Step -1
                flg = CadData(i, 0) = 4 And CadData(j, 0) = 4 And CadData(i, 8) = CadData(j, 8)
                If flg Then
                    flg = CadData(i, 12) = CadData(j, 12)
                    If flg Then
                        ' For type 1, column 2 must agree within sk. Columns 1 and 3 are treated
                        ' as the low and high ends of the span, so row j must have column 1 no
                        ' greater than column 3, or its range is empty.
                        If CadData(i, 12) = 1 And CadData(i, 2) >= CadData(j, 2) - sk And CadData(i, 2) <= CadData(j, 2) + sk Then
                            ' Example: row j spans 0 to 100 at 50 and row i spans 10 to 40 at
                            ' 50.5. Both ends of row i lie within -1 to 101, so row i is cleared.
                            If CadData(i, 1) >= CadData(j, 1) - sk And CadData(i, 1) <= CadData(j, 3) + sk And CadData(i, 3) >= CadData(j, 1) - sk And CadData(i, 3) <= CadData(j, 3) + sk Then GoTo Line10
                            If CadData(j, 1) >= CadData(i, 1) - sk And CadData(j, 1) <= CadData(i, 3) + sk And CadData(j, 3) >= CadData(i, 1) - sk And CadData(j, 3) <= CadData(i, 3) + sk Then GoTo Line10
                            ' Partial overlap: row i spanning 90 to 200 against row j spanning 0
                            ' to 100 matches here, because 90 lies between 1 and 99.
                            If CadData(i, 1) >= CadData(j, 1) + sk And CadData(i, 1) <= CadData(j, 3) - sk Then GoTo Line10
                            If CadData(i, 3) >= CadData(j, 1) + sk And CadData(i, 3) <= CadData(j, 3) - sk Then GoTo Line10
                        Else
                            ' Type 2 applies the same four tests as type 1, with columns 1 and 3
                            ' exchanged for columns 2 and 4.
                            If CadData(i, 12) = 2 And CadData(i, 1) >= CadData(j, 1) - sk And CadData(i, 1) <= CadData(j, 1) + sk Then
                                If CadData(i, 2) >= CadData(j, 2) - sk And CadData(i, 2) <= CadData(j, 4) + sk And CadData(i, 4) >= CadData(j, 2) - sk And CadData(i, 4) <= CadData(j, 4) + sk Then GoTo Line10
                                If CadData(j, 2) >= CadData(i, 2) - sk And CadData(j, 2) <= CadData(i, 4) + sk And CadData(j, 4) >= CadData(i, 2) - sk And CadData(j, 4) <= CadData(i, 4) + sk Then GoTo Line10
                                If CadData(i, 2) >= CadData(j, 2) + sk And CadData(i, 2) <= CadData(j, 4) - sk Then GoTo Line10
                                If CadData(i, 4) >= CadData(j, 2) + sk And CadData(i, 4) <= CadData(j, 4) - sk Then GoTo Line10
                            Else
                                If CadData(i, 12) = 3 Then
                                    Slopea = 0
                                    Slopeb = 0
                                    ' The slope is the rise from column 2 to column 4 over the run
                                    ' from column 1 to column 3. Rows are only compared when their
                                    ' slopes differ by at most 0.1.
                                    Slopea = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                                    Slopeb = (CadData(j, 4) - CadData(j, 2)) / (CadData(j, 3) - CadData(j, 1))
                                    flg = (Slopea >= Slopeb - 0.1 And Slopea <= Slopeb + 0.1) Or (Slopea <= Slopeb - 0.1 And Slopea >= Slopeb + 0.1)
                                    If flg Then
                                        ' Both ends of row i must lie strictly inside row j's
                                        ' range of column 1 values. Each end's second coordinate
                                        ' must also fall within sk of row j's line at that point.
                                        If CadData(i, 1) >= CadData(j, 1) + sk And CadData(i, 1) <= CadData(j, 3) - sk And CadData(i, 3) >= CadData(j, 1) + sk And CadData(i, 3) <= CadData(j, 3) - sk Then
                                            ' Example: row j runs from (0,0) to (100,50), so
                                            ' Slopeb is 0.5. For row i running from (20,10) to
                                            ' (60,30), the line predicts 10 at 20 and 30 at 60, so
                                            ' row i is cleared.
                                            If CadData(i, 2) >= (CadData(i, 1) - CadData(j, 1)) * Slopeb + CadData(j, 2) - sk And CadData(i, 2) <= (CadData(i, 1) - CadData(j, 1)) * Slopeb + CadData(j, 2) + sk And CadData(i, 4) >= (CadData(i, 3) - CadData(j, 1)) * Slopeb + CadData(j, 2) - sk And CadData(i, 4) <= (CadData(i, 3) - CadData(j, 1)) * Slopeb + CadData(j, 2) + sk Then GoTo Line10
                                        End If
                                        If CadData(j, 1) >= CadData(i, 1) + sk And CadData(j, 1) <= CadData(i, 3) - sk And CadData(j, 3) >= CadData(i, 1) + sk And CadData(j, 3) <= CadData(i, 3) - sk Then
                                            ' The reverse containment test: row j lies on row i's
                                            ' line. Slopeb is reused here, which works because the
                                            ' slopes already agree within 0.1.
                                            If CadData(j, 2) >= (CadData(j, 1) - CadData(i, 1)) * Slopeb + CadData(i, 2) - sk And CadData(j, 2) <= (CadData(j, 1) - CadData(i, 1)) * Slopeb + CadData(i, 2) + sk And CadData(j, 4) >= (CadData(j, 3) - CadData(i, 1)) * Slopeb + CadData(i, 2) - sk And CadData(j, 4) <= (CadData(j, 3) - CadData(i, 1)) * Slopeb + CadData(i, 2) + sk Then GoTo Line10
                                        End If
                                        ' A match here needs only one end of row i on row j's
                                        ' line, which catches segments that partly overlap.
                                        If CadData(i, 1) >= CadData(j, 1) + sk And CadData(i, 1) <= CadData(j, 3) - sk Then
                                            If CadData(i, 2) >= (CadData(i, 1) - CadData(j, 1)) * Slopeb + CadData(j, 2) - sk And CadData(i, 2) <= (CadData(i, 1) - CadData(j, 1)) * Slopeb + CadData(j, 2) + sk Then GoTo Line10
                                        End If
                                        If CadData(i, 3) >= CadData(j, 1) + sk And CadData(i, 3) <= CadData(j, 3) - sk Then
                                            If CadData(i, 4) >= (CadData(i, 3) - CadData(j, 1)) * Slopeb + CadData(j, 2) - sk And CadData(i, 4) <= (CadData(i, 3) - CadData(j, 1)) * Slopeb + CadData(j, 2) + sk Then GoTo Line10
                                        End If
                                    End If
                                Else
                                    If CadData(i, 12) = 4 Then
                                        Slopea = 0
                                        Slopeb = 0
                                        ' Row i is turned to run the same way as row j for the tests
                                        ' below, and turned back afterwards when it is kept.
                                        swp = (CadData(i, 1) < CadData(i, 3)) <> (CadData(j, 1) < CadData(j, 3))
                                        If swp Then SwapKabeEnds(i)
                                        ' After the optional swap, both rows run the same way.
                                        ' This branch handles both rows running toward larger
                                        ' column 1 values. The Else branch handles the opposite
                                        ' direction, including rows whose column 1 and column 3
                                        ' are equal.
                                        flg = CadData(i, 1) < CadData(i, 3) And CadData(j, 1) < CadData(j, 3)
                                        If flg Then
                                            Slopea = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                                            Slopeb = (CadData(j, 4) - CadData(j, 2)) / (CadData(j, 3) - CadData(j, 1))
                                            flg = (Slopea >= Slopeb - 0.1 And Slopea <= Slopeb + 0.1) Or (Slopea <= Slopeb - 0.1 And Slopea >= Slopeb + 0.1)
                                            If flg Then
                                                If CadData(i, 1) >= CadData(j, 1) + sk And CadData(i, 1) <= CadData(j, 3) - sk And CadData(i, 3) >= CadData(j, 1) + sk And CadData(i, 3) <= CadData(j, 3) - sk Then
                                                    If CadData(i, 2) >= (CadData(i, 1) - CadData(j, 1)) * Slopeb + CadData(j, 2) - sk And CadData(i, 2) <= (CadData(i, 1) - CadData(j, 1)) * Slopeb + CadData(j, 2) + sk And CadData(i, 4) >= (CadData(i, 3) - CadData(j, 1)) * Slopeb + CadData(j, 2) - sk And CadData(i, 4) <= (CadData(i, 3) - CadData(j, 1)) * Slopeb + CadData(j, 2) + sk Then GoTo Line10
                                                End If
                                                If CadData(j, 1) >= CadData(i, 1) + sk And CadData(j, 1) <= CadData(i, 3) - sk And CadData(j, 3) >= CadData(i, 1) + sk And CadData(j, 3) <= CadData(i, 3) - sk Then
                                                    If CadData(j, 2) >= (CadData(j, 1) - CadData(i, 1)) * Slopeb + CadData(i, 2) - sk And CadData(j, 2) <= (CadData(j, 1) - CadData(i, 1)) * Slopeb + CadData(i, 2) + sk And CadData(j, 4) >= (CadData(j, 3) - CadData(i, 1)) * Slopeb + CadData(i, 2) - sk And CadData(j, 4) <= (CadData(j, 3) - CadData(i, 1)) * Slopeb + CadData(i, 2) + sk Then GoTo Line10
                                                End If
                                                If CadData(i, 1) >= CadData(j, 1) + sk And CadData(i, 1) <= CadData(j, 3) - sk Then
                                                    If CadData(i, 2) >= (CadData(i, 1) - CadData(j, 1)) * Slopeb + CadData(j, 2) - sk And CadData(i, 2) <= (CadData(i, 1) - CadData(j, 1)) * Slopeb + CadData(j, 2) + sk Then GoTo Line10
                                                End If
                                                If CadData(i, 3) >= CadData(j, 1) + sk And CadData(i, 3) <= CadData(j, 3) - sk Then
                                                    If CadData(i, 4) >= (CadData(i, 3) - CadData(j, 1)) * Slopeb + CadData(j, 2) - sk And CadData(i, 4) <= (CadData(i, 3) - CadData(j, 1)) * Slopeb + CadData(j, 2) + sk Then GoTo Line10
                                                End If
                                            End If
                                        Else
                                            ' For rows running toward smaller column 1 values,
                                            ' column 3 is the low end, so the line is anchored at
                                            ' row j's (column 3, column 4) end.
                                            Slopea = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                                            Slopeb = (CadData(j, 2) - CadData(j, 4)) / (CadData(j, 1) - CadData(j, 3))
                                            flg = (Slopea >= Slopeb - 0.1 And Slopea <= Slopeb + 0.1) Or (Slopea <= Slopeb - 0.1 And Slopea >= Slopeb + 0.1)
                                            If flg Then
                                                ' These are the same four tests as the branch above,
                                                ' with the roles of the two ends exchanged. For
                                                ' example, row j from (100,50) to (0,0) and row i
                                                ' from (60,30) to (20,10) match through the anchor
                                                ' (0,0) and a slope of 0.5.
                                                If CadData(i, 1) >= CadData(j, 3) + sk And CadData(i, 1) <= CadData(j, 1) - sk And CadData(i, 3) >= CadData(j, 3) + sk And CadData(i, 3) <= CadData(j, 1) - sk Then
                                                    If CadData(i, 4) >= (CadData(i, 3) - CadData(j, 3)) * Slopeb + CadData(j, 4) - sk And CadData(i, 4) <= (CadData(i, 3) - CadData(j, 3)) * Slopeb + CadData(j, 4) + sk And CadData(i, 2) >= (CadData(i, 1) - CadData(j, 3)) * Slopeb + CadData(j, 4) - sk And CadData(i, 2) <= (CadData(i, 1) - CadData(j, 3)) * Slopeb + CadData(j, 4) + sk Then GoTo Line10
                                                End If
                                                If CadData(j, 3) >= CadData(i, 3) + sk And CadData(j, 3) <= CadData(i, 1) - sk And CadData(j, 1) >= CadData(i, 3) + sk And CadData(j, 1) <= CadData(i, 1) - sk Then
                                                    If CadData(j, 4) >= (CadData(j, 3) - CadData(i, 3)) * Slopeb + CadData(i, 4) - sk And CadData(j, 4) <= (CadData(j, 3) - CadData(i, 3)) * Slopeb + CadData(i, 4) + sk And CadData(j, 2) >= (CadData(j, 1) - CadData(i, 3)) * Slopeb + CadData(i, 4) - sk And CadData(j, 2) <= (CadData(j, 1) - CadData(i, 3)) * Slopeb + CadData(i, 4) + sk Then GoTo Line10
                                                End If
                                                If CadData(i, 3) >= CadData(j, 3) + sk And CadData(i, 3) <= CadData(j, 1) - sk Then
                                                    If CadData(i, 4) >= (CadData(i, 3) - CadData(j, 3)) * Slopeb + CadData(j, 4) - sk And CadData(i, 4) <= (CadData(i, 3) - CadData(j, 3)) * Slopeb + CadData(j, 4) + sk Then GoTo Line10
                                                End If
                                                If CadData(i, 1) >= CadData(j, 3) + sk And CadData(i, 1) <= CadData(j, 1) - sk Then
                                                    If CadData(i, 2) >= (CadData(i, 1) - CadData(j, 3)) * Slopeb + CadData(j, 4) - sk And CadData(i, 2) <= (CadData(i, 1) - CadData(j, 3)) * Slopeb + CadData(j, 4) + sk Then GoTo Line10
                                                End If
                                            End If
                                        End If
                                        ' Restores row i's original direction when no match jumped
                                        ' away. A matched row skips this step, but it is cleared
                                        ' anyway.
                                        If swp Then SwapKabeEnds(i)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next j
            ' Reached only when no lower row matched, so row i is kept and the removal step is
            ' skipped.
            GoTo Line20
Line10:
            ' Only column 8 values 1, 2 and 3 are counted. A row with any other value is still
            ' cleared but is not counted.
            If CadData(i, 8) = 1 Then JuhukukabeMaisu1 = JuhukukabeMaisu1 + 1
            If CadData(i, 8) = 2 Then JuhukukabeMaisu2 = JuhukukabeMaisu2 + 1
            If CadData(i, 8) = 3 Then JuhukukabeMaisu3 = JuhukukabeMaisu3 + 1
            ' Clearing all thirty columns also sets column 0 to 0, so the row no longer qualifies
            ' as type 4 for anything that reads CadData later.
            For j = 0 To 29
                CadData(i, j) = 0
            Next j
Line20:
        Next i
    End Sub

    ''' <summary>
    ''' Exchanges the row's two end points, (column 1, column 2) and (column 3, column 4), which
    ''' reverses its direction. Calling it twice on the same row restores the row, and KabeSeiri2
    ''' relies on this to undo its temporary swap.
    ''' </summary>
    Private Sub SwapKabeEnds(ByVal r As Integer)
        Dim t
        t = CadData(r, 1)
        CadData(r, 1) = CadData(r, 3)
        CadData(r, 3) = t
        t = CadData(r, 2)
        CadData(r, 2) = CadData(r, 4)
        CadData(r, 4) = t
    End Sub
End Class
