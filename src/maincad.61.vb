' Tests whether endpoints of line records on the current layer fall inside the outline formed by
' the four points in SankakuX/SankakuY, and sets YukaJuhukuUMU when one does. The four points are
' copied into aaaX/aaaY and treated as three connected edges. For each endpoint, a long horizontal
' line at its Y is intersected with those edges, and the first two hits bound a span on that row.
' An endpoint whose X lies strictly inside that span, beyond the JuhukuGosa margin at both ends,
' counts as an overlap and ends the scan at once. The flag is only ever set to True here, never
' cleared.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
	Inherits System.Windows.Forms.Form

    '↓2013追加

    Private Sub YukaJuhukuCHK3()

        ' a, c and e hold the horizontal scan line's coefficients; b, d and f hold the current
        ' edge's; delta is their determinant, and below eps the two lines are treated as parallel.
        Dim a#, b#, c#, d#, e#, f#, delta#, eps#, k#, l#, m#, n#
        Dim chk_line1% 'ゆか面判定用(範囲外)　2013 10月 18
        Dim chk_line2% 'ゆか面判定用(範囲外)　2013 10月 18
        Dim chk_buhin_cnt% = 0
        Dim u, v As Integer
        Dim ckosu_X As Double()
        ReDim ckosu_X(1)
        Dim ckosu_Y As Double()
        ReDim ckosu_Y(1)
        Dim yk_x1, yk_y1 As Double 'ゆか面判定用(範囲外)　2013 10月 18
        Dim yk_x2, yk_y2 As Double 'ゆか面判定用(範囲外)　2013 10月 18
        Dim pax, pay As Double
        Dim pbx, pby As Double
        yk_x1 = 0 : yk_y1 = 0
        yk_x2 = 0 : yk_y2 = 0
        pax = 0 : pay = 0
        pbx = 0 : pby = 0
        eps = 0.000001
        Dim i_cn_cnt%
        ' Modes 41 and 42 skip the check entirely, and mode 0 also skips it for the side-machining
        ' work styles.
        If JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42 Then Return

        If JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or ((WorkStyle = 35) And SutiNyurokuData(16) = 0)) Then Return '4面加工(横から)
        If Kaku4Count + Kaku3Count < 1 Then Return
        w = Int(main_bord.Width / scaleFactor)

        ' v and u are the far left and right X of the scan line, so any outline within ±100000 is
        ' crossed.
        v = -100000
        u = 100000
        ' Indices 0 to 3 form edges 0-1, 1-2 and 2-3 with no closing edge 3-0; index 4 is reused
        ' as scratch for each intersection.
        aaaX(0) = SankakuX(0)
        aaaY(0) = SankakuY(0)
        aaaX(1) = SankakuX(1)
        aaaY(1) = SankakuY(1)
        aaaX(2) = SankakuX(2)
        aaaY(2) = SankakuY(2)
        aaaX(3) = SankakuX(3)
        aaaY(3) = SankakuY(3)

        ' Only records whose column 8 equals Kaisu and whose type is 2, 21, 5 or 51 are examined.
        For i_cn_cnt = 1 To LineCount
            If CadData(i_cn_cnt, 8) = Kaisu And (CadData(i_cn_cnt, 0) = 2 Or
            CadData(i_cn_cnt, 0) = 21 Or
            CadData(i_cn_cnt, 0) = 5 Or
            CadData(i_cn_cnt, 0) = 51) Then
                ' In mode 0 with work style 7, or 35 with a positive SutiNyurokuData(16), the
                ' whole scan stops at the first type 5/51 record whose column 9 equals Kaku3Count,
                ' so later records go untested.
                If JuhukuYukaSeiri = 0 And (WorkStyle = 7 Or ((WorkStyle = 35) And SutiNyurokuData(16) > 0)) _
                        And (CadData(i_cn_cnt, 0) = 5 Or
                            CadData(i_cn_cnt, 0) = 51) And
                            CadData(i_cn_cnt, 9) = Kaku3Count Then Exit For
                ' In mode 30, type 5/51 records whose column 9 matches JuhukuKobetuNo are skipped.
                If JuhukuYukaSeiri = 30 And (CadData(i_cn_cnt, 0) = 5 Or
                 CadData(i_cn_cnt, 0) = 51) And
                 CadData(i_cn_cnt, 9) = JuhukuKobetuNo Then Continue For

                ' Pass 0 tests the point (column 1, column 2) and pass 1 tests (column 3, column
                ' 4); each uses its Y as the scan row.
                For chk_buhin_cnt = 0 To 1

                    yk_x1 = v
                    yk_y1 = CadData(i_cn_cnt, 2 + chk_buhin_cnt * 2)
                    yk_x2 = u
                    yk_y2 = CadData(i_cn_cnt, 2 + chk_buhin_cnt * 2)
                    ' Both ends share one Y, so n is 0 and l is 200000, giving a = 0, c = 200000
                    ' and e = -200000 × Y.
                    l = yk_x2 - yk_x1
                    n = yk_y2 - yk_y1

                    a = -n
                    c = l


                    e = yk_x1 * yk_y2 - yk_x2 * yk_y1


                    chk_line1 = 0
                    ckosu_X(0) = 0
                    ckosu_Y(0) = 0
                    ckosu_X(1) = 0
                    ckosu_Y(1) = 0
                    For chk_line2 = 0 To 2
                        pax = aaaX(chk_line2)
                        pay = aaaY(chk_line2)
                        pbx = aaaX(chk_line2 + 1)
                        pby = aaaY(chk_line2 + 1)


                        k = pbx - pax
                        m = pby - pay

                        b = -m
                        d = k


                        ' With these coefficients, delta is 200000 × m, so only horizontal edges
                        ' are skipped. The solved X reduces to (f + k × Y) / m, and the solved Y
                        ' equals Y. For example, edge (0,0)-(10,20) at Y = 5 gives f = 0 and X =
                        ' 50 / 20 = 2.5.
                        f = pax * pby - pbx * pay


                        '行列式を求める
                        delta = a * d - b * c
                        '一般解を得る条件のチェック
                        If Math.Abs(delta) < eps Then
                            '解を得る条件が得られない(AB or CD が 同一線上にある)
                        Else
                            '一般解を得る
                            aaaX(4) = Fix((c * f - d * e) / delta * 10) / 10
                            ' Fix truncates toward zero at one decimal, so 2.56 becomes 2.5 and
                            ' -2.56 becomes -2.5.
                            aaaY(4) = Fix((b * e - a * f) / delta * 10) / 10
                            ' A hit counts only within the edge's extent: a vertical edge is
                            ' checked on Y alone, and other edges on both X and Y. Ascending
                            ' ranges include their ends while descending ranges exclude them, so a
                            ' hit exactly at a vertex may be recorded by both neighbouring edges
                            ' or by neither.
                            If aaaX(chk_line2) = aaaX(chk_line2 + 1) Then
                                If (aaaY(chk_line2) <= aaaY(chk_line2 + 1) And aaaY(chk_line2) <= aaaY(4) And aaaY(4) <= aaaY(chk_line2 + 1)) Then GoTo CHANNELPAI_COUNT1
                                If (aaaY(chk_line2) > aaaY(chk_line2 + 1) And aaaY(chk_line2) > aaaY(4) And aaaY(4) > aaaY(chk_line2 + 1)) Then GoTo CHANNELPAI_COUNT1
                            Else
                                If (aaaX(chk_line2) <= aaaX(chk_line2 + 1) And aaaX(chk_line2) <= aaaX(4) And aaaX(4) <= aaaX(chk_line2 + 1)) Then
                                    If (aaaY(chk_line2) <= aaaY(chk_line2 + 1) And aaaY(chk_line2) <= aaaY(4) And aaaY(4) <= aaaY(chk_line2 + 1)) Then
                                        GoTo CHANNELPAI_COUNT1
                                    End If
                                    If (aaaY(chk_line2) > aaaY(chk_line2 + 1) And aaaY(chk_line2) > aaaY(4) And aaaY(4) > aaaY(chk_line2 + 1)) Then
                                        GoTo CHANNELPAI_COUNT1
                                    End If
                                ElseIf (aaaX(chk_line2) > aaaX(chk_line2 + 1) And aaaX(chk_line2) > aaaX(4) And aaaX(4) > aaaX(chk_line2 + 1)) Then
                                    If (aaaY(chk_line2) <= aaaY(chk_line2 + 1) And aaaY(chk_line2) <= aaaY(4) And aaaY(4) <= aaaY(chk_line2 + 1)) Then
                                        GoTo CHANNELPAI_COUNT1
                                    End If
                                    If (aaaY(chk_line2) > aaaY(chk_line2 + 1) And aaaY(chk_line2) > aaaY(4) And aaaY(4) > aaaY(chk_line2 + 1)) Then
                                        GoTo CHANNELPAI_COUNT1
                                    End If
                                End If
                            End If
                            ' A hit outside the edge is dropped and the next edge is tried.
                            Continue For

