' Decides whether two points held in the form's fields, (ZahyoX1, ZahyoY1) and (ZahyoX2, ZahyoY2),
' both lie inside or on a closed outline, and stores the answer in ZahyoGaiChk: False when both
' do, True otherwise. The outline is made of the type-300 lines of the current layer in CadData.
' Each point is first checked against the spans of horizontal and vertical outline lines that pass
' exactly through it. A point not on such a line is then tested by casting four axis-parallel rays
' and counting edge crossings, where an odd count on any one ray counts it as inside. Point 1 is
' settled before point 2, and a point 1 found outside on all four rays ends the check at once
' without testing point 2.
Imports System.IO             'ファイル入出力
Imports System.Text           'Encoding.GetEncodingを指定

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads CadData, LineCount, MMKai and the two point pairs, and writes ZahyoGaiChk and the
    ''' shared arrays aaaX/aaaY. CadData columns 1 to 4 are used as start X, start Y, end X and end
    ''' Y, column 0 must be 300 and column 8 must equal MMKai. A True result means at least one
    ''' point was judged outside.
    ''' </summary>
    Private Sub 多角形点内外()
        Dim Bx As Double            ' 点B座標（入力値）
        Dim By As Double            ' 点B座標（入力値）
        Dim Cx As Double            ' 点C座標
        Dim Cy As Double            ' 点C座標

        Dim DxAB As Double          ' 点A-B間距離(X)
        Dim DyAB As Double          ' 点A-B間距離(Y)
        Dim DxBC As Double          ' 点B-C間距離(X)
        Dim DyBC As Double          ' 点B-C間距離(Y)

        ' Coefficients of two line equations of the form a*x + b*y + c = 0: a1, b1, c1 for the
        ' current ray and d1, e1, f1 for the current outline edge.
        Dim a1, b1, c1, d1, e1, f1 As Double
        ' H and M become 1 once point 1 and point 2, respectively, count as on the outline or
        ' inside it; J is the number of vertices collected for the ray tests.
        Dim H, M, J As Integer
        ' kai is the determinant of the two line equations; EPSILON is the limit below which it is
        ' taken as zero, meaning the ray and edge are parallel.
        Dim kai, x1, y1, x2, y2, EPSILON As Double
        ' Span limits of the axis-parallel lines found through a point; Left/Right bound X,
        ' Down/Up bound Y.
        Dim Up, Down, Right, Left As Single
        Dim i, K, L, N2 As Integer
        x1 = 0                      ' 点A座標（入力値）
        y1 = 0                      ' 点A座標（入力値）
        x2 = 0                      ' 点B座標（入力値）
        y2 = 0                      ' 点B座標（入力値）
        Bx = 0
        By = 0
        Cx = 0
        Cy = 0
        ' ***************************
        '  ゼロとみなす定数 EPSILON の設定
        ' **************************
        EPSILON = 0.000001
        H = 0
        M = 0
        ' Sentinels: if no line matches, Left stays 100000 and Right stays -100000, so the Left <
        ' Right test below fails and the point is not treated as on the outline.
        Up = -100000
        Down = 100000
        Right = -100000
        Left = 100000

        ' Scans every record for horizontal and vertical outline lines that pass exactly through
        ' point 1, widening the X and Y spans from both of each line's endpoints.
        For i = 1 To LineCount
            If CadData(i, 0) = 300 And CadData(i, 8) = MMKai _
            And CadData(i, 2) = CadData(i, 4) Then        'カレントレイヤ、Y始点終点同じ
                ' Exact equality of coordinates is required; a line that misses point 1's Y by any
                ' rounding amount is not collected.
                If ZahyoY1 = CadData(i, 2) Then
                    If Right < CadData(i, 1) Then                  ' X最大値
                        Right = CadData(i, 1)
                    End If
                    If Left > CadData(i, 1) Then                 ' X最小値 
                        Left = CadData(i, 1)
                    End If
                    If Right < CadData(i, 3) Then
                        Right = CadData(i, 3)
                    End If
                    If Left > CadData(i, 3) Then
                        Left = CadData(i, 3)
                    End If
                End If
            End If

            ' A record can match only one of the two blocks unless it has zero length, since a
            ' line cannot be both horizontal and vertical otherwise.
            If CadData(i, 0) = 300 And CadData(i, 8) = MMKai _
            And CadData(i, 1) = CadData(i, 3) Then        'カレントレイヤ、X始点終点同じ
                If ZahyoX1 = CadData(i, 1) Then
                    If Up < CadData(i, 2) Then                  ' Y最大値
                        Up = CadData(i, 2)
                    End If
                    If Down > CadData(i, 2) Then                 ' Y最小値 
                        Down = CadData(i, 2)
                    End If
                    If Up < CadData(i, 4) Then
                        Up = CadData(i, 4)
                    End If
                    If Down > CadData(i, 4) Then
                        Down = CadData(i, 4)
                    End If
                End If
            End If
        Next


        ' The span runs from the smallest to the largest endpoint among all lines at that height,
        ' so a gap between separate lines also counts. For example, lines at point 1's Y from X 0
        ' to 10 and from 20 to 30 give Left 0 and Right 30, and X = 15 sets H. A single
        ' zero-length line leaves Left equal to Right and is ignored.
        If Left < Right Then
            If Left <= ZahyoX1 And ZahyoX1 <= Right Then
                H = 1 'X基準内
                ' H is already settled, so the vertical-line test is skipped.
                GoTo Kijun1
            End If

        End If
        ' Same test along Y for vertical lines through point 1's X; the upper and lower limits
        ' count as on the outline.
        If Down < Up Then
            If Down <= ZahyoY1 And ZahyoY1 <= Up Then
                H = 1 'Y基準内
            End If
        End If

