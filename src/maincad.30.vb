' Point-snapping helpers and a line-picking routine for the CAD form; each starts with LineSarch,
' and WorkLine (0 meaning no line was hit) decides whether anything happens. TyuTen and
' SuityokuTen turn the picked line's endpoints into a snap point in WX/WY. Columns 1–4 hold X1,
' Y1, X2 and Y2. They read DxfData1/2/3, chosen by Kaisu, when the back-data menu item is checked,
' and CadData otherwise. TansenSakujo moves the picked record, or every record sharing its
' column-9 key, from CadData into ItijiData or GoseiData, zeroing the source rows, then calls
' DataSeiri and sets TansenSakujoChk. When no line is hit it falls back to the area searches and,
' if they also fail, clears the selection and beeps.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Globalization.CultureInfo

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared As Object, so the arithmetic on PX3/PY3 in SuityokuTen is late-bound under Option
    ''' Strict Off; they supply the reference point while drawFlag is False.
    ''' </summary>
    Dim PX3 As Object
    Dim PY3 As Object
#Region "フォーム上のイベント"

    ''' <summary>
    ''' Midpoint of the picked line, cut toward zero to one decimal with Fix(v*10)/10: X endpoints
    ''' 1.0 and 2.25 give 1.625 → 16.25 → 16 → 1.6, and -1.625 gives -1.6 rather than -1.7. If Kaisu
    ''' is outside 1–3, WX/WY keep their previous values.
    ''' </summary>
    Private Sub TyuTen()
        '中点
        LineSarch()
        ' Back-data mode reads the DXF array chosen by Kaisu; otherwise CadData supplies the
        ' endpoints.
        If バックデータ表示ToolStripMenuItem.Checked = True Then
            If WorkLine > 0 Then
                If Kaisu = 1 Then
                    WX = Fix(((DxfData1(WorkLine, 1) + DxfData1(WorkLine, 3)) / 2) * 10) / 10
                    WY = Fix(((DxfData1(WorkLine, 2) + DxfData1(WorkLine, 4)) / 2) * 10) / 10
                ElseIf Kaisu = 2 Then
                    WX = Fix(((DxfData2(WorkLine, 1) + DxfData2(WorkLine, 3)) / 2) * 10) / 10
                    WY = Fix(((DxfData2(WorkLine, 2) + DxfData2(WorkLine, 4)) / 2) * 10) / 10
                ElseIf Kaisu = 3 Then
                    WX = Fix(((DxfData3(WorkLine, 1) + DxfData3(WorkLine, 3)) / 2) * 10) / 10
                    WY = Fix(((DxfData3(WorkLine, 2) + DxfData3(WorkLine, 4)) / 2) * 10) / 10
                End If
            Else
                ' No line under the cursor: beep and leave WX/WY unchanged.
                Console.Beep()
            End If
        Else '2008/09/01


            If WorkLine > 0 Then
                WX = Fix(((CadData(WorkLine, 1) + CadData(WorkLine, 3)) / 2) * 10) / 10
                WY = Fix(((CadData(WorkLine, 2) + CadData(WorkLine, 4)) / 2) * 10) / 10
            Else
                Console.Beep()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only signals with a beep when LineSarch found no line; it computes no coordinates itself.
    ''' </summary>
    Private Sub SenjoTen()
        LineSarch()
        If WorkLine = 0 Then Console.Beep()
    End Sub

    ''' <summary>
    ''' Foot of the perpendicular from a reference point onto the infinite line through the picked
    ''' segment's endpoints, written to WX/WY without rounding; only the reference point is cut to
    ''' one decimal. A near-zero segment (squared length under Gosa) beeps and leaves WX/WY
    ''' untouched.
    ''' </summary>
    Private Sub SuityokuTen()
        '垂直点
        Dim SeikakuX1 As Double = 0
        Dim SeikakuY1 As Double = 0
        Dim SeikakuX3 As Double = 0
        Dim SeikakuY3 As Double = 0
        Dim WCadX1 As Double = 0
        Dim WCadY1 As Double = 0
        Dim A, B, C, D, E, F, G, H, K, Det, TmpS, TmpH As Double
        Dim Gosa As Double = 0.000001
        Dim ChkS As Double
        Dim ChkH As Double
        LineSarch()
        If バックデータ表示ToolStripMenuItem.Checked = True Then
            If WorkLine > 0 Then
                If Kaisu = 1 Then
                    SeikakuX1 = DxfData1(WorkLine, 1)
                    WCadX1 = DxfData1(WorkLine, 3)
                    SeikakuY1 = DxfData1(WorkLine, 2)
                    WCadY1 = DxfData1(WorkLine, 4)
                ElseIf Kaisu = 2 Then
                    SeikakuX1 = DxfData2(WorkLine, 1)
                    WCadX1 = DxfData2(WorkLine, 3)
                    SeikakuY1 = DxfData2(WorkLine, 2)
                    WCadY1 = DxfData2(WorkLine, 4)
                ElseIf Kaisu = 3 Then
                    SeikakuX1 = DxfData3(WorkLine, 1)
                    WCadX1 = DxfData3(WorkLine, 3)
                    SeikakuY1 = DxfData3(WorkLine, 2)
                    WCadY1 = DxfData3(WorkLine, 4)
                End If
                '線の入れ替え
                If WCadY1 < SeikakuY1 Then
                    ' Swap so the first endpoint has the lower Y; this only reorders the
                    ' endpoints, so the line and the resulting foot are the same either way.
                    TmpH = SeikakuX1
                    TmpS = WCadX1
                    SeikakuX1 = TmpS
                    WCadX1 = TmpH
                    TmpH = SeikakuY1
                    TmpS = WCadY1
                    SeikakuY1 = TmpS
                    WCadY1 = TmpH
                End If
                'Aは移動する点AXを求める
                A = WCadX1 - SeikakuX1
                'Bは移動する点AYを求める
                B = WCadY1 - SeikakuY1
                ' C is the squared segment length; the determinant below works out to -C, so this
                ' guard keeps the later division away from zero.
                C = Math.Pow(A, 2) + Math.Pow(B, 2)
                'ゼロ除算へのガード
                If C < Gosa Then
                    Console.Beep()
                    Exit Sub
                End If
                ' Picked line as -B·x + A·y = -H, i.e. B·x - A·y = X1·B - Y1·A, which every point
                ' on the line satisfies.
                D = -B
                F = A
                H = SeikakuX1 * B - SeikakuY1 * A
                ' Reference point comes from PX1/PY1 while drawFlag is set, otherwise from
                ' PX3/PY3.
                If drawFlag = True Then
                    'X点
                    SeikakuX3 = Fix(PX1 * 10) / 10
                    '作業中のY点
                    SeikakuY3 = Fix(PY1 * 10) / 10
                Else
                    'X点
                    SeikakuX3 = Fix(PX3 * 10) / 10
                    '作業中のY点
                    SeikakuY3 = Fix(PY3 * 10) / 10
                End If
                ' Perpendicular through the reference point: A·x + B·y = A·X3 + B·Y3 = -K, so (A,
                ' B), the segment direction, is its normal.
                E = F
                G = -D
                K = D * SeikakuY3 - F * SeikakuX3
                Det = D * G - E * F
                ' Cramer's rule on the two lines; e.g. endpoints (0,0),(10,0) and point (3,4) give
                ' A=10, B=0, H=0, K=-30, Det=-100, so WX=(10·-30)/-100=3 and WY=0, the foot (3,0).
                ChkS = (F * K - G * H) / Det
                ChkH = (E * H - D * K) / Det
                WX = ChkS
                WY = ChkH
            Else
                Console.Beep()
            End If
        Else '2008/09/01
            ' Same computation on CadData when back data is not shown.
            If WorkLine > 0 Then
                SeikakuX1 = CadData(WorkLine, 1)
                WCadX1 = CadData(WorkLine, 3)
                SeikakuY1 = CadData(WorkLine, 2)
                WCadY1 = CadData(WorkLine, 4)
                '線の入れ替え
                If WCadY1 < SeikakuY1 Then
                    TmpH = SeikakuX1
                    TmpS = WCadX1
                    SeikakuX1 = TmpS
                    WCadX1 = TmpH
                    TmpH = SeikakuY1
                    TmpS = WCadY1
                    SeikakuY1 = TmpS
                    WCadY1 = TmpH
                End If
                'Aは移動する点AXを求める
                A = WCadX1 - SeikakuX1
                'Bは移動する点AYを求める
                B = WCadY1 - SeikakuY1
                C = Math.Pow(A, 2) + Math.Pow(B, 2)
                'ゼロ除算へのガード
                If C < Gosa Then
                    Console.Beep()
                    Exit Sub
                End If
                D = -B
                F = A
                H = SeikakuX1 * B - SeikakuY1 * A
                If drawFlag = True Then
                    'X点
                    SeikakuX3 = Fix(PX1 * 10) / 10
                    '作業中のY点
                    SeikakuY3 = Fix(PY1 * 10) / 10
                Else
                    'X点
                    SeikakuX3 = Fix(PX3 * 10) / 10
                    '作業中のY点
                    SeikakuY3 = Fix(PY3 * 10) / 10
                End If
                E = F
                G = -D
                K = D * SeikakuY3 - F * SeikakuX3
                Det = D * G - E * F
                ChkS = (F * K - G * H) / Det
                ChkH = (E * H - D * K) / Det
                WX = ChkS
                WY = ChkH
            Else
                Console.Beep()
            End If
        End If

    End Sub


