' Implements cursor hit-testing for floor triangles and composite floor areas on a CAD form,
' picking the shape under the world-coordinate cursor (WX, WY). YukaEriaSerch1 rebuilds each
' triangle of the current layer Kaisu from three CadData rows and casts a horizontal line through
' WY across its three edges. If WX lies strictly between the two crossings, it copies that
' triangle's attributes and moves its rows into ItijiData or records its number, then draws it.
' YukaEriaSerch2 builds an axis-aligned bounding box from each composite group's type-13 segments
' and selects the first group whose box strictly contains the cursor. Both methods share the
' form's CadData table, the wxx/wyy fields and the SentakuZumiChk selection flag.
Imports System.Math
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    'マウスカーソル

    Private Sub YukaEriaSerch1()

        '======================================================
        ' ３角形作成のためのエリア選択ロジック（1）
        '2018/05/09 Ver.1
        '======================================================

        Dim WX1(1) As Double
        Dim WY1(1) As Double
        ' WX2/WY2 hold the two edge crossings of the probe line; WCount indexes them and never
        ' passes 1, because reaching the second hit always leaves the edge loop.
        Dim WX2(1) As Double
        Dim WY2(1) As Double
        Dim YukaEreaX1 As Double = 0
        Dim YukaEreaX2 As Double = 0
        Dim YukaEreaY1 As Double = 0
        Dim YukaEreaY2 As Double = 0

        Dim EditEX(2), EditEY(2) As Double
        Dim bx1, bx2, by1, by2 As Double
        Dim cx1, cx2, cy1, cy2, cz As Double
        Dim ax, ay, az, bx, bz As Double
        Dim v As Double
        Dim w As Integer
        Dim TargetY As Object
        Dim WCount As Integer
        Dim x As Integer
        ' Tolerance for the line-intersection determinant; below it the edge is treated as
        ' parallel to the probe line and skipped.
        Dim ye1 As Double = 0.000001

        Dim p(2) As Point
        p(0) = New Point(-3000, -3000)
        p(1) = New Point(-1000, -3000)
        p(2) = New Point(-2500, -500)

        Dim myPoint() As System.Drawing.Point
        myPoint = p

        YukaEreaX1 = 0
        YukaEreaX2 = 0
        YukaEreaY1 = 0
        YukaEreaY2 = 0

        ' With no lines or no triangles, nothing is tested and the method falls through to the
        ' reset at the end.
        If LineCount > 0 And Kaku3Count > 0 Then
            For y = 1 To Kaku3Count
                x = 0
                For i = 1 To LineCount
                    ' A row belongs to triangle y when column 9 holds y, column 8 holds the
                    ' current layer Kaisu and column 0 holds type 5; matching rows are taken in
                    ' table order as the vertices.
                    If Val(CadData(i, 9)) = y And Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 5 Then
                        x = x + 1
                        ' P1 is also stored at index 3 so that edge ii = 2 runs from P3 back to
                        ' P1, closing the triangle without a wrap-around index.
                        If x = 1 Then
                            aaaX(0) = Val(CadData(i, 1)) 'P1
                            aaaY(0) = Val(CadData(i, 2))
                            aaaX(3) = Val(CadData(i, 1))
                            aaaY(3) = Val(CadData(i, 2))
                        ElseIf x = 2 Then
                            aaaX(1) = Val(CadData(i, 1)) 'P2
                            aaaY(1) = Val(CadData(i, 2))
                        Else
                            ' This branch runs for the third matching row and for any later one,
                            ' so the edge test uses whatever points the first three rows left in
                            ' aaaX/aaaY.
                            If x = 3 Then
                                aaaX(2) = Val(CadData(i, 1)) 'P3
                                aaaY(2) = Val(CadData(i, 2))
                            End If

                            'エリア内にカーソルがある場合、
                            WX1(0) = -100000  '矩形の開始点Ｘ座標（ワールド座標系)
                            ' The probe is a horizontal line at the cursor's Y, wide enough
                            ' (±100000) to cross any triangle drawn on the sheet.
                            WY1(0) = WY   '     Ｙ座標(ワールド座標系） 
                            WX1(1) = 100000  '     終了点  Ｘ座標（ワールド座標系）
                            WY1(1) = WY   '     Ｙ座標(　　　〃　　　　）

                            ' Coefficients of the probe line in the same cross-product form as the
                            ' edge below; az is 0 because the probe has no Y extent.
                            ax = WX1(1) - WX1(0)
                            ay = WY1(1) - WY1(0)
                            az = -ay
                            bx = ax
                            bz = WX1(0) * WY1(1) - WX1(1) * WY1(0)

                            WCount = 0

                            For ii = 0 To 2
                                EditEX(0) = aaaX(ii)
                                EditEY(0) = aaaY(ii)
                                EditEX(1) = aaaX(ii + 1)
                                EditEY(1) = aaaY(ii + 1)

                                ' Edge ii runs from vertex ii to vertex ii+1; cx2/cy2 form its
                                ' normal and cz its constant term.
                                cx1 = EditEX(1) - EditEX(0)
                                cy1 = EditEY(1) - EditEY(0)
                                cx2 = -cy1
                                cy2 = cx1
                                cz = EditEX(0) * EditEY(1) - EditEX(1) * EditEY(0)
                                ' v works out to 200000 × cy1, so it is zero only for a horizontal
                                ' edge, which can never cross the horizontal probe at a single
                                ' point.
                                v = az * cy2 - cx2 * bx

                                If Abs(v) < ye1 Then
                                    '計算実行不能。
                                Else
                                    ' Cramer's rule gives the crossing point, truncated toward
                                    ' zero to one decimal, e.g. 12.37 becomes 12.3 and -12.37
                                    ' becomes -12.3.
                                    aaaX(4) = Fix((bx * cz - cy2 * bz) / v * 10) / 10
                                    aaaY(4) = Fix((cx2 * bz - az * cz) / v * 10) / 10

                                    '交点が線分上にあるかを判定。（補間計算）
                                    If aaaX(ii) = aaaX(ii + 1) Then  'X座標が同じ場合
                                        If aaaY(ii) <= aaaY(ii + 1) And _
                                           aaaY(ii) <= aaaY(4) And _
                                           aaaY(4) <= aaaY(ii + 1) Then
                                            GoTo SPLITCROSSYUKA2
                                        ElseIf aaaY(ii) > aaaY(ii + 1) And _
                                               aaaY(ii) > aaaY(4) And _
                                               aaaY(4) > aaaY(ii + 1) Then
                                            GoTo SPLITCROSSYUKA2
                                        End If
                                    ElseIf aaaX(ii) <= aaaX(ii + 1) And _
                                           aaaX(ii) <= aaaX(4) And _
                                           aaaX(4) <= aaaX(ii + 1) Then
                                        If aaaY(ii) <= aaaY(ii + 1) And _
                                           aaaY(ii) <= aaaY(4) And _
                                           aaaY(4) <= aaaY(ii + 1) Then
                                            GoTo SPLITCROSSYUKA2
                                        ElseIf aaaY(ii) > aaaY(ii + 1) And _
                                               aaaY(ii) > aaaY(4) And _
                                               aaaY(4) > aaaY(ii + 1) Then
                                            GoTo SPLITCROSSYUKA2
                                        End If
                                    ElseIf aaaX(ii) > aaaX(ii + 1) And _
                                           aaaX(ii) > aaaX(4) And _
                                           aaaX(4) > aaaX(ii + 1) Then
                                        If aaaY(ii) <= aaaY(ii + 1) And _
                                           aaaY(ii) <= aaaY(4) And _
                                           aaaY(4) <= aaaY(ii + 1) Then
                                            GoTo SPLITCROSSYUKA2
                                        ElseIf aaaY(ii) > aaaY(ii + 1) And _
                                               aaaY(ii) > aaaY(4) And _
                                               aaaY(4) > aaaY(ii + 1) Then
                                            GoTo SPLITCROSSYUKA2
                                        End If
                                    End If
                                    ' The crossing is off this edge, so the next edge is tried.
                                    GoTo NOSPLITCROSSYUKA2