' The same span variables are reused for point 2, so they must be reset to the sentinels before
' the second scan.
Kijun1:
        Right = -100000
        Left = 100000
        Up = -100000
        Down = 100000
        ' Repeats the span scan for point 2, using ZahyoX2 and ZahyoY2.
        For i = 1 To LineCount
            If CadData(i, 0) = 300 And CadData(i, 8) = MMKai _
      And CadData(i, 2) = CadData(i, 4) Then        'カレントレイヤ、Y始点終点同じ


                If ZahyoY2 = CadData(i, 2) Then
                    If Right < CadData(i, 1) Then                  ' X最大値
                        Right = CadData(i, 1)
                    End If
                    If Left > CadData(i, 1) Then                 ' X最小値 
                        Left = CadData(i, 1)
                    End If
                    If Right < CadData(i, 3) Then
                        Right = CadData(i, 3)
                    End If
                    If Left > CadData(i, 3) Then
                        Left = CadData(i, 3)
                    End If
                End If
            End If

            If CadData(i, 0) = 300 And CadData(i, 8) = MMKai _
            And CadData(i, 1) = CadData(i, 3) Then        'カレントレイヤ、X始点終点同じ
                If ZahyoX2 = CadData(i, 1) Then
                    If Up < CadData(i, 2) Then                  ' Y最大値
                        Up = CadData(i, 2)
                    End If
                    If Down > CadData(i, 2) Then                 ' Y最小値 
                        Down = CadData(i, 2)
                    End If
                    If Up < CadData(i, 4) Then
                        Up = CadData(i, 4)
                    End If
                    If Down > CadData(i, 4) Then
                        Down = CadData(i, 4)
                    End If
                End If
            End If
        Next

        ' M is set by the same rule as H, which now applies to point 2.
        If Left < Right Then
            If Left <= ZahyoX2 And ZahyoX2 <= Right Then
                M = 1 'X基準内
                GoTo Kijun2
            End If

        End If
        If Down < Up Then
            If Down <= ZahyoY2 And ZahyoY2 <= Up Then
                M = 1 'Y基準内
            End If
        End If

