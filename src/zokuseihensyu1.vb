''' <summary>
''' The form is a small tool dialog whose layout and buttons depend on the shared mode value
''' FromZokuseiHensyu1. Mode 1 shows a move-amount group for shifting the drawing origin, mode 3
''' shows a five-field adder, and modes 0 and 2 only get the position setup. The window position is
''' restored from and saved to row 4 of KoFormSettei. One click handler tells the buttons apart by
''' Tag, then closes the form. FormClosing either hands focus back to zokuseihensyu (mode 3) or
''' re-enables the main window's menus and controls.
''' </summary>
Public Class zokuseihensyu1
    Dim ModoruChk As Boolean
    ''' <summary>
    ''' Set when a text box gains focus while a mouse button is down, so the following MouseDown can
    ''' reselect all of the text.
    ''' </summary>
    Dim m_bFlag As Boolean = False

    Private Sub zokuseihensyu1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.TopMost = True

        ' A stored coordinate of 0 counts as "no saved position", and the form is then offset 75
        ' from the main window; a saved position of exactly 0 is treated the same way.
        If KoFormSettei(4, 0) = 0 Then
            Me.Left = maincad.Left + 75
        Else
            Me.Left = KoFormSettei(4, 0)
        End If
        If KoFormSettei(4, 1) = 0 Then
            Me.Top = maincad.Top + 75
        Else
            Me.Top = KoFormSettei(4, 1)
        End If

        ZokuseiHensyu1FormChk = True
        If FromZokuseiHensyu1 = 0 Then
            Exit Sub
        ElseIf FromZokuseiHensyu1 = 1 Then   '原点移動
            Me.Text = "　原点移動"
            Me.Width = 271
            Me.Height = 120
            ' If the form would run past HyojiGamenW/HyojiGamenH or sit left of or above the
            ' origin, the saved position is cleared and the form falls back to an offset of 30
            ' from the main window.
            If (HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top) Or (Me.Left < 0 Or Me.Top < 0) Then
                KoFormSettei(4, 0) = 0
                Me.Left = maincad.Left + 30
                KoFormSettei(4, 1) = 0
                Me.Top = maincad.Top + 30
            End If

            ButtonＯＫ.Left = 172
            ButtonＯＫ.Top = 10
            Buttonキャンセル.Left = 172
            Buttonキャンセル.Top = 35
            Button図示.Left = 172
            Button図示.Top = 60
            Button図示.Text = "位置指定"

            Group移動量.Left = 8
            Group移動量.Top = 4
            Group移動量.Visible = True
            ' Starts false so that FormClosing only sees it true after the position-pick button
            ' (Tag 2) was pressed.
            If GenTenSousaCHK = True Then GenTenSousaCHK = False  'Falseにしておく

            Text移動Ｘ.Text = GenTenSousaX
            Text移動Ｙ.Text = GenTenSousaY

        ElseIf FromZokuseiHensyu1 = 2 Then   'スナップ

        ElseIf FromZokuseiHensyu1 = 3 Then   '数値計算
            Me.Text = "　数値計算"
            Me.Width = 175
            Me.Height = 185
            ' Mode 3 docks 10 to the right of zokuseihensyu and ignores the saved position.
            Me.Left = zokuseihensyu.Left + zokuseihensyu.Width + 10
            Me.Top = zokuseihensyu.Top

            Group計算.Visible = True
            Group計算.Left = 8
            Group計算.Top = 4
            Me.TopMost = True

        End If

    End Sub

    Private Sub zokuseihensyu1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim Syukei As String = ""

        ' In mode 3 the handler only restores the zokuseihensyu flags and focus, so the main
        ' window's enabling and the position save below are skipped.
        If FromZokuseiHensyu1 = 3 Then
            ZokuseiHensyu1FormChk = False
            ZokuseiHensyuFormChk = True
            zokuseihensyu.BringToFront()
            Exit Sub
        End If

        maincad.ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then
            maincad.読込履歴ToolStripMenuItem.Enabled = True
        End If
        maincad.編集ToolStripMenuItem.Enabled = True
        maincad.表示ToolStripMenuItem.Enabled = True
        maincad.環境設定ToolStripMenuItem.Enabled = True
        maincad.ヘルプToolStripMenuItem.Enabled = True

        ' Saved here so the next Load reopens at the same place.
        KoFormSettei(4, 0) = Me.Left
        KoFormSettei(4, 1) = Me.Top
        System.Windows.Forms.Application.DoEvents()

        maincad.Panel入力状態.Enabled = True
        maincad.GroupBox1.Enabled = True
        maincad.GroupBox2.Enabled = True
        maincad.ToolStrip1.Enabled = True
        maincad.main_bord.Enabled = True
        If FromZokuseiHensyu1 = 1 And GenTenSousaCHK = True Then

        Else
            '「移動」から来ていなく、かつ、「原点移動」指定以外なら
        End If

        ZokuseiHensyu1FormChk = False

        maincad.GamenSaihyoji()

    End Sub

    ''' <summary>
    ''' Sets HozonCHK so the working file gets updated, moves everything through GentenIDOALL, then
    ''' enables the undo menu item.
    ''' </summary>
    Private Sub GentenIDO()

        '作業ファイル更新のため 20100912
        HozonCHK = True

        ModoruChk = True   '原点移動が終わったら"Modoru",""を実行して良い
        '原点移動

        GentenIDOALL()

        ''作業ファイル更新のため 20100912
        maincad.前に戻すToolStripMenuItem.Enabled = True

    End Sub

    Private Sub Text数字以外２_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text合計.KeyPress, Text計算1.KeyPress, Text計算2.KeyPress, Text計算3.KeyPress, Text計算4.KeyPress, Text計算5.KeyPress, Text移動Ｙ.KeyPress, Text移動Ｘ.KeyPress, Text基準Ｙ.KeyPress, Text基準Ｘ.KeyPress

        '数字とバックスペース以外の時は、イベントをキャンセルする
        If e.KeyChar < "0" Or "9" < e.KeyChar Then
            ' Keys outside '0'..'9' are discarded unless they are backspace, '.' or '-'; for
            ' example 'a' sorts above '9', matches no exception, and is dropped.
            If e.KeyChar <> vbBack And e.KeyChar <> "." And e.KeyChar <> "-" Then
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub Button設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonキャンセル.Click, ButtonＯＫ.Click, Button図示.Click

        If FromZokuseiHensyu1 = 0 Then

        ElseIf FromZokuseiHensyu1 = 1 Then   '原点移動
            ' Tag 1 is cancel, Tag 2 starts picking the new origin on the main window, and Tag 0
            ' applies the typed amounts.
            If sender.tag = 1 Then
                GentenIDOChk = False
                ' Cancel clears GentenIDOChk and stops the main window's timer.
                maincad.Timer1.Enabled = False
            ElseIf sender.tag = 2 Then
                GenTenSousaCHK = True
                maincad.ToolStripStatusLabel1.Text = "　新しい原点の位置を指定"
                maincad.ToolStripStatusLabel2.Text = "原点移動"
            ElseIf sender.tag = 0 Then
                ' Val gives 0 for text that isn't a number; a magnitude above 15000 on either axis
                ' is rejected and the form stays open, e.g. X "-16000" gives 16000 > 15000.
                If Math.Abs(Val(Text移動Ｘ.Text)) > 15000 Or Math.Abs(Val(Text移動Ｙ.Text)) > 15000 Then
                    MessageBox.Show("１回に移動できる最大値は 15m 迄です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                GentenIDOX = Val(Text移動Ｘ.Text)
                GentenIDOY = Val(Text移動Ｙ.Text)
                ' The confirmation defaults to No; answering No leaves the form open without
                ' moving anything.
                If MessageBox.Show("建物を移動します。" + Chr(13) + "Ｘ方向：　" + Text移動Ｘ.Text + Chr(13) + "Ｙ方向：　" + Text移動Ｙ.Text + Chr(13) + Chr(13) + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                ' A zero move on both axes does no work but still closes the form.
                If GentenIDOX = 0 And GentenIDOY = 0 Then
                    '原点ずらし行わず
                Else
                    ' The timer is started at 500 before the move, and GentenIDOChk is set true
                    ' only after GentenIDO returns.
                    maincad.Timer1.Enabled = True
                    maincad.Timer1.Interval = 500
                    GentenIDO()
                    GentenIDOChk = True
                End If
            End If
        ElseIf FromZokuseiHensyu1 = 2 Then   'スナップ

        End If

        ' Every branch that doesn't exit early ends here, so closing always runs FormClosing.
        System.Windows.Forms.Application.DoEvents()
        Me.Close()
    End Sub

    Private Sub Text基準Ｘ_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text基準Ｙ.Enter, Text基準Ｘ.Enter, Text移動Ｙ.Enter, Text移動Ｘ.Enter, Text計算5.Enter, Text計算4.Enter, Text計算3.Enter, Text計算2.Enter, Text計算1.Enter, Text合計.Enter

        ' Each box's Tag (1–4 for origin and move, 21–26 for the calculator) picks which box gets
        ' its text fully selected.
        If sender.tag = 1 Then
            Text基準Ｘ.SelectAll()
        ElseIf sender.tag = 2 Then
            Text基準Ｙ.SelectAll()
        ElseIf sender.tag = 3 Then
            Text移動Ｘ.SelectAll()
        ElseIf sender.tag = 4 Then
            Text移動Ｙ.SelectAll()
        ElseIf sender.tag = 21 Then
            Text計算1.SelectAll()
        ElseIf sender.tag = 22 Then
            Text計算2.SelectAll()
        ElseIf sender.tag = 23 Then
            Text計算3.SelectAll()
        ElseIf sender.tag = 24 Then
            Text計算4.SelectAll()
        ElseIf sender.tag = 25 Then
            Text計算5.SelectAll()
        ElseIf sender.tag = 26 Then
            Text合計.SelectAll()
        End If


        ' A pressed button means focus came from a click, and that click's MouseDown would
        ' collapse the selection just made.
        If Control.MouseButtons <> Windows.Forms.MouseButtons.None Then
            m_bFlag = True
        End If
    End Sub

    Private Sub Text基準Ｘ_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Text基準Ｙ.MouseDown, Text基準Ｘ.MouseDown, Text移動Ｙ.MouseDown, Text移動Ｘ.MouseDown, Text計算5.MouseDown, Text計算4.MouseDown, Text計算3.MouseDown, Text計算2.MouseDown, Text計算1.MouseDown, Text合計.MouseDown
        'マウスで選択されているときの符号。
        If (m_bFlag) Then
            If sender.tag = 1 Then
                Text基準Ｘ.SelectAll()
            ElseIf sender.tag = 2 Then
                Text基準Ｙ.SelectAll()
            ElseIf sender.tag = 3 Then
                Text移動Ｘ.SelectAll()
            ElseIf sender.tag = 4 Then
                Text移動Ｙ.SelectAll()
            ElseIf sender.tag = 21 Then
                Text計算1.SelectAll()
            ElseIf sender.tag = 22 Then
                Text計算2.SelectAll()
            ElseIf sender.tag = 23 Then
                Text計算3.SelectAll()
            ElseIf sender.tag = 24 Then
                Text計算4.SelectAll()
            ElseIf sender.tag = 25 Then
                Text計算5.SelectAll()
            ElseIf sender.tag = 26 Then
                Text合計.SelectAll()
            End If
        End If
        ' Cleared after every MouseDown, so later clicks in an already focused box place the caret
        ' normally.
        m_bFlag = False
    End Sub

    Private Sub Text計算1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text計算5.TextChanged, Text計算4.TextChanged, Text計算3.TextChanged, Text計算2.TextChanged, Text計算1.TextChanged

        ' Recomputed on every edit, with an empty box counting as 0; for example "1.5", "2" and
        ' three blanks give 3.5. Text合計 is overwritten on the next change.
        Text合計.Text = Val(Text計算1.Text) + Val(Text計算2.Text) + Val(Text計算3.Text) + Val(Text計算4.Text) + Val(Text計算5.Text)

    End Sub

    Private Sub Buttonクリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonクリア.Click

        ' Each assignment fires TextChanged, so the total ends at 0.
        Text計算1.Text = ""
        Text計算2.Text = ""
        Text計算3.Text = ""
        Text計算4.Text = ""
        Text計算5.Text = ""

    End Sub
End Class
