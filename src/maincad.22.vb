' Handles two menu commands on the main CAD form that work on the display-coordinate range. One
' clears every drawing record lying outside that range. The other erases a user-entered range
' line. The range comes from KyokaiData when its (1,0) cell holds the marker 1000, otherwise from
' the square limit HyojiZahyo. Deleted records are zeroed in place in CadData, then DataSeiri and
' GamenSaihyoji are called and HozonCHK is set True so the unsaved-changes prompt appears next
' time.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 範囲外削除ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 表示座標範囲外削除ToolStripMenuItem.Click
        Dim i As Integer
        Dim LineCnt As Integer = 0
        Dim CurCnt As Integer = 0
        Dim KaseBunMokutekiLine As Integer = 0
        Dim Kaku3Hantei As Integer = 0
        Dim Kaku4Hantei As Integer = 0
        Dim Xmin As Single = 0
        Dim Xmax As Single = 0
        Dim Ymin As Single = 0
        Dim Ymax As Single = 0

        ' Floor counts are captured before any deletion. The final reports compare them with
        ' Kaku4Count and Kaku3Count after DataSeiri and GamenSaihyoji have run, so a difference
        ' shows only if those calls change the counts.
        Kaku4Hantei = Kaku4Count
        Kaku3Hantei = Kaku3Count

        If LineCount = 0 Then Exit Sub

        ' HozonCHK True means edits are unsaved, and answering No cancels before anything is
        ' changed.
        If HozonCHK = True Then
            If MessageBox.Show("現在の入力内容が保存されていません。" & vbCr & "安全のため、保存してされた方が良いでしょう。" & vbCr & vbCr & "このまま操作を、継続しますか？", "確認", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
            Else
                Exit Sub
            End If
        End If

        ' The clicked item's Tag selects the mode. Tag 1 clears records outside the range, and tag
        ' 2 has no steps of its own.
        Select Case sender.tag
            Case 1  '罫線内だけ残す

                ' A hidden range line is switched on and redrawn first, so the user confirms
                ' against the visible frame. Declining exits before the delete confirmation.
                If 表示座標範囲線表示ToolStripMenuItem.Checked = False Then
                    表示座標範囲線表示ToolStripMenuItem.Checked = True
                    Call GamenSaihyoji()

                    If MessageBox.Show("表示した枠線で、作業します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                    Else
                        Exit Sub
                    End If
                End If

                ' Button2 (No) is the default, so pressing Enter cancels the deletion.
                If MessageBox.Show("全階、表示座標範囲外の全てのＤＡＴＡを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", _
               MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub

                ' The marker 1000 in KyokaiData(1,0) means a range line was entered. Rows 1 to 4
                ' hold its segments, with X in columns 1 and 3 and Y in columns 2 and 4.
                If KyokaiData(1, 0) = 1000 Then ' 最小最大確認
                    For i = 1 To 4
                        ' The comparisons run opposite to the names: Xmin and Ymin end as the
                        ' largest values, and Xmax and Ymax as the smallest. For example, row 1
                        ' from (0,0) to (100,50) gives Xmin 100, Xmax 0, Ymin 50 and Ymax 0.
                        If i = 1 Then
                            Xmin = Val(KyokaiData(1, 1))
                            Xmax = Val(KyokaiData(1, 1))
                            Ymin = Val(KyokaiData(1, 2))
                            Ymax = Val(KyokaiData(1, 2))

                            If Xmin < Val(KyokaiData(1, 3)) Then Xmin = Val(KyokaiData(1, 3))
                            If Xmax > Val(KyokaiData(1, 3)) Then Xmax = Val(KyokaiData(1, 3))
                            If Ymin < Val(KyokaiData(1, 4)) Then Ymin = Val(KyokaiData(1, 4))
                            If Ymax > Val(KyokaiData(1, 4)) Then Ymax = Val(KyokaiData(1, 4))
                        Else

                            If Xmin < Val(KyokaiData(i, 1)) Then Xmin = Val(KyokaiData(i, 1))
                            If Xmax > Val(KyokaiData(i, 1)) Then Xmax = Val(KyokaiData(i, 1))
                            If Xmin < Val(KyokaiData(i, 3)) Then Xmin = Val(KyokaiData(i, 3))
                            If Xmax > Val(KyokaiData(i, 3)) Then Xmax = Val(KyokaiData(i, 3))

                            If Ymin < Val(KyokaiData(i, 2)) Then Ymin = Val(KyokaiData(i, 2))
                            If Ymax > Val(KyokaiData(i, 2)) Then Ymax = Val(KyokaiData(i, 2))
                            If Ymin < Val(KyokaiData(i, 4)) Then Ymin = Val(KyokaiData(i, 4))
                            If Ymax > Val(KyokaiData(i, 4)) Then Ymax = Val(KyokaiData(i, 4))
                        End If

                    Next
                    KaseBunMokutekiLine = 0
                    CurCnt = 0

                    ' The loop includes index LineCount. A record is cleared if any of X1, X3, Y2
                    ' or Y4 lies strictly outside the bounds, and only when all four pass does
                    ' GoTo skip it. With the bounds above, X1 of 150 exceeds Xmin 100 and is
                    ' cleared, while exactly 100 is kept.
                    For LineCnt = 0 To LineCount

                        If (Val(CadData(LineCnt, 1)) > Xmin) Or (Val(CadData(LineCnt, 1)) < Xmax) Then
                        Else
                            If (Val(CadData(LineCnt, 3)) > Xmin) Or (Val(CadData(LineCnt, 3)) < Xmax) Then
                            Else
                                If (Val(CadData(LineCnt, 2)) > Ymin) Or (Val(CadData(LineCnt, 2)) < Ymax) Then
                                Else
                                    If (Val(CadData(LineCnt, 4)) > Ymin) Or (Val(CadData(LineCnt, 4)) < Ymax) Then
                                    Else
                                        GoTo Laoxlabel
                                    End If
                                End If
                            End If
                        End If

                        '範囲外　みつけた
                        KaseBunMokutekiLine = KaseBunMokutekiLine + 1
                        ' Types 2, 10, 21, 5 and 51 are counted only in KaseBunMokutekiLine. Every
                        ' other cleared type also adds to CurCnt, which drives the wall and other
                        ' report.
                        If (CadData(LineCnt, 0) = 2) Or (CadData(LineCnt, 0) = 10) Or (CadData(LineCnt, 0) = 21) _
                            Or (CadData(LineCnt, 0) = 5) Or (CadData(LineCnt, 0) = 51) Then
                        Else
                            CurCnt = CurCnt + 1
                        End If

                        ' Setting all 16 columns to zero, including the type in column 0, is how a
                        ' record is removed. Rows are not shifted here.
                        For i = 0 To 15
                            CadData(LineCnt, i) = 0
                        Next i

Laoxlabel:
                    Next LineCnt

                Else '------------------------------------------------------------------------------
                    KaseBunMokutekiLine = 0
                    CurCnt = 0
                    For LineCnt = 0 To LineCount

                        ' Without a range line, the kept area is a square around the origin with
                        ' half-width HyojiZahyo. With HyojiZahyo 500, a Y2 of -600 has absolute
                        ' value 600 and is cleared, but exactly 500 is kept.
                        If (Math.Abs(CadData(LineCnt, 1)) > HyojiZahyo) Or (Math.Abs(CadData(LineCnt, 2)) > HyojiZahyo) _
                            Or (Math.Abs(CadData(LineCnt, 3)) > HyojiZahyo) Or (Math.Abs(CadData(LineCnt, 4)) > HyojiZahyo) Then  '-------------------範囲外　みつけた
                            KaseBunMokutekiLine = KaseBunMokutekiLine + 1

                            If (CadData(LineCnt, 0) = 2) Or (CadData(LineCnt, 0) = 10) Or (CadData(LineCnt, 0) = 21) _
                            Or (CadData(LineCnt, 0) = 5) Or (CadData(LineCnt, 0) = 51) Then
                            Else
                                CurCnt = CurCnt + 1
                            End If

                            For i = 0 To 15
                                CadData(LineCnt, i) = 0
                            Next
                        End If
                    Next
                End If

                ' The data is flagged as unsaved before it is reorganised and redrawn.
                HozonCHK = True
                Call DataSeiri()
                GamenSaihyoji()

                ' A zero total means no record of any type matched, so the per-type and floor
                ' messages are skipped.
                If KaseBunMokutekiLine = 0 Then
                    MessageBox.Show("該当する床・壁・その他ＤＡＴＡはありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    If CurCnt = 0 Then
                        MessageBox.Show("該当する壁・その他ＤＡＴＡはありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("該当する壁・その他ＤＡＴＡが存在しましたので、" & vbCr & vbCr & CurCnt & " 箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                    ' Floor deletions are reported as the drop from the counts captured at the
                    ' start.
                    If Kaku4Hantei = Kaku4Count Then
                        MessageBox.Show("該当する四角床関連ＤＡＴＡはありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("該当する四角床関連ＤＡＴＡが存在しましたので、" & vbCr & vbCr & Kaku4Hantei - Kaku4Count & " 箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                    If Kaku3Hantei = Kaku3Count Then
                        MessageBox.Show("該当する三角床関連ＤＡＴＡはありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("該当する三角床関連ＤＡＴＡが存在しましたので、" & vbCr & vbCr & Kaku3Hantei - Kaku3Count & " 箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

            ' Tag 2 does nothing here, but the undo menu item and toolbar button below are still
            ' disabled.
            Case 2

        End Select

        戻るToolStripMenuItem.Enabled = False : ToolStrip戻る.Enabled = False

    End Sub

    Private Sub 表示座標範囲線削除ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 表示座標範囲線削除ToolStripMenuItem.Click
        Dim i As Integer, j As Integer


        ' Without the 1000 marker there is no entered range line to remove.
        If KyokaiData(1, 0) <> 1000 Then
            MessageBox.Show("入力された表示座標範囲線は、有りません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If 表示座標範囲線表示ToolStripMenuItem.Checked = False Then
            表示座標範囲線表示ToolStripMenuItem.Checked = True
            Call GamenSaihyoji()
        End If

        If MessageBox.Show("入力した表示座標範囲線を、削除します。" & vbCr & vbCr & "今後は、「環境設定」の" & vbCr & "「表示座標範囲の設定」に登録された距離で、" & vbCr & "判断します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
          MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
        Else
            Exit Sub
        End If

        ' Zeroing the whole 5 by 5 array also clears the 1000 marker, so later range deletions
        ' fall back to HyojiZahyo.
        For i = 0 To 4
            For j = 0 To 4
                KyokaiData(i, j) = 0
            Next j
        Next i

        表示座標範囲線表示ToolStripMenuItem.Checked = True
        表示座標範囲線表示ToolStripMenuItem.Enabled = True : 表示座標範囲線削除ToolStripMenuItem.Enabled = False
        ' HozonCHK flags the removed range line as unsaved before the redraw.
        HozonCHK = True
        Call GamenSaihyoji()
    End Sub


End Class
