' Draws the column-5 text of CadData row groups at each group's centre, and draws type-2 and
' type-5 rows as plain line segments. HeyameiHiHyoji2 first fixes a target value KaiTar for column
' 8. For each group number in column 9 it then scans all rows: four type-2 rows give a bounding
' box whose centre gets the text, and three type-5 rows give an averaged start point that does the
' same. HeyaHiHyoji1 strokes every type-2 or type-5 row from columns 1–2 to columns 3–4 with a
' grey pen. Both methods read the shared CadData, LineCount and g, so those must be filled before
' either is called.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes two passes over CadData, one per group count: Kaku4Count groups of type-2 rows and
    ''' Kaku3Count groups of type-5 rows. Both passes draw with the same grey brush and font, which
    ''' are disposed at the end.
    ''' </summary>
    Private Sub HeyameiHiHyoji2()

        Dim i, KaiTar, ItemCount, J, ii As Integer
        Dim Moji1 As String = ""
        Dim P(4) As Integer
        Dim Br1 As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(100, 100, 100)))
        ' Font size is 10 / scaleFactor truncated, for example 0.1 gives 100 and 0.5 gives 20. At
        ' or below 0.04 it stays 250, which is also what the formula gives at 0.04, so the size
        ' has no jump at the threshold.
        Dim Font1 As Integer = 250
        If scaleFactor > 0.04 Then
            Font1 = Fix(10 / scaleFactor)
        End If

        Dim fnt1 As New System.Drawing.Font("ＭＳ Ｐゴシック", Font1, FontStyle.Regular) '描画に使用するフォントを作成
        Dim sf As New System.Drawing.StringFormat
        Dim XX, Yy As Single
        Dim strSize As SizeF
        ' Only when GenHasiraKabeNo is 2 and GenHasiraKabeHyoji is off does a radio button shift
        ' the target to Kaisu - 1 or Kaisu + 1. If neither button is checked, KaiTar keeps its
        ' default of 0.
        If GenHasiraKabeNo = 2 And GenHasiraKabeHyoji = False Then
            If RadioButton下階.Checked = True Then
                KaiTar = Kaisu - 1
            ElseIf RadioButton上階.Checked = True Then
                KaiTar = Kaisu + 1
            End If
        Else
            KaiTar = Kaisu
        End If
        ' The brush, font and format already exist at this point, so they are disposed before the
        ' early exit.
        If 部屋名表示ToolStripMenuItem.Checked = False Then Br1.Dispose() : fnt1.Dispose() : sf.Dispose() : Exit Sub

        If LineCount > 0 And Kaku4Count > 0 Then
            For J = 1 To Kaku4Count
                ' The count is reset for each group J, so position 1 to 4 refers to the order of
                ' matching rows within that group only.
                ItemCount = 0
                For ii = 1 To LineCount
                    If Val(CadData(ii, 9)) = J And Val(CadData(ii, 8)) = KaiTar And Val(CadData(ii, 0)) = 2 Then
                        ItemCount = ItemCount + 1
                        ' The first matching row seeds the box. Rows 2 to 4 can only widen it, and
                        ' later rows are never counted.
                        If ItemCount = 1 Then
                            ' Each endpoint pair is ordered so that wxx1/wyy1 hold minimums and
                            ' wxx2/wyy2 hold maximums, whatever direction the segment runs.
                            If Val(CadData(ii, 1)) <= Val(CadData(ii, 3)) Then
                                wxx1 = Val(CadData(ii, 1))
                                wxx2 = Val(CadData(ii, 3))
                            Else
                                wxx2 = Val(CadData(ii, 1))
                                wxx1 = Val(CadData(ii, 3))
                            End If
                            If Val(CadData(ii, 2)) <= Val(CadData(ii, 4)) Then
                                wyy1 = Val(CadData(ii, 2))
                                wyy2 = Val(CadData(ii, 4))
                            Else
                                wyy2 = Val(CadData(ii, 2))
                                wyy1 = Val(CadData(ii, 4))
                            End If
                        ElseIf ItemCount = 2 Or ItemCount = 3 Or ItemCount = 4 Then
                            If Val(CadData(ii, 1)) <= Val(CadData(ii, 3)) Then
                                If wxx1 > Val(CadData(ii, 1)) Then wxx1 = Val(CadData(ii, 1))
                                If wxx2 < Val(CadData(ii, 3)) Then wxx2 = Val(CadData(ii, 3))
                            Else
                                If wxx1 > Val(CadData(ii, 3)) Then wxx1 = Val(CadData(ii, 3))
                                If wxx2 < Val(CadData(ii, 1)) Then wxx2 = Val(CadData(ii, 1))
                            End If
                            If Val(CadData(ii, 2)) <= Val(CadData(ii, 4)) Then
                                If wyy1 > Val(CadData(ii, 2)) Then wyy1 = Val(CadData(ii, 2))
                                If wyy2 < Val(CadData(ii, 4)) Then wyy2 = Val(CadData(ii, 4))
                            Else
                                If wyy1 > Val(CadData(ii, 4)) Then wyy1 = Val(CadData(ii, 4))
                                If wyy2 < Val(CadData(ii, 2)) Then wyy2 = Val(CadData(ii, 2))
                            End If
                            ' Text is drawn only when the fourth row is reached. A group with
                            ' fewer than four matching rows draws nothing, and rows beyond the
                            ' fourth are ignored.
                            If ItemCount = 4 Then
                                If WorkSentakuSyile = 5 Then
                                    If Val(CadData(ii, 0)) = 2 Or Val(CadData(ii, 0)) = 5 Then
                                        ' A column-14 value of 1 on the fourth row suppresses the
                                        ' label, and the text is taken from that same row.
                                        If Val(CadData(ii, 14)) <> 1 Then
                                            Moji1 = CadData(ii, 5)
                                            g.ScaleTransform(1, -1)
                                            ' Example: a box from x 0 to 100 and y 0 to 50 gives
                                            ' the centre (50, 25). Int floors, so 50.5 becomes 50.
                                            P(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                            P(2) = Int((Val(wyy1) + Val(wyy2)) / 2)
                                            ' The 3000 layout width is the wrap limit used for
                                            ' measuring. The measured size then centres the text
                                            ' on P.
                                            strSize = (g.MeasureString(Moji1, fnt1, 3000, sf))
                                            ' With text measuring 40 by 12 and centre (50, 25), XX
                                            ' is 50 - 20 = 30 and Yy is -25 - 6 = -31. Y is passed
                                            ' negated to match the ScaleTransform(1, -1) call
                                            ' before it, and the second call after drawing applies
                                            ' the same scale again.
                                            XX = P(1) - Math.Round(strSize.Width / 2, 0)
                                            Yy = -P(2) - Math.Round(strSize.Height / 2, 0)
                                            g.DrawString(Moji1, fnt1, Br1, XX, Yy)

                                            g.ScaleTransform(1, -1)
                                        End If
                                    End If
                                Else
                                    If Val(CadData(ii, 0)) = 2 Or Val(CadData(ii, 0)) = 5 Then
                                        If Val(CadData(ii, 14)) <> 1 Then
                                            Moji1 = CadData(ii, 5)
                                            g.ScaleTransform(1, -1)
                                            P(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                            P(2) = Int((Val(wyy1) + Val(wyy2)) / 2)
                                            strSize = (g.MeasureString(Moji1, fnt1, 3000, sf))
                                            XX = P(1) - Math.Round(strSize.Width / 2, 0)
                                            Yy = -P(2) - Math.Round(strSize.Height / 2, 0)
                                            g.DrawString(Moji1, fnt1, Br1, XX, Yy)

                                            g.ScaleTransform(1, -1)
                                        End If
                                    End If
                                End If

                            End If
                        End If
                    End If

                Next ii
            Next
        End If
        If LineCount > 0 And Kaku3Count > 0 Then
            For J = 1 To Kaku3Count
                ItemCount = 0

                For ii = 1 To LineCount
                    ' This pass matches rows of type 5, not type 2, but the group and KaiTar
                    ' filters are the same as in the first pass.
                    If Val(CadData(ii, 9)) = J And Val(CadData(ii, 8)) = KaiTar And Val(CadData(ii, 0)) = 5 Then
                        ItemCount = ItemCount + 1
                        If ItemCount = 1 Then
                            ' Only the start point (columns 1 and 2) of each row is kept. Slot 3
                            ' repeats the first point and is not used in the centre below.
                            aaaX(0) = Val(CadData(ii, 1))
                            aaaY(0) = Val(CadData(ii, 2))
                            aaaX(3) = Val(CadData(ii, 1))
                            aaaY(3) = Val(CadData(ii, 2))
                        ElseIf ItemCount = 2 Then
                            aaaX(1) = Val(CadData(ii, 1))
                            aaaY(1) = Val(CadData(ii, 2))
                        ElseIf ItemCount = 3 Then
                            aaaX(2) = Val(CadData(ii, 1))
                            aaaY(2) = Val(CadData(ii, 2))
                            ' The label is drawn at the third matching row, so a group with fewer
                            ' than three rows gets no text.
                            If WorkSentakuSyile = 5 Then
                                If Val(CadData(ii, 0)) = 2 Or Val(CadData(ii, 0)) = 5 Then
                                    If Val(CadData(ii, 14)) <> 1 Then
                                        Moji1 = CadData(ii, 5)
                                        g.ScaleTransform(1, -1)

                                        ' The centre is the mean of the three start points, for
                                        ' example (0,0), (90,0) and (0,60) give (30, 20).
                                        P(1) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                                        P(2) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)

                                        strSize = (g.MeasureString(Moji1, fnt1, 3000, sf))
                                        XX = P(1) - Math.Round(strSize.Width / 2, 0)
                                        Yy = -P(2) - Math.Round(strSize.Height / 2, 0)
                                        g.DrawString(Moji1, fnt1, Br1, XX, Yy)

                                        g.ScaleTransform(1, -1)
                                    End If
                                End If
                            Else
                                If Val(CadData(ii, 0)) = 2 Or Val(CadData(ii, 0)) = 5 Then
                                    If Val(CadData(ii, 14)) <> 1 Then
                                        Moji1 = CadData(ii, 5)
                                        g.ScaleTransform(1, -1)
                                        P(1) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                                        P(2) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)

                                        strSize = (g.MeasureString(Moji1, fnt1, 3000, sf))
                                        XX = P(1) - Math.Round(strSize.Width / 2, 0)
                                        Yy = -P(2) - Math.Round(strSize.Height / 2, 0)
                                        g.DrawString(Moji1, fnt1, Br1, XX, Yy)

                                        g.ScaleTransform(1, -1)
                                    End If
                                End If
                            End If

                        End If

                    End If
                Next
            Next
        End If

        Br1.Dispose()
        fnt1.Dispose()
        sf.Dispose()
    End Sub
    ''' <summary>
    ''' Unlike HeyameiHiHyoji2, this method applies no filter on column 8 or column 9: every type-2
    ''' or type-5 row is stroked.
    ''' </summary>
    Private Sub HeyaHiHyoji1()

        Dim i, j As Integer
        Dim P(4) As Integer
        Dim myPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(100, 100, 100)))
        If LineCount <> 0 Then
            For i = 1 To LineCount
                If Val(CadData(i, 0)) = 2 Or Val(CadData(i, 0)) = 5 Then
                    For j = 1 To 4
                        ' Coordinates are floored by Int before drawing, so 12.7 becomes 12 and
                        ' -12.3 becomes -13.
                        P(j) = Int(Val(CadData(i, j)))

                    Next j
                    g.DrawLine(myPen, P(1), P(2), P(3), P(4))
                End If
            Next
        End If
        ' The pen is created on every call and released here, including when LineCount is 0.
        myPen.Dispose()
    End Sub
End Class
