' Handles picking a single line in the drawing and highlighting it. TansenSentaku finds the line
' near the cursor through LineSarch or SakujoLineSarch. It then does one of two things: it appends
' a temporary ItijiData row to CadData (a shift-pick in mode 1 while WorkStyle is 6), or it marks
' the hit CadData row by setting column 7 to 5 and storing its index in KabeNumber.
' TansenSentakuHyoji draws the CadData row whose index is in KabeNumber in magenta on the shared
' Graphics g, and for type-4 rows it prints a value summed from three columns. Both methods use
' the form-wide CadData table, whose columns 1–4 hold the endpoints X1, Y1, X2, Y2.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    Private Sub TansenSentaku() '単線選択
        '------------------------------------------------------------
        '   選択点の反転    1999.1.26    変更履歴
        '   壁配置中の一時的な選択・選択解除  2002.9.13
        '------------------------------------------------------------

        If LineCount = 0 Then Exit Sub
        ' The redraw and the deselect routine both run before any search, even when no line is
        ' found afterwards.
        GamenSaihyoji()
        TansenSentakuKaijo()

        '   単線を選択します

        If WorkSentakuSyile = 1 And ShiftDownChk Then
            '   単線を選択中
            SakujoLineSarch()
            ' SakujoLineSarch leaves the hit index in WorkLine, where 0 means no line was found;
            ' the only feedback for a miss is the beep.
            If WorkLine = 0 Then Console.Beep()
            WWorkLine = WorkLine

            If WorkStyle = 6 And WorkLine > 0 Then
                '   通り芯入力中にライン選択 (ラインは中止点で選択)
                WWorkLine = WorkLine

                ' Scans every CadData row for one with the same columns 0 and 8 and the same four
                ' endpoint coordinates as the temporary line; a match skips the copy, so the same
                ' line is not added twice.
                Dim jj As Integer
                For jj = 1 To LineCount
                    If CadData(jj, 0) = ItijiData(WorkLine, 0) And CadData(jj, 8) = ItijiData(WorkLine, 8) Then
                        If CadData(jj, 1) = ItijiData(WorkLine, 1) And CadData(jj, 2) = ItijiData(WorkLine, 2) And CadData(jj, 3) = ItijiData(WorkLine, 3) And CadData(jj, 4) = ItijiData(WorkLine, 4) Then
                            GoTo LABEL_FENCE1
                        End If
                    End If
                Next jj

                ' Appends to the end of CadData by copying all 30 columns (0–29) of the ItijiData
                ' row, redraws, and returns without marking any selection.
                LineCount = LineCount + 1
                Dim ii As Int32
                For ii = 0 To 29
                    CadData(LineCount, ii) = ItijiData(WorkLine, ii)
                Next ii

                GamenSaihyoji()
                Exit Sub