SPLITCROSSYUKA2:
                                    ' A crossing at a shared vertex can be recorded by both
                                    ' adjacent edges, giving two equal X values that the strict
                                    ' test below rejects.
                                    WX2(WCount) = aaaX(4)
                                    WY2(WCount) = aaaY(4)

                                    WCount = WCount + 1
                                    ' With two crossings, the cursor is inside only when WX lies
                                    ' strictly between them, e.g. hits at X 10 and 50 accept WX =
                                    ' 30 but reject WX = 50; on rejection the rest of this
                                    ' triangle's rows are skipped and the next y is tried.
                                    If WCount = 2 Then
                                        If WX2(0) <= WX2(1) And _
                                            WX2(0) < WX And _
                                            WX < WX2(1) Then
                                        ElseIf WX2(0) > WX2(1) And _
                                            WX2(0) > WX And _
                                            WX > WX2(1) Then
                                        Else
                                            GoTo NEXTGC1000_1
                                        End If
                                        ' Room name, display name and floor attribute come from
                                        ' the row that completed the triangle.
                                        Situmei = CadData(i, 5)
                                        SitumeiHyoji = CadData(i, 14)    '2017/11/03追加
                                        YukaZokuSei = CadData(i, 15)
                                        SentakuZumiChk = True
                                        Situmei2 = CadData(i, 5)
                                        ' In work styles 6 and 110 only the triangle number is
                                        ' recorded and the rows stay in CadData.
                                        If WorkStyle = 6 Or WorkStyle = 110 Then   '複合多角形作成中の垂直3角形作成
                                            SentakuKaku3Count = y
                                            ' Triangle 1 keeps its number while any type-5 or
                                            ' type-51 row for it exists on the layer; otherwise
                                            ' the last triangle number is used.
                                            If SentakuKaku3Count = 1 Then
                                                w = 0
                                                For i2 = 1 To LineCount
                                                    If Val(CadData(i2, 9)) = 1 And Val(CadData(i2, 8)) = Kaisu And (Val(CadData(i2, 0)) = 5 Or Val(CadData(i2, 0)) = 51) Then
                                                        w = 1
                                                    End If
                                                Next
                                                If w = 1 Then
                                                    SentakuKaku3Count = 1
                                                Else
                                                    SentakuKaku3Count = Kaku3Count
                                                End If
                                            End If
                                        Else
                                            ' TargetY applies the same redirect for triangle 1
                                            ' before the rows are lifted out.
                                            TargetY = y
                                            Select Case TargetY
                                                Case 1
                                                    w = 0
                                                    For i2 = 1 To LineCount
                                                        If Val(CadData(i2, 9)) = 1 And Val(CadData(i2, 8)) = Kaisu And (Val(CadData(i2, 0)) = 5 Or Val(CadData(i2, 0)) = 51) Then
                                                            w = 1
                                                        End If
                                                    Next
                                                    If w = 1 Then
                                                        TargetY = 1
                                                    Else
                                                        TargetY = Kaku3Count
                                                    End If
                                            End Select

                                            ' Every type-5 or type-51 row of the chosen triangle
                                            ' on this layer is copied, all 30 columns, into
                                            ' ItijiData from row 1 upward, and its CadData row is
                                            ' zeroed, so it no longer matches any of the filters
                                            ' above.
                                            w = 0
                                            For i2 = 1 To LineCount
                                                If Val(CadData(i2, 9)) = TargetY And Val(CadData(i2, 8)) = Kaisu And _
                                                (Val(CadData(i2, 0)) = 5 Or Val(CadData(i2, 0)) = 51) Then
                                                    w = w + 1
                                                    For i3 = 0 To 29
                                                        ItijiData(w, i3) = CadData(i2, i3)
                                                        CadData(i2, i3) = 0         '2015/01/05
                                                    Next
                                                End If
                                            Next
                                        End If
                                        If WorkStyle = 1 Then
                                            ReDim p(2)
                                            ' Int rounds downward, so a vertex at -2.5 is drawn at
                                            ' -3.
                                            p(0) = New Point(Int(Val(aaaX(0))), Int(Val(aaaY(0))))
                                            p(1) = New Point(Int(Val(aaaX(1))), Int(Val(aaaY(1))))
                                            p(2) = New Point(Int(Val(aaaX(2))), Int(Val(aaaY(2))))

                                            myPoint = p
                                            g.DrawPolygon(Pens.White, myPoint)
                                        ElseIf WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Or WorkStyle = 110 Then
                                            ' SankakuX/Y receive the closed four-point ring, and
                                            ' wxx/wyy receive the first edge P1–P2, before
                                            ' SankakuPaint1 is called.
                                            SankakuX(0) = aaaX(0)
                                            SankakuY(0) = aaaY(0)

                                            SankakuX(1) = aaaX(1)
                                            SankakuY(1) = aaaY(1)

                                            SankakuX(2) = aaaX(2)
                                            SankakuY(2) = aaaY(2)

                                            SankakuX(3) = aaaX(3)
                                            SankakuY(3) = aaaY(3)

                                            wxx1 = aaaX(0)
                                            wyy1 = aaaY(0)

                                            wxx2 = aaaX(1)
                                            wyy2 = aaaY(1)
                                            SankakuPaint1()
                                        End If
                                        ' The count is set to 3 no matter how many rows were
                                        ' actually moved, and it is the value SPLITEND tests.
                                        ItijiDataCount = 3
                                        GoTo SPLITEND
                                    End If