#End Region

#Region "LISPファイル作成"
    '端線範囲選択
    Sub TansenSakujo()
        ' Moves the record under the cursor, in the mode given by WorkSentakuSyile, into ItijiData
        ' or GoseiData, zeroing CadData columns 0–29 of each moved row. Column 0 is the record
        ' type and column 9 the key that groups related lines. A mode with no branch below still
        ' reaches DataSeiri with nothing moved.
        Dim i, k As Integer
        ' Holds a copy of the picked record; only element 9 is compared afterwards.
        Dim TanXY(38) As Object
        Dim SenCount As Integer
        LineSarch()
        If WorkLine <> 0 Then
            If WorkSentakuSyile = 1 Then '終点延長
                'CadDataの配列は０から配列を使用している
                For i = 0 To 29
                    ' Row 1 of ItijiData receives the record; ItijiDataCount is not assigned in
                    ' this branch or in mode 4.
                    ItijiData(1, i) = CadData(WorkLine, i)
                    CadData(WorkLine, i) = 0
                Next i
            ElseIf WorkSentakuSyile = 11 Then '終点延長
                If CadData(WorkLine, 0) = 1 Then
                    'CadDataの配列は０からの配列を使用している
                    For i = 0 To 29
                        ItijiData(1, i) = CadData(WorkLine, i)
                        CadData(WorkLine, i) = 0
                    Next i
                    ItijiDataCount = 1
                ElseIf CadData(WorkLine, 0) = 12 Then '垂直線自動発生
                    ' Type 12: GoseiData row 1 is cleared and refilled with the record, and
                    ' ToolStrip戻る and its menu item are enabled.
                    GoseiDataCount = 0
                    For k = 0 To 29
                        GoseiData(1, k) = 0
                    Next k
                    For i = 0 To 29
                        GoseiData(1, i) = CadData(WorkLine, i)
                        CadData(WorkLine, i) = 0
                    Next i
                    GoseiDataCount = 1
                    ToolStrip戻る.Enabled = True
                    戻るToolStripMenuItem.Enabled = True
                ElseIf CadData(WorkLine, 0) = 13 Then '垂直点線認識(
                    ' Type 13: rows 0–100 of GoseiData are cleared, then every type-13 line
                    ' sharing the picked column-9 key moves into rows 1..SenCount; the picked line
                    ' is itself among them, so at least one row is filled.
                    GoseiDataCount = 0
                    For i = 0 To 100
                        For k = 0 To 29
                            GoseiData(i, k) = 0
                        Next k
                    Next i
                    TanXY(9) = CadData(WorkLine, 9)
                    SenCount = 0
                    For i = 1 To LineCount
                        If CadData(i, 0) = 13 And CadData(i, 9) = TanXY(9) Then
                            SenCount = SenCount + 1
                            For k = 0 To 29
                                GoseiData(SenCount, k) = CadData(i, k)
                                CadData(i, k) = 0
                            Next k
                        End If
                    Next i
                    GoseiDataCount = SenCount
                    ToolStrip戻る.Enabled = True
                    戻るToolStripMenuItem.Enabled = True
                Else
                    ' Unsupported type: the selection is dropped and nothing is moved or
                    ' reorganised.
                    WorkLine = 0
                    Console.Beep()
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 4 Then '文字認識
                'CadDataの配列は０からの配列を使用している
                For i = 0 To 29
                    ItijiData(1, i) = CadData(WorkLine, i)
                    CadData(WorkLine, i) = 0
                Next i
            ElseIf WorkSentakuSyile = 0 Then '面積確定
                If CadData(WorkLine, 0) = 1 Then
                    For i = 0 To 29
                        ItijiData(1, i) = CadData(WorkLine, i)
                        CadData(WorkLine, i) = 0
                    Next i
                    ItijiDataCount = 1
                ElseIf CadData(WorkLine, 0) = 2 Then '指標線
                    For i = 0 To 29
                        TanXY(i) = CadData(WorkLine, i)
                    Next i
                    SenCount = 0
                    ' The picked line is still in CadData when this scan runs, so it counts among
                    ' the matches; lines are taken in index order from 1 to LineCount.
                    For i = 1 To LineCount
                        If CadData(i, 0) = 2 And CadData(i, 9) = TanXY(9) Then
                            SenCount = SenCount + 1
                            For k = 0 To 29
                                ItijiData(SenCount, k) = CadData(i, k)
                                CadData(i, k) = 0
                            Next k
                            ' Stops at four matching lines; ItijiDataCount is assigned only when
                            ' that fourth match is found.
                            If SenCount = 4 Then
                                ItijiDataCount = 4
                                Exit For
                            End If
                        End If
                    Next i
                ElseIf CadData(WorkLine, 0) = 5 Then '体育施設
                    For i = 0 To 29
                        TanXY(i) = CadData(WorkLine, i)
                    Next i
                    SenCount = 0
                    For i = 1 To LineCount
                        If CadData(i, 0) = 5 And CadData(i, 9) = TanXY(9) Then
                            SenCount = SenCount + 1
                            For k = 0 To 29
                                ItijiData(SenCount, k) = CadData(i, k)
                                CadData(i, k) = 0
                            Next k
                            ' Type-5 groups stop at three lines, with the count set at the third.
                            If SenCount = 3 Then
                                ItijiDataCount = 3
                                Exit For
                            End If
                        End If
                    Next i
                Else
                    WorkLine = 0
                    Console.Beep()
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 6 Then '面積確定
                If CadData(WorkLine, 0) = 1 Then
                    For i = 0 To 29
                        ItijiData(1, i) = CadData(WorkLine, i)
                        CadData(WorkLine, i) = 0
                    Next i
                    ItijiDataCount = 1
                ElseIf CadData(WorkLine, 0) = 10 Then '指標線
                    ' Mode 6 groups type-10 lines by the same column-9 key, again up to four.
                    For i = 0 To 29
                        TanXY(i) = CadData(WorkLine, i)
                    Next i
                    SenCount = 0
                    For i = 1 To LineCount
                        If CadData(i, 0) = 10 And CadData(i, 9) = TanXY(9) Then
                            SenCount = SenCount + 1
                            For k = 0 To 29
                                ItijiData(SenCount, k) = CadData(i, k)
                                CadData(i, k) = 0
                            Next k
                            If SenCount = 4 Then
                                ItijiDataCount = 4
                                Exit For
                            End If
                        End If
                    Next i
                Else
                    WorkLine = 0
                    Console.Beep()
                    Exit Sub
                End If
            End If
            ' Reached after every move, and also for modes with no branch above; DataSeiri then
            ' runs with the picked rows already zeroed.
            WorkLine = 0
            DataSeiri()
            TansenSakujoChk = True
        Else
            ' Nothing was hit: in modes 0 and 6 with Kaku4Count nonzero, try YukaEriaSerch and
            ' then YukaEriaSerch4, accepting the first that leaves ItijiDataCount nonzero.
            If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 6) And Kaku4Count <> 0 Then
                YukaEriaSerch()
                If ItijiDataCount <> 0 Then
                    DataSeiri()
                    TansenSakujoChk = True
                    Exit Sub
                Else
                    YukaEriaSerch4()
                    If ItijiDataCount <> 0 Then
                        DataSeiri()
                        TansenSakujoChk = True
                        Exit Sub
                    End If
                End If
            End If
            ' Mode 0 only, when Kaku3Count is nonzero: reset Situmei2 and try YukaEriaSerch1.
            If WorkSentakuSyile = 0 And Kaku3Count <> 0 Then
                Situmei2 = ""
                YukaEriaSerch1()
                If ItijiDataCount <> 0 Then
                    DataSeiri()
                    TansenSakujoChk = True
                    Exit Sub
                End If
            End If
            ' Every search failed: clear ItijiData row 1 and the count, set TansenSakujoChk to
            ' False, and beep.
            For i = 0 To 29
                ItijiData(1, i) = 0
            Next i
            TansenSakujoChk = False
            ItijiDataCount = 0
            Console.Beep()
        End If
    End Sub

#End Region
End Class
