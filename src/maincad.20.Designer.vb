Partial Class maincad
    Inherits System.Windows.Forms.Form

    Friend WithEvents Text属性移動座標Ｘ As System.Windows.Forms.TextBox
    Friend WithEvents Label座標 As System.Windows.Forms.Label
    Friend WithEvents LabelＹ方向 As System.Windows.Forms.Label
    Friend WithEvents LabelＸ方向 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents フォルダ確認ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents フォルダ確認１ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents フォルダ確認２ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Check震度液状2 As System.Windows.Forms.CheckBox
    Friend WithEvents Check震度液状1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panelドラッグドロップ As System.Windows.Forms.Panel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents ButtonDragDrop As System.Windows.Forms.Button
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents 免責ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 読込履歴ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴01ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴02ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴03ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴04ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴05ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴06ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴07ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴08ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴09ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴13ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴14ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴15ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴17ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴18ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴19ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴20ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴クリアToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
