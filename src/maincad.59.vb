' Decides whether a floor load shape that is being placed overlaps a floor load already on the
' current floor (Kaisu), and reports the answer in the shared flag YukaJuhukuUMU. YukaJuhukuCHK
' first builds the new shape's corners and its centre, truncated to 0.1, from whichever input the
' current mode holds. The shape is a rectangle from two picked points, a four-point numeric entry,
' or a triangle. It then scans the CadData line table group by group, compares each stored group
' with the new shape, and returns at the first overlap. If none is found it runs YukaJuhukuCHK1
' through YukaJuhukuCHK6 in order, stopping at the first one that sets the flag.
Partial Public Class maincad
    Inherits Form

    '床荷重CHK
    Private Sub YukaJuhukuCHK()
        '念のため初期化
        Dim JKaisu, Count1, i As Integer
        ' Stays 0 when JuhukuYukaSeiri is 0 and WorkStyle is not 3, 7 or 35, so the first group
        ' loop then runs no iterations.
        Dim YukaKaisu As Integer = 0 '座標の抽出の時に判定用の変数「YUKAKAISU」と「KAISU」と一致するものだけをチェック
        ' Declared Object, so arithmetic on it is late-bound; it only holds the midpoint of two
        ' triangle vertices while the centroid is worked out.
        Dim JuhukuKaisu As Object
        ' The YJ variables hold the bounding box of the stored group being compared; being
        ' Integer, any fractional CadData coordinate is rounded when stored.
        Dim YJMinX As Integer = 0
        Dim YJMaxX As Integer = 0
        Dim YJMaxX2 As Integer = 0
        Dim YJMaxX3 As Integer = 0
        Dim YJMinY As Integer = 0
        Dim YJMaxY As Integer = 0
        Dim YJMaxY2 As Integer = 0
        Dim YJMaxY3 As Integer = 0

        ' Tolerance used to shrink boxes in the corner tests, so shapes that only touch or sit
        ' within 1 unit of an edge are not reported as overlapping.
        JuhukuGosa = 1 ' 計算誤差を設定

        ' Cleared first because every exit path below only ever sets it to True, and callers read
        ' it after return.
        YukaJuhukuUMU = False

        '2012/11/19 分割梁対応のため変更↓.................

        '床荷重による仮設荷重の画面用座標為変数設定

        If JuhukuYukaSeiri = 0 Then
            ' Rectangle from two picked diagonal points; YukaKaisu is one less than Kaku4Count
            ' here, so the highest-numbered rectangle group is left out of the first group loop.
            If WorkStyle = 3 Then
                YukaKaisu = Kaku4Count - 1
                ' Sorted so VWxx1 <= VWxx3 and VWyy1 <= VWyy3, which every containment test below
                ' assumes.
                If PX1 < PX3 Then

                    ' Fix(x * 10) / 10 truncates toward zero to one decimal: 12.37 gives 12.3 and
                    ' -12.37 gives -12.3.
                    VWxx1 = Fix(PX1 * 10) / 10 '点1のX座標
                    VWxx3 = Fix(PX3 * 10) / 10 '点3のX座標

                Else
                    VWxx3 = Fix(PX1 * 10) / 10 '点1のX座標
                    VWxx1 = Fix(PX3 * 10) / 10 '点3のX座標
                End If

                If PY1 < PY3 Then
                    VWyy1 = Fix(PY1 * 10) / 10 '点1のy座標
                    VWyy3 = Fix(PY3 * 10) / 10 '点3のy座標
                Else
                    VWyy3 = Fix(PY1 * 10) / 10 '点1のy座標
                    VWyy1 = Fix(PY3 * 10) / 10 '点3のy座標

                End If
                ' Centre of the rectangle, truncated the same way: VWxx1 = 2.0 and VWxx3 = 5.3
                ' give Fix(36.5) / 10 = 3.6.
                J_ZahyoX = Fix((VWxx1 + VWxx3) * 10 / 2) / 10
                J_ZahyoY = Fix((VWyy1 + VWyy3) * 10 / 2) / 10

            Else
                If WorkStyle = 7 Then
                    YukaKaisu = Kaku4Count
                    ' Triangle mode: the three vertices already in SankakuX/SankakuY are truncated
                    ' in place, so the shared arrays change.
                    SankakuX(0) = Fix(SankakuX(0) * 10) / 10
                    SankakuX(1) = Fix(SankakuX(1) * 10) / 10
                    SankakuX(2) = Fix(SankakuX(2) * 10) / 10
                    SankakuY(0) = Fix(SankakuY(0) * 10) / 10
                    SankakuY(1) = Fix(SankakuY(1) * 10) / 10
                    SankakuY(2) = Fix(SankakuY(2) * 10) / 10

                    ' Centroid from the midpoint M of vertices 1 and 2, moved a third of the way
                    ' toward vertex 0, which equals (x0 + x1 + x2) / 3; x0 = 0, x1 = 6, x2 = 3
                    ' gives M = 4.5 and 4.5 - 1.5 = 3.0. Both branches give the same value.
                    JuhukuKaisu = (SankakuX(1) + SankakuX(2)) / 2
                    If SankakuX(0) < JuhukuKaisu Then
                        J_ZahyoX = Fix((JuhukuKaisu - (JuhukuKaisu - SankakuX(0)) / 3) * 10) / 10
                    Else
                        J_ZahyoX = Fix((JuhukuKaisu + (SankakuX(0) - JuhukuKaisu) / 3) * 10) / 10
                    End If

                    JuhukuKaisu = (SankakuY(1) + SankakuY(2)) / 2
                    If SankakuY(0) < JuhukuKaisu Then
                        J_ZahyoY = Fix((JuhukuKaisu - (JuhukuKaisu - SankakuY(0)) / 3) * 10) / 10
                    Else
                        J_ZahyoY = Fix((JuhukuKaisu + (SankakuY(0) - JuhukuKaisu) / 3) * 10) / 10
                    End If

                Else
                    If WorkStyle = 35 Then
                        ' Numeric-entry mode; a value of 0 in SutiNyurokuData(16) means a
                        ' rectangle, 1 to 4 a triangle.
                        If SutiNyurokuData(16) = 0 Then 'ウェッジか？
                            YukaKaisu = Kaku4Count - 1
                            ' Four explicit corner offsets, parsed with Val and added to the base
                            ' point WX, WY; point 3 is taken as diagonal to point 1.
                            If SutiNyurokuData(17) <> 0 Then
                                VWxx1 = Fix(((WX + Val(SutiNyurokuZahyo(0, 0))) * 10)) / 10 '点1のX座標
                                VWyy1 = Fix(((WY + Val(SutiNyurokuZahyo(0, 1))) * 10)) / 10 '点1のy座標
                                VWxx2 = Fix(((WX + Val(SutiNyurokuZahyo(1, 0))) * 10)) / 10 '点2のX座標
                                VWyy2 = Fix(((WY + Val(SutiNyurokuZahyo(1, 1))) * 10)) / 10 '点2のy座標
                                VWxx3 = Fix(((WX + Val(SutiNyurokuZahyo(2, 0))) * 10)) / 10 '点3のX座標
                                VWyy3 = Fix(((WY + Val(SutiNyurokuZahyo(2, 1))) * 10)) / 10 '点3のy座標
                                VWxx4 = Fix(((WX + Val(SutiNyurokuZahyo(3, 0))) * 10)) / 10 '点4のX座標
                                VWyy4 = Fix(((WY + Val(SutiNyurokuZahyo(3, 1))) * 10)) / 10 '点4のy座標
                                ' Centre from the point 1 to point 3 diagonal.
                                J_ZahyoX = Fix((VWxx1 + VWxx3) * 10 / 2) / 10
                                J_ZahyoY = Fix((VWyy1 + VWyy3) * 10 / 2) / 10
                            Else
                                ' Two-corner entry: the corners WWxx1/WWxx2 and WWyy1/WWyy2 are
                                ' sorted into min and max like the picked rectangle.
                                If (WX + WWxx1) < (WX + WWxx2) Then
                                    VWxx1 = Fix(((WX + WWxx1) * 10)) / 10
                                    VWxx3 = Fix(((WX + WWxx2) * 10)) / 10

                                Else
                                    VWxx3 = Fix(((WX + WWxx1) * 10)) / 10
                                    VWxx1 = Fix(((WX + WWxx2) * 10)) / 10
                                End If
                                If (WY + WWyy1) < (WY + WWyy2) Then
                                    VWyy1 = Fix(((WY + WWyy1) * 10)) / 10
                                    VWyy3 = Fix(((WY + WWyy2) * 10)) / 10
                                Else
                                    VWyy3 = Fix(((WY + WWyy1) * 10)) / 10
                                    VWyy1 = Fix(((WY + WWyy2) * 10)) / 10
                                End If
                            End If
                            ' Centre recomputed here so it is set whichever of the two entry forms
                            ' was used.
                            J_ZahyoX = Fix((VWxx1 + VWxx3) * 10 / 2) / 10
                            J_ZahyoY = Fix((VWyy1 + VWyy3) * 10 / 2) / 10

                        Else
                            ' Triangle kinds 1 to 4 each keep three of the four rectangle corners
                            ' and drop a different one.
                            If SutiNyurokuData(16) = 1 Then 'ウェッジか？

                                YukaKaisu = Kaku4Count
                                If SutiNyurokuData(17) <> 0 Then
                                    ' Kind 1 with explicit points uses corners 0, 1 and 3,
                                    ' dropping corner 2.
                                    SankakuX(0) = Fix(((WX + SutiNyurokuZahyo(0, 0)) * 10)) / 10
                                    SankakuX(1) = Fix(((WX + SutiNyurokuZahyo(1, 0)) * 10)) / 10
                                    SankakuX(2) = Fix(((WX + SutiNyurokuZahyo(3, 0)) * 10)) / 10
                                    SankakuY(0) = Fix(((WY + SutiNyurokuZahyo(0, 1)) * 10)) / 10
                                    SankakuY(1) = Fix(((WY + SutiNyurokuZahyo(1, 1)) * 10)) / 10
                                    SankakuY(2) = Fix(((WY + SutiNyurokuZahyo(3, 1)) * 10)) / 10

                                Else
                                    ' From the two-corner entry, kind 1 takes (x1, y2), (x2, y2)
                                    ' and (x1, y1).
                                    SankakuX(0) = Fix(((WX + WWxx1) * 10)) / 10
                                    SankakuX(1) = Fix(((WX + WWxx2) * 10)) / 10
                                    SankakuX(2) = Fix(((WX + WWxx1) * 10)) / 10
                                    SankakuY(0) = Fix(((WY + WWyy2) * 10)) / 10
                                    SankakuY(1) = Fix(((WY + WWyy2) * 10)) / 10
                                    SankakuY(2) = Fix(((WY + WWyy1) * 10)) / 10
                                End If

                            Else
                                If SutiNyurokuData(16) = 2 Then 'ウェッジか？
                                    YukaKaisu = Kaku4Count
                                    If SutiNyurokuData(17) <> 0 Then
                                        ' Kind 2 uses corners 0, 2 and 3, dropping corner 1; the
                                        ' two-corner form takes (x1, y1), (x2, y1) and (x1, y2).
                                        SankakuX(0) = Fix(((WX + SutiNyurokuZahyo(0, 0)) * 10)) / 10
                                        SankakuX(1) = Fix(((WX + SutiNyurokuZahyo(2, 0)) * 10)) / 10
                                        SankakuX(2) = Fix(((WX + SutiNyurokuZahyo(3, 0)) * 10)) / 10
                                        SankakuY(0) = Fix(((WY + SutiNyurokuZahyo(0, 1)) * 10)) / 10
                                        SankakuY(1) = Fix(((WY + SutiNyurokuZahyo(2, 1)) * 10)) / 10
                                        SankakuY(2) = Fix(((WY + SutiNyurokuZahyo(3, 1)) * 10)) / 10
                                    Else
                                        SankakuX(0) = Fix(((WX + WWxx1) * 10)) / 10
                                        SankakuX(1) = Fix(((WX + WWxx2) * 10)) / 10
                                        SankakuX(2) = Fix(((WX + WWxx1) * 10)) / 10
                                        SankakuY(0) = Fix(((WY + WWyy1) * 10)) / 10
                                        SankakuY(1) = Fix(((WY + WWyy1) * 10)) / 10
                                        SankakuY(2) = Fix(((WY + WWyy2) * 10)) / 10
                                    End If
                                Else
                                    If SutiNyurokuData(16) = 3 Then 'ウェッジか？
                                        YukaKaisu = Kaku4Count
                                        If SutiNyurokuData(17) <> 0 Then
                                            ' Kind 3 uses corners 0, 1 and 2, dropping corner 3;
                                            ' the two-corner form takes (x1, y2), (x2, y2) and
                                            ' (x2, y1).
                                            SankakuX(0) = Fix(((WX + SutiNyurokuZahyo(0, 0)) * 10)) / 10
                                            SankakuX(1) = Fix(((WX + SutiNyurokuZahyo(1, 0)) * 10)) / 10
                                            SankakuX(2) = Fix(((WX + SutiNyurokuZahyo(2, 0)) * 10)) / 10
                                            SankakuY(0) = Fix(((WY + SutiNyurokuZahyo(0, 1)) * 10)) / 10
                                            SankakuY(1) = Fix(((WY + SutiNyurokuZahyo(1, 1)) * 10)) / 10
                                            SankakuY(2) = Fix(((WY + SutiNyurokuZahyo(2, 1)) * 10)) / 10
                                        Else
                                            SankakuX(0) = Fix(((WX + WWxx1) * 10)) / 10
                                            SankakuX(1) = Fix(((WX + WWxx2) * 10)) / 10
                                            SankakuX(2) = Fix(((WX + WWxx2) * 10)) / 10
                                            SankakuY(0) = Fix(((WY + WWyy2) * 10)) / 10
                                            SankakuY(1) = Fix(((WY + WWyy2) * 10)) / 10
                                            SankakuY(2) = Fix(((WY + WWyy1) * 10)) / 10
                                        End If
                                    Else
                                        If SutiNyurokuData(16) = 4 Then 'ウェッジか？
                                            YukaKaisu = Kaku4Count
                                            If SutiNyurokuData(17) <> 0 Then
                                                ' Kind 4 uses corners 1, 2 and 3, dropping corner 0;
                                                ' the two-corner form takes (x1, y1), (x2, y1) and
                                                ' (x2, y2).
                                                SankakuX(0) = Fix(((WX + SutiNyurokuZahyo(1, 0)) * 10)) / 10
                                                SankakuX(1) = Fix(((WX + SutiNyurokuZahyo(2, 0)) * 10)) / 10
                                                SankakuX(2) = Fix(((WX + SutiNyurokuZahyo(3, 0)) * 10)) / 10
                                                SankakuY(0) = Fix(((WY + SutiNyurokuZahyo(1, 1)) * 10)) / 10
                                                SankakuY(1) = Fix(((WY + SutiNyurokuZahyo(2, 1)) * 10)) / 10
                                                SankakuY(2) = Fix(((WY + SutiNyurokuZahyo(3, 1)) * 10)) / 10
                                            Else
                                                SankakuX(0) = Fix(((WX + WWxx1) * 10)) / 10
                                                SankakuX(1) = Fix(((WX + WWxx2) * 10)) / 10
                                                SankakuX(2) = Fix(((WX + WWxx2) * 10)) / 10
                                                SankakuY(0) = Fix(((WY + WWyy1) * 10)) / 10
                                                SankakuY(1) = Fix(((WY + WWyy1) * 10)) / 10
                                                SankakuY(2) = Fix(((WY + WWyy2) * 10)) / 10
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            '仮設床荷重を現すために応力端部の座標を入れる
                            JuhukuKaisu = (SankakuX(1) + SankakuX(2)) / 2
                            ' Same centroid construction as in the WorkStyle 7 branch, shared by
                            ' all four triangle kinds.
                            If SankakuX(0) < JuhukuKaisu Then
                                J_ZahyoX = Fix((JuhukuKaisu - (JuhukuKaisu - SankakuX(0)) / 3) * 10) / 10
                            Else
                                J_ZahyoX = Fix((JuhukuKaisu + (SankakuX(0) - JuhukuKaisu) / 3) * 10) / 10
                            End If

                            JuhukuKaisu = (SankakuY(1) + SankakuY(2)) / 2
                            If SankakuY(0) < JuhukuKaisu Then
                                J_ZahyoY = Fix((JuhukuKaisu - (JuhukuKaisu - SankakuY(0)) / 3) * 10) / 10
                            Else
                                J_ZahyoY = Fix((JuhukuKaisu + (SankakuY(0) - JuhukuKaisu) / 3) * 10) / 10
                            End If
                        End If
                    End If
                End If

            End If


        Else

            ' For any other JuhukuYukaSeiri, no new shape is built; the tests use the VW and
            ' Sankaku values left from earlier, and every rectangle group is scanned.
            YukaKaisu = Kaku4Count

        End If


        '2012/11/19 分割梁対応のため変更↑.................

        If LineCount > 0 And Kaku4Count > 0 Then
            ' Each JKaisu is a stored rectangle group number, matched against column 9 of CadData.
            For JKaisu = 1 To YukaKaisu
                Count1 = 0

                For i = 1 To LineCount
                    ' A row counts when it belongs to this group and floor, has type 2 or 21, and
                    ' has column 11 equal to 0; the rows with column 11 nonzero are checked in the
                    ' later loop.
                    If CadData(i, 9) = JKaisu And _
                        CadData(i, 8) = Kaisu And _
                        (CadData(i, 0) = 2 Or _
                         CadData(i, 0) = 21) And _
                         CadData(i, 11) = 0 Then  '表示座標選択を省いた　2012/09/11

                        '梁が選択できないため勝手に作ってみた 2010-10-4
                        If (JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42) And JuhukuKobetuNo = JKaisu Then
                            ' Leaving the row scan here keeps Count1 below 4, so the group named
                            ' by JuhukuKobetuNo is never compared with itself.
                            Exit For
                        Else
                            '場合わけ、縦書き座標の抽出　2010-10-4
                            Count1 = Count1 + 1
                            ' The first matching row seeds the box with its own endpoints, ordered
                            ' min to max.
                            If Count1 = 1 Then
                                If CadData(i, 1) <= CadData(i, 3) Then
                                    YJMinX = CadData(i, 1)
                                    YJMaxX = CadData(i, 3)
                                Else
                                    YJMaxX = CadData(i, 1)
                                    YJMinX = CadData(i, 3)
                                End If
                                If CadData(i, 2) <= CadData(i, 4) Then
                                    YJMinY = CadData(i, 2)
                                    YJMaxY = CadData(i, 4)
                                Else
                                    YJMaxY = CadData(i, 2)
                                    YJMinY = CadData(i, 4)
                                End If
                            ElseIf Count1 = 2 Or Count1 = 3 Or Count1 = 4 Then
                                ' The second to fourth rows widen the box; a fifth or later row is
                                ' ignored, so a group is assumed to have four edges.
                                If CadData(i, 1) <= CadData(i, 3) Then
                                    If YJMinX > CadData(i, 1) Then YJMinX = CadData(i, 1)
                                    If YJMaxX < CadData(i, 3) Then YJMaxX = CadData(i, 3)
                                Else
                                    If YJMinX > CadData(i, 3) Then YJMinX = CadData(i, 3)
                                    If YJMaxX < CadData(i, 1) Then YJMaxX = CadData(i, 1)
                                End If
                                If CadData(i, 2) <= CadData(i, 4) Then
                                    If YJMinY > CadData(i, 2) Then YJMinY = CadData(i, 2)
                                    If YJMaxY < CadData(i, 4) Then YJMaxY = CadData(i, 4)
                                Else
                                    If YJMinY > CadData(i, 4) Then YJMinY = CadData(i, 4)
                                    If YJMaxY < CadData(i, 2) Then YJMaxY = CadData(i, 2)
                                End If

                                ' With four edges gathered the box is complete and the new shape
                                ' is tested against it.
                                If Count1 = 4 Then
                                    ' And binds tighter than Or, so this reads WorkStyle 3, or
                                    ' WorkStyle 35 with a two-corner rectangle, or JuhukuYukaSeiri
                                    ' 41.
                                    If ((JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or WorkStyle = 35 And SutiNyurokuData(16) = 0 And SutiNyurokuData(17) = 0)) Or (JuhukuYukaSeiri = 41)) Then
                                        ' New rectangle wholly inside the stored box shrunk by the
                                        ' tolerance: for box 0 to 10, corners must lie strictly
                                        ' between 1 and 9.
                                        If (VWxx1 > YJMinX + JuhukuGosa And VWxx1 < YJMaxX - JuhukuGosa And VWxx3 > YJMinX + JuhukuGosa And VWxx3 < YJMaxX - JuhukuGosa And VWyy1 > YJMinY + JuhukuGosa And VWyy1 < YJMaxY - JuhukuGosa And VWyy3 > YJMinY + JuhukuGosa And VWyy3 < YJMaxY - JuhukuGosa) Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        ElseIf (J_ZahyoX > YJMinX And J_ZahyoX < YJMaxX And J_ZahyoY > YJMinY And J_ZahyoY < YJMaxY) Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        ElseIf (VWxx1 > YJMinX + JuhukuGosa And VWxx1 < YJMaxX - JuhukuGosa And VWyy1 > YJMinY + JuhukuGosa And VWyy1 < YJMaxY - JuhukuGosa) Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        ElseIf (VWxx1 > YJMinX + JuhukuGosa And VWxx1 < YJMaxX - JuhukuGosa And VWyy3 > YJMinY + JuhukuGosa And VWyy3 < YJMaxY - JuhukuGosa) Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        ElseIf (VWxx3 > YJMinX + JuhukuGosa And VWxx3 < YJMaxX - JuhukuGosa And VWyy1 > YJMinY + JuhukuGosa And VWyy1 < YJMaxY - JuhukuGosa) Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        ElseIf (VWxx3 > YJMinX + JuhukuGosa And VWxx3 < YJMaxX - JuhukuGosa And VWyy3 > YJMinY + JuhukuGosa And VWyy3 < YJMaxY - JuhukuGosa) Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        ElseIf (YJMinX >= VWxx1 And YJMinX <= VWxx3 And YJMaxX >= VWxx1 And YJMaxX <= VWxx3 And YJMinY >= VWyy1 And YJMinY <= VWyy3 And YJMaxY >= VWyy1 And YJMaxY <= VWyy3) Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        ElseIf ((YJMinX > VWxx1 + JuhukuGosa And YJMinX < VWxx3 - JuhukuGosa And YJMinY > VWyy1 + JuhukuGosa And YJMinY < VWyy3 - JuhukuGosa)) Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        ElseIf (YJMinX > VWxx1 + JuhukuGosa And YJMinX < VWxx3 - JuhukuGosa And YJMaxY > VWyy1 + JuhukuGosa And YJMaxY < VWyy3 - JuhukuGosa) Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        ElseIf (YJMaxX > VWxx1 + JuhukuGosa And YJMaxX < VWxx3 - JuhukuGosa And YJMinY > VWyy1 + JuhukuGosa And YJMinY < VWyy3 - JuhukuGosa) Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        ElseIf (YJMaxX > VWxx1 + JuhukuGosa And YJMaxX < VWxx3 - JuhukuGosa And YJMaxY > VWyy1 + JuhukuGosa And YJMaxY < VWyy3 - JuhukuGosa) Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        End If

                                    Else
                                        ' Four-point numeric rectangles, or JuhukuYukaSeiri 42;
                                        ' each point may land exactly on the shrunk edge, because
                                        ' these tests use >= and <=.
                                        If ((JuhukuYukaSeiri = 0 And WorkStyle = 35 And SutiNyurokuData(16) = 0) And SutiNyurokuData(17) <> 0) Or (JuhukuYukaSeiri = 42) Then
                                            If (VWxx1 >= YJMinX + JuhukuGosa And VWxx1 <= YJMaxX - JuhukuGosa And VWyy1 >= YJMinY + JuhukuGosa And VWyy1 <= YJMaxY - JuhukuGosa) Then
                                                YukaJuhukuUMU = True
                                                Exit Sub
                                            ElseIf (J_ZahyoX > YJMinX And J_ZahyoX < YJMaxX And J_ZahyoY > YJMinY And J_ZahyoY < YJMaxY) Then
                                                YukaJuhukuUMU = True
                                                Exit Sub
                                            ElseIf (VWxx2 >= YJMinX + JuhukuGosa And VWxx2 <= YJMaxX - JuhukuGosa And VWyy2 >= YJMinY + JuhukuGosa And VWyy2 <= YJMaxY - JuhukuGosa) Then
                                                YukaJuhukuUMU = True
                                                Exit Sub
                                            ElseIf (VWxx3 >= YJMinX + JuhukuGosa And VWxx3 <= YJMaxX - JuhukuGosa And VWyy3 >= YJMinY + JuhukuGosa And VWyy3 <= YJMaxY - JuhukuGosa) Then
                                                YukaJuhukuUMU = True
                                                Exit Sub
                                            ElseIf (VWxx4 >= YJMinX + JuhukuGosa And VWxx4 <= YJMaxX - JuhukuGosa And VWyy4 >= YJMinY + JuhukuGosa And VWyy4 <= YJMaxY - JuhukuGosa) Then
                                                YukaJuhukuUMU = True
                                                Exit Sub
                                            End If
                                        Else  'wwxx2015/02/09
                                            ' Triangle shapes: WorkStyle 7, triangle kinds of
                                            ' WorkStyle 35, or JuhukuYukaSeiri 30, which has no
                                            ' self-exclusion in the row scan.
                                            If ((JuhukuYukaSeiri = 0 And (WorkStyle = 7 Or (WorkStyle = 35 And SutiNyurokuData(16) > 0))) Or JuhukuYukaSeiri = 30) Then
                                                ' All three vertices inside the stored box, edges
                                                ' included.
                                                If ((SankakuX(0) >= YJMinX And SankakuX(0) <= YJMaxX And SankakuX(1) >= YJMinX And SankakuX(1) <= YJMaxX And SankakuX(2) >= YJMinX And SankakuX(2) <= YJMaxX And SankakuY(0) >= YJMinY And SankakuY(0) <= YJMaxY And SankakuY(1) >= YJMinY And SankakuY(1) <= YJMaxY And SankakuY(2) >= YJMinY And SankakuY(2) <= YJMaxY)) Then
                                                    YukaJuhukuUMU = True
                                                    Exit Sub
                                                ElseIf (J_ZahyoX > YJMinX And J_ZahyoX < YJMaxX And J_ZahyoY > YJMinY And J_ZahyoY < YJMaxY) Then
                                                    YukaJuhukuUMU = True
                                                    Exit Sub
                                                ElseIf (SankakuX(0) > YJMinX + JuhukuGosa And SankakuX(0) < YJMaxX - JuhukuGosa And SankakuY(0) > YJMinY + JuhukuGosa And SankakuY(0) < YJMaxY - JuhukuGosa) Then
                                                    YukaJuhukuUMU = True
                                                    Exit Sub
                                                ElseIf (SankakuX(1) > YJMinX + JuhukuGosa And SankakuX(1) < YJMaxX - JuhukuGosa And SankakuY(1) > YJMinY + JuhukuGosa And SankakuY(1) < YJMaxY - JuhukuGosa) Then
                                                    YukaJuhukuUMU = True
                                                    Exit Sub
                                                ElseIf (SankakuX(2) > YJMinX + JuhukuGosa And SankakuX(2) < YJMaxX - JuhukuGosa And SankakuY(2) > YJMinY + JuhukuGosa And SankakuY(2) < YJMaxY - JuhukuGosa) Then
                                                    YukaJuhukuUMU = True
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If

                                End If
                            End If
                        End If

                    End If

                Next
            Next
            ' Read as (JuhukuYukaSeiri 0 with WorkStyle 3) or JuhukuYukaSeiri 41; only the new
            ' rectangle is tested against the stored triangles and marked rectangles.
            If (JuhukuYukaSeiri = 0 And WorkStyle = 3 Or JuhukuYukaSeiri = 41) Then
                If Kaku3Count > 0 Then
                    For JKaisu = 1 To Kaku3Count
                        Count1 = 0
                        For i = 1 To LineCount
                            ' Triangle rows are types 5 or 51; column 11 is not checked here.
                            If CadData(i, 9) = JKaisu And _
                                CadData(i, 8) = Kaisu And _
                                (CadData(i, 0) = 5 Or _
                                CadData(i, 0) = 51) Then

                                Count1 = Count1 + 1
                                ' Only the start point (columns 1 and 2) of each of the first
                                ' three rows is kept, and the Min/Max names just hold these
                                ' points, not extremes.
                                If Count1 = 1 Then
                                    YJMinX = CadData(i, 1)
                                    YJMinY = CadData(i, 2)
                                ElseIf Count1 = 2 Then
                                    YJMaxX = CadData(i, 1)
                                    YJMaxY = CadData(i, 2)
                                ElseIf Count1 = 3 Then
                                    YJMaxX2 = CadData(i, 1)
                                    YJMaxY2 = CadData(i, 2)
                                    ' Reported only when all three points lie inside the new
                                    ' rectangle, edges included: rectangle 0 to 10 with points
                                    ' (0,0), (10,0) and (5,8) counts.
                                    If ((VWxx1 <= YJMinX And VWxx3 >= YJMinX And VWyy1 <= YJMinY And VWyy3 >= YJMinY) And (VWxx1 <= YJMaxX And VWxx3 >= YJMaxX And VWyy1 <= YJMaxY And VWyy3 >= YJMaxY) And (VWxx1 <= YJMaxX2 And VWxx3 >= YJMaxX2 And VWyy1 <= YJMaxY2 And VWyy3 >= YJMaxY2)) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If
                                End If

                            End If
                        Next
                    Next
                End If
                ' Second pass over rectangle groups, this time taking only rows with column 11
                ' nonzero, which the first loop skipped.
                For JKaisu = 1 To Kaku4Count
                    Count1 = 0
                    For i = 1 To LineCount

                        If CadData(i, 9) = JKaisu And _
                        CadData(i, 8) = Kaisu And _
                        (CadData(i, 0) = 2 Or _
                         CadData(i, 0) = 21) And _
                         CadData(i, 11) <> 0 Then

                            ' As with triangles, the start points of the first four rows are
                            ' stored, and the variable names do not mean min or max here.
                            Count1 = Count1 + 1
                            If Count1 = 1 Then
                                YJMinX = CadData(i, 1)
                                YJMinY = CadData(i, 2)
                            ElseIf Count1 = 2 Then
                                YJMaxX = CadData(i, 1)
                                YJMaxY = CadData(i, 2)
                            ElseIf Count1 = 3 Then
                                YJMaxX2 = CadData(i, 1)
                                YJMaxY2 = CadData(i, 2)
                            ElseIf Count1 = 4 Then
                                YJMaxX3 = CadData(i, 1)
                                YJMaxY3 = CadData(i, 2)
                                ' Reported only when all four points fall within the new
                                ' rectangle, edges included, so partial overlaps with these groups
                                ' are left to the later checks.
                                If ((VWxx1 <= YJMinX And VWxx3 >= YJMinX And VWyy1 <= YJMinY And VWyy3 >= YJMinY) And (VWxx1 <= YJMaxX And VWxx3 >= YJMaxX And VWyy1 <= YJMaxY And VWyy3 >= YJMaxY) And (VWxx1 <= YJMaxX2 And VWxx3 >= YJMaxX2 And VWyy1 <= YJMaxY2 And VWyy3 >= YJMaxY2) And (VWxx1 <= YJMaxX3 And VWxx3 >= YJMaxX3 And VWyy1 <= YJMaxY3 And VWyy3 >= YJMaxY3)) Then
                                    YukaJuhukuUMU = True
                                    Exit Sub
                                End If
                            End If

                        End If

                    Next
                Next
            End If
        End If
        ' These checks run even when LineCount or Kaku4Count is 0; each one stops the chain when
        ' it sets the flag.
        Call YukaJuhukuCHK1()
        If YukaJuhukuUMU = True Then
            Exit Sub
        End If
        Call YukaJuhukuCHK2()
        If YukaJuhukuUMU = True Then
            Exit Sub
        End If
        Call YukaJuhukuCHK3()
        If YukaJuhukuUMU = True Then
            Exit Sub
        End If
        Call YukaJuhukuCHK4()
        If YukaJuhukuUMU = True Then
            Exit Sub
        End If
        Call YukaJuhukuCHK5()
        If YukaJuhukuUMU = True Then
            Exit Sub
        End If
        ' The last check's result is left in YukaJuhukuUMU for the caller.
        Call YukaJuhukuCHK6()
    End Sub

End Class
