' Checks the line just added in row LineCount of CadData against each earlier row on the current
' floor (column 8 equal to Kaisu) whose column 0 is 4 and whose column 12 type matches its own.
' Column 12 picks the geometry test: 1 compares x spans at equal y, 2 compares y spans at equal x,
' and 3 and 4 compare slopes and then project endpoints onto the existing line. If either line
' lies fully inside the other, the new row is rejected with an error. A partial overlap asks the
' user, and only a No answer keeps the row; removal lowers LineCount and redraws through
' GamenSaihyoji.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.String
Imports System.Drawing.Drawing2D

Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Must run after the new line has been written to row LineCount, since only that row is
    ''' tested. Each GoTo below leaves the loop, so only the first matching earlier row is acted on.
    ''' </summary>
    Private Sub KabeSeiri()

        ' Tolerance in drawing units for every coordinate comparison. Containment tests widen the
        ' bounds by it, and interior tests shrink them by it.
        Dim TenMin As Integer = 1
        Dim ii As Integer

        '  CadDataの内容
        'No ｘ１  ｙ１ 　ｘ２ 　ｙ２ 　r（普通0) 1=断面表示 2=壁芯  sec   Kaisu  NAME   12:1=梁
        '　　3:=柱  4=耐力壁

        '重複壁チェック
        If LineCount < 2 Then Exit Sub
        ' Row LineCount is the candidate itself, so only the rows before it are scanned.
        For ii = 1 To LineCount - 1
            ' Rows failing this filter go straight to AAA and the next row. Column 12 must also
            ' match, so lines of different types never conflict.
            If CadData(ii, 0) = 4 And CadData(ii, 8) = Kaisu Then
                If CadData(ii, 12) = CadData(LineCount, 12) Then
                    ' Type 1: the y values in column 2 must agree within 1 unit. The x spans are
                    ' then compared with column 1 read as the low end and column 3 as the high
                    ' end.
                    If CadData(LineCount, 12) = 1 And CadData(LineCount, 2) >= CadData(ii, 2) - TenMin And CadData(LineCount, 2) <= CadData(ii, 2) + TenMin Then
                        ' New span inside the existing one, with the bounds widened by 1. Example:
                        ' existing x 0 to 100 at y 50, new x 20 to 80 at y 50.5, so 20 and 80 lie
                        ' in -1 to 101 and the jump goes to BBB.
                        If CadData(LineCount, 1) >= CadData(ii, 1) - TenMin And CadData(LineCount, 1) <= CadData(ii, 3) + TenMin And CadData(LineCount, 3) >= CadData(ii, 1) - TenMin And CadData(LineCount, 3) <= CadData(ii, 3) + TenMin Then
                            GoTo BBB
                        ElseIf CadData(ii, 1) >= CadData(LineCount, 1) - TenMin And CadData(ii, 1) <= CadData(LineCount, 3) + TenMin And CadData(ii, 3) >= CadData(LineCount, 1) - TenMin And CadData(ii, 3) <= CadData(LineCount, 3) + TenMin Then
                            GoTo BBB
                        ElseIf CadData(LineCount, 1) >= CadData(ii, 1) + TenMin And CadData(LineCount, 1) <= CadData(ii, 3) - TenMin Then
                            GoTo ABC
                        ElseIf CadData(LineCount, 3) >= CadData(ii, 1) + TenMin And CadData(LineCount, 3) <= CadData(ii, 3) - TenMin Then
                            GoTo ABC
                        End If

                    ElseIf CadData(LineCount, 12) = 2 And CadData(LineCount, 1) >= CadData(ii, 1) - TenMin And CadData(LineCount, 1) <= CadData(ii, 1) + TenMin Then
                        If CadData(LineCount, 2) >= CadData(ii, 2) - TenMin And CadData(LineCount, 2) <= CadData(ii, 4) + TenMin And CadData(LineCount, 4) >= CadData(ii, 2) - TenMin And CadData(LineCount, 4) <= CadData(ii, 4) + TenMin Then
                            GoTo BBB
                        ElseIf CadData(ii, 2) >= CadData(LineCount, 2) - TenMin And CadData(ii, 2) <= CadData(LineCount, 4) + TenMin And CadData(ii, 4) >= CadData(LineCount, 2) - TenMin And CadData(ii, 4) <= CadData(LineCount, 4) + TenMin Then
                            GoTo BBB
                        ElseIf CadData(LineCount, 2) >= CadData(ii, 2) + TenMin And CadData(LineCount, 2) <= CadData(ii, 4) - TenMin Then
                            GoTo ABC
                        ElseIf CadData(LineCount, 4) >= CadData(ii, 2) + TenMin And CadData(LineCount, 4) <= CadData(ii, 4) - TenMin Then
                            GoTo ABC
                        End If

                    ElseIf CadData(LineCount, 12) = 3 Then
                        Dim Ka, Kb
                        Ka = 0 : Kb = 0

                        ' Slopes of the new and existing lines. Lines whose slopes are within 0.1
                        ' of each other are treated as parallel in the next test.
                        Ka = (CadData(LineCount, 4) - CadData(LineCount, 2)) / (CadData(LineCount, 3) - CadData(LineCount, 1))
                        Kb = (CadData(ii, 4) - CadData(ii, 2)) / (CadData(ii, 3) - CadData(ii, 1))

                        If Ka >= Kb - 0.1 And Ka <= Kb + 0.1 Or Ka <= Kb - 0.1 And Ka >= Kb + 0.1 Then
                            ' Containment needs both new x ends strictly inside the existing span,
                            ' and each end's y must lie within 1 unit of the existing line
                            ' extended from its first end with slope Kb. Example: existing
                            ' (0,0)-(100,100) and new (10,10)-(90,90); x 10 and 90 lie in 1 to 99,
                            ' predicted y is 10 and 90, so BBB.
                            If CadData(LineCount, 1) >= CadData(ii, 1) + TenMin And CadData(LineCount, 1) <= CadData(ii, 3) - TenMin And CadData(LineCount, 3) >= CadData(ii, 1) + TenMin And CadData(LineCount, 3) <= CadData(ii, 3) - TenMin Then
                                If CadData(LineCount, 2) >= ((CadData(LineCount, 1) - CadData(ii, 1)) * Kb + CadData(ii, 2)) - TenMin And CadData(LineCount, 2) <= ((CadData(LineCount, 1) - CadData(ii, 1)) * Kb + CadData(ii, 2)) + TenMin _
                                    And CadData(LineCount, 4) >= ((CadData(LineCount, 3) - CadData(ii, 1)) * Kb + CadData(ii, 2)) - TenMin And CadData(LineCount, 4) <= ((CadData(LineCount, 3) - CadData(ii, 1)) * Kb + CadData(ii, 2)) + TenMin Then
                                    GoTo BBB
                                End If
                            End If

                            ' Same test with the roles swapped: the existing line is projected
                            ' onto the new one, still with Kb, which the slope test showed is
                            ' within 0.1 of Ka.
                            If CadData(ii, 1) >= CadData(LineCount, 1) + TenMin And CadData(ii, 1) <= CadData(LineCount, 3) - TenMin And CadData(ii, 3) >= CadData(LineCount, 1) + TenMin And CadData(ii, 3) <= CadData(LineCount, 3) - TenMin Then
                                If CadData(ii, 2) >= ((CadData(ii, 1) - CadData(LineCount, 1)) * Kb + CadData(LineCount, 2)) - TenMin And CadData(ii, 2) <= ((CadData(ii, 1) - CadData(LineCount, 1)) * Kb + CadData(LineCount, 2)) + TenMin _
                                    And CadData(ii, 4) >= ((CadData(ii, 3) - CadData(LineCount, 1)) * Kb + CadData(LineCount, 2)) - TenMin And CadData(ii, 4) <= ((CadData(ii, 3) - CadData(LineCount, 1)) * Kb + CadData(LineCount, 2)) + TenMin Then
                                    GoTo BBB
                                End If
                            End If

                            ' Only one new end inside the existing span and on its line is a
                            ' partial overlap. The next block applies the same test to the other
                            ' end.
                            If CadData(LineCount, 1) >= CadData(ii, 1) + TenMin And CadData(LineCount, 1) <= CadData(ii, 3) - TenMin Then
                                If CadData(LineCount, 2) >= ((CadData(LineCount, 1) - CadData(ii, 1)) * Kb + CadData(ii, 2)) - TenMin And CadData(LineCount, 2) <= ((CadData(LineCount, 1) - CadData(ii, 1)) * Kb + CadData(ii, 2)) + TenMin Then
                                    GoTo ABC
                                End If
                            End If

                            If CadData(LineCount, 3) >= CadData(ii, 1) + TenMin And CadData(LineCount, 3) <= CadData(ii, 3) - TenMin Then
                                If CadData(LineCount, 4) >= ((CadData(LineCount, 3) - CadData(ii, 1)) * Kb + CadData(ii, 2)) - TenMin And CadData(LineCount, 4) <= ((CadData(LineCount, 3) - CadData(ii, 1)) * Kb + CadData(ii, 2)) + TenMin Then
                                    GoTo ABC
                                End If
                            End If

                        End If

                    ElseIf CadData(LineCount, 12) = 4 Then
                        Dim Ka, Kb
                        Ka = 0 : Kb = 0

                        ' Type 4 runs the type 3 tests unchanged when both lines have column 1
                        ' below column 3. Otherwise the Else branch reorders the ends first.
                        If CadData(LineCount, 1) < CadData(LineCount, 3) And CadData(ii, 1) < CadData(ii, 3) Then
                            Ka = (CadData(LineCount, 4) - CadData(LineCount, 2)) / (CadData(LineCount, 3) - CadData(LineCount, 1))
                            Kb = (CadData(ii, 4) - CadData(ii, 2)) / (CadData(ii, 3) - CadData(ii, 1))

                            If Ka >= Kb - 0.1 And Ka <= Kb + 0.1 Or Ka <= Kb - 0.1 And Ka >= Kb + 0.1 Then
                                If CadData(LineCount, 1) >= CadData(ii, 1) + TenMin And CadData(LineCount, 1) <= CadData(ii, 3) - TenMin And CadData(LineCount, 3) >= CadData(ii, 1) + TenMin And CadData(LineCount, 3) <= CadData(ii, 3) - TenMin Then
                                    If CadData(LineCount, 2) >= ((CadData(LineCount, 1) - CadData(ii, 1)) * Kb + CadData(ii, 2)) - TenMin And CadData(LineCount, 2) <= ((CadData(LineCount, 1) - CadData(ii, 1)) * Kb + CadData(ii, 2)) + TenMin _
                                        And CadData(LineCount, 4) >= ((CadData(LineCount, 3) - CadData(ii, 1)) * Kb + CadData(ii, 2)) - TenMin And CadData(LineCount, 4) <= ((CadData(LineCount, 3) - CadData(ii, 1)) * Kb + CadData(ii, 2)) + TenMin Then
                                        GoTo BBB
                                    End If
                                End If

                                If CadData(ii, 1) >= CadData(LineCount, 1) + TenMin And CadData(ii, 1) <= CadData(LineCount, 3) - TenMin And CadData(ii, 3) >= CadData(LineCount, 1) + TenMin And CadData(ii, 3) <= CadData(LineCount, 3) - TenMin Then
                                    If CadData(ii, 2) >= ((CadData(ii, 1) - CadData(LineCount, 1)) * Kb + CadData(LineCount, 2)) - TenMin And CadData(ii, 2) <= ((CadData(ii, 1) - CadData(LineCount, 1)) * Kb + CadData(LineCount, 2)) + TenMin _
                                        And CadData(ii, 4) >= ((CadData(ii, 3) - CadData(LineCount, 1)) * Kb + CadData(LineCount, 2)) - TenMin And CadData(ii, 4) <= ((CadData(ii, 3) - CadData(LineCount, 1)) * Kb + CadData(LineCount, 2)) + TenMin Then
                                        GoTo BBB
                                    End If
                                End If

                                If CadData(LineCount, 1) >= CadData(ii, 1) + TenMin And CadData(LineCount, 1) <= CadData(ii, 3) - TenMin Then
                                    If CadData(LineCount, 2) >= ((CadData(LineCount, 1) - CadData(ii, 1)) * Kb + CadData(ii, 2)) - TenMin And CadData(LineCount, 2) <= ((CadData(LineCount, 1) - CadData(ii, 1)) * Kb + CadData(ii, 2)) + TenMin Then
                                        GoTo ABC
                                    End If
                                End If

                                If CadData(LineCount, 3) >= CadData(ii, 1) + TenMin And CadData(LineCount, 3) <= CadData(ii, 3) - TenMin Then
                                    If CadData(LineCount, 4) >= ((CadData(LineCount, 3) - CadData(ii, 1)) * Kb + CadData(ii, 2)) - TenMin And CadData(LineCount, 4) <= ((CadData(LineCount, 3) - CadData(ii, 1)) * Kb + CadData(ii, 2)) + TenMin Then
                                        GoTo ABC
                                    End If
                                End If
                            End If
                        Else
                            ' Here x1 is not less than x3 for at least one of the two walls. The
                            ' ends of each wall are taken so that x1 is not less than x3. The
                            ' slope value is unchanged, but the spans run from x3 up to x1 and are
                            ' measured from the existing wall's (x3, y4) end.
                            Dim Nx1, Ny1, Nx3, Ny3, Ex1, Ey1, Ex3, Ey3
                            Nx1 = CadData(LineCount, 1) : Ny1 = CadData(LineCount, 2) : Nx3 = CadData(LineCount, 3) : Ny3 = CadData(LineCount, 4)
                            If Nx1 < Nx3 Then
                                Nx1 = CadData(LineCount, 3) : Ny1 = CadData(LineCount, 4) : Nx3 = CadData(LineCount, 1) : Ny3 = CadData(LineCount, 2)
                            End If
                            Ex1 = CadData(ii, 1) : Ey1 = CadData(ii, 2) : Ex3 = CadData(ii, 3) : Ey3 = CadData(ii, 4)
                            If Ex1 < Ex3 Then
                                Ex1 = CadData(ii, 3) : Ey1 = CadData(ii, 4) : Ex3 = CadData(ii, 1) : Ey3 = CadData(ii, 2)
                            End If
                            Ka = (CadData(LineCount, 2) - CadData(LineCount, 4)) / (CadData(LineCount, 1) - CadData(LineCount, 3))
                            Kb = (CadData(ii, 2) - CadData(ii, 4)) / (CadData(ii, 1) - CadData(ii, 3))

                            If Ka >= Kb - 0.1 And Ka <= Kb + 0.1 Or Ka <= Kb - 0.1 And Ka >= Kb + 0.1 Then
                                ' The same four tests as the type 3 path, now on the reordered
                                ' ends.
                                If Nx3 >= Ex3 + TenMin And Nx3 <= Ex1 - TenMin And Nx1 >= Ex3 + TenMin And Nx1 <= Ex1 - TenMin Then
                                    If Ny3 >= ((Nx3 - Ex3) * Kb + Ey3) - TenMin And Ny3 <= ((Nx3 - Ex3) * Kb + Ey3) + TenMin _
                                        And Ny1 >= ((Nx1 - Ex3) * Kb + Ey3) - TenMin And Ny1 <= ((Nx1 - Ex3) * Kb + Ey3) + TenMin Then
                                        GoTo BBB
                                    End If
                                End If

                                If Ex3 >= Nx3 + TenMin And Ex3 <= Nx1 - TenMin And Ex1 >= Nx3 + TenMin And Ex1 <= Nx1 - TenMin Then
                                    If Ey3 >= ((Ex3 - Nx3) * Kb + Ny3) - TenMin And Ey3 <= ((Ex3 - Nx3) * Kb + Ny3) + TenMin _
                                        And Ey1 >= ((Ex1 - Nx3) * Kb + Ny3) - TenMin And Ey1 <= ((Ex1 - Nx3) * Kb + Ny3) + TenMin Then
                                        GoTo BBB
                                    End If
                                End If

                                If Nx3 >= Ex3 + TenMin And Nx3 <= Ex1 - TenMin Then
                                    If Ny3 >= ((Nx3 - Ex3) * Kb + Ey3) - TenMin And Ny3 <= ((Nx3 - Ex3) * Kb + Ey3) + TenMin Then
                                        GoTo ABC
                                    End If
                                End If

                                If Nx1 >= Ex3 + TenMin And Nx1 <= Ex1 - TenMin Then
                                    If Ny1 >= ((Nx1 - Ex3) * Kb + Ey3) - TenMin And Ny1 <= ((Nx1 - Ex3) * Kb + Ey3) + TenMin Then
                                        GoTo ABC
                                    End If
                                End If
                            End If
                        End If

                    End If
                    ' No test matched this row, so the loop moves on to the next one.
                    GoTo AAA

