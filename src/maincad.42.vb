' Draws the stored DXF geometry of the floor below or above the current one onto the shared
' Graphics g as a dark olive reference layer. The radio buttons pick the neighbouring floor from
' Kaisu, and the result 1, 2 or 3 selects DxfData1, DxfData2 or DxfData3 with its matching count;
' any other result draws nothing. In each row, column 0 gives the entity kind, columns 1 to 4 give
' coordinates, and column 6 holds either a line style code or the text. One pen, brush, font and
' StringFormat serve every row and are disposed on both exit paths.
Imports System.Math
Imports System.Drawing.Drawing2D

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '5steps-------------------------------------------------------------------------------------------------------
    Private Sub DXFHeyaHyoji2()
        Dim CD(4) As Integer
        Dim ST, j, n As Integer
        Dim k As Integer 'レイヤ処理用
        ' The pen is shared by all rows, so its DashStyle carries over from the previous row
        ' whenever column 6 is not a code from 0 to 4.
        Dim ss As New Pen(ColorTranslator.FromOle(RGB(51, 51, 0)))
        Dim SoildBrush1 = New SolidBrush(ColorTranslator.FromOle(RGB(51, 51, 0)))
        Dim text As String  'TEXT
        ' The default font size of 250 applies only when scaleFactor is 0.04 or below; above that
        ' it becomes Fix(10 / scaleFactor), for example 100 at 0.1.
        n = 250
        text = ""
        If scaleFactor > 0.04 Then
            n = Fix(10 / scaleFactor)
        End If
        Dim myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", n, System.Drawing.FontStyle.Regular)
        '文字の描画処理
        Dim ST_f As Single
        Dim tx_y As Single
        Dim sf As System.Drawing.StringFormat
        sf = New System.Drawing.StringFormat()
        Dim sz As SizeF

        ' When no radio button is checked, k stays 0 and matches none of the branches below, so
        ' nothing is drawn.
        If RadioButton下階.Checked Then
            k = Kaisu - 1
        ElseIf RadioButton当階.Checked Then
            ' The current floor draws no overlay, so the GDI objects are released before the early
            ' exit.
            myFont.Dispose()
            ss.Dispose()
            SoildBrush1.Dispose()
            sf.Dispose()
            Exit Sub
        ElseIf RadioButton上階.Checked Then
            k = Kaisu + 1
        End If
        ' Only floors 1 to 3 have arrays, so a neighbour of 0 or 4 falls through every branch. The
        ' three branches are identical apart from the array they read.
        If k = 1 Then
            If DxfData1count > 0 Then
                For ST = 1 To DxfData1count
                    ' For text rows, column 6 holds the string, and Val of non-numeric text is 0,
                    ' so those rows reset the pen to Solid.
                    If Val(DxfData1(ST, 6)) = 0 Then ss.DashStyle = DashStyle.Solid
                    If Val(DxfData1(ST, 6)) = 1 Then ss.DashStyle = DashStyle.Dash
                    If Val(DxfData1(ST, 6)) = 2 Then ss.DashStyle = DashStyle.Dot
                    If Val(DxfData1(ST, 6)) = 3 Then ss.DashStyle = DashStyle.DashDot
                    If Val(DxfData1(ST, 6)) = 4 Then ss.DashStyle = DashStyle.DashDotDot
                    ' Kind 1 is a line, 2 a circle and 3 text. Int rounds toward negative
                    ' infinity, so -2.5 becomes -3.
                    If Val(DxfData1(ST, 0)) = 1 Then
                        For j = 1 To 4
                            CD(j) = Int(Val(DxfData1(ST, j)))
                        Next
                        g.DrawLine(ss, CD(1), CD(2), CD(3), CD(4))
                    ElseIf Val(DxfData1(ST, 0)) = 2 Then
                        For j = 1 To 3
                            CD(j) = Int(Val(DxfData1(ST, j)))
                        Next
                        ' Columns 1 to 3 are the centre and radius; the bounding box starts at
                        ' centre minus radius and spans twice the radius, so centre (100,50) with
                        ' r 20 gives a box at (80,30) of size 40.
                        g.DrawEllipse(ss, CD(1) - CD(3), CD(2) - CD(3), CD(3) * 2, CD(3) * 2)
                    ElseIf Val(DxfData1(ST, 0)) = 3 Then
                        '▼レイヤー文字はミラー反転してはいけない
                        g.ScaleTransform(1, -1)
                        ' Column 3 holds the text height. It is scaled by 0.04 / scaleFactor only
                        ' above 0.04, so height 500 at scaleFactor 0.08 gives 250; otherwise the
                        ' raw height is used.
                        n = Int(Val(DxfData1(ST, 3))) '高さ)
                        If scaleFactor > 0.04 Then
                            n = Fix(n * 0.04 / scaleFactor)
                        End If
                        ' This keeps the font size at least 1, because Font rejects a size of
                        ' zero.
                        If n < 1 Then n = 1
                        ' The previous font is disposed before it is replaced, so each text row
                        ' leaks no GDI handle.
                        myFont.Dispose()
                        myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", n, System.Drawing.FontStyle.Regular)
                        text = DxfData1(ST, 6)
                        For j = 1 To 2
                            CD(j) = Int(Val(DxfData1(ST, j)))
                        Next
                        sz = g.MeasureString(text, myFont, 10000, sf)
                        ST_f = CD(1)
                        ' Under the flipped Y axis, the point's y becomes -y. Starting the string
                        ' a full measured height above that point puts the text's bottom edge on
                        ' the DXF insertion point.
                        tx_y = -CD(2) - Math.Round(sz.Height, 0)
                        ' Strings whose length reaches DxfMojiSu are skipped, but the second
                        ' ScaleTransform still runs so the axis flip is always undone.
                        If Len(text) < DxfMojiSu Then
                            g.DrawString(text, myFont, SoildBrush1, ST_f, tx_y)
                        End If
                        '▼レイヤー文字はミラー反転してはいけないコメント
                        g.ScaleTransform(1, -1)
                    End If
                Next
            End If
        ElseIf k = 2 Then
            If DxfData2count > 0 Then
                For ST = 1 To DxfData2count
                    If Val(DxfData2(ST, 6)) = 0 Then ss.DashStyle = DashStyle.Solid
                    If Val(DxfData2(ST, 6)) = 1 Then ss.DashStyle = DashStyle.Dash
                    If Val(DxfData2(ST, 6)) = 2 Then ss.DashStyle = DashStyle.Dot
                    If Val(DxfData2(ST, 6)) = 3 Then ss.DashStyle = DashStyle.DashDot
                    If Val(DxfData2(ST, 6)) = 4 Then ss.DashStyle = DashStyle.DashDotDot
                    If Val(DxfData2(ST, 0)) = 1 Then
                        For j = 1 To 4
                            CD(j) = Int(Val(DxfData2(ST, j)))
                        Next
                        g.DrawLine(ss, CD(1), CD(2), CD(3), CD(4))
                    ElseIf Val(DxfData2(ST, 0)) = 2 Then
                        For j = 1 To 3
                            CD(j) = Int(Val(DxfData2(ST, j)))
                        Next
                        g.DrawEllipse(ss, CD(1) - CD(3), CD(2) - CD(3), CD(3) * 2, CD(3) * 2)
                    ElseIf Val(DxfData2(ST, 0)) = 3 Then
                        '▼レイヤー文字はミラー反転してはいけない
                        g.ScaleTransform(1, -1)
                        n = Int(Val(DxfData2(ST, 3))) '高さ)
                        If scaleFactor > 0.04 Then
                            n = Fix(n * 0.04 / scaleFactor)
                        End If
                        If n < 1 Then n = 1
                        myFont.Dispose()
                        myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", n, System.Drawing.FontStyle.Regular)
                        text = DxfData2(ST, 6)
                        For j = 1 To 2
                            CD(j) = Int(Val(DxfData2(ST, j)))
                        Next
                        sz = g.MeasureString(text, myFont, 10000, sf)
                        ST_f = CD(1)
                        tx_y = -CD(2) - Math.Round(sz.Height, 0)
                        If Len(text) < DxfMojiSu Then
                            g.DrawString(text, myFont, SoildBrush1, ST_f, tx_y)
                        End If
                        '▼レイヤー文字はミラー反転してはいけないコメント
                        g.ScaleTransform(1, -1)
                    End If
                Next
            End If
        ElseIf k = 3 Then
            If DxfData3count > 0 Then
                For ST = 1 To DxfData3count
                    If Val(DxfData3(ST, 6)) = 0 Then ss.DashStyle = DashStyle.Solid
                    If Val(DxfData3(ST, 6)) = 1 Then ss.DashStyle = DashStyle.Dash
                    If Val(DxfData3(ST, 6)) = 2 Then ss.DashStyle = DashStyle.Dot
                    If Val(DxfData3(ST, 6)) = 3 Then ss.DashStyle = DashStyle.DashDot
                    If Val(DxfData3(ST, 6)) = 4 Then ss.DashStyle = DashStyle.DashDotDot
                    If Val(DxfData3(ST, 0)) = 1 Then
                        For j = 1 To 4
                            CD(j) = Int(Val(DxfData3(ST, j)))
                        Next
                        g.DrawLine(ss, CD(1), CD(2), CD(3), CD(4))
                    ElseIf Val(DxfData3(ST, 0)) = 2 Then
                        For j = 1 To 3
                            CD(j) = Int(Val(DxfData3(ST, j)))
                        Next
                        g.DrawEllipse(ss, CD(1) - CD(3), CD(2) - CD(3), CD(3) * 2, CD(3) * 2)
                    ElseIf Val(DxfData3(ST, 0)) = 3 Then
                        '▼レイヤー文字はミラー反転してはいけない
                        g.ScaleTransform(1, -1)
                        n = Int(Val(DxfData3(ST, 3))) '高さ)
                        If scaleFactor > 0.04 Then
                            n = Fix(n * 0.04 / scaleFactor)
                        End If
                        If n < 1 Then n = 1
                        myFont.Dispose()
                        myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", n, System.Drawing.FontStyle.Regular)
                        text = DxfData3(ST, 6)
                        For j = 1 To 2
                            CD(j) = Int(Val(DxfData3(ST, j)))
                        Next
                        sz = g.MeasureString(text, myFont, 10000, sf)
                        ST_f = CD(1)
                        tx_y = -CD(2) - Math.Round(sz.Height, 0)
                        If Len(text) < DxfMojiSu Then
                            g.DrawString(text, myFont, SoildBrush1, ST_f, tx_y)
                        End If
                        '▼レイヤー文字はミラー反転してはいけないコメント
                        g.ScaleTransform(1, -1)
                    End If
                Next
            End If
        End If

        ' This releases the last font created in the loop, along with the shared pen, brush and
        ' format.
        myFont.Dispose()
        ss.Dispose()
        SoildBrush1.Dispose()
        sf.Dispose()

    End Sub

End Class
