' Handles a rectangle selection on the CAD form. The two drag corners become an ordered box, and
' every CadData row is tested against it. Which rows count, and how, depends on WorkSentakuSyile,
' WorkStyle, Kaisu, two menu check states and the Shift key. A row can be picked whole: it is
' flagged in place, or moved into ItijiData and zeroed in CadData. Or its endpoints inside the box
' can be collected, without duplicates and with at most 100 stored, into SankakuData. The outcome
' is published through ItijiDataCount, SankakuDataCount, GaisyuTenChk and EriaSerchChk, and an
' empty result redraws the screen and beeps.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks

Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class maincad
	Inherits System.Windows.Forms.Form
#Region "SUB 選択範囲内のカットーオフライン選択ＳＵＢ"
    ''' <summary>
    ''' Reads the corner fields PX1, PY1, PX3 and PY3, which the caller must set first, and writes
    ''' its results only into form-level fields. Callers test EriaSerchChk to learn whether anything
    ''' was found; it is only ever set True here, never reset.
    ''' </summary>
    Private Sub EriaSerch()

        ' Cleared at every call so a stale True from an earlier drag is not seen. It becomes True
        ' only when a type 300 point is found inside the box on the Shift path.
        GaisyuTenChk = False

        ItijiDataCount = 0
        SankakuDataCount = 0

        ' j serves two loops: the 0 to 29 column copy at ScanSelect, and the duplicate scans over
        ' SankakuData.
        Dim i As Integer
        Dim j As Integer

        '選択箇所 座標設定
        If PX1 < PX3 Then
            ' Orders the x bounds so wxx1 is the smaller, whatever the drag direction. Example:
            ' PX1 = 50 and PX3 = 10 give wxx1 = 10 and wxx2 = 50.
            wxx1 = PX1
            wxx2 = PX3
        Else
            wxx1 = PX3
            wxx2 = PX1
        End If

        ' Same ordering for y. Every test below uses strict < and >, so a point lying exactly on
        ' the box edge, such as x = 10 in the example above, counts as outside.
        If PY1 < PY3 Then
            wyy1 = PY1
            wyy2 = PY3
        Else
            wyy1 = PY3
            wyy2 = PY1
        End If

        ' SlctCount counts whole rows picked through ScanSelect, and Sankakucount counts distinct
        ' endpoints collected. Both start at 0 as Integer locals, so the final tests stay well
        ' defined even when the scan is skipped.
        Dim SlctCount As Integer
        Dim Sankakucount As Integer

        ' Mode 2 does no scan at all. Both counters stay 0, so control drops straight to the final
        ' block, where the result depends on DrawstyleChk and EriaKotenSerch.
        If WorkSentakuSyile = 2 Then
        Else

            '線選択

            SlctCount = 0
            Sankakucount = 0

            ' Reset so that, in WorkStyle 112, it ends up holding the index of the first row
            ' flagged by this search, or 0 if none was.
            WWorkLine = 0

            ' The code treats each row this way: column 0 is a type code, columns 1-2 are the
            ' start point, columns 3-4 are the end point, and column 8 is compared with Kaisu. The
            ' ElseIf chain is tested in order and only the first matching mode branch runs for a
            ' row.
            For i = 1 To LineCount
                ' Mode 7 picks type 11 rows only when both endpoints lie strictly inside the box,
                ' so a row crossing the edge is left alone.
                If WorkSentakuSyile = 7 Then
                    '工程追加選択

                    If CadData(i, 8) = Kaisu And CadData(i, 0) = 11 And wxx1 < CadData(i, 1) _
                                                And wxx2 > CadData(i, 1) And wxx1 < CadData(i, 3) _
                                                And wxx2 > CadData(i, 3) And wyy1 < CadData(i, 2) _
                                                And wyy2 > CadData(i, 2) And wyy1 < CadData(i, 4) _
                                                And wyy2 > CadData(i, 4) Then
                        GoTo ScanSelect
                    End If

                ElseIf WorkSentakuSyile = 3 And Not (WorkStyle = 110) Then
                    '線削除選択

                    If CadData(i, 8) = Kaisu And CadData(i, 0) = 6 And wxx1 < CadData(i, 1) _
                                        And wxx2 > CadData(i, 1) _
                                        And wyy1 < CadData(i, 2) _
                                        And wyy2 > CadData(i, 2) Then
                        ' Mode 3 outside WorkStyle 110 tests only the start point in columns 1-2.
                        ' A row whose start is inside is picked even if its end lies far outside
                        ' the box.
                        GoTo ScanSelect
                    End If

                    ' Unlike the other type tests in this branch, type 8 rows are not filtered on
                    ' column 8. A type 8 start point inside the box is picked whatever its Kaisu
                    ' value.
                    If CadData(i, 0) = 8 And wxx1 < CadData(i, 1) _
                                        And wxx2 > CadData(i, 1) _
                                        And wyy1 < CadData(i, 2) _
                                        And wyy2 > CadData(i, 2) Then
                        GoTo ScanSelect
                    End If

                    ' Type 9 rows use the same start-point-only test, limited to rows whose column
                    ' 8 equals Kaisu.
                    If CadData(i, 8) = Kaisu And CadData(i, 0) = 9 And wxx1 < CadData(i, 1) _
                                        And wxx2 > CadData(i, 1) _
                                        And wyy1 < CadData(i, 2) _
                                        And wyy2 > CadData(i, 2) Then
                        GoTo ScanSelect
                    End If

                    ' Type 400 rows are handled the same way. A row matching several of these
                    ' tests is still picked only once, because the first match jumps to
                    ' ScanSelect.
                    If CadData(i, 8) = Kaisu And CadData(i, 0) = 400 And wxx1 < CadData(i, 1) _
                                        And wxx2 > CadData(i, 1) _
                                        And wyy1 < CadData(i, 2) _
                                        And wyy2 > CadData(i, 2) Then
                        GoTo ScanSelect
                    End If

                ElseIf WorkSentakuSyile = 0 And WorkStyle = 110 Then
                    '外周選択

                    If 床外周ライン表示ToolStripMenu.Checked And ModifierKeys = Keys.Shift Then
                        '　床外周ライン抽出
                        If CadData(i, 8) = Kaisu And CadData(i, 0) = 300 And wxx1 < CadData(i, 1) _
                                                And wxx2 > CadData(i, 1) _
                                                And wyy1 < CadData(i, 2) _
                                                And wyy2 > CadData(i, 2) Then

                            ' Set as soon as one type 300 start point is inside; it stays True for
                            ' the rest of the scan.
                            GaisyuTenChk = True

                            ' With nothing collected yet there is no list to search, so the point
                            ' is appended directly as entry 1.
                            If Sankakucount = 0 Then
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 1)
                                    SankakuData(Sankakucount, 2) = CadData(i, 2)
                                End If
                            Else
                                ' Duplicate check by exact equality of both coordinates. Example:
                                ' two outline lines meeting at (100, 200) store that corner once,
                                ' because the second line finds it already at entry 1.
                                For j = 1 To Sankakucount
                                    ' A duplicate skips the append and goes on to test this row's
                                    ' end point.
                                    If SankakuData(j, 1) = CadData(i, 1) And SankakuData(j, 2) = CadData(i, 2) Then GoTo ScanNextS
                                Next
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 1)
                                    SankakuData(Sankakucount, 2) = CadData(i, 2)
                                End If

                            End If
ScanNextS:
                            ' Whether or not the start point was new, the same row's end point is
                            ' tested next, so a row lying wholly inside can add two points.
                            If CadData(i, 8) = Kaisu And CadData(i, 0) = 300 And wxx1 < CadData(i, 3) _
                                And wxx2 > CadData(i, 3) _
                                And wyy1 < CadData(i, 4) _
                                And wyy2 > CadData(i, 4) Then
                                If Sankakucount = 0 Then
                                    Sankakucount = Sankakucount + 1
                                    If Sankakucount <= 100 Then
                                        SankakuData(Sankakucount, 1) = CadData(i, 3)
                                        SankakuData(Sankakucount, 2) = CadData(i, 4)
                                    End If
                                Else

                                    For j = 1 To Sankakucount
                                        If SankakuData(j, 1) = CadData(i, 3) And SankakuData(j, 2) = CadData(i, 4) Then GoTo ScanNext

                                    Next
                                    Sankakucount = Sankakucount + 1
                                    If Sankakucount <= 100 Then
                                        SankakuData(Sankakucount, 1) = CadData(i, 3)
                                        SankakuData(Sankakucount, 2) = CadData(i, 4)
                                    End If

                                End If

                            End If

                            ' This row is finished; the jump keeps the end-point-first block below
                            ' from handling it a second time.
                            GoTo ScanNext
                        End If

                        ' Reached only when the row's start point was outside the box, or the row
                        ' was not type 300 with a matching Kaisu. An outline line that only ends
                        ' inside the box still adds its end point.
                        If CadData(i, 8) = Kaisu And CadData(i, 0) = 300 And wxx1 < CadData(i, 3) _
                                            And wxx2 > CadData(i, 3) _
                                            And wyy1 < CadData(i, 4) _
                                            And wyy2 > CadData(i, 4) Then

                            ' The flag is also set when only the end point is inside.
                            GaisyuTenChk = True

                            If Sankakucount = 0 Then
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 3)
                                    SankakuData(Sankakucount, 2) = CadData(i, 4)
                                End If
                            Else
                                For j = 1 To Sankakucount
                                    If SankakuData(j, 1) = CadData(i, 3) And SankakuData(j, 2) = CadData(i, 4) Then GoTo ScanNextS4
                                Next
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 3)
                                    SankakuData(Sankakucount, 2) = CadData(i, 4)
                                End If

                            End If
ScanNextS4:
                            ' Repeats the start-point test after the end point. For a row that
                            ' came here because its start was outside, this test fails again and
                            ' nothing more is added.
                            If CadData(i, 8) = Kaisu And CadData(i, 0) = 300 And wxx1 < CadData(i, 1) _
                                And wxx2 > CadData(i, 1) _
                                And wyy1 < CadData(i, 2) _
                                And wyy2 > CadData(i, 2) Then
                                If Sankakucount = 0 Then
                                    Sankakucount = Sankakucount + 1
                                    If Sankakucount <= 100 Then
                                        SankakuData(Sankakucount, 1) = CadData(i, 1)
                                        SankakuData(Sankakucount, 2) = CadData(i, 2)
                                    End If
                                Else
                                    For j = 1 To Sankakucount
                                        If SankakuData(j, 1) = CadData(i, 1) And SankakuData(j, 2) = CadData(i, 2) Then GoTo ScanNextS1
                                    Next
                                    Sankakucount = Sankakucount + 1
                                    If Sankakucount <= 100 Then
                                        SankakuData(Sankakucount, 1) = CadData(i, 1)
                                        SankakuData(Sankakucount, 2) = CadData(i, 2)
                                    End If

                                End If

                            End If
                            ' Row finished; go on to the next row.
                            GoTo ScanNext
                        End If

                    Else

                        ' 床外周ライン非抽出
                        If CadData(i, 8) = Kaisu And (CadData(i, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked And CadData(i, 0) = 1)) _
                                        And wxx1 < CadData(i, 1) _
                                        And wxx2 > CadData(i, 1) _
                                        And wyy1 < CadData(i, 2) _
                                        And wyy2 > CadData(i, 2) Then
                            ' On the path without Shift, type 5 rows count, and type 1 rows count
                            ' only while the 補助線表示 menu item is checked. The points go into the
                            ' same SankakuData list, but GaisyuTenChk is not touched.
                            If Sankakucount = 0 Then
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 1)
                                    SankakuData(Sankakucount, 2) = CadData(i, 2)
                                End If
                            Else
                                For j = 1 To Sankakucount
                                    If SankakuData(j, 1) = CadData(i, 1) And SankakuData(j, 2) = CadData(i, 2) Then GoTo ScanNextS1
                                Next
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 1)
                                    SankakuData(Sankakucount, 2) = CadData(i, 2)
                                End If

                            End If
' Label for the end-point test of the non-Shift path. A duplicate start point jumps here so the
' row's end point is still examined.
ScanNextS1:
                            If CadData(i, 8) = Kaisu And (CadData(i, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked And CadData(i, 0) = 1)) _
                                            And wxx1 < CadData(i, 3) _
                                            And wxx2 > CadData(i, 3) _
                                            And wyy1 < CadData(i, 4) _
                                            And wyy2 > CadData(i, 4) Then
                                If Sankakucount = 0 Then
                                    Sankakucount = Sankakucount + 1
                                    If Sankakucount <= 100 Then
                                        SankakuData(Sankakucount, 1) = CadData(i, 3)
                                        SankakuData(Sankakucount, 2) = CadData(i, 4)
                                    End If
                                Else
                                    For j = 1 To Sankakucount
                                        If SankakuData(j, 1) = CadData(i, 3) And SankakuData(j, 2) = CadData(i, 4) Then GoTo ScanNext
                                    Next
                                    Sankakucount = Sankakucount + 1
                                    If Sankakucount <= 100 Then
                                        SankakuData(Sankakucount, 1) = CadData(i, 3)
                                        SankakuData(Sankakucount, 2) = CadData(i, 4)
                                    End If

                                End If
                            End If

                            ' Row handled through its start point; the end-first block below is
                            ' skipped.
                            GoTo ScanNext

                        End If

                        ' Start point was outside, so the end point is tried first, then the start
                        ' point again at ScanNextS5.
                        If CadData(i, 8) = Kaisu And (CadData(i, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked And CadData(i, 0) = 1)) _
                                            And wxx1 < CadData(i, 3) _
                                            And wxx2 > CadData(i, 3) _
                                            And wyy1 < CadData(i, 4) _
                                            And wyy2 > CadData(i, 4) Then
                            If Sankakucount = 0 Then
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 3)
                                    SankakuData(Sankakucount, 2) = CadData(i, 4)
                                End If
                            Else

                                For j = 1 To Sankakucount
                                    If SankakuData(j, 1) = CadData(i, 3) And SankakuData(j, 2) = CadData(i, 4) Then GoTo ScanNextS5
                                Next
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 3)
                                    SankakuData(Sankakucount, 2) = CadData(i, 4)
                                End If

                            End If
ScanNextS5:
                            If CadData(i, 8) = Kaisu And (CadData(i, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked And CadData(i, 0) = 1)) _
                                            And wxx1 < CadData(i, 1) _
                                            And wxx2 > CadData(i, 1) _
                                            And wyy1 < CadData(i, 2) _
                                            And wyy2 > CadData(i, 2) Then
                                If Sankakucount = 0 Then
                                    Sankakucount = Sankakucount + 1
                                    If Sankakucount <= 100 Then
                                        SankakuData(Sankakucount, 1) = CadData(i, 1)
                                        SankakuData(Sankakucount, 2) = CadData(i, 2)
                                    End If
                                Else

                                    For j = 1 To Sankakucount
                                        If SankakuData(j, 1) = CadData(i, 1) And SankakuData(j, 2) = CadData(i, 2) Then GoTo ScanNextS1
                                    Next
                                    Sankakucount = Sankakucount + 1
                                    If Sankakucount <= 100 Then
                                        SankakuData(Sankakucount, 1) = CadData(i, 1)
                                        SankakuData(Sankakucount, 2) = CadData(i, 2)
                                    End If

                                End If
                            End If
                            ' Ends this row's work in perimeter mode.
                            GoTo ScanNext
                        End If

                    End If

                ElseIf WorkSentakuSyile = 1 And WorkStyle = 110 Then
                    '垂木選択

                    If CadData(i, 8) = Kaisu And (CadData(i, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(i, 0) = 1)) _
                                        And wxx1 < CadData(i, 1) _
                                        And wxx2 > CadData(i, 1) _
                                        And wyy1 < CadData(i, 2) _
                                        And wyy2 > CadData(i, 2) Then
                        ' Mode 1 in WorkStyle 110 collects endpoints of type 4 rows, plus type 1
                        ' rows while the 補助線表示 item is checked. It uses the same start-then-end
                        ' order and the same 100-entry cap.
                        If Sankakucount = 0 Then
                            Sankakucount = Sankakucount + 1
                            If Sankakucount <= 100 Then
                                SankakuData(Sankakucount, 1) = CadData(i, 1)
                                SankakuData(Sankakucount, 2) = CadData(i, 2)
                            End If
                        Else

                            For j = 1 To Sankakucount
                                If SankakuData(j, 1) = CadData(i, 1) And SankakuData(j, 2) = CadData(i, 2) Then GoTo ScanNextS2
                            Next
                            Sankakucount = Sankakucount + 1
                            If Sankakucount <= 100 Then
                                SankakuData(Sankakucount, 1) = CadData(i, 1)
                                SankakuData(Sankakucount, 2) = CadData(i, 2)
                            End If

                        End If

' A duplicate start point lands here so the end point is still checked.
ScanNextS2:
                        If CadData(i, 8) = Kaisu And (CadData(i, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(i, 0) = 1)) _
                                        And wxx1 < CadData(i, 3) _
                                        And wxx2 > CadData(i, 3) _
                                        And wyy1 < CadData(i, 4) _
                                        And wyy2 > CadData(i, 4) Then
                            If Sankakucount = 0 Then
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 3)
                                    SankakuData(Sankakucount, 2) = CadData(i, 4)
                                End If
                            Else

                                For j = 1 To Sankakucount
                                    If SankakuData(j, 1) = CadData(i, 3) And SankakuData(j, 2) = CadData(i, 4) Then GoTo ScanNext
                                Next
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 3)
                                    SankakuData(Sankakucount, 2) = CadData(i, 4)
                                End If

                            End If

                        End If
                        ' The row is done once its start point matched; this jump prevents a
                        ' second pass through the block below.
                        GoTo ScanNext

                    End If

                    ' Start point outside: test the end point first, then recheck the start at
                    ' ScanNextS6.
                    If CadData(i, 8) = Kaisu And (CadData(i, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(i, 0) = 1)) _
                                        And wxx1 < CadData(i, 3) _
                                        And wxx2 > CadData(i, 3) _
                                        And wyy1 < CadData(i, 4) _
                                        And wyy2 > CadData(i, 4) Then
                        If Sankakucount = 0 Then
                            Sankakucount = Sankakucount + 1
                            If Sankakucount <= 100 Then
                                SankakuData(Sankakucount, 1) = CadData(i, 3)
                                SankakuData(Sankakucount, 2) = CadData(i, 4)
                            End If
                        Else

                            For j = 1 To Sankakucount
                                If SankakuData(j, 1) = CadData(i, 3) And SankakuData(j, 2) = CadData(i, 4) Then GoTo ScanNextS6
                            Next
                            Sankakucount = Sankakucount + 1
                            If Sankakucount <= 100 Then
                                SankakuData(Sankakucount, 1) = CadData(i, 3)
                                SankakuData(Sankakucount, 2) = CadData(i, 4)
                            End If

                        End If
ScanNextS6:
                        If CadData(i, 8) = Kaisu And (CadData(i, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(i, 0) = 1)) _
                                        And wxx1 < CadData(i, 1) _
                                        And wxx2 > CadData(i, 1) _
                                        And wyy1 < CadData(i, 2) _
                                        And wyy2 > CadData(i, 2) Then
                            If Sankakucount = 0 Then
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 1)
                                    SankakuData(Sankakucount, 2) = CadData(i, 2)
                                End If
                            Else

                                For j = 1 To Sankakucount
                                    ' A duplicate start point here ends the row, since its end
                                    ' point was already handled above.
                                    If SankakuData(j, 1) = CadData(i, 1) And SankakuData(j, 2) = CadData(i, 2) Then GoTo ScanNext
                                Next
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 1)
                                    SankakuData(Sankakucount, 2) = CadData(i, 2)
                                End If

                            End If

                        End If
                        ' Row finished in mode 1.
                        GoTo ScanNext
                    End If


                ElseIf (WorkSentakuSyile = 3 Or WorkSentakuSyile = 4) And WorkStyle = 110 Then
                    '線建て一括選択 linekatate=2

                    If CadData(i, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(i, 0) = 1) _
                                        And wxx1 < CadData(i, 1) _
                                        And wxx2 > CadData(i, 1) _
                                        And wyy1 < CadData(i, 2) _
                                        And wyy2 > CadData(i, 2) Then
                        ' Modes 3 and 4 in WorkStyle 110 land here. The earlier mode 3 branch
                        ' excludes WorkStyle 110. Only type 1 rows are collected, and only while
                        ' the 補助線表示 item is checked, so with it unchecked this mode finds nothing.
                        If Sankakucount = 0 Then
                            Sankakucount = Sankakucount + 1
                            If Sankakucount <= 100 Then
                                SankakuData(Sankakucount, 1) = CadData(i, 1)
                                SankakuData(Sankakucount, 2) = CadData(i, 2)
                            End If
                        Else

                            For j = 1 To Sankakucount
                                If SankakuData(j, 1) = CadData(i, 1) And SankakuData(j, 2) = CadData(i, 2) Then GoTo ScanNextS3
                            Next
                            Sankakucount = Sankakucount + 1
                            If Sankakucount <= 100 Then
                                SankakuData(Sankakucount, 1) = CadData(i, 1)
                                SankakuData(Sankakucount, 2) = CadData(i, 2)
                            End If

                        End If
' Reached after the start point was stored or found to be a duplicate; the end point is tested
' next.
ScanNextS3:
                        If CadData(i, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(i, 0) = 1) _
                                        And wxx1 < CadData(i, 3) _
                                        And wxx2 > CadData(i, 3) _
                                        And wyy1 < CadData(i, 4) _
                                        And wyy2 > CadData(i, 4) Then
                            If Sankakucount = 0 Then
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 3)
                                    SankakuData(Sankakucount, 2) = CadData(i, 4)
                                End If
                            Else

                                For j = 1 To Sankakucount
                                    If SankakuData(j, 1) = CadData(i, 3) And SankakuData(j, 2) = CadData(i, 4) Then GoTo ScanNext
                                Next
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 3)
                                    SankakuData(Sankakucount, 2) = CadData(i, 4)
                                End If

                            End If

                        End If
                        ' Row handled; skip the end-first variant below.
                        GoTo ScanNext
                    End If


                    ' Start point outside the box: try the end point first, then the start point
                    ' again at ScanNextS7.
                    If CadData(i, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(i, 0) = 1) _
                                        And wxx1 < CadData(i, 3) _
                                        And wxx2 > CadData(i, 3) _
                                        And wyy1 < CadData(i, 4) _
                                        And wyy2 > CadData(i, 4) Then
                        If Sankakucount = 0 Then
                            Sankakucount = Sankakucount + 1
                            If Sankakucount <= 100 Then
                                SankakuData(Sankakucount, 1) = CadData(i, 3)
                                SankakuData(Sankakucount, 2) = CadData(i, 4)
                            End If
                        Else

                            For j = 1 To Sankakucount
                                If SankakuData(j, 1) = CadData(i, 3) And SankakuData(j, 2) = CadData(i, 4) Then GoTo ScanNextS7
                            Next
                            Sankakucount = Sankakucount + 1
                            If Sankakucount <= 100 Then
                                SankakuData(Sankakucount, 1) = CadData(i, 3)
                                SankakuData(Sankakucount, 2) = CadData(i, 4)
                            End If

                        End If
ScanNextS7:
                        If CadData(i, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(i, 0) = 1) _
                                        And wxx1 < CadData(i, 1) _
                                        And wxx2 > CadData(i, 1) _
                                        And wyy1 < CadData(i, 2) _
                                        And wyy2 > CadData(i, 2) Then
                            If Sankakucount = 0 Then
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 1)
                                    SankakuData(Sankakucount, 2) = CadData(i, 2)
                                End If
                            Else

                                For j = 1 To Sankakucount
                                    If SankakuData(j, 1) = CadData(i, 1) And SankakuData(j, 2) = CadData(i, 2) Then GoTo ScanNextS1
                                Next
                                Sankakucount = Sankakucount + 1
                                If Sankakucount <= 100 Then
                                    SankakuData(Sankakucount, 1) = CadData(i, 1)
                                    SankakuData(Sankakucount, 2) = CadData(i, 2)
                                End If

                            End If

                        End If
                        ' Row finished in modes 3 and 4.
                        GoTo ScanNext
                    End If


                ElseIf WorkSentakuSyile = 1 And WorkStyle = 112 Then
                    '線建て一括選択

                    If CadData(i, 8) = Kaisu And CadData(i, 0) = 4 _
                                        And wxx1 < CadData(i, 1) _
                                        And wxx2 > CadData(i, 1) _
                                        And wxx1 < CadData(i, 3) _
                                        And wxx2 > CadData(i, 3) _
                                        And wyy1 < CadData(i, 2) _
                                        And wyy2 > CadData(i, 2) _
                                        And wyy1 < CadData(i, 4) _
                                        And wyy2 > CadData(i, 4) Then
                        ' Mode 1 in WorkStyle 112 picks whole type 4 rows lying strictly inside
                        ' the box. At ScanSelect they are flagged rather than moved.
                        GoTo ScanSelect
                    End If


                Else

                    ' Fallback for every other combination of mode and WorkStyle. It picks type 4
                    ' rows, or type 1 rows while the 補助線表示 item is checked, only when both
                    ' endpoints are strictly inside.
                    If CadData(i, 8) = Kaisu And (CadData(i, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(i, 0) = 1)) _
                                        And wxx1 < CadData(i, 1) _
                                        And wxx2 > CadData(i, 1) _
                                        And wxx1 < CadData(i, 3) _
                                        And wxx2 > CadData(i, 3) _
                                        And wyy1 < CadData(i, 2) _
                                        And wyy2 > CadData(i, 2) _
                                        And wyy1 < CadData(i, 4) _
                                        And wyy2 > CadData(i, 4) Then
                        GoTo ScanSelect
                    End If

                End If
                ' A row that matched no test skips ScanSelect.
                GoTo ScanNext

ScanSelect:
                ' SlctCount doubles as the 1-based target row in ItijiData, so picks are numbered
                ' in CadData scan order.
                SlctCount = SlctCount + 1
                ' WorkStyle 112 keeps the row where it is and only writes 5 into column 7, so
                ' CadData indexes stay unchanged for later use of WWorkLine.
                If WorkStyle = 112 Then
                    CadData(i, 7) = 5
                    ' Only the first flagged row is recorded; later matches do not overwrite it.
                    If WWorkLine = 0 Then WWorkLine = i
                Else
                    ' In every other WorkStyle, all 30 columns (0-29) are copied into ItijiData
                    ' and then zeroed in CadData, which moves the row out of the drawing data.
                    ' Example: picks at rows 4 and 9 become ItijiData rows 1 and 2, and CadData
                    ' rows 4 and 9 become all zeros.
                    For j = 0 To 29
                        ItijiData(SlctCount, j) = CadData(i, j)
                        CadData(i, j) = 0
                    Next
                End If
' Shared landing point for every mode and for the early jumps out of the point-collection blocks.
ScanNext:
            Next

        End If

        ' Row picks only: publish their count and call DataSeiri after the zeroing. In WorkStyle
        ' 112 no rows were zeroed, but DataSeiri is still called.
        If Sankakucount = 0 And SlctCount > 0 Then
            ItijiDataCount = SlctCount
            DataSeiri()
        ElseIf Sankakucount > 0 And SlctCount = 0 Then
            ' Points only: the count is clamped to the 100 entries actually stored, then
            ' published, and the method returns before any redraw or beep.
            If Sankakucount > 100 Then Sankakucount = 100
            SankakuDataCount = Sankakucount
            EriaSerchChk = True
            Exit Sub
        End If

        ' Reached when both counts are nonzero, both are zero, or rows were picked. In mode 0, no
        ' collected points means a redraw and a beep whatever SlctCount holds.
        If WorkSentakuSyile = 0 And Sankakucount = 0 Then
            GamenSaihyoji()
            Console.Beep()
        Else
            ' With DrawstyleChk on, ItijiDataCount is taken from SlctCount and EriaKotenSerch
            ' runs. The test below then uses whatever count that call leaves.
            If DrawstyleChk = True Then
                ItijiDataCount = SlctCount
                EriaKotenSerch()
            End If

            If ItijiDataCount > 0 Then
                ' Signals to the caller that a selection exists and skips the redraw.
                EriaSerchChk = True
                Exit Sub
            Else
                ' An empty result redraws the screen, and the beep marks that nothing in the box
                ' was selected.
                GamenSaihyoji()
                Console.Beep()

            End If

        End If

    End Sub
#End Region
End Class
