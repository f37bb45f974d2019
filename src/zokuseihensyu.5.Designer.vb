Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Friend WithEvents Group基準点 As System.Windows.Forms.GroupBox
    Friend WithEvents Group大きさ As System.Windows.Forms.GroupBox
    Friend WithEvents Group基準座標 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Radio基準ＲＤ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio基準ＣＤ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio基準ＬＤ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio基準ＲＭ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio基準ＣＭ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio基準ＬＭ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio基準ＲＵ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio基準ＣＵ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio基準ＬＵ As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonＸ方向 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonＹ方向 As System.Windows.Forms.RadioButton
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Text斜め軸増減 As System.Windows.Forms.TextBox
    Friend WithEvents TextＹ方向増減 As System.Windows.Forms.TextBox
    Friend WithEvents TextＸ方向増減 As System.Windows.Forms.TextBox
    Friend WithEvents Text斜め軸長 As System.Windows.Forms.TextBox
    Friend WithEvents TextＹ方向長 As System.Windows.Forms.TextBox
    Friend WithEvents TextＸ方向長 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextＹ座標オフセット As System.Windows.Forms.TextBox
    Friend WithEvents TextＹ座標基準 As System.Windows.Forms.TextBox
    Friend WithEvents TextＸ座標オフセット As System.Windows.Forms.TextBox
    Friend WithEvents TextＸ座標基準 As System.Windows.Forms.TextBox
    Friend WithEvents Group部屋種類 As System.Windows.Forms.GroupBox
    Friend WithEvents Group物置高 As System.Windows.Forms.GroupBox
    Friend WithEvents Group部屋名 As System.Windows.Forms.GroupBox
    Friend WithEvents Group筋かい方向 As System.Windows.Forms.GroupBox
    Friend WithEvents Group帖数 As System.Windows.Forms.GroupBox
    Friend WithEvents Group通芯名 As System.Windows.Forms.GroupBox
    Friend WithEvents Group回転 As System.Windows.Forms.GroupBox
End Class