Kijun2:
        ' Both points lie on axis-parallel outline lines, so both count as inside or on the
        ' outline.
        If H = 1 And M = 1 Then
            ZahyoGaiChk = False
            Exit Sub

        ElseIf H = 1 Then
            ' Point 1 is already settled, so its ray tests are skipped. When only M is 1, point
            ' 1's ray tests still run, and each of their outcomes checks M.
            GoTo Ena1
        End If



        ' *******************************
        ' 直線Aから右側に延長した直線と多角形の枝の交点の数
        ' *******************************
        J = 0
        ' Builds the vertex list from each outline line's start point only, in CadData order. The
        ' lines must therefore follow one another around the shape, each starting where the
        ' previous one ended; columns 3 and 4 are not read here.
        For i = 1 To LineCount
            If CadData(i, 0) = 300 And CadData(i, 8) = MMKai Then        'カレントレイヤ
                ' Slot 30 of aaaX/aaaY is used below for the computed crossing, so vertices stay
                ' clear of it only while the layer holds at most 29 such lines.
                aaaX(J) = Val(CadData(i, 1))
                aaaY(J) = Val(CadData(i, 2))
                L = i
                J = J + 1
            End If
        Next i
        ' Copies the first vertex after the last so the final edge closes back to the start. With
        ' no outline lines, J is 0, the edge loop does not run, K stays 0, and the ray counts as
        ' even.
        aaaX(J) = aaaX(0)
        aaaY(J) = aaaY(0)

        ' First ray for point 1 runs horizontally from the point to X = 100000; crossings at or
        ' beyond that X are not counted.
        x1 = ZahyoX1         'この点を通る 
        y1 = ZahyoY1         '垂直線と多角形の交点の数をもとめる
        x2 = 100000 '                                
        y2 = ZahyoY1

        ' Builds the ray's line equation. For a ray from (0, 0) to (100000, 0) this gives a1 = 0,
        ' b1 = 100000 and c1 = 0, which reduces to y = 0.
        DxAB = x2 - x1
        DyAB = y2 - y1
        a1 = -DyAB
        b1 = DxAB
        c1 = x1 * y2 - x2 * y1

        K = 0
        ' Each pass tests the edge from vertex N2 to vertex N2 + 1; the closing copy makes the
        ' last pass the wrap-around edge.
        For N2 = 0 To J - 1
            Bx = aaaX(N2)
            By = aaaY(N2)
            Cx = aaaX(N2 + 1)
            Cy = aaaY(N2 + 1)

            ' An edge with an endpoint exactly at the ray's Y counts only when its other endpoint
            ' lies above the ray, and the crossing is taken at that endpoint. Horizontal edges at
            ' that height are ignored.
            If ZahyoY1 = By Or ZahyoY1 = Cy Then
                If (By > ZahyoY1) = (Cy > ZahyoY1) Then
                    GoTo Ipe1
                End If
                ' Example with point 1 at Y 0. An edge from (3, 0) to (3, 4) is taken at X 3,
                ' while one from (3, 0) to (3, -4) is skipped. A vertex the outline passes
                ' straight through is therefore counted once, and a vertex where the outline
                ' touches the ray and turns back is counted twice or not at all, leaving the
                ' parity unchanged.
                If ZahyoY1 = By Then
                    aaaX(30) = Bx
                Else
                    aaaX(30) = Cx
                End If
                ' The endpoint is already on the edge, so the range checks are bypassed and only
                ' the ray's own limits are applied.
                GoTo Kousa1
            End If

            ' Edge line equation built the same way as the ray's, from vertices B and C.
            DxBC = Cx - Bx
            DyBC = Cy - By
            d1 = -DyBC
            e1 = DxBC
            f1 = Bx * Cy - Cx * By
            ' Cramer's rule on the two equations. For the ray above and an edge from (5, -2) to
            ' (5, 3), d1 = -5, e1 = 0, f1 = 25 and kai = 500000, giving a crossing at (5, 0). A
            ' near-zero kai means the lines are parallel, and the edge is skipped.
            kai = a1 * e1 - d1 * b1
            If Math.Abs(kai) < EPSILON Then
                GoTo Ipe1
            Else
                ' Crossing X is (b1*f1 - e1*c1)/kai and crossing Y is (d1*c1 - a1*f1)/kai, the
                ' solution of both equations.
                aaaX(30) = (b1 * f1 - e1 * c1) / kai
                aaaY(30) = (d1 * c1 - a1 * f1) / kai
            End If



            ' The crossing must lie on the edge segment itself and not merely on its extended
            ' line. For a vertical edge only Y is checked, since X matches by construction. When
            ' the start value is not greater than the end value the limits are inclusive; when it
            ' is greater they are strict.
            If aaaX(N2) = aaaX(N2 + 1) Then
                If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then
                Else
                    If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then
                    Else
                        GoTo Ipe1
                    End If
                End If
            Else
                ' Non-vertical edges must contain the crossing in both X and Y, using the same
                ' inclusive and strict bounds as above.
                If aaaX(N2) <= aaaX(N2 + 1) And aaaX(N2) <= aaaX(30) And aaaX(30) <= aaaX(N2 + 1) Then
                    If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                    Else
                        If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                        Else
                            GoTo Ipe1
                        End If
                    End If
                Else
                    If aaaX(N2) > aaaX(N2 + 1) And aaaX(N2) > aaaX(30) And aaaX(30) > aaaX(N2 + 1) Then
                        If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                        Else
                            If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                            Else
                                GoTo Ipe1
                            End If
                        End If

                    Else
                        GoTo Ipe1
                    End If
                End If
            End If

Kousa1:
            ' Counts only crossings strictly to the right of point 1 and short of X = 100000; a
            ' crossing exactly at the point's X is not counted.
            If aaaX(30) > x1 And aaaX(30) < x2 Then
                K = K + 1
            End If


