' Handles two form events: a tab click moves focus to that page's panel, and the
' environment-settings menu item disables the menus, toolbar, panels and tabs, sets KankyoChk,
' then opens kankyo.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only indexes 0 to 2 move focus; any other index leaves focus unchanged.
    ''' </summary>
    Private Sub TabControl1_Click(sender As System.Object, e As System.EventArgs) Handles TabControl1.Click
        If TabControl1.SelectedIndex = 0 Then
            Panel設計概要.Focus()
        ElseIf TabControl1.SelectedIndex = 1 Then
            Panel2.Focus()
        ElseIf TabControl1.SelectedIndex = 2 Then
            Panel3.Focus()
        End If
    End Sub

    Private Sub 環境設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 環境設定ToolStripMenuItem.Click

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False

        ' Lets the greyed-out menus repaint before the remaining controls are disabled.
        Application.DoEvents()

        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        Panel座標面積.Enabled = False
        main_bord.Enabled = False

        TabControl1.Enabled = False

        KankyoChk = True
        ' Show is modeless, so this handler returns at once, while the disabled controls keep
        ' input away from the main form.
        kankyo.Show()


    End Sub
End Class
