' Draws the walls, and optionally the markers, of the floor whose number is in Kaisu onto the
' shared Graphics g, using rows 1 to LineCount of CadData. In each row, column 0 holds a type
' code, columns 1 to 4 hold x1, y1, x2 and y2, and column 8 holds the floor. The drawing runs in
' passes: white wide strokes first, then coloured lines or outlines on top, then markers. Before
' each call to HariSiyoHyoji, KabeBairituHyoji2 or TansenSentakuHyoji, the routine sets KabeNumber
' to the current row, so those helpers read that row's index from shared state. TaiShindanKOHO
' chooses whether the type 74/75 pass runs and how type 6 rows are marked.
Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    'KABEの表示
    Private Sub KabeHyoji()

        ' The initial pen and brush colours are mostly replaced before use, because every branch
        ' assigns a new Pen or SolidBrush with its own colour and width.
        Dim KabePen As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim kabemoji_brush As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        ' Indexes 1 to 4 hold the integer endpoints of a segment, and 5 and 6 hold its
        ' perpendicular offset, so index 0 is never used.
        Dim kabeR(6) As Integer
        Dim kabetext_size As Integer = 220
        Dim kabe_left As Single
        Dim kabe_up As Single
        ' The label size is inverse to scaleFactor, which keeps text at a similar on-screen size.
        ' At 0.08 the size is Fix(110) = 110. At 0.04 or below it stays at 220, which equals 8.8 /
        ' 0.04, so the size has no jump at the threshold.
        If scaleFactor > 0.04 Then
            kabetext_size = Fix(8.8 / scaleFactor)
        End If
        Dim moji_font As New Font("ＭＳ Ｐゴシック", kabetext_size, FontStyle.Regular)
        Dim kabe_Format As New StringFormat
        Dim kabe_Moji As String

        Dim jk As Object
        Dim jj As Object
        Dim kh As Object
        Dim k1 As Integer
        Dim k As Integer

        Dim kabeACenter As Rectangle

        If LineCount = 0 Then Exit Sub


        ' In this mode the type 74/75 rows are first painted with 160-wide white strokes, so the
        ' outlines drawn in the next loop sit on a cleared band. Swapping the two loops would let
        ' the white strokes cover the outlines.
        If TaiShindanKOHO = 2 Then
            For k1 = 1 To LineCount
                If Val(CadData(k1, 8)) = Kaisu And (Val(CadData(k1, 0)) = 74 Or Val(CadData(k1, 0)) = 75) Then
                    KabePen = New System.Drawing.Pen(Brushes.White)
                    KabePen.Width = 160
                    ' A segment with x1 = x2 is drawn as vertical even when its length is zero.
                    ' Because equal coordinates are caught by the first two branches, the diagonal
                    ' branch never receives a zero-length segment.
                    If Val(CadData(k1, 1)) = Val(CadData(k1, 3)) Then
                        For k = 1 To 4
                            kabeR(k) = Int(Val(CadData(k1, k)))
                        Next k
                        g.DrawLine(KabePen, kabeR(1), kabeR(2), kabeR(1), kabeR(4))
                    ElseIf Val(CadData(k1, 2)) = Val(CadData(k1, 4)) Then
                        For k = 1 To 4
                            kabeR(k) = Int(Val(CadData(k1, k)))
                        Next k
                        g.DrawLine(KabePen, kabeR(1), kabeR(2), kabeR(3), kabeR(2))
                    Else
                        For k = 1 To 4
                            kabeR(k) = Int(Val(CadData(k1, k)))
                        Next k
                        g.DrawLine(KabePen, kabeR(1), kabeR(2), kabeR(3), kabeR(4))
                    End If
                End If
            Next k1

            '------線---------最大値の色変え
            For k1 = 1 To LineCount
                If Val(CadData(k1, 8)) = Kaisu And (Val(CadData(k1, 0)) = 74 Or Val(CadData(k1, 0)) = 75) Then
                    ' When column 27 equals 100 the outline is red, otherwise it is brown. Each
                    ' outline is a 20-wide pen tracing a band 150 units across, centred on the
                    ' segment.
                    If Val(CadData(k1, 27)) = 100 Then
                        KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        KabePen.Width = 20
                    Else
                        KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(185, 61, 0)))
                        KabePen.Width = 20
                    End If
                    If Val(CadData(k1, 1)) = Val(CadData(k1, 3)) Then
                        ' For a vertical segment the rectangle starts 75 left of the line at the
                        ' smaller y, so segment (1000,200)-(1000,800) gives the rectangle X=925,
                        ' Y=200, W=150, H=600.
                        kabeACenter.X = Int(Val(CadData(k1, 1))) - 75
                        kabeACenter.Y = Int(Math.Min(Val(CadData(k1, 2)), Val(CadData(k1, 4))))
                        kabeACenter.Width = 150
                        kabeACenter.Height = Int(Math.Abs(Val(CadData(k1, 2)) - Val(CadData(k1, 4))))

                        g.DrawRectangle(KabePen, kabeACenter)

                    ElseIf Val(CadData(k1, 2)) = Val(CadData(k1, 4)) Then
                        kabeACenter.X = Int(Math.Min(Val(CadData(k1, 1)), Val(CadData(k1, 3))))
                        kabeACenter.Y = Int(Val(CadData(k1, 2))) - 75
                        kabeACenter.Width = Int(Math.Abs(Val(CadData(k1, 1)) - Val(CadData(k1, 3))))
                        kabeACenter.Height = 150
                        g.DrawRectangle(KabePen, kabeACenter)
                    Else
                        jk = Val(CadData(k1, 1)) - Val(CadData(k1, 3))
                        jj = Val(CadData(k1, 2)) - Val(CadData(k1, 4))
                        ' kh scales the direction vector to length 75. Using (jj, -jk) times kh
                        ' gives a perpendicular offset. For (0,0)-(300,400): jk=-300, jj=-400,
                        ' kh=0.15, kabeR(5)=-45, kabeR(6)=-60, so the sides are shifted by
                        ' (-60,45) and (60,-45), each 75 long.
                        kh = 75 / Math.Sqrt(jk ^ 2 + jj ^ 2)
                        For k = 1 To 4
                            kabeR(k) = Int(Val(CadData(k1, k)))
                        Next k
                        kabeR(5) = Int(jk * kh)
                        kabeR(6) = Int(jj * kh)

                        g.DrawLine(KabePen, kabeR(1) + kabeR(6), kabeR(2) - kabeR(5), kabeR(3) + kabeR(6), kabeR(4) - kabeR(5))
                        g.DrawLine(KabePen, kabeR(1) - kabeR(6), kabeR(2) + kabeR(5), kabeR(3) - kabeR(6), kabeR(4) + kabeR(5))
                        ' Unlike the type 4 outline further down, this branch also joins the two
                        ' sides at both ends, which closes the band.
                        g.DrawLine(KabePen, kabeR(1) + kabeR(6), kabeR(2) - kabeR(5), kabeR(1) - kabeR(6), kabeR(2) + kabeR(5))
                        g.DrawLine(KabePen, kabeR(3) + kabeR(6), kabeR(4) - kabeR(5), kabeR(3) - kabeR(6), kabeR(4) + kabeR(5))
                    End If
                    KabeNumber = k1
                    HariSiyoHyoji()
                End If
            Next k1
        End If

        For k1 = 1 To LineCount
            ' Rows of type 4 whose column 27 is 58 or 59 get a 160-wide white stroke under their
            ' outlines. This pass runs whatever the value of TaiShindanKOHO.
            If (Val(CadData(k1, 8)) = Kaisu And Val(CadData(k1, 0)) = 4) And (CadData(k1, 27) = 58 Or CadData(k1, 27) = 59) Then
                KabePen = New System.Drawing.Pen(Brushes.White)
                KabePen.Width = 160
                For k = 1 To 4
                    kabeR(k) = Int(Val(CadData(k1, k)))
                Next k
                g.DrawLine(KabePen, kabeR(1), kabeR(2), kabeR(3), kabeR(4))
            End If
        Next k1

        '------線---------
        For k1 = 1 To LineCount
            If Val(CadData(k1, 8)) = Kaisu And Val(CadData(k1, 0)) = 4 Then
                ' Other type 4 rows are drawn as solid 100-wide lines only while KabeSiyoHyoji is
                ' 0. KabeBairituHyoji2 below is still called for them when lines are suppressed.
                If CadData(k1, 27) <> 58 And CadData(k1, 27) <> 59 Then
                    If KabeSiyoHyoji = 0 Then
                        ' Red for column 26 equal to 100 takes priority. Otherwise the value of
                        ' column 9, from 11 to 19, picks a colour, and any other value gives
                        ' green.
                        If CadData(k1, 26) = 100 Then
                            KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        ElseIf Val(CadData(k1, 9)) = 11 Then
                            KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 255, 255)))
                        ElseIf Val(CadData(k1, 9)) = 12 Then
                            KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 153, 204)))
                        ElseIf Val(CadData(k1, 9)) = 13 Then
                            KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(153, 102, 50)))
                        ElseIf Val(CadData(k1, 9)) = 14 Then
                            KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 255, 51)))
                        ElseIf Val(CadData(k1, 9)) = 15 Then
                            KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(153, 0, 204)))
                        ElseIf Val(CadData(k1, 9)) = 16 Then
                            KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 204)))
                        ElseIf Val(CadData(k1, 9)) = 17 Then
                            KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 0, 0)))
                        ElseIf Val(CadData(k1, 9)) = 18 Then
                            KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(153, 153, 0)))
                        ElseIf Val(CadData(k1, 9)) = 19 Then
                            KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(77, 77, 77)))
                        Else
                            KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 153, 51)))

                        End If
                        KabePen.Width = 100
                        For k = 1 To 4
                            kabeR(k) = Int(Val(CadData(k1, k)))
                        Next k
                        g.DrawLine(KabePen, kabeR(1), kabeR(2), kabeR(3), kabeR(4))

                    End If
                Else
                    ' If column 26 is not 100 and column 27 is 58 or 59, the colour comes from
                    ' column 27. The Else branch above only runs for those two values, so the pen
                    ' is always reassigned.
                    If CadData(k1, 26) = 100 Then
                        KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    ElseIf CadData(k1, 27) = 58 Then
                        KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 153, 204)))
                    ElseIf CadData(k1, 27) = 59 Then
                        KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(204, 153, 255)))
                    End If
                    KabePen.Width = 20


                    ' These outlines use a half-width of 65, giving a 130-wide band, inside the
                    ' 160-wide white stroke drawn earlier.
                    If Val(CadData(k1, 1)) = Val(CadData(k1, 3)) Then
                        kabeACenter.X = Int(Val(CadData(k1, 1))) - 65
                        kabeACenter.Y = Int(Math.Min(Val(CadData(k1, 2)), Val(CadData(k1, 4))))
                        kabeACenter.Width = 130
                        kabeACenter.Height = Int(Math.Abs(Val(CadData(k1, 2)) - Val(CadData(k1, 4))))

                        g.DrawRectangle(KabePen, kabeACenter)

                    ElseIf Val(CadData(k1, 2)) = Val(CadData(k1, 4)) Then
                        kabeACenter.X = Int(Math.Min(Val(CadData(k1, 1)), Val(CadData(k1, 3))))
                        kabeACenter.Y = Int(Val(CadData(k1, 2))) - 65
                        kabeACenter.Width = Int(Math.Abs(Val(CadData(k1, 1)) - Val(CadData(k1, 3))))
                        kabeACenter.Height = 130
                        g.DrawRectangle(KabePen, kabeACenter)
                    Else
                        jk = Val(CadData(k1, 1)) - Val(CadData(k1, 3))
                        jj = Val(CadData(k1, 2)) - Val(CadData(k1, 4))
                        kh = 65 / Math.Sqrt(jk ^ 2 + jj ^ 2)
                        For k = 1 To 4
                            kabeR(k) = Int(Val(CadData(k1, k)))
                        Next k
                        kabeR(5) = Int(jk * kh)
                        kabeR(6) = Int(jj * kh)

                        ' Only the two long sides are drawn for a diagonal segment. The ends of
                        ' the band are left open.
                        g.DrawLine(KabePen, kabeR(1) + kabeR(6), kabeR(2) - kabeR(5), kabeR(3) + kabeR(6), kabeR(4) - kabeR(5))
                        g.DrawLine(KabePen, kabeR(1) - kabeR(6), kabeR(2) + kabeR(5), kabeR(3) - kabeR(6), kabeR(4) + kabeR(5))


                    End If
                End If
                ' KabeBairituHyoji2 runs once for every type 4 row on the floor, whichever drawing
                ' branch was taken above.
                KabeNumber = k1
                KabeBairituHyoji2()

            End If
        Next k1

        For k1 = 1 To LineCount
            If Val(CadData(k1, 8)) = Kaisu And Val(CadData(k1, 0)) = 4 Then
                ' Rows whose column 7 equals 5 are passed to TansenSentakuHyoji after all the
                ' walls are drawn, so what it draws lies on top of them.
                If Val(CadData(k1, 7)) = 5 Then
                    KabeNumber = k1
                    TansenSentakuHyoji()
                End If
            End If
        Next k1

        If Check非木造割増.Checked And Kaisu = 1 Then
        Else
        End If


        If TaiShindanKOHO = 2 Then

            For k1 = 1 To LineCount
                ' Each type 6 row becomes a 200 by 200 square centred on (x1, y1) with a 60-wide
                ' border. Column 7 equal to 5 gives magenta fill and border. Otherwise the fill is
                ' red when column 28 equals 100, else yellow, and the border is black.
                If Val(CadData(k1, 8)) = Kaisu And Val(CadData(k1, 0)) = 6 Then
                    If Val(CadData(k1, 7)) = 5 Then
                        kabemoji_brush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        For k = 1 To 2
                            kabeR(k) = Int(Val(CadData(k1, k)))
                        Next k
                        g.FillRectangle(kabemoji_brush, kabeR(1) - 100, kabeR(2) - 100, 200, 200)
                        KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        KabePen.Width = 60
                        g.DrawRectangle(KabePen, kabeR(1) - 100, kabeR(2) - 100, 200, 200)
                        ' Text is drawn with the y axis negated, so y is passed as -kabeR(2) + 100
                        ' and the second ScaleTransform undoes the flip. A centre of (1000,500)
                        ' places the label at (1100,-400) in the flipped space, which is y = 400
                        ' before the flip, at a corner of the square.
                        g.ScaleTransform(1, -1)
                        ' The label shows the value of column 29 plus one. With Option Strict Off
                        ' the sum is converted to text automatically.
                        kabe_Moji = Val(CadData(k1, 29)) + 1
                        kabe_left = kabeR(1) + 100
                        kabe_up = -kabeR(2) + 100
                        g.DrawString(kabe_Moji, moji_font, kabemoji_brush, kabe_left, kabe_up)
                        g.ScaleTransform(1, -1)
                    Else
                        If CadData(k1, 28) = 100 Then
                            kabemoji_brush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        Else
                            kabemoji_brush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 0)))
                        End If
                        For k = 1 To 2
                            kabeR(k) = Int(Val(CadData(k1, k)))
                        Next k
                        g.FillRectangle(kabemoji_brush, kabeR(1) - 100, kabeR(2) - 100, 200, 200)
                        KabePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
                        KabePen.Width = 60
                        g.DrawRectangle(KabePen, kabeR(1) - 100, kabeR(2) - 100, 200, 200)
                        g.ScaleTransform(1, -1)
                        ' The label brush is switched to red only after the square is filled, so
                        ' the fill keeps its own colour and the text is red on yellow or red.
                        kabemoji_brush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        kabe_Moji = Val(CadData(k1, 29)) + 1
                        kabe_left = kabeR(1) + 100
                        kabe_up = -kabeR(2) + 100
                        g.DrawString(kabe_Moji, moji_font, kabemoji_brush, kabe_left, kabe_up)
                        g.ScaleTransform(1, -1)

                    End If
                End If
            Next k1

            Return

        ElseIf TaiShindanKOHO = 1 Then
            ' In this mode type 6 rows become plain 160 by 160 squares with no border or label,
            ' magenta when column 7 is 5 and teal otherwise. For other values of TaiShindanKOHO no
            ' markers are drawn.
            For k1 = 1 To LineCount
                If Val(CadData(k1, 8)) = Kaisu And Val(CadData(k1, 0)) = 6 Then
                    If Val(CadData(k1, 7)) = 5 Then
                        kabemoji_brush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    Else
                        kabemoji_brush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 153, 153)))
                    End If
                    For k = 1 To 2
                        kabeR(k) = Int(Val(CadData(k1, k)))
                    Next k
                    g.FillRectangle(kabemoji_brush, kabeR(1) - 80, kabeR(2) - 80, 160, 160)

                End If
            Next k1
            Return
        End If

    End Sub

End Class