Ipe1:
        Next N2
        ' Only odd counts from 1 to 19 mark the point as inside; an odd count of 21 or more is
        ' handled like an even one and falls through to the next ray.
        If K = 1 Or K = 3 Or K = 5 Or K = 7 Or K = 9 Or K = 11 Or K = 13 Or K = 15 Or K = 17 Or K = 19 Then
            ' Point 1 is inside: if point 2 already counts as on the outline, both points pass and
            ' the result is False; otherwise point 2's ray tests decide.
            If M = 1 Then
                ZahyoGaiChk = False
                Exit Sub
            Else
                H = 1
                GoTo Ena1
            End If
        End If
        ' *******************************
        ' 直線Aから真下に延長した直線と多角形の枝の交点の数
        ' *******************************

        J = 0
        ' The vertex list is rebuilt from CadData before the next ray, the same way as before.
        For i = 1 To LineCount
            If CadData(i, 0) = 300 And CadData(i, 8) = MMKai Then        'カレントレイヤ
                aaaX(J) = Val(CadData(i, 1))
                aaaY(J) = Val(CadData(i, 2))
                L = i
                J = J + 1
            End If
        Next i
        aaaX(J) = aaaX(0)
        aaaY(J) = aaaY(0)

        x1 = ZahyoX1         'この点を通る 
        y1 = ZahyoY1         '垂直線と多角形の交点の数をもとめる
        ' Second ray for point 1 runs parallel to Y toward Y = 100000. Here b1 is 0 and a1 is
        ' -(100000 - ZahyoY1), so the line reduces to x = ZahyoX1.
        x2 = ZahyoX1      '                                
        y2 = 100000

        DxAB = x2 - x1
        DyAB = y2 - y1
        a1 = -DyAB
        b1 = DxAB
        c1 = x1 * y2 - x2 * y1

        K = 0
        For N2 = 0 To J - 1
            Bx = aaaX(N2)
            By = aaaY(N2)
            Cx = aaaX(N2 + 1)
            Cy = aaaY(N2 + 1)

            ' An edge with an endpoint at the ray's exact X follows the same rule as the first ray,
            ' with X in place of Y.
            If ZahyoX1 = Bx Or ZahyoX1 = Cx Then
                ' Example with point 1 at X 2: an edge from (2, 5) to (6, 5) is taken at Y 5,
                ' while an edge from (2, 5) to (2, 9) lies on the ray and is skipped.
                If (Bx > ZahyoX1) = (Cx > ZahyoX1) Then
                    GoTo Ipe2
                End If
                If ZahyoX1 = Bx Then
                    aaaY(30) = By
                Else
                    aaaY(30) = Cy
                End If
                GoTo Kousa2
            End If

            DxBC = Cx - Bx
            DyBC = Cy - By
            d1 = -DyBC
            e1 = DxBC
            f1 = Bx * Cy - Cx * By
            kai = a1 * e1 - d1 * b1
            ' Against this ray, vertical edges give a kai of zero and are skipped.
            If Math.Abs(kai) < EPSILON Then
                GoTo Ipe2
            Else
                aaaX(30) = (b1 * f1 - e1 * c1) / kai
                aaaY(30) = (d1 * c1 - a1 * f1) / kai
            End If
            ' A horizontal edge is met at its own Y, which the formula above can miss by rounding.
            If By = Cy Then aaaY(30) = By



            If aaaX(N2) = aaaX(N2 + 1) Then
                If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then
                Else
                    If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then
                    Else
                        GoTo Ipe2
                    End If
                End If
            Else
                If aaaX(N2) <= aaaX(N2 + 1) And aaaX(N2) <= aaaX(30) And aaaX(30) <= aaaX(N2 + 1) Then
                    If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                    Else
                        If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                        Else
                            GoTo Ipe2
                        End If
                    End If
                Else
                    If aaaX(N2) > aaaX(N2 + 1) And aaaX(N2) > aaaX(30) And aaaX(30) > aaaX(N2 + 1) Then
                        If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                        Else
                            If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                            Else
                                GoTo Ipe2
                            End If
                        End If

                    Else
                        GoTo Ipe2
                    End If
                End If
            End If

Kousa2:
            ' Counts only crossings strictly beyond point 1's Y and short of Y = 100000.
            If aaaY(30) > y1 And aaaY(30) < y2 Then
                K = K + 1
            End If



Ipe2:
        Next N2
        ' Same outcome as the first ray: an odd count settles point 1 as inside.
        If K = 1 Or K = 3 Or K = 5 Or K = 7 Or K = 9 Or K = 11 Or K = 13 Or K = 15 Or K = 17 Or K = 19 Then
            If M = 1 Then
                ZahyoGaiChk = False
                Exit Sub
            Else
                H = 1
                GoTo Ena1
            End If

        End If
        ' *******************************
        ' 直線Aから真左に延長した直線と多角形の枝の交点の数
        ' *******************************
        J = 0
        For i = 1 To LineCount
            If CadData(i, 0) = 300 And CadData(i, 8) = MMKai Then        'カレントレイヤ
                aaaX(J) = Val(CadData(i, 1))
                aaaY(J) = Val(CadData(i, 2))
                L = i
                J = J + 1
            End If
        Next i
        aaaX(J) = aaaX(0)
        aaaY(J) = aaaY(0)

        ' Third ray for point 1 runs horizontally from X = -100000 up to the point, the mirror of
        ' the first ray.
        x1 = -100000         'この点を通る 
        y1 = ZahyoY1         '垂直線と多角形の交点の数をもとめる
        x2 = ZahyoX1      '                                
        y2 = ZahyoY1

        DxAB = x2 - x1
        DyAB = y2 - y1
        a1 = -DyAB
        b1 = DxAB
        c1 = x1 * y2 - x2 * y1

        K = 0
        For N2 = 0 To J - 1
            Bx = aaaX(N2)
            By = aaaY(N2)
            Cx = aaaX(N2 + 1)
            Cy = aaaY(N2 + 1)

            ' Uses the first ray's vertex rule, since this ray is also horizontal at point 1's Y.
            If ZahyoY1 = By Or ZahyoY1 = Cy Then
                If (By > ZahyoY1) = (Cy > ZahyoY1) Then
                    GoTo Ipe3
                End If
                If ZahyoY1 = By Then
                    aaaX(30) = Bx
                Else
                    aaaX(30) = Cx
                End If
                GoTo Kousa3
            End If

            DxBC = Cx - Bx
            DyBC = Cy - By
            d1 = -DyBC
            e1 = DxBC
            f1 = Bx * Cy - Cx * By
            kai = a1 * e1 - d1 * b1
            If Math.Abs(kai) < EPSILON Then
                GoTo Ipe3
            Else
                aaaX(30) = (b1 * f1 - e1 * c1) / kai
                aaaY(30) = (d1 * c1 - a1 * f1) / kai
            End If



            If aaaX(N2) = aaaX(N2 + 1) Then
                If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then
                Else
                    If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then
                    Else
                        GoTo Ipe3
                    End If
                End If
            Else
                If aaaX(N2) <= aaaX(N2 + 1) And aaaX(N2) <= aaaX(30) And aaaX(30) <= aaaX(N2 + 1) Then
                    If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                    Else
                        If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                        Else
                            GoTo Ipe3
                        End If
                    End If
                Else
                    If aaaX(N2) > aaaX(N2 + 1) And aaaX(N2) > aaaX(30) And aaaX(30) > aaaX(N2 + 1) Then
                        If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                        Else
                            If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                            Else
                                GoTo Ipe3
                            End If
                        End If

                    Else
                        GoTo Ipe3
                    End If
                End If
            End If