' Reached only when the duplicate scan found a match.
LABEL_FENCE1:
                '   30.8.29
                If TaiShindanKOHO = 1 Then Console.Beep()
            End If
        Else
            LineSarch()
            ' Modes 1 and 11 beep on a miss; other modes fall through silently.
            If WorkLine = 0 And (WorkSentakuSyile = 1 Or WorkSentakuSyile = 11) Then Console.Beep()

            '   単線が【通り芯／単線／下屋】なら選択＆解除処理をする
            If WorkLine > 0 Then
                ' While SiyoYomikomiChk is True, a hit line is left unmarked and the method simply
                ' ends.
                If SiyoYomikomiChk = False Then
                    '   仕様書読込時には選択／解除を行わない
                    If WorkSentakuSyile = 0 Then
                        ' In mode 0 only rows whose column 0 is 1 can be selected; any other type
                        ' returns immediately, without setting KabeNumber.
                        If CadData(WorkLine, 0) = 1 Then
                            CadData(WorkLine, 7) = 5
                        Else
                            Exit Sub
                        End If
                    Else
                        CadData(WorkLine, 7) = 5
                    End If

                    If WorkStyle = 6 Then
                        '   通り芯入力中にラインを選択した時
                        WWorkLine = WorkLine

                        ' Normalizes the endpoints into WWxx1..WWyy2: a vertical line is ordered
                        ' by ascending Y, a horizontal one by ascending X, and a slanted one keeps
                        ' its stored order. For example, (100,500)-(100,200) gives WWyy1=200 and
                        ' WWyy2=500.
                        If CadData(WWorkLine, 1) = CadData(WWorkLine, 3) Then
                            If CadData(WWorkLine, 2) < CadData(WWorkLine, 4) Then
                                WWxx1 = CadData(WWorkLine, 1)
                                WWxx2 = CadData(WWorkLine, 3)
                                WWyy1 = CadData(WWorkLine, 2)
                                WWyy2 = CadData(WWorkLine, 4)
                            Else
                                WWxx1 = CadData(WWorkLine, 3)
                                WWxx2 = CadData(WWorkLine, 1)
                                WWyy1 = CadData(WWorkLine, 4)
                                WWyy2 = CadData(WWorkLine, 2)
                            End If
                        ElseIf CadData(WWorkLine, 2) = CadData(WWorkLine, 4) Then
                            If CadData(WWorkLine, 1) < CadData(WWorkLine, 3) Then
                                WWxx1 = CadData(WWorkLine, 1)
                                WWxx2 = CadData(WWorkLine, 3)
                                WWyy1 = CadData(WWorkLine, 2)
                                WWyy2 = CadData(WWorkLine, 4)
                            Else
                                WWxx1 = CadData(WWorkLine, 3)
                                WWxx2 = CadData(WWorkLine, 1)
                                WWyy1 = CadData(WWorkLine, 4)
                                WWyy2 = CadData(WWorkLine, 2)
                            End If
                        Else
                            WWxx1 = CadData(WWorkLine, 1)
                            WWxx2 = CadData(WWorkLine, 3)
                            WWyy1 = CadData(WWorkLine, 2)
                            WWyy2 = CadData(WWorkLine, 4)
                        End If
                    End If

                    ' KabeNumber is the row TansenSentakuHyoji reads; afterwards WorkLine is reset
                    ' to 0 and SentakuZumiChk records that a selection exists.
                    KabeNumber = WorkLine

                    GamenSaihyoji()
                    属性編集ToolStripMenuItem.Enabled = True
                    SentakuZumiChk = True
                    WorkLine = 0
                    Exit Sub
                End If
            Else
                ' A miss in mode 8 ends here; in mode 11 the click is treated as a floor-area pick
                ' and YukaEriaSerch2 runs instead.
                If WorkSentakuSyile = 8 Then
                    Exit Sub
                End If

                If WorkSentakuSyile = 11 Then YukaEriaSerch2()      '床区画でのラインの場合
            End If
        End If
    End Sub
    Private Sub TansenSentakuHyoji()
        '---------------------------------------------------------------------
        '   選択された単線を再表示します    1999.5.24    変更履歴
        '   壁記号の表示を開始                               2001.8.8
        '   窓、掃出しの表示                                 2002.4.5
        '   小さい150mm以外の窓も表示                        2002.10.25
        '---------------------------------------------------------------------

        Dim KaisetuSpan As Double, Angle1 As Double, Rad As Object
        ' These are declared As Object, so the arithmetic on them is late-bound under Option
        ' Strict Off.
        Dim KyoriX1 As Object, KyoriY1 As Object
        Dim jj As Integer
        Dim tenn(6) As Integer
        Dim moji As String = ""
        Dim FontSize As Integer
        Dim rec1 As Rectangle

        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(255, 0, 255))) 'マゼンタを指定
        Dim BC As New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255))) 'マゼンタを指定
        Dim f As Font
        FontSize = 220
        ' The font size shrinks as scaleFactor grows: it stays 220 up to 0.04, otherwise it is
        ' Fix(8.8/scaleFactor), so 0.08 gives 110.
        If scaleFactor > 0.04 Then FontSize = Fix(8.8 / scaleFactor)

        f = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
        Dim MojiX1 As Single, MojiY1 As Single
        Dim styycd1 As New StringFormat()
        Dim area As SizeF

        Pen1.DashStyle = Drawing2D.DashStyle.Solid

        ' Rows of type 41 or 12 draw nothing, but the jump still reaches the disposal at the end.
        If CadData(KabeNumber, 0) = 41 Then GoTo LABEL_END
        If CadData(KabeNumber, 0) = 12 Then GoTo LABEL_END

        ' Codes 58 and 59 in column 27 are openings (window and sweep-out, per the labels) and get
        ' an outline instead of the plain thick line.
        If CadData(KabeNumber, 27) <> 58 And CadData(KabeNumber, 27) <> 59 Then      '2002.4.5 窓、掃出し
            ' When TaiShindanKOHO is 3, the plain line is skipped but the type-specific drawing
            ' below still runs.
            If TaiShindanKOHO = 3 Then GoTo LABEL_SUB
            If KabeSiyoHyoji = 0 Then       '壁仕様表示有りの時は単線を表示しない
                For jj = 1 To 4
                    tenn(jj) = Int(Val(CadData(KabeNumber, jj)))
                Next jj
                Pen1.Width = 100
                g.DrawLine(Pen1, tenn(1), tenn(2), tenn(3), tenn(4))
            End If
        Else
            Pen1.Width = 20
            For jj = 1 To 4
                tenn(jj) = Int(Val(CadData(KabeNumber, jj)))
            Next jj

            'X1=X2なら   傾斜してなければ四角で表示
            If Val(CadData(KabeNumber, 1)) = Val(CadData(KabeNumber, 3)) Then
                ' A vertical opening becomes a rectangle 130 wide, centered on X and spanning from
                ' the lower Y to the higher Y.
                rec1.X = tenn(1) - 65
                rec1.Y = Math.Min(tenn(2), tenn(4))
                rec1.Width = 130
                rec1.Height = Math.Abs(tenn(2) - tenn(4))
                g.DrawRectangle(Pen1, rec1)

            ElseIf Val(CadData(KabeNumber, 2)) = Val(CadData(KabeNumber, 4)) Then   'Y1=Y2なら   傾斜してなければ四角で表示
                rec1.X = Math.Min(tenn(1), tenn(3))
                rec1.Y = tenn(2) - 65
                rec1.Width = Math.Abs(tenn(1) - tenn(3))
                rec1.Height = 130
                g.DrawRectangle(Pen1, rec1)
            Else    '傾斜してれば２本の線で表示
                KyoriX1 = Val(CadData(KabeNumber, 1)) - Val(CadData(KabeNumber, 3))
                KyoriY1 = Val(CadData(KabeNumber, 2)) - Val(CadData(KabeNumber, 4))
                ' Rad scales the direction vector to length 65, and (dy, -dx) is perpendicular to
                ' it, so the two lines sit 65 to either side of the centerline. For
                ' (0,0)-(300,400): dx=-300, dy=-400, Rad=0.13, giving offsets (-52,39) and
                ' (52,-39).
                Rad = 65 / Math.Sqrt(KyoriX1 ^ 2 + KyoriY1 ^ 2)
                For jj = 1 To 4
                    tenn(jj) = Int(Val(CadData(KabeNumber, jj)))
                Next jj

                tenn(5) = Int(KyoriX1 * Rad)
                tenn(6) = Int(KyoriY1 * Rad)

                g.DrawLine(Pen1, tenn(1) + tenn(6), tenn(2) - tenn(5), tenn(3) + tenn(6), tenn(4) - tenn(5))
                g.DrawLine(Pen1, tenn(1) - tenn(6), tenn(2) + tenn(5), tenn(3) - tenn(6), tenn(4) + tenn(5))
            End If

        End If
