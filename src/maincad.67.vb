' Rejects or clears duplicate entries in the CadData table, where each row holds 30 numeric
' columns: column 0 is a type code, columns 1 to 4 hold coordinates, and column 8 is compared with
' Kaisu. HasiraSeiri and TareKabeSeiri compare only the newest row, at index LineCount, with
' earlier rows. On a match they warn, zero that row and decrement LineCount, so they must run
' right after a row is appended. HasiraSeiri handles type 6 point entries, TareKabeSeiri handles
' type 74 and 75 segments, and HasiraSeiri2 sweeps the whole table, zeroing older type 6
' duplicates in place. Coordinate matches allow a SakuzuGosa tolerance.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub HasiraSeiri()
        '柱　重複なら後から入力分削除。MeMode=1
        If LineCount < 2 Then Exit Sub
        For i As Integer = 1 To LineCount - 1
            ' The newest row's own type code is not tested here; only the earlier row must be type
            ' 6 with column 8 equal to Kaisu.
            If CadData(i, 0) = 6 And CadData(i, 8) = Kaisu Then
                ' Both coordinates (columns 2 and 1) must lie within plus or minus SakuzuGosa of
                ' the earlier row's, so a square window of side 2 times SakuzuGosa counts as the
                ' same spot.
                If CadData(LineCount, 2) >= CadData(i, 2) - SakuzuGosa And CadData(LineCount, 2) <= CadData(i, 2) + SakuzuGosa Then
                    If CadData(LineCount, 1) >= CadData(i, 1) - SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 1) + SakuzuGosa Then
                        System.Windows.Forms.MessageBox.Show("既入力柱と重複するので、無視します。", "注意", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        ' Clearing all 30 columns before shrinking LineCount leaves the freed slot
                        ' zeroed for the next append.
                        For j As Integer = 0 To 29
                            CadData(LineCount, j) = 0
                        Next
                        LineCount = LineCount - 1
                        Exit Sub
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unlike HasiraSeiri, LineCount is never changed here; cleared rows stay in the table with
    ''' type code 0.
    ''' </summary>
    Private Sub HasiraSeiri2()
        '柱　重複なら古い分削除。MeMode=1
        If LineCount < 2 Then Exit Sub
        For i As Integer = LineCount To 2 Step -1
            ' Scanning j downward from i - 1 finds the nearest older row first.
            For j As Integer = i - 1 To 1 Step -1
                ' Rows are matched by equal column 8 values rather than by Kaisu, so every level
                ' in the table is processed.
                If CadData(i, 0) = 6 And CadData(j, 0) = 6 And CadData(i, 8) = CadData(j, 8) Then
                    If CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 2) + SakuzuGosa Then
                        If CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 1) + SakuzuGosa Then
                            For k As Integer = 0 To 29
                                CadData(j, k) = 0
                            Next
                            ' Leaves only the inner loop, so at most one older row is cleared for
                            ' each i. A zeroed row has type 0 and is skipped when the outer loop
                            ' reaches it.
                            Exit For
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    Private Sub TareKabeSeiri()
        '垂れ壁　重複なら後から入力分削除。MeMode=1 → 2014/03/27てきとに
        If LineCount < 2 Then Exit Sub
        Dim aIchi As Object
        Dim bIchi As Object
        For i As Integer = 1 To LineCount - 1
            ' Only earlier type 74 or 75 rows on the current Kaisu are considered; the newest
            ' row's type is not checked.
            If (CadData(i, 0) = 74 Or CadData(i, 0) = 75) And CadData(i, 8) = Kaisu Then
                ' Horizontal case: both segments have equal y at both ends (columns 2 and 4), and
                ' their y values agree within SakuzuGosa.
                If CadData(LineCount, 2) = CadData(LineCount, 4) And CadData(i, 2) = CadData(i, 4) And CadData(LineCount, 2) >= CadData(i, 2) - SakuzuGosa And CadData(LineCount, 2) <= CadData(i, 2) + SakuzuGosa Then
                    ' The x range tests treat column 1 as the lower end and column 3 as the upper.
                    ' The shrunken bounds mean segments that only touch end to end pass. With
                    ' tolerance 1, an existing 0 to 1000 and a new 1000 to 2000 match none of the
                    ' four tests, but a new 500 to 1500 hits this one.
                    If CadData(LineCount, 1) >= CadData(i, 1) + SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 3) - SakuzuGosa Then GoTo TareKabeKousa
                    If CadData(LineCount, 3) >= CadData(i, 1) + SakuzuGosa And CadData(LineCount, 3) <= CadData(i, 3) - SakuzuGosa Then GoTo TareKabeKousa
                    ' Containment in either direction, with bounds widened by SakuzuGosa, also
                    ' counts as overlap.
                    If CadData(LineCount, 1) >= CadData(i, 1) - SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 3) + SakuzuGosa And CadData(LineCount, 3) >= CadData(i, 1) - SakuzuGosa And CadData(LineCount, 3) <= CadData(i, 3) + SakuzuGosa Then GoTo TareKabeKousa
                    If CadData(i, 1) >= CadData(LineCount, 1) - SakuzuGosa And CadData(i, 1) <= CadData(LineCount, 3) + SakuzuGosa And CadData(i, 3) >= CadData(LineCount, 1) - SakuzuGosa And CadData(i, 3) <= CadData(LineCount, 3) + SakuzuGosa Then GoTo TareKabeKousa
                ElseIf CadData(LineCount, 1) = CadData(LineCount, 3) And CadData(i, 1) = CadData(i, 3) And CadData(LineCount, 1) >= CadData(i, 1) - SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 1) + SakuzuGosa Then
                    If CadData(LineCount, 2) >= CadData(i, 2) + SakuzuGosa And CadData(LineCount, 2) <= CadData(i, 4) - SakuzuGosa Then GoTo TareKabeKousa
                    If CadData(LineCount, 4) >= CadData(i, 2) + SakuzuGosa And CadData(LineCount, 4) <= CadData(i, 4) - SakuzuGosa Then GoTo TareKabeKousa
                    If CadData(LineCount, 2) >= CadData(i, 2) - SakuzuGosa And CadData(LineCount, 2) <= CadData(i, 4) + SakuzuGosa And CadData(LineCount, 4) >= CadData(i, 2) - SakuzuGosa And CadData(LineCount, 4) <= CadData(i, 4) + SakuzuGosa Then GoTo TareKabeKousa
                    If CadData(i, 2) >= CadData(LineCount, 2) - SakuzuGosa And CadData(i, 2) <= CadData(LineCount, 4) + SakuzuGosa And CadData(i, 4) >= CadData(LineCount, 2) - SakuzuGosa And CadData(i, 4) <= CadData(LineCount, 4) + SakuzuGosa Then GoTo TareKabeKousa
                Else
                    ' The diagonal test runs only when neither segment is horizontal or vertical,
                    ' so mixed pairs are never rejected.
                    If CadData(LineCount, 1) <> CadData(LineCount, 3) And CadData(LineCount, 2) <> CadData(LineCount, 4) And CadData(i, 1) <> CadData(i, 3) And CadData(i, 2) <> CadData(i, 4) Then
                        If CadData(LineCount, 1) < CadData(LineCount, 3) Then
                            ' Both branches give the same slope whichever end comes first. For
                            ' example, (0,0) to (100,50) and (100,50) to (0,0) both give 0.5.
                            aIchi = (CadData(LineCount, 4) - CadData(LineCount, 2)) / (CadData(LineCount, 3) - CadData(LineCount, 1))
                        Else
                            aIchi = (CadData(LineCount, 2) - CadData(LineCount, 4)) / (CadData(LineCount, 1) - CadData(LineCount, 3))
                        End If
                        If CadData(i, 1) < CadData(i, 3) Then
                            bIchi = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                        Else
                            bIchi = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                        End If
                        ' Slopes within 0.001 are treated as parallel.
                        If aIchi >= bIchi - 0.001 And aIchi <= bIchi + 0.001 Then
                            ' A new endpoint inside the existing x range must also sit on the
                            ' existing line within SakuzuGosa. The line's y is computed from the
                            ' existing start point and slope bIchi.
                            If CadData(LineCount, 1) >= CadData(i, 1) + SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 3) - SakuzuGosa Then
                                If CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * bIchi + CadData(i, 2) - SakuzuGosa And CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * bIchi + CadData(i, 2) + SakuzuGosa Then GoTo TareKabeKousa
                            ElseIf CadData(LineCount, 3) >= CadData(i, 1) + SakuzuGosa And CadData(LineCount, 3) <= CadData(i, 3) - SakuzuGosa Then
                                If CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * bIchi + CadData(i, 2) - SakuzuGosa And CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * bIchi + CadData(i, 2) + SakuzuGosa Then GoTo TareKabeKousa
                            ElseIf CadData(i, 1) >= CadData(LineCount, 1) - SakuzuGosa And CadData(i, 1) <= CadData(LineCount, 3) + SakuzuGosa And CadData(i, 3) >= CadData(LineCount, 1) - SakuzuGosa And CadData(i, 3) <= CadData(LineCount, 3) + SakuzuGosa Then
                                If CadData(i, 2) >= (CadData(i, 1) - CadData(LineCount, 1)) * aIchi + CadData(LineCount, 2) - SakuzuGosa And CadData(i, 2) <= (CadData(i, 1) - CadData(LineCount, 1)) * aIchi + CadData(LineCount, 2) + SakuzuGosa Then GoTo TareKabeKousa
                            End If
                        End If
                    End If
                End If
            End If
        Next
        Exit Sub
' Reached only by the GoTo statements above; the normal loop end exits before this label.
TareKabeKousa:
        System.Windows.Forms.MessageBox.Show("既入力垂れ壁と重複するので、無視します。", "注意", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
        For j As Integer = 0 To 29
            CadData(LineCount, j) = 0
        Next
        LineCount = LineCount - 1
    End Sub

End Class