Kousa3:
            ' The limits are now the far-left end and the point itself, so only crossings strictly
            ' to the left of point 1 count.
            If aaaX(30) > x1 And aaaX(30) < x2 Then
                K = K + 1
            End If

Ipe3:
        Next N2
        ' An odd count here settles point 1 as inside, as on the first two rays.
        If K = 1 Or K = 3 Or K = 5 Or K = 7 Or K = 9 Or K = 11 Or K = 13 Or K = 15 Or K = 17 Or K = 19 Then
            If M = 1 Then
                ZahyoGaiChk = False
                Exit Sub
            Else
                H = 1
                GoTo Ena1
            End If


        End If
        ' *******************************
        ' 直線Aから真上に延長した直線と多角形の枝の交点の数
        ' *******************************
        J = 0
        For i = 1 To LineCount
            If CadData(i, 0) = 300 And CadData(i, 8) = MMKai Then        'カレントレイヤ
                aaaX(J) = Val(CadData(i, 1))
                aaaY(J) = Val(CadData(i, 2))
                L = i
                J = J + 1
            End If
        Next i
        aaaX(J) = aaaX(0)
        aaaY(J) = aaaY(0)

        x1 = ZahyoX1         'この点を通る 
        ' Fourth ray for point 1 runs parallel to Y from Y = -100000 up to the point, the mirror
        ' of the second ray.
        y1 = -100000         '垂直線と多角形の交点の数をもとめる
        x2 = ZahyoX1      '                                
        y2 = ZahyoY1

        DxAB = x2 - x1
        DyAB = y2 - y1
        a1 = -DyAB
        b1 = DxAB
        c1 = x1 * y2 - x2 * y1

        K = 0
        For N2 = 0 To J - 1
            Bx = aaaX(N2)
            By = aaaY(N2)
            Cx = aaaX(N2 + 1)
            Cy = aaaY(N2 + 1)

            ' Uses the second ray's vertex rule, since this ray is also vertical at point 1's X.
            If ZahyoX1 = Bx Or ZahyoX1 = Cx Then
                If (Bx > ZahyoX1) = (Cx > ZahyoX1) Then
                    GoTo Ipe4
                End If
                If ZahyoX1 = Bx Then
                    aaaY(30) = By
                Else
                    aaaY(30) = Cy
                End If
                GoTo Kousa4
            End If

            DxBC = Cx - Bx
            DyBC = Cy - By
            d1 = -DyBC
            e1 = DxBC
            f1 = Bx * Cy - Cx * By
            kai = a1 * e1 - d1 * b1
            If Math.Abs(kai) < EPSILON Then
                GoTo Ipe4
            Else
                aaaX(30) = (b1 * f1 - e1 * c1) / kai
                aaaY(30) = (d1 * c1 - a1 * f1) / kai
            End If
            If By = Cy Then aaaY(30) = By



            If aaaX(N2) = aaaX(N2 + 1) Then
                If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then
                Else
                    If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then
                    Else
                        GoTo Ipe4
                    End If
                End If
            Else
                If aaaX(N2) <= aaaX(N2 + 1) And aaaX(N2) <= aaaX(30) And aaaX(30) <= aaaX(N2 + 1) Then
                    If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                    Else
                        If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                        Else
                            GoTo Ipe4
                        End If
                    End If
                Else
                    If aaaX(N2) > aaaX(N2 + 1) And aaaX(N2) > aaaX(30) And aaaX(30) > aaaX(N2 + 1) Then
                        If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                        Else
                            If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                            Else
                                GoTo Ipe4
                            End If
                        End If

                    Else
                        GoTo Ipe4
                    End If
                End If
            End If

Kousa4:
            ' Only crossings strictly between Y = -100000 and point 1's Y count.
            If aaaY(30) > y1 And aaaY(30) < y2 Then
                K = K + 1
            End If

