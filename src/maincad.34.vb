' Holds two pick routines of the CAD form, both driven by the point (WX, WY) on the current floor
' Kaisu and both reading the shared CadData table, where column 0 is a record type, column 8 the
' floor and the rest coordinates and attributes. YukaEriaSerch4 rebuilds each four-cornered area
' from its records, tests the point with a horizontal scan line and then, by WorkStyle, draws the
' outline, stores the corners or lifts the area's records into ItijiData. HariSakujo lifts the
' first type-7 record near the point into ItijiData and calls DataSeiri. Both report the outcome
' through ItijiDataCount, and HariSakujo also sets TansenSakujoChk.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
	Inherits System.Windows.Forms.Form

    '|                                                           |
    '|                 面のエリアサーチ４点　　　　　            |
    '|                                                           |
    ''' <summary>
    ''' Finds the first four-cornered area on the current floor (Kaisu) whose outline contains the
    ''' point (WX, WY), then acts on it by WorkStyle. It casts a horizontal line at y = WY,
    ''' intersects it with the four edges and checks that WX lies strictly between the first two
    ''' crossings. On a hit, ItijiDataCount is left at 4 and the sub exits. With no hit,
    ''' SentakuKaku4Count and ItijiDataCount both end at 0.
    ''' </summary>
    Private Sub YukaEriaSerch4()
        ' tksnx1/tksny1 keep the first two accepted crossings of the scan line with the outline,
        ' and only these two decide the hit.
        Dim tksnx1(1) As Double, tksny1(1) As Double
        ' muki ends as the type code (2, 10 or 21) of the last record read for the area, and only
        ' 2 leads to Kaiten4Paint1.
        Dim muki As Object
        Dim i, l, j, k, pn4, ug, cnt, n As Integer
        Dim kk As Object

        Dim pnt() As Point

        Dim sx As Double = 0 '座標値取得ワーク変数
        Dim sy As Double = 0 '座標値取得ワーク変数
        Dim ex As Double = 0 '座標値取得ワーク変数
        Dim ey As Double = 0 '座標値取得ワーク変数
        Dim ppx As Double = 0 '座標値取得ワーク変数
        Dim ppy As Double = 0 '座標値取得ワーク変数
        Dim qqx As Double = 0 '座標値取得ワーク変数
        Dim qqy As Double = 0 '座標値取得ワーク変数
        ' kinzi is the lower bound on the determinant, below which an edge is treated as parallel
        ' to the scan line.
        Dim kinzi As Double = 0.000001
        Dim a, b, c, d, e As Double
        Dim p, q, r, s, t, u As Double '座標値取得ワーク変数
        Dim xs, xint As Integer
        Dim p4(2) As Point


        ' p4 starts with three fixed points, and only WorkStyle 1 redimensions it to the four
        ' corners before drawing.
        p4(0) = New Point(-3000, -3000)
        p4(1) = New Point(-1000, -3000)
        p4(2) = New Point(-2500, -500)


        pnt = p4

        sx = 0
        sy = 0
        ex = 0
        ey = 0
        ' w is the board width in drawing units, and xs/xint are the left and right ends of the
        ' visible span shifted by GentenX; e.g. width 800, scaleFactor 0.1 and GentenX 0 give w
        ' 8000, xs -4000, xint 4000. The maths below treats the scan as an infinite line, so these
        ' ends only set its direction, and w = 0 would make every edge count as parallel.
        w = Int(main_bord.Width / scaleFactor)
        xs = Int((w * -1 / 2) - (w * GentenX))
        xint = Int((w / 2) - (w * GentenX))
        muki = 0
        If LineCount <> 0 And Kaku4Count <> 0 Then
            For k = 1 To Kaku4Count
                pn4 = 0
                For l = 1 To LineCount
                    ' Matching records become corners in CadData order: area number (column 9)
                    ' equal to k, floor Kaisu, type 2, 21 or 10, and a nonzero column 11.
                    If Val(CadData(l, 9)) = k And Val(CadData(l, 8)) = Kaisu And (Val(CadData(l, 0)) = 2 Or Val(CadData(l, 0)) = 21 Or Val(CadData(l, 0)) = 10) And Val(CadData(l, 11)) <> 0 Then

                        pn4 = pn4 + 1
                        If pn4 = 1 Then
                            ' The first corner is also stored at index 4, so edge i always runs
                            ' from point i to point i+1 and edge 3 closes the outline.
                            aaaX(0) = Val(CadData(l, 1))
                            aaaY(0) = Val(CadData(l, 2))
                            aaaX(4) = Val(CadData(l, 1))
                            aaaY(4) = Val(CadData(l, 2))
                        ElseIf pn4 = 2 Then
                            aaaX(1) = Val(CadData(l, 1))
                            aaaY(1) = Val(CadData(l, 2))
                        ElseIf pn4 = 3 Then
                            aaaX(2) = Val(CadData(l, 1))
                            aaaY(2) = Val(CadData(l, 2))
                        Else
                            ' The scan test runs for the fourth matching record and again for any
                            ' later one, with the same corners but refreshed Situmei, SitumeiHyoji
                            ' and YukaZokuSei.
                            If pn4 = 4 Then
                                aaaX(3) = Val(CadData(l, 1))
                                aaaY(3) = Val(CadData(l, 2))
                            End If
                            If Val(CadData(l, 0)) = 2 Then
                                Situmei = CadData(l, 5)
                                muki = 2
                            End If
                            If Val(CadData(l, 0)) = 10 Then
                                ' For type 10, column 5 is kept as a number formatted to three
                                ' decimals, while types 2 and 21 keep it as stored.
                                Situmei = Format(Val(CadData(l, 5)), "0.000")
                                muki = 10
                            End If
                            If Val(CadData(l, 0)) = 21 Then
                                Situmei = CadData(l, 5)
                                muki = 21
                            End If
                            SitumeiHyoji = CadData(l, 14)
                            YukaZokuSei = CadData(l, 15)

                            '2012 01 06
                            sx = xs
                            sy = WY
                            ex = xint
                            ey = WY

                            ' Scan line in the form b·x + d·y + e = 0; because sy = ey = WY, c and
                            ' b are 0 and e = -a·WY, so the line is y = WY.
                            a = ex - sx
                            c = ey - sy
                            b = -c
                            d = a
                            e = sx * ey - ex * sy

                            ug = 0

                            For i = 0 To 3


                                ppx = aaaX(i)
                                ppy = aaaY(i)
                                qqx = aaaX(i + 1)
                                qqy = aaaY(i + 1)

                                ' Edge i in the same form q·x + s·y + t = 0, built from its two
                                ' end corners.
                                p = qqx - ppx
                                r = qqy - ppy
                                q = -r
                                s = p
                                t = ppx * qqy - qqx * ppy

                                ' u is the determinant of the two lines; with b = 0 it equals
                                ' -q·d, so horizontal edges give 0 and are skipped.
                                u = b * s - q * d

                                If Math.Abs(u) < kinzi Then
                                    '平行のため処理なし
                                Else
                                    ' Crossing by Cramer's rule, cut toward zero to one decimal:
                                    ' 123.47 becomes 123.4 and -123.47 becomes -123.4.
                                    aaaX(5) = Fix((d * t - s * e) / u * 10) / 10
                                    aaaY(5) = Fix((q * e - b * t) / u * 10) / 10

                                    ' A vertical edge only needs the crossing's y inside its span,
                                    ' inclusive for an upward edge and strict for a downward one,
                                    ' so a crossing exactly on a vertex counts for an upward edge
                                    ' only.
                                    If aaaX(i) = aaaX(i + 1) Then
                                        If (aaaY(i) <= aaaY(i + 1)) And (aaaY(i) <= aaaY(5) And aaaY(5) <= aaaY(i + 1)) Then
                                        ElseIf (aaaY(i) > aaaY(i + 1)) And (aaaY(i) > aaaY(5) And aaaY(5) > aaaY(i + 1)) Then
                                        Else
                                            GoTo Kaikuro
                                        End If
                                    Else
                                        '2012 01 16

                                        If (aaaX(i) <= aaaX(i + 1)) And (aaaX(i) <= aaaX(5) And aaaX(5) <= aaaX(i + 1)) Then
                                            ' With the crossing's x inside the edge's x span (same
                                            ' inclusive/strict rule), its y must also lie inside
                                            ' the edge's y span.
                                            If (aaaY(i) <= aaaY(i + 1)) And (aaaY(i) <= aaaY(5) And aaaY(5) <= aaaY(i + 1)) Then
                                            ElseIf (aaaY(i) > aaaY(i + 1)) And (aaaY(i) > aaaY(5) And aaaY(5) > aaaY(i + 1)) Then
                                            Else
                                                GoTo Kaikuro
                                            End If
                                        ElseIf (aaaX(i) > aaaX(i + 1)) And (aaaX(i) > aaaX(5) And aaaX(5) > aaaX(i + 1)) Then
                                            If (aaaY(i) <= aaaY(i + 1)) And (aaaY(i) <= aaaY(5) And aaaY(5) <= aaaY(i + 1)) Then
                                            ElseIf (aaaY(i) > aaaY(i + 1)) And (aaaY(i) > aaaY(5) And aaaY(5) > aaaY(i + 1)) Then
                                            Else
                                                GoTo Kaikuro
                                            End If
                                        Else
                                            ' A crossing outside the edge's x span is not on the
                                            ' edge, so this edge is skipped.
                                            GoTo Kaikuro
                                        End If

                                        '2012 01 16
                                    End If

                                    ' Accepted crossings are stored in edge order 0 to 3, and the
                                    ' check below fires as soon as two exist.
                                    tksnx1(ug) = aaaX(5)
                                    tksny1(ug) = aaaY(5)
                                    ug = ug + 1
                                    If ug = 2 Then
                                        ' WX must lie strictly between the two crossings:
                                        ' crossings 100 and 400 with WX 250 hit, but WX 100
                                        ' misses. Two equal crossings always miss, and a miss
                                        ' abandons the whole area k.
                                        If tksnx1(0) <= tksnx1(1) And tksnx1(0) < WX And WX < tksnx1(1) Then
                                        ElseIf tksnx1(0) > tksnx1(1) And tksnx1(0) > WX And WX > tksnx1(1) Then
                                        Else
                                            GoTo TugiKaku
                                        End If

                                        ' WorkStyle 6 only records the area number and moves no
                                        ' records.
                                        If WorkStyle = 6 Then
                                            SentakuKaku4Count = k
                                            ' Area number 1 is kept only if some matching record
                                            ' on this floor carries number 1, otherwise Kaku4Count
                                            ' is used instead.
                                            If SentakuKaku4Count = 1 Then
                                                cnt = 0

                                                For j = 1 To LineCount
                                                    If Val(CadData(j, 9)) = 1 And Val(CadData(j, 8)) = Kaisu And (Val(CadData(j, 0)) = 2 Or Val(CadData(j, 0)) = 21 Or Val(CadData(j, 0)) = 10) And Val(CadData(j, 11)) <> 0 Then
                                                        cnt = 1
                                                    End If
                                                Next j
                                                If cnt = 1 Then
                                                    SentakuKaku4Count = 1
                                                Else
                                                    SentakuKaku4Count = Kaku4Count
                                                End If
                                            End If
                                        Else
                                            ' Other styles apply the same remap to kk and then
                                            ' lift that area's records out of CadData.
                                            kk = k
                                            If kk = 1 Then
                                                cnt = 0
                                                For j = 1 To LineCount
                                                    If Val(CadData(j, 9)) = 1 And Val(CadData(j, 8)) = Kaisu And (Val(CadData(j, 0)) = 2 Or Val(CadData(j, 0)) = 21 Or Val(CadData(j, 0)) = 10) And Val(CadData(j, 11)) <> 0 Then
                                                        cnt = 1
                                                    End If
                                                Next j

                                                If cnt = 1 Then
                                                    kk = 1
                                                Else
                                                    kk = Kaku4Count
                                                End If
                                            End If
                                            ' Each matching record is copied into ItijiData from
                                            ' row 1 on, and its CadData row is set to 0 in all 30
                                            ' columns. The drawing and corner code below reads
                                            ' only aaaX/aaaY, so it is unaffected.
                                            cnt = 0
                                            For j = 1 To LineCount
                                                If Val(CadData(j, 9)) = kk And Val(CadData(j, 8)) = Kaisu And (Val(CadData(j, 0)) = 2 Or Val(CadData(j, 0)) = 21 Or Val(CadData(j, 0)) = 10) And Val(CadData(j, 11)) <> 0 Then
                                                    cnt = cnt + 1
                                                    For n = 0 To 29
                                                        ItijiData(cnt, n) = CadData(j, n)
                                                        CadData(j, n) = 0
                                                    Next n
                                                End If
                                            Next j
                                        End If

                                        If WorkStyle = 1 Then
                                            ' WorkStyle 1 draws the outline in white on g, with
                                            ' corners truncated to whole numbers.
                                            ReDim p4(3)
                                            p4(0) = New Point(CInt(Int(Val(aaaX(0)))), CInt(Int(Val(aaaY(0)))))
                                            p4(1) = New Point(CInt(Int(Val(aaaX(1)))), CInt(Int(Val(aaaY(1)))))
                                            p4(2) = New Point(CInt(Int(Val(aaaX(2)))), CInt(Int(Val(aaaY(2)))))
                                            p4(3) = New Point(CInt(Int(Val(aaaX(3)))), CInt(Int(Val(aaaY(3)))))
                                            pnt = p4
                                            g.DrawPolygon(Pens.White, pnt)
                                        Else
                                            If (WorkStyle = 4) Or (WorkStyle = 5) Or (WorkStyle = 6) Then
                                                ' Corners go to YukaZahyo in record order, and
                                                ' wxx1/wyy1 and wxx2/wyy2 receive corners 0 and 2,
                                                ' the diagonal pair.
                                                YukaZahyo(0, 0) = aaaX(0)
                                                YukaZahyo(0, 1) = aaaY(0)
                                                YukaZahyo(1, 0) = aaaX(1)
                                                YukaZahyo(1, 1) = aaaY(1)
                                                YukaZahyo(2, 0) = aaaX(2)
                                                YukaZahyo(2, 1) = aaaY(2)
                                                YukaZahyo(3, 0) = aaaX(3)
                                                YukaZahyo(3, 1) = aaaY(3)

                                                wxx1 = aaaX(0)
                                                wyy1 = aaaY(0)
                                                wxx2 = aaaX(2)
                                                wyy2 = aaaY(2)
                                                属性編集ToolStripMenuItem.Enabled = True
                                                SentakuZumiChk = True
                                                If muki = 2 Then Kaiten4Paint1()
                                            End If
                                        End If
                                        ' Set to 4 on every hit, whatever number of records was
                                        ' moved, including WorkStyle 6 where none was.
                                        ItijiDataCount = 4

                                        Exit Sub
                                    End If
                                End If


' Kaikuro moves on to the next edge after a rejected crossing.
Kaikuro:
                            Next i

                        End If

                    End If

                Next l

' TugiKaku drops area k when WX is outside its two crossings, skipping the area's remaining
' records.
TugiKaku:
            Next k

        End If

        ' Reached only when no area matched or the guard failed.
        SentakuKaku4Count = 0
        ItijiDataCount = 0
    End Sub

    ''' <summary>
    ''' Takes the first type-7 record on floor Kaisu whose endpoint box, widened by 60 on every
    ''' side, contains (WX, WY), moves it into ItijiData row 1 and then calls DataSeiri. Records
    ''' after a hit are not examined.
    ''' </summary>
    Private Sub HariSakujo()

        Dim i, j As Integer
        For i = 1 To LineCount

            If CadData(i, 8) = Kaisu And CadData(i, 0) = 7 Then
                ' wxx1 to wyy2 are overwritten for every type-7 record on the floor, so after a
                ' miss they hold the last one's endpoints.
                wxx1 = CadData(i, 1)
                wyy1 = CadData(i, 2)
                wxx2 = CadData(i, 3)
                wyy2 = CadData(i, 4)

                Dim bnxx1, bnxx2, bnyy1, bnyy2 As Object

                ' Min/max ordering makes the box test work whichever direction the segment was
                ' drawn in.
                If wxx1 < wxx2 Then
                    bnxx1 = wxx1
                    bnxx2 = wxx2
                Else
                    bnxx2 = wxx1
                    bnxx1 = wxx2
                End If
                If wyy1 < wyy2 Then
                    bnyy1 = wyy1
                    bnyy2 = wyy2
                Else
                    bnyy2 = wyy1
                    bnyy1 = wyy2
                End If

                ' Strict test on the widened box: endpoints (100,200)-(500,200) give x 40..560 and
                ' y 140..260, so (300,250) hits but (300,260) misses.
                If bnxx1 - 60 < WX And WX < bnxx2 + 60 And bnyy1 - 60 < WY And WY < bnyy2 + 60 Then
                    ' All 30 columns are copied and then zeroed before DataSeiri runs, so
                    ' DataSeiri sees the row already cleared.
                    For j = 0 To 29
                        ItijiData(1, j) = CadData(i, j)
                        CadData(i, j) = 0
                    Next j
                    TansenSakujoChk = True
                    ItijiDataCount = 1
                    DataSeiri()
                    Exit Sub
                End If
            End If

        Next i
        ' No record matched, so the count is cleared and a beep is the only feedback.
        ItijiDataCount = 0
        Console.Beep()

    End Sub
End Class