CHANNELPAI_COUNT1:          GoTo CHANNELPAI_COUNT
CHANNELPAI_COUNT:
                            ' ckosu_X/Y collect up to two hits per row; they and the counter are
                            ' reset before each row.
                            ckosu_X(chk_line1) = aaaX(4)
                            ckosu_Y(chk_line1) = aaaY(4)
                            chk_line1 = chk_line1 + 1
                            ' The two hits are ordered by comparison, and the endpoint's X must
                            ' lie more than JuhukuGosa inside each end. For example, hits at 2.5
                            ' and 8.0 with JuhukuGosa 0.5 accept X strictly between 3.0 and 7.5.
                            If chk_line1 = 2 Then
                                If chk_buhin_cnt = 0 Then
                                    If ckosu_X(0) < ckosu_X(1) Then
                                        If CadData(i_cn_cnt, 1) > ckosu_X(0) + JuhukuGosa _
                                            And CadData(i_cn_cnt, 1) < ckosu_X(1) - JuhukuGosa Then
                                            YukaJuhukuUMU = True
                                            ' Jumping past all loops ends the method on the first
                                            ' overlap found.
                                            GoTo CHANNELPAI_COUNT_END
                                        End If
                                    Else
                                        If CadData(i_cn_cnt, 1) < ckosu_X(0) - JuhukuGosa _
                                            And CadData(i_cn_cnt, 1) > ckosu_X(1) + JuhukuGosa Then
                                            YukaJuhukuUMU = True
                                            GoTo CHANNELPAI_COUNT_END
                                        End If
                                    End If
                                ElseIf chk_buhin_cnt = 1 Then
                                    If ckosu_X(0) < ckosu_X(1) Then
                                        If CadData(i_cn_cnt, 3) > ckosu_X(0) + JuhukuGosa _
                                            And CadData(i_cn_cnt, 3) < ckosu_X(1) - JuhukuGosa Then
                                            YukaJuhukuUMU = True
                                            GoTo CHANNELPAI_COUNT_END
                                        End If
                                    Else
                                        If CadData(i_cn_cnt, 3) < ckosu_X(0) - JuhukuGosa _
                                            And CadData(i_cn_cnt, 3) > ckosu_X(1) + JuhukuGosa Then
                                            YukaJuhukuUMU = True
                                            GoTo CHANNELPAI_COUNT_END
                                        End If
                                    End If
                                End If
                                ' Once two hits exist, any remaining edge is ignored and the next
                                ' endpoint pass follows; with fewer than two hits the endpoint is
                                ' never tested.
                                Exit For
                            End If
                        End If

                    Next chk_line2

                Next chk_buhin_cnt


            End If

        Next i_cn_cnt
' Reached either by an overlap jump or after all records are scanned.
CHANNELPAI_COUNT_END:


    End Sub


End Class
