' Tests whether rectangular floor outlines overlap, and collects distinct coordinates of drawn
' lines into list boxes. Both overlap checks find where a horizontal line through a test point,
' running from x = -100000 to 100000, crosses the edges of a closed four-corner outline. A point
' counts as inside when its x lies between the two crossings by more than JuhukuGosa.
' YukaJuhukuCHK5 tests the point (J_ZahyoX, J_ZahyoY) against each stored rectangle group, and
' YukaJuhukuCHK6 tests the start point of each stored row against the outline held in
' VWxx1..4/VWyy1..4. Both share the CadData table, the aaaX/aaaY corner arrays and the
' YukaJuhukuUMU flag, and they only ever set that flag to True, so the caller must reset it
' beforehand; Option Strict Off lets the Object-typed J_ZahyoX/J_ZahyoY take part in arithmetic
' and comparisons through run-time conversion.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.FileIO

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    'UPGRADE_WARNING: 配列 VWxx1 を宣言する場合は、明示的に境界を指定する必要があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A5F44358-9C27-45AF-83E5-1EAD58EC4BD9"' をクリックしてください。
    'UPGRADE_WARNING: 配列 VWxx2 を宣言する場合は、明示的に境界を指定する必要があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A5F44358-9C27-45AF-83E5-1EAD58EC4BD9"' をクリックしてください。
    'UPGRADE_WARNING: 配列 VWxx3 を宣言する場合は、明示的に境界を指定する必要があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A5F44358-9C27-45AF-83E5-1EAD58EC4BD9"' をクリックしてください。
    'UPGRADE_WARNING: 配列 VWxx4 を宣言する場合は、明示的に境界を指定する必要があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A5F44358-9C27-45AF-83E5-1EAD58EC4BD9"' をクリックしてください。
    'UPGRADE_WARNING: 配列 VWyy1 を宣言する場合は、明示的に境界を指定する必要があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A5F44358-9C27-45AF-83E5-1EAD58EC4BD9"' をクリックしてください。
    'UPGRADE_WARNING: 配列 VWyy2 を宣言する場合は、明示的に境界を指定する必要があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A5F44358-9C27-45AF-83E5-1EAD58EC4BD9"' をクリックしてください。
    'UPGRADE_WARNING: 配列 VWyy3 を宣言する場合は、明示的に境界を指定する必要があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A5F44358-9C27-45AF-83E5-1EAD58EC4BD9"' をクリックしてください。
    'UPGRADE_WARNING: 配列 VWyy4 を宣言する場合は、明示的に境界を指定する必要があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A5F44358-9C27-45AF-83E5-1EAD58EC4BD9"' をクリックしてください。
    'UPGRADE_WARNING: 配列 J_ZahyoX を宣言する場合は、明示的に境界を指定する必要があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A5F44358-9C27-45AF-83E5-1EAD58EC4BD9"' をクリックしてください。
    Dim J_ZahyoX As Object
    'UPGRADE_WARNING: 配列 J_ZahyoY を宣言する場合は、明示的に境界を指定する必要があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A5F44358-9C27-45AF-83E5-1EAD58EC4BD9"' をクリックしてください。
    Dim J_ZahyoY As Object
    'UPGRADE_WARNING: 配列 WY を宣言する場合は、明示的に境界を指定する必要があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A5F44358-9C27-45AF-83E5-1EAD58EC4BD9"' をクリックしてください。

    'UPGRADE_WARNING: 配列 JuhukuGosa を宣言する場合は、明示的に境界を指定する必要があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A5F44358-9C27-45AF-83E5-1EAD58EC4BD9"' をクリックしてください。

    Private Sub YukaJuhukuCHK5()
        Dim X1, X2, Y1, Y2, X3, Y3, X4, Y4, X12, Y12, X34, Y34, DbL As Double
        Dim DaiSuu0 As Double
        Dim hanni, i, Kaku1 As Integer
        Dim Kaisuu, KjyuK As Integer
        Dim RegGosa As Integer
        Dim kakudo As Double
        Dim bairitu As Double
        Dim Shurui As Integer
        Dim KjyuS As Integer
        Dim Shu As Integer
        Dim ShuK, ShuS As Integer
        Dim jmpX() As Double
        Dim jmpY() As Double
        Dim Kouten As Integer
        Dim IX1, JouGen, KaGen, AA, AAA As Double
        Dim IY1, BB, BBB As Double
        Dim IX2, CC, CCC As Double
        Dim IY2, DD, DDD As Double
        Dim Kaku5 As Integer
        Dim ShuEnd As Integer
        Dim Dsuu As Integer
        Dim HanniDain As Integer
        Dim ckkkkk As Integer
        Dim KjyuFlg1 As Integer
        Dim KouFlg1 As Integer
        Dim KjyuFlg2 As Integer
        Dim KouFlg2 As Integer
        Dim Kjyu2FlgOld As Integer
        Dim KouFlgOld As Integer
        Dim SutiFlgOld As Integer
        Dim ClamIndex1 As Integer

        ' jmpX/jmpY receive at most two edge crossings per rectangle, at indexes 0 and 1, so
        ' ReDim(1) gives exactly the slots the test needs.
        ReDim jmpX(1)
        ReDim jmpY(1)
        IX1 = 0
        IY1 = 0
        IX2 = 0
        IY2 = 0
        AA = 0
        BB = 0
        CC = 0
        DD = 0
        Kaku5 = 0
        ' X12 is the tolerance under which the determinant DbL counts as zero, meaning the edge is
        ' parallel to the horizontal test line; every horizontal edge is skipped this way.
        X12 = 0.000001
        ' Stores the board width in scaled units in the shared field w.
        w = Int(main_bord.Width / scaleFactor)
        ' The test line runs from x = -100000 to x = 100000, so only edges that cross within that
        ' span are found.
        HanniDain = -100000
        Dsuu = 100000

        ' Setting 0 leaves the group numbered Kaku4Count out of the loop, while settings 41, 42
        ' and 30 include it; any other setting leaves Kaku5 at 0, and then no group is tested.
        If JuhukuYukaSeiri = 0 Then
            Kaku5 = Kaku4Count - 1
        End If

        If JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42 Or JuhukuYukaSeiri = 30 Then
            Kaku5 = Kaku4Count
        End If

        '長方形２個以上ある場合処理

        If Kaku4Count >= 2 Then
            ' ClamIndex1 is a rectangle group number, matched against column 9 of each row.
            For ClamIndex1 = 1 To Kaku5

                Kaku1 = 0

                For i = 1 To LineCount

                    ' A row is a corner of the group when column 9 is the group number, column 8
                    ' is floor Kaisu, the type in column 0 is 2 or 21, and column 11 is nonzero.
                    If CadData(i, 9) = ClamIndex1 And CadData(i, 8) = Kaisu And (CadData(i, 0) = 2 Or CadData(i, 0) = 21) And CadData(i, 11) <> 0 Then
                        ' Under settings 41 and 42 the group JuhukuKobetuNo is skipped: Exit For
                        ' leaves the row scan, and the outer loop moves on to the next group.
                        If (JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42) And JuhukuKobetuNo = ClamIndex1 Then
                            Exit For
                        End If
                        Kaku1 = Kaku1 + 1

                        ' The first four matching rows become corners 0..3 in row order, and
                        ' corner 4 repeats corner 0 so that edge 3 closes the outline.
                        If Kaku1 = 1 Then
                            aaaX(0) = CadData(i, 1)
                            aaaY(0) = CadData(i, 2)
                            aaaX(4) = CadData(i, 1)
                            aaaY(4) = CadData(i, 2)

                        ElseIf Kaku1 = 2 Then
                            aaaX(1) = CadData(i, 1)
                            aaaY(1) = CadData(i, 2)

                        ElseIf Kaku1 = 3 Then
                            aaaX(2) = CadData(i, 1)
                            aaaY(2) = CadData(i, 2)

                        ElseIf Kaku1 = 4 Then
                            aaaX(3) = CadData(i, 1)
                            aaaY(3) = CadData(i, 2)

                            ' The test line passes through (-100000, J_ZahyoY) and (100000,
                            ' J_ZahyoY); the late-bound J_ZahyoY is converted to Double here.
                            IX1 = HanniDain
                            IY1 = J_ZahyoY
                            IX2 = Dsuu
                            IY2 = J_ZahyoY

                            ' The test line is written as AAA*x + CCC*y = -JouGen; because Y1 is
                            ' 0, AAA is 0 and CCC is 200000.
                            X1 = (IX2 - IX1)
                            Y1 = (IY2 - IY1)
                            AAA = -Y1
                            CCC = X1
                            JouGen = IX1 * IY2 - IX2 * IY1
                            KjyuFlg1 = 0
                            ' Walks the four edges, each from corner k to corner k+1.
                            For KouFlg1 = 0 To 3 Step 1
                                AA = (aaaX(KouFlg1))
                                BB = (aaaY(KouFlg1))
                                CC = aaaX(KouFlg1 + 1)
                                DD = aaaY(KouFlg1 + 1)
                                X2 = (CC - AA)
                                Y2 = (DD - BB)
                                BBB = -Y2
                                DDD = X2
                                ' The edge is written as BBB*x + DDD*y = -KaGen. DbL, the
                                ' determinant of the two lines, works out here to Y2*200000, so it
                                ' is zero exactly when the edge is horizontal.
                                KaGen = AA * DD - CC * BB
                                DbL = AAA * DDD - BBB * CCC

                                If Math.Abs(DbL) < X12 Then
                                Else
                                    ' Cramer's rule gives the crossing, truncated toward zero to
                                    ' one decimal. Example: rectangle
                                    ' (0,0),(100,0),(100,50),(0,50) with J_ZahyoY = 20. Edge 1 has
                                    ' BBB=-50, DDD=0, KaGen=5000, JouGen=-4000000 and
                                    ' DbL=10000000, so x = 200000*5000/10000000 = 100 and y =
                                    ' (-50*-4000000)/10000000 = 20.
                                    aaaX(5) = Fix((CCC * KaGen - DDD * JouGen) / DbL * 10) / 10
                                    aaaY(5) = Fix((BBB * JouGen - AAA * KaGen) / DbL * 10) / 10
                                    ' Keeps the crossing only if it lies on the edge. Ascending
                                    ' coordinates include both ends, descending ones exclude both,
                                    ' and a vertical edge is judged by y alone. In the example,
                                    ' edge 1 (0<=20<=50) gives (100,20), and edge 3 from (0,50) to
                                    ' (0,0) gives (0,20).
                                    If aaaX(KouFlg1) = aaaX(KouFlg1 + 1) Then
                                        If aaaY(KouFlg1) <= aaaY(KouFlg1 + 1) And aaaY(KouFlg1) <= aaaY(5) And aaaY(5) <= aaaY(KouFlg1 + 1) Then
                                            GoTo つけ
                                        End If
                                        If aaaY(KouFlg1) > aaaY(KouFlg1 + 1) And aaaY(KouFlg1) > aaaY(5) And aaaY(5) > aaaY(KouFlg1 + 1) Then
                                            GoTo つけ
                                        End If

                                    ElseIf aaaX(KouFlg1) <= aaaX(KouFlg1 + 1) And aaaX(KouFlg1) <= aaaX(5) And aaaX(5) <= aaaX(KouFlg1 + 1) Then
                                        If aaaY(KouFlg1) <= aaaY(KouFlg1 + 1) And aaaY(KouFlg1) <= aaaY(5) And aaaY(5) <= aaaY(KouFlg1 + 1) Then
                                            GoTo つけ
                                        End If
                                        If aaaY(KouFlg1) > aaaY(KouFlg1 + 1) And aaaY(KouFlg1) > aaaY(5) And aaaY(5) > aaaY(KouFlg1 + 1) Then
                                            GoTo つけ
                                        End If

                                    ElseIf aaaX(KouFlg1) > aaaX(KouFlg1 + 1) And aaaX(KouFlg1) > aaaX(5) And aaaX(5) > aaaX(KouFlg1 + 1) Then
                                        If aaaY(KouFlg1) <= aaaY(KouFlg1 + 1) And aaaY(KouFlg1) <= aaaY(5) And aaaY(5) <= aaaY(KouFlg1 + 1) Then
                                            GoTo つけ
                                        End If
                                        If aaaY(KouFlg1) > aaaY(KouFlg1 + 1) And aaaY(KouFlg1) > aaaY(5) And aaaY(5) > aaaY(KouFlg1 + 1) Then
                                            GoTo つけ
                                        End If
                                    End If
                                    ' The crossing is off the edge, so it is dropped and the next
                                    ' edge is tried.
                                    GoTo つきぬけ
