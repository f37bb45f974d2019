Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zokuseihensyu))
        Me.Group基準点 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RadioButtonＹ方向 = New System.Windows.Forms.RadioButton
        Me.RadioButtonＸ方向 = New System.Windows.Forms.RadioButton
        Me.Radio基準ＲＤ = New System.Windows.Forms.RadioButton
        Me.Radio基準ＣＤ = New System.Windows.Forms.RadioButton
        Me.Radio基準ＬＤ = New System.Windows.Forms.RadioButton
        Me.Radio基準ＲＭ = New System.Windows.Forms.RadioButton
        Me.Radio基準ＣＭ = New System.Windows.Forms.RadioButton
        Me.Radio基準ＬＭ = New System.Windows.Forms.RadioButton
        Me.Radio基準ＲＵ = New System.Windows.Forms.RadioButton
        Me.Radio基準ＣＵ = New System.Windows.Forms.RadioButton
        Me.Radio基準ＬＵ = New System.Windows.Forms.RadioButton
        Me.Group大きさ = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Text斜め軸増減 = New System.Windows.Forms.TextBox
        Me.TextＹ方向増減 = New System.Windows.Forms.TextBox
        Me.TextＸ方向増減 = New System.Windows.Forms.TextBox
        Me.Text斜め軸長 = New System.Windows.Forms.TextBox
        Me.TextＹ方向長 = New System.Windows.Forms.TextBox
        Me.TextＸ方向長 = New System.Windows.Forms.TextBox
        Me.Group基準座標 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextＹ座標オフセット = New System.Windows.Forms.TextBox
        Me.TextＹ座標基準 = New System.Windows.Forms.TextBox
        Me.TextＸ座標オフセット = New System.Windows.Forms.TextBox
        Me.TextＸ座標基準 = New System.Windows.Forms.TextBox
        Me.Group部屋種類 = New System.Windows.Forms.GroupBox
        Me.RadioButton13 = New System.Windows.Forms.RadioButton
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.Group物置高 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label物置最大高 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Text物置高 = New System.Windows.Forms.TextBox
        Me.Group部屋名 = New System.Windows.Forms.GroupBox
        Me.ButtonRadio部屋名Bal = New System.Windows.Forms.Button
        Me.Button部屋名削除 = New System.Windows.Forms.Button
        Me.Button部屋名追加 = New System.Windows.Forms.Button
        Me.Check部屋名非表示 = New System.Windows.Forms.CheckBox
        Me.Combo部屋名 = New System.Windows.Forms.ComboBox
        Me.Group筋かい方向 = New System.Windows.Forms.GroupBox
        Me.Radio筋かい変更有 = New System.Windows.Forms.RadioButton
        Me.Radio筋かい変更無 = New System.Windows.Forms.RadioButton
        Me.Group帖数 = New System.Windows.Forms.GroupBox
        Me.Radio帖数125 = New System.Windows.Forms.RadioButton
        Me.Radio帖数10h = New System.Windows.Forms.RadioButton
        Me.Radio帖数10v = New System.Windows.Forms.RadioButton
        Me.Radio帖数8 = New System.Windows.Forms.RadioButton
        Me.Radio帖数6h = New System.Windows.Forms.RadioButton
        Me.Radio帖数6v = New System.Windows.Forms.RadioButton
        Me.Radio帖数45 = New System.Windows.Forms.RadioButton
        Me.Radio帖数3h = New System.Windows.Forms.RadioButton
        Me.Radio帖数3v = New System.Windows.Forms.RadioButton
        Me.Radio帖数2 = New System.Windows.Forms.RadioButton
        Me.Radio帖数1h = New System.Windows.Forms.RadioButton
        Me.Radio帖数1v = New System.Windows.Forms.RadioButton
        Me.Radio帖数05 = New System.Windows.Forms.RadioButton
        Me.Radio帖数直 = New System.Windows.Forms.RadioButton
        Me.Group通芯名 = New System.Windows.Forms.GroupBox
        Me.Label通り芯元 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Text任意軸名 = New System.Windows.Forms.TextBox
        Me.Group回転 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Text回転角度 = New System.Windows.Forms.TextBox
        Me.Check回転 = New System.Windows.Forms.CheckBox
        Me.Group床属性 = New System.Windows.Forms.GroupBox
        Me.Radio面積重心考慮無 = New System.Windows.Forms.RadioButton
        Me.Radio面積考慮有重心考慮無 = New System.Windows.Forms.RadioButton
        Me.Radio面積重心考慮有 = New System.Windows.Forms.RadioButton
        Me.Group性能壁倍率 = New System.Windows.Forms.GroupBox
        Me.Label性能壁倍率 = New System.Windows.Forms.Label
        Me.Group水平構面 = New System.Windows.Forms.GroupBox
        Me.Radio面材０ = New System.Windows.Forms.RadioButton
        Me.Radio面材１６ = New System.Windows.Forms.RadioButton
        Me.Radio面材１５ = New System.Windows.Forms.RadioButton
        Me.Radio面材１４ = New System.Windows.Forms.RadioButton
        Me.Radio面材１３ = New System.Windows.Forms.RadioButton
        Me.Radio面材１２ = New System.Windows.Forms.RadioButton
        Me.Radio面材１１ = New System.Windows.Forms.RadioButton
        Me.Radio面材１０ = New System.Windows.Forms.RadioButton
        Me.Radio面材９ = New System.Windows.Forms.RadioButton
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Radio面材７ = New System.Windows.Forms.RadioButton
        Me.Radio面材６ = New System.Windows.Forms.RadioButton
        Me.Radio面材５ = New System.Windows.Forms.RadioButton
        Me.Radio面材４ = New System.Windows.Forms.RadioButton
        Me.Radio面材３ = New System.Windows.Forms.RadioButton
        Me.Radio面材２ = New System.Windows.Forms.RadioButton
        Me.Radio面材８ = New System.Windows.Forms.RadioButton
        Me.Radio面材１ = New System.Windows.Forms.RadioButton
        Me.Group火打梁 = New System.Windows.Forms.GroupBox
        Me.Radio火打25 = New System.Windows.Forms.RadioButton
        Me.Radio火打24 = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label火打面積 = New System.Windows.Forms.Label
        Me.Radio火打無 = New System.Windows.Forms.RadioButton
        Me.Radio火打23 = New System.Windows.Forms.RadioButton
        Me.Radio火打20 = New System.Windows.Forms.RadioButton
        Me.Radio火打19 = New System.Windows.Forms.RadioButton
        Me.Radio火打18 = New System.Windows.Forms.RadioButton
        Me.Radio火打17 = New System.Windows.Forms.RadioButton
        Me.Radio火打22 = New System.Windows.Forms.RadioButton
        Me.Radio火打21 = New System.Windows.Forms.RadioButton
        Me.Button設定 = New System.Windows.Forms.Button
        Me.Button終了 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Radio色0 = New System.Windows.Forms.RadioButton
        Me.Radio色1 = New System.Windows.Forms.RadioButton
        Me.Radio色2 = New System.Windows.Forms.RadioButton
        Me.Radio色9 = New System.Windows.Forms.RadioButton
        Me.Radio色3 = New System.Windows.Forms.RadioButton
        Me.Radio色8 = New System.Windows.Forms.RadioButton
        Me.Radio色4 = New System.Windows.Forms.RadioButton
        Me.Radio色7 = New System.Windows.Forms.RadioButton
        Me.Radio色5 = New System.Windows.Forms.RadioButton
        Me.Radio色6 = New System.Windows.Forms.RadioButton
        Me.Check仕様読込 = New System.Windows.Forms.CheckBox
        Me.Radio補強 = New System.Windows.Forms.RadioButton
        Me.Radio現況 = New System.Windows.Forms.RadioButton
        Me.Radio柱補強 = New System.Windows.Forms.RadioButton
        Me.Radio柱現況 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様20 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様19 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様18 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様17 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様16 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様15 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様14 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様13 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様12 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様11 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様10 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様09 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様08 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様07 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様06 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様05 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様04 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様03 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様02 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様01 = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様T = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様S = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様R = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様Q = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様P = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様O = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様N = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様M = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様L = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様K = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様J = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様I = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様H = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様G = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様F = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様E = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様D = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様C = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様B = New System.Windows.Forms.RadioButton
        Me.Radio壁複仕様A = New System.Windows.Forms.RadioButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Group壁番号 = New System.Windows.Forms.GroupBox
        Me.Panel耐震Con = New System.Windows.Forms.Panel
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Text耐力3 = New System.Windows.Forms.TextBox
        Me.Text耐力2 = New System.Windows.Forms.TextBox
        Me.Text耐力1 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Combo耐震Ｃｏｎ5 = New System.Windows.Forms.ComboBox
        Me.Label耐震Ｃｏｎ5 = New System.Windows.Forms.Label
        Me.Label耐震Ｃｏｎ4 = New System.Windows.Forms.Label
        Me.Combo耐震Ｃｏｎ4 = New System.Windows.Forms.ComboBox
        Me.Label耐震Ｃｏｎ合計 = New System.Windows.Forms.Label
        Me.Button耐震Ｃｏｎクリア = New System.Windows.Forms.Button
        Me.Button耐震Ｃｏｎ不明 = New System.Windows.Forms.Button
        Me.Label270 = New System.Windows.Forms.Label
        Me.Label耐震Ｃｏｎ3 = New System.Windows.Forms.Label
        Me.Label耐震Ｃｏｎ2 = New System.Windows.Forms.Label
        Me.Label耐震Ｃｏｎ1 = New System.Windows.Forms.Label
        Me.Label264 = New System.Windows.Forms.Label
        Me.Label265 = New System.Windows.Forms.Label
        Me.Label266 = New System.Windows.Forms.Label
        Me.Combo耐震Ｃｏｎ3 = New System.Windows.Forms.ComboBox
        Me.Combo耐震Ｃｏｎ2 = New System.Windows.Forms.ComboBox
        Me.Combo耐震Ｃｏｎ1 = New System.Windows.Forms.ComboBox
        Me.Group劣化程度 = New System.Windows.Forms.GroupBox
        Me.Check劣変改修 = New System.Windows.Forms.CheckBox
        Me.Radio劣変3 = New System.Windows.Forms.RadioButton
        Me.Radio劣変2 = New System.Windows.Forms.RadioButton
        Me.Radio劣変1 = New System.Windows.Forms.RadioButton
        Me.Group開口低減 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Radio開口種2 = New System.Windows.Forms.RadioButton
        Me.Radio開口種1 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Radio開口幅4 = New System.Windows.Forms.RadioButton
        Me.Radio開口幅3 = New System.Windows.Forms.RadioButton
        Me.Radio開口幅2 = New System.Windows.Forms.RadioButton
        Me.Radio開口幅1 = New System.Windows.Forms.RadioButton
        Me.Group接合部仕様 = New System.Windows.Forms.GroupBox
        Me.Check接仕変改修 = New System.Windows.Forms.CheckBox
        Me.Radio接仕変4 = New System.Windows.Forms.RadioButton
        Me.Radio接仕変3 = New System.Windows.Forms.RadioButton
        Me.Radio接仕変2 = New System.Windows.Forms.RadioButton
        Me.Radio接仕変1 = New System.Windows.Forms.RadioButton
        Me.Group基礎仕様 = New System.Windows.Forms.GroupBox
        Me.Check基仕変改修 = New System.Windows.Forms.CheckBox
        Me.Radio基仕変3 = New System.Windows.Forms.RadioButton
        Me.Radio基仕変2 = New System.Windows.Forms.RadioButton
        Me.Radio基仕変1 = New System.Windows.Forms.RadioButton
        Me.Group独立柱 = New System.Windows.Forms.GroupBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Group垂壁ＹＬ = New System.Windows.Forms.GroupBox
        Me.Radio垂壁LY2 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁LY1 = New System.Windows.Forms.RadioButton
        Me.Group垂壁Ｙ = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Radio垂壁厚Y6 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁厚Y5 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁厚Y4 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁厚Y3 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁厚Y2 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁厚Y1 = New System.Windows.Forms.RadioButton
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Group垂壁ＸＬ = New System.Windows.Forms.GroupBox
        Me.Radio垂壁LX2 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁LX1 = New System.Windows.Forms.RadioButton
        Me.Group垂壁Ｘ = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Radio垂壁厚X6 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁厚X5 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁厚X4 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁厚X3 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁厚X2 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁厚X1 = New System.Windows.Forms.RadioButton
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Radio柱材質3 = New System.Windows.Forms.RadioButton
        Me.Radio柱材質2 = New System.Windows.Forms.RadioButton
        Me.Radio柱材質1 = New System.Windows.Forms.RadioButton
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Radio柱小径3 = New System.Windows.Forms.RadioButton
        Me.Radio柱小径6 = New System.Windows.Forms.RadioButton
        Me.Radio柱小径5 = New System.Windows.Forms.RadioButton
        Me.Radio柱小径2 = New System.Windows.Forms.RadioButton
        Me.Radio柱小径4 = New System.Windows.Forms.RadioButton
        Me.Radio柱小径1 = New System.Windows.Forms.RadioButton
        Me.Group制震金具 = New System.Windows.Forms.GroupBox
        Me.Label制震金具 = New System.Windows.Forms.Label
        Me.Button制震金具 = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Text制震金具4 = New System.Windows.Forms.TextBox
        Me.Text制震金具3 = New System.Windows.Forms.TextBox
        Me.Text制震金具2 = New System.Windows.Forms.TextBox
        Me.Text制震金具1 = New System.Windows.Forms.TextBox
        Me.Combo制震金具 = New System.Windows.Forms.ComboBox
        Me.Group垂腰壁 = New System.Windows.Forms.GroupBox
        Me.Group垂腰壁Y = New System.Windows.Forms.GroupBox
        Me.Radio垂腰壁Y3 = New System.Windows.Forms.RadioButton
        Me.Radio垂腰壁Y2 = New System.Windows.Forms.RadioButton
        Me.Radio垂腰壁Y1 = New System.Windows.Forms.RadioButton
        Me.Group垂腰壁X = New System.Windows.Forms.GroupBox
        Me.Radio垂腰壁X3 = New System.Windows.Forms.RadioButton
        Me.Radio垂腰壁X2 = New System.Windows.Forms.RadioButton
        Me.Radio垂腰壁X1 = New System.Windows.Forms.RadioButton
        Me.Group壁内法高 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Text壁内法高 = New System.Windows.Forms.TextBox
        Me.Panel耐震Con柱 = New System.Windows.Forms.Panel
        Me.Group垂れ壁仕様2 = New System.Windows.Forms.GroupBox
        Me.Radio垂壁耐6 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁耐5 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁耐4 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁耐3 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁耐2 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁耐1 = New System.Windows.Forms.RadioButton
        Me.Group垂れ壁仕様1 = New System.Windows.Forms.GroupBox
        Me.Radio垂壁2 = New System.Windows.Forms.RadioButton
        Me.Radio垂壁1 = New System.Windows.Forms.RadioButton
        Me.Group柱仕様 = New System.Windows.Forms.GroupBox
        Me.Radio柱6 = New System.Windows.Forms.RadioButton
        Me.Radio柱5 = New System.Windows.Forms.RadioButton
        Me.Radio柱4 = New System.Windows.Forms.RadioButton
        Me.Radio柱3 = New System.Windows.Forms.RadioButton
        Me.Radio柱2 = New System.Windows.Forms.RadioButton
        Me.Radio柱1 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button計算 = New System.Windows.Forms.Button
        Me.Group基準点.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Group大きさ.SuspendLayout()
        Me.Group基準座標.SuspendLayout()
        Me.Group部屋種類.SuspendLayout()
        Me.Group物置高.SuspendLayout()
        Me.Group部屋名.SuspendLayout()
        Me.Group筋かい方向.SuspendLayout()
        Me.Group帖数.SuspendLayout()
        Me.Group通芯名.SuspendLayout()
        Me.Group回転.SuspendLayout()
        Me.Group床属性.SuspendLayout()
        Me.Group性能壁倍率.SuspendLayout()
        Me.Group水平構面.SuspendLayout()
        Me.Group火打梁.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Group壁番号.SuspendLayout()
        Me.Panel耐震Con.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Group劣化程度.SuspendLayout()
        Me.Group開口低減.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Group接合部仕様.SuspendLayout()
        Me.Group基礎仕様.SuspendLayout()
        Me.Group独立柱.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.Group垂壁ＹＬ.SuspendLayout()
        Me.Group垂壁Ｙ.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Group垂壁ＸＬ.SuspendLayout()
        Me.Group垂壁Ｘ.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Group制震金具.SuspendLayout()
        Me.Group垂腰壁.SuspendLayout()
        Me.Group垂腰壁Y.SuspendLayout()
        Me.Group垂腰壁X.SuspendLayout()
        Me.Group壁内法高.SuspendLayout()
        Me.Panel耐震Con柱.SuspendLayout()
        Me.Group垂れ壁仕様2.SuspendLayout()
        Me.Group垂れ壁仕様1.SuspendLayout()
        Me.Group柱仕様.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group基準点
        '
        Me.Group基準点.BackColor = System.Drawing.SystemColors.Control
        Me.Group基準点.Controls.Add(Me.Panel1)
        Me.Group基準点.Controls.Add(Me.Radio基準ＲＤ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＣＤ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＬＤ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＲＭ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＣＭ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＬＭ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＲＵ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＣＵ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＬＵ)
        Me.Group基準点.ForeColor = System.Drawing.Color.Black
        Me.Group基準点.Location = New System.Drawing.Point(6, 6)
        Me.Group基準点.Name = "Group基準点"
        Me.Group基準点.Size = New System.Drawing.Size(124, 85)
        Me.Group基準点.TabIndex = 7
        Me.Group基準点.TabStop = False
        Me.Group基準点.Text = "基準点"
        Me.Group基準点.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButtonＹ方向)
        Me.Panel1.Controls.Add(Me.RadioButtonＸ方向)
        Me.Panel1.Location = New System.Drawing.Point(10, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(30, 50)
        Me.Panel1.TabIndex = 22
        '
        'RadioButtonＹ方向
        '
        Me.RadioButtonＹ方向.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonＹ方向.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonＹ方向.Image = CType(resources.GetObject("RadioButtonＹ方向.Image"), System.Drawing.Image)
        Me.RadioButtonＹ方向.Location = New System.Drawing.Point(3, 23)
        Me.RadioButtonＹ方向.Name = "RadioButtonＹ方向"
        Me.RadioButtonＹ方向.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonＹ方向.TabIndex = 42
        Me.RadioButtonＹ方向.TabStop = True
        Me.RadioButtonＹ方向.Tag = "1"
        Me.RadioButtonＹ方向.Text = "1"
        Me.RadioButtonＹ方向.UseVisualStyleBackColor = False
        '
        'RadioButtonＸ方向
        '
        Me.RadioButtonＸ方向.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonＸ方向.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonＸ方向.Image = CType(resources.GetObject("RadioButtonＸ方向.Image"), System.Drawing.Image)
        Me.RadioButtonＸ方向.Location = New System.Drawing.Point(3, 0)
        Me.RadioButtonＸ方向.Name = "RadioButtonＸ方向"
        Me.RadioButtonＸ方向.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonＸ方向.TabIndex = 41
        Me.RadioButtonＸ方向.TabStop = True
        Me.RadioButtonＸ方向.Tag = "0"
        Me.RadioButtonＸ方向.Text = "0"
        Me.RadioButtonＸ方向.UseVisualStyleBackColor = False
        '
        'Radio基準ＲＤ
        '
        Me.Radio基準ＲＤ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＲＤ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＲＤ.Location = New System.Drawing.Point(80, 55)
        Me.Radio基準ＲＤ.Name = "Radio基準ＲＤ"
        Me.Radio基準ＲＤ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＲＤ.TabIndex = 21
        Me.Radio基準ＲＤ.TabStop = True
        Me.Radio基準ＲＤ.Tag = "6"
        Me.Radio基準ＲＤ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＲＤ.UseVisualStyleBackColor = False
        '
        'Radio基準ＣＤ
        '
        Me.Radio基準ＣＤ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＣＤ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＣＤ.Location = New System.Drawing.Point(61, 55)
        Me.Radio基準ＣＤ.Name = "Radio基準ＣＤ"
        Me.Radio基準ＣＤ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＣＤ.TabIndex = 20
        Me.Radio基準ＣＤ.TabStop = True
        Me.Radio基準ＣＤ.Tag = "2"
        Me.Radio基準ＣＤ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＣＤ.UseVisualStyleBackColor = False
        '
        'Radio基準ＬＤ
        '
        Me.Radio基準ＬＤ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＬＤ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＬＤ.Location = New System.Drawing.Point(42, 55)
        Me.Radio基準ＬＤ.Name = "Radio基準ＬＤ"
        Me.Radio基準ＬＤ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＬＤ.TabIndex = 19
        Me.Radio基準ＬＤ.TabStop = True
        Me.Radio基準ＬＤ.Tag = "7"
        Me.Radio基準ＬＤ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＬＤ.UseVisualStyleBackColor = False
        '
        'Radio基準ＲＭ
        '
        Me.Radio基準ＲＭ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＲＭ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＲＭ.Location = New System.Drawing.Point(80, 36)
        Me.Radio基準ＲＭ.Name = "Radio基準ＲＭ"
        Me.Radio基準ＲＭ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＲＭ.TabIndex = 18
        Me.Radio基準ＲＭ.TabStop = True
        Me.Radio基準ＲＭ.Tag = "4"
        Me.Radio基準ＲＭ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＲＭ.UseVisualStyleBackColor = False
        '
        'Radio基準ＣＭ
        '
        Me.Radio基準ＣＭ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＣＭ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＣＭ.Location = New System.Drawing.Point(61, 36)
        Me.Radio基準ＣＭ.Name = "Radio基準ＣＭ"
        Me.Radio基準ＣＭ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＣＭ.TabIndex = 17
        Me.Radio基準ＣＭ.TabStop = True
        Me.Radio基準ＣＭ.Tag = "0"
        Me.Radio基準ＣＭ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＣＭ.UseVisualStyleBackColor = False
        '
        'Radio基準ＬＭ
        '
        Me.Radio基準ＬＭ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＬＭ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＬＭ.Location = New System.Drawing.Point(42, 36)
        Me.Radio基準ＬＭ.Name = "Radio基準ＬＭ"
        Me.Radio基準ＬＭ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＬＭ.TabIndex = 16
        Me.Radio基準ＬＭ.TabStop = True
        Me.Radio基準ＬＭ.Tag = "3"
        Me.Radio基準ＬＭ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＬＭ.UseVisualStyleBackColor = False
        '
        'Radio基準ＲＵ
        '
        Me.Radio基準ＲＵ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＲＵ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＲＵ.Location = New System.Drawing.Point(80, 17)
        Me.Radio基準ＲＵ.Name = "Radio基準ＲＵ"
        Me.Radio基準ＲＵ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＲＵ.TabIndex = 15
        Me.Radio基準ＲＵ.TabStop = True
        Me.Radio基準ＲＵ.Tag = "5"
        Me.Radio基準ＲＵ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＲＵ.UseVisualStyleBackColor = False
        '
        'Radio基準ＣＵ
        '
        Me.Radio基準ＣＵ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＣＵ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＣＵ.Location = New System.Drawing.Point(61, 17)
        Me.Radio基準ＣＵ.Name = "Radio基準ＣＵ"
        Me.Radio基準ＣＵ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＣＵ.TabIndex = 14
        Me.Radio基準ＣＵ.TabStop = True
        Me.Radio基準ＣＵ.Tag = "1"
        Me.Radio基準ＣＵ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＣＵ.UseVisualStyleBackColor = False
        '
        'Radio基準ＬＵ
        '
        Me.Radio基準ＬＵ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＬＵ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＬＵ.Location = New System.Drawing.Point(42, 17)
        Me.Radio基準ＬＵ.Name = "Radio基準ＬＵ"
        Me.Radio基準ＬＵ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＬＵ.TabIndex = 13
        Me.Radio基準ＬＵ.TabStop = True
        Me.Radio基準ＬＵ.Tag = "8"
        Me.Radio基準ＬＵ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＬＵ.UseVisualStyleBackColor = False
        '
        'Group大きさ
        '
        Me.Group大きさ.BackColor = System.Drawing.SystemColors.Control
        Me.Group大きさ.Controls.Add(Me.Button6)
        Me.Group大きさ.Controls.Add(Me.Button3)
        Me.Group大きさ.Controls.Add(Me.Button5)
        Me.Group大きさ.Controls.Add(Me.Button2)
        Me.Group大きさ.Controls.Add(Me.Button4)
        Me.Group大きさ.Controls.Add(Me.Button7)
        Me.Group大きさ.Controls.Add(Me.Label4)
        Me.Group大きさ.Controls.Add(Me.Label3)
        Me.Group大きさ.Controls.Add(Me.Label2)
        Me.Group大きさ.Controls.Add(Me.Button1)
        Me.Group大きさ.Controls.Add(Me.Text斜め軸増減)
        Me.Group大きさ.Controls.Add(Me.TextＹ方向増減)
        Me.Group大きさ.Controls.Add(Me.TextＸ方向増減)
        Me.Group大きさ.Controls.Add(Me.Text斜め軸長)
        Me.Group大きさ.Controls.Add(Me.TextＹ方向長)
        Me.Group大きさ.Controls.Add(Me.TextＸ方向長)
        Me.Group大きさ.ForeColor = System.Drawing.Color.Black
        Me.Group大きさ.Location = New System.Drawing.Point(136, 6)
        Me.Group大きさ.Name = "Group大きさ"
        Me.Group大きさ.Size = New System.Drawing.Size(212, 85)
        Me.Group大きさ.TabIndex = 8
        Me.Group大きさ.TabStop = False
        Me.Group大きさ.Text = "大きさ・長さ (mm)  増減"
        Me.Group大きさ.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(187, 58)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(22, 22)
        Me.Button6.TabIndex = 92
        Me.Button6.Tag = "6"
        Me.Button6.Text = "R"
        Me.ToolTip1.SetToolTip(Me.Button6, "メモリ３呼出")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(166, 58)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(22, 22)
        Me.Button3.TabIndex = 91
        Me.Button3.Tag = "3"
        Me.Button3.Text = "M"
        Me.ToolTip1.SetToolTip(Me.Button3, "メモリ３登録")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(187, 35)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(22, 22)
        Me.Button5.TabIndex = 90
        Me.Button5.Tag = "5"
        Me.Button5.Text = "R"
        Me.ToolTip1.SetToolTip(Me.Button5, "メモリ２呼出")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(166, 36)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(22, 22)
        Me.Button2.TabIndex = 89
        Me.Button2.Tag = "2"
        Me.Button2.Text = "M"
        Me.ToolTip1.SetToolTip(Me.Button2, "メモリ２登録")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(187, 14)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(22, 22)
        Me.Button4.TabIndex = 88
        Me.Button4.Tag = "4"
        Me.Button4.Text = "R"
        Me.ToolTip1.SetToolTip(Me.Button4, "メモリ１呼出")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(32, 58)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(22, 22)
        Me.Button7.TabIndex = 87
        Me.Button7.Tag = "7"
        Me.Button7.Text = "算"
        Me.ToolTip1.SetToolTip(Me.Button7, "ＸＹ長さの計算")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "実長"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "Ｙ方向"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Ｘ方向"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(166, 14)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(22, 22)
        Me.Button1.TabIndex = 83
        Me.Button1.Tag = "1"
        Me.Button1.Text = "M"
        Me.ToolTip1.SetToolTip(Me.Button1, "メモリ１登録")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Text斜め軸増減
        '
        Me.Text斜め軸増減.Location = New System.Drawing.Point(111, 60)
        Me.Text斜め軸増減.Name = "Text斜め軸増減"
        Me.Text斜め軸増減.Size = New System.Drawing.Size(53, 19)
        Me.Text斜め軸増減.TabIndex = 82
        Me.Text斜め軸増減.Tag = "36"
        '
        'TextＹ方向増減
        '
        Me.TextＹ方向増減.Location = New System.Drawing.Point(111, 38)
        Me.TextＹ方向増減.Name = "TextＹ方向増減"
        Me.TextＹ方向増減.Size = New System.Drawing.Size(53, 19)
        Me.TextＹ方向増減.TabIndex = 81
        Me.TextＹ方向増減.Tag = "35"
        '
        'TextＸ方向増減
        '
        Me.TextＸ方向増減.Location = New System.Drawing.Point(111, 16)
        Me.TextＸ方向増減.Name = "TextＸ方向増減"
        Me.TextＸ方向増減.Size = New System.Drawing.Size(53, 19)
        Me.TextＸ方向増減.TabIndex = 80
        Me.TextＸ方向増減.Tag = "34"
        '
        'Text斜め軸長
        '
        Me.Text斜め軸長.Location = New System.Drawing.Point(54, 60)
        Me.Text斜め軸長.Name = "Text斜め軸長"
        Me.Text斜め軸長.Size = New System.Drawing.Size(53, 19)
        Me.Text斜め軸長.TabIndex = 79
        Me.Text斜め軸長.Tag = "33"
        '
        'TextＹ方向長
        '
        Me.TextＹ方向長.Location = New System.Drawing.Point(54, 38)
        Me.TextＹ方向長.Name = "TextＹ方向長"
        Me.TextＹ方向長.Size = New System.Drawing.Size(53, 19)
        Me.TextＹ方向長.TabIndex = 78
        Me.TextＹ方向長.Tag = "32"
        '
        'TextＸ方向長
        '
        Me.TextＸ方向長.Location = New System.Drawing.Point(54, 16)
        Me.TextＸ方向長.Name = "TextＸ方向長"
        Me.TextＸ方向長.Size = New System.Drawing.Size(53, 19)
        Me.TextＸ方向長.TabIndex = 77
        Me.TextＸ方向長.Tag = "31"
        '
        'Group基準座標
        '
        Me.Group基準座標.BackColor = System.Drawing.SystemColors.Control
        Me.Group基準座標.Controls.Add(Me.Label6)
        Me.Group基準座標.Controls.Add(Me.Label5)
        Me.Group基準座標.Controls.Add(Me.TextＹ座標オフセット)
        Me.Group基準座標.Controls.Add(Me.TextＹ座標基準)
        Me.Group基準座標.Controls.Add(Me.TextＸ座標オフセット)
        Me.Group基準座標.Controls.Add(Me.TextＸ座標基準)
        Me.Group基準座標.ForeColor = System.Drawing.Color.Black
        Me.Group基準座標.Location = New System.Drawing.Point(136, 97)
        Me.Group基準座標.Name = "Group基準座標"
        Me.Group基準座標.Size = New System.Drawing.Size(212, 81)
        Me.Group基準座標.TabIndex = 9
        Me.Group基準座標.TabStop = False
        Me.Group基準座標.Text = "基準点(mm)   　　   オフセット"
        Me.Group基準座標.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "Ｙ座標"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "Ｘ座標"
        '
        'TextＹ座標オフセット
        '
        Me.TextＹ座標オフセット.Location = New System.Drawing.Point(130, 50)
        Me.TextＹ座標オフセット.Name = "TextＹ座標オフセット"
        Me.TextＹ座標オフセット.Size = New System.Drawing.Size(53, 19)
        Me.TextＹ座標オフセット.TabIndex = 81
        Me.TextＹ座標オフセット.Tag = "40"
        '
        'TextＹ座標基準
        '
        Me.TextＹ座標基準.Location = New System.Drawing.Point(54, 50)
        Me.TextＹ座標基準.Name = "TextＹ座標基準"
        Me.TextＹ座標基準.Size = New System.Drawing.Size(72, 19)
        Me.TextＹ座標基準.TabIndex = 80
        Me.TextＹ座標基準.Tag = "38"
        '
        'TextＸ座標オフセット
        '
        Me.TextＸ座標オフセット.Location = New System.Drawing.Point(130, 23)
        Me.TextＸ座標オフセット.Name = "TextＸ座標オフセット"
        Me.TextＸ座標オフセット.Size = New System.Drawing.Size(53, 19)
        Me.TextＸ座標オフセット.TabIndex = 79
        Me.TextＸ座標オフセット.Tag = "39"
        '
        'TextＸ座標基準
        '
        Me.TextＸ座標基準.Location = New System.Drawing.Point(54, 23)
        Me.TextＸ座標基準.Name = "TextＸ座標基準"
        Me.TextＸ座標基準.Size = New System.Drawing.Size(72, 19)
        Me.TextＸ座標基準.TabIndex = 78
        Me.TextＸ座標基準.Tag = "37"
        '
        'Group部屋種類
        '
        Me.Group部屋種類.BackColor = System.Drawing.SystemColors.Control
        Me.Group部屋種類.Controls.Add(Me.RadioButton13)
        Me.Group部屋種類.Controls.Add(Me.RadioButton12)
        Me.Group部屋種類.Controls.Add(Me.RadioButton11)
        Me.Group部屋種類.Controls.Add(Me.RadioButton10)
        Me.Group部屋種類.Controls.Add(Me.RadioButton9)
        Me.Group部屋種類.ForeColor = System.Drawing.Color.Black
        Me.Group部屋種類.Location = New System.Drawing.Point(525, 323)
        Me.Group部屋種類.Name = "Group部屋種類"
        Me.Group部屋種類.Size = New System.Drawing.Size(93, 71)
        Me.Group部屋種類.TabIndex = 10
        Me.Group部屋種類.TabStop = False
        Me.Group部屋種類.Text = "種類"
        Me.Group部屋種類.Visible = False
        '
        'RadioButton13
        '
        Me.RadioButton13.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton13.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton13.Location = New System.Drawing.Point(47, 49)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(31, 20)
        Me.RadioButton13.TabIndex = 18
        Me.RadioButton13.TabStop = True
        Me.RadioButton13.Tag = "7"
        Me.RadioButton13.Text = "3RD"
        Me.RadioButton13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton13, "三角床右下")
        Me.RadioButton13.UseVisualStyleBackColor = False
        '
        'RadioButton12
        '
        Me.RadioButton12.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton12.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton12.Location = New System.Drawing.Point(47, 30)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(31, 20)
        Me.RadioButton12.TabIndex = 17
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Tag = "6"
        Me.RadioButton12.Text = "3RU"
        Me.RadioButton12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton12, "三角床右上")
        Me.RadioButton12.UseVisualStyleBackColor = False
        '
        'RadioButton11
        '
        Me.RadioButton11.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton11.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton11.Location = New System.Drawing.Point(16, 49)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(31, 20)
        Me.RadioButton11.TabIndex = 16
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Tag = "5"
        Me.RadioButton11.Text = "3LD"
        Me.RadioButton11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton11, "三角床左下")
        Me.RadioButton11.UseVisualStyleBackColor = False
        '
        'RadioButton10
        '
        Me.RadioButton10.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton10.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton10.Location = New System.Drawing.Point(16, 30)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(31, 20)
        Me.RadioButton10.TabIndex = 15
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Tag = "4"
        Me.RadioButton10.Text = "3LU"
        Me.RadioButton10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton10, "三角床左上")
        Me.RadioButton10.UseVisualStyleBackColor = False
        '
        'RadioButton9
        '
        Me.RadioButton9.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton9.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton9.Location = New System.Drawing.Point(16, 11)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(62, 20)
        Me.RadioButton9.TabIndex = 14
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Tag = "3"
        Me.RadioButton9.Text = "四角"
        Me.RadioButton9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton9, "四角床")
        Me.RadioButton9.UseVisualStyleBackColor = False
        '
        'Group物置高
        '
        Me.Group物置高.BackColor = System.Drawing.SystemColors.Control
        Me.Group物置高.Controls.Add(Me.Label11)
        Me.Group物置高.Controls.Add(Me.Label物置最大高)
        Me.Group物置高.Controls.Add(Me.Label9)
        Me.Group物置高.Controls.Add(Me.Label8)
        Me.Group物置高.Controls.Add(Me.Text物置高)
        Me.Group物置高.ForeColor = System.Drawing.Color.Black
        Me.Group物置高.Location = New System.Drawing.Point(780, 6)
        Me.Group物置高.Name = "Group物置高"
        Me.Group物置高.Size = New System.Drawing.Size(124, 81)
        Me.Group物置高.TabIndex = 11
        Me.Group物置高.TabStop = False
        Me.Group物置高.Text = "物置内法平均高"
        Me.Group物置高.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(83, 57)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 12)
        Me.Label11.TabIndex = 90
        Me.Label11.Text = "mm"
        '
        'Label物置最大高
        '
        Me.Label物置最大高.BackColor = System.Drawing.Color.White
        Me.Label物置最大高.Location = New System.Drawing.Point(27, 57)
        Me.Label物置最大高.Name = "Label物置最大高"
        Me.Label物置最大高.Size = New System.Drawing.Size(54, 14)
        Me.Label物置最大高.TabIndex = 89
        Me.Label物置最大高.Text = "Label10"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(83, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 88
        Me.Label9.Text = "mm"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 12)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "同一階物置最大高"
        '
        'Text物置高
        '
        Me.Text物置高.Location = New System.Drawing.Point(28, 18)
        Me.Text物置高.Name = "Text物置高"
        Me.Text物置高.Size = New System.Drawing.Size(53, 19)
        Me.Text物置高.TabIndex = 81
        '
        'Group部屋名
        '
        Me.Group部屋名.BackColor = System.Drawing.SystemColors.Control
        Me.Group部屋名.Controls.Add(Me.ButtonRadio部屋名Bal)
        Me.Group部屋名.Controls.Add(Me.Button部屋名削除)
        Me.Group部屋名.Controls.Add(Me.Button部屋名追加)
        Me.Group部屋名.Controls.Add(Me.Check部屋名非表示)
        Me.Group部屋名.Controls.Add(Me.Combo部屋名)
        Me.Group部屋名.ForeColor = System.Drawing.Color.Black
        Me.Group部屋名.Location = New System.Drawing.Point(594, 227)
        Me.Group部屋名.Name = "Group部屋名"
        Me.Group部屋名.Size = New System.Drawing.Size(124, 81)
        Me.Group部屋名.TabIndex = 12
        Me.Group部屋名.TabStop = False
        Me.Group部屋名.Text = "部屋名"
        Me.Group部屋名.Visible = False
        '
        'ButtonRadio部屋名Bal
        '
        Me.ButtonRadio部屋名Bal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonRadio部屋名Bal.Location = New System.Drawing.Point(80, 56)
        Me.ButtonRadio部屋名Bal.Name = "ButtonRadio部屋名Bal"
        Me.ButtonRadio部屋名Bal.Size = New System.Drawing.Size(38, 22)
        Me.ButtonRadio部屋名Bal.TabIndex = 90
        Me.ButtonRadio部屋名Bal.Tag = "2"
        Me.ButtonRadio部屋名Bal.Text = "Bal"
        Me.ButtonRadio部屋名Bal.UseVisualStyleBackColor = False
        Me.ButtonRadio部屋名Bal.Visible = False
        '
        'Button部屋名削除
        '
        Me.Button部屋名削除.Location = New System.Drawing.Point(43, 56)
        Me.Button部屋名削除.Name = "Button部屋名削除"
        Me.Button部屋名削除.Size = New System.Drawing.Size(38, 22)
        Me.Button部屋名削除.TabIndex = 89
        Me.Button部屋名削除.Tag = "1"
        Me.Button部屋名削除.Text = "削除"
        Me.Button部屋名削除.UseVisualStyleBackColor = True
        '
        'Button部屋名追加
        '
        Me.Button部屋名追加.Location = New System.Drawing.Point(6, 56)
        Me.Button部屋名追加.Name = "Button部屋名追加"
        Me.Button部屋名追加.Size = New System.Drawing.Size(38, 22)
        Me.Button部屋名追加.TabIndex = 88
        Me.Button部屋名追加.Tag = "0"
        Me.Button部屋名追加.Text = "追加"
        Me.Button部屋名追加.UseVisualStyleBackColor = True
        '
        'Check部屋名非表示
        '
        Me.Check部屋名非表示.AutoSize = True
        Me.Check部屋名非表示.Location = New System.Drawing.Point(6, 37)
        Me.Check部屋名非表示.Name = "Check部屋名非表示"
        Me.Check部屋名非表示.Size = New System.Drawing.Size(96, 16)
        Me.Check部屋名非表示.TabIndex = 1
        Me.Check部屋名非表示.Text = "部屋名非表示"
        Me.Check部屋名非表示.UseVisualStyleBackColor = True
        '
        'Combo部屋名
        '
        Me.Combo部屋名.FormattingEnabled = True
        Me.Combo部屋名.IntegralHeight = False
        Me.Combo部屋名.Location = New System.Drawing.Point(6, 14)
        Me.Combo部屋名.MaxDropDownItems = 10
        Me.Combo部屋名.Name = "Combo部屋名"
        Me.Combo部屋名.Size = New System.Drawing.Size(112, 20)
        Me.Combo部屋名.TabIndex = 0
        '
        'Group筋かい方向
        '
        Me.Group筋かい方向.BackColor = System.Drawing.SystemColors.Control
        Me.Group筋かい方向.Controls.Add(Me.Radio筋かい変更有)
        Me.Group筋かい方向.Controls.Add(Me.Radio筋かい変更無)
        Me.Group筋かい方向.ForeColor = System.Drawing.Color.Black
        Me.Group筋かい方向.Location = New System.Drawing.Point(494, 389)
        Me.Group筋かい方向.Name = "Group筋かい方向"
        Me.Group筋かい方向.Size = New System.Drawing.Size(124, 41)
        Me.Group筋かい方向.TabIndex = 13
        Me.Group筋かい方向.TabStop = False
        Me.Group筋かい方向.Text = "筋かい方向"
        Me.Group筋かい方向.Visible = False
        '
        'Radio筋かい変更有
        '
        Me.Radio筋かい変更有.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio筋かい変更有.BackColor = System.Drawing.SystemColors.Control
        Me.Radio筋かい変更有.Location = New System.Drawing.Point(61, 15)
        Me.Radio筋かい変更有.Name = "Radio筋かい変更有"
        Me.Radio筋かい変更有.Size = New System.Drawing.Size(60, 20)
        Me.Radio筋かい変更有.TabIndex = 16
        Me.Radio筋かい変更有.TabStop = True
        Me.Radio筋かい変更有.Tag = "1"
        Me.Radio筋かい変更有.Text = "変更"
        Me.Radio筋かい変更有.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio筋かい変更有.UseVisualStyleBackColor = False
        '
        'Radio筋かい変更無
        '
        Me.Radio筋かい変更無.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio筋かい変更無.BackColor = System.Drawing.SystemColors.Control
        Me.Radio筋かい変更無.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio筋かい変更無.Location = New System.Drawing.Point(2, 15)
        Me.Radio筋かい変更無.Name = "Radio筋かい変更無"
        Me.Radio筋かい変更無.Size = New System.Drawing.Size(60, 20)
        Me.Radio筋かい変更無.TabIndex = 15
        Me.Radio筋かい変更無.TabStop = True
        Me.Radio筋かい変更無.Tag = "0"
        Me.Radio筋かい変更無.Text = "ﾃﾞﾌｫﾙﾄ"
        Me.Radio筋かい変更無.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio筋かい変更無.UseVisualStyleBackColor = False
        '
        'Group帖数
        '
        Me.Group帖数.BackColor = System.Drawing.SystemColors.Control
        Me.Group帖数.Controls.Add(Me.Radio帖数125)
        Me.Group帖数.Controls.Add(Me.Radio帖数10h)
        Me.Group帖数.Controls.Add(Me.Radio帖数10v)
        Me.Group帖数.Controls.Add(Me.Radio帖数8)
        Me.Group帖数.Controls.Add(Me.Radio帖数6h)
        Me.Group帖数.Controls.Add(Me.Radio帖数6v)
        Me.Group帖数.Controls.Add(Me.Radio帖数45)
        Me.Group帖数.Controls.Add(Me.Radio帖数3h)
        InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
End Class
