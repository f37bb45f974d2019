' Draws two kinds of CAD entries for the current Kaisu onto the shared Graphics g, and finds the
' entry under the point WX, WY. Entries are rows of the shared CadData array: column 0 is a type
' code, columns 1 to 4 are endpoint coordinates, column 7 picks a colour and column 8 holds the
' entry's Kaisu. HariHyoji outlines type 7 entries with a padded rectangle, and HiutiHyoji draws
' type 12 entries as thick lines with a circle at each end. LineSarch first copies ItijiData into
' the rows after LineCount. It then scans with a growing radius, stores the first row that passes
' the mode filters in WorkLine and, in some modes, moves WX, WY onto that line.
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Drawing.Imaging

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub KanamonoHyoji()

    End Sub

    Private Sub HariHyoji()
        Dim ChuShinRect As Drawing.Rectangle
        ' The brush is used only for entries whose column 7 is 5, and its colour is set again just
        ' before that fill.
        Dim myBrush As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim myPen As Pen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        ' Only rows 1 to LineCount are drawn, so temporary rows that LineSarch copies in after
        ' LineCount never appear here.
        If LineCount <> 0 Then

            For i = 1 To LineCount
                If Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 7 Then
                    ' The left and top edges come from the smaller coordinate, so the box is right
                    ' whichever way round the endpoints are stored.
                    If Val(CadData(i, 1)) < Val(CadData(i, 3)) Then
                        ChuShinRect.X = Int(Val(CadData(i, 1))) - 60
                    Else
                        ChuShinRect.X = Int(Val(CadData(i, 3))) - 60
                    End If
                    If Val(CadData(i, 2)) < Val(CadData(i, 4)) Then
                        ChuShinRect.Y = Int(Val(CadData(i, 2))) - 60
                    Else
                        ChuShinRect.Y = Int(Val(CadData(i, 4))) - 60
                    End If
                    ' Each side gets a 60 margin: endpoints (100,200) and (400,250) give X 40, Y
                    ' 140, width 420, height 170.
                    ChuShinRect.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3)))) + 120
                    ChuShinRect.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4)))) + 120
                    ' Entries with column 7 equal to 5 are filled pink with a magenta border; all
                    ' others get only a purple outline.
                    If Val(CadData(i, 7)) = 5 Then
                        myBrush.Color = ColorTranslator.FromOle(RGB(255, 204, 255))
                        g.FillRectangle(myBrush, ChuShinRect)
                        myPen.Color = ColorTranslator.FromOle(RGB(255, 0, 255))
                        g.DrawRectangle(myPen, ChuShinRect)
                    Else
                        myPen.Color = ColorTranslator.FromOle(RGB(204, 0, 255))
                        g.DrawRectangle(myPen, ChuShinRect)
                    End If
                End If
            Next
        End If
        ' Both GDI objects are disposed here, so each call creates and releases its own pen and
        ' brush.
        myBrush.Dispose()
        myPen.Dispose()
    End Sub

    Private Sub HiutiHyoji()
        Dim myPen As Pen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        ' X(1) to X(4) hold the endpoints as integers; X(0) is never set.
        Dim X(4) As Integer


        Dim Temp(10)
        If LineCount <> 0 Then
            For i = 1 To LineCount
                If Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 12 Then
                    ' Column 7 equal to 25 draws orange, and any other value draws magenta.
                    If Val(CadData(i, 7)) = 25 Then
                        myPen.Color = ColorTranslator.FromOle(RGB(255, 153, 0))
                    Else
                        myPen.Color = ColorTranslator.FromOle(RGB(255, 0, 255))
                    End If


                    ' The 50 width applies to the line and to both circle outlines.
                    myPen.Width = 50
                    For j = 1 To 4
                        ' Int rounds toward negative infinity, so 12.7 becomes 12 and -12.3
                        ' becomes -13.
                        X(j) = Int(Val(CadData(i, j)))
                    Next j
                    g.DrawLine(myPen, X(1), X(2), X(3), X(4))
                    ' The 150-wide circles sit just beyond each end in the line's direction. With
                    ' X1<X3 and Y1<Y3, the first box starts at (X1-128, Y1-97), which centres it
                    ' at (X1-53, Y1-22), and the second is centred at (X3+53, Y3+22). If the
                    ' endpoints share an X or a Y value, no branch matches and no circles are
                    ' drawn.
                    If Val(CadData(i, 1)) < Val(CadData(i, 3)) And Val(CadData(i, 2)) < Val(CadData(i, 4)) Then
                        g.DrawEllipse(myPen, X(1) - 128, X(2) - 97, 150, 150)
                        g.DrawEllipse(myPen, X(3) - 22, X(4) - 53, 150, 150)

                    ElseIf Val(CadData(i, 1)) < Val(CadData(i, 3)) And Val(CadData(i, 2)) > Val(CadData(i, 4)) Then
                        g.DrawEllipse(myPen, X(1) - 128, X(2) - 53, 150, 150)
                        g.DrawEllipse(myPen, X(3) - 22, X(4) - 97, 150, 150)
                    ElseIf Val(CadData(i, 1)) > Val(CadData(i, 3)) And Val(CadData(i, 2)) < Val(CadData(i, 4)) Then
                        g.DrawEllipse(myPen, X(1) - 22, X(2) - 97, 150, 150)
                        g.DrawEllipse(myPen, X(3) - 128, X(4) - 53, 150, 150)
                    ElseIf Val(CadData(i, 1)) > Val(CadData(i, 3)) And Val(CadData(i, 2)) > Val(CadData(i, 4)) Then
                        g.DrawEllipse(myPen, X(1) - 22, X(2) - 53, 150, 150)
                        g.DrawEllipse(myPen, X(3) - 128, X(4) - 97, 150, 150)
                    End If
                End If
            Next
        End If
        myPen.Dispose()
    End Sub

    Private Sub LineSarch()
        Dim c As Double, B As Double, E As Double, f As Double, t As Double, Ika As Object, Kai As Object
        Dim bb As Double, dd As Double, DW As Double, M As Double
        Dim sol As Double
        Dim Xx1 As Double
        Dim Yy1 As Double
        Dim X1 As Double = 0.0, Y1 As Double = 0.0, X2 As Double = 0.0, Y2 As Double = 0.0
        Dim P(1)
        Dim Q(1)
        Dim WX1 As Double, WY1 As Double
        Dim q1 As Double
        Dim j As Integer

        ' Modes 1, 2, 4, 5 and 18 always search CadData; other modes hand the search to
        ' LineSarchDXF when バックデータ表示 is checked.
        If WorkStyle = 1 Or WorkStyle = 2 Or WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 18 Then
            '編集系、測長、頂点位置、基本操作(Z、W、N)は操作しない 
        ElseIf バックデータ表示ToolStripMenuItem.Checked = True Then
            Call LineSarchDXF()
            Exit Sub
        End If
        ' WorkLine is cleared first, so callers read 0 when nothing is hit, including the early
        ' exit when there are no rows.
        WorkLine = 0
        ' M keeps a search circle that only touches a line, where sol is about 0, from counting as
        ' a hit.
        M = 0.000001
        WX1 = WX : WY1 = WY
        '一時データはLINECOUNT以降の番号に登録
        If ItijiDataCount <> 0 Then
            For i = 1 To ItijiDataCount
                For j = 1 To 8
                    ' Only columns 1 to 8 are copied; column 0 of these rows keeps whatever it
                    ' already held, and the type filters below read it. A hit here sets WorkLine
                    ' above LineCount.
                    CadData(LineCount + i, j) = ItijiData(i, j)
                Next
            Next
        End If

        Ika = LineCount + ItijiDataCount
        If Ika = 0 Then
            Exit Sub
        End If
        Kai = 1
        Do
            ' Every row is tested at radius 10, then at 20, and so on up to Gosa, so a line nearer
            ' the cursor wins over an earlier row; at equal radius the lowest row wins. If Gosa is
            ' below 10, nothing can be found.
            For q1 = 10 To Gosa Step 10
                For LO As Integer = 1 To Ika
                    ' Type 1 rows count only while 補助線表示 is checked, and type 300 rows never
                    ' count.
                    If 補助線表示ToolStripMenuItem.Checked = False And CadData(LO, 0) = 1 Then GoTo NEXT1
                    If CadData(LO, 0) = 300 Then GoTo NEXT1
                    If WorkSentakuSyile = 1 Then
                        ' In selection mode 1, pass 1 drops types 1, 2, 5, 7, 10, 12, 13 and 14,
                        ' and pass 2 drops type 4. In WorkStyle 0 this means type 4 is found
                        ' first, and types 1, 2 and 5 are tried only if pass 1 finds nothing.
                        If Kai = 1 And (CadData(LO, 0) = 1 Or CadData(LO, 0) = 2 Or CadData(LO, 0) = 5 Or CadData(LO, 0) = 7 Or CadData(LO, 0) = 10 Or CadData(LO, 0) = 12 Or CadData(LO, 0) = 13 Or CadData(LO, 0) = 14) Then GoTo NEXT1
                        If Kai = 2 And CadData(LO, 0) = 4 Then GoTo NEXT1
                        ' The empty Then branches accept the row; only the final Else skips it.
                        If (WorkStyle = 1 Or WorkStyle = 6 Or WorkStyle = 35 Or WorkStyle = 112) And (CadData(LO, 0) = 1 Or CadData(LO, 0) = 4) Then
                        ElseIf (WorkStyle = 0 Or WorkStyle = 47 Or WorkStyle = 111) And (CadData(LO, 0) = 1 Or CadData(LO, 0) = 2 Or CadData(LO, 0) = 4 Or CadData(LO, 0) = 5) Then
                        ElseIf WorkStyle = 18 Then
                            If CopyMoveChk = 0 Then
                                If CadData(LO, 0) = 1 Or CadData(LO, 0) = 2 Or CadData(LO, 0) = 4 Then
                                Else
                                    GoTo NEXT1
                                End If
                            ElseIf CopyMoveChk = 1 Then
                                If CadData(LO, 0) = 1 Or CadData(LO, 0) = 4 Then
                                Else
                                    GoTo NEXT1
                                End If
                            End If
                        Else
                            GoTo NEXT1
                        End If
                    ElseIf WorkSentakuSyile = 0 Then
                        If WorkStyle = 18 And CopyMoveChk = 0 And (CadData(LO, 0) = 1 Or CadData(LO, 0) = 2 Or CadData(LO, 0) = 5) Then
                        ElseIf WorkStyle = 18 And CopyMoveChk = 1 And CadData(LO, 0) = 1 Then
                        ElseIf WorkStyle = 1 And CadData(LO, 0) = 1 Then
                        ElseIf (WorkStyle = 110 Or WorkStyle = 111) And (CadData(LO, 0) = 1 Or CadData(LO, 0) = 2 Or CadData(LO, 0) = 5) Then
                        ElseIf (WorkStyle = 0 Or WorkStyle = 3 Or WorkStyle = 7 Or WorkStyle = 35) And (CadData(LO, 0) = 1 Or CadData(LO, 0) = 2 Or CadData(LO, 0) = 5) Then
                        Else
                            GoTo NEXT1
                        End If
                    ElseIf WorkSentakuSyile = 2 Then
                        ' Selection mode 2 accepts every type not dropped above and also skips the
                        ' Kaisu test, so entries from any Kaisu can be hit.
                        GoTo AA3
                    ElseIf WorkSentakuSyile = 4 Then

                        ' And binds tighter than Or here, so types 74 and 75 pass on their own,
                        ' while type 1 needs both TaiShindanKOHO 2 and WorkStyle 1. Other
                        ' selection-mode values apply no type filter.
                        If TaiShindanKOHO = 2 And WorkStyle = 1 And CadData(LO, 0) = 1 Or CadData(LO, 0) = 74 Or CadData(LO, 0) = 75 Then '２点比較検討候補追加分
                        Else
                            GoTo NEXT1
                        End If
                    End If

                    If CadData(LO, 8) <> Kaisu Then GoTo NEXT1