つけ:
                                    ' Records the crossing. Once two are recorded, the decision
                                    ' rests on them alone.
                                    jmpX(KjyuFlg1) = aaaX(5)
                                    jmpY(KjyuFlg1) = aaaY(5)
                                    KjyuFlg1 = KjyuFlg1 + 1
                                    If KjyuFlg1 = 2 Then
                                        ' Accepts the crossings in either order and flags overlap
                                        ' only when the point lies strictly inside by more than
                                        ' JuhukuGosa. With crossings 100 and 0 and JuhukuGosa 1,
                                        ' J_ZahyoX must lie between 1 and 99, exclusive.
                                        If jmpX(0) < jmpX(1) Then
                                            If J_ZahyoX > (jmpX(0) + JuhukuGosa) And J_ZahyoX < (jmpX(1) - JuhukuGosa) Then
                                                YukaJuhukuUMU = True
                                                Exit Sub
                                            End If
                                        Else
                                            If J_ZahyoX < (jmpX(0) - JuhukuGosa) And J_ZahyoX > (jmpX(1) + JuhukuGosa) Then
                                                YukaJuhukuUMU = True
                                                Exit Sub
                                            End If
                                        End If
                                        ' The two crossings do not enclose the point, so this
                                        ' rectangle reports no overlap and its remaining edges are
                                        ' not tried.
                                        Exit For
                                    End If
                                End If