' Partial overlap found. If the new line's ends match the existing ends within 1 unit, in the same
' order or swapped, the line is a duplicate and is rejected. Otherwise the user is asked.
ABC:
                    '耐力壁囲み込みチェック
                    If CadData(LineCount, 1) >= CadData(ii, 1) - TenMin And CadData(LineCount, 1) <= CadData(ii, 1) + TenMin And CadData(LineCount, 2) >= CadData(ii, 2) - TenMin And CadData(LineCount, 2) <= CadData(ii, 2) + TenMin And CadData(LineCount, 3) >= CadData(ii, 3) - TenMin And CadData(LineCount, 3) <= CadData(ii, 3) + TenMin And CadData(LineCount, 4) >= CadData(ii, 4) - TenMin And CadData(LineCount, 4) <= CadData(ii, 4) + TenMin Then GoTo BBB
                    ' Swapped-order match: the new first end sits on the existing second end and
                    ' the new second end sits on the existing first end.
                    If CadData(LineCount, 1) >= CadData(ii, 3) - TenMin And CadData(LineCount, 1) <= CadData(ii, 3) + TenMin And CadData(LineCount, 2) >= CadData(ii, 4) - TenMin And CadData(LineCount, 2) <= CadData(ii, 4) + TenMin And CadData(LineCount, 3) >= CadData(ii, 1) - TenMin And CadData(LineCount, 3) <= CadData(ii, 1) + TenMin And CadData(LineCount, 4) >= CadData(ii, 2) - TenMin And CadData(LineCount, 4) <= CadData(ii, 2) + TenMin Then GoTo BBB
                    GoTo DDD
                End If
            End If
AAA:    Next ii
        ' The loop ended without a match, so the new row stays and nothing is redrawn.
        GoTo CCC

' No is the default button. Answering No exits and keeps the new row. Yes jumps to EEE and removes
' it.
DDD:    If MessageBox.Show("既耐力壁と重複するので、無視しますが、" + Chr(&HD) + Chr(&HD) + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        Else
            GoTo EEE
        End If

' After the error box, control falls through into EEE, so a rejected row is always removed.
BBB:    MessageBox.Show("既に耐力壁があり、不適な入力です。" + Chr(&HD) + Chr(&HD) + "無視します。", "入力不適", MessageBoxButtons.OK, MessageBoxIcon.Error)
' Zeroes columns 0 to 29 of the new row. LineCount then drops by one, so the next added line
' reuses this row.
EEE:    For ii = 0 To 29
            CadData(LineCount, ii) = 0
        Next
        LineCount = LineCount - 1

        ' Redraws so the screen matches the shortened data.
        Call GamenSaihyoji()

CCC:
    End Sub

End Class
