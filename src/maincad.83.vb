' Computes a ratio-based factor from point values in checkbox captions, and keeps three radio
' groups on the maincad form showing a "○" mark on the checked option. RekkaKeisan reads which
' building-age radio is set and totals the numbers in the captions of the checked boxes for that
' age band and of the checked score boxes. It writes both totals and the resulting factor into
' labels, so those labels hold the intermediate state between steps. The CheckedChanged handlers
' move the "○" caption to the checked radio and blank the others. The foundation handler also
' forces a matching grade radio (Ⅰ, Ⅱ or Ⅲ) and uses the shared Saisyo2Chk flag to ignore one
' following call.
Option Explicit On
Imports System.Math
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses the age-band total as the denominator and the score total as the numerator, then sets
    ''' the factor to 1 - numerator / denominator, rounded to two places with a floor of 0.70. When
    ''' the active band total is not positive, or neither age radio is checked, the factor stays
    ''' "1.00" and the expression label stays empty.
    ''' </summary>
    Private Sub RekkaKeisan()

        ' Only the band whose radio is checked is recomputed, and the other band's total label
        ' keeps whatever it last held. Each checked box adds Val of its own Text, so its point
        ' value is the number its caption starts with.
        If Me.Radio築10年未満.Checked = True Then
            ' Starting from an empty string works because Val("") is 0, and after the first
            ' checked box the label holds the running sum as text.
            Me.Label劣化１０未満計.Text = ""
            If Me.Check劣化１０未満１.Checked = True Then Me.Label劣化１０未満計.Text = Val(Me.Label劣化１０未満計.Text) + Val(Me.Check劣化１０未満１.Text)
            If Me.Check劣化１０未満２.Checked = True Then Me.Label劣化１０未満計.Text = Val(Me.Label劣化１０未満計.Text) + Val(Me.Check劣化１０未満２.Text)
            If Me.Check劣化１０未満３.Checked = True Then Me.Label劣化１０未満計.Text = Val(Me.Label劣化１０未満計.Text) + Val(Me.Check劣化１０未満３.Text)
            If Me.Check劣化１０未満４.Checked = True Then Me.Label劣化１０未満計.Text = Val(Me.Label劣化１０未満計.Text) + Val(Me.Check劣化１０未満４.Text)
            If Me.Check劣化１０未満５.Checked = True Then Me.Label劣化１０未満計.Text = Val(Me.Label劣化１０未満計.Text) + Val(Me.Check劣化１０未満５.Text)
            ' Boxes 9, 10, 11 and 13 are added before 6, 7, 8 and 12, but because the steps only
            ' add, the order does not change the total.
            If Me.Check劣化１０未満９.Checked = True Then Me.Label劣化１０未満計.Text = Val(Me.Label劣化１０未満計.Text) + Val(Me.Check劣化１０未満９.Text)
            If Me.Check劣化１０未満１０.Checked = True Then Me.Label劣化１０未満計.Text = Val(Me.Label劣化１０未満計.Text) + Val(Me.Check劣化１０未満１０.Text)
            If Me.Check劣化１０未満１１.Checked = True Then Me.Label劣化１０未満計.Text = Val(Me.Label劣化１０未満計.Text) + Val(Me.Check劣化１０未満１１.Text)
            If Me.Check劣化１０未満１３.Checked = True Then Me.Label劣化１０未満計.Text = Val(Me.Label劣化１０未満計.Text) + Val(Me.Check劣化１０未満１３.Text)
            If Me.Check劣化１０未満６.Checked = True Then Me.Label劣化１０未満計.Text = Val(Me.Label劣化１０未満計.Text) + Val(Me.Check劣化１０未満６.Text)
            If Me.Check劣化１０未満７.Checked = True Then Me.Label劣化１０未満計.Text = Val(Me.Label劣化１０未満計.Text) + Val(Me.Check劣化１０未満７.Text)
            If Me.Check劣化１０未満８.Checked = True Then Me.Label劣化１０未満計.Text = Val(Me.Label劣化１０未満計.Text) + Val(Me.Check劣化１０未満８.Text)
            If Me.Check劣化１０未満１２.Checked = True Then Me.Label劣化１０未満計.Text = Val(Me.Label劣化１０未満計.Text) + Val(Me.Check劣化１０未満１２.Text)
        ElseIf Me.Radio築10年以上.Checked = True Then
            ' Same accumulation as the under-10 band, over this band's own thirteen boxes.
            Me.Label劣化１０以上計.Text = ""
            If Me.Check劣化１０以上１.Checked = True Then Me.Label劣化１０以上計.Text = Val(Me.Label劣化１０以上計.Text) + Val(Me.Check劣化１０以上１.Text)
            If Me.Check劣化１０以上２.Checked = True Then Me.Label劣化１０以上計.Text = Val(Me.Label劣化１０以上計.Text) + Val(Me.Check劣化１０以上２.Text)
            If Me.Check劣化１０以上３.Checked = True Then Me.Label劣化１０以上計.Text = Val(Me.Label劣化１０以上計.Text) + Val(Me.Check劣化１０以上３.Text)
            If Me.Check劣化１０以上４.Checked = True Then Me.Label劣化１０以上計.Text = Val(Me.Label劣化１０以上計.Text) + Val(Me.Check劣化１０以上４.Text)
            If Me.Check劣化１０以上５.Checked = True Then Me.Label劣化１０以上計.Text = Val(Me.Label劣化１０以上計.Text) + Val(Me.Check劣化１０以上５.Text)
            If Me.Check劣化１０以上６.Checked = True Then Me.Label劣化１０以上計.Text = Val(Me.Label劣化１０以上計.Text) + Val(Me.Check劣化１０以上６.Text)
            If Me.Check劣化１０以上７.Checked = True Then Me.Label劣化１０以上計.Text = Val(Me.Label劣化１０以上計.Text) + Val(Me.Check劣化１０以上７.Text)
            If Me.Check劣化１０以上８.Checked = True Then Me.Label劣化１０以上計.Text = Val(Me.Label劣化１０以上計.Text) + Val(Me.Check劣化１０以上８.Text)
            If Me.Check劣化１０以上９.Checked = True Then Me.Label劣化１０以上計.Text = Val(Me.Label劣化１０以上計.Text) + Val(Me.Check劣化１０以上９.Text)
            If Me.Check劣化１０以上１０.Checked = True Then Me.Label劣化１０以上計.Text = Val(Me.Label劣化１０以上計.Text) + Val(Me.Check劣化１０以上１０.Text)
            If Me.Check劣化１０以上１１.Checked = True Then Me.Label劣化１０以上計.Text = Val(Me.Label劣化１０以上計.Text) + Val(Me.Check劣化１０以上１１.Text)
            If Me.Check劣化１０以上１２.Checked = True Then Me.Label劣化１０以上計.Text = Val(Me.Label劣化１０以上計.Text) + Val(Me.Check劣化１０以上１２.Text)
            If Me.Check劣化１０以上１３.Checked = True Then Me.Label劣化１０以上計.Text = Val(Me.Label劣化１０以上計.Text) + Val(Me.Check劣化１０以上１３.Text)
        End If

        ' The score total is summed whichever age band is selected, and it starts from "0" so the
        ' label reads 0 when no score box is checked.
        Me.Label劣化点数.Text = "0"
        If Me.Check劣化点数１.Checked = True Then Me.Label劣化点数.Text = Val(Me.Label劣化点数.Text) + Val(Me.Check劣化点数１.Text)
        If Me.Check劣化点数２.Checked = True Then Me.Label劣化点数.Text = Val(Me.Label劣化点数.Text) + Val(Me.Check劣化点数２.Text)
        If Me.Check劣化点数３.Checked = True Then Me.Label劣化点数.Text = Val(Me.Label劣化点数.Text) + Val(Me.Check劣化点数３.Text)
        If Me.Check劣化点数４.Checked = True Then Me.Label劣化点数.Text = Val(Me.Label劣化点数.Text) + Val(Me.Check劣化点数４.Text)
        If Me.Check劣化点数５.Checked = True Then Me.Label劣化点数.Text = Val(Me.Label劣化点数.Text) + Val(Me.Check劣化点数５.Text)
        If Me.Check劣化点数６.Checked = True Then Me.Label劣化点数.Text = Val(Me.Label劣化点数.Text) + Val(Me.Check劣化点数６.Text)
        If Me.Check劣化点数７.Checked = True Then Me.Label劣化点数.Text = Val(Me.Label劣化点数.Text) + Val(Me.Check劣化点数７.Text)
        If Me.Check劣化点数８.Checked = True Then Me.Label劣化点数.Text = Val(Me.Label劣化点数.Text) + Val(Me.Check劣化点数８.Text)
        If Me.Check劣化点数９.Checked = True Then Me.Label劣化点数.Text = Val(Me.Label劣化点数.Text) + Val(Me.Check劣化点数９.Text)
        If Me.Check劣化点数１０.Checked = True Then Me.Label劣化点数.Text = Val(Me.Label劣化点数.Text) + Val(Me.Check劣化点数１０.Text)
        If Me.Check劣化点数１１.Checked = True Then Me.Label劣化点数.Text = Val(Me.Label劣化点数.Text) + Val(Me.Check劣化点数１１.Text)
        If Me.Check劣化点数１２.Checked = True Then Me.Label劣化点数.Text = Val(Me.Label劣化点数.Text) + Val(Me.Check劣化点数１２.Text)
        If Me.Check劣化点数１３.Checked = True Then Me.Label劣化点数.Text = Val(Me.Label劣化点数.Text) + Val(Me.Check劣化点数１３.Text)

        ' These defaults remain in place unless the active band total is greater than 0.
        Me.Label劣化計算.Text = ""
        Me.Label劣化計算値.Text = "1.00"

        If Me.Radio築10年未満.Checked = True Then
            ' The > 0 test guards the division below, so with no band boxes checked the total is 0
            ' and the defaults stand.
            If Val(Me.Label劣化１０未満計.Text) > 0 Then
                ' Worked example: a score of 12 over a band total of 30 gives 1 - 0.4 = 0.60,
                ' stored as the text "0.60".
                Me.Label劣化計算値.Text = Format(1 - (Val(Me.Label劣化点数.Text) / Val(Me.Label劣化１０未満計.Text)), "0.00")
                ' The floor test reads back the already formatted text, so it compares the rounded
                ' value. For example, 1 - 10/33 = 0.6969... formats as "0.70", is not below 0.7,
                ' and is kept without clamping. A score larger than the total gives a negative
                ' result, which is also clamped.
                If Val(Me.Label劣化計算値.Text) < 0.7 Then
                    ' When clamped, the expression label keeps the rounded raw result, such as "1
                    ' - ( 12 / 30 ) = 0.60", while the value label shows 0.70, so both numbers
                    ' stay visible.
                    Me.Label劣化計算.Text = "1 - ( " & Me.Label劣化点数.Text & " / " & Me.Label劣化１０未満計.Text & " ) = " & Me.Label劣化計算値.Text
                    Me.Label劣化計算値.Text = "0.70"
                Else
                    ' Unclamped results show only the expression: a score of 6 over 30 gives "1 -
                    ' ( 6 / 30 )" with the value "0.80".
                    Me.Label劣化計算.Text = "1 - ( " & Me.Label劣化点数.Text & " / " & Me.Label劣化１０未満計.Text & " )"
                End If
            End If
        ElseIf Me.Radio築10年以上.Checked = True Then
            ' Uses the same rounding, 0.70 floor and display rules as the under-10 branch, with
            ' this band's total as the denominator.
            If Val(Me.Label劣化１０以上計.Text) > 0 Then
                Me.Label劣化計算.Text = "1 - ( " & Me.Label劣化点数.Text & " / " & Me.Label劣化１０以上計.Text & " )"
                Me.Label劣化計算値.Text = Format(1 - (Val(Me.Label劣化点数.Text) / Val(Me.Label劣化１０以上計.Text)), "0.00")
                If Val(Me.Label劣化計算値.Text) < 0.7 Then
                    Me.Label劣化計算.Text = "1 - ( " & Me.Label劣化点数.Text & " / " & Me.Label劣化１０以上計.Text & " ) = " & Me.Label劣化計算値.Text
                    Me.Label劣化計算値.Text = "0.70"
                Else
                    Me.Label劣化計算.Text = "1 - ( " & Me.Label劣化点数.Text & " / " & Me.Label劣化１０以上計.Text & " )"
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shared by all eight foundation radios, it inspects Checked states rather than the sender, so
    ''' the first checked radio in the order tested below decides the marks and the required grade.
    ''' </summary>
    Private Sub Radio基礎_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio基礎鉄筋１.CheckedChanged, Radio基礎鉄筋２.CheckedChanged, Radio基礎無筋１.CheckedChanged, Radio基礎無筋２.CheckedChanged, Radio基礎無筋３.CheckedChanged, Radio基礎玉石１.CheckedChanged, Radio基礎玉石２.CheckedChanged, Radio基礎その他.CheckedChanged
        ' Saisyo2Chk acts as a one-shot skip: while it is False, the call only sets it back to
        ' True and returns, so exactly one invocation is ignored. Each branch that forces a grade
        ' and shows the message sets it False again, so the next call into this handler does
        ' nothing.
        If Saisyo2Chk = False Then
            Saisyo2Chk = True
            Exit Sub
        End If
        ' The branches keep this mapping: 鉄筋１ requires grade Ⅰ (Radio基礎1); 鉄筋２, 無筋１, 無筋２ and 玉石１
        ' require Ⅱ (Radio基礎2); 無筋３, 玉石２ and その他 require Ⅲ (Radio基礎3).
        If Me.Radio基礎鉄筋１.Checked = True Then
            ' The "○" caption is the visible selection mark, and every other radio in the group is
            ' blanked so only one mark shows.
            Me.Radio基礎鉄筋１.Text = "○"
            Me.Radio基礎鉄筋２.Text = ""
            Me.Radio基礎無筋１.Text = ""
            Me.Radio基礎無筋２.Text = ""
            Me.Radio基礎無筋３.Text = ""
            Me.Radio基礎玉石１.Text = ""
            Me.Radio基礎玉石２.Text = ""
            Me.Radio基礎その他.Text = ""
            ' If the required grade is not already chosen, it is selected in code and an
            ' information box says the selected foundation spec was not that grade and is being
            ' changed. When it already matches, no message appears and the flag is left alone.
            If Me.Radio基礎1.Checked = False Then
                Me.Radio基礎1.Checked = True
                MessageBox.Show("選択されている基礎仕様は、" & Chr(13) _
                                & "「Ⅰ」ではありません。" & Chr(13) & Chr(13) _
                                & "変更します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Saisyo2Chk = False
                Exit Sub
            End If
            ' Every branch returns once it has handled its radio, so later blocks never re-mark
            ' the group in the same call.
            Exit Sub
        End If
        If Me.Radio基礎鉄筋２.Checked = True Then
            Me.Radio基礎鉄筋１.Text = ""
            Me.Radio基礎鉄筋２.Text = "○"
            Me.Radio基礎無筋１.Text = ""
            Me.Radio基礎無筋２.Text = ""
            Me.Radio基礎無筋３.Text = ""
            Me.Radio基礎玉石１.Text = ""
            Me.Radio基礎玉石２.Text = ""
            Me.Radio基礎その他.Text = ""
            If Me.Radio基礎2.Checked = False Then
                Me.Radio基礎2.Checked = True
                MessageBox.Show("選択されている基礎仕様は、" & Chr(13) _
                                & "「Ⅱ」ではありません。" & Chr(13) & Chr(13) _
                                & "変更します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Saisyo2Chk = False
            End If
            Exit Sub
        End If
        If Me.Radio基礎無筋１.Checked = True Then
            Me.Radio基礎鉄筋１.Text = ""
            Me.Radio基礎鉄筋２.Text = ""
            Me.Radio基礎無筋１.Text = "○"
            Me.Radio基礎無筋２.Text = ""
            Me.Radio基礎無筋３.Text = ""
            Me.Radio基礎玉石１.Text = ""
            Me.Radio基礎玉石２.Text = ""
            Me.Radio基礎その他.Text = ""
            If Me.Radio基礎2.Checked = False Then
                Me.Radio基礎2.Checked = True
                MessageBox.Show("選択されている基礎仕様は、" & Chr(13) _
                                & "「Ⅱ」ではありません。" & Chr(13) & Chr(13) _
                                & "変更します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Saisyo2Chk = False
            End If
            Exit Sub
        End If
        If Me.Radio基礎無筋２.Checked = True Then
            Me.Radio基礎鉄筋１.Text = ""
            Me.Radio基礎鉄筋２.Text = ""
            Me.Radio基礎無筋１.Text = ""
            Me.Radio基礎無筋２.Text = "○"
            Me.Radio基礎無筋３.Text = ""
            Me.Radio基礎玉石１.Text = ""
            Me.Radio基礎玉石２.Text = ""
            Me.Radio基礎その他.Text = ""
            If Me.Radio基礎2.Checked = False Then
                Me.Radio基礎2.Checked = True
                MessageBox.Show("選択されている基礎仕様は、" & Chr(13) _
                                & "「Ⅱ」ではありません。" & Chr(13) & Chr(13) _
                                & "変更します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Saisyo2Chk = False
            End If
            Exit Sub
        End If
        If Me.Radio基礎無筋３.Checked = True Then
            Me.Radio基礎鉄筋１.Text = ""
            Me.Radio基礎鉄筋２.Text = ""
            Me.Radio基礎無筋１.Text = ""
            Me.Radio基礎無筋２.Text = ""
            Me.Radio基礎無筋３.Text = "○"
            Me.Radio基礎玉石１.Text = ""
            Me.Radio基礎玉石２.Text = ""
            Me.Radio基礎その他.Text = ""
            If Me.Radio基礎3.Checked = False Then
                Me.Radio基礎3.Checked = True
                MessageBox.Show("選択されている基礎仕様は、" & Chr(13) _
                                & "「Ⅲ」ではありません。" & Chr(13) & Chr(13) _
                                & "変更します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Saisyo2Chk = False
            End If
            Exit Sub
        End If
        If Me.Radio基礎玉石１.Checked = True Then
            Me.Radio基礎鉄筋１.Text = ""
            Me.Radio基礎鉄筋２.Text = ""
            Me.Radio基礎無筋１.Text = ""
            Me.Radio基礎無筋２.Text = ""
            Me.Radio基礎無筋３.Text = ""
            Me.Radio基礎玉石１.Text = "○"
            Me.Radio基礎玉石２.Text = ""
            Me.Radio基礎その他.Text = ""
            If Me.Radio基礎2.Checked = False Then
                Me.Radio基礎2.Checked = True
                MessageBox.Show("選択されている基礎仕様は、" & Chr(13) _
                                & "「Ⅱ」ではありません。" & Chr(13) & Chr(13) _
                                & "変更します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Saisyo2Chk = False
            End If
            Exit Sub
        End If
        If Me.Radio基礎玉石２.Checked = True Then
            Me.Radio基礎鉄筋１.Text = ""
            Me.Radio基礎鉄筋２.Text = ""
            Me.Radio基礎無筋１.Text = ""
            Me.Radio基礎無筋２.Text = ""
            Me.Radio基礎無筋３.Text = ""
            Me.Radio基礎玉石１.Text = ""
            Me.Radio基礎玉石２.Text = "○"
            Me.Radio基礎その他.Text = ""
            If Me.Radio基礎3.Checked = False Then
                Me.Radio基礎3.Checked = True
                MessageBox.Show("選択されている基礎仕様は、" & Chr(13) _
                                & "「Ⅲ」ではありません。" & Chr(13) & Chr(13) _
                                & "変更します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Saisyo2Chk = False
            End If
            Exit Sub
        End If
        ' その他 is tested last, and if none of the eight radios is checked the handler returns
        ' without touching any caption or grade.
        If Me.Radio基礎その他.Checked = True Then
            Me.Radio基礎鉄筋１.Text = ""
            Me.Radio基礎鉄筋２.Text = ""
            Me.Radio基礎無筋１.Text = ""
            Me.Radio基礎無筋２.Text = ""
            Me.Radio基礎無筋３.Text = ""
            Me.Radio基礎玉石１.Text = ""
            Me.Radio基礎玉石２.Text = ""
            Me.Radio基礎その他.Text = "○"
            If Me.Radio基礎3.Checked = False Then
                Me.Radio基礎3.Checked = True
                MessageBox.Show("選択されている基礎仕様は、" & Chr(13) _
                                & "「Ⅲ」ではありません。" & Chr(13) & Chr(13) _
                                & "変更します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Saisyo2Chk = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Marks the checked terrain radio with "○" and blanks the other three. The ElseIf chain stops
    ''' at the first checked one, and if none is checked the captions are left as they were. No skip
    ''' flag is used here, so every call reapplies the marks.
    ''' </summary>
    Private Sub Radio地形_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio地形平坦.CheckedChanged, Radio地形がけ１.CheckedChanged, Radio地形がけ２.CheckedChanged, Radio地形がけ３.CheckedChanged

        If Me.Radio地形平坦.Checked = True Then
            Me.Radio地形平坦.Text = "○"
            Me.Radio地形がけ１.Text = ""
            Me.Radio地形がけ２.Text = ""
            Me.Radio地形がけ３.Text = ""
        ElseIf Me.Radio地形がけ１.Checked = True Then
            Me.Radio地形平坦.Text = ""
            Me.Radio地形がけ１.Text = "○"
            Me.Radio地形がけ２.Text = ""
            Me.Radio地形がけ３.Text = ""
        ElseIf Me.Radio地形がけ２.Checked = True Then
            Me.Radio地形平坦.Text = ""
            Me.Radio地形がけ１.Text = ""
            Me.Radio地形がけ２.Text = "○"
            Me.Radio地形がけ３.Text = ""
        ElseIf Me.Radio地形がけ３.Checked = True Then
            Me.Radio地形平坦.Text = ""
            Me.Radio地形がけ１.Text = ""
            Me.Radio地形がけ２.Text = ""
            Me.Radio地形がけ３.Text = "○"
        End If

    End Sub
    ''' <summary>
    ''' Uses the same marking scheme for the five ground radios, again leaving every caption
    ''' unchanged when none of them is checked.
    ''' </summary>
    Private Sub Radio地盤_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio地盤良い.CheckedChanged, Radio地盤普通.CheckedChanged, Radio地盤悪い１.CheckedChanged, Radio地盤悪い２.CheckedChanged, Radio地盤悪い３.CheckedChanged

        If Me.Radio地盤良い.Checked = True Then
            Me.Radio地盤良い.Text = "○"
            Me.Radio地盤普通.Text = ""
            Me.Radio地盤悪い１.Text = ""
            Me.Radio地盤悪い２.Text = ""
            Me.Radio地盤悪い３.Text = ""
        ElseIf Me.Radio地盤普通.Checked = True Then
            Me.Radio地盤良い.Text = ""
            Me.Radio地盤普通.Text = "○"
            Me.Radio地盤悪い１.Text = ""
            Me.Radio地盤悪い２.Text = ""
            Me.Radio地盤悪い３.Text = ""
        ElseIf Me.Radio地盤悪い１.Checked = True Then
            Me.Radio地盤良い.Text = ""
            Me.Radio地盤普通.Text = ""
            Me.Radio地盤悪い１.Text = "○"
            Me.Radio地盤悪い２.Text = ""
            Me.Radio地盤悪い３.Text = ""
        ElseIf Me.Radio地盤悪い２.Checked = True Then
            Me.Radio地盤良い.Text = ""
            Me.Radio地盤普通.Text = ""
            Me.Radio地盤悪い１.Text = ""
            Me.Radio地盤悪い２.Text = "○"
            Me.Radio地盤悪い３.Text = ""
        ElseIf Me.Radio地盤悪い３.Checked = True Then
            Me.Radio地盤良い.Text = ""
            Me.Radio地盤普通.Text = ""
            Me.Radio地盤悪い１.Text = ""
            Me.Radio地盤悪い２.Text = ""
            Me.Radio地盤悪い３.Text = "○"
        End If

    End Sub
End Class
