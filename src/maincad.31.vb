' Finds the first numbered rectangular area on the current floor Kaisu whose interior strictly
' contains the point WX, WY, and rebuilds each area's corners from its first two matching CadData
' rows. Rows match on type 2 in WorkSentakuSyile 0 or type 10 in WorkSentakuSyile 6, with column
' 11 zero. On a hit it either records the area number in SentakuKaku4Count (WorkStyle 6) or moves
' the area's rows from CadData into ItijiData and clears them, then fills, outlines and labels the
' area on g or gM according to WorkStyle. ItijiDataCount becomes 4 on a hit, and on a miss both it
' and SentakuKaku4Count become 0, so callers read those shared fields afterwards.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub YukaEriaSerch()
        Dim t1 As Rectangle
        Dim sizept As Integer


        ' The label font size is in world units: 250 by default, and above a scaleFactor of 0.04
        ' it becomes Fix(10 / scaleFactor), e.g. 0.05 gives 200 and 0.5 gives 20. At exactly 0.04
        ' the formula would also give 250, so the size does not jump at the threshold.
        sizept = 250                                            '屋内参照

        If scaleFactor > 0.04 Then
            sizept = Fix(10 / scaleFactor)
        End If
        Dim oFont As New Font("ＭＳ ゴシック", sizept, FontStyle.Regular)
        Dim stringFormat As New StringFormat()
        Dim oPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim oBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))                    '内部
        ' These hold the sorted bounds of the area being tested, with the minimum in the 1 fields
        ' and the maximum in the 2 fields; they are declared without a type, so they are Object.
        Dim okuX1, okuX2, okuY1, okuY2
        okuX1 = 0
        okuX2 = 0
        okuY1 = 0
        okuY2 = 0
        ' Areas are tested in order of their number, so where areas overlap, the lowest-numbered
        ' one containing the point wins.
        For KakuN = 1 To Kaku4Count
            Dim asi As Integer = 0
            ' asi counts the matching rows found for this area: 0 means none, 1 means the first
            ' row has supplied x1, y1 and y2, and 2 means the second row has supplied x2.
            For i = 1 To LineCount
                If WorkSentakuSyile = 0 And
                        CadData(i, 9) = KakuN And
                        CadData(i, 8) = Kaisu And
                        CadData(i, 0) = 2 And
                        CadData(i, 11) = 0 Then
                    If asi = 0 Then
                        wxx1 = CadData(i, 1)
                        wyy1 = CadData(i, 2)
                        wyy2 = CadData(i, 4)
                        asi = 1
                    ElseIf asi = 1 Then
                        asi = 2
                        wxx2 = CadData(i, 3)
                        ' The second row's end X (column 3) is used unless it equals the first
                        ' row's start X, in which case its start X (column 1) is taken; e.g. first
                        ' row x1 = 0 and second row running from 500 to 0 gives wxx2 = 500.
                        If wxx2 = wxx1 Then
                            wxx2 = CadData(i, 1)
                        End If
                        ' Only mode 0 copies column 14 into SitumeiHyoji, while mode 6 below
                        ' formats column 5 as a number with three decimals for a height label.
                        Heyamei = CadData(i, 5)
                        SitumeiHyoji = CadData(i, 14)
                        ' Leaves the row loop as soon as two rows are found, so any later rows for
                        ' the same area are ignored.
                        GoTo KakuHit
                    End If
                ElseIf WorkSentakuSyile = 6 And
                        CadData(i, 9) = KakuN And
                        CadData(i, 8) = Kaisu And
                        CadData(i, 0) = 10 And
                        CadData(i, 11) = 0 Then
                    If asi = 0 Then
                        wxx1 = CadData(i, 1)
                        wyy1 = CadData(i, 2)
                        wyy2 = CadData(i, 4)
                        asi = 1
                    ElseIf asi = 1 Then
                        asi = 2
                        wxx2 = CadData(i, 3)
                        If wxx2 = wxx1 Then
                            wxx2 = CadData(i, 1)
                        End If
                        Heyamei = Format(CadData(i, 5), "0.000")
                        GoTo KakuHit
                    End If
                End If
            Next
            ' This line is reached only when fewer than two matching rows exist for this area,
            ' which skips the area without a hit test.
            Continue For
