' Exports the drawing as WEE2012 data from a menu command. It first checks that the foundation
' radio buttons agree and that PTypeChk permits output. It then counts, per floor, the type 300
' lines and the type 4, 6 and 74 items in CadData, and stops unless every floor up to Kaidate has
' what the method in TaiShindanKOHO needs. Optionally it deletes walls outside each floor's
' perimeter. Each point test sets ZahyoX1..ZahyoY2 and MMKai, calls 多角形点内外, then reads
' ZahyoGaiChk. It also checks that each upper floor's type 300 lines stay inside the floor below
' before calling 名前保存操作2.
Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form
#Region "リボン操作"
    'WEEデータ出力ToolStripMenuButton操作------------------------------------------------------------------------------
    Private Sub WEEデータ出力ToolStripMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WEEデータ出力ToolStripMenu.Click
        ' 体験時 警告後無条件終了

        Dim Cut4 As Integer = 0
        ' Cut100, Cut3, Cut11 and Cut2 are per-floor counters indexed 1 to 3 by the floor number
        ' stored in CadData column 8; index 0 is never used.
        Dim Cut11() As Object
        Dim Cut2() As Object
        Dim Cut3() As Object
        Dim Kai As Integer = 0
        Dim kai_ As Integer = 0
        Dim Cut6 As Integer
        Dim Cut7 As Integer = 0
        ' Cut200 is a flag set to 1 when a check found something, deciding whether the user is
        ' asked to continue.
        Dim Cut200 As Integer = 0
        Dim Cut100() As Object
        Dim i As Integer = 0

        ' Each foundation form allows only certain specifications, and an empty Case body means
        ' the pair is accepted. For example, Radio基礎2 with Radio基礎玉石１ passes, while Radio基礎1 with
        ' anything but Radio基礎鉄筋１ ends the export.
        Select Case True
            Case Radio基礎1.Checked And Radio基礎鉄筋１.Checked
            Case Radio基礎2.Checked And (Radio基礎鉄筋２.Checked Or Radio基礎無筋１.Checked Or Radio基礎無筋２.Checked Or Radio基礎玉石１.Checked)
            Case Radio基礎3.Checked And (Radio基礎無筋３.Checked Or Radio基礎玉石２.Checked Or Radio基礎その他.Checked)
            Case Else
                MessageBox.Show("基礎仕様と、基礎形式で、違いが生じています。" & vbCr & vbCr & "保存を中止します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
        End Select

        ReDim Cut100(3) : ReDim Cut3(3) : ReDim Cut11(3) : ReDim Cut2(3)

        If PTypeChk = 1 Then MessageBox.Show("体験版なので、出力できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        ' Pswkakunin1 is expected to leave PTypeChk at 10 when output is allowed; any other value
        ' afterwards ends the export silently.
        If PTypeChk <> 1 Then Call Pswkakunin1()
        If PTypeChk <> 10 Then Exit Sub

        'WEE2012 線数が０の時実行しない--------------------------------------------------------------------
        If LineCount > 0 Then
            For Kai = 1 To LineCount
                ' For type 74 or 75 rows, a segment whose X and Y both differ is diagonal. This
                ' only shows a notice and does not stop the export.
                If CadData(Kai, 0) = 74 Or CadData(Kai, 0) = 75 Then
                    If CadData(Kai, 1) <> CadData(Kai, 3) And CadData(Kai, 2) <> CadData(Kai, 4) Then GoTo errBunki
                End If
            Next
        End If
        GoTo errBunkiSkip
errBunki:
        MessageBox.Show("独立柱に、斜め方向の垂壁・腰壁があっても" & vbCr & "WEE2012では、耐力に加算しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
errBunkiSkip:
        '101 先付宣言 MM1～MM3---------------------------------------------------------------------------------------------------------------------------------

        '102 布基礎 基礎高・基礎幅
        Cut100(1) = 0 : Cut100(2) = 0 : Cut100(3) = 0
        ' Nothing is counted or exported when the drawing has no lines.
        If LineCount = 0 Then Exit Sub

        ' Each counter stops at its cap (50 here, 200 for Cut3, 100 for Cut11). Only whether a
        ' count is above zero is used later, so the caps never change the outcome.
        For Kai = 1 To LineCount
            '100 布基礎 ※赤色,長さ300以上が対象
            If CadData(Kai, 8) = 1 And CadData(Kai, 0) = 300 Then
                If Cut100(1) = 50 Then GoTo errSkip1 Else Cut100(1) = Cut100(1) + 1
            ElseIf CadData(Kai, 8) = 2 And CadData(Kai, 0) = 300 Then
                If Cut100(2) = 50 Then GoTo errSkip1 Else Cut100(2) = Cut100(2) + 1
            ElseIf CadData(Kai, 8) = 3 And CadData(Kai, 0) = 300 Then
                If Cut100(3) = 50 Then GoTo errSkip1 Else Cut100(3) = Cut100(3) + 1
            End If
errSkip1:
        Next

        '106基礎玉石
        Cut3(1) = 0 : Cut3(2) = 0 : Cut3(3) = 0

        For Kai = 1 To LineCount
            '3 点P ※灰色
            If CadData(Kai, 8) = 1 And CadData(Kai, 0) = 4 Then
                If Cut3(1) = 200 Then GoTo errSkip4 Else Cut3(1) = Cut3(1) + 1
            ElseIf CadData(Kai, 8) = 2 And CadData(Kai, 0) = 4 Then
                If Cut3(2) = 200 Then GoTo errSkip4 Else Cut3(2) = Cut3(2) + 1
            ElseIf CadData(Kai, 8) = 3 And CadData(Kai, 0) = 4 Then
                If Cut3(3) = 200 Then GoTo errSkip4 Else Cut3(3) = Cut3(3) + 1
            End If
errSkip4:
        Next

        '107束石基礎
        If TaiShindanKOHO <> 2 Then '20150209 計算法 土台無し
        Else
            Cut11(1) = 0 : Cut11(2) = 0 '2015/06/08 add

            Cut11(3) = 0
            For Kai = 1 To LineCount
                '11 点Ｐ円形 ※黄色
                If CadData(Kai, 8) = 1 And CadData(Kai, 0) = 6 Then
                    If Cut11(1) = 100 Then GoTo errSkip10 Else Cut11(1) = Cut11(1) + 1
                ElseIf CadData(Kai, 8) = 2 And CadData(Kai, 0) = 6 Then
                    If Cut11(2) = 100 Then GoTo errSkip10 Else Cut11(2) = Cut11(2) + 1
                ElseIf CadData(Kai, 8) = 3 And CadData(Kai, 0) = 6 Then
                    If Cut11(3) = 100 Then GoTo errSkip10 Else Cut11(3) = Cut11(3) + 1
                End If
errSkip10:
            Next

            Cut2(1) = 0 : Cut2(2) = 0 : Cut2(3) = 0

            For Kai = 1 To LineCount
                '2 柱P ※橙色
                If CadData(Kai, 8) = 1 And CadData(Kai, 0) = 74 Then
                    If Cut2(1) = 50 Then GoTo errSkip3 Else Cut2(1) = Cut2(1) + 1
                ElseIf CadData(Kai, 8) = 2 And CadData(Kai, 0) = 74 Then
                    If Cut2(2) = 50 Then GoTo errSkip3 Else Cut2(2) = Cut2(2) + 1
                ElseIf CadData(Kai, 8) = 3 And CadData(Kai, 0) = 74 Then
                    If Cut2(3) = 50 Then GoTo errSkip3 Else Cut2(3) = Cut2(3) + 1
                End If
errSkip3:
            Next
        End If
        階上ＤＡＴＡ削除() '20150329 add

        '集計の後、出力の有無の確認
        If MessageBox.Show("出力するデータは、Wee2012 Ver1.2.0 用のものです。" & vbCr & vbCr & _
        "「建物概要」の「Wee2012 Version」は、" & vbCr & "「1.2.0 」で固定となりますし、拡張子は、「.W12」で表示します。" & vbCr & vbCr & _
        "Wee2012  Ver2 以上で使用する場合、以前のＤＡＴＡとして、" & vbCr & "読み込んで下さい。" & vbCr & vbCr & _
        "出力を続けますか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
        Else : Exit Sub
        End If

        ' Kaidate 0, 1 and 2 mean one, two and three storeys, and each floor up to Kaidate+1 must
        ' pass. For method 2, a floor needs a type 300 line plus at least one type 4, 6 or 74
        ' item. If no line matches, control falls into DataNashi.
        If TaiShindanKOHO = 2 Then
            If Kaidate = 0 And Cut100(1) > 0 And (Cut11(1) > 0 Or Cut2(1) > 0 Or Cut3(1) > 0) Then GoTo DataAri
            If Kaidate = 1 And Cut100(1) > 0 And Cut100(2) > 0 And (Cut11(1) > 0 Or Cut2(1) > 0 Or Cut3(1) > 0) And (Cut11(2) > 0 Or Cut2(2) > 0 Or Cut3(2) > 0) Then GoTo DataAri
            If Kaidate = 2 And Cut100(1) > 0 And Cut100(2) > 0 And Cut100(3) > 0 And (Cut11(1) > 0 Or Cut2(1) > 0 Or Cut3(1) > 0) And (Cut11(2) > 0 Or Cut2(2) > 0 Or Cut3(2) > 0) And (Cut11(3) > 0 Or Cut2(3) > 0 Or Cut3(3) > 0) Then GoTo DataAri
        Else '計算法 布基礎
            ' For other methods each floor needs both a type 300 line and a type 4 item. For
            ' example, with Kaidate = 1 and floor 2 lacking type 4 items, Cut3(2) = 0 leads to
            ' DataNashi.
            If Kaidate = 0 And (Cut100(1) = 0 Or Cut3(1) = 0) Then GoTo DataNashi ' 1階建
            If Kaidate = 1 And (Cut100(1) = 0 Or Cut3(1) = 0 Or Cut100(2) = 0 Or Cut3(2) = 0) Then GoTo DataNashi '2階建
            If Kaidate = 2 And (Cut100(1) = 0 Or Cut3(1) = 0 Or Cut100(2) = 0 Or Cut3(2) = 0 Or Cut100(3) = 0 Or Cut3(3) = 0) Then GoTo DataNashi '3階建
            GoTo DataAri
        End If
DataNashi:
        If TaiShindanKOHO = 2 Then
            MessageBox.Show("各階の外周ライン及び柱・垂れ壁等で、" & vbCr & "入力されていないＤＡＴＡがあります。" & vbCr & vbCr & "全ての階で、ＤＡＴＡ入力後、" & vbCr & "もう一度、実行してください。" & vbCr & vbCr & "出力しないで終了します。" & vbCr, "耐震ＤＡＴＡ出力確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            MessageBox.Show("各階の外周ライン及び壁で、入力されていないＤＡＴＡがあります。" & vbCr & _
                               "全ての階で、ＤＡＴＡ入力後、もう一度、実行してください。" & vbCr & vbCr & _
                               "出力しないで終了します。" & vbCr, _
                               "耐震ＤＡＴＡ出力確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Exit Sub
DataAri:

        '***** 外周ライン外の壁等　削除 ***** '追加20150204
        Select Case MessageBox.Show("外周ライン外の壁等を探して、削除しますか？" & vbCr & vbCr & "はい" & ChrW(12288) & ChrW(12288) & ChrW(12288) & "：探して削除" & vbCr & _
                        "いいえ" & ChrW(12288) & ChrW(12288) & "：探さないで続行" & vbCr & "キャンセル：「WEE2012データ出力」を中止する" & vbCr & vbCr & _
    "「探して削除」の場合" & vbCr & "予定外部分で、壁等が削除されるかもしれません。" & vbCr & "必ず、今の状態を保存してから、操作してください。" & vbCr & _
                        "＜注意＞" & vbCr & "斜め方向外周ラインに対して、斜め方向壁の確認が" & vbCr & "正確で無い場合があります。", "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            ' MessageBox.Show returns a DialogResult, and Yes and No have the values 6 and 7;
            ' Cancel or closing the dialog ends the export.
            Case Is = 6 'Yes
            Case Is = 7 'No
                GoTo skipCut200I
            Case Else
                Exit Sub
        End Select

        KabeData1Count = 0
        KabeData2Count = 0
        KabeData3Count = 0
        Cut200 = 0
        ' MMKai is set to the floor being checked so that 多角形点内外 tests against that floor's own
        ' perimeter.
        For kai_ = 1 To 3
            MMKai = kai_
            Cut4 = 0
            ' Before any deletion, the floor's type 4, 6 and 74 rows (30 columns each) are copied
            ' into KabeData1, 2 or 3, with the row count kept in the matching Count field.
            For Kai = 1 To LineCount
                If (CadData(Kai, 0) = 4 Or CadData(Kai, 0) = 6 Or CadData(Kai, 0) = 74) And CadData(Kai, 8) = kai_ Then
                    If kai_ = 1 Then
                        Cut4 += 1
                        For i = 0 To 29
                            KabeData1(Cut4, i) = CadData(Kai, i)
                        Next
                    ElseIf kai_ = 2 Then
                        Cut4 += 1
                        For i = 0 To 29
                            KabeData2(Cut4, i) = CadData(Kai, i)
                        Next
                    ElseIf kai_ = 3 Then
                        Cut4 += 1
                        For i = 0 To 29
                            KabeData3(Cut4, i) = CadData(Kai, i)
                        Next
                    End If
                End If
            Next
            If kai_ = 1 Then
                KabeData1Count = Cut4
            ElseIf kai_ = 2 Then
                KabeData2Count = Cut4
            ElseIf kai_ = 3 Then
                KabeData3Count = Cut4
            End If
            Cut4 = 0
            ' The scan restarts from KabeNumber each pass and jumps to the next matching row. A
            ' type 6 item is a single point, so both ends take its first coordinate pair. Exit Do
            ' happens when no match remains or the last line was tested.
            KabeNumber = 1 : Do
                For Kai = KabeNumber To LineCount
                    If (CadData(Kai, 0) = 4 Or CadData(Kai, 0) = 6 Or CadData(Kai, 0) = 74) And CadData(Kai, 8) = kai_ Then
                        KabeNumber = Kai
                        ZahyoX1 = CadData(KabeNumber, 1) : ZahyoY1 = CadData(KabeNumber, 2)
                        If CadData(Kai, 0) = 6 Then ZahyoX2 = CadData(KabeNumber, 1) : ZahyoY2 = CadData(KabeNumber, 2) Else ZahyoX2 = CadData(KabeNumber, 3) : ZahyoY2 = CadData(KabeNumber, 4)
                        GoTo KabeRoop
                    End If
                Next
                Exit Do
KabeRoop:
                ' ZahyoGaiChk must be cleared before each call, because only a true value set by
                ' 多角形点内外 marks the item as outside.
                ZahyoGaiChk = False '外周ライン外の壁判定追加20150204
                多角形点内外()
                If ZahyoGaiChk Then '外周ライン外の壁判定追加20150204
                    Cut4 += 1
                    For i = 0 To 29
                        ' An outside row is blanked in place rather than removed, so row indices
                        ' stay valid for the rest of the scan. Its type becomes 0, so later passes
                        ' skip it. DataSeiri and GamenSaihyoji run only after the whole floor has
                        ' been scanned.
                        CadData(KabeNumber, i) = 0
                    Next
                End If
                If KabeNumber = LineCount Then Exit Do
                KabeNumber += 1
            Loop
            DataSeiri()
            GamenSaihyoji()

            ' When nothing was deleted on a floor, its copied count is cleared, so KabeData rows
            ' count only for floors that lost items.
            If Cut4 = 0 Then
                If kai_ = 1 Then
                    KabeData1Count = 0
                ElseIf kai_ = 2 Then
                    KabeData2Count = 0
                ElseIf kai_ = 3 Then
                    KabeData3Count = 0
                End If
            Else
                MessageBox.Show(kai_ & " 階、外周ライン外の壁等を、" & Cut4 & " 箇所　削除しました。" & vbCr & vbCr & _
                "内容は、「壁入力」画面で、" & vbCr & "「表示」「外周ライン外ＤＡＴＡ削除確認」または" & vbCr & _
                "上段「外周ライン外ＤＡＴＡ削除確認」ボタン（白丸緑下地）" & vbCr & "で、確認できます。" & vbCr & vbCr & _
                    "グレーで表示される壁等は、修正または保存できません。" & vbCr & "今までの内容を修正する場合は、再度、読込が必要です。。" & vbCr & vbCr & _
                    "削除された斜め壁の場合、" & vbCr & "操作説明書＜ワンポイント＞の修正が、適当と思われます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Cut200 = 1
            End If

            ' The loop ends at the top floor for Kaidate (floor Kaidate+1). Cut200 is never reset
            ' between floors, so a deletion on any lower floor still leads to the continue prompt
            ' rather than the no-data notice.
            If Kaidate = 0 Then
                If kai_ = 1 Then
                    If Cut200 = 1 Then Exit For Else GoTo skipCut200I
                End If
            ElseIf Kaidate = 1 Then
                If kai_ = 2 Then
                    If Cut200 = 1 Then Exit For Else GoTo skipCut200I
                End If
            ElseIf Kaidate = 2 Then
                If kai_ = 3 Then
                    If Cut200 = 1 Then Exit For Else GoTo skipCut200I
                End If
            End If
        Next

        If MessageBox.Show("「WEE2012データ出力」を続けますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
        Else : Exit Sub
        End If

        GoTo skipCut200E
skipCut200I:
        MessageBox.Show("外周ライン外のＤＡＴＡは、存在していません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
skipCut200E:
        '****************************

        '***** WEE2012表示のために　ファイル名の保存時の表示にとばす操作 *****
        Cut6 = 0
        ' KankyoSettei(497) counts how often this notice has been shown and is stored back as
        ' text. For example, a stored "0" becomes 1 and the message says 2 more times. Cancel
        ' stores 5, so the value is never below 3 again and the notice is not shown.
        If Val(KankyoSettei(497)) < 3 Then
            Cut6 = Val(KankyoSettei(497))
            Cut6 = Cut6 + 1
            KankyoSettei(497) = CStr(Cut6)

            If MessageBox.Show("今回の出力データは、Wee2012 Ver1.2.0 のものです。" & vbCr & vbCr & "Wee2012  Ver2 以上で使用する場合、" & vbCr & "Wee2012の「開く」で表示されるフォーム右下" & vbCr & "「Wee2012ファイル」▼より、「旧Weeファイル」選択で" & vbCr & "拡張子W12のファイルが、読込可能となります。" & vbCr & vbCr & "あと " & 3 - Cut6 & " 回表示します。" & vbCr & _
                      "表示しなくてよい場合は、「キャンセル」して下さい。", _
                                    "注意", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
            Else
                KankyoSettei(497) = 5
            End If
        End If
        '****************************

        '101 先付宣言 MM1～MM3---------------------------------------------------------------------------------------------------------------------------------
        If Kaidate = 0 Then GoTo Skip101

        Cut200 = 0
        For kai_ = 2 To 3
            ' Each type 300 line on floor kai_ is tested against the perimeter of the floor below,
            ' so MMKai is one less than the floor number.
            MMKai = kai_ - 1 ' 中間
            Cut7 = 1
            Do
                For Kai = Cut7 To LineCount
                    If CadData(Kai, 0) = 300 And CadData(Kai, 8) = kai_ Then
                        Cut7 = Kai
                        ZahyoX1 = CadData(Cut7, 1) : ZahyoY1 = CadData(Cut7, 2)
                        ZahyoX2 = CadData(Cut7, 3) : ZahyoY2 = CadData(Cut7, 4)
                        GoTo Shin101
                    End If
                Next
                Exit Do
Shin101:
                ' Only the first line found outside triggers a message for a floor. With Kaidate =
                ' 1 the check ends at floor 2. With Kaidate = 2, a floor 2 hit moves on to floor
                ' 3, and a floor 3 hit ends the check.
                ZahyoGaiChk = False
                多角形点内外()
                If ZahyoGaiChk Then
                    Cut200 = 1
                    If kai_ = 2 Then
                        MessageBox.Show("２階の外周ラインが、１階の外周ラインより、" & vbCr & "はみ出ています。" & vbCr & vbCr & "出力しても、Wee2012では、計算不能の" & vbCr & "メッセージが表示されます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        If Kaidate = 1 Then
                            GoTo Shin101Skip
                        ElseIf Kaidate = 2 Then
                            Exit Do
                        End If
                    ElseIf kai_ = 3 Then
                        MessageBox.Show("３階の外周ラインが、２階の外周ラインより、" & vbCr & "はみ出ています。" & vbCr & vbCr & "出力しても、Wee2012では、計算不能の" & vbCr & "メッセージが表示されます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        If Kaidate = 2 Then GoTo Shin101Skip
                    End If
                End If
                If Cut7 = LineCount Then Exit Do
                Cut7 += 1
            Loop
        Next
Shin101Skip:
        ' Cut200 was reset before this check, so the prompt appears only when an upper perimeter
        ' extends past the floor below.
        If Cut200 = 1 Then
            If MessageBox.Show("「WEE2012データ出力」を続けますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
        End If
Skip101:
        名前保存操作2()
        ' HozonTime is cleared once 名前保存操作2 returns.
        HozonTime = 0

    End Sub

#End Region

    End Class
