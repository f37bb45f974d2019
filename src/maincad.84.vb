' Runs wall checks for the maincad form over the shared CadData segment table, using rows 1 to
' LineCount, columns 1 to 4 as x1, y1, x2, y2, and the form-wide SakuzuGosa tolerance. One routine
' sums the lengths of type-4 segments lying on the four bounding lines MaxWidthX1/X2/Y1/Y2 of the
' floor KabeNumber and keeps the smaller sum of each opposite pair in the shared fields
' MukaikouKabeLX and MukaikouKabeLY. Another compares type-4 segments pairwise within a floor and
' direction code and shows one warning when two of them meet end to end. The button handler only
' forwards its click.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '向かい合う壁の開口部の合計幅で少ない方の数値を求める
    Private Sub MukaikouKabeSantei()
        Dim i As Integer
        ' Index 0 collects lengths found on the first bounding line of a pair and index 1 those on
        ' the second; the arrays are untyped, so they hold Object values under Option Strict Off.
        Dim MukaikouKabeLX1(1)
        Dim MukaikouKabeLY1(1)
        MukaikouKabeLX1(0) = 0
        MukaikouKabeLX1(1) = 0
        MukaikouKabeLY1(0) = 0
        MukaikouKabeLY1(1) = 0
        ' The shared results are cleared first, so an empty drawing, which exits just below,
        ' leaves both at zero.
        MukaikouKabeLX = 0
        MukaikouKabeLY = 0
        If LineCount = 0 Then Exit Sub
        For i = 1 To LineCount
            ' Only rows of type 4 whose column 20 is zero and whose column 8 equals KabeNumber are
            ' summed.
            If CadData(i, 0) = 4 And CadData(i, 20) = 0 And CadData(i, 8) = KabeNumber Then
                ' A segment counts toward a side only when both endpoints lie within SakuzuGosa of
                ' that side's line; because of the ElseIf order, a segment near two lines, such as
                ' one lying on both MaxWidthY1 and MaxWidthY2 when those are close, is added only
                ' to the first match, and a segment on none of the four lines is ignored.
                If Math.Abs(MaxWidthY1(KabeNumber) - CadData(i, 2)) <= SakuzuGosa And Math.Abs(MaxWidthY1(KabeNumber) - CadData(i, 4)) <= SakuzuGosa Then
                    MukaikouKabeLX1(0) = MukaikouKabeLX1(0) + Math.Abs(CadData(i, 1) - CadData(i, 3))
                ElseIf Math.Abs(MaxWidthY2(KabeNumber) - CadData(i, 2)) <= SakuzuGosa And Math.Abs(MaxWidthY2(KabeNumber) - CadData(i, 4)) <= SakuzuGosa Then
                    MukaikouKabeLX1(1) = MukaikouKabeLX1(1) + Math.Abs(CadData(i, 1) - CadData(i, 3))
                ElseIf Math.Abs(MaxWidthX1(KabeNumber) - CadData(i, 1)) <= SakuzuGosa And Math.Abs(MaxWidthX1(KabeNumber) - CadData(i, 3)) <= SakuzuGosa Then
                    ' Segments on the X bounding lines add their Y span instead of their X span.
                    MukaikouKabeLY1(0) = MukaikouKabeLY1(0) + Math.Abs(CadData(i, 2) - CadData(i, 4))
                ElseIf Math.Abs(MaxWidthX2(KabeNumber) - CadData(i, 1)) <= SakuzuGosa And Math.Abs(MaxWidthX2(KabeNumber) - CadData(i, 3)) <= SakuzuGosa Then
                    MukaikouKabeLY1(1) = MukaikouKabeLY1(1) + Math.Abs(CadData(i, 2) - CadData(i, 4))
                End If
            End If
        Next i
        ' Keeps the smaller total of the two opposite sides and divides it by 1000; for example,
        ' totals of 3640 and 1820 give MukaikouKabeLX = 1.82, and equal totals take index 0.
        If MukaikouKabeLX1(0) > MukaikouKabeLX1(1) Then
            MukaikouKabeLX = MukaikouKabeLX1(1) / 1000
        Else
            MukaikouKabeLX = MukaikouKabeLX1(0) / 1000
        End If
        If MukaikouKabeLY1(0) > MukaikouKabeLY1(1) Then
            MukaikouKabeLY = MukaikouKabeLY1(1) / 1000
        Else
            MukaikouKabeLY = MukaikouKabeLY1(0) / 1000
        End If
    End Sub

    '開口補正率を求める時の真壁の有開口が連続して有った場合は、計算を壁量計算規定の数値から１つの開口として行なう
    Private Sub KaikoKabeChk1()
        ' KaikouNumber receives the direction code of the first touching pair found (1, 2 or 3 for
        ' sloped), and AA4 keeps that pair's column 8 value for the message.
        Dim KaikouNumber As Integer
        Dim AA, BB As Integer
        Dim AA4 As Integer
        Dim NumberMozi As String = ""
        ' Fewer than two rows cannot form a pair.
        If LineCount < 2 Then Exit Sub
        KaikouNumber = 0
        AA4 = 0
        For AA = 1 To LineCount
            ' Outer rows must be type 4 with a nonzero column 20; the inner test then also
            ' requires column 20 above zero for both rows.
            If CadData(AA, 0) <> 4 Then GoTo JumpNumber
            If CadData(AA, 0) = 4 And CadData(AA, 20) = 0 Then GoTo JumpNumber
            ' The inner scan starts at row 0 and includes AA itself; a row compared with itself,
            ' or any exact duplicate, falls into the empty branch below and is not reported.
            For BB = 0 To LineCount
                If CadData(AA, 0) = 4 And CadData(BB, 0) = 4 _
                And CadData(AA, 20) > 0 And CadData(BB, 20) > 0 _
                And CadData(AA, 8) = CadData(BB, 8) Then
                    ' Segments are paired only when they share the same column 12 code, so a code
                    ' 1 segment is never compared with a code 2 or sloped one.
                    If CadData(AA, 12) = CadData(BB, 12) Then
                        If CadData(AA, 1) = CadData(BB, 1) And CadData(AA, 2) = CadData(BB, 2) _
                        And CadData(AA, 3) = CadData(BB, 3) And CadData(AA, 4) = CadData(BB, 4) Then

                        ElseIf CadData(AA, 12) = 1 And CadData(AA, 2) >= CadData(BB, 2) - SakuzuGosa _
                            And CadData(AA, 2) <= CadData(BB, 2) + SakuzuGosa Then
                            If CadData(AA, 1) >= CadData(BB, 1) - SakuzuGosa _
                               And CadData(AA, 1) <= CadData(BB, 1) + SakuzuGosa Then
                                KaikouNumber = 1 : AA4 = CadData(AA, 8) : GoTo KabeString '開口が連続している
                            ElseIf CadData(AA, 3) >= CadData(BB, 1) - SakuzuGosa _
                               And CadData(AA, 3) <= CadData(BB, 1) + SakuzuGosa Then
                                KaikouNumber = 1 : AA4 = CadData(AA, 8) : GoTo KabeString '開口が連続している
                            ElseIf CadData(AA, 1) >= CadData(BB, 3) - SakuzuGosa _
                               And CadData(AA, 1) <= CadData(BB, 3) + SakuzuGosa Then
                                KaikouNumber = 1 : AA4 = CadData(AA, 8) : GoTo KabeString '開口が連続している
                            ElseIf CadData(AA, 3) >= CadData(BB, 3) - SakuzuGosa _
                               And CadData(AA, 3) <= CadData(BB, 3) + SakuzuGosa Then
                                KaikouNumber = 1 : AA4 = CadData(AA, 8) : GoTo KabeString '開口が連続している
                            End If
                        ElseIf CadData(AA, 12) = 2 And CadData(AA, 1) >= CadData(BB, 1) - SakuzuGosa _
                            And CadData(AA, 1) <= CadData(BB, 1) + SakuzuGosa Then
                            If CadData(AA, 2) >= CadData(BB, 2) - SakuzuGosa _
                               And CadData(AA, 2) <= CadData(BB, 2) + SakuzuGosa Then
                                KaikouNumber = 2 : AA4 = CadData(AA, 8) : GoTo KabeString '開口が連続している
                            ElseIf CadData(AA, 4) >= CadData(BB, 2) - SakuzuGosa _
                               And CadData(AA, 4) <= CadData(BB, 2) + SakuzuGosa Then
                                KaikouNumber = 2 : AA4 = CadData(AA, 8) : GoTo KabeString '開口が連続している
                            ElseIf CadData(AA, 2) >= CadData(BB, 4) - SakuzuGosa _
                               And CadData(AA, 2) <= CadData(BB, 4) + SakuzuGosa Then
                                KaikouNumber = 2 : AA4 = CadData(AA, 8) : GoTo KabeString '開口が連続している
                            ElseIf CadData(AA, 4) >= CadData(BB, 4) - SakuzuGosa _
                               And CadData(AA, 4) <= CadData(BB, 4) + SakuzuGosa Then
                                KaikouNumber = 2 : AA4 = CadData(AA, 8) : GoTo KabeString '開口が連続している
                            End If
                        ElseIf CadData(AA, 12) = 3 Or CadData(AA, 12) = 4 Then
                            Dim KatamukiA As Object = 0
                            Dim KatamukiB As Object = 0
                            ' The slope is taken with the endpoints ordered by X, so
                            ' (0,0)-(1000,500) and (1000,500)-(0,0) both give 0.5; equal X values
                            ' leave the slope at 0.
                            If CadData(AA, 1) < CadData(AA, 3) Then
                                KatamukiA = (CadData(AA, 4) - CadData(AA, 2)) / (CadData(AA, 3) - CadData(AA, 1))
                            ElseIf CadData(AA, 1) > CadData(AA, 3) Then
                                KatamukiA = (CadData(AA, 2) - CadData(AA, 4)) / (CadData(AA, 1) - CadData(AA, 3))
                            End If
                            If CadData(BB, 1) < CadData(BB, 3) Then
                                KatamukiB = (CadData(BB, 4) - CadData(BB, 2)) / (CadData(BB, 3) - CadData(BB, 1))
                            ElseIf CadData(BB, 1) > CadData(BB, 3) Then
                                KatamukiB = (CadData(BB, 2) - CadData(BB, 4)) / (CadData(BB, 1) - CadData(BB, 3))
                            End If
                            ' Slopes within 0.001 count as parallel, and a shared endpoint with
                            ' both coordinates within SakuzuGosa then marks the pair as touching.
                            If KatamukiA >= KatamukiB - 0.001 And KatamukiA <= KatamukiB + 0.001 Then
                                If CadData(AA, 1) >= CadData(BB, 1) - SakuzuGosa _
                                   And CadData(AA, 1) <= CadData(BB, 1) + SakuzuGosa _
                                   And CadData(AA, 2) >= CadData(BB, 2) - SakuzuGosa _
                                   And CadData(AA, 2) <= CadData(BB, 2) + SakuzuGosa Then
                                    KaikouNumber = 3 : AA4 = CadData(AA, 8) : GoTo KabeString '開口が連続している
                                ElseIf CadData(AA, 3) >= CadData(BB, 1) - SakuzuGosa _
                                   And CadData(AA, 3) <= CadData(BB, 1) + SakuzuGosa _
                                   And CadData(AA, 4) >= CadData(BB, 2) - SakuzuGosa _
                                   And CadData(AA, 4) <= CadData(BB, 2) + SakuzuGosa Then
                                    KaikouNumber = 3 : AA4 = CadData(AA, 8) : GoTo KabeString '開口が連続している
                                ElseIf CadData(AA, 1) >= CadData(BB, 3) - SakuzuGosa _
                                   And CadData(AA, 1) <= CadData(BB, 3) + SakuzuGosa _
                                   And CadData(AA, 2) >= CadData(BB, 4) - SakuzuGosa _
                                   And CadData(AA, 2) <= CadData(BB, 4) + SakuzuGosa Then
                                    KaikouNumber = 3 : AA4 = CadData(AA, 8) : GoTo KabeString '開口が連続している
                                ElseIf CadData(AA, 3) >= CadData(BB, 3) - SakuzuGosa _
                                   And CadData(AA, 3) <= CadData(BB, 3) + SakuzuGosa _
                                   And CadData(AA, 4) >= CadData(BB, 4) - SakuzuGosa _
                                   And CadData(AA, 4) <= CadData(BB, 4) + SakuzuGosa Then
                                    KaikouNumber = 3 : AA4 = CadData(AA, 8) : GoTo KabeString '開口が連続している
                                End If
                            End If
                        End If
                    End If
                End If
            Next BB
