' Draws the floor-area polygons of the current floor onto the shared Graphics g. Triangles and
' quadrilaterals are built from vertex rows in CadData, and a single rotated rectangle from the
' four corners held in YukaZahyo. The triangle and quadrilateral routines scan CadData for the
' rows of each shape number on floor Kaisu, collect the vertices in aaaX and aaaY, and mark those
' rows with snap and colour codes. They then fill, outline and label the polygon. Kaiten4Paint2
' also stores each quadrilateral's corners in YukaZahyo, which KaitenKoyaPaint1 reads, so the
' rectangle drawn there reflects the last values written. Each routine flips the y axis around its
' text drawing and flips it back afterwards.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '■  ３角形描画  ■
    Private Sub SankakuPaint2()

        ' Draws each triangle of floor Kaisu. A triangle is made from the first three CadData rows
        ' of type 5 whose column 9 equals its number. With fewer than three such rows nothing is
        ' drawn for it, and rows after the third are ignored because the scan exits once the
        ' triangle is complete.
        Dim i, k, j, d As Integer
        ' Font size in drawing units grows as the view zooms out: scaleFactor 0.1 gives Fix(100) =
        ' 100 and 0.5 gives 20. At 0.04 or below it stays 250, which is also what 0.04 itself
        ' would give.
        Dim s As Integer = 250
        If scaleFactor > 0.04 Then
            s = Fix(10 / scaleFactor)
        End If
        Dim stFontFamily As System.Drawing.Font
        '文字の大きさ
        Dim z As Integer = s
        '文字フォントFFamily
        stFontFamily = New System.Drawing.Font("ＭＳ ゴシック", z, System.Drawing.FontStyle.Regular)

        Dim Brush As System.Drawing.SolidBrush
        Dim myPen As System.Drawing.Pen
        Dim myPoints() As System.Drawing.Point
        Dim x As Single
        Dim y As Single
        Dim sf As New StringFormat

        Dim mj As Integer
        Dim pntA As Point
        Dim pntB As Point
        Dim pntC As Point
        Dim KTen(3) As Integer
        Dim KTen2(3) As Integer
        Dim layout As New SizeF
        Dim CADData2(2) As Integer
        Dim Kaku1_Ten(2) As Integer
        Dim Kaku2_Ten(2) As Integer
        Dim Kaku3_Ten(2) As Integer
        Dim shori As Integer
        Dim x1 As Integer
        Dim y1 As Integer

        '■  床面積計算値線データ作成  ■
        pntA = New Point(-3000, -3000)
        pntB = New Point(-1000, -3000)
        pntC = New Point(-2500, -500)
        myPoints = New System.Drawing.Point() {pntA, pntB, pntC}
        ' The outline pen and default fill are shared by all triangles; the brush is swapped per
        ' triangle, and only the current one is disposed at the end.
        myPen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))


        ' And evaluates both sides, so with either count zero the loops are skipped and only the
        ' disposals run.
        If LineCount <> 0 And Kaku3Count <> 0 Then
            For i = 1 To Kaku3Count '３角形の数分

                '３角形数分繰り返し
                d = 0 '３角形用データカウンタ初期化

                For j = 1 To LineCount
                    ' The row must belong to triangle i, lie on the current floor Kaisu and be of
                    ' type 5. Rows are taken in CadData order, so that order defines the vertex
                    ' order.
                    If CadData(j, 9) = i And CadData(j, 8) = Kaisu And CadData(j, 0) = 5 Then
                        d = d + 1
                        If d = 1 Then
                            ' The first vertex is also stored at index 3 as the closing point.
                            aaaX(0) = CadData(j, 1)
                            aaaY(0) = CadData(j, 2)
                            aaaX(3) = CadData(j, 1)
                            aaaY(3) = CadData(j, 2)
                            ' In work style 6 with SankakuChk set, the rows keep their existing
                            ' snap and colour codes; otherwise they are marked 7 and 8.
                            If WorkStyle = 6 And SankakuChk <> 0 Then

                            Else
                                CadData(j, 7) = 7 'スナップモード
                                CadData(j, 10) = 8 'ライン表示カラー
                            End If

                        ElseIf d = 2 Then
                            aaaX(1) = CadData(j, 1)
                            aaaY(1) = CadData(j, 2)
                            If WorkStyle = 6 And SankakuChk <> 0 Then

                            Else
                                CadData(j, 7) = 7 'スナップモード
                                CadData(j, 10) = 8 'ライン表示カラー
                            End If
                        ElseIf d = 3 Then
                            aaaX(2) = CadData(j, 1)
                            aaaY(2) = CadData(j, 2)
                            If WorkStyle = 6 And SankakuChk <> 0 Then

                            Else
                                CadData(j, 7) = 7 'スナップモード
                                CadData(j, 10) = 8 'ライン表示カラー
                            End If

                            '３角形全角データが揃った場合

                            For shori = 0 To 3
                                ' Int rounds toward negative infinity, so a stored -2.5 becomes -3
                                ' and 2.5 becomes 2.
                                KTen(shori) = Int(Val(aaaX(shori)))
                                KTen2(shori) = Int(Val(aaaY(shori)))
                            Next shori
                            ' ReDim replaces the array with a fresh three-point one, so the
                            ' closing copy at index 3 is not passed; DrawPolygon closes the
                            ' outline itself.
                            ReDim myPoints(2)
                            '指定した座標を結ぶ多角形を作成
                            myPoints(0) = New Point(KTen(0), KTen2(0))
                            myPoints(1) = New Point(KTen(1), KTen2(1))
                            myPoints(2) = New Point(KTen(2), KTen2(2))


                            ' Fill only when the floor-fill menu item is checked. The outline
                            ' below is drawn in either case, after the fill so it stays on top.
                            If 床入力時塗床表示ToolStripMenuItem.Checked = False Then

                            Else
                                Brush.Dispose()
                                ' Column 15 of the third vertex row chooses the fill: 1 gives a
                                ' light blue-violet, 2 light grey, and anything else the default
                                ' pale cyan.
                                If CadData(j, 15) = 1 Then
                                    Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(215, 215, 255)))
                                ElseIf CadData(j, 15) = 2 Then
                                    Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(235, 235, 235)))
                                Else
                                    Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                                End If

                                g.FillPolygon(Brush, myPoints, Drawing2D.FillMode.Winding)
                            End If
                            g.DrawPolygon(myPen, myPoints)

                            ' The name and hide flag are read from the third vertex row, the one
                            ' that completed the triangle.
                            Heyamei = CadData(j, 5)
                            SitumeiHyoji = CadData(j, 14)

                            ' No label is drawn when the menu item is off, when column 14 is 1, or
                            ' when the name is "0".
                            If 部屋名表示ToolStripMenuItem.Checked = False Then

                            ElseIf SitumeiHyoji = 1 Then

                            ElseIf Heyamei = "0" Then

                            Else
                                ' The y axis is flipped so the text is not drawn mirrored, and y
                                ' is negated below to match. The second ScaleTransform restores
                                ' the transform before the next polygon is drawn.
                                g.ScaleTransform(1.0, -1.0)
                                Brush.Dispose()
                                Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))

                                ' The label centre is the vertex average: vertices (0,0), (300,0)
                                ' and (600,300) give (300,100).
                                x1 = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                                y1 = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)
                                KTen(0) = x1
                                KTen2(0) = y1

                                ' The measuring width of 3000 matches the 3000-wide layout
                                ' rectangle, so the text is centred by subtracting half its
                                ' measured size from the centre point.
                                layout = g.MeasureString(Heyamei, stFontFamily, 3000, sf)
                                x = x1 - Math.Round(layout.Width / 2, 0)
                                y = -y1 - Math.Round(layout.Height / 2, 0)
                                g.DrawString(Heyamei, stFontFamily, Brush, New RectangleF(x, y, 3000, layout.Height), sf)
                                g.ScaleTransform(1.0, -1.0)
                            End If
                            ' Leaves the row scan once the triangle is drawn and moves on to the
                            ' next triangle number.
                            Exit For
                        End If
                    End If
                Next j
            Next i
        End If
        ' Disposes whichever brush is current at the end; earlier ones were disposed before each
        ' replacement.
        Brush.Dispose()
        myPen.Dispose()
        sf.Dispose()
        stFontFamily.Dispose()
    End Sub

    '■  ４角形描画  柱型座標　Version 2　■
    Private Sub Kaiten4Paint2()

        ' Draws each quadrilateral of floor Kaisu in the same way as the triangles, from the first
        ' four CadData rows of type 2 with a non-zero column 11 for each number. Here the row
        ' index is d and the vertex counter is j, and Val is applied to the stored values before
        ' comparing.
        Dim unkouinsi As String
        Dim i As Integer
        Dim j As Integer
        Dim d As Integer
        Dim k As Integer
        Dim s As Integer = 250
        If scaleFactor > 0.04 Then
            s = Fix(10 / scaleFactor)
        End If
        Dim stFontFamily As System.Drawing.Font
        Dim z As Integer = s
        '文字フォントFFamily
        stFontFamily = New System.Drawing.Font("ＭＳ ゴシック", z, System.Drawing.FontStyle.Regular)

        Dim Brush As System.Drawing.SolidBrush
        Dim myPen As System.Drawing.Pen
        Dim myPoints() As System.Drawing.Point
        Dim x As Single
        Dim y As Single
        Dim sf As New StringFormat

        Dim mj As Integer
        Dim pntA As Point
        Dim pntB As Point
        Dim pntC As Point
        Dim pntD As Point
        Dim KTen(3) As Integer
        Dim KTen2(3) As Integer
        Dim layout As New SizeF
        Dim CADData2(3) As Integer
        Dim Kaku1_Ten(3) As Integer
        Dim Kaku2_Ten(3) As Integer
        Dim Kaku3_Ten(3) As Integer
        Dim shori As Integer
        Dim x1 As Double
        Dim y1 As Double


        '■  床面積計算値線データ作成  ■

        '  座標を格納する配列 
        pntA = New Point(-3000, -3000)
        pntB = New Point(-1000, -3000)
        pntC = New Point(-2500, -500)
        myPoints = New System.Drawing.Point() {pntA, pntB, pntC}
        myPen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        If LineCount <> 0 And Kaku4Count <> 0 Then

            For i = 1 To Kaku4Count '4角形の数分

                '4角形数分繰り返し
                j = 0 '4角形用データカウンタ初期化

                For d = 1 To LineCount
                    ' Unlike the triangle routine, the snap and colour codes are always set here,
                    ' with no work-style exception.
                    If Val(CadData(d, 9)) = i And Val(CadData(d, 8)) = Kaisu And Val(CadData(d, 0)) = 2 And Val(CadData(d, 11)) <> 0 Then
                        j = j + 1 '４角形(単方向)がd行にある場合
                        '１角形目なら座標をaaaX(0),aaaY(0)にセット
                        If j = 1 Then
                            aaaX(0) = Val(CadData(d, 1))
                            aaaY(0) = Val(CadData(d, 2))
                            aaaX(4) = Val(CadData(d, 1))
                            aaaY(4) = Val(CadData(d, 2))
                            ' YukaZahyo receives each corner as well and is read by
                            ' KaitenKoyaPaint1. After the scan it holds the corners of the last
                            ' quadrilateral reached, partly overwritten if a later number has
                            ' fewer than four rows.
                            YukaZahyo(0, 0) = Val(CadData(d, 1))
                            YukaZahyo(0, 1) = Val(CadData(d, 2))
                            CadData(d, 7) = 7 'スナップモード
                            CadData(d, 10) = 8 'ライン表示カラー

                            '２角形目なら座標をaaaX(1),aaaY(1)にセット
                        ElseIf j = 2 Then
                            aaaX(1) = Val(CadData(d, 1))
                            aaaY(1) = Val(CadData(d, 2))
                            YukaZahyo(1, 0) = Val(CadData(d, 1))
                            YukaZahyo(1, 1) = Val(CadData(d, 2))
                            CadData(d, 7) = 7 'スナップモード
                            CadData(d, 10) = 8 'ライン表示カラー
                            '３角形目なら座標をaaaX(2),aaaY(2)にセット
                        ElseIf j = 3 Then
                            aaaX(2) = Val(CadData(d, 1))
                            aaaY(2) = Val(CadData(d, 2))
                            YukaZahyo(2, 0) = Val(CadData(d, 1))
                            YukaZahyo(2, 1) = Val(CadData(d, 2))
                            CadData(d, 7) = 7 'スナップモード
                            CadData(d, 10) = 8 'ライン表示カラー
                            '４角形目なら座標をaaaX(3),aaaY(3)にセット
                        ElseIf j = 4 Then
                            aaaX(3) = Val(CadData(d, 1))
                            aaaY(3) = Val(CadData(d, 2))
                            YukaZahyo(3, 0) = Val(CadData(d, 1))
                            YukaZahyo(3, 1) = Val(CadData(d, 2))
                            CadData(d, 7) = 7 'スナップモード
                            CadData(d, 10) = 8 'ライン表示カラー
                            '角形数分データを取得した時点で抜ける

                            '４角形全角データが揃った場合

                            For shori = 0 To 3
                                KTen(shori) = Int(Val(aaaX(shori))) 'x座標格納
                                KTen2(shori) = Int(Val(aaaY(shori))) 'y座標格納
                            Next shori
                            ' Four points are passed; the closing copy at index 4 is not part of
                            ' the polygon.
                            ReDim myPoints(3)
                            '指定した座標を結ぶ多角形を作成
                            myPoints(0) = New Point(KTen(0), KTen2(0))
                            myPoints(1) = New Point(KTen(1), KTen2(1))
                            myPoints(2) = New Point(KTen(2), KTen2(2))
                            myPoints(3) = New Point(KTen(3), KTen2(3))


                            If 床入力時塗床表示ToolStripMenuItem.Checked = False Then

                            Else

                                Brush.Dispose()
                                ' Column 15 of the fourth vertex row chooses the fill colour,
                                ' using the same codes as the triangles.
                                If Val(CadData(d, 15)) = 1 Then
                                    Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(215, 215, 255)))
                                ElseIf Val(CadData(d, 15)) = 2 Then
                                    Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(235, 235, 235)))
                                Else
                                    Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                                End If

                                g.FillPolygon(Brush, myPoints, Drawing2D.FillMode.Winding)
                            End If
                            g.DrawPolygon(myPen, myPoints)

                            Heyamei = CadData(d, 5)
                            SitumeiHyoji = CadData(d, 14)

                            If 部屋名表示ToolStripMenuItem.Checked = False Then

                            ElseIf SitumeiHyoji = 1 Then

                            ElseIf Heyamei = "0" Then

                            Else
                                g.ScaleTransform(1.0, -1.0)
                                Brush.Dispose()
                                Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))

                                ' The label centre is the midpoint of the diagonal between corners
                                ' 0 and 2, which is the centre of a parallelogram: (0,0) and
                                ' (400,200) give (200,100).
                                x1 = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2)
                                y1 = Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2)
                                KTen(0) = x1
                                KTen2(0) = y1

                                layout = g.MeasureString(Heyamei, stFontFamily, 3000, sf)
                                x = x1 - Math.Round(layout.Width / 2, 0)
                                y = -y1 - Math.Round(layout.Height / 2, 0)
                                g.DrawString(Heyamei, stFontFamily, Brush, New RectangleF(x, y, 3000, layout.Height), sf)
                                g.ScaleTransform(1.0, -1.0)
                            End If
                            ' Exit after the fourth vertex, so extra rows with the same number are
                            ' ignored.
                            Exit For
                        End If
                    End If
                Next d
            Next i
        End If
        Brush.Dispose()
        myPen.Dispose()
        sf.Dispose()
        stFontFamily.Dispose()

    End Sub

    '■  回転４角形描画  柱型座標　Version 2　■
    Private Sub KaitenKoyaPaint1()

        ' Draws one rectangle from the four corners in YukaZahyo, without scanning CadData, then
        ' labels its centre with Situmei prefixed by "h=". Its output therefore depends on
        ' YukaZahyo and Situmei having been set before the call.
        Dim i As Integer
        Dim j As Integer
        Dim s As Integer = 250
        If scaleFactor > 0.04 Then
            s = Fix(10 / scaleFactor)
        End If
        Dim stFontFamily As System.Drawing.Font
        Dim z As Integer = s
        '文字フォントFFamily
        stFontFamily = New System.Drawing.Font("ＭＳ ゴシック", z, System.Drawing.FontStyle.Regular)

        Dim Brush As System.Drawing.SolidBrush
        Dim myPen As System.Drawing.Pen
        Dim myPoints() As System.Drawing.Point
        Dim x As Single
        Dim y As Single
        Dim sf As New StringFormat

        Dim mj As Integer
        Dim pntA As Point
        Dim pntB As Point
        Dim pntC As Point
        Dim pntD As Point
        Dim KTen(4) As Integer
        Dim KTen2(4) As Integer
        Dim layout As New SizeF
        Dim CADData2(3) As Integer
        Dim Kaku1_Ten(3) As Integer
        Dim Kaku2_Ten(3) As Integer
        Dim Kaku3_Ten(3) As Integer
        Dim shori As Integer
        Dim x1 As Double
        Dim y1 As Double


        '■  床面積計算値線データ作成  ■

        '  座標を格納する配列 
        pntA = New Point(-3000, -3000)
        pntB = New Point(-1000, -3000)
        pntC = New Point(-2500, -500)
        myPoints = New System.Drawing.Point() {pntA, pntB, pntC}
        myPen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        ' Corner 0 is repeated at index 4, but only indices 0 to 3 become polygon points.
        aaaX(0) = Val(YukaZahyo(0, 0))
        aaaY(0) = Val(YukaZahyo(0, 1))
        aaaX(1) = Val(YukaZahyo(1, 0))
        aaaY(1) = Val(YukaZahyo(1, 1))
        aaaX(2) = Val(YukaZahyo(2, 0))
        aaaY(2) = Val(YukaZahyo(2, 1))
        aaaX(3) = Val(YukaZahyo(3, 0))
        aaaY(3) = Val(YukaZahyo(3, 1))
        aaaX(4) = Val(YukaZahyo(0, 0))
        aaaY(4) = Val(YukaZahyo(0, 1))

        For shori = 0 To 4
            KTen(shori) = Int(Val(aaaX(shori))) 'x座標格納
            KTen2(shori) = Int(Val(aaaY(shori))) 'y座標格納
        Next shori


        '指定した座標を結ぶ多角形を作成
        ReDim myPoints(3)
        myPoints(0) = New Point(KTen(0), KTen2(0))
        myPoints(1) = New Point(KTen(1), KTen2(1))
        myPoints(2) = New Point(KTen(2), KTen2(2))
        myPoints(3) = New Point(KTen(3), KTen2(3))

        '   項目ﾁｪｯｸ
        '上記の場合の塗りつぶし、仕上げのブラシを作 

        '指定した座標を結ぶ多角形を作成

        If WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Then
            myPen.Dispose()
            Brush.Dispose()
            myPen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
            Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
            g.FillPolygon(Brush, myPoints, Drawing2D.FillMode.Winding)
            g.DrawPolygon(myPen, myPoints)
        Else
            If 床入力時塗床表示ToolStripMenuItem.Checked = False Then

            Else

                ' With finish choice 0 the fill comes from YukaZokuSei, using the same codes as
                ' column 15 elsewhere. With any other choice, the default pale-cyan brush created
                ' above is used.
                If WorkSentakuSyile = 0 Then '床仕上げ選択　0:塗床　1:パノ　2:タイル
                    Brush.Dispose()
                    If YukaZokuSei = 1 Then
                        Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(215, 215, 255)))
                    ElseIf YukaZokuSei = 2 Then
                        Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(235, 235, 235)))
                    Else
                        Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                    End If
                End If

                g.FillPolygon(Brush, myPoints, Drawing2D.FillMode.Winding)
            End If
            ' The pen is recreated in the standard outline colour before outlining.
            myPen.Dispose()
            myPen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
            g.DrawPolygon(myPen, myPoints)
        End If


        ' Flips the axis for the text and is matched by the flip before disposal. Unlike the
        ' polygon routines, the label is always drawn here, with no menu or name check.
        g.ScaleTransform(1.0F, -1.0F)
        'Y座標反転は終了
        Brush.Dispose()

        '  座標を指定した文字を表示 
        Brush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))

        ' Diagonal midpoint again: corners (100,100) and (500,300) give (300,200).
        x1 = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2)
        y1 = Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2)
        KTen(0) = x1
        KTen2(0) = y1
        ' The prefix is written back into the shared Situmei field, so each call adds another "h="
        ' to the stored value.
        Situmei = "h=" & Situmei

        layout = g.MeasureString(Situmei, stFontFamily, 3000, sf)
        x = x1 - Math.Round(layout.Width / 2, 0)
        y = -y1 - Math.Round(layout.Height / 2, 0)
        g.DrawString(Situmei, stFontFamily, Brush, New RectangleF(x, y, 3000, layout.Height), sf)
        g.ScaleTransform(1.0F, -1.0F)
        Brush.Dispose()
        myPen.Dispose()
        sf.Dispose()
        stFontFamily.Dispose()


    End Sub


End Class
