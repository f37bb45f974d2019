Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Friend WithEvents Radio補強 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio現況 As System.Windows.Forms.RadioButton
    Friend WithEvents Combo耐震Ｃｏｎ5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label耐震Ｃｏｎ5 As System.Windows.Forms.Label
    Friend WithEvents Label耐震Ｃｏｎ4 As System.Windows.Forms.Label
    Friend WithEvents Combo耐震Ｃｏｎ4 As System.Windows.Forms.ComboBox
    Friend WithEvents Text耐力3 As System.Windows.Forms.TextBox
    Friend WithEvents Text耐力2 As System.Windows.Forms.TextBox
    Friend WithEvents Text耐力1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel耐震Con柱 As System.Windows.Forms.Panel
    Friend WithEvents Group垂れ壁仕様2 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio垂壁耐6 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio垂壁耐5 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio垂壁耐4 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio垂壁耐3 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio垂壁耐2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio垂壁耐1 As System.Windows.Forms.RadioButton
    Friend WithEvents Group垂れ壁仕様1 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio垂壁2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio垂壁1 As System.Windows.Forms.RadioButton
    Friend WithEvents Group柱仕様 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio柱6 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio柱5 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio柱4 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio柱3 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio柱2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio柱1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio柱補強 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio柱現況 As System.Windows.Forms.RadioButton
    Friend WithEvents Check仕様読込 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio色0 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio色1 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio色2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio色9 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio色3 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio色8 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio色4 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio色7 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio色5 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio色6 As System.Windows.Forms.RadioButton
    Friend WithEvents Button計算 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