AA3:
                    X1 = CadData(LO, 1) : Y1 = CadData(LO, 2) : X2 = CadData(LO, 3) : Y2 = CadData(LO, 4)
                    ' A zero-length entry makes c and f both 0, so sol is 0, the hit test fails
                    ' and the later division by c never runs.
                    B = X2 - X1 : DW = Y2 - Y1 : c = B ^ 2 + DW ^ 2
                    bb = WX1 - X1 : dd = WY1 - Y1
                    ' f is the cross product, so the perpendicular distance is |f| divided by the
                    ' square root of c; E is the dot product, so E/c is where the cursor projects
                    ' along the line.
                    f = B * dd - DW * bb
                    E = B * bb + DW * dd
                    ' sol is positive exactly when that distance is below q1. For line
                    ' (0,0)-(100,0), cursor (50,5) and q1 10: c is 10000, f is 500 and sol is
                    ' 1000000 - 250000 = 750000, so it is a hit.
                    sol = q1 ^ 2 * c - f ^ 2
                    If sol > M Then
                        ' Horizontal and vertical lines need the cursor strictly between the
                        ' endpoints, with no margin.
                        If Y1 = Y2 Then
                            If X1 <= X2 And X1 < WX1 And X2 > WX1 Then GoTo AA1 Else If X1 >= X2 And X1 > WX1 And X2 < WX1 Then GoTo AA1 Else GoTo NEXT1
                        ElseIf X1 = X2 Then
                            If Y1 <= Y2 And Y1 < WY1 And Y2 > WY1 Then GoTo AA1 Else If Y1 >= Y2 And Y1 > WY1 And Y2 < WY1 Then GoTo AA1 Else GoTo NEXT1
                        Else
                            ' Slanted lines only need the cursor inside their bounding box widened
                            ' by 100 on each side.
                            If X1 <= X2 And X1 - 100 < WX1 And X2 + 100 > WX1 Then GoTo AA2
                            If X1 >= X2 And X1 + 100 > WX1 And X2 - 100 < WX1 Then GoTo AA2
                            GoTo NEXT1