KakuHit:
            ' Orders the corners so the containment test works whichever way round the rows were
            ' drawn; e.g. wxx1 = 800 and wxx2 = 200 give okuX1 = 200 and okuX2 = 800.
            If wxx1 < wxx2 Then
                okuX1 = wxx1
                okuX2 = wxx2
            Else
                okuX2 = wxx1
                okuX1 = wxx2
            End If
            If wyy1 < wyy2 Then
                okuY1 = wyy1
                okuY2 = wyy2
            Else
                okuY2 = wyy1
                okuY1 = wyy2
            End If

            ' The comparisons are strict, so a point lying exactly on an edge does not select the
            ' area.
            If okuX1 < WX And WX < okuX2 And okuY1 < WY And WY < okuY2 Then
                ' In WorkStyle 6 the area is only recorded and drawn, and its rows stay in
                ' CadData.
                If WorkStyle = 6 Then
                    SentakuKaku4Count = KakuN
                    ' For area 1, SentakuKaku4Count stays 1 if any matching row numbered 1 exists
                    ' on this floor; otherwise it becomes Kaku4Count.
                    If SentakuKaku4Count = 1 Then
                        Dim jj As Integer = 0
                        For i = 1 To LineCount
                            If WorkSentakuSyile = 0 And
                                   CadData(i, 9) = 1 And
                                   CadData(i, 8) = Kaisu And
                                   CadData(i, 0) = 2 And
                                   CadData(i, 11) = 0 Then
                                jj = 1
                            ElseIf WorkSentakuSyile = 6 And
                                    CadData(i, 9) = 1 And
                                    CadData(i, 8) = Kaisu And
                                    CadData(i, 0) = 10 And
                                    CadData(i, 11) = 0 Then
                                jj = 1
                            End If
                        Next
                        If jj = 1 Then
                            SentakuKaku4Count = 1
                        Else
                            SentakuKaku4Count = Kaku4Count
                        End If
                    End If
                Else
                    ' Other work styles remove the area: sKaku is the area number whose rows are
                    ' moved, and area 1 falls back to Kaku4Count in the same way as above.
                    Dim sKaku As Object = KakuN
                    Select Case sKaku
                        Case 1
                            Dim jj As Integer = 0
                            For i = 1 To LineCount
                                If WorkSentakuSyile = 0 And
                                       CadData(i, 9) = 1 And
                                       CadData(i, 8) = Kaisu And
                                       CadData(i, 0) = 2 And
                                       CadData(i, 11) = 0 Then
                                    jj = 1
                                ElseIf WorkSentakuSyile = 6 And
                                        CadData(i, 9) = 1 And
                                        CadData(i, 8) = Kaisu And
                                        CadData(i, 0) = 10 And
                                        CadData(i, 11) = 0 Then
                                    jj = 1
                                End If
                            Next
                            If jj = 1 Then
                                sKaku = 1
                            Else
                                sKaku = Kaku4Count
                            End If
                    End Select
                    ' dd is a 1-based write index into ItijiData; each moved row copies all 30
                    ' columns and then zeroes the CadData row, leaving a blank row in place rather
                    ' than shifting the rows after it.
                    Dim dd As Integer = 0
                    For i = 1 To LineCount
                        If WorkSentakuSyile = 0 And
                            CadData(i, 9) = sKaku And
                            CadData(i, 8) = Kaisu And
                            CadData(i, 0) = 2 And
                            CadData(i, 11) = 0 Then
                            dd = dd + 1
                            For j = 0 To 29
                                ItijiData(dd, j) = CadData(i, j)
                                CadData(i, j) = 0
                            Next
                        ElseIf WorkSentakuSyile = 6 And
                            CadData(i, 9) = sKaku And
                            CadData(i, 8) = Kaisu And
                            CadData(i, 0) = 10 And
                            CadData(i, 11) = 0 Then
                            dd = dd + 1
                            For j = 0 To 29
                                ItijiData(dd, j) = CadData(i, j)
                                CadData(i, j) = 0
                            Next
                        End If
                    Next

                End If
                ' Writes the sorted bounds back so the rectangle and the label centre use the
                ' minimum corner and positive spans.
                wxx1 = okuX1
                wxx2 = okuX2
                wyy1 = okuY1
                wyy2 = okuY2

                ' Int floors the coordinates and the span, e.g. x running from 100.7 to 300.2
                ' gives X = 100 and Width = 199.
                t1.X = Int(Val(wxx1))
                t1.Y = Int(Val(wyy1))
                t1.Width = Int(Math.Abs(Val(wxx1) - Val(wxx2)))
                t1.Height = Int(Math.Abs(Val(wyy1) - Val(wyy2)))
                ' WorkStyle 1 paints the area white on g, 6 highlights and labels it on g, and 4
                ' and 5 do the same on gM; any other style draws nothing but still counts as a
                ' hit.
                If WorkStyle = 1 Then
                    oBrush.Dispose()
                    oBrush = New SolidBrush(Color.White)
                    g.FillRectangle(oBrush, t1)

                ElseIf WorkStyle = 6 Then                               '輪郭線作成
                    oBrush.Dispose()
                    oBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
                    g.FillRectangle(oBrush, t1)
                    oPen.Dispose()
                    oPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    g.DrawRectangle(oPen, t1)

                    If WorkSentakuSyile = 0 Then
                        ' The Y axis is flipped so the text is not drawn upside down, which is why
                        ' the centre Y is negated; e.g. wyy1 = 100 and wyy2 = 300 put the text top
                        ' at -200 minus half its height. The second ScaleTransform(1, -1) undoes
                        ' the flip, so g keeps its transform for later drawing.
                        g.ScaleTransform(1, -1)
                        oBrush.Dispose()
                        oBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        '中央部
                        Dim s As SizeF = g.MeasureString(Heyamei, oFont, 3000, stringFormat)
                        ' Centres the measured string on the area's midpoint, rounding half its
                        ' width and half its height to whole units; 3000 caps the layout width
                        ' used for measuring.
                        Dim x As Single = Int((Val(wxx1) + Val(wxx2)) / 2) - Math.Round(s.Width / 2, 0)
                        Dim y As Single = -Int((Val(wyy1) + Val(wyy2)) / 2) - Math.Round(s.Height / 2, 0)
                        g.DrawString(Heyamei, oFont, oBrush, x, y)
                        g.ScaleTransform(1, -1)

                    ElseIf WorkSentakuSyile = 6 Then
                        ' In mode 6 the label is the formatted height prefixed with h=.
                        g.ScaleTransform(1, -1)
                        oBrush.Dispose()
                        oBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        '中央部
                        Heyamei = "h=" & Heyamei
                        Dim s As SizeF = g.MeasureString(Heyamei, oFont, 3000, stringFormat)
                        Dim x As Single = Int((Val(wxx1) + Val(wxx2)) / 2) - Math.Round(s.Width / 2, 0)
                        Dim y As Single = -Int((Val(wyy1) + Val(wyy2)) / 2) - Math.Round(s.Height / 2, 0)
                        g.DrawString(Heyamei, oFont, oBrush, x, y)
                        g.ScaleTransform(1, -1)
                    End If

                ElseIf WorkStyle = 4 Or WorkStyle = 5 Then                '立断面作図
                    ' This is the same drawing as WorkStyle 6, but on gM, the surface used for
                    ' elevation and section drawings.
                    oBrush.Dispose()
                    oBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
                    gM.FillRectangle(oBrush, t1)
                    oPen.Dispose()
                    oPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    gM.DrawRectangle(oPen, t1)

                    If WorkSentakuSyile = 0 Then
                        gM.ScaleTransform(1, -1)
                        oBrush.Dispose()
                        oBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        '中央部
                        Dim s As SizeF = gM.MeasureString(Heyamei, oFont, 3000, stringFormat)
                        Dim x As Single = Int((Val(wxx1) + Val(wxx2)) / 2) - Math.Round(s.Width / 2, 0)
                        Dim y As Single = -Int((Val(wyy1) + Val(wyy2)) / 2) - Math.Round(s.Height / 2, 0)
                        gM.DrawString(Heyamei, oFont, oBrush, x, y)
                        gM.ScaleTransform(1, -1)

                    ElseIf WorkSentakuSyile = 6 Then
                        gM.ScaleTransform(1, -1)
                        oBrush.Dispose()
                        oBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        '中央部
                        Heyamei = "h=" & Heyamei
                        Dim s As SizeF = gM.MeasureString(Heyamei, oFont, 3000, stringFormat)
                        Dim x As Single = Int((Val(wxx1) + Val(wxx2)) / 2) - Math.Round(s.Width / 2, 0)
                        Dim y As Single = -Int((Val(wyy1) + Val(wyy2)) / 2) - Math.Round(s.Height / 2, 0)
                        gM.DrawString(Heyamei, oFont, oBrush, x, y)
                        gM.ScaleTransform(1, -1)
                    End If
                End If
                ' The count is set to 4 on every hit, however many rows were moved into ItijiData.
                ' The pen, brush, font and format are released before leaving here, and also on
                ' the miss path below.
                ItijiDataCount = 4
                oBrush.Dispose()
                oPen.Dispose()
                stringFormat.Dispose()
                oFont.Dispose()
                Exit Sub
            End If
        Next
        ' No area contains the point, so the selection and the temporary row count are cleared and
        ' callers see no hit.
        SentakuKaku4Count = 0
        ItijiDataCount = 0
        oBrush.Dispose()
        oPen.Dispose()
        stringFormat.Dispose()
        oFont.Dispose()
    End Sub
End Class
