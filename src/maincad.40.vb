' Draws grouped line regions and their circled number labels onto the shared Graphics g.
' YukaGoseiHyoji scans rows 1 to LineCount of CadData and keeps rows whose column 0 is 13, whose
' column 8 equals Kaisu and whose column 9 names a region from 1 to YukaGoseiCount. It strokes
' each kept row as a thick line and grows that region's bounding box in the shared fields wxx1,
' wxx2, wyy1 and wyy2, then centres a label from column 10 on the box. A second pass repeats the
' work for rows whose column 7 is 5 only, so those lines are painted after all the others.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO     'file control

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

	'double型    Formから移動     修正2010.04.19

    Private Sub YukaGoseiHyoji()

        Dim i, ii, m, n, k, kk As Integer
        Dim fontsize As Integer
        Dim myFont As Font
        Dim pp As Integer
        Dim PX(4) As Integer
        Dim pen1 As Pen
        Dim brushA1 As System.Drawing.SolidBrush
        Dim SF As System.Drawing.StringFormat
        Dim TextSize As System.Drawing.SizeF
        Dim X1, Y1 As Single
        Dim st1 As String = ""

        '******************************************************************************
        fontsize = CInt(500) '''500

        '漢字************
        If scaleFactor > 0.04 Then
            ' Font size scales inversely with scaleFactor, e.g. 0.05 gives Fix(400) = 400 and 0.1
            ' gives 200; at 0.04 or below it stays 500, which matches 20 / 0.04 so the size does
            ' not jump at the threshold.
            fontsize = CInt(Fix(20 / scaleFactor))   '20
        End If
        ' Created before any region is seen so the unconditional Dispose at the end always has an
        ' object, even when no row matches.
        myFont = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)

        SF = New System.Drawing.StringFormat

        ' These first pen and brush only exist so the final Dispose calls have something to
        ' release; the first matching row replaces them.
        pen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
        brushA1 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))   '水色

        '=== 床面積データ ======
        If LineCount > 0 And YukaGoseiCount > 0 Then

            ' First pass: every matching row of each region, whatever its column 7, is drawn and
            ' counted into the box.
            For ii = 1 To YukaGoseiCount
                ' pp stays 0 until a row of this region is found; it decides both whether the box
                ' is seeded or widened and whether a label is drawn.
                pp = 0
                st1 = ""

                For kk = 1 To LineCount
                    ' Column 9 selects the region, column 8 must equal the current Kaisu and
                    ' column 0 must be 13; columns 1 to 4 then hold the line's X1, Y1, X2, Y2.
                    If (Val(CadData(kk, 9)) = ii And Val(CadData(kk, 8)) = Kaisu And Val(CadData(kk, 0)) = 13) Then

                        ' Old pen and brush are released before new ones are made, so only one
                        ' pair is alive at a time.
                        pen1.Dispose()
                        brushA1.Dispose()
                        ' Column 7 equal to 5 picks magenta, anything else blue; the brush is also
                        ' used for the label, so the label takes the colour of the region's last
                        ' matching row.
                        If Val(CadData(kk, 7)) = 5 Then
                            pen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                            brushA1 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                        Else
                            pen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
                            brushA1 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
                        End If
                        pen1.Width = 80  ''''80

                        For m = 1 To 4
                            ' Int floors before CInt, so "12.7" becomes 12 and "-3.2" becomes -4.
                            PX(m) = CInt(Int(Val(CadData(kk, m))))
                        Next m

                        g.DrawLine(pen1, PX(1), PX(2), PX(3), PX(4))

                        ' The first row seeds the box with its own endpoints put in order; later
                        ' rows can only widen it. E.g. a line from (300, 50) to (100, 80) seeds
                        ' wxx1=100, wxx2=300, wyy1=50, wyy2=80.
                        If pp = 0 Then '１本目
                            If (Val(CadData(kk, 1)) <= Val(CadData(kk, 3))) Then
                                wxx1 = Val(CadData(kk, 1))
                                wxx2 = Val(CadData(kk, 3))

                            Else
                                wxx2 = Val(CadData(kk, 1))
                                wxx1 = Val(CadData(kk, 3))
                            End If
                            If (Val(CadData(kk, 2)) <= Val(CadData(kk, 4))) Then
                                wyy1 = Val(CadData(kk, 2))
                                wyy2 = Val(CadData(kk, 4))
                            Else
                                wyy2 = Val(CadData(kk, 2))
                                wyy1 = Val(CadData(kk, 4))
                            End If
                            pp = 1       '２本目からは、この文布石データもちいない
                        Else
                            ' Each later row is ordered the same way and only pushes the box edges
                            ' outward; a line inside the current box leaves it unchanged.
                            If (Val(CadData(kk, 1)) <= Val(CadData(kk, 3))) Then

                                If wxx1 > Val(CadData(kk, 1)) Then
                                    wxx1 = Val(CadData(kk, 1))
                                End If
                                If wxx2 < Val(CadData(kk, 3)) Then
                                    wxx2 = Val(CadData(kk, 3))
                                End If
                            Else
                                If wxx1 > Val(CadData(kk, 3)) Then
                                    wxx1 = Val(CadData(kk, 3))
                                End If
                                If wxx2 < Val(CadData(kk, 1)) Then
                                    wxx2 = Val(CadData(kk, 1))
                                End If
                            End If

                            If (Val(CadData(kk, 2)) <= Val(CadData(kk, 4))) Then
                                If wyy1 > Val(CadData(kk, 2)) Then
                                    wyy1 = Val(CadData(kk, 2))
                                End If
                                If wyy2 < Val(CadData(kk, 4)) Then
                                    wyy2 = Val(CadData(kk, 4))
                                End If
                            Else
                                If wyy1 > Val(CadData(kk, 4)) Then
                                    wyy1 = Val(CadData(kk, 4))
                                End If
                                If wyy2 < Val(CadData(kk, 2)) Then
                                    wyy2 = Val(CadData(kk, 2))
                                End If
                            End If

                        End If

                        ' st1 is cleared per region. The label comes from the last matching
                        ' line that has a value from 1 to 17. Any other value leaves the label
                        ' set by an earlier line of this region. A value of 17 gives no label.
                        If Val(CadData(kk, 10)) = 1 Then st1 = "①"  '带筋番号
                        If Val(CadData(kk, 10)) = 2 Then st1 = "②"
                        If Val(CadData(kk, 10)) = 3 Then st1 = "③"
                        If Val(CadData(kk, 10)) = 4 Then st1 = "④"  '带筋番号
                        If Val(CadData(kk, 10)) = 5 Then st1 = "⑤"
                        If Val(CadData(kk, 10)) = 6 Then st1 = "⑥"
                        If Val(CadData(kk, 10)) = 7 Then st1 = "⑦"  '帯筋番号
                        If Val(CadData(kk, 10)) = 8 Then st1 = "⑧"  '帯筋番号
                        If Val(CadData(kk, 10)) = 9 Then st1 = "⑨"  '帯筋番号
                        If Val(CadData(kk, 10)) = 10 Then st1 = "⑩"  '帯筋番号
                        If Val(CadData(kk, 10)) = 11 Then st1 = "⑪"  '帯筋番号
                        If Val(CadData(kk, 10)) = 12 Then st1 = "⑫"  '帯筋番号
                        If Val(CadData(kk, 10)) = 13 Then st1 = "⑬"  '帯筋番号
                        If Val(CadData(kk, 10)) = 14 Then st1 = "⑭"  '帯筋番号
                        If Val(CadData(kk, 10)) = 15 Then st1 = "⑮"  '帯筋番号
                        If Val(CadData(kk, 10)) = 16 Then st1 = "⑯"  '帯筋番号
                        If Val(CadData(kk, 10)) = 17 Then st1 = ""

                    End If
                Next kk

                ' A region with no matching row draws nothing, so a box left in the shared fields
                ' from an earlier region is never used here.
                If pp = 0 Then

                Else
                    ' Y is flipped only while the label is drawn; the second ScaleTransform(1, -1)
                    ' at the end of this block undoes it, since (-1) * (-1) = 1.
                    g.ScaleTransform(1, -1)

                    ' Same formula as at the top; the font is rebuilt per region and the previous
                    ' one disposed first.
                    fontsize = CInt(500) '''
                    If scaleFactor > 0.04 Then
                        fontsize = CInt(Fix(20 / scaleFactor))    '20
                    End If
                    myFont.Dispose()
                    myFont = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)

                    ' Label anchor is the box centre, floored; e.g. wxx1=100 and wxx2=301 give
                    ' Int(200.5) = 200.
                    PX(1) = CInt(Int((Val(wxx1) + Val(wxx2)) / 2))
                    PX(2) = CInt(Int((Val(wyy1) + Val(wyy2)) / 2))

                    ' Measured with a layout width of 3000 so the returned size can be used to
                    ' centre the text.
                    TextSize = g.MeasureString(st1, myFont, 3000, SF)  '表示サイズの取得
                    ' Half the measured size is taken off so the text's middle, not its top-left
                    ' corner, sits on the centre; Math.Round rounds halves to even, so 20.5
                    ' becomes 20.
                    X1 = CSng(PX(1) - Math.Round(TextSize.Width / 2, 0))
                    ' The centre's Y is negated because drawing happens inside the flipped
                    ' transform, where -PX(2) maps back to PX(2).
                    Y1 = CSng(-PX(2) - Math.Round(TextSize.Height / 2, 0))

                    g.DrawString(st1, myFont, brushA1, X1, Y1)

                    g.ScaleTransform(1, -1)
                End If
            Next ii


            ' Second pass: only column 7 = 5 rows are drawn again in magenta after the first pass,
            ' so they end up over any blue line at the same spot.
            For ii = 1 To YukaGoseiCount
                pp = 0
                st1 = ""

                For kk = 1 To LineCount
                    ' The box and label here are rebuilt from the column 7 = 5 rows alone, so this
                    ' label can land on a different centre than the first-pass label for the same
                    ' region.
                    If (Val(CadData(kk, 9)) = ii And Val(CadData(kk, 8)) = Kaisu And Val(CadData(kk, 0)) = 13 And Val(CadData(kk, 7)) = 5) Then

                        pen1.Dispose()
                        brushA1.Dispose()
                        pen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                        brushA1 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))

                        pen1.Width = 80  ''''80

                        For m = 1 To 4
                            PX(m) = CInt(Int(Val(CadData(kk, m))))
                        Next m

                        g.DrawLine(pen1, PX(1), PX(2), PX(3), PX(4))

                        If pp = 0 Then '１本目
                            If (Val(CadData(kk, 1)) <= Val(CadData(kk, 3))) Then
                                wxx1 = Val(CadData(kk, 1))
                                wxx2 = Val(CadData(kk, 3))

                            Else
                                wxx2 = Val(CadData(kk, 1))
                                wxx1 = Val(CadData(kk, 3))
                            End If
                            If (Val(CadData(kk, 2)) <= Val(CadData(kk, 4))) Then
                                wyy1 = Val(CadData(kk, 2))
                                wyy2 = Val(CadData(kk, 4))
                            Else
                                wyy2 = Val(CadData(kk, 2))
                                wyy1 = Val(CadData(kk, 4))
                            End If
                            pp = 1       '２本目からは、この文布石データもちいない
                        Else
                            If (Val(CadData(kk, 1)) <= Val(CadData(kk, 3))) Then

                                If wxx1 > Val(CadData(kk, 1)) Then
                                    wxx1 = Val(CadData(kk, 1))
                                End If
                                If wxx2 < Val(CadData(kk, 3)) Then
                                    wxx2 = Val(CadData(kk, 3))
                                End If
                            Else
                                If wxx1 > Val(CadData(kk, 3)) Then
                                    wxx1 = Val(CadData(kk, 3))
                                End If
                                If wxx2 < Val(CadData(kk, 1)) Then
                                    wxx2 = Val(CadData(kk, 1))
                                End If
                            End If

                            If (Val(CadData(kk, 2)) <= Val(CadData(kk, 4))) Then
                                If wyy1 > Val(CadData(kk, 2)) Then
                                    wyy1 = Val(CadData(kk, 2))
                                End If
                                If wyy2 < Val(CadData(kk, 4)) Then
                                    wyy2 = Val(CadData(kk, 4))
                                End If
                            Else
                                If wyy1 > Val(CadData(kk, 4)) Then
                                    wyy1 = Val(CadData(kk, 4))
                                End If
                                If wyy2 < Val(CadData(kk, 2)) Then
                                    wyy2 = Val(CadData(kk, 2))
                                End If
                            End If

                        End If

                        If Val(CadData(kk, 10)) = 1 Then st1 = "①"  '带筋番号
                        If Val(CadData(kk, 10)) = 2 Then st1 = "②"
                        If Val(CadData(kk, 10)) = 3 Then st1 = "③"
                        If Val(CadData(kk, 10)) = 4 Then st1 = "④"  '带筋番号
                        If Val(CadData(kk, 10)) = 5 Then st1 = "⑤"
                        If Val(CadData(kk, 10)) = 6 Then st1 = "⑥"
                        If Val(CadData(kk, 10)) = 7 Then st1 = "⑦"  '帯筋番号
                        If Val(CadData(kk, 10)) = 8 Then st1 = "⑧"  '帯筋番号
                        If Val(CadData(kk, 10)) = 9 Then st1 = "⑨"  '帯筋番号
                        If Val(CadData(kk, 10)) = 10 Then st1 = "⑩"  '帯筋番号
                        If Val(CadData(kk, 10)) = 11 Then st1 = "⑪"  '帯筋番号
                        If Val(CadData(kk, 10)) = 12 Then st1 = "⑫"  '帯筋番号
                        If Val(CadData(kk, 10)) = 13 Then st1 = "⑬"  '帯筋番号
                        If Val(CadData(kk, 10)) = 14 Then st1 = "⑭"  '帯筋番号
                        If Val(CadData(kk, 10)) = 15 Then st1 = "⑮"  '帯筋番号
                        If Val(CadData(kk, 10)) = 16 Then st1 = "⑯"  '帯筋番号
                        If Val(CadData(kk, 10)) = 17 Then st1 = ""

                    End If
                Next kk

                ' Regions with no column 7 = 5 row draw no second label.
                If pp = 0 Then

                Else
                    g.ScaleTransform(1, -1)

                    fontsize = CInt(500) '''
                    If scaleFactor > 0.04 Then
                        fontsize = CInt(Fix(20 / scaleFactor))    '20
                    End If
                    myFont.Dispose()
                    myFont = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)

                    PX(1) = CInt(Int((Val(wxx1) + Val(wxx2)) / 2))
                    PX(2) = CInt(Int((Val(wyy1) + Val(wyy2)) / 2))

                    TextSize = g.MeasureString(st1, myFont, 3000, SF)  '表示サイズの取得
                    X1 = CSng(PX(1) - Math.Round(TextSize.Width / 2, 0))
                    Y1 = CSng(-PX(2) - Math.Round(TextSize.Height / 2, 0))

                    g.DrawString(st1, myFont, brushA1, X1, Y1)

                    g.ScaleTransform(1, -1)
                End If
            Next ii

        End If

        ' All four drawing objects are released once, after both passes, including the initial pen
        ' and brush when nothing matched.
        pen1.Dispose()
        brushA1.Dispose()
        myFont.Dispose()
        SF.Dispose()

    End Sub

End Class