AA2:
                            If Y1 <= Y2 And Y1 - 100 < WY1 And Y2 + 100 > WY1 Then GoTo AA1 Else If Y1 >= Y2 And Y1 + 100 > WY1 And Y2 - 100 < WY1 Then GoTo AA1 Else GoTo NEXT1
                        End If
AA1:
                        WorkLine = LO       '選択された識別データを保存
                        ' In these modes with PointStyle 5, WX, WY snap to the foot of the
                        ' perpendicular: the roots (E ± √sol)/c mark where the circle crosses the
                        ' line, and their mean is E/c. For the example above this gives t of about
                        ' 0.5866 and 0.4134, so the point becomes (50, 0). Fix truncates toward
                        ' zero at one decimal.
                        If (WorkStyle = 0 Or WorkStyle = 3 Or WorkStyle = 7 Or WorkStyle = 8 Or WorkStyle = 9 Or WorkStyle = 10 Or WorkStyle = 11 Or WorkStyle = 12 Or WorkStyle = 13 Or WorkStyle = 14 Or WorkStyle = 15 Or WorkStyle = 16 Or WorkStyle = 17 Or WorkStyle = 38 Or WorkStyle = 39 Or WorkStyle = 40 Or WorkStyle = 41 Or WorkStyle = 42 Or WorkStyle = 43 Or WorkStyle = 44 Or WorkStyle = 45 Or WorkStyle = 46 Or WorkStyle = 47 Or WorkStyle = 49 Or WorkStyle = 50 Or WorkStyle = 51 Or WorkStyle = 52 Or WorkStyle = 53 Or WorkStyle = 54 Or WorkStyle = 55 Or WorkStyle = 56 Or WorkStyle = 57 Or WorkStyle = 58 Or WorkStyle = 59 Or WorkStyle = 60 Or WorkStyle = 61 Or WorkStyle = 62 Or WorkStyle = 63 Or WorkStyle = 64 Or WorkStyle = 65 Or WorkStyle = 66 Or WorkStyle = 67 Or WorkStyle = 68 Or WorkStyle = 110 Or WorkStyle = 111) And PointStyle = 5 Then
                            sol = Math.Sqrt(sol)
                            For j = 0 To 1
                                If j = 0 Then
                                    ' Reusing q1 is harmless here because the method exits right
                                    ' after this block.
                                    q1 = sol
                                Else
                                    q1 = -sol
                                End If
                                t = (E + q1) / c
                                Xx1 = X1 + B * t : Yy1 = Y1 + DW * t
                                P(j) = Xx1
                                Q(j) = Yy1
                            Next
                            WX = Fix(((P(0) + P(1)) / 2) * 10) / 10 : WY = Fix(((Q(0) + Q(1)) / 2) * 10) / 10
                        End If
                        ' WorkStyle 18 is not in the list above, so sol is square-rooted only once
                        ' on either path.
                        If WorkStyle = 18 Then
                            '平行複写時は線長さの2分の1の位置のみ赤丸表示
                            sol = Math.Sqrt(sol)
                            For j = 0 To 1
                                If j = 0 Then
                                    q1 = sol
                                Else
                                    q1 = -sol
                                End If
                                t = (E + q1) / c
                                Xx1 = X1 + B * t : Yy1 = Y1 + DW * t
                                P(j) = Xx1
                                Q(j) = Yy1
                            Next
                            WX = Fix(((P(0) + P(1)) / 2) * 10) / 10 : WY = Fix(((Q(0) + Q(1)) / 2) * 10) / 10
                        End If
                        Exit Sub
                    End If
NEXT1:
                Next           'LOのループ
            Next
            ' A second pass runs only in selection mode 1 after pass 1 finds nothing; every other
            ' case ends after one pass.
            If WorkSentakuSyile = 1 And Kai = 1 Then
            Else
                Exit Do
            End If
            Kai = 2
        Loop
    End Sub


End Class
