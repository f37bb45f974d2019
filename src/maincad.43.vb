' Draws room-name labels onto the shared Graphics g, using the line table CadData. Rooms of type 2
' in column 0 are grouped by the number in column 9. Each one gets its label at the center of the
' bounding box of its first four lines. Rooms of type 5 get their label at the mean of the start
' points of their first three lines. Only rows whose column 8 equals Kaisu are used, and the text
' comes from column 5. The form fields wxx1, wxx2, wyy1, wyy2, aaaX and aaaY hold the box and
' vertices, and this routine overwrites them.
Imports System
Imports System.Drawing.Text
Imports System.Drawing.Image
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic

Imports System.Drawing.Printing.PrinterSettings
Imports System.Drawing.Printing.PaperSize
Imports System.Math
Imports System.Object



Partial Public Class maincad
    Inherits System.Windows.Forms.Form


#Region "CADイベント"
    '--------------------------------------------------
    '    名称　　：HeyameiHiHyoji
    '    機能説明：　部屋名表示
    '--------------------------------------------------
    Private Sub HeyameiHiHyoji()

        Dim aai(4) As Integer
        Dim strings As String = ""
        Dim KakuParameter As Integer
        Dim Brushy As Drawing.SolidBrush
        Dim fontH As System.Drawing.Font
        Dim KakuCAi As Integer
        Dim KakuCCount As Integer
        Dim aaar As Integer
        Dim KakuRX As Single
        Dim KakuRY As Single
        Dim drawFormat As System.Drawing.StringFormat
        Dim stringSize As System.Drawing.SizeF

        '//室名****************************
        Brushy = New Drawing.SolidBrush(Drawing.ColorTranslator.FromOle(RGB(100, 100, 100)))
        'ブラシ作成
        KakuParameter = 250
        ' The font grows as scaleFactor shrinks, so labels keep about the same on-screen size. A
        ' scaleFactor of 0.1 gives Fix(10/0.1) = 100, and 0.5 gives 20. At or below 0.04 the size
        ' stays 250, the value 10/scaleFactor reaches at 0.04.
        If Module1.scaleFactor > 0.04 Then
            KakuParameter = Fix(10 / (Module1.scaleFactor))
        End If
        fontH = New System.Drawing.Font("ＭＳ Ｐゴシック", KakuParameter, System.Drawing.FontStyle.Regular) '① Font ｵﾌﾞｼﾞｪｸﾄの生成

        drawFormat = New System.Drawing.StringFormat() '文字列を描画するときの書式設定 

        ' When the menu item is off, nothing is drawn. The jump still reaches end_sub, so the
        ' brush, font and format made above are disposed.
        If 部屋名表示ToolStripMenuItem.Checked = False Then GoTo end_sub
        If LineCount > 0 And Kaku4Count > 0 Then
            ' Room numbers run from 1 to Kaku4Count, and the whole table is scanned for each one,
            ' so the work is Kaku4Count times LineCount rows.
            For KakuCAi = 1 To Kaku4Count
                KakuCCount = 0

                For aaar = 1 To LineCount
                    ' A row belongs to the room when column 9 holds its number, column 8 equals
                    ' Kaisu and column 0 is 2. KakuCCount counts these rows, so only the first
                    ' four matches shape the box and later ones are ignored.
                    If Val(CadData(aaar, 9)) = KakuCAi And Val(CadData(aaar, 8)) = Kaisu And Val(CadData(aaar, 0)) = 2 Then
                        KakuCCount = KakuCCount + 1

                        ' The first line seeds the box with its own ends, ordered so that wxx1 <=
                        ' wxx2 and wyy1 <= wyy2 whichever direction the line runs.
                        If KakuCCount = 1 Then
                            If Val(CadData(aaar, 1)) <= Val(CadData(aaar, 3)) Then
                                wxx1 = Val(CadData(aaar, 1))
                                wxx2 = Val(CadData(aaar, 3))
                            Else
                                wxx2 = Val(CadData(aaar, 1))
                                wxx1 = Val(CadData(aaar, 3))
                            End If
                            If Val(CadData(aaar, 2)) <= Val(CadData(aaar, 4)) Then
                                wyy1 = Val(CadData(aaar, 2))
                                wyy2 = Val(CadData(aaar, 4))
                            Else
                                wyy2 = Val(CadData(aaar, 2))
                                wyy1 = Val(CadData(aaar, 4))
                            End If
                        ElseIf KakuCCount = 2 Or KakuCCount = 3 Or KakuCCount = 4 Then
                            ' Lines two to four can only widen the box. For example, sides
                            ' (0,0)-(400,0), (400,0)-(400,300), (400,300)-(0,300) and
                            ' (0,300)-(0,0) leave x from 0 to 400 and y from 0 to 300.
                            If Val(CadData(aaar, 1)) <= Val(CadData(aaar, 3)) Then
                                If wxx1 > Val(CadData(aaar, 1)) Then
                                    wxx1 = Val(CadData(aaar, 1))
                                End If
                                If wxx2 < Val(CadData(aaar, 3)) Then
                                    wxx2 = Val(CadData(aaar, 3))
                                End If
                            Else
                                If wxx1 > Val(CadData(aaar, 3)) Then
                                    wxx1 = Val(CadData(aaar, 3))
                                End If
                                If wxx2 < Val(CadData(aaar, 1)) Then
                                    wxx2 = Val(CadData(aaar, 1))
                                End If
                            End If

                            If Val(CadData(aaar, 2)) <= Val(CadData(aaar, 4)) Then
                                If wyy1 > Val(CadData(aaar, 2)) Then
                                    wyy1 = Val(CadData(aaar, 2))
                                End If
                                If wyy2 < Val(CadData(aaar, 4)) Then
                                    wyy2 = Val(CadData(aaar, 4))
                                End If
                            Else
                                If wyy1 > Val(CadData(aaar, 4)) Then
                                    wyy1 = Val(CadData(aaar, 4))
                                End If
                                If wyy2 < Val(CadData(aaar, 2)) Then
                                    wyy2 = Val(CadData(aaar, 2))
                                End If
                            End If

                            ' The label is drawn only when the fourth line arrives, so a room with
                            ' fewer than four matching lines gets no label. A value of 1 in column
                            ' 14 also suppresses it.
                            If KakuCCount = 4 Then

                                ' Either value of WorkSentakuSyile leads to the same drawing steps
                                ' below.
                                If (WorkSentakuSyile = 5) Then

                                    If (Val(CadData(aaar, 0)) = 2 Or Val(CadData(aaar, 0)) = 5) Then
                                        If (Val(CadData(aaar, 14)) <> 1) Then
                                            strings = CadData(aaar, 5)
                                            ' Flipping y makes the text upright under a transform
                                            ' whose y axis points up, and the y coordinate is
                                            ' negated to match. The second ScaleTransform undoes
                                            ' the flip, so later drawing on g sees the transform
                                            ' it had before.
                                            g.ScaleTransform(1.0, -1.0)
                                            ' Int rounds down, so the box above gives the center
                                            ' (200, 150), and a midpoint of 1.5 becomes 1.
                                            aai(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                            aai(2) = Int((Val(wyy1) + Val(wyy2)) / 2)
                                            ' The text is measured with a 3000-unit layout width,
                                            ' and half its size is subtracted to center it. An 80
                                            ' by 20 size gives KakuRX = 200 - 40 = 160 and KakuRY
                                            ' = -150 - 10 = -160.
                                            stringSize = g.MeasureString(strings, fontH, 3000, drawFormat)
                                            KakuRX = aai(1) - Math.Round(stringSize.Width / 2, 0)
                                            KakuRY = -aai(2) - Math.Round(stringSize.Height / 2, 0)
                                            g.DrawString(strings, fontH, Brushy, KakuRX, KakuRY)
                                            g.ScaleTransform(1.0, -1.0)
                                        End If
                                    End If
                                Else
                                    ' Same placement as the branch above, using the box completed
                                    ' at the fourth line.
                                    If (Val(CadData(aaar, 0)) = 2 Or Val(CadData(aaar, 0)) = 5) Then
                                        If (Val(CadData(aaar, 14)) <> 1) Then
                                            strings = CadData(aaar, 5)
                                            g.ScaleTransform(1.0, -1.0)
                                            aai(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                            aai(2) = Int((Val(wyy1) + Val(wyy2)) / 2)
                                            stringSize = g.MeasureString(strings, fontH, 3000, drawFormat)
                                            KakuRX = aai(1) - Math.Round(stringSize.Width / 2, 0)
                                            KakuRY = -aai(2) - Math.Round(stringSize.Height / 2, 0)
                                            g.DrawString(strings, fontH, Brushy, KakuRX, KakuRY)
                                            g.ScaleTransform(1.0, -1.0)
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    End If
                Next
            Next
        End If


        If LineCount > 0 And Kaku3Count > 0 Then
            For KakuCAi = 1 To Kaku3Count
                KakuCCount = 0

                For aaar = 1 To LineCount
                    ' Rooms of type 5 are numbered from 1 to Kaku3Count under the same column 8
                    ' rule, and only their first three matching rows are used.
                    If Val(CadData(aaar, 9)) = KakuCAi And Val(CadData(aaar, 8)) = Kaisu And Val(CadData(aaar, 0)) = 5 Then
                        KakuCCount = KakuCCount + 1

                        If KakuCCount = 1 Then
                            ' Each vertex is the start point of a line, from columns 1 and 2.
                            ' aaaX(3) and aaaY(3) repeat the first vertex and are not read in this
                            ' routine.
                            aaaX(0) = Val(CadData(aaar, 1))
                            aaaY(0) = Val(CadData(aaar, 2))
                            aaaX(3) = Val(CadData(aaar, 1))
                            aaaY(3) = Val(CadData(aaar, 2))
                        ElseIf KakuCCount = 2 Then
                            aaaX(1) = Val(CadData(aaar, 1))
                            aaaY(1) = Val(CadData(aaar, 2))
                        ElseIf KakuCCount = 3 Then


                            aaaX(2) = Val(CadData(aaar, 1))
                            aaaY(2) = Val(CadData(aaar, 2))
                            ' Both values of WorkSentakuSyile draw the same way once the third
                            ' vertex is known. A value of 1 in column 14 suppresses the label.
                            If (WorkSentakuSyile = 5) Then
                                If Val(CadData(aaar, 0)) = 2 Or Val(CadData(aaar, 0)) = 5 Then
                                    If Val(CadData(aaar, 14)) <> 1 Then
                                        strings = CadData(aaar, 5)
                                        g.ScaleTransform(1.0, -1.0)
                                        ' The label center is the mean of the three vertices, so
                                        ' (0,0), (300,0) and (0,300) give (100, 100). The text is
                                        ' then centered on that point as for the four-line rooms.
                                        aai(1) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                                        aai(2) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)
                                        stringSize = g.MeasureString(strings, fontH, 3000, drawFormat)
                                        KakuRX = aai(1) - Math.Round(stringSize.Width / 2, 0)
                                        KakuRY = -aai(2) - Math.Round(stringSize.Height / 2, 0)
                                        g.DrawString(strings, fontH, Brushy, KakuRX, KakuRY)
                                        g.ScaleTransform(1.0, -1.0)
                                    End If
                                End If
                            Else

                                If Val(CadData(aaar, 0)) = 2 Or Val(CadData(aaar, 0)) = 5 Then
                                    If Val(CadData(aaar, 14)) <> 1 Then
                                        strings = CadData(aaar, 5)
                                        g.ScaleTransform(1.0, -1.0)
                                        aai(1) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                                        aai(2) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)
                                        stringSize = g.MeasureString(strings, fontH, 3000, drawFormat)
                                        KakuRX = aai(1) - Math.Round(stringSize.Width / 2, 0)
                                        KakuRY = -aai(2) - Math.Round(stringSize.Height / 2, 0)
                                        g.DrawString(strings, fontH, Brushy, KakuRX, KakuRY)
                                        g.ScaleTransform(1.0, -1.0)
                                    End If
                                End If

                            End If

                        End If

                    End If
                Next
            Next
        End If


end_sub:
        ' Reached on both the normal path and the menu-off path, releasing the brush, font and
        ' format created at the start.
        Brushy.Dispose()
        fontH.Dispose()
        drawFormat.Dispose()

    End Sub
#End Region


End Class
