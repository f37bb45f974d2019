Partial Class maincad
    Inherits System.Windows.Forms.Form

    Friend WithEvents 起動不具合ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioButton境界線 As System.Windows.Forms.RadioButton
    Friend WithEvents 赤枠異常ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ＤＸＦ出力当階ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ＤＸＦ出力全階ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 外周ライン外削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 外周ライン外削除確認ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Check表示切替 As System.Windows.Forms.CheckBox
    Friend WithEvents グリッド表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
