' Draws wall-multiplier labels for the wall at index KabeNumber: it marks the wall's two end
' points with squares and writes a label summed from the codes of three sides. KabeBairituHyoji2
' reads CadData and draws on g, while KabeBairituSentaku reads ItijiData and draws in magenta on
' gM. Each side is resolved through the shared fields: KabeKyodo1 is set, KabeTuyosaSantei is
' called, and KabeKyodo2 is read afterwards. The text routines flip the Y axis with
' ScaleTransform(1, -1) before drawing and flip it again afterwards, so each flip must stay
' paired. PointStyleSelect dispatches to a point routine chosen by PointStyle.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub JikuGamenHyoji()

    End Sub

    Private Sub PointStyleSelect()
        ' Values 1 to 6 each call one routine; any other PointStyle value does nothing.
        Select Case PointStyle
            Case 1
                TanTen()
            Case 2
                KohTen()
            Case 3
                'グリッド点
                GridTen()
            Case 4
                '中点
                TyuTen()
            Case 5
                SenjoTen()
            Case 6
                SuityokuTen()
        End Select

    End Sub

    Private Sub KabeBairituHyoji2()
        Dim X(4) As Integer, KabeKaku As Double

        Dim fontTyusin As Font
        Dim i As Integer
        ' Font size is 8.8 / scaleFactor truncated, for example 88 at a scaleFactor of 0.1; at
        ' 0.04 or below it stays at 220, which is the same value the formula gives at 0.04.
        Dim fontSuti As Integer = 220
        If scaleFactor > 0.04 Then
            fontSuti = Fix(8.8 / scaleFactor)
        End If
        fontTyusin = New Font("ＭＳ Ｐゴシック", fontSuti, FontStyle.Regular)
        Dim mojiFormat As New StringFormat
        Dim hanniBrush As SolidBrush
        Dim ichiX As Single, ichiY As Single
        Dim moji As String
        ' Light cyan is only the fallback: WorkSentakuSyile values 0, 1, 3 and 4 replace it below,
        ' and other values keep it.
        hanniBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim MS As Drawing.SizeF
        moji = ""

        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Then
            hanniBrush.Dispose()
            hanniBrush = New SolidBrush(Color.Black)
        ElseIf WorkSentakuSyile = 0 Then
            hanniBrush.Dispose()
            hanniBrush = New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))
        End If

        ' Columns 1 to 4 hold the two end points as (x1, y1, x2, y2), so each 160 by 160 square is
        ' centred on one end.
        If TaiShindanKOHO < 3 Then
            For i = 1 To 4
                X(i) = Int(Val(CadData(KabeNumber, i)))
            Next
            g.FillRectangle(hanniBrush, X(1) - 80, X(2) - 80, 160, 160)
            g.FillRectangle(hanniBrush, X(3) - 80, X(4) - 80, 160, 160)
        End If

        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Then

            ' With Y flipped, every y below is negated so text lands at the wall's position but is
            ' not mirrored; the matching flip at the end restores the transform because the scale
            ' is its own inverse.
            g.ScaleTransform(1, -1)


            ' The brush from the block above is released before the text colour replaces it.
            hanniBrush.Dispose()
            ' Text is grey when side 1 is coded 58 or 59 or KabeSiyoHyoji is nonzero. Red appears
            ' only when the Kaidate/Kaisu test passes and column 23 is nonzero and differs from
            ' KisoBunRui. Every other case is black.
            If CadData(KabeNumber, 27) <> 58 And CadData(KabeNumber, 27) <> 59 Then

                If KabeSiyoHyoji = 0 Then
                    If (Kaidate = 0 Or (Kaidate = 1 And Kaisu = 1) Or (Kaidate = 2 And Kaisu <= 2)) Then

                        If KabeSiyoHyoji = 0 Or KabeSiyoHyoji = 3 Then
                            If Val(Val(CadData(KabeNumber, 23))) = 0 Or Val(CadData(KabeNumber, 23)) = KisoBunRui Then
                                hanniBrush = New SolidBrush(Color.Black)
                            Else
                                hanniBrush = New SolidBrush(Color.Red)
                            End If
                        Else
                            hanniBrush = New SolidBrush(Color.Black)
                        End If
                    Else
                        hanniBrush = New SolidBrush(Color.Black)
                    End If
                Else
                    hanniBrush = New SolidBrush(ColorTranslator.FromOle(RGB(128, 128, 128)))
                End If
            Else
                hanniBrush = New SolidBrush(ColorTranslator.FromOle(RGB(128, 128, 128)))
            End If

            moji = ""

            '辺に窓、掃き出しがある場合

            ' 1辺
            If Val(CadData(KabeNumber, 27)) = 60 Then           '辺が窓
                KabeKyodo2 = CadData(KabeNumber, 13)
            ElseIf Val(CadData(KabeNumber, 27)) = -1 Then   '辺が登録無し
                KabeKyodo2 = "0"
            Else
                KabeKyodo1 = CadData(KabeNumber, 27)
                KabeTuyosaSantei()
            End If

            ' The first side seeds the label, and the next two are added through Val. For example,
            ' 1.5, 2 and 0 give "1.5", then "3.5", then "3.5".
            moji = KabeKyodo2

            '2辺
            If Val(CadData(KabeNumber, 28)) = 60 Then
                KabeKyodo2 = CadData(KabeNumber, 14)
            ElseIf Val(CadData(KabeNumber, 28)) = -1 Then
                KabeKyodo2 = "0"
            Else
                KabeKyodo1 = CadData(KabeNumber, 28)
                KabeTuyosaSantei()
            End If

            moji = CStr(Val(moji) + Val(KabeKyodo2))

            '3辺
            If Val(CadData(KabeNumber, 29)) = 60 Then
                KabeKyodo2 = CadData(KabeNumber, 15)
            ElseIf Val(CadData(KabeNumber, 29)) = -1 Then
                KabeKyodo2 = "0"
            Else
                KabeKyodo1 = CadData(KabeNumber, 29)
                KabeTuyosaSantei()
            End If

            moji = CStr(Val(moji) + Val(KabeKyodo2))

            ' Sums shorter than four characters get one decimal, so 3 becomes "3.0". A longer
            ' string such as "1.25" is kept as it is, and any sum over 10 is capped at "10.0".
            If Len(moji) < 4 Then moji = Format(Val(moji), "0.0")
            If Val(moji) > 10 Then
                moji = "10.0"
            End If

            ' すべて、戸の場合
            If CadData(KabeNumber, 27) = 1 And CadData(KabeNumber, 28) = 1 And CadData(KabeNumber, 29) = 1 Then
                moji = "2.0"
            End If


            ' 全てが窓の場合
            If CadData(KabeNumber, 27) = 58 Then
                moji = "窓"
            ElseIf CadData(KabeNumber, 27) = 59 Then
                moji = "掃出"
            End If

            ' The measured size is used to centre or offset the text. The 3000 width limit keeps
            ' the label on one line for measuring.
            MS = g.MeasureString(moji, fontTyusin, 3000, mojiFormat)
            ' Column 12 chooses the placement. With 1, the label is centred above the second end
            ' point. With 2, it is vertical or placed to the left. Otherwise, if
            ' NanameMojiHyojiChk is set, the label is rotated, and this branch comes before codes
            ' 3 and 4, so it takes them over too. Codes 3 and 4 give fixed offsets.
            If Val(CadData(KabeNumber, 12)) = 1 Then

                ichiX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - MS.Width / 2
                ichiY = (-Val(CadData(KabeNumber, 4))) - 50 - MS.Height
                g.DrawString(moji, fontTyusin, hanniBrush, ichiX, ichiY)
            ElseIf Val(CadData(KabeNumber, 12)) = 2 Then
                If YkabeMojiHyojiChk Then
                    ichiX = Val(CadData(KabeNumber, 3))
                    ichiY = (-(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2)
                    ' The translate and rotate are undone in reverse order after drawing, which
                    ' leaves g's transform as it was for the rest of the routine.
                    g.TranslateTransform(ichiX, ichiY)
                    g.RotateTransform(-90)
                    g.DrawString(moji, fontTyusin, hanniBrush, -MS.Width / 2, -MS.Height - 50)
                    g.RotateTransform(90)
                    g.TranslateTransform(-ichiX, -ichiY)
                Else
                    MS = g.MeasureString(moji, fontTyusin, 3000, mojiFormat)
                    ichiX = Int(Val(CadData(KabeNumber, 3)) - 50) - Math.Round(MS.Width, 0)
                    ichiY = -Int((Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2) - 30 - Math.Round(MS.Height / 2, 0)
                    g.DrawString(moji, fontTyusin, hanniBrush, ichiX, ichiY)
                End If

            ElseIf NanameMojiHyojiChk Then
                ' The slope gives the angle in tenths of a degree, truncated. For example, (0,0)
                ' to (100,100) has slope 1, atan gives 0.7854, 0.7854 * 1800 / pi is about 450,
                ' and 450 / 10 is 45 degrees.
                KabeKaku = (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) / (Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1)))
                KabeKaku = Math.Atan(KabeKaku)
                KabeKaku = Fix((KabeKaku * 1800) / 3.141592653589793) / 10 ' Pi
                ' Angles between -45 and -90 are turned by 180 (-60 becomes 120), which changes
                ' which side of the wall the offset text falls on.
                If KabeKaku < -45 And KabeKaku > -90 Then
                    KabeKaku = 180 + KabeKaku
                End If


                ichiX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                ichiY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2
                g.TranslateTransform(ichiX, ichiY)
                g.RotateTransform(-KabeKaku)
                g.DrawString(moji, fontTyusin, hanniBrush, -MS.Width / 2, -MS.Height - 50)
                g.RotateTransform(KabeKaku)
                g.TranslateTransform(-ichiX, -ichiY)
            ElseIf CadData(KabeNumber, 12) = 3 Then
                ' For code 3, the label ends at the midpoint when the first y is smaller and
                ' starts there otherwise.
                If CadData(KabeNumber, 2) < CadData(KabeNumber, 4) Then

                    ichiX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - MS.Width
                    ichiY = (-(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2) - 30 - MS.Height
                    g.DrawString(moji, fontTyusin, hanniBrush, ichiX, ichiY)
                Else
                    ichiX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                    ichiY = (-(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2) - 30 - MS.Height
                    g.DrawString(moji, fontTyusin, hanniBrush, ichiX, ichiY)

                End If

            ElseIf CadData(KabeNumber, 12) = 4 Then
                ichiX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - 50 - MS.Width
                ichiY = (-(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2) - 30 - MS.Height / 2
                g.DrawString(moji, fontTyusin, hanniBrush, ichiX, ichiY)
            End If

            g.ScaleTransform(1, -1)

        End If
        ' One final Dispose covers both paths, including the one where the brush was never
        ' replaced at the Y flip.
        hanniBrush.Dispose()
        fontTyusin.Dispose()
    End Sub


    ''' <summary>
    ''' Each field is replaced by the UTF-8 text of its own base64 decoding. A second call would
    ''' decode the already decoded text again, and FromBase64String throws if that text is not valid
    ''' base64.
    ''' </summary>
    Private Sub MojiA()
        Dim utf8str As String
        utf8str = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(abcTvPw))
        abcTvPw = utf8str

        utf8str = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(RG1REED))
        RG1REED = utf8str

    End Sub


    ''' <summary>
    ''' Draws only the two black end-point squares, using ItijiData rather than CadData, with no
    ''' label.
    ''' </summary>
    Private Sub KabeBairituHyoji3()
        Dim X(4) As Integer
        Dim i As Integer
        Dim hanniBrush As SolidBrush
        hanniBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        If TaiShindanKOHO < 3 Then
            For i = 1 To 4
                X(i) = Int(Val(ItijiData(KabeNumber, i)))
            Next
            hanniBrush.Dispose()
            hanniBrush = New SolidBrush(Color.Black)
            g.FillRectangle(hanniBrush, X(1) - 80, X(2) - 80, 160, 160)
            g.FillRectangle(hanniBrush, X(3) - 80, X(4) - 80, 160, 160)
        End If
        hanniBrush.Dispose()

    End Sub


    ''' <summary>
    ''' Draws the same end squares and label as KabeBairituHyoji2, but from ItijiData on gM and
    ''' always in magenta.
    ''' </summary>
    Private Sub KabeBairituSentaku()
        Dim KabeKaku As Double
        Dim X(4) As Integer
        Dim fontTyusin As Font
        Dim i As Integer
        Dim fontSuti As Integer = 220
        If scaleFactor > 0.04 Then
            fontSuti = Fix(8.8 / scaleFactor)
        End If
        fontTyusin = New Font("ＭＳ Ｐゴシック", fontSuti, FontStyle.Regular)

        Dim mojiFormat As New StringFormat
        Dim hanniPen As New Pen(ColorTranslator.FromOle(RGB(255, 0, 255))), ichiX As Single, ichiY As Single
        Dim hanniBrush As New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
        Dim MS As Drawing.SizeF
        Dim moji As String
        moji = ""

        If TaiShindanKOHO < 3 Then
            For i = 1 To 4
                X(i) = Int(Val(ItijiData(KabeNumber, i)))
            Next
            gM.FillRectangle(hanniBrush, X(1) - 80, X(2) - 80, 160, 160)
            gM.FillRectangle(hanniBrush, X(3) - 80, X(4) - 80, 160, 160)
        End If

        ' No label is drawn when column 14 is 0 or not numeric; only the squares remain.
        If Val(ItijiData(KabeNumber, 14)) = 0 Then
        Else
            gM.ScaleTransform(1, -1)

            ' The label is the sum over the three sides, worked out as in KabeBairituHyoji2.
            For i = 27 To 29
                If Val(ItijiData(KabeNumber, i)) = 60 Then
                    ' Column i - 14 maps side codes 27, 28 and 29 to their direct values in
                    ' columns 13, 14 and 15.
                    KabeKyodo2 = ItijiData(KabeNumber, i - 14)
                ElseIf Val(ItijiData(KabeNumber, i)) = -1 Then
                    KabeKyodo2 = "0"
                Else
                    KabeKyodo1 = ItijiData(KabeNumber, i)
                    KabeTuyosaSantei()
                End If
                moji = CStr(Val(moji) + Val(KabeKyodo2))
            Next
            If Len(moji) < 4 Then moji = Format(Val(moji), "0.0")
            If Val(moji) > 10 Then moji = "10.0"
            ' These overrides follow the same order as in KabeBairituHyoji2, so 58 or 59 on side 1
            ' takes precedence over the all-1 value of 2.0.
            If ItijiData(KabeNumber, 27) = 1 And ItijiData(KabeNumber, 28) = 1 And ItijiData(KabeNumber, 29) = 1 Then moji = "2.0"
            If ItijiData(KabeNumber, 27) = 58 Then
                moji = "窓"
            ElseIf ItijiData(KabeNumber, 27) = 59 Then
                moji = "掃出"
            End If

            MS = gM.MeasureString(moji, fontTyusin, 3000, mojiFormat)
            If ItijiData(KabeNumber, 12) = 1 Then

                ichiX = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2 - MS.Width / 2
                ichiY = (-Val(ItijiData(KabeNumber, 4))) - 50 - MS.Height
                gM.DrawString(moji, fontTyusin, hanniBrush, ichiX, ichiY)
            ElseIf ItijiData(KabeNumber, 12) = 2 Then
                If YkabeMojiHyojiChk Then
                    ichiX = Val(ItijiData(KabeNumber, 3))
                    ichiY = (-(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2)
                    gM.TranslateTransform(ichiX, ichiY)
                    gM.RotateTransform(-90)
                    gM.DrawString(moji, fontTyusin, hanniBrush, -MS.Width / 2, -MS.Height - 50)
                    gM.RotateTransform(90)
                    gM.TranslateTransform(-ichiX, -ichiY)
                Else

                    ichiX = Int(Val(ItijiData(KabeNumber, 3)) - 50) - Math.Round(MS.Width, 0)
                    ichiY = -Int((Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2) - 30 - Math.Round(MS.Height / 2, 0)
                    gM.DrawString(moji, fontTyusin, hanniBrush, ichiX, ichiY)
                End If

            ElseIf NanameMojiHyojiChk Then
                KabeKaku = (Val(ItijiData(KabeNumber, 4)) - Val(ItijiData(KabeNumber, 2))) / (Val(ItijiData(KabeNumber, 3)) - Val(ItijiData(KabeNumber, 1)))
                KabeKaku = Math.Atan(KabeKaku)
                KabeKaku = Fix((KabeKaku * 1800) / 3.141592653589793) / 10 ' Pi
                If KabeKaku < -45 And KabeKaku > -90 Then
                    KabeKaku = 180 + KabeKaku
                End If


                ichiX = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2
                ichiY = -(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2
                gM.TranslateTransform(ichiX, ichiY)
                gM.RotateTransform(-KabeKaku)
                gM.DrawString(moji, fontTyusin, hanniBrush, -MS.Width / 2, -MS.Height - 50)
                gM.RotateTransform(KabeKaku)
                gM.TranslateTransform(-ichiX, -ichiY)
            ElseIf ItijiData(KabeNumber, 12) = 3 Then
                If ItijiData(KabeNumber, 2) < ItijiData(KabeNumber, 4) Then

                    ichiX = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2 - MS.Width
                    ichiY = (-(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2) - 30 - MS.Height
                    gM.DrawString(moji, fontTyusin, hanniBrush, ichiX, ichiY)
                Else
                    ichiX = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2
                    ichiY = (-(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2) - 30 - MS.Height
                    gM.DrawString(moji, fontTyusin, hanniBrush, ichiX, ichiY)

                End If

            ElseIf ItijiData(KabeNumber, 12) = 4 Then
                ichiX = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2 - 50 - MS.Width
                ichiY = (-(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2) - 30 - MS.Height / 2
                gM.DrawString(moji, fontTyusin, hanniBrush, ichiX, ichiY)
            End If
            ' The second flip restores gM for later drawing, and it runs only when the first flip
            ' did.
            gM.ScaleTransform(1, -1)
        End If
        hanniBrush.Dispose()
        hanniPen.Dispose()
        fontTyusin.Dispose()

    End Sub


End Class
