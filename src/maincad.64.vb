' Records one drawn floor or segment input into the shared CadData table, then refreshes the
' screen and the totals that depend on it. When WorkSentakuSyile is 0 or 6, the input is split
' into three or four edge rows. All of them share a Kaku3Count or Kaku4Count number, the current
' Kaisu and the input attributes. When WorkSentakuSyile is 1, it becomes one type-4 row whose
' endpoints are ordered and whose direction is classified. Edge points come from the
' SutiNyurokuZahyo corners when SutiNyurokuData(17) is nonzero, otherwise from WWxx1, WWxx2, WWyy1
' and WWyy2, and in every branch they are offset by WX and WY. If LineCount reaches 1000 partway
' through a shape, or the user confirms a reported overlap, every row tagged with that shape's
' number is zeroed and DataSeiri runs.
Imports System.Text.Encoding

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads its input entirely from form-level state (mode, coordinates, attributes, counters) and
    ''' writes results into CadData and LineCount, so callers must set that state before calling it.
    ''' </summary>
    Private Sub YukaKabeSutiNyuryoku()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim x As Integer
        Dim yy As Integer
        Dim mmsg As Integer
        ' Set to True only in the grid-point branch after YukaJuhukuCHK has had its chance to run;
        ' the other branch tests it to avoid a second check within the same call.
        Dim JuhukuFlag As Boolean = False

        ' drawFlag is cleared on entry and restored at the end, so a call made while this one is
        ' still running, for instance during a modal MessageBox, does nothing.
        If (drawFlag) Then
            drawFlag = False

            PointStyleSelect()

            ' Modes 0 and 6 both build edge rows from a polygon; mode 1 instead stores a single
            ' segment further down.
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then

                ' A nonzero SutiNyurokuData(17) selects the four corner points held in
                ' SutiNyurokuZahyo, row index 0 to 3, column 0 for x and column 1 for y; otherwise
                ' the rectangle bounds WWxx1/WWxx2/WWyy1/WWyy2 are used.
                If SutiNyurokuData(17) <> 0 Then

                    ' Mode 6 never takes the triangle path, because this test requires mode 0; a
                    ' positive SutiNyurokuData(16) chooses a triangle and its value picks which
                    ' corner is dropped.
                    If WorkSentakuSyile = 0 And SutiNyurokuData(16) > 0 Then

                        ' The number is incremented before any row is written, so all three edges
                        ' of this triangle share one new value in column 9, which the rollback at
                        ' JUHUKU1 relies on.
                        Kaku3Count += 1

                        ' Each pass sets one edge, from (wxx1,wyy1) to (wxx2,wyy2), using the
                        ' corner pairs chosen below.
                        For i = 1 To 3

                            '回転角度判定
                            If SutiNyurokuData(16) = 1 Then
                                ' Value 1 uses corners 0, 1 and 3, leaving out corner 2: edges
                                ' 0-1, 1-3 and 3-0.
                                Select Case i
                                    Case 1
                                        wxx1 = WX + SutiNyurokuZahyo(0, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(1, 0)

                                        wyy1 = WY + SutiNyurokuZahyo(0, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(1, 1)
                                    Case 2
                                        wxx1 = WX + SutiNyurokuZahyo(1, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(3, 0)

                                        wyy1 = WY + SutiNyurokuZahyo(1, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(3, 1)
                                    Case 3
                                        wxx1 = WX + SutiNyurokuZahyo(3, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(0, 0)

                                        wyy1 = WY + SutiNyurokuZahyo(3, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(0, 1)
                                End Select
                            ElseIf SutiNyurokuData(16) = 2 Then
                                ' Value 2 uses corners 0, 2 and 3, leaving out corner 1: edges
                                ' 0-2, 2-3 and 3-0.
                                Select Case i
                                    Case 1
                                        wxx1 = WX + SutiNyurokuZahyo(0, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(2, 0)

                                        wyy1 = WY + SutiNyurokuZahyo(0, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(2, 1)
                                    Case 2
                                        wxx1 = WX + SutiNyurokuZahyo(2, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(3, 0)

                                        wyy1 = WY + SutiNyurokuZahyo(2, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(3, 1)
                                    Case 3
                                        wxx1 = WX + SutiNyurokuZahyo(3, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(0, 0)

                                        wyy1 = WY + SutiNyurokuZahyo(3, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(0, 1)
                                End Select
                            ElseIf SutiNyurokuData(16) = 3 Then
                                ' Value 3 uses corners 0, 1 and 2, leaving out corner 3: edges
                                ' 0-1, 1-2 and 2-0.
                                Select Case i
                                    Case 1
                                        wxx1 = WX + SutiNyurokuZahyo(0, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(1, 0)

                                        wyy1 = WY + SutiNyurokuZahyo(0, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(1, 1)
                                    Case 2
                                        wxx1 = WX + SutiNyurokuZahyo(1, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(2, 0)

                                        wyy1 = WY + SutiNyurokuZahyo(1, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(2, 1)
                                    Case 3
                                        wxx1 = WX + SutiNyurokuZahyo(2, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(0, 0)

                                        wyy1 = WY + SutiNyurokuZahyo(2, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(0, 1)
                                End Select

                            ElseIf SutiNyurokuData(16) = 4 Then
                                ' Value 4 uses corners 1, 2 and 3, leaving out corner 0: edges
                                ' 1-2, 2-3 and 3-1.
                                Select Case i
                                    Case 1
                                        wxx1 = WX + SutiNyurokuZahyo(1, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(2, 0)

                                        wyy1 = WY + SutiNyurokuZahyo(1, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(2, 1)
                                    Case 2
                                        wxx1 = WX + SutiNyurokuZahyo(2, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(3, 0)

                                        wyy1 = WY + SutiNyurokuZahyo(2, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(3, 1)
                                    Case 3
                                        wxx1 = WX + SutiNyurokuZahyo(3, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(1, 0)

                                        wyy1 = WY + SutiNyurokuZahyo(3, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(1, 1)
                                End Select
                            End If

                            ' Cleared before each edge, so it can only be True after the loop if
                            ' the capacity jump below set it.
                            YukaJuhukuUMU = False

                            ' 1000 is the last usable row index. On reaching it, the shape is
                            ' treated as rejected and control jumps straight to the rollback,
                            ' which removes the edges already written for this Kaku3Count.
                            If LineCount = 1000 Then
                                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                YukaJuhukuUMU = True
                                GoTo JUHUKU1
                            Else
                                ' LineCount is advanced before the write, so the new row index is
                                ' the updated count.
                                LineCount += 1

                                ' Type code 5 marks triangle edge rows; the rollback at JUHUKU1
                                ' matches on it together with columns 9 and 8.
                                CadData(LineCount, 0) = 5
                                ' Int(v*10+0.1)/10 floors to one decimal after adding 0.01 of
                                ' slack, so a value just under a tenth is not pushed down: 12.34
                                ' gives 12.3, 12.2999 gives 12.3, and -1.25 gives -1.3 because Int
                                ' floors toward negative infinity.
                                CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                                CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                                CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                                CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                                CadData(LineCount, 5) = Situmei           '字名称

                                CadData(LineCount, 6) = 1            '機能
                                CadData(LineCount, 7) = 7            '機能番号(通常の床入力)
                                CadData(LineCount, 8) = Kaisu        '階数
                                CadData(LineCount, 9) = Kaku3Count  '確認通り芯交点コードの3角形番号
                                CadData(LineCount, 10) = 8           '床入力タイプ
                                CadData(LineCount, 11) = SutiNyurokuData(17)  '開始通り芯交点
                                CadData(LineCount, 12) = SutiNyurokuData(18)  '終了通り芯交点
                                CadData(LineCount, 13) = SutiNyurokuData(19)  '基準方向
                                CadData(LineCount, 14) = SitumeiHyoji1  '地権表示指定
                                CadData(LineCount, 15) = YukaZokuSei '属性データユニット
                            End If
                        Next
                        ' Marks the data as changed even if the rows are removed again below.
                        HozonCHK = True

                        ' The overlap test runs only when JuhukuUMUChk is on; otherwise
                        ' YukaJuhukuUMU stays False from the loop and nothing is rolled back.
                        If JuhukuUMUChk Then
                            YukaJuhukuCHK()
                        End If

                        JuhukuFlag = True

                        ' The default button is Yes, which leaves the flag True so the rows are
                        ' removed; answering No keeps the new triangle despite the overlap.
                        If YukaJuhukuUMU Then    'True
                            mmsg = MessageBox.Show("床が重複しています。" & vbCr & vbCr & "今の入力を無効にしますか？", "床重複チェック", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                            If mmsg = DialogResult.No Then
                                YukaJuhukuUMU = False
                            End If
                        End If

JUHUKU1:
                        ' Reached either after the overlap question or directly from the capacity
                        ' jump; in both cases a True flag means the whole current triangle is
                        ' discarded.
                        If YukaJuhukuUMU Then  'True
                            For x = 1 To LineCount
                                ' Rows are matched by type 5, the current Kaku3Count and the
                                ' current Kaisu, so triangles with the same number on another
                                ' Kaisu are kept.
                                If CadData(x, 0) = 5 And CadData(x, 9) = Kaku3Count And CadData(x, 8) = Kaisu Then
                                    ' All 30 columns, 0 to 29, are cleared, so CadData rows must
                                    ' have at least that many columns.
                                    For yy = 0 To 29
                                        CadData(x, yy) = 0
                                    Next
                                End If
                            Next
                            YukaJuhukuUMU = False
                            ' DataSeiri runs only after rows were cleared; the flag is reset first
                            ' so later code sees no pending overlap.
                            DataSeiri()
                        End If

                    Else

                        ' Quadrilateral path, also taken by mode 6; one new Kaku4Count value tags
                        ' all four edges.
                        Kaku4Count += 1

                        For i = 1 To 4

                            ' The edges run around the corners in order 0-1, 1-2, 2-3 and 3-0,
                            ' closing the outline.
                            Select Case i
                                Case 1
                                    wxx1 = WX + SutiNyurokuZahyo(0, 0)
                                    wxx2 = WX + SutiNyurokuZahyo(1, 0)

                                    wyy1 = WY + SutiNyurokuZahyo(0, 1)
                                    wyy2 = WY + SutiNyurokuZahyo(1, 1)
                                Case 2
                                    wxx1 = WX + SutiNyurokuZahyo(1, 0)
                                    wxx2 = WX + SutiNyurokuZahyo(2, 0)

                                    wyy1 = WY + SutiNyurokuZahyo(1, 1)
                                    wyy2 = WY + SutiNyurokuZahyo(2, 1)
                                Case 3
                                    wxx1 = WX + SutiNyurokuZahyo(2, 0)
                                    wxx2 = WX + SutiNyurokuZahyo(3, 0)

                                    wyy1 = WY + SutiNyurokuZahyo(2, 1)
                                    wyy2 = WY + SutiNyurokuZahyo(3, 1)
                                Case 4
                                    wxx1 = WX + SutiNyurokuZahyo(3, 0)
                                    wxx2 = WX + SutiNyurokuZahyo(0, 0)

                                    wyy1 = WY + SutiNyurokuZahyo(3, 1)
                                    wyy2 = WY + SutiNyurokuZahyo(0, 1)
                            End Select

                            YukaJuhukuUMU = False

                            ' Same 1000-row limit as the triangle path, but the rollback at
                            ' JUHUKU2 matches type 2 rows.
                            If LineCount = 1000 Then
                                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                YukaJuhukuUMU = True
                                GoTo JUHUKU2
                            Else
                                LineCount += 1

                                ' For mode 6 the loop still advances LineCount and Kaku4Count, but
                                ' this block writes nothing to the row.
                                If WorkSentakuSyile = 0 Then
                                    ' Type code 2 marks quadrilateral edge rows, matched later by
                                    ' the JUHUKU2 rollback.
                                    CadData(LineCount, 0) = 2
                                    CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                                    CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                                    CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                                    CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                                    CadData(LineCount, 5) = Situmei           '字名称
                                    CadData(LineCount, 6) = 1            '機能
                                    CadData(LineCount, 7) = 7            '機能番号(通常の床入力)
                                    CadData(LineCount, 8) = Kaisu        '階数
                                    CadData(LineCount, 9) = Kaku4Count  '確認通り芯交点コードの4角形番号
                                    CadData(LineCount, 10) = 8           '床入力タイプ
                                    CadData(LineCount, 11) = SutiNyurokuData(17)  '開始通り芯交点
                                    CadData(LineCount, 12) = SutiNyurokuData(18)  '終了通り芯交点
                                    CadData(LineCount, 13) = SutiNyurokuData(19)  '基準方向
                                    CadData(LineCount, 14) = SitumeiHyoji1  '地権表示指定
                                    CadData(LineCount, 15) = YukaZokuSei '属性データユニット
                                ElseIf WorkSentakuSyile = 6 Then
                                End If
                            End If
                        Next

                        ' Mode 6 skips the overlap check and rollback and goes straight to the
                        ' shared refresh at KABESTI.
                        If WorkSentakuSyile = 6 Then GoTo KABESTI

                        If JuhukuUMUChk Then
                            YukaJuhukuCHK()
                        End If

                        ' Setting this after the check records that the overlap test has already
                        ' been offered in this call.
                        JuhukuFlag = True

                        If YukaJuhukuUMU Then    'True
                            mmsg = MessageBox.Show("床が重複しています。" & vbCr & vbCr & "今の入力を無効にしますか？", "床重複チェック", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                            If mmsg = DialogResult.No Then
                                YukaJuhukuUMU = False
                            End If
                        End If

JUHUKU2:
                        If YukaJuhukuUMU Then  'True
                            For i = 1 To LineCount
                                ' Matches type 2, the current Kaku4Count and the current Kaisu, so
                                ' only this quadrilateral's four edges are cleared.
                                If CadData(i, 0) = 2 And CadData(i, 9) = Kaku4Count And CadData(i, 8) = Kaisu Then
                                    For j = 0 To 29
                                        CadData(i, j) = 0
                                    Next
                                End If
                            Next
                            YukaJuhukuUMU = False
                            DataSeiri()
                        End If

                    End If

                Else

                    ' Rectangle-bounds path: the corners are (WWxx1,WWyy1), (WWxx2,WWyy1),
                    ' (WWxx2,WWyy2) and (WWxx1,WWyy2), each offset by WX and WY.
                    If WorkSentakuSyile = 0 And SutiNyurokuData(16) > 0 Then

                        Kaku3Count += 1

                        For i = 1 To 3

                            '回転角度判定
                            If SutiNyurokuData(16) = 1 Then
                                ' Value 1 keeps (x1,y2), (x2,y2) and (x1,y1), dropping (x2,y1):
                                ' top side, diagonal, then left side. For example, bounds 0..4 by
                                ' 0..3 give edges (0,3)-(4,3), (4,3)-(0,0) and (0,0)-(0,3).
                                Select Case i
                                    Case 1
                                        wxx1 = WX + WWxx1
                                        wxx2 = WX + WWxx2

                                        wyy1 = WY + WWyy2
                                        wyy2 = WY + WWyy2
                                    Case 2
                                        wxx1 = WX + WWxx2
                                        wxx2 = WX + WWxx1

                                        wyy1 = WY + WWyy2
                                        wyy2 = WY + WWyy1
                                    Case 3
                                        wxx1 = WX + WWxx1
                                        wxx2 = WX + WWxx1

                                        wyy1 = WY + WWyy1
                                        wyy2 = WY + WWyy2
                                End Select
                            ElseIf SutiNyurokuData(16) = 2 Then
                                ' Value 2 keeps (x1,y1), (x2,y1) and (x1,y2), dropping (x2,y2):
                                ' bottom side, diagonal, then left side.
                                Select Case i
                                    Case 1
                                        wxx1 = WX + WWxx1
                                        wxx2 = WX + WWxx2

                                        wyy1 = WY + WWyy1
                                        wyy2 = WY + WWyy1
                                    Case 2
                                        wxx1 = WX + WWxx2
                                        wxx2 = WX + WWxx1

                                        wyy1 = WY + WWyy1
                                        wyy2 = WY + WWyy2
                                    Case 3
                                        wxx1 = WX + WWxx1
                                        wxx2 = WX + WWxx1

                                        wyy1 = WY + WWyy2
                                        wyy2 = WY + WWyy1
                                End Select
                            ElseIf SutiNyurokuData(16) = 3 Then
                                ' Value 3 keeps (x1,y2), (x2,y2) and (x2,y1), dropping (x1,y1):
                                ' top side, right side, then diagonal.
                                Select Case i
                                    Case 1
                                        wxx1 = WX + WWxx1
                                        wxx2 = WX + WWxx2
                                        wyy1 = WY + WWyy2
                                        wyy2 = WY + WWyy2
                                    Case 2
                                        wxx1 = WX + WWxx2
                                        wxx2 = WX + WWxx2
                                        wyy1 = WY + WWyy2
                                        wyy2 = WY + WWyy1
                                    Case 3
                                        wxx1 = WX + WWxx2
                                        wxx2 = WX + WWxx1
                                        wyy1 = WY + WWyy1
                                        wyy2 = WY + WWyy2
                                End Select

                            ElseIf SutiNyurokuData(16) = 4 Then
                                ' Value 4 keeps (x1,y1), (x2,y1) and (x2,y2), dropping (x1,y2):
                                ' bottom side, right side, then diagonal.
                                Select Case i
                                    Case 1
                                        wxx1 = WX + WWxx1
                                        wxx2 = WX + WWxx2
                                        wyy1 = WY + WWyy1
                                        wyy2 = WY + WWyy1
                                    Case 2
                                        wxx1 = WX + WWxx2
                                        wxx2 = WX + WWxx2
                                        wyy1 = WY + WWyy1
                                        wyy2 = WY + WWyy2
                                    Case 3
                                        wxx1 = WX + WWxx2
                                        wxx2 = WX + WWxx1
                                        wyy1 = WY + WWyy2
                                        wyy2 = WY + WWyy1
                                End Select
                            End If

                            YukaJuhukuUMU = False

                            If LineCount = 1000 Then
                                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                YukaJuhukuUMU = True
                                GoTo JUHUKU3
                            Else
                                LineCount += 1

                                ' Unlike the grid-point rows, columns 11 to 13 are not filled
                                ' here.
                                CadData(LineCount, 0) = 5
                                CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                                CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                                CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                                CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                                CadData(LineCount, 5) = Situmei           '字名称

                                CadData(LineCount, 6) = 1           '機能
                                CadData(LineCount, 7) = 7            '機能番号(通常の床入力)
                                CadData(LineCount, 8) = Kaisu       '階数
                                CadData(LineCount, 9) = Kaku3Count  '確認通り芯交点コードの3角形番号
                                CadData(LineCount, 10) = 8           '床入力タイプ
                                CadData(LineCount, 14) = SitumeiHyoji1  '地権表示指定
                                CadData(LineCount, 15) = YukaZokuSei '属性データユニット
                            End If
                        Next
                        HozonCHK = True

                        ' JuhukuFlag is set only in the grid-point branch, which this branch
                        ' excludes, so within one call this test depends only on JuhukuUMUChk.
                        If JuhukuUMUChk And JuhukuFlag = False Then
                            YukaJuhukuCHK()
                        End If

                        If YukaJuhukuUMU Then    'True
                            mmsg = MessageBox.Show("床が重複しています。" & vbCr & vbCr & "今の入力を無効にしますか？", "床重複チェック", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                            If mmsg = DialogResult.No Then
                                YukaJuhukuUMU = False
                            End If
                        End If

JUHUKU3:
                        If YukaJuhukuUMU Then  'True
                            ' Same rollback as JUHUKU1: type 5 rows with this Kaku3Count on the
                            ' current Kaisu are zeroed across columns 0 to 29.
                            For j = 1 To LineCount
                                If CadData(j, 0) = 5 And CadData(j, 9) = Kaku3Count And CadData(j, 8) = Kaisu Then
                                    For k = 0 To 29
                                        CadData(j, k) = 0
                                    Next
                                End If
                            Next
                            YukaJuhukuUMU = False
                            DataSeiri()
                        End If

                    Else

                        ' Rectangle quadrilateral; in mode 6 the counter and LineCount still
                        ' advance, but no row content is written.
                        Kaku4Count += 1

                        For i = 1 To 4

                            ' The four sides are stored as left (x1, y1 to y2), right (x2, y1 to
                            ' y2), bottom (y1, x1 to x2) and top (y2, x1 to x2), not as a walk
                            ' around the outline.
                            Select Case i
                                Case 1
                                    wxx1 = WX + WWxx1
                                    wxx2 = WX + WWxx1

                                    wyy1 = WY + WWyy1
                                    wyy2 = WY + WWyy2
                                Case 2
                                    wxx1 = WX + WWxx2
                                    wxx2 = WX + WWxx2

                                    wyy1 = WY + WWyy1
                                    wyy2 = WY + WWyy2
                                Case 3
                                    wxx1 = WX + WWxx1
                                    wxx2 = WX + WWxx2

                                    wyy1 = WY + WWyy1
                                    wyy2 = WY + WWyy1
                                Case 4
                                    wxx1 = WX + WWxx1
                                    wxx2 = WX + WWxx2

                                    wyy1 = WY + WWyy2
                                    wyy2 = WY + WWyy2
                            End Select

                            YukaJuhukuUMU = False

                            If LineCount = 1000 Then
                                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                YukaJuhukuUMU = True
                                GoTo JUHUKU4
                            Else
                                LineCount += 1

                                ' Columns 11 to 13 are left unset here, as in the rectangle
                                ' triangle rows.
                                If WorkSentakuSyile = 0 Then
                                    CadData(LineCount, 0) = 2
                                    CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                                    CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                                    CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                                    CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                                    CadData(LineCount, 5) = Situmei           '字名称
                                    CadData(LineCount, 6) = 1            '機能
                                    CadData(LineCount, 7) = 7            '機能番号(通常の床入力)
                                    CadData(LineCount, 8) = Kaisu        '階数
                                    CadData(LineCount, 9) = Kaku4Count  '確認通り芯交点コードの4角形番号
                                    CadData(LineCount, 10) = 8           '床入力タイプ
                                    CadData(LineCount, 14) = SitumeiHyoji1  '地権表示指定
                                    CadData(LineCount, 15) = YukaZokuSei '属性データユニット
                                ElseIf WorkSentakuSyile = 6 Then
                                End If
                            End If
                        Next

                        ' As in the grid-point path, mode 6 bypasses the overlap handling.
                        If WorkSentakuSyile = 6 Then GoTo KABESTI

                        If JuhukuUMUChk And JuhukuFlag = False Then
                            YukaJuhukuCHK()
                        End If

                        If YukaJuhukuUMU Then    'True
                            mmsg = MessageBox.Show("床が重複しています。" & vbCr & vbCr & "今の入力を無効にしますか？", "床重複チェック", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                            If mmsg = DialogResult.No Then
                                YukaJuhukuUMU = False
                            End If
                        End If

JUHUKU4:
                        If YukaJuhukuUMU Then  'True
                            For i = 1 To LineCount
                                ' This rollback also clears rows of type 21 carrying the same
                                ' Kaku4Count and Kaisu, not only the type 2 rows written above.
                                If (CadData(i, 0) = 2 Or CadData(i, 0) = 21) And CadData(i, 9) = Kaku4Count And CadData(i, 8) = Kaisu Then
                                    For j = 0 To 29
                                        CadData(i, j) = 0
                                    Next
                                End If
                            Next
                            YukaJuhukuUMU = False
                            DataSeiri()
                        End If
                    End If
                End If

' Shared finish for modes 0 and 6, reached normally or by the mode 6 jumps.
KABESTI:

                ' GamenSaihyoji runs after any rollback, so the screen reflects the rows that
                ' remain.
                GamenSaihyoji()
                HozonCHK = True
                ' YukaMensekiSantei runs before the label update, which reads SumYukaMenseki for
                ' the current Kaisu.
                YukaMensekiSantei()
                If WorkSentakuSyile = 0 Then
                    ' Only mode 0 shows the total, formatted to two decimals, for example 12.5
                    ' becomes "12.50".
                    Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")
                End If

            ElseIf WorkSentakuSyile = 1 Then

                ' Mode 1 stores one segment between (WWxx1,WWyy1) and (WWxx2,WWyy2), offset by WX
                ' and WY.
                PX1 = WX + WWxx1
                PY1 = WY + WWyy1

                PX3 = WX + WWxx2
                PY3 = WY + WWyy2

                ' At the row limit only the message is shown; KabeSeiri and the redraw below still
                ' run.
                If LineCount = 1000 Then
                    MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    LineCount += 1

                    ' Type code 4 marks segment rows; column 12 receives a direction class from 1
                    ' to 4.
                    CadData(LineCount, 0) = 4

                    ' Comparisons and stored values use Fix(v*10)/10, which truncates toward zero
                    ' to one decimal: 3.27 becomes 3.2 and -3.27 becomes -3.2. Endpoints that
                    ' truncate to the same y count as horizontal even if the raw values differ
                    ' slightly.
                    If Fix(PY1 * 10) / 10 = Fix(PY3 * 10) / 10 Then
                        ' Horizontal rows are stored left to right; the y columns need no swap
                        ' because both truncate to the same value.
                        If PX1 < PX3 Then
                            CadData(LineCount, 1) = Fix(PX1 * 10) / 10
                            CadData(LineCount, 2) = Fix(PY1 * 10) / 10
                            CadData(LineCount, 3) = Fix(PX3 * 10) / 10
                            CadData(LineCount, 4) = Fix(PY3 * 10) / 10
                        Else
                            CadData(LineCount, 1) = Fix(PX3 * 10) / 10
                            CadData(LineCount, 2) = Fix(PY1 * 10) / 10
                            CadData(LineCount, 3) = Fix(PX1 * 10) / 10
                            CadData(LineCount, 4) = Fix(PY3 * 10) / 10
                        End If
                        ' Class 1 means horizontal after truncation.
                        CadData(LineCount, 12) = 1
                    ElseIf Fix(PX1 * 10) / 10 = Fix(PX3 * 10) / 10 Then
                        ' Vertical rows are stored bottom to top, with the smaller y in column 2.
                        If PY1 < PY3 Then
                            CadData(LineCount, 1) = Fix(PX1 * 10) / 10
                            CadData(LineCount, 2) = Fix(PY1 * 10) / 10
                            CadData(LineCount, 3) = Fix(PX3 * 10) / 10
                            CadData(LineCount, 4) = Fix(PY3 * 10) / 10
                        Else
                            CadData(LineCount, 1) = Fix(PX1 * 10) / 10
                            CadData(LineCount, 2) = Fix(PY3 * 10) / 10
                            CadData(LineCount, 3) = Fix(PX3 * 10) / 10
                            CadData(LineCount, 4) = Fix(PY1 * 10) / 10
                        End If
                        ' Class 2 means vertical after truncation.
                        CadData(LineCount, 12) = 2
                    ElseIf Math.Abs(PX1 - PX3) >= Math.Abs(PY1 - PY3) Then
                        If PX1 < PX3 Then
                            CadData(LineCount, 1) = Fix(PX1 * 10) / 10
                            CadData(LineCount, 2) = Fix(PY1 * 10) / 10
                            CadData(LineCount, 3) = Fix(PX3 * 10) / 10
                            CadData(LineCount, 4) = Fix(PY3 * 10) / 10
                        Else
                            CadData(LineCount, 1) = Fix(PX3 * 10) / 10
                            CadData(LineCount, 2) = Fix(PY3 * 10) / 10
                            CadData(LineCount, 3) = Fix(PX1 * 10) / 10
                            CadData(LineCount, 4) = Fix(PY1 * 10) / 10
                        End If
                        ' Class 3: sloped, ordered by ascending x, with both endpoints swapped
                        ' together so each point stays intact.
                        CadData(LineCount, 12) = 3
                    Else
                        ' Remaining case: |dy| > |dx|. For example, (0,0)-(1,4) is ordered by
                        ' ascending y.
                        If PY1 < PY3 Then
                            CadData(LineCount, 1) = Fix(PX1 * 10) / 10
                            CadData(LineCount, 2) = Fix(PY1 * 10) / 10
                            CadData(LineCount, 3) = Fix(PX3 * 10) / 10
                            CadData(LineCount, 4) = Fix(PY3 * 10) / 10
                        Else
                            CadData(LineCount, 1) = Fix(PX3 * 10) / 10
                            CadData(LineCount, 2) = Fix(PY3 * 10) / 10
                            CadData(LineCount, 3) = Fix(PX1 * 10) / 10
                            CadData(LineCount, 4) = Fix(PY1 * 10) / 10
                        End If
                        ' Class 4 means sloped and mostly vertical.
                        CadData(LineCount, 12) = 4
                    End If

                    CadData(LineCount, 5) = 0
                    CadData(LineCount, 6) = 2
                    CadData(LineCount, 8) = Kaisu
                    CadData(LineCount, 9) = KabeIro
                    CadData(LineCount, 18) = 1   '開口属性チェック符号(開口)
                    CadData(LineCount, 20) = 0   'バランス筋交の水平力負担割合
                    CadData(LineCount, 21) = 0   '一般床の長さチェック%

                    ' Each of ZokuseiData(0) to (2) fills one slot: an empty string stores -1 in
                    ' column 27, 28 or 29 and 0 in column 13, 14 or 15.
                    If ZokuseiData(0) = "" Then
                        CadData(LineCount, 27) = -1
                        CadData(LineCount, 13) = 0
                    Else
                        ' Keeps the text before the first space. For example, "60 abc" stores
                        ' "60", which Val then reads as 60 to decide whether column 13 takes the
                        ' number from ZokuseiData(10).
                        CadData(LineCount, 27) = Microsoft.VisualBasic.Left(ZokuseiData(0), InStr(ZokuseiData(0), " ") - 1)
                        If Val(CadData(LineCount, 27)) = 60 Then
                            CadData(LineCount, 13) = Val(ZokuseiData(10))
                        Else
                            CadData(LineCount, 13) = 0
                        End If
                    End If

                    ' Second slot: ZokuseiData(1) feeds column 28, and a leading 60 copies
                    ' Val(ZokuseiData(11)) into column 14.
                    If ZokuseiData(1) = "" Then
                        CadData(LineCount, 28) = -1
                        CadData(LineCount, 14) = 0
                    Else
                        CadData(LineCount, 28) = Microsoft.VisualBasic.Left(ZokuseiData(1), InStr(ZokuseiData(1), " ") - 1)
                        If Val(CadData(LineCount, 28)) = 60 Then
                            CadData(LineCount, 14) = Val(ZokuseiData(11))
                        Else
                            CadData(LineCount, 14) = 0
                        End If
                    End If

                    ' Third slot: ZokuseiData(2) feeds column 29, and a leading 60 copies
                    ' Val(ZokuseiData(12)) into column 15.
                    If ZokuseiData(2) = "" Then
                        CadData(LineCount, 29) = -1
                        CadData(LineCount, 15) = 0
                    Else
                        CadData(LineCount, 29) = Microsoft.VisualBasic.Left(ZokuseiData(2), InStr(ZokuseiData(2), " ") - 1)
                        If Val(CadData(LineCount, 29)) = 60 Then
                            CadData(LineCount, 15) = Val(ZokuseiData(12))
                        Else
                            CadData(LineCount, 15) = 0
                        End If
                    End If

                    ' Only the exact text "True" gives 0; any other text, including an empty
                    ' string, gives 100.
                    If ZokuseiData(9) = "True" Then      '開口属性チェック符号
                        CadData(LineCount, 26) = 0
                    Else
                        CadData(LineCount, 26) = 100
                    End If

                    ' Column 16 takes 1 to 4 for the four numbered joint options named in the
                    ' text; both the summary option and any unmatched text give 0.
                    If ZokuseiData(7) = "概要の接合部仕様" Then
                        CadData(LineCount, 16) = 0
                    ElseIf ZokuseiData(7) = "接合部　Ⅰ" Then
                        CadData(LineCount, 16) = 1
                    ElseIf ZokuseiData(7) = "接合部　Ⅱ" Then
                        CadData(LineCount, 16) = 2
                    ElseIf ZokuseiData(7) = "接合部　Ⅲ" Then
                        CadData(LineCount, 16) = 3
                    ElseIf ZokuseiData(7) = "接合部　Ⅳ" Then
                        CadData(LineCount, 16) = 4
                    Else
                        CadData(LineCount, 16) = 0
                    End If

                    ' Column 23 takes 1 to 3 for the numbered foundation options; the summary
                    ' option and any other text give 0.
                    If ZokuseiData(8) = "概要の基礎仕様" Then
                        CadData(LineCount, 23) = 0
                    ElseIf ZokuseiData(8) = "基礎　Ⅰ" Then
                        CadData(LineCount, 23) = 1
                    ElseIf ZokuseiData(8) = "基礎　Ⅱ" Then
                        CadData(LineCount, 23) = 2
                    ElseIf ZokuseiData(8) = "基礎　Ⅲ" Then
                        CadData(LineCount, 23) = 3
                    Else
                        CadData(LineCount, 23) = 0
                    End If

                End If

                ' KabeSeiri runs before the redraw, so the screen shows the rows as it leaves
                ' them.
                KabeSeiri()
                HozonCHK = True

                GamenSaihyoji()
            End If

            ' Restored on every path through the guarded block, re-enabling the next call.
            drawFlag = True
        End If
    End Sub
End Class
