Partial Class maincad
    Inherits System.Windows.Forms.Form

    Friend WithEvents RadioButton壁10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton壁09 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton壁08 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton壁07 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton壁06 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton壁05 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton壁04 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton壁03 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton壁02 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton壁01 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton三角床 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton複写 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton選択 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton移動 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton四角床 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonエリア削除 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton単線削除 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton補助線 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊T As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊S As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊R As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊Q As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊P As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊O As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊N As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊M As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊L As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊K As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊J As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊I As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStrip新規作成 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip開く As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip保存 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip再表示 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip戻る As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip標準 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip拡大１ As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip縮小 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip拡大２ As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip上移動 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip下移動 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip左移動 As System.Windows.Forms.ToolStripButton
End Class