Ipe4:
        Next N2
        ' An odd count with M not 1 falls straight through into point 2's tests below. An even
        ' count means all four rays failed, so point 1 is outside and the result is True without
        ' testing point 2.
        If K = 1 Or K = 3 Or K = 5 Or K = 7 Or K = 9 Or K = 11 Or K = 13 Or K = 15 Or K = 17 Or K = 19 Then
            If M = 1 Then
                ZahyoGaiChk = False
                Exit Sub
            Else
                H = 1
            End If
        Else
            GoTo SYUURYOU
        End If

        ' *******************************
        ' 直線1から右側に延長した直線と多角形の枝の交点数
        ' *******************************

Ena1:
        ' Point 2's ray tests begin. They are reached only once point 1 counts as inside or on the
        ' outline, and on every path here M is 0.
        J = 0
        For i = 1 To LineCount
            If CadData(i, 0) = 300 And CadData(i, 8) = MMKai Then        'カレントレイヤ
                aaaX(J) = Val(CadData(i, 1))
                aaaY(J) = Val(CadData(i, 2))
                L = i
                J = J + 1
            End If
        Next i
        aaaX(J) = aaaX(0)
        aaaY(J) = aaaY(0)

        ' First ray for point 2 runs horizontally from the point to X = 100000, as the first ray
        ' did for point 1.
        x1 = ZahyoX2         'この点を通る 
        y1 = ZahyoY2         '垂直線と多角形の交点の数をもとめる
        x2 = 100000
        y2 = ZahyoY2

        DxAB = x2 - x1
        DyAB = y2 - y1
        a1 = -DyAB
        b1 = DxAB
        c1 = x1 * y2 - x2 * y1

        K = 0
        For N2 = 0 To J - 1
            Bx = aaaX(N2)
            By = aaaY(N2)
            Cx = aaaX(N2 + 1)
            Cy = aaaY(N2 + 1)

            ' The same vertex rule as for point 1's first ray.
            If ZahyoY2 = By Or ZahyoY2 = Cy Then
                ' Horizontal edges lying at point 2's height are skipped by this test, because
                ' both endpoints compare as not above.
                If (By > ZahyoY2) = (Cy > ZahyoY2) Then
                    GoTo Ipe5
                End If
                If ZahyoY2 = By Then
                    aaaX(30) = Bx
                Else
                    aaaX(30) = Cx
                End If
                GoTo Kousa5
            End If

            DxBC = Cx - Bx
            DyBC = Cy - By
            d1 = -DyBC
            e1 = DxBC
            f1 = Bx * Cy - Cx * By
            kai = a1 * e1 - d1 * b1
            If Math.Abs(kai) < EPSILON Then
                GoTo Ipe5
            Else
                aaaX(30) = (b1 * f1 - e1 * c1) / kai
                aaaY(30) = (d1 * c1 - a1 * f1) / kai
            End If

            If aaaX(N2) = aaaX(N2 + 1) Then
                If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then
                Else
                    If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then
                    Else
                        GoTo Ipe5
                    End If
                End If
            Else
                If aaaX(N2) <= aaaX(N2 + 1) And aaaX(N2) <= aaaX(30) And aaaX(30) <= aaaX(N2 + 1) Then
                    If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                    Else
                        If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                        Else
                            GoTo Ipe5
                        End If
                    End If
                Else
                    If aaaX(N2) > aaaX(N2 + 1) And aaaX(N2) > aaaX(30) And aaaX(30) > aaaX(N2 + 1) Then
                        If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                        Else
                            If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                            Else
                                GoTo Ipe5
                            End If
                        End If

                    Else
                        GoTo Ipe5
                    End If
                End If
            End If

Kousa5:
            ' Counts only crossings strictly to the right of point 2 and short of X = 100000.
            If aaaX(30) > x1 And aaaX(30) < x2 Then
                K = K + 1
            End If

