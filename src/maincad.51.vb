' Cleans up the shared CadData drawing table in place. In that table, rows 1 to LineCount each
' hold one element, column 0 is its type code, columns 1–4 are its coordinates and column 9 is its
' group number. DataSeiri first drops floor groups that are invalid or incomplete, along with
' quadrilateral and triangle groups, duplicate point elements and very short walls, and it also
' calls three other cleanup routines. It then packs the surviving rows to the front and resets
' LineCount. Finally it orders wall endpoints, snaps coordinates to one decimal, and renumbers
' walls and polygon groups, updating KabeCount, YukaGoseiCount, Kaku4Count and Kaku3Count.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text

Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' A row is deleted by zeroing its columns 0–29, so a zero type code marks a dead row until the
    ''' compaction step removes it.
    ''' </summary>
    Private Sub DataSeiri()
        Dim i, j, k, ii, jj, m As Integer
        ' Used only during compaction, and only its columns 0–29 are touched.
        Dim SeiriData(1001, 38) As Object
        Dim R1 As Boolean

        ' Becomes 1 when a short wall is deleted, which triggers the information message at
        ' KaineCheck.
        Dim Kaine As Integer
        Dim KainePoint As Integer
        ' Serves as a yes/no flag in the floor and renumbering passes and as a row counter in the
        ' polygon checks.
        Dim Kaine2 As Integer

        '*********************************
        '   地震床リスト整理  11'05'17
        '**********************************
        If YukaGoseiCount > 0 Then
            ' For each type-13 group, the first member row is the reference and each later member
            ' is tested against it.
            For ii = 1 To YukaGoseiCount
                KainePoint = 0
                Kaine2 = 0
                For i = 1 To LineCount
                    R1 = CadData(i, 0) = 13 And CadData(i, 9) = ii
                    If R1 = True Then
                        If KainePoint = 0 Then
                            KainePoint = i
                        Else
                            ' This is true when any coordinate of the row is more than GRID away
                            ' from the matching reference coordinate, so members lying near the
                            ' reference point pass without further checks.
                            R1 = Math.Abs(CadData(KainePoint, 1) - CadData(i, 1)) > GRID Or Math.Abs(CadData(KainePoint, 1) - CadData(i, 3)) > GRID Or Math.Abs(CadData(KainePoint, 2) - CadData(i, 2)) > GRID Or Math.Abs(CadData(KainePoint, 2) - CadData(i, 4)) > GRID
                            If R1 = True Then
                                ' And binds tighter than Or here, so the row passes if both its x
                                ' values equal the reference x, or both its y values equal the
                                ' reference y.
                                R1 = CadData(KainePoint, 1) = CadData(i, 1) And CadData(KainePoint, 1) = CadData(i, 3) Or CadData(KainePoint, 2) = CadData(i, 2) And CadData(KainePoint, 2) = CadData(i, 4)
                                If R1 = True Then
                                Else
                                    ' One member lies off the reference's vertical and horizontal
                                    ' lines, which marks the group as worth keeping.
                                    Kaine2 = 1
                                End If
                            End If
                        End If
                    End If
                Next i
                ' No member left those lines, so the whole group is deleted.
                If Kaine2 = 0 Then
                    For i = 1 To LineCount
                        R1 = CadData(i, 0) = 13 And CadData(i, 9) = ii
                        If R1 = True Then
                            For j = 0 To 29
                                CadData(i, j) = 0
                            Next j
                        End If
                    Next i
                End If
            Next ii
            ' ii is the next compact group number and jj scans old numbers 1 to 200. Each new
            ' number is never larger than the current jj, so a renumbered row is never picked up
            ' again by a later jj.
            ii = 1
            jj = 1
            Do
                Kaine2 = 0
                For i = 1 To LineCount
                    If jj <= YukaGoseiCount Then
                        R1 = CadData(i, 0) = 13 And CadData(i, 9) = jj
                    Else
                        R1 = CadData(i, 0) = 13 And CadData(i, 9) = jj
                    End If
                    If R1 = True Then
                        If jj <= YukaGoseiCount Then
                            ' For example, if old groups 1 and 3 survive out of 3, group 1 stays
                            ' 1, group 3 becomes 2, and YukaGoseiCount becomes 2.
                            CadData(i, 9) = ii
                            Kaine2 = 1
                        Else
                            ' Type-13 rows whose group number is above YukaGoseiCount but no more
                            ' than 200 are deleted.
                            For j = 0 To 29
                                CadData(i, j) = 0
                            Next j
                        End If
                    End If
                Next i
                If Kaine2 = 1 Then
                    ii = ii + 1
                End If
                jj = jj + 1
            Loop While jj <= 200   '11'06'08 50→200
            YukaGoseiCount = ii - 1
        End If  ' End of 地震床整理

        '********************************************
        If LineCount > 1000 Then LineCount = 1000
        ' These three routines run before the duplicate and length checks below and work on the
        ' same table, whose row count is capped at 1000 just above.
        If KabeJuhukuChk = True Then KabeSeiri2()
        HasiraSeiri2()

        TareKabeSeiri2()

        Kaine = 0
        For i = 1 To LineCount

            ' A type-201 row survives only if its column 25 matches column 11 of some type-4 row.
            ' Otherwise it is deleted.
            If CadData(i, 0) = 201 Then
                'find grid point=====
                For j = 1 To LineCount
                    If CadData(i, 25) = CadData(j, 11) And CadData(j, 0) = 4 Then
                        ' The jump skips the remaining type tests for this row.
                        GoTo nexti
                    End If
                Next j
                For k = 0 To 29
                    CadData(i, k) = 0
                Next k
            End If
            ' The test deletes a wall only when both its x span and its y span are under 100. A
            ' diagonal wall can therefore be somewhat longer than 100 and still be removed.
            If CadData(i, 0) = 4 Then
                'KABE
                If Math.Abs(CadData(i, 1) - CadData(i, 3)) < 100 And Math.Abs(CadData(i, 2) - CadData(i, 4)) < 100 Then
                    Kaine = 1
                    For k = 0 To 29
                        CadData(i, k) = 0
                    Next k
                End If
            End If
            If CadData(i, 0) = 6 Then
                'MADO
                For j = 1 To LineCount
                    ' The MADO rows are checked against walls only when TaiShindanKOHO is not 2
                    ' and columns 15 and 22 both evaluate to 0.
                    If TaiShindanKOHO <> 2 Then
                        If Val(CadData(i, 15)) = 0 And Val(CadData(i, 22)) = 0 Then
                            ' The MADO row is deleted when, within SakuzuGosa on both axes, its
                            ' point coincides with the start point of a type-4 or type-41 row that
                            ' has the same column 8.
                            If (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 8) = CadData(i, 8) And ((CadData(j, 1) - SakuzuGosa <= CadData(i, 1) And CadData(j, 1) + SakuzuGosa >= CadData(i, 1)) And (CadData(j, 2) - SakuzuGosa <= CadData(i, 2) And CadData(j, 2) + SakuzuGosa >= CadData(i, 2))) Then
                                For k = 0 To 29
                                    CadData(i, k) = 0
                                Next k
                            Else
                                ' The same check is made against that row's end point.
                                If (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 8) = CadData(i, 8) And ((CadData(j, 3) - SakuzuGosa <= CadData(i, 1) And CadData(j, 3) + SakuzuGosa >= CadData(i, 1)) And (CadData(j, 4) - SakuzuGosa <= CadData(i, 2) And CadData(j, 4) + SakuzuGosa >= CadData(i, 2))) Then
                                    For k = 0 To 29
                                        CadData(i, k) = 0
                                    Next k
                                End If
                            End If

                        End If
                    End If
                Next j

                ' Later type-6 rows with the same column 8 at the same point, within SakuzuGosa,
                ' count as duplicates and are deleted. The earlier row is the one kept.
                For j = i + 1 To LineCount
                    If CadData(j, 0) = 6 And CadData(j, 8) = CadData(i, 8) And ((CadData(j, 1) - SakuzuGosa <= CadData(i, 1) And CadData(j, 1) + SakuzuGosa >= CadData(i, 1)) And (CadData(j, 2) - SakuzuGosa <= CadData(i, 2) And CadData(j, 2) + SakuzuGosa >= CadData(i, 2))) Then
                        For k = 0 To 29
                            CadData(j, k) = 0
                        Next k
                    End If
                Next j
                ' The element is stored as a single point, so its end coordinates are made equal
                ' to its start coordinates.
                If CadData(i, 1) <> CadData(i, 3) Or CadData(i, 2) <> CadData(i, 4) Then
                    CadData(i, 3) = CadData(i, 1)
                    CadData(i, 4) = CadData(i, 2)
                End If
            End If
            If CadData(i, 0) = 8 Then
                'HEYA

                For j = i + 1 To LineCount
                    ' Unlike types 6 and 9, this duplicate test ignores column 8, so any two
                    ' type-8 rows at the same point are merged.
                    If CadData(j, 0) = 8 And ((CadData(j, 1) - SakuzuGosa <= CadData(i, 1) And CadData(j, 1) + SakuzuGosa >= CadData(i, 1)) And (CadData(j, 2) - SakuzuGosa <= CadData(i, 2) And CadData(j, 2) + SakuzuGosa >= CadData(i, 2))) Then
                        For k = 0 To 29
                            CadData(j, k) = 0
                        Next k
                    End If
                Next j
                If CadData(i, 1) <> CadData(i, 3) Or CadData(i, 2) <> CadData(i, 4) Then
                    CadData(i, 3) = CadData(i, 1)
                    CadData(i, 4) = CadData(i, 2)
                End If
            End If
            If CadData(i, 0) = 9 Then
                For j = i + 1 To LineCount
                    ' Type-9 duplicates must match in column 8 as well as in position.
                    If CadData(j, 0) = 9 And CadData(j, 8) = CadData(i, 8) And ((CadData(j, 1) - SakuzuGosa <= CadData(i, 1) And CadData(j, 1) + SakuzuGosa >= CadData(i, 1)) And (CadData(j, 2) - SakuzuGosa <= CadData(i, 2) And CadData(j, 2) + SakuzuGosa >= CadData(i, 2))) Then
                        For k = 0 To 29
                            CadData(j, k) = 0
                        Next k
                    End If
                Next j
                If CadData(i, 1) <> CadData(i, 3) Or CadData(i, 2) <> CadData(i, 4) Then
                    CadData(i, 3) = CadData(i, 1)
                    CadData(i, 4) = CadData(i, 2)
                End If
            End If
