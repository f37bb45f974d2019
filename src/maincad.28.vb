' Snaps the working point (WX, WY) onto line crossings and finds a wall record near it.
' KohTenSerch fills KotenData with the crossings of the current floor's lines (CadData plus
' ItijiData), and KohTen then moves the point to the nearest stored crossing within Gosa, so it
' only sees crossings from the last search. When WorkSentakuSyile is 4, both methods hand off to a
' list-based pair: ToriSinKohTenSerch fills ListBox5 and ListBox6, and ToriSinKohTen snaps to
' values from them. SakujoTanTen overwrites ItijiData with the floor's wall records and stores the
' index of a nearby type-6 record in WorkLine and WWorkLine.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the current floor's wall records into ItijiData, then stores in WorkLine and
    ''' WWorkLine the first record near the point, or 0 if none is near.
    ''' </summary>
    Private Sub SakujoTanTen()
        Dim h, i, j, WKaisu As Integer
        WKaisu = 0
        Dim WSaimax As Integer
        ' Half-width of the square search box around (WX, WY).
        WSaimax = 300

        ' Any runtime error jumps to L1 and leaves the method without updating WWorkLine.
        On Error GoTo L1

        ' Kaisu selects floor 1 to 3; any other value leaves WKaisu at 0, so the method exits
        ' early.
        If Kaisu = 1 Then
            WKaisu = KabeData1Count
            If KabeData1Count > 0 Then
                For h = 1 To KabeData1Count
                    ' Each record has 30 columns, copied into rows 1 to count; rows of ItijiData
                    ' beyond the count keep their old contents.
                    For i = 0 To 29
                        ItijiData(h, i) = KabeData1(h, i)
                    Next i
                Next h
            End If
        ElseIf Kaisu = 2 Then
            WKaisu = KabeData2Count
            If KabeData2Count > 0 Then
                For h = 1 To KabeData2Count
                    For i = 0 To 29
                        ItijiData(h, i) = KabeData2(h, i)
                    Next i
                Next h
            End If
        ElseIf Kaisu = 3 Then
            WKaisu = KabeData3Count
            If KabeData3Count > 0 Then
                For h = 1 To KabeData3Count
                    For i = 0 To 29
                        ItijiData(h, i) = KabeData3(h, i)
                    Next i
                Next h
            End If
        End If

        ' With no records on the floor, WorkLine and WWorkLine keep their previous values.
        If WKaisu = 0 Then
            Exit Sub
        End If

        WorkLine = 0
        j = 0
        For h = 1 To WKaisu

            If ItijiData(h, 0) = 6 Then
                j = 1
                ' Only records with 6 in column 0 are tested. Their point (columns 1 and 2) must
                ' fall inside the box; with WX = 1000, X from 700 to 1300 passes. The first record
                ' that fits wins, even if a later one is closer.
                If WX - WSaimax <= ItijiData(h, 1) And ItijiData(h, 1) <= WX + WSaimax And WY - WSaimax <= ItijiData(h, 2) And ItijiData(h, 2) <= WY + WSaimax Then
                    WorkLine = h
                    Exit For
                End If
            End If
        Next h

        ' Set to 0 when no record matched.
        WWorkLine = WorkLine


L1:

    End Sub

    ''' <summary>
    ''' Moves WX and WY to the closest crossing in KotenData lying within Gosa on both axes, or
    ''' beeps if there is none.
    ''' </summary>
    Private Sub KohTen()
        Dim 始点, 終点 As Double
        Dim X, Y, ANS, GX, GY
        Dim ii As Integer
        ' Only rows 1 to 20 are filled; column 2 holds the distance to the point.
        Dim KotenDataW(200, 2) As Object

        If WorkSentakuSyile = 4 Then
            ToriSinKohTen()
            Exit Sub
        End If

        On Error GoTo L3

        始点 = 0
        終点 = 0

        If KotenCount = 0 Then Exit Sub
        ' KohTenSerch can stop with KotenCount at 4001, so the count is clamped to the last usable
        ' row.
        If KotenCount > 4000 Then KotenCount = 4000
        For ii = 1 To KotenCount
            If WX - Gosa <= KotenData(ii, 0) And KotenData(ii, 0) <= WX + Gosa And WY - Gosa <= KotenData(ii, 1) And KotenData(ii, 1) <= WY + Gosa Then
                始点 = 始点 + 1
                KotenDataW(始点, 0) = KotenData(ii, 0)
                KotenDataW(始点, 1) = KotenData(ii, 1)
                ' Straight-line distance, used below to choose the nearest candidate.
                KotenDataW(始点, 2) = Math.Sqrt((((WX - KotenData(ii, 0)) ^ 2) + ((WY - KotenData(ii, 1)) ^ 2)))
                ' At most 20 candidates are kept, so a closer crossing later in the table is
                ' ignored.
                If 始点 = 20 Then Exit For
            End If
        Next ii

        If 始点 = 0 Then
            GoTo L1
        Else
            GoTo L0
        End If


L0:

        ' Keeps the smallest distance. The strict > keeps the earlier candidate on a tie, so
        ' distances 4.0, 2.5, 2.5 select the second one.
        For ii = 1 To 始点
            If ii = 1 Then
                WX = KotenDataW(ii, 0)
                WY = KotenDataW(ii, 1)
                終点 = KotenDataW(ii, 2)
            Else
                If 終点 > KotenDataW(ii, 2) Then
                    WX = KotenDataW(ii, 0)
                    WY = KotenDataW(ii, 1)
                    終点 = KotenDataW(ii, 2)
                End If
            End If
        Next ii
        GoTo L2
L1:
        ' No crossing is near enough, so WX and WY stay unchanged.
        Console.Beep()
L2:
        Exit Sub

L3:
        ' Reached from any runtime error after the handler is set.
        MessageBox.Show("交点部分がオーバーフローしました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub

    End Sub

    Private Sub KohTenSerch()
        Dim 始点X, 始点Y, HEN1X, HEN1Y, 終点X, 終点Y, Keisu1 As Double
        Dim HEN2X, HEN2Y, Keisu2, Keisu3 As Double
        Dim WorkLine(,) As Object
        Dim ii, jj As Integer
        Dim MyLine As Object
        Dim RX, RY, WS As Double
        Dim SN1, SN2, CS1, CS2 As Double

        ' This local table shadows the form's WorkLine field. Rows hold CadData first and then
        ' ItijiData, with 9 columns each.
        ReDim WorkLine(2000, 8)

        If WorkSentakuSyile = 4 Then
            ToriSinKohTenSerch()
            Exit Sub
        End If

        ' Clears every row so crossings from an earlier search cannot survive.
        For ii = 0 To 4000
            For jj = 0 To 1
                KotenData(ii, jj) = 0
            Next jj
        Next ii

        KotenCount = 0

        If バックデータ表示ToolStripMenuItem.Checked = True Then
            KohTenSerchDXF()
        ElseIf 一般バックデータ表示ToolStripMenuItem.Checked = True Then
            KohTenSerchDXF()
        Else
            ' Determinants smaller than this are treated as parallel lines.
            WS = 0.000001

            If LineCount > 0 Then
                For ii = 1 To LineCount
                    For jj = 0 To 8
                        WorkLine(ii, jj) = CadData(ii, jj)
                    Next jj
                Next ii
            End If


            If ItijiDataCount <> 0 Then
                For ii = 1 To ItijiDataCount
                    For jj = 0 To 8
                        ' ItijiData rows are appended directly after the LineCount rows of
                        ' CadData.
                        WorkLine(LineCount + ii, jj) = ItijiData(ii, jj)
                    Next
                Next ii
            End If

            MyLine = LineCount + ItijiDataCount

            ' With fewer than two lines there are no pairs, and KotenCount stays 0.
            If MyLine = 0 Or MyLine = 1 Then
                Exit Sub
            End If

            For ii = 1 To MyLine - 1
                If WorkLine(ii, 8) = Kaisu Then
                    ' Column 8 holds the floor. Lines of type 1 are skipped while auxiliary lines
                    ' are hidden. GoTo JUMP1 skips the whole row, while GoTo JUMP2 skips only the
                    ' current partner.
                    If 補助線表示ToolStripMenuItem.Checked = False And WorkLine(ii, 0) = 1 Then GoTo JUMP1
                    始点X = WorkLine(ii, 1) : 始点Y = WorkLine(ii, 2)
                    終点X = WorkLine(ii, 3) : 終点Y = WorkLine(ii, 4)
                    HEN1X = 終点X - 始点X
                    HEN1Y = 終点Y - 始点Y
                    ' Each line is held as Keisu*x + SN*y + CS = 0. For example, (0,0)-(10,0)
                    ' gives 0, 10, 0, which is 10y = 0.
                    Keisu1 = -HEN1Y
                    SN1 = HEN1X
                    CS1 = 始点X * 終点Y - 終点X * 始点Y

                    ' ii + jj runs from ii + 1 to MyLine, so each unordered pair is tested once.
                    For jj = 1 To MyLine - ii
                        If WorkLine(ii + jj, 8) = Kaisu Then
                            If 補助線表示ToolStripMenuItem.Checked = False And WorkLine(ii + jj, 0) = 1 Then GoTo JUMP2
                            始点X = WorkLine(ii + jj, 1) : 始点Y = WorkLine(ii + jj, 2)
                            終点X = WorkLine(ii + jj, 3) : 終点Y = WorkLine(ii + jj, 4)
                            HEN2X = 終点X - 始点X
                            HEN2Y = 終点Y - 始点Y
                            Keisu2 = -HEN2Y
                            SN2 = HEN2X
                            CS2 = 始点X * 終点Y - 終点X * 始点Y

                            ' The determinant of the two line equations; it is zero for parallel
                            ' or collinear lines.
                            Keisu3 = Keisu1 * SN2 - Keisu2 * SN1

                            If Math.Abs(Keisu3) < WS Then
                            Else
                                ' Cramer's rule gives the crossing. Fix(v*10)/10 truncates toward
                                ' zero to one decimal, so 12.37 becomes 12.3 and -12.37 becomes
                                ' -12.3.
                                RX = Fix((SN1 * CS2 - SN2 * CS1) / Keisu3 * 10) / 10
                                RY = Fix((Keisu2 * CS1 - Keisu1 * CS2) / Keisu3 * 10) / 10

                                ' The crossing must lie strictly inside each segment's X and Y
                                ' ranges. An axis where both endpoints are equal skips that test.
                                ' Because the test uses <=, crossings at an endpoint, such as
                                ' corners and T-junctions, are dropped.
                                If WorkLine(ii, 1) < WorkLine(ii, 3) Then
                                    If (RX <= WorkLine(ii, 1)) Or (WorkLine(ii, 3) <= RX) Then
                                        GoTo JUMP2
                                    End If
                                ElseIf WorkLine(ii, 1) > WorkLine(ii, 3) Then
                                    If (RX <= WorkLine(ii, 3)) Or (WorkLine(ii, 1) <= RX) Then
                                        GoTo JUMP2
                                    End If
                                End If

                                If WorkLine(ii, 2) < WorkLine(ii, 4) Then
                                    If (RY <= WorkLine(ii, 2)) Or (WorkLine(ii, 4) <= RY) Then
                                        GoTo JUMP2
                                    End If
                                ElseIf WorkLine(ii, 2) > WorkLine(ii, 4) Then
                                    If (RY <= WorkLine(ii, 4)) Or (WorkLine(ii, 2) <= RY) Then
                                        GoTo JUMP2
                                    End If
                                End If

                                If WorkLine(ii + jj, 1) < WorkLine(ii + jj, 3) Then
                                    If (RX <= WorkLine(ii + jj, 1)) Or (WorkLine(ii + jj, 3) <= RX) Then
                                        GoTo JUMP2
                                    End If
                                ElseIf WorkLine(ii + jj, 1) > WorkLine(ii + jj, 3) Then
                                    If (RX <= WorkLine(ii + jj, 3)) Or (WorkLine(ii + jj, 1) <= RX) Then
                                        GoTo JUMP2
                                    End If
                                End If

                                If WorkLine(ii + jj, 2) < WorkLine(ii + jj, 4) Then
                                    If (RY <= WorkLine(ii + jj, 2)) Or (WorkLine(ii + jj, 4) <= RY) Then
                                        GoTo JUMP2
                                    End If
                                ElseIf WorkLine(ii + jj, 2) > WorkLine(ii + jj, 4) Then
                                    If (RY <= WorkLine(ii + jj, 4)) Or (WorkLine(ii + jj, 2) <= RY) Then
                                        GoTo JUMP2
                                    End If
                                End If

                                KotenCount = KotenCount + 1
                                ' A 4001st crossing ends the search with nothing stored for it and
                                ' KotenCount left at 4001.
                                If KotenCount > 4000 Then Exit Sub
                                KotenData(KotenCount, 0) = RX
                                KotenData(KotenCount, 1) = RY
                            End If
JUMP2:
                        End If
                    Next jj
JUMP1:
                End If
            Next ii
        End If

    End Sub

    ''' <summary>
    ''' Snaps to the first ListBox5 value within Gosa of WX that has some ListBox6 value within Gosa
    ''' of WY. It follows list order, not distance.
    ''' </summary>
    Private Sub ToriSinKohTen()
        Dim ii, jj As Integer

        On Error GoTo L1

        For ii = 0 To ListBox5.Items.Count - 1
            ' Val reads the leading number of the item's text.
            If WX - Gosa <= Val(ListBox5.Items(ii).ToString) And Val(ListBox5.Items(ii).ToString) <= WX + Gosa Then
                For jj = 0 To ListBox6.Items.Count - 1
                    If WY - Gosa <= Val(ListBox6.Items(jj).ToString) And Val(ListBox6.Items(jj).ToString) <= WY + Gosa Then
                        WX = Val(ListBox5.Items(ii).ToString)
                        WY = Val(ListBox6.Items(jj).ToString)
                        Exit Sub
                    End If
                Next
            End If
        Next

        ' Beeps when no X and Y pair was found; the error path skips the beep.
        Console.Beep()
L1:

    End Sub

    ''' <summary>
    ''' Fills the lists ToriSinKohTen reads: ListBox5 with the X of each vertical line and ListBox6
    ''' with the Y of each horizontal line on floor Kaisu, the lines KohTenSerch pairs (auxiliary
    ''' lines only while they are shown), so an X and a Y taken together is one of their crossings.
    ''' </summary>
    Private Sub ToriSinKohTenSerch()
        Dim ii As Integer

        ListBox5.Items.Clear()
        ListBox6.Items.Clear()
        For ii = 1 To LineCount
            If CadData(ii, 8) = Kaisu And Not (補助線表示ToolStripMenuItem.Checked = False And CadData(ii, 0) = 1) Then
                ' Zero-length and diagonal lines add nothing. A coordinate shared by several lines
                ' is added once for each line.
                If CadData(ii, 1) = CadData(ii, 3) And CadData(ii, 2) <> CadData(ii, 4) Then ListBox5.Items.Add(CadData(ii, 1))
                If CadData(ii, 2) = CadData(ii, 4) And CadData(ii, 1) <> CadData(ii, 3) Then ListBox6.Items.Add(CadData(ii, 2))
            End If
        Next ii

    End Sub

End Class