LABEL_SUB:

        ' Type 1 is drawn again with width 80, on top of whatever was drawn above.
        If Val(CadData(KabeNumber, 0)) = 1 Then
            Pen1.Width = 80
            For jj = 1 To 4
                tenn(jj) = Int(Val(CadData(KabeNumber, jj)))
            Next jj
            g.DrawLine(Pen1, tenn(1), tenn(2), tenn(3), tenn(4))
        End If

        If Val(CadData(KabeNumber, 0)) = 4 Then
            '柱の実寸表示'
            For jj = 1 To 4
                tenn(jj) = Int(Val(CadData(KabeNumber, jj)))
            Next jj
            ' Draws 160-unit squares centered on both endpoints, hidden when TaiShindanKOHO is 3
            ' or more.
            If TaiShindanKOHO < 3 Then
                g.FillRectangle(BC, tenn(1) - 80, tenn(2) - 80, 160, 160)
                g.FillRectangle(BC, tenn(3) - 80, tenn(4) - 80, 160, 160)
            End If

            ' Each of columns 27–29 contributes a value: code 60 takes the number stored in
            ' columns 13–15, -1 contributes zero, and any other code is passed through KabeKyodo1
            ' to KabeTuyosaSantei, after which KabeKyodo2 is read. The three values are summed
            ' into moji.
            moji = ""
            If Val(CadData(KabeNumber, 27)) = 60 Then
                KabeKyodo2 = CadData(KabeNumber, 13)
            ElseIf Val(CadData(KabeNumber, 27)) = -1 Then
                KabeKyodo2 = "0"
            Else
                KabeKyodo1 = CadData(KabeNumber, 27)
                KabeTuyosaSantei()
            End If
            moji = KabeKyodo2
            If Val(CadData(KabeNumber, 28)) = 60 Then
                KabeKyodo2 = CadData(KabeNumber, 14)
            ElseIf Val(CadData(KabeNumber, 28)) = -1 Then
                KabeKyodo2 = "0"
            Else
                KabeKyodo1 = CadData(KabeNumber, 28)
                KabeTuyosaSantei()
            End If
            moji = Val(moji) + Val(KabeKyodo2)
            If Val(CadData(KabeNumber, 29)) = 60 Then
                KabeKyodo2 = CadData(KabeNumber, 15)
            ElseIf Val(CadData(KabeNumber, 29)) = -1 Then
                KabeKyodo2 = "0"
            Else
                KabeKyodo1 = CadData(KabeNumber, 29)
                KabeTuyosaSantei()
            End If
            moji = Val(moji) + Val(KabeKyodo2)

            ' Short results get one decimal, so 3 becomes 3.0 and 2.5 stays 2.5. Anything above 10
            ' shows as 10.0; 12.5 has length 4 and skips the format, but is then capped.
            If Len(moji) < 4 Then moji = Format(Val(moji), "0.0")
            If Val(moji) > 10 Then moji = "10.0"

            ' These overrides come after the sum, so all-ones codes show 2.0, and codes 58 or 59
            ' in column 27 show a label instead of a number.
            If CadData(KabeNumber, 27) = 1 And CadData(KabeNumber, 28) = 1 And CadData(KabeNumber, 29) = 1 Then moji = "2.0"

            If CadData(KabeNumber, 27) = 58 Then moji = "窓"
            If CadData(KabeNumber, 27) = 59 Then moji = "掃出"

            '表示用文字のフォントサイズ'
            FontSize = 220
            If scaleFactor > 0.04 Then FontSize = Fix(8.8 / scaleFactor)

            f.Dispose()
            f = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
            ' Flips Y so the text renders upright; every text Y position below is negated to
            ' match, and the second ScaleTransform(1,-1) after placement flips back.
            g.ScaleTransform(1, -1)
            area = g.MeasureString(moji, f, 3000, styycd1)
            ' Column 12 selects the placement; code 1 centers the text horizontally, 50 units
            ' beyond the second endpoint's Y.
            If CadData(KabeNumber, 12) = 1 Then
                MojiX1 = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - area.Width / 2
                MojiY1 = -(Val(CadData(KabeNumber, 4)) + 50 + area.Height)
                g.DrawString(moji, f, BC, MojiX1, MojiY1)

            ElseIf CadData(KabeNumber, 12) = 2 Then
                ' Either rotates the text -90° about (X2, mid-Y) and centers it, or draws it
                ' unrotated, ending 50 units left of X2.
                If YkabeMojiHyojiChk Then
                    MojiX1 = Val(CadData(KabeNumber, 3))
                    MojiY1 = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2
                    g.TranslateTransform(MojiX1, MojiY1)
                    g.RotateTransform(-90)
                    g.DrawString(moji, f, BC, -area.Width / 2, -area.Height - 50)
                    g.RotateTransform(90)
                    g.TranslateTransform(-MojiX1, -MojiY1)
                Else
                    MojiX1 = Int(Val(CadData(KabeNumber, 3)) - 50) - Math.Round(area.Width, 0)
                    MojiY1 = -Int((Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2) - 30 - Math.Round(area.Height / 2, 0)
                    g.DrawString(moji, f, BC, MojiX1, MojiY1)
                End If

            ElseIf NanameMojiHyojiChk Then
                ' This branch is tested before codes 3 and 4, so when NanameMojiHyojiChk is set it
                ' handles every column-12 value except 1 and 2. The angle is kept in tenths of a
                ' degree, so slope 1 gives 45.0; angles between -45 and -90 are shifted by 180, so
                ' -60 becomes 120.
                Angle1 = (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) / (Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1)))
                Angle1 = Math.Atan(Angle1)
                KaisetuSpan = Fix((Angle1 * 1800) / Math.PI) / 10
                If KaisetuSpan < -45 And KaisetuSpan > -90 Then KaisetuSpan = 180 + KaisetuSpan
                MojiX1 = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                MojiY1 = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2
                ' The translation and rotation are undone in reverse order, so later drawing on g
                ' is unaffected.
                g.TranslateTransform(MojiX1, MojiY1)
                g.RotateTransform(-KaisetuSpan)
                g.DrawString(moji, f, BC, -area.Width / 2, -area.Height - 50)
                g.RotateTransform(KaisetuSpan)
                g.TranslateTransform(-MojiX1, -MojiY1)

            ElseIf CadData(KabeNumber, 12) = 3 Then
                ' Code 3 places the text ending at the midpoint X when Y1<Y2; otherwise the text
                ' starts at the midpoint X.
                If CadData(KabeNumber, 2) < CadData(KabeNumber, 4) Then   'Y1<Y2なら
                    MojiX1 = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - area.Width
                    MojiY1 = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - area.Height
                    g.DrawString(moji, f, BC, MojiX1, MojiY1)
                Else
                    MojiX1 = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                    MojiY1 = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - area.Height
                    g.DrawString(moji, f, BC, MojiX1, MojiY1)
                End If

            ElseIf CadData(KabeNumber, 12) = 4 Then
                ' Code 4 places the text ending 50 units left of the midpoint X, roughly centered
                ' on mid-Y.
                MojiX1 = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - 50 - area.Width
                MojiY1 = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - area.Height / 2
                g.DrawString(moji, f, BC, MojiX1, MojiY1)

            End If

            g.ScaleTransform(1, -1)
            '表示用文字のフォントサイズ'
            f.Dispose()
            f = New Font("ＭＳ ゴシック", FontSize, FontStyle.Regular)
        End If

' Every path, including the early jumps, ends here and releases the pen, brush, string format and
' font.
LABEL_END:
        Pen1.Dispose()
        BC.Dispose()
        styycd1.Dispose()
        f.Dispose()

    End Sub
End Class
