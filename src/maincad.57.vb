' Draws quadrilateral floor areas read from the shared CadData table onto the form's Graphics g,
' and also holds a parallel-offset line calculation, an area-selection release handler and a
' Base64 decode of two string fields. The two scanning painters, KaitenKoyaPaint2 and
' KaitenBalPaint2, filter CadData rows by group, floor (Kaisu) and record type, and take the first
' four matching rows of each group as polygon corners. Both write those corners into the shared
' aaaX/aaaY and YukaZahyo arrays, and KaitenBalPaint1 later redraws a single area from YukaZahyo.
' Labels are drawn inside a temporary vertical flip of g that is undone right after, so the world
' transform is the same before and after each label.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Convert


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each group 1..Kaku4Count, finds the first four rows of type 10 on the current floor,
    ''' draws their quadrilateral with a red outline and an optional fill, and writes "h=" plus
    ''' column 5 of the fourth row at the area's centre. A group with fewer than four matching rows
    ''' draws nothing, but the corners it did find still overwrite aaaX/aaaY and YukaZahyo.
    ''' </summary>
    Private Sub KaitenKoyaPaint2()

        Dim Xarry(), Yarry(), i As Integer
        Dim fnt As Font
        Dim x1, x2, x3, y1, y2, y3, ii As Integer
        Dim h As Integer
        Dim NenSiz = 250

        ' Text size shrinks as the scale grows so labels keep a similar size on screen. The branch
        ' meets the default at the threshold: 10 / 0.04 = 250. At scaleFactor 0.1 the size is 100,
        ' and at 0.5 it is 20.
        If scaleFactor > 0.04 Then
            NenSiz = Fix(10 / scaleFactor)   'スケール大きいとき
        End If

        fnt = New Font("ＭＳ ゴシック", NenSiz, FontStyle.Regular)
        Dim sf As New StringFormat()
        Dim xw As Single
        Dim yw As Single
        Dim myPoint() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        Dim myPen1 As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim mysb As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        Dim pt1 As Point
        Dim pt2 As Point
        Dim pt3 As Point
        Dim pt4 As Point
        ReDim Xarry(4)
        ReDim Yarry(4)

        ' Both counts must be non-zero, otherwise nothing is drawn and only the resources are
        ' released.
        If LineCount <> 0 And Kaku4Count <> 0 Then
            For i2 = 1 To Kaku4Count

                h = 0

                For i1 = 1 To LineCount

                    ' Column 9 holds the group number, column 8 the floor, column 0 the record
                    ' type, and column 11 must be non-zero for the row to count.
                    If Val(CadData(i1, 9)) = i2 And Val(CadData(i1, 8)) = Kaisu And Val(CadData(i1, 0)) = 10 And Val(CadData(i1, 11)) <> 0 Then '１フロア用に変更
                        h = h + 1

                        ' h numbers the matching rows within the current group, and each of the
                        ' first three is stored as corner h-1. Corner 0 is also copied into slot 4
                        ' so the point list closes back on its start.
                        If h = 1 Then
                            aaaX(0) = Val(CadData(i1, 1))
                            aaaY(0) = Val(CadData(i1, 2))
                            aaaX(4) = Val(CadData(i1, 1))
                            aaaY(4) = Val(CadData(i1, 2))
                            YukaZahyo(0, 0) = Val(CadData(i1, 1))
                            YukaZahyo(0, 1) = Val(CadData(i1, 2))
                        ElseIf h = 2 Then
                            aaaX(1) = Val(CadData(i1, 1))
                            aaaY(1) = Val(CadData(i1, 2))
                            YukaZahyo(1, 0) = Val(CadData(i1, 1))
                            YukaZahyo(1, 1) = Val(CadData(i1, 2))
                        ElseIf h = 3 Then
                            aaaX(2) = Val(CadData(i1, 1))
                            aaaY(2) = Val(CadData(i1, 2))
                            YukaZahyo(2, 0) = Val(CadData(i1, 1))
                            YukaZahyo(2, 1) = Val(CadData(i1, 2))
                        Else
                            ' The Else branch is reached only on the fourth match, because the
                            ' Exit For below leaves the row loop as soon as the area is drawn.
                            If h = 4 Then
                                aaaX(3) = Val(CadData(i1, 1))
                                aaaY(3) = Val(CadData(i1, 2))
                                YukaZahyo(3, 0) = Val(CadData(i1, 1))
                                YukaZahyo(3, 1) = Val(CadData(i1, 2))
                                Situmei = Format(Val(CadData(i1, 5)), "0.000")
                            End If

                            ' Coordinates are cut to whole numbers for Point. The polygon below
                            ' uses slots 0..3 only, since DrawPolygon closes the shape itself.
                            For ii = 0 To 4
                                Xarry(ii) = Int(Val(aaaX(ii)))
                                Yarry(ii) = Int(Val(aaaY(ii)))
                            Next

                            Dim myPoint2() As Point = {New Point(Xarry(0), Yarry(0)), New Point(Xarry(1), Yarry(1)), New Point(Xarry(2), Yarry(2)), New Point(Xarry(3), Yarry(3))}

                            If 床入力時塗床表示ToolStripMenuItem.Checked = False Then
                            Else

                                ' Each pen or brush is disposed before its variable is reassigned,
                                ' so the GDI object it held is released and not left for the
                                ' finaliser.
                                mysb.Dispose()
                                mysb = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))   '塗問題
                                g.FillPolygon(mysb, myPoint2, Drawing2D.FillMode.Winding)

                            End If

                            myPen1.Dispose()
                            myPen1 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))   '問題
                            g.DrawPolygon(myPen1, myPoint2)

                            ' Under the flipped y axis, text drawn at -y lands at the original y
                            ' without appearing upside down. The matching ScaleTransform below
                            ' undoes the flip, because two flips cancel.
                            g.ScaleTransform(1, -1)    '変換イメージが逆のため
                            mysb.Dispose()
                            mysb = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            ' The midpoint of diagonal corners 0 and 2 is the centre of a
                            ' parallelogram; for example, corners (0,0) and (1000,600) give
                            ' (500,300).
                            Xarry(0) = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2)  '４点からの中心値
                            Yarry(0) = Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2)  '４点からの中心値

                            Situmei = "h=" & Situmei
                            Dim MojiSiz = g.MeasureString(Situmei, fnt, 3000, sf)
                            ' The text box is centred on the point. For a centre of (1000,2000)
                            ' and text measuring 300×100, xw = 850 and yw = -2050, where yw is
                            ' negative because of the flip.
                            xw = Xarry(0) - Math.Round(MojiSiz.Width / 2, 0)
                            yw = -Yarry(0) - Math.Round(MojiSiz.Height / 2, 0)
                            g.DrawString(Situmei, fnt, mysb, xw, yw)

                            g.ScaleTransform(1, -1)    '変換イメージが逆のため

                            ' Leaves only the row loop, so the next group begins with h reset to
                            ' 0.
                            Exit For
                        End If

                    End If

                Next

            Next
        End If

        fnt.Dispose()
        sf.Dispose()
        myPen1.Dispose()
        mysb.Dispose()

    End Sub

    ''' <summary>
    ''' Redraws one area from the four corners already held in YukaZahyo, which the scanning
    ''' painters fill. Its colours depend on WorkStyle and the fill menu, and it can add a "Bal"
    ''' label.
    ''' </summary>
    Private Sub KaitenBalPaint1()

        Dim Xarry(), Yarry(), i As Integer
        Dim fnt As Font
        Dim NenSiz = 250

        If scaleFactor > 0.04 Then
            NenSiz = Fix(10 / scaleFactor)   'スケール大きいとき
        End If

        fnt = New Font("ＭＳ ゴシック", NenSiz, FontStyle.Regular)
        Dim sf As New StringFormat()
        Dim xw As Single
        Dim yw As Single
        Dim myPoint() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        Dim myPen1 As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim mysb As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        Dim pt1 As Point
        Dim pt2 As Point
        Dim pt3 As Point
        Dim pt4 As Point
        ReDim Xarry(4)
        ReDim Yarry(4)


        ' Slot 4 repeats corner 0 in the same way as the scanning painters, which keeps aaaX/aaaY
        ' in the shape they use.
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

        For ii = 0 To 4
            Xarry(ii) = Int(Val(aaaX(ii)))
            Yarry(ii) = Int(Val(aaaY(ii)))
        Next

        Dim myPoint2() As Point = {New Point(Xarry(0), Yarry(0)), New Point(Xarry(1), Yarry(1)), New Point(Xarry(2), Yarry(2)), New Point(Xarry(3), Yarry(3))}

        ' WorkStyle 4, 5 or 6 always gives a magenta outline and a pink fill, whatever the fill
        ' menu is set to.
        If WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Then
            myPen1.Dispose()
            myPen1 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
            mysb.Dispose()
            mysb = New SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
            g.FillPolygon(mysb, myPoint2, Drawing2D.FillMode.Winding)
            g.DrawPolygon(myPen1, myPoint2)
        Else
            If 床入力時塗床表示ToolStripMenuItem.Checked = True Then


                ' The brush is chosen by YukaZokuSei only when WorkSentakuSyile is 0. For any
                ' other value the fill keeps the brush created at the top, RGB(245,255,255).
                If WorkSentakuSyile = 0 Then        '２０１７・１１・１５
                    mysb.Dispose()
                    If YukaZokuSei = 1 Then
                        mysb = New SolidBrush(ColorTranslator.FromOle(RGB(215, 215, 255)))  '軒・居室
                    ElseIf YukaZokuSei = 2 Then
                        mysb = New SolidBrush(ColorTranslator.FromOle(RGB(235, 235, 235)))  'その他
                    Else
                        mysb = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))   '塗バルコニー
                    End If
                End If

                g.FillPolygon(mysb, myPoint2, Drawing2D.FillMode.Winding)

            End If
            myPen1.Dispose()
            myPen1 = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
            g.DrawPolygon(myPen1, myPoint2)
        End If

        ' The label is drawn only when the room-name menu is checked, SitumeiHyoji is not 1 and
        ' Situmei reads as the number 1.
        If 部屋名表示ToolStripMenuItem.Checked = False Then

        ElseIf SitumeiHyoji = 1 Then

        Else

            If Val(Situmei) = 1 Then
                g.ScaleTransform(1, -1)    '変換イメージが逆のため
                mysb.Dispose()
                mysb = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                Xarry(0) = Int((Val(aaaX(0)) + Val(aaaX(2))) / 2)  '４点からの中心値
                Yarry(0) = Int((Val(aaaY(0)) + Val(aaaY(2))) / 2)  '４点からの中心値

                ' Situmei is shared with the other painters, and this line leaves it holding
                ' "Bal", which Val reads as 0 on any later check.
                Situmei = "Bal"
                Dim MojiSiz = g.MeasureString(Situmei, fnt, 3000, sf)
                xw = Xarry(0) - Math.Round(MojiSiz.Width / 2, 0)
                yw = -Yarry(0) - Math.Round(MojiSiz.Height / 2, 0)
                g.DrawString(Situmei, fnt, mysb, xw, yw)

                g.ScaleTransform(1, -1)    '変換イメージが逆のため

            End If
        End If

        fnt.Dispose()
        sf.Dispose()
        myPen1.Dispose()
        mysb.Dispose()

    End Sub

    ''' <summary>
    ''' Works like KaitenKoyaPaint2 but for type-21 rows. The fill colour and the "Bal" label depend
    ''' on column 5 of the fourth matching row, and the outline keeps the blue pen created at the
    ''' top.
    ''' </summary>
    Private Sub KaitenBalPaint2()

        Dim Xarry(), Yarry(), i As Integer
        Dim fnt As Font
        Dim x1, x2, x3, y1, y2, y3, ii As Integer
        Dim h As Integer
        Dim NenSiz = 250

        If scaleFactor > 0.04 Then
            NenSiz = Fix(10 / scaleFactor)   'スケール大きいとき
        End If

        fnt = New Font("ＭＳ ゴシック", NenSiz, FontStyle.Regular)
        Dim sf As New StringFormat()
        Dim xw As Single
        Dim yw As Single
        Dim myPoint() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        Dim myPen1 As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim mysb As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        Dim pt1 As Point
        Dim pt2 As Point
        Dim pt3 As Point
        Dim pt4 As Point
        ReDim Xarry(4)
        ReDim Yarry(4)

        If LineCount <> 0 And Kaku4Count <> 0 Then
            For i2 = 1 To Kaku4Count

                h = 0

                For i1 = 1 To LineCount

                    If Val(CadData(i1, 9)) = i2 And Val(CadData(i1, 8)) = Kaisu And Val(CadData(i1, 0)) = 21 And Val(CadData(i1, 11)) <> 0 Then '１フロア用に変更
                        h = h + 1

                        If h = 1 Then
                            aaaX(0) = Val(CadData(i1, 1))
                            aaaY(0) = Val(CadData(i1, 2))
                            aaaX(4) = Val(CadData(i1, 1))
                            aaaY(4) = Val(CadData(i1, 2))
                            YukaZahyo(0, 0) = Val(CadData(i1, 1))
                            YukaZahyo(0, 1) = Val(CadData(i1, 2))
                        ElseIf h = 2 Then
                            aaaX(1) = Val(CadData(i1, 1))
                            aaaY(1) = Val(CadData(i1, 2))
                            YukaZahyo(1, 0) = Val(CadData(i1, 1))
                            YukaZahyo(1, 1) = Val(CadData(i1, 2))
                        ElseIf h = 3 Then
                            aaaX(2) = Val(CadData(i1, 1))
                            aaaY(2) = Val(CadData(i1, 2))
                            YukaZahyo(2, 0) = Val(CadData(i1, 1))
                            YukaZahyo(2, 1) = Val(CadData(i1, 2))
                        Else
                            If h = 4 Then
                                aaaX(3) = Val(CadData(i1, 1))
                                aaaY(3) = Val(CadData(i1, 2))
                                YukaZahyo(3, 0) = Val(CadData(i1, 1))
                                YukaZahyo(3, 1) = Val(CadData(i1, 2))
                            End If

                            For ii = 0 To 4
                                Xarry(ii) = Int(Val(aaaX(ii)))
                                Yarry(ii) = Int(Val(aaaY(ii)))
                            Next

                            Dim myPoint2() As Point = {New Point(Xarry(0), Yarry(0)), New Point(Xarry(1), Yarry(1)), New Point(Xarry(2), Yarry(2)), New Point(Xarry(3), Yarry(3))}

                            If 床入力時塗床表示ToolStripMenuItem.Checked = False Then
                            Else
                                mysb.Dispose()
                                ' Column 5 equal to 1 selects a pale yellow fill; any other value
                                ' selects a pale green one.
                                If Val(CadData(i1, 5)) = 1 Then
                                    mysb = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 235)))  '塗問題
                                Else
                                    mysb = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 245)))  '塗問題
                                End If
                                g.FillPolygon(mysb, myPoint2, Drawing2D.FillMode.Winding)

                            End If

                            g.DrawPolygon(myPen1, myPoint2)


                            ' When column 5 is not 1 the area stays unlabelled, and the Exit For
                            ' moves on to the next group.
                            If Val(CadData(i1, 5)) <> 1 Then
                                Exit For
                            End If

                            g.ScaleTransform(1, -1)    '変換イメージが逆のため
                            mysb.Dispose()
                            mysb = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Xarry(0) = Int((Val(aaaX(0)) + Val(aaaX(2))) / 2)  '４点からの中心値
                            Yarry(0) = Int((Val(aaaY(0)) + Val(aaaY(2))) / 2)  '４点からの中心値

                            Situmei = "Bal"
                            Dim MojiSiz = g.MeasureString(Situmei, fnt, 3000, sf)
                            xw = Xarry(0) - Math.Round(MojiSiz.Width / 2, 0)
                            yw = -Yarry(0) - Math.Round(MojiSiz.Height / 2, 0)
                            g.DrawString(Situmei, fnt, mysb, xw, yw)

                            g.ScaleTransform(1, -1)    '変換イメージが逆のため

                            Exit For
                        End If

                    End If

                Next

            Next
        End If

        fnt.Dispose()
        sf.Dispose()
        myPen1.Dispose()
        mysb.Dispose()

    End Sub
    ''' <summary>
    ''' Computes a copy of line WorkLine moved sideways by Oset, toward the side of the line that
    ''' holds the current point (WX, WY), and stores its endpoints in wxx1, wyy1, wxx2 and wyy2.
    ''' </summary>
    Private Sub HeikoHukusya()

        Dim x, y, tox1, toy1, tox2, toy2, matox, matoy As Double
        Dim matox1 As Double = 0
        Dim matoy1 As Double = 0
        Dim matox2 As Double
        Dim matoy2 As Double
        Dim matox3 = 0
        Dim matoy3 = 0
        Const kai1 = 1
        Dim keika As Double
        Dim tox3 As Double
        Dim toy3 As Double
        Dim kyouyakusenb As Double
        Dim wtoc As Double
        Dim hosei As Double
        Dim bairitu As Double
        Dim kyouyaku As Double
        Dim tox4 As Double
        Dim toy4 As Double
        tox3 = 0
        toy3 = 0
        tox4 = 0
        toy4 = 0

        x = WX
        y = WY

        matox1 = CadData(WorkLine, 1)
        matoy1 = CadData(WorkLine, 2)
        matox2 = CadData(WorkLine, 3)
        matoy2 = CadData(WorkLine, 4)

        ' (matox, matoy) runs from the first endpoint to the second, and (-matoy, matox) is that
        ' direction turned 90° anticlockwise, with the same length.
        matox = matox2 - matox1
        matoy = matoy2 - matoy1
        tox2 = -matoy
        toy2 = matox
        tox1 = matox1 * matoy - matoy1 * matox
        ' toy1 is the 2D cross product of the line direction with the vector from its start to the
        ' point. A positive value means the point lies to the left of the direction.
        toy1 = matox * (y - matoy1) - matoy * (x - matox1)

        ' A point exactly on the line (toy1 = 0) is treated as lying on the right-hand side.
        If toy1 > 0 Then
            keika = 1
        Else
            keika = -1
        End If

        ' Moving both endpoints by the same perpendicular keeps the segment's length, so
        ' kyouyakusenb below equals the original line length.
        tox3 = matox1 - keika * matoy * kai1
        toy3 = matoy1 + keika * matox * kai1
        tox4 = matox2 - keika * matoy * kai1
        toy4 = matoy2 + keika * matox * kai1

        kyouyakusenb = Math.Sqrt((tox4 - tox3) ^ 2 + (toy4 - toy3) ^ 2)
        ' Dividing by the length turns the perpendicular into a unit vector scaled to Oset.
        ' Example: for line (0,0)-(1000,0), point (500,200) and Oset 50, keika is 1, wtoc is 0.05
        ' and the result is (0,50)-(1000,50). A zero-length line gives a zero divisor, and the
        ' Double result then becomes NaN rather than an error.
        wtoc = Oset / kyouyakusenb
        wxx1 = matox1 - keika * matoy * wtoc
        wyy1 = matoy1 + keika * matox * wtoc
        wxx2 = matox2 - keika * matoy * wtoc
        wyy2 = matoy2 + keika * matox * wtoc

    End Sub
    ''' <summary>
    ''' Ends an area drag: it clears the button-down flag, keeps the release point in PX3/PY3, and
    ''' then redraws the screen.
    ''' </summary>
    Private Sub EriaSakujo()

        bDown = False
        PX3 = WX
        PY3 = WY


        ' With drawFlag set the area search runs; otherwise the tool falls back to selection mode.
        If drawFlag Then

            EriaSerch()

        Else
            RadioButton選択.Checked = True
        End If

        GamenSaihyoji()

    End Sub


    ''' <summary>
    ''' Replaces abdTvPw and RG2REED, each Base64 text, with its UTF-8 decoded form. The fields are
    ''' overwritten in place, so a second call would try to decode text that is no longer Base64.
    ''' </summary>
    Private Sub MojiB()
        Dim base64 As String

        base64 = abdTvPw
        ' FromBase64String throws FormatException when the text is not valid Base64, and the field
        ' then keeps its value.
        Dim strB = System.Convert.FromBase64String(base64)
        abdTvPw = System.Text.Encoding.UTF8.GetString(strB)


        base64 = RG2REED
        strB = System.Convert.FromBase64String(base64)
        RG2REED = System.Text.Encoding.UTF8.GetString(strB)

    End Sub

End Class
