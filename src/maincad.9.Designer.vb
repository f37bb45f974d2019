Partial Class maincad
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton床剛性 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonバルコニー As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton準耐力壁 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton耐力壁線 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton部屋線消去 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton小屋裏物置 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton床面積入力 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton梁入力 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton柱入力 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton通り芯入力 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton壁入力 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton床入力 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton特殊H As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊G As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊F As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊E As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊D As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊C As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊B As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊A As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton制震金具 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton数値入力 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton特殊壁 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton耐壁線 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton火打 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton多角入力 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton準壁6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton準壁5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton準壁4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton準壁3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton準壁2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton出隅柱 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton外周点 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton通し柱 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonＹ方向 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonＸ方向 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton梁配置 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton単柱 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton平行複写 As System.Windows.Forms.RadioButton
End Class
