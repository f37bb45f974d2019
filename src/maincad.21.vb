' Menu handlers of the CAD form that move drawing data, undo such moves and bulk-delete drawing
' items held in the shared CadData table. Deletions scan rows 0 through LineCount and zero every
' column of each row whose column 0 holds the chosen type code and, in most cases, whose column 8
' equals Kaisu. After a deletion the handler sets HozonCHK, calls DataSeiri and then redraws with
' GamenSaihyoji. Moves keep their offset in GentenIDOX and GentenIDOY and apply it through
' GentenIDOALL, and undo negates that same pair and applies it again. The two-point move handler
' reads no coordinates; it only sets mode flags, locks menus and changes the status text.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The clicked item's Tag picks the branch. Tags 1 and 2 set the same state except that
    ''' GenTenIDO_AllCHK becomes True only for tag 1. Any other tag skips the Select and only
    ''' disables the back commands.
    ''' </summary>
    Private Sub データ２点移動ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全ＤＡＴＡ２ToolStripMenuItem.Click, 表示階２ToolStripMenuItem.Click
        '2014/11/26追加
        Select Case sender.tag
            Case 1
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ' The menus, both group boxes and the toolbar buttons are disabled so no other
                ' command can start while points are being picked; nothing in this handler enables
                ' them again.
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip新規作成.Enabled = False       '新規作成ﾒﾆｭｰを使用不能にする
                ToolStrip開く.Enabled = False           '開くﾒﾆｭｰを使用不能にする
                ToolStrip保存.Enabled = False           '上書き保存メニューを使用不能にする
                ToolStrip概要.Enabled = False          '概要メニューを使用不能にする
                ' These flags set up the two-point move mode; GenTenIDO_AllCHK is the only one
                ' whose value depends on the tag.
                GenTenSousaCHK = False
                GenTenIDO_AllCHK = True
                DXF_IdoChk = True
                drawFlag = False

                ' The current status texts are kept in Word1 and Word2 before the pick prompt
                ' overwrites them.
                Word1 = ToolStripStatusLabel1.Text
                Word2 = ToolStripStatusLabel2.Text
                ToolStripStatusLabel1.Text = "　始点を左クリック　　***終了の場合は、右クリック***"
                ToolStripStatusLabel2.Text = "２点移動"
            Case 2
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip新規作成.Enabled = False       '新規作成ﾒﾆｭｰを使用不能にする
                ToolStrip開く.Enabled = False           '開くﾒﾆｭｰを使用不能にする
                ToolStrip保存.Enabled = False           '上書き保存メニューを使用不能にする
                ToolStrip概要.Enabled = False          '概要メニューを使用不能にする
                GenTenSousaCHK = False
                GenTenIDO_AllCHK = False
                DXF_IdoChk = True
                drawFlag = False
                Word1 = ToolStripStatusLabel1.Text
                Word2 = ToolStripStatusLabel2.Text
                ToolStripStatusLabel1.Text = "　始点を左クリック　　***終了の場合は、右クリック***"
                ToolStripStatusLabel2.Text = "２点移動"
        End Select
        戻るToolStripMenuItem.Enabled = False
        ' The back commands are disabled whatever the tag.
        ToolStrip戻る.Enabled = False
    End Sub
    ''' <summary>
    ''' Shifts all data so that the origin lands on a grid point near the first floor's centre,
    ''' moving in whole multiples of GRID * 2, after a confirmation whose default button is No.
    ''' </summary>
    Private Sub 原点自動移動するToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 原点自動移動するToolStripMenuItem.Click
        Dim UpDownIDOX, UpDownIDOY As Single
        Dim Sentaku As Boolean

        UpDownIDOX = 0
        UpDownIDOY = 0

        Sentaku = MessageBox.Show("原点を、１階の中心点に近いグリッド" & vbCr & _
                          "交点に移動します。" & vbCr & vbCr & _
                           "移動距離は、１間／２を基本とし、" & vbCr & _
                           "その倍数の距離となります。" & vbCr & _
                           "例：1820/2 = 910" & vbCr & vbCr & _
                           "これは、グリッドを利用して書かれた" & vbCr & _
                           "ＤＡＴＡで有効です。" & vbCr & vbCr & _
                           "よろしいですか？" & vbCr & vbCr, _
                          "原点移動確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                          MessageBoxDefaultButton.Button2) = DialogResult.No

        ' Sentaku is True when the user answered No, so the handler returns without changing
        ' anything.
        If Sentaku = True Then Exit Sub

        ' The offset is the midpoint of MaxWidthX1(1) and MaxWidthX2(1), and of the Y pair for the
        ' other axis, which the dialog describes as the centre of the first floor.
        UpDownIDOX = (MaxWidthX2(1) + MaxWidthX1(1)) / 2
        UpDownIDOY = (MaxWidthY2(1) + MaxWidthY1(1)) / 2

        ' Nothing is moved only when both offsets are under GRID * 2. If just one axis is small, a
        ' message is shown for that axis and the other axis is still moved below.
        Sentaku = (System.Math.Abs(UpDownIDOX) < GRID * 2) And (System.Math.Abs(UpDownIDOY) < GRID * 2)

        If Sentaku = True Then
            MessageBox.Show("１階の中心点と原点の差が、" & vbCr & _
                            "両方向とも、" & GRID * 2 & "mm未満なので" & vbCr & _
                            "移動しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The both-small case is already excluded, so reaching this test with X small means Y
            ' is large, and the Y message is skipped.
            Sentaku = System.Math.Abs(UpDownIDOX) < GRID * 2

            If Sentaku = True Then
                MessageBox.Show("１階の中心点と原点の差で、" & vbCr & _
                                "Ｘ方向は、" & GRID * 2 & "mm未満なので" & vbCr & _
                                "移動しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                Sentaku = System.Math.Abs(UpDownIDOY) < GRID * 2
                If Sentaku = True Then
                    MessageBox.Show("１階の中心点と原点の差で、" & vbCr & _
                           "Ｙ方向は、" & GRID * 2 & "mm未満なので" & vbCr & _
                           "移動しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

            ' Both offsets are reset so that an axis under the threshold contributes zero rather
            ' than a value left over from an earlier move.
            GentenIDOX = 0
            GentenIDOY = 0

            Sentaku = System.Math.Abs(UpDownIDOX) >= GRID * 2
            If Sentaku = True Then
                If UpDownIDOX < 0 Then
                    ' This rounds to the nearest multiple, with halves going away from zero, and
                    ' flips the sign. With a step of 910 and an offset of -2000: -2000/910 =
                    ' -2.197, minus 0.5 gives -2.697, and Fix truncates toward zero to -2, so the
                    ' result is -2 * -910 = 1820.
                    GentenIDOX = Fix((UpDownIDOX / (GRID * 2)) - 0.5) * (-GRID * 2)
                Else
                    ' With a step of 910 and an offset of 2000: 2000/910 = 2.197, plus 0.5 gives
                    ' 2.697, and Fix gives 2, so the result is 2 * -910 = -1820, which moves the
                    ' centre back toward the origin.
                    GentenIDOX = Fix((UpDownIDOX / (GRID * 2)) + 0.5) * (-GRID * 2)
                End If
            End If

            Sentaku = System.Math.Abs(UpDownIDOY) >= GRID * 2
            If Sentaku = True Then
                If UpDownIDOY < 0 Then
                    GentenIDOY = Fix((UpDownIDOY / (GRID * 2)) - 0.5) * (-GRID * 2)
                Else
                    GentenIDOY = Fix((UpDownIDOY / (GRID * 2)) + 0.5) * (-GRID * 2)
                End If
            End If

            HozonCHK = True    '上書き保存の確認メッセージを表示する。
            ' GenTenIDO_AllCHK is set True before GentenIDOALL applies the offset to the data.
            GenTenIDO_AllCHK = True
            GentenIDOALL()                  '全てのデータを移動する

            ' After the redraw only the third undo item is enabled, and it carries tag 12 in the
            ' undo handler.
            GamenSaihyoji()
            前に戻す３ToolStripMenuItem.Enabled = True
            戻るToolStripMenuItem.Enabled = False
            ToolStrip戻る.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Each undo item reverses a move by negating GentenIDOX and GentenIDOY and running
    ''' GentenIDOALL again. The Tag (10, 11 or 12) only decides which menu item is disabled
    ''' afterwards; all three share the one offset pair.
    ''' </summary>
    Private Sub 移動後前戻ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 前に戻すToolStripMenuItem.Click, 前に戻す２ToolStripMenuItem.Click, 前に戻す３ToolStripMenuItem.Click
        Select Case sender.tag
            Case 10
                '２点移動した場合、前に戻す１
                GentenIDOX = -GentenIDOX
                GentenIDOY = -GentenIDOY
                ' The negated pair returns the data to its place before the last move, provided no
                ' other move has changed GentenIDOX or GentenIDOY since then. The pair now holds
                ' the reverse offset.
                GentenIDOALL()
                ' The item is disabled after use, because running it again would negate the pair
                ' back and reapply the original move.
                GamenSaihyoji()
                前に戻すToolStripMenuItem.Enabled = False
            Case 11
                '２点移動した場合、前に戻す２
                GentenIDOX = -GentenIDOX
                GentenIDOY = -GentenIDOY
                GentenIDOALL()
                GamenSaihyoji()
                前に戻す２ToolStripMenuItem.Enabled = False
            Case 12
                '原点自動      前に戻す
                GentenIDOX = -GentenIDOX
                GentenIDOY = -GentenIDOY
                GentenIDOALL()
                GamenSaihyoji()
                前に戻す３ToolStripMenuItem.Enabled = False
        End Select
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub
    ''' <summary>
    ''' Clears every row of type code 1 whose column 8 equals Kaisu, after a confirmation defaulting
    ''' to No. The following bulk-delete handlers use the same pattern with other codes.
    ''' </summary>
    Private Sub 補助線全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 補助線全削除ToolStripMenuItem.Click
        Dim i, k As Integer
        Dim Sentaku As Boolean

        Sentaku = MessageBox.Show("この階の、補助線を、全て削除します。" & vbCr & vbCr & _
                                   "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = DialogResult.No
        If Sentaku = True Then Exit Sub

        ' When LineCount is 0 the handler returns before scanning, so row 0 is not examined in
        ' that case.
        If LineCount = 0 Then Exit Sub  'データが無ければ、終わる

        ' The upper bound is inclusive, so rows 0 through LineCount are all checked.
        For i = 0 To LineCount Step 1
            ' A matching row is erased by setting all 30 columns, 0 to 29, to zero. This also
            ' makes its type code 0, so the row no longer matches any type.
            If (CadData(i, 0) = 1) And (CadData(i, 8) = Kaisu) Then
                '補助線データで、見積No.が一致するデータは、
                For k = 0 To 29 Step 1
                    CadData(i, k) = 0           '消去する
                Next k
            End If
        Next i

        HozonCHK = True    '上書き保存の確認メッセージを表示する。

        ' DataSeiri runs once after the scan rather than per row, so row indexes stay fixed while
        ' the loop runs.
        DataSeiri()    'データを整理する
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    Private Sub 四角床全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 四角床全削除ToolStripMenuItem.Click
        Dim i, k As Integer
        Dim Sentaku As Boolean

        Sentaku = MessageBox.Show("この階の、四角床を、全て削除します。" & vbCr & vbCr & _
                                   "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = DialogResult.No
        If Sentaku = True Then Exit Sub

        If LineCount = 0 Then Exit Sub  'データが無ければ、終わる

        For i = 0 To LineCount Step 1
            ' The scan is the same as in the auxiliary-line handler, but matches type code 2.
            If (CadData(i, 0) = 2) And (CadData(i, 8) = Kaisu) Then
                '四角床データで、見積No.が一致するデータは、
                For k = 0 To 29 Step 1
                    CadData(i, k) = 0           '消去する
                Next k
            End If
        Next i

        HozonCHK = True    '上書き保存の確認メッセージを表示する。

        DataSeiri()    'データを整理する
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub
    Private Sub 三角床全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 三角床全削除ToolStripMenuItem.Click
        Dim i, k As Integer
        Dim Sentaku As Boolean

        Sentaku = MessageBox.Show("この階の、三角床を、全て削除します。" & vbCr & vbCr & _
                                   "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = DialogResult.No
        If Sentaku = True Then Exit Sub

        If LineCount = 0 Then Exit Sub  'データが無ければ、終わる

        For i = 0 To LineCount Step 1
            ' The scan is the same as above, but matches type code 5.
            If (CadData(i, 0) = 5) And (CadData(i, 8) = Kaisu) Then
                '三角床データで、見積No.が一致するデータは、
                For k = 0 To 29 Step 1
                    CadData(i, k) = 0           '消去する
                Next k
            End If
        Next i

        HozonCHK = True    '上書き保存の確認メッセージを表示する。

        DataSeiri()    'データを整理する
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub
    Private Sub 部屋線消去全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 部屋線消去全削除ToolStripMenuItem.Click
        Dim i, k As Integer
        Dim Sentaku As Boolean

        Sentaku = MessageBox.Show("この階の、部屋線消去を、全て削除します。" & vbCr & vbCr & _
                                   "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = DialogResult.No
        If Sentaku = True Then Exit Sub

        If LineCount = 0 Then Exit Sub  'データが無ければ、終わる

        For i = 0 To LineCount Step 1
            ' The scan is the same as above, but matches type code 11.
            If (CadData(i, 0) = 11) And (CadData(i, 8) = Kaisu) Then
                '部屋線消去で、見積No.が一致するデータは、
                For k = 0 To 29 Step 1
                    CadData(i, k) = 0           '消去する
                Next k
            End If
        Next i

        HozonCHK = True    '上書き保存の確認メッセージを表示する。

        DataSeiri()    'データを整理する
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub
    Private Sub 耐力壁全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 耐力壁全削除ToolStripMenuItem.Click
        Dim i, k As Integer
        Dim Sentaku As Boolean

        Sentaku = MessageBox.Show("この階の、耐力壁を、全て削除します。" & vbCr & vbCr & _
                                   "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = DialogResult.No
        If Sentaku = True Then Exit Sub

        If LineCount = 0 Then Exit Sub  'データが無ければ、終わる

        For i = 0 To LineCount Step 1
            ' The scan is the same as above, but matches type code 4.
            If (CadData(i, 0) = 4) And (CadData(i, 8) = Kaisu) Then
                '耐力壁消去で、見積No.が一致するデータは、
                For k = 0 To 29 Step 1
                    CadData(i, k) = 0           '消去する
                Next k
            End If
        Next i

        HozonCHK = True    '上書き保存の確認メッセージを表示する。

        DataSeiri()    'データを整理する
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub
    Private Sub 柱関連全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 単柱全削除ToolStripMenuItem.Click
        Dim i, k As Integer
        Dim Sentaku As Boolean

        ' Tag 1 clears code 6 on the current Kaisu, tag 2 clears code 8 on every floor, and tag 3
        ' clears code 9 on the current Kaisu.
        Select Case sender.tag
            Case 1  '単柱全削除
                Sentaku = MessageBox.Show("この階の、単柱を、全て削除します。" & vbCr & vbCr & _
                                   "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = DialogResult.No
                ' Cancelling exits the whole handler, so the back commands keep their current
                ' state.
                If Sentaku = True Then Exit Sub

                If LineCount = 0 Then Exit Sub  'データが無ければ、終わる

                For i = 0 To LineCount Step 1
                    If (CadData(i, 0) = 6) And (CadData(i, 8) = Kaisu) Then
                        '柱データで、見積No.が一致するデータは、
                        For k = 0 To 29 Step 1
                            CadData(i, k) = 0           '消去する
                        Next k
                    End If
                Next i

                HozonCHK = True    '上書き保存の確認メッセージを表示する。

                DataSeiri()    'データを整理する
                GamenSaihyoji()
            Case 2  '通し柱削除
                Sentaku = MessageBox.Show("通し柱を、全て削除します。" & vbCr & vbCr & _
                                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                           MessageBoxDefaultButton.Button2) = DialogResult.No
                If Sentaku = True Then Exit Sub

                If LineCount = 0 Then Exit Sub  'データが無ければ、終わる

                For i = 0 To LineCount Step 1
                    ' There is no Kaisu test here, so code 8 rows are removed from every floor,
                    ' which matches the prompt that omits この階.
                    If (CadData(i, 0) = 8) Then
                        '通し柱データは、
                        For k = 0 To 29 Step 1
                            CadData(i, k) = 0           '消去する
                        Next k
                    End If
                Next i

                HozonCHK = True    '上書き保存の確認メッセージを表示する。

                DataSeiri()    'データを整理する
                GamenSaihyoji()
            Case 3  '出隅柱削除

                Sentaku = MessageBox.Show("この階の、出隅柱を、全て削除します。" & vbCr & vbCr & _
                                   "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = DialogResult.No
                If Sentaku = True Then Exit Sub

                If LineCount = 0 Then Exit Sub  'データが無ければ、終わる

                For i = 0 To LineCount Step 1
                    If (CadData(i, 0) = 9) And (CadData(i, 8) = Kaisu) Then
                        '柱データで、見積No.が一致するデータは、
                        For k = 0 To 29 Step 1
                            CadData(i, k) = 0           '消去する
                        Next k
                    End If
                Next i

                HozonCHK = True    '上書き保存の確認メッセージを表示する。

                DataSeiri()    'データを整理する
                GamenSaihyoji()
        End Select

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub
    Private Sub 垂壁全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 垂壁全削除ToolStripMenuItem.Click
        Dim i, k As Integer
        Dim Sentaku As Boolean

        Sentaku = MessageBox.Show("この階の、垂れ壁・腰壁を、全て削除します。" & vbCr & vbCr & _
                                   "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = DialogResult.No
        If Sentaku = True Then Exit Sub

        If LineCount = 0 Then Exit Sub  'データが無ければ、終わる

        For i = 0 To LineCount Step 1
            ' Codes 74 and 75 are cleared together. The Or is wrapped in parentheses so that the
            ' column 8 test applies to both codes.
            If ((CadData(i, 0) = 74) Or (CadData(i, 0) = 75)) And _
                (CadData(i, 8) = Kaisu) Then
                '垂れ壁腰壁で、見積No.が一致するデータは、
                For k = 0 To 29 Step 1
                    CadData(i, k) = 0           '消去する
                Next k
            End If
        Next i

        HozonCHK = True    '上書き保存の確認メッセージを表示する。

        DataSeiri()    'データを整理する
        GamenSaihyoji()
    End Sub
End Class