Ipe5:
        Next N2
        ' Point 1 has already passed, so one odd ray for point 2 is enough to return False.
        If K = 1 Or K = 3 Or K = 5 Or K = 7 Or K = 9 Or K = 11 Or K = 13 Or K = 15 Or K = 17 Or K = 19 Then

            ZahyoGaiChk = False
            Exit Sub

        End If
        ' *******************************
        ' 直線1から真下に延長した直線と多角形の枝の交点の数
        ' *******************************
        J = 0
        For i = 1 To LineCount
            If CadData(i, 0) = 300 And CadData(i, 8) = MMKai Then        'カレントレイヤ
                aaaX(J) = Val(CadData(i, 1))
                aaaY(J) = Val(CadData(i, 2))
                L = i
                J = J + 1
            End If
        Next i
        aaaX(J) = aaaX(0)
        aaaY(J) = aaaY(0)


        ' Second ray for point 2 runs parallel to Y toward Y = 100000.
        x1 = ZahyoX2         'この点を通る 
        y1 = ZahyoY2         '垂直線と多角形の交点の数をもとめる
        x2 = ZahyoX2      '                                
        y2 = 100000

        DxAB = x2 - x1
        DyAB = y2 - y1
        a1 = -DyAB
        b1 = DxAB
        c1 = x1 * y2 - x2 * y1

        K = 0
        For N2 = 0 To J - 1
            Bx = aaaX(N2)
            By = aaaY(N2)
            Cx = aaaX(N2 + 1)
            Cy = aaaY(N2 + 1)

            ' Edges with an endpoint at point 2's exact X follow the same rule, with X in place of Y.
            If ZahyoX2 = Bx Or ZahyoX2 = Cx Then
                ' Vertical edges lying on point 2's X are skipped here, since both endpoints
                ' compare as not greater.
                If (Bx > ZahyoX2) = (Cx > ZahyoX2) Then
                    GoTo Ipe6
                End If
                If ZahyoX2 = Bx Then
                    aaaY(30) = By
                Else
                    aaaY(30) = Cy
                End If
                GoTo Kousa6
            End If
            DxBC = Cx - Bx
            DyBC = Cy - By
            d1 = -DyBC
            e1 = DxBC
            f1 = Bx * Cy - Cx * By
            kai = a1 * e1 - d1 * b1
            ' Vertical edges are parallel to this ray and are skipped.
            If Math.Abs(kai) < EPSILON Then
                GoTo Ipe6
            Else
                aaaX(30) = (b1 * f1 - e1 * c1) / kai
                aaaY(30) = (d1 * c1 - a1 * f1) / kai
            End If
            If By = Cy Then aaaY(30) = By

            If aaaX(N2) = aaaX(N2 + 1) Then
                If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then
                Else
                    If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then
                    Else
                        GoTo Ipe6
                    End If
                End If
            Else
                If aaaX(N2) <= aaaX(N2 + 1) And aaaX(N2) <= aaaX(30) And aaaX(30) <= aaaX(N2 + 1) Then
                    If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                    Else
                        If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                        Else

                            GoTo Ipe6
                        End If
                    End If
                Else
                    If aaaX(N2) > aaaX(N2 + 1) And aaaX(N2) > aaaX(30) And aaaX(30) > aaaX(N2 + 1) Then
                        If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                        Else
                            If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                            Else
                                GoTo Ipe6
                            End If
                        End If

                    Else
                        GoTo Ipe6
                    End If
                End If
            End If

Kousa6:
            ' Counts only crossings strictly beyond point 2's Y and short of Y = 100000.
            If aaaY(30) > y1 And aaaY(30) < y2 Then
                K = K + 1
            End If

Ipe6:
        Next N2
        ' An odd count makes both points pass, so the result is False.
        If K = 1 Or K = 3 Or K = 5 Or K = 7 Or K = 9 Or K = 11 Or K = 13 Or K = 15 Or K = 17 Or K = 19 Then
            ZahyoGaiChk = False
            Exit Sub

        End If
        ' *******************************
        ' 直線1から真左に延長した直線と多角形の枝の交点の数
        ' *******************************
        J = 0
        For i = 1 To LineCount
            If CadData(i, 0) = 300 And CadData(i, 8) = MMKai Then        'カレントレイヤ
                aaaX(J) = Val(CadData(i, 1))
                aaaY(J) = Val(CadData(i, 2))
                L = i
                J = J + 1
            End If
        Next i
        aaaX(J) = aaaX(0)
        aaaY(J) = aaaY(0)

        ' Third ray for point 2 runs horizontally from X = -100000 up to the point.
        x1 = -100000         'この点を通る 
        y1 = ZahyoY2         '垂直線と多角形の交点の数をもとめる
        x2 = ZahyoX2     '                                
        y2 = ZahyoY2

        DxAB = x2 - x1
        DyAB = y2 - y1
        a1 = -DyAB
        b1 = DxAB
        c1 = x1 * y2 - x2 * y1

        K = 0
        For N2 = 0 To J - 1
            Bx = aaaX(N2)
            By = aaaY(N2)
            Cx = aaaX(N2 + 1)
            Cy = aaaY(N2 + 1)

            ' Same vertex rule as point 2's first ray, since this ray lies at the same height.
            If ZahyoY2 = By Or ZahyoY2 = Cy Then
                If (By > ZahyoY2) = (Cy > ZahyoY2) Then
                    GoTo Ipe7
                End If
                If ZahyoY2 = By Then
                    aaaX(30) = Bx
                Else
                    aaaX(30) = Cx
                End If
                GoTo Kousa7
            End If

            DxBC = Cx - Bx
            DyBC = Cy - By
            d1 = -DyBC
            e1 = DxBC
            f1 = Bx * Cy - Cx * By
            kai = a1 * e1 - d1 * b1
            If Math.Abs(kai) < EPSILON Then
                GoTo Ipe7
            Else
                aaaX(30) = (b1 * f1 - e1 * c1) / kai
                aaaY(30) = (d1 * c1 - a1 * f1) / kai
            End If

            If aaaX(N2) = aaaX(N2 + 1) Then
                If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then
                Else
                    If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then
                    Else
                        GoTo Ipe7
                    End If
                End If
            Else
                If aaaX(N2) <= aaaX(N2 + 1) And aaaX(N2) <= aaaX(30) And aaaX(30) <= aaaX(N2 + 1) Then
                    If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                    Else
                        If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                        Else
                            GoTo Ipe7
                        End If
                    End If
                Else
                    If aaaX(N2) > aaaX(N2 + 1) And aaaX(N2) > aaaX(30) And aaaX(30) > aaaX(N2 + 1) Then
                        If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                        Else
                            If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                            Else
                                GoTo Ipe7
                            End If
                        End If

                    Else
                        GoTo Ipe7
                    End If
                End If
            End If

