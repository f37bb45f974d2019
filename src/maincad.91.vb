' Selects the whole text of whichever form text box was clicked, when a flag allows it, and keeps
' the load-history submenu in step with the folder list held in Module1. The history menu has a
' fixed set of twenty items. 履歴リスト読込 hides all of them, then shows and labels one item for each of
' the first KOJIFOLDACount entries of KOJIFOLDA. The clear handler deletes the history file,
' empties the array and count, and hides the same items again. m_bFlag is the only state the
' select-all handler reads, and that handler resets the flag after one use.
Imports System
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all twenty-four boxes. It finds the box to select from the sender's Tag,
    ''' not from the sender object, so each box's Tag must hold its matching number from 1 to 24. A
    ''' box with any other Tag selects nothing, but it still clears the flag.
    ''' </summary>
    Private Sub Text建物名称_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Text１間寸法.MouseDown, Text最深積雪量.MouseDown, Text地盤注意事項.MouseDown, Textその他注意事項.MouseDown, Text基礎注意事項.MouseDown, Text地形注意事項.MouseDown, Text診断者電話.MouseDown, Text診断者連絡先.MouseDown, Text診断者所属.MouseDown, Text診断者名前.MouseDown, Text講習番号.MouseDown, Text公共団体.MouseDown, Text依頼者.MouseDown, Text所在地.MouseDown, Text建物名称.MouseDown, Text築年.MouseDown, Text地盤割増係数.MouseDown, Text地域係数他.MouseDown, TextVER3.MouseDown, TextVER2.MouseDown, TextVER1.MouseDown, Text調査年月日3.MouseDown, Text調査年月日2.MouseDown, Text調査年月日1.MouseDown
        ' The flag limits select-all to the first click after it is set. Later clicks place the
        ' caret normally until something sets m_bFlag to True again.
        If m_bFlag Then
            If sender.tag = 1 Then
                Text建物名称.SelectAll()
            ElseIf sender.tag = 2 Then
                Text所在地.SelectAll()
            ElseIf sender.tag = 3 Then
                Text依頼者.SelectAll()
            ElseIf sender.tag = 4 Then
                Text地域係数他.SelectAll()
            ElseIf sender.tag = 5 Then
                Text診断者名前.SelectAll()
            ElseIf sender.tag = 6 Then
                Text公共団体.SelectAll()
            ElseIf sender.tag = 7 Then
                Text講習番号.SelectAll()
            ElseIf sender.tag = 8 Then
                Text診断者所属.SelectAll()
            ElseIf sender.tag = 9 Then
                Text診断者連絡先.SelectAll()
            ElseIf sender.tag = 10 Then
                Text診断者電話.SelectAll()
            ElseIf sender.tag = 11 Then
                Text築年.SelectAll()
            ElseIf sender.tag = 12 Then
                Text地盤割増係数.SelectAll()
            ElseIf sender.tag = 13 Then
                Text１間寸法.SelectAll()
            ElseIf sender.tag = 14 Then
                Text最深積雪量.SelectAll()
            ElseIf sender.tag = 15 Then
                Text調査年月日1.SelectAll()
            ElseIf sender.tag = 16 Then
                Text調査年月日2.SelectAll()
            ElseIf sender.tag = 17 Then
                Text調査年月日3.SelectAll()
            ElseIf sender.tag = 18 Then
                TextVER1.SelectAll()
            ElseIf sender.tag = 19 Then
                TextVER2.SelectAll()
            ElseIf sender.tag = 20 Then
                TextVER3.SelectAll()
            ElseIf sender.tag = 21 Then
                Text地盤注意事項.SelectAll()
            ElseIf sender.tag = 22 Then
                Text地形注意事項.SelectAll()
            ElseIf sender.tag = 23 Then
                Text基礎注意事項.SelectAll()
            ElseIf sender.tag = 24 Then
                Textその他注意事項.SelectAll()
            End If
            ' Resetting here allows one select-all per setting of the flag. Without it, every
            ' click would reselect the whole text, and the user could never position the caret
            ' with the mouse.
            m_bFlag = False
        End If
    End Sub

    '==========セーブデータ履歴リスト読込==========
    Private Sub 履歴リスト読込()
        ' Every item is hidden and the parent is disabled before the rebuild, so entries from a
        ' longer earlier list do not linger. For example, going from five entries to three leaves
        ' items 04 and 05 hidden.
        Me.読込履歴ToolStripMenuItem.Enabled = False
        Me.読込履歴01ToolStripMenuItem.Visible = False
        Me.読込履歴02ToolStripMenuItem.Visible = False
        Me.読込履歴03ToolStripMenuItem.Visible = False
        Me.読込履歴04ToolStripMenuItem.Visible = False
        Me.読込履歴05ToolStripMenuItem.Visible = False
        Me.読込履歴06ToolStripMenuItem.Visible = False
        Me.読込履歴07ToolStripMenuItem.Visible = False
        Me.読込履歴08ToolStripMenuItem.Visible = False
        Me.読込履歴09ToolStripMenuItem.Visible = False
        Me.読込履歴10ToolStripMenuItem.Visible = False
        Me.読込履歴11ToolStripMenuItem.Visible = False
        Me.読込履歴12ToolStripMenuItem.Visible = False
        Me.読込履歴13ToolStripMenuItem.Visible = False
        Me.読込履歴14ToolStripMenuItem.Visible = False
        Me.読込履歴15ToolStripMenuItem.Visible = False
        Me.読込履歴16ToolStripMenuItem.Visible = False
        Me.読込履歴17ToolStripMenuItem.Visible = False
        Me.読込履歴18ToolStripMenuItem.Visible = False
        Me.読込履歴19ToolStripMenuItem.Visible = False
        Me.読込履歴20ToolStripMenuItem.Visible = False
        Me.読込履歴クリアToolStripMenuItem.Visible = False

        ' With a count of zero the loop never runs, so the parent menu stays disabled and the
        ' clear item stays hidden.
        If Module1.KOJIFOLDACount > 0 Then
            ' Only indices 0 to 19 have menu items. KOJIFOLDA is read only inside a matching
            ' branch, so a count above 20 shows the first twenty items and skips the rest. With a
            ' count of 3, items 01 to 03 show KOJIFOLDA(0) to KOJIFOLDA(2).
            For i = 0 To Module1.KOJIFOLDACount - 1
                If i = 0 Then
                    Me.読込履歴01ToolStripMenuItem.Visible = True
                    ' Trim removes leading and trailing spaces from the stored entry before it
                    ' becomes the menu caption.
                    Me.読込履歴01ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(0))

                ElseIf i = 1 Then
                    Me.読込履歴02ToolStripMenuItem.Visible = True
                    Me.読込履歴02ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(1))

                ElseIf i = 2 Then
                    Me.読込履歴03ToolStripMenuItem.Visible = True
                    Me.読込履歴03ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(2))

                ElseIf i = 3 Then
                    Me.読込履歴04ToolStripMenuItem.Visible = True
                    Me.読込履歴04ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(3))

                ElseIf i = 4 Then
                    Me.読込履歴05ToolStripMenuItem.Visible = True
                    Me.読込履歴05ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(4))

                ElseIf i = 5 Then
                    Me.読込履歴06ToolStripMenuItem.Visible = True
                    Me.読込履歴06ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(5))

                ElseIf i = 6 Then
                    Me.読込履歴07ToolStripMenuItem.Visible = True
                    Me.読込履歴07ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(6))

                ElseIf i = 7 Then
                    Me.読込履歴08ToolStripMenuItem.Visible = True
                    Me.読込履歴08ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(7))

                ElseIf i = 8 Then
                    Me.読込履歴09ToolStripMenuItem.Visible = True
                    Me.読込履歴09ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(8))

                ElseIf i = 9 Then
                    Me.読込履歴10ToolStripMenuItem.Visible = True
                    Me.読込履歴10ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(9))

                ElseIf i = 10 Then
                    Me.読込履歴11ToolStripMenuItem.Visible = True
                    Me.読込履歴11ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(10))

                ElseIf i = 11 Then
                    Me.読込履歴12ToolStripMenuItem.Visible = True
                    Me.読込履歴12ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(11))

                ElseIf i = 12 Then
                    Me.読込履歴13ToolStripMenuItem.Visible = True
                    Me.読込履歴13ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(12))

                ElseIf i = 13 Then
                    Me.読込履歴14ToolStripMenuItem.Visible = True
                    Me.読込履歴14ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(13))

                ElseIf i = 14 Then
                    Me.読込履歴15ToolStripMenuItem.Visible = True
                    Me.読込履歴15ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(14))

                ElseIf i = 15 Then
                    Me.読込履歴16ToolStripMenuItem.Visible = True
                    Me.読込履歴16ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(15))

                ElseIf i = 16 Then
                    Me.読込履歴17ToolStripMenuItem.Visible = True
                    Me.読込履歴17ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(16))

                ElseIf i = 17 Then
                    Me.読込履歴18ToolStripMenuItem.Visible = True
                    Me.読込履歴18ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(17))

                ElseIf i = 18 Then
                    Me.読込履歴19ToolStripMenuItem.Visible = True
                    Me.読込履歴19ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(18))

                ElseIf i = 19 Then
                    Me.読込履歴20ToolStripMenuItem.Visible = True
                    Me.読込履歴20ToolStripMenuItem.Text = Trim(Module1.KOJIFOLDA(19))

                End If
            Next i
            ' The clear item and the parent menu become available only when at least one entry was
            ' shown.
            Me.読込履歴クリアToolStripMenuItem.Visible = True
            Me.読込履歴ToolStripMenuItem.Enabled = True
            ' Shown again when the first entry comes after a start without a history file.
            Me.読込履歴ToolStripMenuItem.Visible = True
        End If
    End Sub

    '==========読み込み履歴の全削除==========
    Private Sub 読込履歴クリアToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読込履歴クリアToolStripMenuItem.Click
        Dim sFILE_NAME As String
        ' Answering No leaves both the history file and the in-memory list untouched. Chr(13)
        ' inserts the line breaks in the prompt.
        If MessageBox.Show("全読込履歴を削除します。" & Chr(13) & Chr(13) & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub
        ' Dir returns an empty string when no file matches, so a missing history file skips
        ' deletion, and the in-memory list is still cleared.
        sFILE_NAME = Dir(Module1.KihonFolder & "\読込記録.dat")
        If sFILE_NAME <> "" Then
            ' FozonHenkoChk2 chooses between File.Delete and the Visual Basic Kill statement. Both
            ' delete the same path, built from KihonFolder.
            If FozonHenkoChk2 = True Then
                File.Delete(KihonFolder & "\読込記録.dat")
            Else
                Kill(KihonFolder & "\読込記録.dat")
            End If
        End If
        ' The fixed bound of 19 assumes KOJIFOLDA has at least twenty slots. Every slot is reset
        ' to an empty string, not only those counted by KOJIFOLDACount.
        For i = 0 To 19 Step 1
            Module1.KOJIFOLDA(i) = ""
        Next i
        ' With the count at zero, a later call to 履歴リスト読込 leaves every history item hidden and the
        ' parent disabled, which matches the state set below.
        Module1.KOJIFOLDACount = 0
        ' This repeats the hiding done at the start of 履歴リスト読込 instead of calling it. If a history
        ' item is added or removed, both lists must be edited together.
        Me.読込履歴ToolStripMenuItem.Enabled = False
        Me.読込履歴01ToolStripMenuItem.Visible = False
        Me.読込履歴02ToolStripMenuItem.Visible = False
        Me.読込履歴03ToolStripMenuItem.Visible = False
        Me.読込履歴04ToolStripMenuItem.Visible = False
        Me.読込履歴05ToolStripMenuItem.Visible = False
        Me.読込履歴06ToolStripMenuItem.Visible = False
        Me.読込履歴07ToolStripMenuItem.Visible = False
        Me.読込履歴08ToolStripMenuItem.Visible = False
        Me.読込履歴09ToolStripMenuItem.Visible = False
        Me.読込履歴10ToolStripMenuItem.Visible = False
        Me.読込履歴11ToolStripMenuItem.Visible = False
        Me.読込履歴12ToolStripMenuItem.Visible = False
        Me.読込履歴13ToolStripMenuItem.Visible = False
        Me.読込履歴14ToolStripMenuItem.Visible = False
        Me.読込履歴15ToolStripMenuItem.Visible = False
        Me.読込履歴16ToolStripMenuItem.Visible = False
        Me.読込履歴17ToolStripMenuItem.Visible = False
        Me.読込履歴18ToolStripMenuItem.Visible = False
        Me.読込履歴19ToolStripMenuItem.Visible = False
        Me.読込履歴20ToolStripMenuItem.Visible = False
        Me.読込履歴クリアToolStripMenuItem.Visible = False
    End Sub
End Class