NOSPLITCROSSYUKA2:
                                End If

                            Next
                        End If
                    End If
                Next
' Target of the rejected-hit jump; it continues with the next triangle number.
NEXTGC1000_1:
            Next
        End If
        ' No triangle contained the cursor; the selection counters are cleared but SentakuZumiChk
        ' keeps its previous value.
        SentakuKaku3Count = 0
        ItijiDataCount = 0
        Exit Sub
SPLITEND:

        ' SPLITEND is only reached after ItijiDataCount was set to 3, so this branch marks the
        ' selection as made.
        If ItijiDataCount = 3 Then
            SentakuZumiChk = True
        Else
            SentakuZumiChk = False
        End If

    End Sub

    ''' <summary>
    ''' Finds the composite floor group whose bounding box contains the cursor, trying groups 1 to
    ''' YukaGoseiCount in order, so the lowest-numbered group wins where boxes overlap.
    ''' </summary>
    Private Sub YukaEriaSerch2()
        '======================================================
        ' エリア選択作成のための選択（2）
        '2018/05/09 Ver.1
        '======================================================

        Dim WorkSituName As String
        Dim x As Integer
        ' Called before any group is tested, on both the hit and the no-hit path.
        TansenSentakuKaijo()
        For i = 1 To YukaGoseiCount
            x = 0
            For j = 1 To LineCount
                ' Only type-13 segments of group i on the current layer form the box; each row
                ' holds the endpoints (col 1, col 2) and (col 3, col 4).
                If CadData(j, 9) = i And _
                   CadData(j, 8) = Kaisu And _
                   CadData(j, 0) = 13 Then
                    ' The first segment seeds the box with its endpoints ordered so that wxx1 ≤
                    ' wxx2 and wyy1 ≤ wyy2.
                    If x = 0 Then
                        If CadData(j, 1) <= CadData(j, 3) Then
                            wxx1 = CadData(j, 1)
                            wxx2 = CadData(j, 3)
                        Else
                            wxx2 = CadData(j, 1)
                            wxx1 = CadData(j, 3)
                        End If
                        If CadData(j, 2) <= CadData(j, 4) Then
                            wyy1 = CadData(j, 2)
                            wyy2 = CadData(j, 4)
                        Else
                            wyy2 = CadData(j, 2)
                            wyy1 = CadData(j, 4)
                        End If
                        x = 1
                    Else
                        ' Later segments only widen the box, taking each endpoint's smaller and
                        ' larger coordinate.
                        If CadData(j, 1) <= CadData(j, 3) Then
                            If wxx1 > CadData(j, 1) Then wxx1 = CadData(j, 1)
                            If wxx2 < CadData(j, 3) Then wxx2 = CadData(j, 3)
                        Else
                            If wxx1 > CadData(j, 3) Then wxx1 = CadData(j, 3)
                            If wxx2 < CadData(j, 1) Then wxx2 = CadData(j, 1)
                        End If

                        If CadData(j, 2) <= CadData(j, 4) Then
                            If wyy1 > CadData(j, 2) Then wyy1 = CadData(j, 2)
                            If wyy2 < CadData(j, 4) Then wyy2 = CadData(j, 4)
                        Else
                            If wyy1 > CadData(j, 4) Then wyy1 = CadData(j, 4)
                            If wyy2 < CadData(j, 2) Then wyy2 = CadData(j, 2)
                        End If
                    End If
                End If
            Next
            ' A group with no type-13 segment on this layer has no box and is skipped.
            If x = 0 Then GoTo NEXTI
            ' The containment test is strict, e.g. segments (0,0)–(100,0) and (100,0)–(100,50)
            ' give the box 0..100 by 0..50, so a cursor at (100,20) on its edge is not selected.
            If wxx1 < WX And WX < wxx2 And wyy1 < WY And WY < wyy2 Then
                SentakuYukaGoseiCount = i
                ' Column 10 of the row WWorkLine maps 1–16 to the circled numerals ①–⑯ and 17 to
                ' an empty string; any other value leaves the name unset.
                If CadData(WWorkLine, 10) = 1 Then WorkSituName = "①"
                If CadData(WWorkLine, 10) = 2 Then WorkSituName = "②"
                If CadData(WWorkLine, 10) = 3 Then WorkSituName = "③"
                If CadData(WWorkLine, 10) = 4 Then WorkSituName = "④"
                If CadData(WWorkLine, 10) = 5 Then WorkSituName = "⑤"
                If CadData(WWorkLine, 10) = 6 Then WorkSituName = "⑥"
                If CadData(WWorkLine, 10) = 7 Then WorkSituName = "⑦"
                If CadData(WWorkLine, 10) = 8 Then WorkSituName = "⑧"
                If CadData(WWorkLine, 10) = 9 Then WorkSituName = "⑨"
                If CadData(WWorkLine, 10) = 10 Then WorkSituName = "⑩"
                If CadData(WWorkLine, 10) = 11 Then WorkSituName = "⑪"
                If CadData(WWorkLine, 10) = 12 Then WorkSituName = "⑫"
                If CadData(WWorkLine, 10) = 13 Then WorkSituName = "⑬"
                If CadData(WWorkLine, 10) = 14 Then WorkSituName = "⑭"
                If CadData(WWorkLine, 10) = 15 Then WorkSituName = "⑮"
                If CadData(WWorkLine, 10) = 16 Then WorkSituName = "⑯"
                If CadData(WWorkLine, 10) = 17 Then WorkSituName = ""
                属性編集ToolStripMenuItem.Enabled = True
                ' The first matching group ends the search with the selection flag set, so later
                ' groups are never tested.
                SentakuZumiChk = True
                Exit Sub
            End If

NEXTI:

        Next
        ' No group contained the cursor, so the group selection and the temporary row count are
        ' cleared.
        SentakuYukaGoseiCount = 0
        ItijiDataCount = 0
    End Sub

End Class