Kousa7:
            ' Only crossings strictly to the left of point 2 are counted.
            If aaaX(30) > x1 And aaaX(30) < x2 Then
                K = K + 1
            End If


Ipe7:
        Next N2
        ' An odd count here also ends the check with False.
        If K = 1 Or K = 3 Or K = 5 Or K = 7 Or K = 9 Or K = 11 Or K = 13 Or K = 15 Or K = 17 Or K = 19 Then

            ZahyoGaiChk = False
            Exit Sub

        End If
        ' *******************************
        ' 直線1から真上に延長した直線と多角形の枝の交点の数
        ' *******************************
        J = 0
        For i = 1 To LineCount
            If CadData(i, 0) = 300 And CadData(i, 8) = MMKai Then        'カレントレイヤ
                aaaX(J) = Val(CadData(i, 1))
                aaaY(J) = Val(CadData(i, 2))
                L = i
                J = J + 1
            End If
        Next i
        aaaX(J) = aaaX(0)
        aaaY(J) = aaaY(0)

        ' Fourth ray for point 2 runs parallel to Y from Y = -100000 up to the point.
        x1 = ZahyoX2         'この点を通る 
        y1 = -100000         '垂直線と多角形の交点の数をもとめる
        x2 = ZahyoX2      '                                
        y2 = ZahyoY2

        DxAB = x2 - x1
        DyAB = y2 - y1
        a1 = -DyAB
        b1 = DxAB
        c1 = x1 * y2 - x2 * y1

        K = 0
        For N2 = 0 To J - 1
            Bx = aaaX(N2)
            By = aaaY(N2)
            Cx = aaaX(N2 + 1)
            Cy = aaaY(N2 + 1)

            ' Same vertex rule as point 2's second ray, since this ray lies on the same X.
            If ZahyoX2 = Bx Or ZahyoX2 = Cx Then
                If (Bx > ZahyoX2) = (Cx > ZahyoX2) Then
                    GoTo Ipe8
                End If
                If ZahyoX2 = Bx Then
                    aaaY(30) = By
                Else
                    aaaY(30) = Cy
                End If
                GoTo Kousa8
            End If

            DxBC = Cx - Bx
            DyBC = Cy - By
            d1 = -DyBC
            e1 = DxBC
            f1 = Bx * Cy - Cx * By
            kai = a1 * e1 - d1 * b1
            If Math.Abs(kai) < EPSILON Then
                GoTo Ipe8
            Else
                aaaX(30) = (b1 * f1 - e1 * c1) / kai
                aaaY(30) = (d1 * c1 - a1 * f1) / kai
            End If
            If By = Cy Then aaaY(30) = By

            If aaaX(N2) = aaaX(N2 + 1) Then
                If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then
                Else
                    If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then
                    Else
                        GoTo Ipe8
                    End If
                End If
            Else
                If aaaX(N2) <= aaaX(N2 + 1) And aaaX(N2) <= aaaX(30) And aaaX(30) <= aaaX(N2 + 1) Then
                    If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                    Else
                        If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                        Else
                            GoTo Ipe8
                        End If
                    End If
                Else
                    If aaaX(N2) > aaaX(N2 + 1) And aaaX(N2) > aaaX(30) And aaaX(30) > aaaX(N2 + 1) Then
                        If aaaY(N2) <= aaaY(N2 + 1) And aaaY(N2) <= aaaY(30) And aaaY(30) <= aaaY(N2 + 1) Then

                        Else
                            If aaaY(N2) > aaaY(N2 + 1) And aaaY(N2) > aaaY(30) And aaaY(30) > aaaY(N2 + 1) Then

                            Else
                                GoTo Ipe8
                            End If
                        End If

                    Else
                        GoTo Ipe8
                    End If
                End If
            End If

Kousa8:
            ' Only crossings strictly below point 2's Y and above Y = -100000 are counted.
            If aaaY(30) > y1 And aaaY(30) < y2 Then
                K = K + 1
            End If


Ipe8:
        Next N2
        ' The last chance for point 2: an odd count gives False, and an even count falls through
        ' to the True result.
        If K = 1 Or K = 3 Or K = 5 Or K = 7 Or K = 9 Or K = 11 Or K = 13 Or K = 15 Or K = 17 Or K = 19 Then

            ZahyoGaiChk = False
            Exit Sub

        End If

' Reached when all four rays of point 1 or all four rays of point 2 gave even counts; at least one
' point is judged outside the outline.
SYUURYOU:
        ZahyoGaiChk = True

    End Sub


End Class