JumpNumber:
        Next AA
        ' Reached only when no pair matched, so no message is shown.
        Exit Sub
' Each match jumps here straight out of both loops, so at most one warning is shown per call even
' when several pairs touch.
KabeString:
        ' Column 8 values 1 to 3 select a floor label; any other value leaves the prefix empty.
        If AA4 = 1 Then NumberMozi = "１階　"
        If AA4 = 2 Then NumberMozi = "２階　"
        If AA4 = 3 Then NumberMozi = "３階　"
        ' The message body is the same for all three codes; only the direction word after the
        ' floor label changes.
        If KaikouNumber = 1 Then MessageBox.Show(NumberMozi & "Ｘ方向" & vbCr & _
                            "有開口耐力壁が柱を挟んで、連続しています。" & vbCr & vbCr & _
                            "柱を省いて、１つの開口にしましょう。" & vbCr & vbCr & _
                            "「木造住宅の耐震診断と補強方法」" & vbCr & _
                            "開口低減係数参照", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        If KaikouNumber = 2 Then MessageBox.Show(NumberMozi & "Ｙ方向" & vbCr & _
                            "有開口耐力壁が柱を挟んで、連続しています。" & vbCr & vbCr & _
                            "柱を省いて、１つの開口にしましょう。" & vbCr & vbCr & _
                            "「木造住宅の耐震診断と補強方法」" & vbCr & _
                            "開口低減係数参照", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        If KaikouNumber = 3 Then MessageBox.Show(NumberMozi & "斜め方向" & vbCr & _
                            "有開口耐力壁が柱を挟んで、連続しています。" & vbCr & vbCr & _
                            "柱を省いて、１つの開口にしましょう。" & vbCr & vbCr & _
                            "「木造住宅の耐震診断と補強方法」" & vbCr & _
                            "開口低減係数参照", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' Forwards the click to 線分等属性移動設定 without using sender or e.
    ''' </summary>
    Private Sub Button属性移動設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button属性移動設定.Click
        Call 線分等属性移動設定()
    End Sub

End Class