nexti:  Next i
        '*************************************************************
        '***  4角形　連続している物を探し出しデータに連番を入れる
        '      4角形削除のための設定
        '****************************************************************
        If Kaku4Count > 0 Then
            For k = 1 To Kaku4Count
                Kaine2 = 0
                For i = 1 To LineCount
                    ' Counts the rows of quadrilateral group k, which can be of type 2, 10 or 21.
                    If (CadData(i, 0) = 2 Or CadData(i, 0) = 10 Or CadData(i, 0) = 21) And CadData(i, 9) = k Then       '98'04'21
                        Kaine2 = Kaine2 + 1
                    End If
                Next i
                ' Any group without exactly four sides is deleted entirely.
                If Kaine2 <> 4 Then
                    For i = 1 To LineCount
                        If (CadData(i, 0) = 2 Or CadData(i, 0) = 10 Or CadData(i, 0) = 21) And CadData(i, 9) = k Then       '98'04'21
                            For j = 0 To 29
                                CadData(i, j) = 0
                            Next j
                        End If
                    Next i
                End If
            Next k
        End If
        '******************************************************
        '*************************************************************
        '***  3角形　連続している物を探し出しデータに連番を入れる
        '      3角形削除のための設定
        '****************************************************************
        If Kaku3Count > 0 Then
            For k = 1 To Kaku3Count
                Kaine2 = 0
                For i = 1 To LineCount
                    If (CadData(i, 0) = 5 Or CadData(i, 0) = 51) And CadData(i, 9) = k Then       '98'04'21
                        Kaine2 = Kaine2 + 1
                    End If
                Next i
                ' Triangle groups of type 5 or 51 are kept only when they have exactly three rows.
                If Kaine2 <> 3 Then
                    For i = 1 To LineCount
                        If (CadData(i, 0) = 5 Or CadData(i, 0) = 51) And CadData(i, 9) = k Then       '98'04'21
                            For j = 0 To 29
                                CadData(i, j) = 0
                            Next j
                        End If
                    Next i
                End If
            Next k
        End If
        '******************************************************

        '         *******************************************
        '        ***  壁単線方向反転
        '        ********************************************

        For i = 0 To 1001
            ' The table is cleared before copying, so rows past k stay zero.
            For j = 0 To 29
                SeiriData(i, j) = 0
            Next j
        Next i
        k = 0
        ' Live rows are copied in their original order into rows 1 to k, which drops the gaps left
        ' by deleted rows.
        For i = 1 To LineCount
            R1 = CadData(i, 0) <> 0
            If R1 = True Then
                k = k + 1
                For j = 0 To 29
                    SeiriData(k, j) = CadData(i, j)
                Next j
            End If
        Next i

        ' Row 0 is cleared as well.
        For i = 0 To 1000
            For j = 0 To 29
                CadData(i, j) = 0
            Next j
        Next i

        If k > 0 Then
            For i = 1 To k
                For j = 0 To 29
                    CadData(i, j) = SeiriData(i, j)
                Next j
            Next i
        End If
        ' From here on LineCount counts only live rows.
        LineCount = k
        k = 0
        If LineCount > 0 Then
            For i = 1 To LineCount

                ' For a vertical wall drawn downward, the y values are swapped so that column 2
                ' holds the smaller y.
                R1 = CadData(i, 0) = 4 And CadData(i, 1) = CadData(i, 3) And CadData(i, 2) > CadData(i, 4)
                If R1 = True Then
                    ' WorkData(2000, 0) is used as swap space.
                    WorkData(2000, 0) = CadData(i, 2)
                    CadData(i, 2) = CadData(i, 4)
                    CadData(i, 4) = WorkData(2000, 0)
                Else
                    ' A horizontal wall drawn right to left gets its x values swapped in the same
                    ' way.
                    R1 = CadData(i, 0) = 4 And CadData(i, 2) = CadData(i, 4) And CadData(i, 1) > CadData(i, 3)
                    If R1 = True Then
                        WorkData(2000, 0) = CadData(i, 1)
                        CadData(i, 1) = CadData(i, 3)
                        CadData(i, 3) = WorkData(2000, 0)
                    End If
                End If

                If CadData(i, 0) = 4 Then
                    k = k + 1
                    ' Walls are numbered 1, 2, 3 and so on in column 11 in table order, and the
                    ' final count becomes KabeCount.
                    CadData(i, 11) = k
                End If
                ' For point types 3, 6, 8 and 9, only the start coordinates are nudged. All other
                ' types get all four coordinates nudged.
                R1 = CadData(i, 0) = 3 Or CadData(i, 0) = 6 Or CadData(i, 0) = 8 Or CadData(i, 0) = 9
                If R1 = True Then
                    For j = 1 To 2
                        R1 = InStr(Str$(CadData(i, j)), ".") > 0
                        If R1 = True Then
                            ' Takes the first digit after the decimal point in the Str$ text. A 9
                            ' pushes the value 0.1 away from zero, so that the truncation below
                            ' rounds up.
                            R1 = Strings.Right(Mid(Str$(CadData(i, j)), InStr(Str$(CadData(i, j)), "."), 2), 1) = "9"
                            If R1 = True Then
                                If CadData(i, j) > 0 Then
                                    CadData(i, j) = CadData(i, j) + 0.1
                                ElseIf CadData(i, j) < 0 Then
                                    CadData(i, j) = CadData(i, j) - 0.1
                                End If

                            Else
                                ' A first decimal digit of 1 pulls the value 0.1 toward zero.
                                R1 = Strings.Right(Mid(Str$(CadData(i, j)), InStr(Str$(CadData(i, j)), "."), 2), 1) = "1"
                                If R1 = True Then
                                    If CadData(i, j) > 0 Then
                                        CadData(i, j) = CadData(i, j) - 0.1
                                    ElseIf CadData(i, j) < 0 Then
                                        CadData(i, j) = CadData(i, j) + 0.1
                                    End If
                                End If

                            End If
                        End If
                    Next j
                Else
                    '11'04'17
                    '   2点間柱ピック（３点）の場合　グリッドに補正
                    '
                    For j = 1 To 4
                        R1 = InStr(Str$(CadData(i, j)), ".") > 0
                        If R1 = True Then
                            R1 = Strings.Right(Mid(Str$(CadData(i, j)), InStr(Str$(CadData(i, j)), "."), 2), 1) = "9"
                            If R1 = True Then
                                If CadData(i, j) > 0 Then
                                    CadData(i, j) = CadData(i, j) + 0.1
                                ElseIf CadData(i, j) < 0 Then
                                    CadData(i, j) = CadData(i, j) - 0.1
                                End If

                            Else
                                R1 = Strings.Right(Mid(Str$(CadData(i, j)), InStr(Str$(CadData(i, j)), "."), 2), 1) = "1"
                                If R1 = True Then
                                    If CadData(i, j) > 0 Then
                                        CadData(i, j) = CadData(i, j) - 0.1
                                    ElseIf CadData(i, j) < 0 Then
                                        CadData(i, j) = CadData(i, j) + 0.1
                                    End If
                                End If

                            End If
                        End If
                    Next j
                End If

                For j = 1 To 4
                    ' Fix truncates toward zero to one decimal. For example, 1819.95 is nudged to
                    ' 1820.05 and then becomes 1820.0, 1820.12 becomes 1820.02 and then 1820.0,
                    ' and 1820.5 stays 1820.5.
                    CadData(i, j) = Fix(CadData(i, j) * 10) / 10
                Next j

            Next i
        End If
        '******************************************************
        KabeCount = k
        '*************************************************************
        '***  計算しない階高が１であって、柱に角があればマニアル指定と見なして
        '      使わない
        '****************************************************************
        If WorkSentakuSyile = 0 And WorkSentakuSyile = 6 Then  '<- 11'05'20    R1を再び使用した為無効に、ここでコーティング
            If WorkStyle = 4 Or WorkStyle = 5 Then      '<- 11'05'20 to R1  4'08'17
                GoTo KaineCheck
            End If
        End If
        ' Types 2, 10 and 21 are looked for here, so any quadrilateral row keeps Kaku4Count
        ' above zero.
        k = 0
        For i = 1 To LineCount
            R1 = CadData(i, 0) = 2 Or CadData(i, 0) = 10 Or CadData(i, 0) = 21
            If R1 = True Then
                k = 1
                Exit For
            End If
        Next i
        If k = 0 Then
            Kaku4Count = 0
        End If
        k = 0
        ' Kaku3Count is likewise reset to 0 when no row of type 5 or 51 remains.
        For i = 1 To LineCount
            R1 = CadData(i, 0) = 5 Or CadData(i, 0) = 51
            If R1 = True Then
                k = 1
                Exit For
            End If
        Next i
        If k = 0 Then
            Kaku3Count = 0
        End If
        '******************************************************


        If Kaku4Count > 0 Then
            ' m is the new group number and k counts the rows already given that number. m is set
            ' to 1 at the first matching row.
            m = 0
            k = 0
            For jj = 1 To Kaku4Count
                For i = 1 To LineCount
                    ' Only the first four matching rows of each old group are renumbered. Groups
                    ' with a different row count were already deleted above, so each surviving
                    ' group takes the next consecutive number.
                    If (CadData(i, 0) = 2 Or CadData(i, 0) = 10 Or CadData(i, 0) = 21) And CadData(i, 9) = jj Then     '98'04'21
                        If k = 0 And m = 0 Then
                            m = 1
                        End If
                        k = k + 1
                        CadData(i, 9) = m
                        ' Kaku4Count follows the last number assigned. For example, if old groups
                        ' 1 and 3 remain, it ends at 2.
                        Kaku4Count = m
                        If k = 4 Then
                            m = m + 1
                            k = 0
                            Exit For
                        End If
                    End If
                Next i
            Next jj
        End If

        If Kaku3Count > 0 Then
            m = 0
            k = 0
            For jj = 1 To Kaku3Count
                For i = 1 To LineCount
                    ' The triangle groups are renumbered the same way, with a group closing after
                    ' three rows.
                    If (CadData(i, 0) = 5 Or CadData(i, 0) = 51) And CadData(i, 9) = jj Then     '98'04'21
                        If k = 0 And m = 0 Then
                            m = 1
                        End If
                        k = k + 1
                        CadData(i, 9) = m
                        Kaku3Count = m
                        If k = 3 Then
                            m = m + 1
                            k = 0
                            Exit For
                        End If
                    End If
                Next i
            Next jj
        End If

KaineCheck:
        ' The message reports that walls shorter than 100 mm were deleted. It is shown once,
        ' however many walls were removed.
        If Kaine = 1 Then
            MessageBox.Show("長さ１００ｍｍ未満の壁がありましたので、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Class
