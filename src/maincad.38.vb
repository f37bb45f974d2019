' Finds and draws room geometry for the current floor, Kaisu, from the shared CadData line table,
' where column 0 is a type code, columns 1 to 4 are the end coordinates and column 8 is the floor.
' EriaKotenSerch intersects each edge of the rectangle held in wxx1, wxx2, wyy1 and wyy2 with the
' selected lines, then copies the lines it crosses into ItijiData, either marking them or clearing
' their rows. HeyaHyoji builds each room's rectangle from its type-2 lines and draws it with its
' name, and it overwrites those same wxx/wyy fields as it goes. HeyaGaisyLine and HeyaGaisyLine2
' draw thick magenta lines from type-300 records and from the TakakuX/TakakuY point list.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Math
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tests every selected line against the four rectangle edges in turn. Both the edge and the
    ''' line are written as a*x + b*y + c = 0 and solved by Cramer's rule, and a hit must lie on
    ''' both segments.
    ''' </summary>
    Private Sub EriaKotenSerch()
        Dim LA As Double
        Dim LB As Double
        Dim LC As Double

        Dim LD As Double
        Dim LE As Double
        Dim LF As Double

        Dim LI As Double
        Dim LJ As Double
        Dim LK As Double

        Dim LQ As Double

        Dim LS As Double
        Dim LT As Double
        Dim LU As Double

        Dim X1 As Double = 0
        Dim Y1 As Double = 0
        Dim X2 As Double = 0
        Dim Y2 As Double = 0

        Dim BX1 As Double = 0
        Dim BY1 As Double = 0
        Dim BX2 As Double = 0
        Dim BY2 As Double = 0

        ' Below this determinant the edge and the line are treated as parallel, so the division
        ' that follows can never blow up.
        Dim EPSILON As Double
        EPSILON = 0.000001

        X1 = wxx1
        Y1 = wyy1
        X2 = wxx1
        Y2 = wyy2
        ' Case 1 is the left edge x = wxx1, case 2 the right edge x = wxx2, case 3 the edge y =
        ' wyy1, and case 4 the edge y = wyy2.
        For Kaku4First = 1 To 4
            Select Case Kaku4First
                Case 1
                    X1 = wxx1
                    Y1 = wyy1
                    X2 = wxx1
                    Y2 = wyy2
                Case 2
                    X1 = wxx2
                    Y1 = wyy1
                    X2 = wxx2
                    Y2 = wyy2
                Case 3
                    X1 = wxx1
                    Y1 = wyy1
                    X2 = wxx2
                    Y2 = wyy1
                Case 4
                    X1 = wxx1
                    Y1 = wyy2
                    X2 = wxx2
                    Y2 = wyy2
            End Select
            If LineCount = 0 Then
            Else
                ' For the edge, LA*x + LD*y + LC = 0 passes through both corners. For example,
                ' (X1,Y1) gives -(Y2-Y1)*X1 + (X2-X1)*Y1 + X1*Y2 - X2*Y1 = 0.
                LE = X2 - X1
                LQ = Y2 - Y1
                LA = -LQ
                LD = LE
                LC = X1 * Y2 - X2 * Y1
                For CutLine = 1 To LineCount
                    ' The accepted type codes depend on the mode. Mode 7 takes type 11. Mode 0
                    ' takes type 2, plus type 1 when auxiliary lines are shown. Mode 1 takes type
                    ' 4, plus type 1 unless WorkStyle is 112.
                    If WorkSentakuSyile = 7 Then
                        If Val(CadData(CutLine, 8)) = Kaisu And Val(CadData(CutLine, 0)) = 11 Then
                            BX1 = Val(CadData(CutLine, 1))
                            BY1 = Val(CadData(CutLine, 2))
                            BX2 = Val(CadData(CutLine, 3))
                            BY2 = Val(CadData(CutLine, 4))
                        Else
                            GoTo CutEriaKotenSerch
                        End If
                    ElseIf WorkSentakuSyile = 0 Then
                        If Val(CadData(CutLine, 8)) = Kaisu And ((補助線表示ToolStripMenuItem.Checked And Val(CadData(CutLine, 0)) = 1) Or Val(CadData(CutLine, 0)) = 2) Then
                            BX1 = Val(CadData(CutLine, 1))
                            BY1 = Val(CadData(CutLine, 2))
                            BX2 = Val(CadData(CutLine, 3))
                            BY2 = Val(CadData(CutLine, 4))
                        Else
                            GoTo CutEriaKotenSerch
                        End If
                    ElseIf WorkSentakuSyile = 1 Then
                        If WorkStyle = 112 Then
                            If Val(CadData(CutLine, 8)) = Kaisu And Val(CadData(CutLine, 0)) = 4 Then
                                BX1 = Val(CadData(CutLine, 1))
                                BY1 = Val(CadData(CutLine, 2))
                                BX2 = Val(CadData(CutLine, 3))
                                BY2 = Val(CadData(CutLine, 4))
                            Else
                                GoTo CutEriaKotenSerch
                            End If
                        Else
                            If Val(CadData(CutLine, 8)) = Kaisu And ((補助線表示ToolStripMenuItem.Checked And Val(CadData(CutLine, 0)) = 1) Or Val(CadData(CutLine, 0)) = 4) Then
                                BX1 = Val(CadData(CutLine, 1))
                                BY1 = Val(CadData(CutLine, 2))
                                BX2 = Val(CadData(CutLine, 3))
                                BY2 = Val(CadData(CutLine, 4))
                            Else
                                GoTo CutEriaKotenSerch
                            End If
                        End If

                    End If
                    ' The cut line gets the same form, LB*x + LI*y + LK = 0, built from its own
                    ' end points.
                    LF = BX2 - BX1
                    LS = BY2 - BY1
                    LB = -LS
                    LI = LF
                    LK = BX1 * BY2 - BX2 * BY1
                    LJ = LA * LI - LB * LD
                    If Abs(LJ) < EPSILON Then
                    Else
                        ' The intersection is truncated toward zero to one decimal. For example,
                        ' 123.47 becomes Fix(1234.7)/10 = 123.4, and -0.06 becomes 0.
                        LT = Fix((LD * LK - LI * LC) / LJ * 10) / 10
                        LU = Fix((LB * LC - LA * LK) / LJ * 10) / 10
                        ' A horizontal edge only checks x and a vertical edge only checks y. The
                        ' check expects wxx1 <= wxx2 and wyy1 <= wyy2; with either pair reversed,
                        ' every hit on those edges is rejected.
                        If X1 <> X2 Then
                            If LT < X1 Or X2 < LT Then GoTo CutEriaKotenSerch
                        End If
                        If Y1 <> Y2 Then
                            If LU < Y1 Or Y2 < LU Then GoTo CutEriaKotenSerch
                        End If

                        ' The point must also fall within the cut line's own extent, whichever way
                        ' its ends are stored. An axis on which both ends are equal is not
                        ' checked.
                        If Val(CadData(CutLine, 1)) < Val(CadData(CutLine, 3)) Then
                            If LT < Val(CadData(CutLine, 1)) Or Val(CadData(CutLine, 3)) < LT Then GoTo CutEriaKotenSerch
                        ElseIf Val(CadData(CutLine, 1)) > Val(CadData(CutLine, 3)) Then
                            If LT < Val(CadData(CutLine, 3)) Or Val(CadData(CutLine, 1)) < LT Then GoTo CutEriaKotenSerch
                        End If
                        If Val(CadData(CutLine, 2)) < Val(CadData(CutLine, 4)) Then
                            If LU < Val(CadData(CutLine, 2)) Or Val(CadData(CutLine, 4)) < LU Then GoTo CutEriaKotenSerch
                        ElseIf Val(CadData(CutLine, 2)) > Val(CadData(CutLine, 4)) Then
                            If LU < Val(CadData(CutLine, 4)) Or Val(CadData(CutLine, 2)) < LU Then GoTo CutEriaKotenSerch
                        End If
                        ' Here a line is only copied, once. Column 7 set to 5 blocks a second copy
                        ' when the line crosses another edge, and WWorkLine keeps the first line
                        ' hit.
                        If WorkStyle = 112 Then
                            If Val(CadData(CutLine, 7)) = 5 Then GoTo CutEriaKotenSerch
                            ItijiDataCount += 1
                            CadData(CutLine, 7) = 5
                            If WWorkLine = 0 Then WWorkLine = CutLine
                            For ItijiDataColumn = 0 To 15
                                ItijiData(ItijiDataCount, ItijiDataColumn) = CadData(CutLine, ItijiDataColumn)
                            Next
                        Else
                            ' Otherwise the line is moved: all 30 columns are copied and the row
                            ' is zeroed. Its type code then becomes 0, which none of the filters
                            ' above accept.
                            ItijiDataCount += 1
                            For ItijiDataColumn = 0 To 29
                                ItijiData(ItijiDataCount, ItijiDataColumn) = CadData(CutLine, ItijiDataColumn)
                                CadData(CutLine, ItijiDataColumn) = 0
                            Next
                        End If
                    End If
CutEriaKotenSerch:
                Next
                ' Runs once after each edge's pass, so the next edge scans the table as DataSeiri
                ' leaves it.
                Call DataSeiri()
            End If
        Next

    End Sub

    ''' <summary>
    ''' For each room number, the room's bounds are grown over its first four matching lines. On the
    ''' fourth line the rectangle is filled, outlined and labelled, and then the next room starts.
    ''' Rooms with fewer than four matching lines draw nothing.
    ''' </summary>
    Private Sub HeyaHyoji()
        '部屋表示
        Dim HyojiTen(4) As Integer
        Dim HyojiStr As Rectangle
        Dim HeyameiDot As Integer = 250
        ' This keeps the label near 10 screen units tall. At scaleFactor 0.05 the size is
        ' Fix(10/0.05) = 200, and at 0.04 or less it stays 250, which equals 10/0.04.
        If scaleFactor > 0.04 Then HeyameiDot = Fix(10 / scaleFactor)
        Dim fo As New Font("ＭＳ ゴシック", HeyameiDot, FontStyle.Regular)
        Dim f As New StringFormat()
        Dim pen1 As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        If LineCount > 0 And Kaku4Count > 0 Then
            For HeyaCount = 1 To Kaku4Count
                Dim Kaku4CountIti As Integer = 0
                For LineIti = 1 To LineCount
                    ' Column 9 is the room number and column 11 must be 0. Only type-2 lines on
                    ' the current floor count.
                    If Val(CadData(LineIti, 9)) = HeyaCount And Val(CadData(LineIti, 8)) = Kaisu And Val(CadData(LineIti, 0)) = 2 And Val(CadData(LineIti, 11)) = 0 Then
                        Kaku4CountIti += 1
                        ' The first line seeds the box with its end points in ascending order. The
                        ' next three can only widen it.
                        If Kaku4CountIti = 1 Then
                            If Val(CadData(LineIti, 1)) <= Val(CadData(LineIti, 3)) Then
                                wxx1 = Val(CadData(LineIti, 1))
                                wxx2 = Val(CadData(LineIti, 3))
                            Else
                                wxx2 = Val(CadData(LineIti, 1))
                                wxx1 = Val(CadData(LineIti, 3))
                            End If
                            If Val(CadData(LineIti, 2)) <= Val(CadData(LineIti, 4)) Then
                                wyy1 = Val(CadData(LineIti, 2))
                                wyy2 = Val(CadData(LineIti, 4))
                            Else
                                wyy2 = Val(CadData(LineIti, 2))
                                wyy1 = Val(CadData(LineIti, 4))
                            End If
                        ElseIf Kaku4CountIti = 2 Or Kaku4CountIti = 3 Or Kaku4CountIti = 4 Then
                            If Val(CadData(LineIti, 1)) <= Val(CadData(LineIti, 3)) Then
                                If wxx1 > Val(CadData(LineIti, 1)) Then wxx1 = Val(CadData(LineIti, 1))
                                If wxx2 < Val(CadData(LineIti, 3)) Then wxx2 = Val(CadData(LineIti, 3))
                            Else
                                If wxx1 > Val(CadData(LineIti, 3)) Then wxx1 = Val(CadData(LineIti, 3))
                                If wxx2 < Val(CadData(LineIti, 1)) Then wxx2 = Val(CadData(LineIti, 1))
                            End If
                            If Val(CadData(LineIti, 2)) <= Val(CadData(LineIti, 4)) Then
                                If wyy1 > Val(CadData(LineIti, 2)) Then wyy1 = Val(CadData(LineIti, 2))
                                If wyy2 < Val(CadData(LineIti, 4)) Then wyy2 = Val(CadData(LineIti, 4))
                            Else
                                If wyy1 > Val(CadData(LineIti, 4)) Then wyy1 = Val(CadData(LineIti, 4))
                                If wyy2 < Val(CadData(LineIti, 2)) Then wyy2 = Val(CadData(LineIti, 2))
                            End If
                            If Kaku4CountIti = 4 Then
                                HyojiStr.X = Int(Val(wxx1))
                                HyojiStr.Y = Int(Val(wyy1))
                                HyojiStr.Width = Int(Abs(Val(wxx1) - Val(wxx2)))
                                HyojiStr.Height = Int(Abs(Val(wyy1) - Val(wyy2)))
                                ' Column 15 of the fourth line picks the fill: 1 is light blue, 2
                                ' is gray, and anything else is pale cyan. The old brush is
                                ' disposed before it is replaced.
                                If 床入力時塗床表示ToolStripMenuItem.Checked Then
                                    myBrush.Dispose()
                                    If CadData(LineIti, 15) = 1 Then
                                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(215, 215, 255)))
                                    ElseIf CadData(LineIti, 15) = 2 Then
                                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(235, 235, 235)))
                                    Else
                                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                                    End If
                                    g.FillRectangle(myBrush, HyojiStr)
                                End If
                                pen1.Dispose()
                                pen1 = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                g.DrawRectangle(pen1, HyojiStr)
                                Heyamei = CadData(LineIti, 5)

                                SitumeiHyoji = Val(CadData(LineIti, 14))
                                ' A room is still drawn when its label is suppressed, either by
                                ' the menu or by column 14 equal to 1.
                                If 部屋名表示ToolStripMenuItem.Checked = False Then GoTo NextCLine
                                If SitumeiHyoji = 1 Then GoTo NextCLine

                                ' Flipping y draws the text upright. The centre's y is negated to
                                ' match, and the second ScaleTransform cancels the flip before the
                                ' jump.
                                g.ScaleTransform(1.0F, -1.0F)
                                myBrush.Dispose()
                                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                HyojiTen(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                HyojiTen(2) = Int((Val(wyy1) + Val(wyy2)) / 2)
                                Dim stringSize As New SizeF
                                Dim StartX As Single
                                Dim StartY As Single
                                stringSize = g.MeasureString(Heyamei, fo, 3000, f)
                                ' For centre (1000, 500) and text 400 by 100, StartX = 800 and
                                ' StartY = -550.
                                StartX = CSng(HyojiTen(1) - Math.Round(stringSize.Width / 2, 0))
                                StartY = CSng(-HyojiTen(2) - Math.Round(stringSize.Height / 2, 0))
                                g.DrawString(Heyamei, fo, myBrush, StartX, StartY)
                                g.ScaleTransform(1.0F, -1.0F)
                                ' Leaving the line loop means any extra lines of this room are
                                ' ignored.
                                GoTo NextCLine
                            End If

                        End If

                    End If
                Next
NextCLine:
            Next
        End If
        ' This disposes whichever brush and pen are current after the replacements above.
        myBrush.Dispose()
        pen1.Dispose()
        f.Dispose()
        fo.Dispose()
    End Sub

    ''' <summary>
    ''' Draws every type-300 line on the current floor with an 80-wide magenta pen. Int rounds down,
    ''' so -2.5 becomes -3.
    ''' </summary>
    Private Sub HeyaGaisyLine()
        Dim GaisyTen(4) As Integer
        Dim pen1 As New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
        pen1.Width = 80     ' 太さ80'
        ' A failing conversion or draw skips only that statement, so the loop carries on with the
        ' next record.
        On Error Resume Next
        If LineCount > 0 Then
            For CLineM = 1 To LineCount
                If Val(CadData(CLineM, 8)) = Kaisu And Val(CadData(CLineM, 0)) = 300 Then
                    For GaisiDNum = 1 To 4
                        GaisyTen(GaisiDNum) = Int(Val(CadData(CLineM, GaisiDNum)))
                    Next
                    g.DrawLine(pen1, GaisyTen(1), GaisyTen(2), GaisyTen(3), GaisyTen(4))
                End If
            Next
        End If
        pen1.Dispose()

    End Sub

    ''' <summary>
    ''' Joins consecutive TakakuX/TakakuY points with the same thick magenta pen, without closing
    ''' the shape.
    ''' </summary>
    Private Sub HeyaGaisyLine2()
        Dim UKTenW As Integer = 0
        Dim TakakuCountW As Integer = 0
        Dim GaisyTen(4) As Integer
        Dim pen1 As New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
        pen1.Width = 80     ' 太さ80'
        On Error Resume Next
        If TakakuCount > 2 Then
            ' Only points 1 to TakakuCount-1 are joined. With TakakuCount 5 the segments are 1-2,
            ' 2-3 and 3-4, and point 5 is not drawn.
            For UKTenW = 1 To TakakuCount - 2
                GaisyTen(1) = Int(Val(TakakuX(UKTenW)))
                GaisyTen(2) = Int(Val(TakakuY(UKTenW)))
                GaisyTen(3) = Int(Val(TakakuX(UKTenW + 1)))
                GaisyTen(4) = Int(Val(TakakuY(UKTenW + 1)))
                g.DrawLine(pen1, GaisyTen(1), GaisyTen(2), GaisyTen(3), GaisyTen(4))
            Next
        End If
        pen1.Dispose()

    End Sub


End Class