つきぬけ:
                            Next
                            ' After the fourth corner the group is finished, so any further rows
                            ' of the same group are never read.
                            GoTo Exit_Kaku1
                        End If
                    End If
                Next 'i
Exit_Kaku1:
            Next

        End If
    End Sub


    ''' <summary>
    ''' Mirror of YukaJuhukuCHK5: it tests the start point (columns 1 and 2) of stored rows against
    ''' the outline in VWxx1..4/VWyy1..4, and sets YukaJuhukuUMU True at the first point found
    ''' inside it by more than JuhukuGosa.
    ''' </summary>
    Private Sub YukaJuhukuCHK6()

        Dim X1, X2, Y1, Y2, X3, Y3, X4, Y4, X12, Y12, X34, Y34, DbL As Double
        Dim DaiSuu0 As Double
        Dim hanni, i As Integer
        Dim Kaisuu, KjyuK As Integer
        Dim RegGosa As Integer
        Dim kakudo As Double
        Dim bairitu As Double
        Dim Shurui As Integer
        Dim KjyuS As Integer
        Dim Shu As Integer
        Dim ShuK, ShuS As Integer
        ' Two fixed slots, one for each crossing of the test line with the outline.
        Dim jmpX(1) As Double
        Dim jmpY(1) As Double
        Dim Kouten As Integer
        Dim IX1, JouGen, KaGen, AA, AAA As Double
        Dim IY1, BB, BBB As Double
        Dim IX2, CC, CCC As Double
        Dim IY2, DD, DDD As Double
        Dim Kaku5 As Integer
        Dim ShuEnd As Integer
        Dim Dsuu As Integer
        Dim HanniDain As Integer
        Dim ckkkkk As Integer
        Dim KjyuFlg1 As Integer
        Dim KouFlg1 As Integer
        Dim KjyuFlg2 As Integer
        Dim KouFlg2 As Integer
        Dim Kjyu2FlgOld As Integer
        Dim KouFlgOld As Integer
        Dim SutiFlgOld As Integer
        Dim ClamIndex1 As Integer

        IX1 = 0
        IY1 = 0
        IX2 = 0
        IY2 = 0
        AA = 0
        BB = 0
        CC = 0
        DD = 0
        KjyuK = 0
        KouFlg2 = 0
        Kaku5 = 0
        X12 = 0.000001

        ' Guard exits: settings 41 and 30 never run the test. Setting 0 skips it for WorkStyle 3
        ' and 7, and for WorkStyle 35 when SutiNyurokuData(16) is above 0 or when both (16) and
        ' (17) are 0.
        If JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 30 Then
            GoTo Exit_YukaJuhukuCHK6
        End If
        If JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or (WorkStyle = 35 And SutiNyurokuData(16) = 0 And SutiNyurokuData(17) = 0)) Then
            GoTo Exit_YukaJuhukuCHK6
        End If
        If JuhukuYukaSeiri = 0 And (WorkStyle = 7 Or (WorkStyle = 35 And SutiNyurokuData(16) > 0)) Then
            GoTo Exit_YukaJuhukuCHK6
        End If

        ' At least two outlines, counting both Kaku4Count and Kaku3Count, are needed before
        ' anything can overlap.
        If Kaku4Count + Kaku3Count < 2 Then
            GoTo Exit_YukaJuhukuCHK6
        End If

        ' Stores the board width in scaled units in the shared field w.
        w = Int(main_bord.Width / scaleFactor)

        HanniDain = -100000
        Dsuu = 100000

        ' Loads the outline corners, with corner 4 repeating corner 0 to close the last edge; only
        ' the first pair goes through an explicit CDbl.
        aaaX(0) = CDbl(VWxx1)
        aaaY(0) = CDbl(VWyy1)
        aaaX(1) = VWxx2
        aaaY(1) = VWyy2
        aaaX(2) = VWxx3
        aaaY(2) = VWyy3
        aaaX(3) = VWxx4
        aaaY(3) = VWyy4
        aaaX(4) = VWxx1
        aaaY(4) = VWyy1

        ' Rows are taken one at a time, not by group; rows of type 2, 21, 5 and 51 on floor Kaisu
        ' are tested.
        For ClamIndex1 = 1 To LineCount

            If CadData(ClamIndex1, 8) = Kaisu And ((CadData(ClamIndex1, 0) = 2 Or CadData(ClamIndex1, 0) = 21) Or (CadData(ClamIndex1, 0) = 5) Or CadData(ClamIndex1, 0) = 51) Then
                ' Under setting 0, meeting the first type 2/21 row of group Kaku4Count ends the
                ' whole scan, so that row and every row after it go untested.
                If JuhukuYukaSeiri = 0 And CadData(ClamIndex1, 8) = Kaisu And (CadData(ClamIndex1, 0) = 2 Or CadData(ClamIndex1, 0) = 21) And CadData(ClamIndex1, 9) = Kaku4Count Then
                    GoTo Exit_YukaJuhukuCHK6
                End If
                ' Under setting 42, type 2/21 rows of group JuhukuKobetuNo are skipped, but type 5
                ' and 51 rows are still tested.
                If JuhukuYukaSeiri = 42 And CadData(ClamIndex1, 8) = Kaisu And (CadData(ClamIndex1, 0) = 2 Or CadData(ClamIndex1, 0) = 21) And CadData(ClamIndex1, 9) = JuhukuKobetuNo Then

                    KjyuK = 0
                    KouFlg2 = 0
                Else
                    ' Uses the same test line at the row's column-2 value, with the same line
                    ' equations and one-decimal truncation as YukaJuhukuCHK5.
                    IX1 = HanniDain
                    IY1 = CadData(ClamIndex1, 2)
                    IX2 = Dsuu
                    IY2 = CadData(ClamIndex1, 2)

                    X1 = (IX2 - IX1)
                    Y1 = (IY2 - IY1)
                    AAA = -Y1
                    CCC = X1
                    JouGen = IX1 * IY2 - IX2 * IY1
                    KjyuFlg1 = 0

                    For KouFlg1 = 0 To 3 Step 1
                        AA = (aaaX(KouFlg1))
                        BB = (aaaY(KouFlg1))
                        CC = aaaX(KouFlg1 + 1)
                        DD = aaaY(KouFlg1 + 1)
                        X2 = (CC - AA)
                        Y2 = (DD - BB)
                        BBB = -Y2
                        DDD = X2
                        KaGen = AA * DD - CC * BB
                        DbL = AAA * DDD - BBB * CCC

                        ' A horizontal outline edge has DbL of zero and yields no crossing.
                        If Math.Abs(DbL) < X12 Then
                        Else
                            aaaX(5) = Fix((CCC * KaGen - DDD * JouGen) / DbL * 10) / 10
                            aaaY(5) = Fix((BBB * JouGen - AAA * KaGen) / DbL * 10) / 10
                            If aaaX(KouFlg1) = aaaX(KouFlg1 + 1) Then
                                If aaaY(KouFlg1) <= aaaY(KouFlg1 + 1) And aaaY(KouFlg1) <= aaaY(5) And aaaY(5) <= aaaY(KouFlg1 + 1) Then
                                    GoTo つけ
                                End If
                                If aaaY(KouFlg1) > aaaY(KouFlg1 + 1) And aaaY(KouFlg1) > aaaY(5) And aaaY(5) > aaaY(KouFlg1 + 1) Then
                                    GoTo つけ
                                End If

                            ElseIf aaaX(KouFlg1) <= aaaX(KouFlg1 + 1) And aaaX(KouFlg1) <= aaaX(5) And aaaX(5) <= aaaX(KouFlg1 + 1) Then
                                If aaaY(KouFlg1) <= aaaY(KouFlg1 + 1) And aaaY(KouFlg1) <= aaaY(5) And aaaY(5) <= aaaY(KouFlg1 + 1) Then
                                    GoTo つけ
                                End If
                                If aaaY(KouFlg1) > aaaY(KouFlg1 + 1) And aaaY(KouFlg1) > aaaY(5) And aaaY(5) > aaaY(KouFlg1 + 1) Then
                                    GoTo つけ
                                End If

                            ElseIf aaaX(KouFlg1) > aaaX(KouFlg1 + 1) And aaaX(KouFlg1) > aaaX(5) And aaaX(5) > aaaX(KouFlg1 + 1) Then
                                If aaaY(KouFlg1) <= aaaY(KouFlg1 + 1) And aaaY(KouFlg1) <= aaaY(5) And aaaY(5) <= aaaY(KouFlg1 + 1) Then
                                    GoTo つけ
                                End If
                                If aaaY(KouFlg1) > aaaY(KouFlg1 + 1) And aaaY(KouFlg1) > aaaY(5) And aaaY(5) > aaaY(KouFlg1 + 1) Then
                                    GoTo つけ
                                End If
                            End If
                            GoTo つきぬけ
つけ:
                            ' Same two-crossing decision as YukaJuhukuCHK5, with the row's column
                            ' 1 taken as the point's x.
                            jmpX(KjyuFlg1) = aaaX(5)
                            jmpY(KjyuFlg1) = aaaY(5)
                            KjyuFlg1 = KjyuFlg1 + 1
                            If KjyuFlg1 = 2 Then
                                If jmpX(0) < jmpX(1) Then
                                    If CadData(ClamIndex1, 1) > (jmpX(0) + JuhukuGosa) And CadData(ClamIndex1, 1) < (jmpX(1) - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        GoTo Exit_YukaJuhukuCHK6
                                    End If
                                Else
                                    If CadData(ClamIndex1, 1) < (jmpX(0) - JuhukuGosa) And CadData(ClamIndex1, 1) > (jmpX(1) + JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        GoTo Exit_YukaJuhukuCHK6
                                    End If
                                End If

                                ' The crossings do not enclose this row's point, so the scan moves
                                ' on to the next row.
                                Exit For
                            End If
                        End If
つきぬけ:
                    Next
                End If
            End If
        Next

        ' Normal end after all rows are tested; the label below is reached only by GoTo from the
        ' guards, the setting-0 stop and a hit.
        Exit Sub

Exit_YukaJuhukuCHK6:
    End Sub

    ''' <summary>
    ''' Rebuilds ListBox3 with each distinct column-2 and column-4 value from type 2 and 5 rows on
    ''' floor MM. Each value is stored as value*10 + 500000, so 12.5 becomes 500125 and -25 becomes
    ''' 499750.
    ''' </summary>
    Private Sub ZahyoSantei1()
        Dim ClamIndex1 As Integer
        Dim IndxTT As Integer
        Dim Clam As Integer

        ListBox3.Items.Clear()

        For ClamIndex1 = 1 To LineCount

            If CadData(ClamIndex1, 8) = MM And (CadData(ClamIndex1, 0) = 2 Or CadData(ClamIndex1, 0) = 5) Then

                Clam = 0

                ' A linear search of the whole list runs for every candidate value before anything
                ' is added.
                For IndxTT = 0 To ListBox3.Items.Count - 1
                    ' Undoes the encoding with (Val(text) - 500000)/10 and compares the result
                    ' exactly with the Double in CadData.
                    If ((Val(ListBox3.Items(IndxTT).ToString) - 500000) / 10) = CadData(ClamIndex1, 2) Then
                        Clam = 1
                    End If

                Next IndxTT

                If Clam = 0 Then
                    ListBox3.Items.Add(CadData(ClamIndex1, 2) * 10 + 500000)
                End If

                Clam = 0

                For IndxTT = 0 To ListBox3.Items.Count - 1
                    If ((Val(ListBox3.Items(IndxTT).ToString) - 500000) / 10) = CadData(ClamIndex1, 4) Then
                        Clam = 1
                    End If
                Next IndxTT

                If Clam = 0 Then
                    ListBox3.Items.Add(CadData(ClamIndex1, 4) * 10 + 500000)
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Rebuilds ListBox4 with the distinct x values of line ends lying on y = WY: column 1 when
    ''' column 2 equals WY, and column 3 when column 4 equals WY. It uses the same value*10 + 500000
    ''' encoding as ListBox3.
    ''' </summary>
    Private Sub ZahyoSantei2()
        Dim ClamIndex1 As Integer
        Dim IndxTT As Integer
        Dim Clam0 As Integer

        ListBox4.Items.Clear()

        For ClamIndex1 = 1 To LineCount

            If CadData(ClamIndex1, 8) = MM And (CadData(ClamIndex1, 0) = 2 Or CadData(ClamIndex1, 0) = 5) Then

                If WY = CadData(ClamIndex1, 2) Then

                    Clam0 = 0

                    For IndxTT = 0 To ListBox4.Items.Count - 1

                        If ((Val(ListBox4.Items(IndxTT).ToString) - 500000) / 10) = CadData(ClamIndex1, 1) Then
                            Clam0 = 1
                        End If
                    Next IndxTT

                    If Clam0 = 0 Then
                        ListBox4.Items.Add(CadData(ClamIndex1, 1) * 10 + 500000)
                    End If

                End If
                ' A separate If rather than ElseIf, so a row with both ends at WY can contribute
                ' both of its x values.
                If WY = CadData(ClamIndex1, 4) Then

                    Clam0 = 0

                    For IndxTT = 0 To ListBox4.Items.Count - 1

                        If ((Val(ListBox4.Items(IndxTT).ToString) - 500000) / 10) = CadData(ClamIndex1, 3) Then
                            Clam0 = 1
                        End If
                    Next IndxTT

                    If Clam0 = 0 Then
                        ListBox4.Items.Add(CadData(ClamIndex1, 3) * 10 + 500000)
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sets HozonCHK and enables 前に戻す２ToolStripMenuItem before calling GentenIDOALL, so both are
    ''' already in place while that call runs.
    ''' </summary>
    Private Sub DXF_2ten_IDO()
        HozonCHK = True
        前に戻す２ToolStripMenuItem.Enabled = True

        GentenIDOALL()

    End Sub

End Class
