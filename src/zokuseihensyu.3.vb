Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        '
        'Group帖数
        '
        Me.Group帖数.Controls.Add(Me.Radio帖数3v)
        Me.Group帖数.Controls.Add(Me.Radio帖数2)
        Me.Group帖数.Controls.Add(Me.Radio帖数1h)
        Me.Group帖数.Controls.Add(Me.Radio帖数1v)
        Me.Group帖数.Controls.Add(Me.Radio帖数05)
        Me.Group帖数.Controls.Add(Me.Radio帖数直)
        Me.Group帖数.ForeColor = System.Drawing.Color.Black
        Me.Group帖数.Location = New System.Drawing.Point(354, 6)
        Me.Group帖数.Name = "Group帖数"
        Me.Group帖数.Size = New System.Drawing.Size(50, 253)
        Me.Group帖数.TabIndex = 15
        Me.Group帖数.TabStop = False
        Me.Group帖数.Text = "帖数"
        Me.Group帖数.Visible = False
        '
        'Radio帖数125
        '
        Me.Radio帖数125.AutoSize = True
        Me.Radio帖数125.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数125.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio帖数125.Location = New System.Drawing.Point(3, 233)
        Me.Radio帖数125.Name = "Radio帖数125"
        Me.Radio帖数125.Size = New System.Drawing.Size(43, 16)
        Me.Radio帖数125.TabIndex = 14
        Me.Radio帖数125.TabStop = True
        Me.Radio帖数125.Tag = "13"
        Me.Radio帖数125.Text = "12.5"
        Me.ToolTip1.SetToolTip(Me.Radio帖数125, "正方形")
        Me.Radio帖数125.UseVisualStyleBackColor = False
        '
        'Radio帖数10h
        '
        Me.Radio帖数10h.AutoSize = True
        Me.Radio帖数10h.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数10h.Location = New System.Drawing.Point(3, 216)
        Me.Radio帖数10h.Name = "Radio帖数10h"
        Me.Radio帖数10h.Size = New System.Drawing.Size(41, 16)
        Me.Radio帖数10h.TabIndex = 13
        Me.Radio帖数10h.TabStop = True
        Me.Radio帖数10h.Tag = "12"
        Me.Radio帖数10h.Text = "10h"
        Me.ToolTip1.SetToolTip(Me.Radio帖数10h, "横長")
        Me.Radio帖数10h.UseVisualStyleBackColor = False
        '
        'Radio帖数10v
        '
        Me.Radio帖数10v.AutoSize = True
        Me.Radio帖数10v.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数10v.Location = New System.Drawing.Point(3, 199)
        Me.Radio帖数10v.Name = "Radio帖数10v"
        Me.Radio帖数10v.Size = New System.Drawing.Size(41, 16)
        Me.Radio帖数10v.TabIndex = 12
        Me.Radio帖数10v.TabStop = True
        Me.Radio帖数10v.Tag = "11"
        Me.Radio帖数10v.Text = "10v"
        Me.ToolTip1.SetToolTip(Me.Radio帖数10v, "縦長")
        Me.Radio帖数10v.UseVisualStyleBackColor = False
        '
        'Radio帖数8
        '
        Me.Radio帖数8.AutoSize = True
        Me.Radio帖数8.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数8.Location = New System.Drawing.Point(3, 182)
        Me.Radio帖数8.Name = "Radio帖数8"
        Me.Radio帖数8.Size = New System.Drawing.Size(29, 16)
        Me.Radio帖数8.TabIndex = 11
        Me.Radio帖数8.TabStop = True
        Me.Radio帖数8.Tag = "10"
        Me.Radio帖数8.Text = "8"
        Me.ToolTip1.SetToolTip(Me.Radio帖数8, "正方形")
        Me.Radio帖数8.UseVisualStyleBackColor = False
        '
        'Radio帖数6h
        '
        Me.Radio帖数6h.AutoSize = True
        Me.Radio帖数6h.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数6h.Location = New System.Drawing.Point(3, 165)
        Me.Radio帖数6h.Name = "Radio帖数6h"
        Me.Radio帖数6h.Size = New System.Drawing.Size(35, 16)
        Me.Radio帖数6h.TabIndex = 10
        Me.Radio帖数6h.TabStop = True
        Me.Radio帖数6h.Tag = "9"
        Me.Radio帖数6h.Text = "6h"
        Me.ToolTip1.SetToolTip(Me.Radio帖数6h, "横長")
        Me.Radio帖数6h.UseVisualStyleBackColor = False
        '
        'Radio帖数6v
        '
        Me.Radio帖数6v.AutoSize = True
        Me.Radio帖数6v.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数6v.Location = New System.Drawing.Point(3, 148)
        Me.Radio帖数6v.Name = "Radio帖数6v"
        Me.Radio帖数6v.Size = New System.Drawing.Size(35, 16)
        Me.Radio帖数6v.TabIndex = 9
        Me.Radio帖数6v.TabStop = True
        Me.Radio帖数6v.Tag = "8"
        Me.Radio帖数6v.Text = "6v"
        Me.ToolTip1.SetToolTip(Me.Radio帖数6v, "縦長")
        Me.Radio帖数6v.UseVisualStyleBackColor = False
        '
        'Radio帖数45
        '
        Me.Radio帖数45.AutoSize = True
        Me.Radio帖数45.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数45.Location = New System.Drawing.Point(3, 131)
        Me.Radio帖数45.Name = "Radio帖数45"
        Me.Radio帖数45.Size = New System.Drawing.Size(41, 16)
        Me.Radio帖数45.TabIndex = 8
        Me.Radio帖数45.TabStop = True
        Me.Radio帖数45.Tag = "7"
        Me.Radio帖数45.Text = "4.5"
        Me.ToolTip1.SetToolTip(Me.Radio帖数45, "正方形")
        Me.Radio帖数45.UseVisualStyleBackColor = False
        '
        'Radio帖数3h
        '
        Me.Radio帖数3h.AutoSize = True
        Me.Radio帖数3h.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数3h.Location = New System.Drawing.Point(3, 114)
        Me.Radio帖数3h.Name = "Radio帖数3h"
        Me.Radio帖数3h.Size = New System.Drawing.Size(35, 16)
        Me.Radio帖数3h.TabIndex = 7
        Me.Radio帖数3h.TabStop = True
        Me.Radio帖数3h.Tag = "6"
        Me.Radio帖数3h.Text = "3h"
        Me.ToolTip1.SetToolTip(Me.Radio帖数3h, "横長")
        Me.Radio帖数3h.UseVisualStyleBackColor = False
        '
        'Radio帖数3v
        '
        Me.Radio帖数3v.AutoSize = True
        Me.Radio帖数3v.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数3v.Location = New System.Drawing.Point(3, 97)
        Me.Radio帖数3v.Name = "Radio帖数3v"
        Me.Radio帖数3v.Size = New System.Drawing.Size(35, 16)
        Me.Radio帖数3v.TabIndex = 6
        Me.Radio帖数3v.TabStop = True
        Me.Radio帖数3v.Tag = "5"
        Me.Radio帖数3v.Text = "3v"
        Me.ToolTip1.SetToolTip(Me.Radio帖数3v, "縦長")
        Me.Radio帖数3v.UseVisualStyleBackColor = False
        '
        'Radio帖数2
        '
        Me.Radio帖数2.AutoSize = True
        Me.Radio帖数2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数2.Location = New System.Drawing.Point(3, 80)
        Me.Radio帖数2.Name = "Radio帖数2"
        Me.Radio帖数2.Size = New System.Drawing.Size(29, 16)
        Me.Radio帖数2.TabIndex = 5
        Me.Radio帖数2.TabStop = True
        Me.Radio帖数2.Tag = "4"
        Me.Radio帖数2.Text = "2"
        Me.ToolTip1.SetToolTip(Me.Radio帖数2, "正方形")
        Me.Radio帖数2.UseVisualStyleBackColor = False
        '
        'Radio帖数1h
        '
        Me.Radio帖数1h.AutoSize = True
        Me.Radio帖数1h.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数1h.Location = New System.Drawing.Point(3, 63)
        Me.Radio帖数1h.Name = "Radio帖数1h"
        Me.Radio帖数1h.Size = New System.Drawing.Size(35, 16)
        Me.Radio帖数1h.TabIndex = 4
        Me.Radio帖数1h.TabStop = True
        Me.Radio帖数1h.Tag = "3"
        Me.Radio帖数1h.Text = "1h"
        Me.ToolTip1.SetToolTip(Me.Radio帖数1h, "横長")
        Me.Radio帖数1h.UseVisualStyleBackColor = False
        '
        'Radio帖数1v
        '
        Me.Radio帖数1v.AutoSize = True
        Me.Radio帖数1v.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数1v.Location = New System.Drawing.Point(3, 46)
        Me.Radio帖数1v.Name = "Radio帖数1v"
        Me.Radio帖数1v.Size = New System.Drawing.Size(35, 16)
        Me.Radio帖数1v.TabIndex = 3
        Me.Radio帖数1v.TabStop = True
        Me.Radio帖数1v.Tag = "2"
        Me.Radio帖数1v.Text = "1v"
        Me.ToolTip1.SetToolTip(Me.Radio帖数1v, "縦長")
        Me.Radio帖数1v.UseVisualStyleBackColor = False
        '
        'Radio帖数05
        '
        Me.Radio帖数05.AutoSize = True
        Me.Radio帖数05.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数05.Location = New System.Drawing.Point(3, 29)
        Me.Radio帖数05.Name = "Radio帖数05"
        Me.Radio帖数05.Size = New System.Drawing.Size(41, 16)
        Me.Radio帖数05.TabIndex = 2
        Me.Radio帖数05.TabStop = True
        Me.Radio帖数05.Tag = "1"
        Me.Radio帖数05.Text = "0.5"
        Me.ToolTip1.SetToolTip(Me.Radio帖数05, "正方形")
        Me.Radio帖数05.UseVisualStyleBackColor = False
        '
        'Radio帖数直
        '
        Me.Radio帖数直.AutoSize = True
        Me.Radio帖数直.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数直.Location = New System.Drawing.Point(3, 12)
        Me.Radio帖数直.Name = "Radio帖数直"
        Me.Radio帖数直.Size = New System.Drawing.Size(35, 16)
        Me.Radio帖数直.TabIndex = 1
        Me.Radio帖数直.TabStop = True
        Me.Radio帖数直.Tag = "0"
        Me.Radio帖数直.Text = "直"
        Me.ToolTip1.SetToolTip(Me.Radio帖数直, "直接入力")
        Me.Radio帖数直.UseVisualStyleBackColor = False
        '
        'Group通芯名
        '
        Me.Group通芯名.BackColor = System.Drawing.SystemColors.Control
        Me.Group通芯名.Controls.Add(Me.Label通り芯元)
        Me.Group通芯名.Controls.Add(Me.Label16)
        Me.Group通芯名.Controls.Add(Me.Label15)
        Me.Group通芯名.Controls.Add(Me.Label14)
        Me.Group通芯名.Controls.Add(Me.Text任意軸名)
        Me.Group通芯名.ForeColor = System.Drawing.Color.Black
        Me.Group通芯名.Location = New System.Drawing.Point(14, 669)
        Me.Group通芯名.Name = "Group通芯名"
        Me.Group通芯名.Size = New System.Drawing.Size(271, 81)
        Me.Group通芯名.TabIndex = 16
        Me.Group通芯名.TabStop = False
        Me.Group通芯名.Text = "通り芯名"
        Me.Group通芯名.Visible = False
        '
        'Label通り芯元
        '
        Me.Label通り芯元.BackColor = System.Drawing.Color.White
        Me.Label通り芯元.Location = New System.Drawing.Point(59, 33)
        Me.Label通り芯元.Name = "Label通り芯元"
        Me.Label通り芯元.Size = New System.Drawing.Size(54, 14)
        Me.Label通り芯元.TabIndex = 92
        Me.Label通り芯元.Text = "Label17"
        Me.Label通り芯元.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(27, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(227, 12)
        Me.Label16.TabIndex = 91
        Me.Label16.Text = "※任意軸名に、「0」は使用できません。"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(133, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 90
        Me.Label15.Text = "任意軸名"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(65, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 89
        Me.Label14.Text = "元軸名"
        '
        'Text任意軸名
        '
        Me.Text任意軸名.Location = New System.Drawing.Point(133, 30)
        Me.Text任意軸名.Name = "Text任意軸名"
        Me.Text任意軸名.Size = New System.Drawing.Size(53, 19)
        Me.Text任意軸名.TabIndex = 83
        '
        'Group回転
        '
        Me.Group回転.BackColor = System.Drawing.SystemColors.Control
        Me.Group回転.Controls.Add(Me.Label13)
        Me.Group回転.Controls.Add(Me.Label12)
        Me.Group回転.Controls.Add(Me.Text回転角度)
        Me.Group回転.Controls.Add(Me.Check回転)
        Me.Group回転.ForeColor = System.Drawing.Color.Black
        Me.Group回転.Location = New System.Drawing.Point(6, 474)
        Me.Group回転.Name = "Group回転"
        Me.Group回転.Size = New System.Drawing.Size(243, 41)
        Me.Group回転.TabIndex = 17
        Me.Group回転.TabStop = False
        Me.Group回転.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(126, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 12)
        Me.Label13.TabIndex = 89
        Me.Label13.Text = "rad (-90< rad <90)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(32, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 88
        Me.Label12.Text = "角度"
        '
        'Text回転角度
        '
        Me.Text回転角度.Location = New System.Drawing.Point(67, 16)
        Me.Text回転角度.Name = "Text回転角度"
        Me.Text回転角度.Size = New System.Drawing.Size(53, 19)
        Me.Text回転角度.TabIndex = 82
        Me.Text回転角度.Tag = "41"
        '
        'Check回転
        '
        Me.Check回転.AutoSize = True
        Me.Check回転.Location = New System.Drawing.Point(6, 0)
        Me.Check回転.Name = "Check回転"
        Me.Check回転.Size = New System.Drawing.Size(48, 16)
        Me.Check回転.TabIndex = 0
        Me.Check回転.Text = "回転"
        Me.Check回転.UseVisualStyleBackColor = True
        '
        'Group床属性
        '
        Me.Group床属性.BackColor = System.Drawing.SystemColors.Control
        Me.Group床属性.Controls.Add(Me.Radio面積重心考慮無)
        Me.Group床属性.Controls.Add(Me.Radio面積考慮有重心考慮無)
        Me.Group床属性.Controls.Add(Me.Radio面積重心考慮有)
        Me.Group床属性.ForeColor = System.Drawing.Color.Black
        Me.Group床属性.Location = New System.Drawing.Point(439, 578)
        Me.Group床属性.Name = "Group床属性"
        Me.Group床属性.Size = New System.Drawing.Size(243, 71)
        Me.Group床属性.TabIndex = 18
        Me.Group床属性.TabStop = False
        Me.Group床属性.Text = "床属性"
        Me.Group床属性.Visible = False
        '
        'Radio面積重心考慮無
        '
        Me.Radio面積重心考慮無.AutoSize = True
        Me.Radio面積重心考慮無.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面積重心考慮無.Location = New System.Drawing.Point(20, 48)
        Me.Radio面積重心考慮無.Name = "Radio面積重心考慮無"
        Me.Radio面積重心考慮無.Size = New System.Drawing.Size(179, 16)
        Me.Radio面積重心考慮無.TabIndex = 17
        Me.Radio面積重心考慮無.TabStop = True
        Me.Radio面積重心考慮無.Tag = "2"
        Me.Radio面積重心考慮無.Text = "床面積・重心計算共考慮なし"
        Me.Radio面積重心考慮無.UseVisualStyleBackColor = False
        '
        'Radio面積考慮有重心考慮無
        '
        Me.Radio面積考慮有重心考慮無.AutoSize = True
        Me.Radio面積考慮有重心考慮無.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面積考慮有重心考慮無.Location = New System.Drawing.Point(20, 31)
        Me.Radio面積考慮有重心考慮無.Name = "Radio面積考慮有重心考慮無"
        Me.Radio面積考慮有重心考慮無.Size = New System.Drawing.Size(191, 16)
        Me.Radio面積考慮有重心考慮無.TabIndex = 16
        Me.Radio面積考慮有重心考慮無.TabStop = True
        Me.Radio面積考慮有重心考慮無.Tag = "1"
        Me.Radio面積考慮有重心考慮無.Text = "床面積考慮・重心計算考慮なし"
        Me.Radio面積考慮有重心考慮無.UseVisualStyleBackColor = False
        '
        'Radio面積重心考慮有
        '
        Me.Radio面積重心考慮有.AutoSize = True
        Me.Radio面積重心考慮有.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面積重心考慮有.Location = New System.Drawing.Point(20, 14)
        Me.Radio面積重心考慮有.Name = "Radio面積重心考慮有"
        Me.Radio面積重心考慮有.Size = New System.Drawing.Size(155, 16)
        Me.Radio面積重心考慮有.TabIndex = 15
        Me.Radio面積重心考慮有.TabStop = True
        Me.Radio面積重心考慮有.Tag = "0"
        Me.Radio面積重心考慮有.Text = "床面積・重心計算共考慮"
        Me.Radio面積重心考慮有.UseVisualStyleBackColor = False
        '
        'Group性能壁倍率
        '
        Me.Group性能壁倍率.BackColor = System.Drawing.SystemColors.Control
        Me.Group性能壁倍率.Controls.Add(Me.Label性能壁倍率)
        Me.Group性能壁倍率.ForeColor = System.Drawing.Color.Black
        Me.Group性能壁倍率.Location = New System.Drawing.Point(545, 171)
        Me.Group性能壁倍率.Name = "Group性能壁倍率"
        Me.Group性能壁倍率.Size = New System.Drawing.Size(131, 43)
        Me.Group性能壁倍率.TabIndex = 21
        Me.Group性能壁倍率.TabStop = False
        Me.Group性能壁倍率.Text = "壁倍率"
        Me.Group性能壁倍率.Visible = False
        '
        'Label性能壁倍率
        '
        Me.Label性能壁倍率.BackColor = System.Drawing.Color.White
        Me.Label性能壁倍率.Location = New System.Drawing.Point(37, 18)
        Me.Label性能壁倍率.Name = "Label性能壁倍率"
        Me.Label性能壁倍率.Size = New System.Drawing.Size(54, 14)
        Me.Label性能壁倍率.TabIndex = 93
        Me.Label性能壁倍率.Text = "Label18"
        Me.Label性能壁倍率.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Group水平構面
        '
        Me.Group水平構面.BackColor = System.Drawing.SystemColors.Control
        Me.Group水平構面.Controls.Add(Me.Radio面材０)
        Me.Group水平構面.Controls.Add(Me.Radio面材１６)
        Me.Group水平構面.Controls.Add(Me.Radio面材１５)
        Me.Group水平構面.Controls.Add(Me.Radio面材１４)
        Me.Group水平構面.Controls.Add(Me.Radio面材１３)
        Me.Group水平構面.Controls.Add(Me.Radio面材１２)
        Me.Group水平構面.Controls.Add(Me.Radio面材１１)
        Me.Group水平構面.Controls.Add(Me.Radio面材１０)
        Me.Group水平構面.Controls.Add(Me.Radio面材９)
        Me.Group水平構面.Controls.Add(Me.Label31)
        Me.Group水平構面.Controls.Add(Me.Label30)
        Me.Group水平構面.Controls.Add(Me.Radio面材７)
        Me.Group水平構面.Controls.Add(Me.Radio面材６)
        Me.Group水平構面.Controls.Add(Me.Radio面材５)
        Me.Group水平構面.Controls.Add(Me.Radio面材４)
        Me.Group水平構面.Controls.Add(Me.Radio面材３)
        Me.Group水平構面.Controls.Add(Me.Radio面材２)
        Me.Group水平構面.Controls.Add(Me.Radio面材８)
        Me.Group水平構面.Controls.Add(Me.Radio面材１)
        Me.Group水平構面.ForeColor = System.Drawing.Color.Black
        Me.Group水平構面.Location = New System.Drawing.Point(463, 6)
        Me.Group水平構面.Name = "Group水平構面"
        Me.Group水平構面.Size = New System.Drawing.Size(155, 147)
        Me.Group水平構面.TabIndex = 23
        Me.Group水平構面.TabStop = False
        Me.Group水平構面.Text = "水平構面の仕様と床倍率"
        Me.Group水平構面.Visible = False
        '
        'Radio面材０
        '
        Me.Radio面材０.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材０.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材０.Location = New System.Drawing.Point(100, 114)
        Me.Radio面材０.Name = "Radio面材０"
        Me.Radio面材０.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材０.TabIndex = 108
        Me.Radio面材０.TabStop = True
        Me.Radio面材０.Tag = "16"
        Me.Radio面材０.Text = "0"
        Me.Radio面材０.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材０.UseVisualStyleBackColor = False
        '
        'Radio面材１６
        '
        Me.Radio面材１６.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１６.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１６.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１６.Location = New System.Drawing.Point(76, 114)
        Me.Radio面材１６.Name = "Radio面材１６"
        Me.Radio面材１６.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１６.TabIndex = 103
        Me.Radio面材１６.TabStop = True
        Me.Radio面材１６.Tag = "15"
        Me.Radio面材１６.Text = "16"
        Me.Radio面材１６.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１６.UseVisualStyleBackColor = False
        '
        'Radio面材１５
        '
        Me.Radio面材１５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１５.Location = New System.Drawing.Point(52, 114)
        Me.Radio面材１５.Name = "Radio面材１５"
        Me.Radio面材１５.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１５.TabIndex = 102
        Me.Radio面材１５.TabStop = True
        Me.Radio面材１５.Tag = "14"
        Me.Radio面材１５.Text = "15"
        Me.Radio面材１５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１５.UseVisualStyleBackColor = False
        '
        'Radio面材１４
        '
        Me.Radio面材１４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１４.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１４.Location = New System.Drawing.Point(28, 114)
        Me.Radio面材１４.Name = "Radio面材１４"
        Me.Radio面材１４.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１４.TabIndex = 101
        Me.Radio面材１４.TabStop = True
        Me.Radio面材１４.Tag = "13"
        Me.Radio面材１４.Text = "14"
        Me.Radio面材１４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１４.UseVisualStyleBackColor = False
        '
        'Radio面材１３
        '
        Me.Radio面材１３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１３.Location = New System.Drawing.Point(4, 114)
        Me.Radio面材１３.Name = "Radio面材１３"
        Me.Radio面材１３.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１３.TabIndex = 100
        Me.Radio面材１３.TabStop = True
        Me.Radio面材１３.Tag = "12"
        Me.Radio面材１３.Text = "13"
        Me.Radio面材１３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１３.UseVisualStyleBackColor = False
        '
        'Radio面材１２
        '
        Me.Radio面材１２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１２.Location = New System.Drawing.Point(124, 56)
        Me.Radio面材１２.Name = "Radio面材１２"
        Me.Radio面材１２.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１２.TabIndex = 99
        Me.Radio面材１２.TabStop = True
        Me.Radio面材１２.Tag = "11"
        Me.Radio面材１２.Text = "12"
        Me.Radio面材１２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１２.UseVisualStyleBackColor = False
        '
        'Radio面材１１
        '
        Me.Radio面材１１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１１.Location = New System.Drawing.Point(100, 56)
        Me.Radio面材１１.Name = "Radio面材１１"
        Me.Radio面材１１.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１１.TabIndex = 98
        Me.Radio面材１１.TabStop = True
        Me.Radio面材１１.Tag = "10"
        Me.Radio面材１１.Text = "11"
        Me.Radio面材１１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１１.UseVisualStyleBackColor = False
        '
        'Radio面材１０
        '
        Me.Radio面材１０.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１０.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１０.Location = New System.Drawing.Point(76, 56)
        Me.Radio面材１０.Name = "Radio面材１０"
        Me.Radio面材１０.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１０.TabIndex = 97
        Me.Radio面材１０.TabStop = True
        Me.Radio面材１０.Tag = "9"
        Me.Radio面材１０.Text = "10"
        Me.Radio面材１０.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１０.UseVisualStyleBackColor = False
        '
        'Radio面材９
        '
        Me.Radio面材９.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材９.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材９.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材９.Location = New System.Drawing.Point(52, 56)
        Me.Radio面材９.Name = "Radio面材９"
        Me.Radio面材９.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材９.TabIndex = 96
        Me.Radio面材９.TabStop = True
        Me.Radio面材９.Tag = "8"
        Me.Radio面材９.Text = "9"
        Me.Radio面材９.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材９.UseVisualStyleBackColor = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(6, 99)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(89, 12)
        Me.Label31.TabIndex = 95
        Me.Label31.Text = "面材張り屋根面"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(6, 15)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(77, 12)
        Me.Label30.TabIndex = 94
        Me.Label30.Text = "面材張り床面"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio面材７
        '
        Me.Radio面材７.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材７.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材７.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材７.Location = New System.Drawing.Point(4, 56)
        Me.Radio面材７.Name = "Radio面材７"
        Me.Radio面材７.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材７.TabIndex = 16
        Me.Radio面材７.TabStop = True
        Me.Radio面材７.Tag = "6"
        Me.Radio面材７.Text = "7"
        Me.Radio面材７.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材７.UseVisualStyleBackColor = False
        '
        'Radio面材６
        '
        Me.Radio面材６.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材６.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材６.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材６.Location = New System.Drawing.Point(124, 30)
        Me.Radio面材６.Name = "Radio面材６"
        Me.Radio面材６.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材６.TabIndex = 15
        Me.Radio面材６.TabStop = True
        Me.Radio面材６.Tag = "5"
        Me.Radio面材６.Text = "6"
        Me.Radio面材６.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材６.UseVisualStyleBackColor = False
        '
        'Radio面材５
        '
        Me.Radio面材５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材５.Location = New System.Drawing.Point(100, 30)
        Me.Radio面材５.Name = "Radio面材５"
        Me.Radio面材５.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材５.TabIndex = 14
        Me.Radio面材５.TabStop = True
        Me.Radio面材５.Tag = "4"
        Me.Radio面材５.Text = "5"
        Me.Radio面材５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材５.UseVisualStyleBackColor = False
        '
        'Radio面材４
        '
        Me.Radio面材４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材４.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材４.Location = New System.Drawing.Point(76, 30)
        Me.Radio面材４.Name = "Radio面材４"
        Me.Radio面材４.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材４.TabIndex = 13
        Me.Radio面材４.TabStop = True
        Me.Radio面材４.Tag = "3"
        Me.Radio面材４.Text = "4"
        Me.Radio面材４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材４.UseVisualStyleBackColor = False
        '
        'Radio面材３
        '
        Me.Radio面材３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材３.Location = New System.Drawing.Point(52, 30)
        Me.Radio面材３.Name = "Radio面材３"
        Me.Radio面材３.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材３.TabIndex = 12
        Me.Radio面材３.TabStop = True
        Me.Radio面材３.Tag = "2"
        Me.Radio面材３.Text = "3"
        Me.Radio面材３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材３.UseVisualStyleBackColor = False
        '
        'Radio面材２
        '
        Me.Radio面材２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材２.Location = New System.Drawing.Point(28, 30)
        Me.Radio面材２.Name = "Radio面材２"
        Me.Radio面材２.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材２.TabIndex = 11
        Me.Radio面材２.TabStop = True
        Me.Radio面材２.Tag = "1"
        Me.Radio面材２.Text = "2"
        Me.Radio面材２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材２.UseVisualStyleBackColor = False
        '
        'Radio面材８
        '
        Me.Radio面材８.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材８.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材８.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材８.Location = New System.Drawing.Point(28, 56)
        Me.Radio面材８.Name = "Radio面材８"
        Me.Radio面材８.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材８.TabIndex = 10
        Me.Radio面材８.TabStop = True
        Me.Radio面材８.Tag = "7"
        Me.Radio面材８.Text = "8"
        Me.Radio面材８.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材８.UseVisualStyleBackColor = False
        '
        'Radio面材１
        '
        Me.Radio面材１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１.Location = New System.Drawing.Point(4, 30)
        Me.Radio面材１.Name = "Radio面材１"
        Me.Radio面材１.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１.TabIndex = 9
        Me.Radio面材１.TabStop = True
        Me.Radio面材１.Tag = "0"
        Me.Radio面材１.Text = "1"
        Me.Radio面材１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１.UseVisualStyleBackColor = False
        '
        'Group火打梁
        '
        Me.Group火打梁.BackColor = System.Drawing.SystemColors.Control
        Me.Group火打梁.Controls.Add(Me.Radio火打25)
        Me.Group火打梁.Controls.Add(Me.Radio火打24)
        Me.Group火打梁.Controls.Add(Me.Label1)
        Me.Group火打梁.Controls.Add(Me.Label火打面積)
        Me.Group火打梁.Controls.Add(Me.Radio火打無)
        Me.Group火打梁.Controls.Add(Me.Radio火打23)
        Me.Group火打梁.Controls.Add(Me.Radio火打20)
        Me.Group火打梁.Controls.Add(Me.Radio火打19)
        Me.Group火打梁.Controls.Add(Me.Radio火打18)
        Me.Group火打梁.Controls.Add(Me.Radio火打17)
        Me.Group火打梁.Controls.Add(Me.Radio火打22)
        Me.Group火打梁.Controls.Add(Me.Radio火打21)
        Me.Group火打梁.ForeColor = System.Drawing.Color.Black
        Me.Group火打梁.Location = New System.Drawing.Point(624, 6)
        Me.Group火打梁.Name = "Group火打梁"
        Me.Group火打梁.Size = New System.Drawing.Size(92, 147)
        Me.Group火打梁.TabIndex = 24
        Me.Group火打梁.TabStop = False
        Me.Group火打梁.Text = "火打梁の種類"
        Me.Group火打梁.Visible = False
        '
        'Radio火打25
        '
        Me.Radio火打25.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打25.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打25.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打25.Location = New System.Drawing.Point(57, 72)
        Me.Radio火打25.Name = "Radio火打25"
        Me.Radio火打25.Size = New System.Drawing.Size(25, 22)
        Me.Radio火打25.TabIndex = 120
        Me.Radio火打25.TabStop = True
        Me.Radio火打25.Tag = "8"
        Me.Radio火打25.Text = "25"
        Me.Radio火打25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打25.UseVisualStyleBackColor = False
        '
        'Radio火打24
        '
        Me.Radio火打24.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打24.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打24.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打24.Location = New System.Drawing.Point(33, 72)
        Me.Radio火打24.Name = "Radio火打24"
        Me.Radio火打24.Size = New System.Drawing.Size(25, 22)
        Me.Radio火打24.TabIndex = 119
        Me.Radio火打24.TabStop = True
        Me.Radio火打24.Tag = "7"
        Me.Radio火打24.Text = "24"
        Me.Radio火打24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打24.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(67, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 118
        Me.Label1.Text = "m2"
        '
        'Label火打面積
        '
        Me.Label火打面積.BackColor = System.Drawing.Color.White
        Me.Label火打面積.Location = New System.Drawing.Point(11, 119)
        Me.Label火打面積.Name = "Label火打面積"
        Me.Label火打面積.Size = New System.Drawing.Size(54, 14)
        Me.Label火打面積.TabIndex = 117
        Me.Label火打面積.Text = "Label10"
        Me.Label火打面積.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio火打無
        '
        Me.Radio火打無.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打無.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打無.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打無.Location = New System.Drawing.Point(9, 93)
        Me.Radio火打無.Name = "Radio火打無"
        Me.Radio火打無.Size = New System.Drawing.Size(25, 22)
        Me.Radio火打無.TabIndex = 116
        Me.Radio火打無.TabStop = True
        Me.Radio火打無.Tag = "9"
        Me.Radio火打無.Text = "無"
        Me.Radio火打無.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打無.UseVisualStyleBackColor = False
        '
        'Radio火打23
        '
        Me.Radio火打23.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打23.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打23.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打23.Location = New System.Drawing.Point(9, 72)
        Me.Radio火打23.Name = "Radio火打23"
        Me.Radio火打23.Size = New System.Drawing.Size(25, 22)
        Me.Radio火打23.TabIndex = 115
        Me.Radio火打23.TabStop = True
        Me.Radio火打23.Tag = "6"
        Me.Radio火打23.Text = "23"
        Me.Radio火打23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打23.UseVisualStyleBackColor = False
        '
        'Radio火打20
        '
        Me.Radio火打20.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打20.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打20.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打20.Location = New System.Drawing.Point(9, 51)
        Me.Radio火打20.Name = "Radio火打20"
        Me.Radio火打20.Size = New System.Drawing.Size(25, 22)
        Me.Radio火打20.TabIndex = 114
        Me.Radio火打20.TabStop = True
        Me.Radio火打20.Tag = "3"
        Me.Radio火打20.Text = "20"
        Me.Radio火打20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打20.UseVisualStyleBackColor = False
        '
        'Radio火打19
        '
        Me.Radio火打19.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打19.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打19.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打19.Location = New System.Drawing.Point(57, 30)
        Me.Radio火打19.Name = "Radio火打19"
        Me.Radio火打19.Size = New System.Drawing.Size(25, 22)
        Me.Radio火打19.TabIndex = 113
        Me.Radio火打19.TabStop = True
        Me.Radio火打19.Tag = "2"
        Me.Radio火打19.Text = "19"
        Me.Radio火打19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打19.UseVisualStyleBackColor = False
        '
        'Radio火打18
        '
        Me.Radio火打18.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打18.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打18.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打18.Location = New System.Drawing.Point(33, 30)
        Me.Radio火打18.Name = "Radio火打18"
        Me.Radio火打18.Size = New System.Drawing.Size(25, 22)
        Me.Radio火打18.TabIndex = 112
        Me.Radio火打18.TabStop = True
        Me.Radio火打18.Tag = "1"
        Me.Radio火打18.Text = "18"
        Me.Radio火打18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打18.UseVisualStyleBackColor = False
        '
        'Radio火打17
        '
        Me.Radio火打17.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打17.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打17.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打17.Location = New System.Drawing.Point(9, 30)
        Me.Radio火打17.Name = "Radio火打17"
        Me.Radio火打17.Size = New System.Drawing.Size(25, 22)
        Me.Radio火打17.TabIndex = 111
        Me.Radio火打17.TabStop = True
        Me.Radio火打17.Tag = "0"
        Me.Radio火打17.Text = "17"
        Me.Radio火打17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打17.UseVisualStyleBackColor = False
        '
        'Radio火打22
        '
        Me.Radio火打22.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打22.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打22.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打22.Location = New System.Drawing.Point(57, 51)
        Me.Radio火打22.Name = "Radio火打22"
        Me.Radio火打22.Size = New System.Drawing.Size(25, 22)
        Me.Radio火打22.TabIndex = 110
        Me.Radio火打22.TabStop = True
        Me.Radio火打22.Tag = "5"
        Me.Radio火打22.Text = "22"
        Me.Radio火打22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打22.UseVisualStyleBackColor = False
        '
        'Radio火打21
        '
        Me.Radio火打21.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打21.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打21.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打21.Location = New System.Drawing.Point(33, 51)
        Me.Radio火打21.Name = "Radio火打21"
        Me.Radio火打21.Size = New System.Drawing.Size(25, 22)
        Me.Radio火打21.TabIndex = 109
        Me.Radio火打21.TabStop = True
        Me.Radio火打21.Tag = "4"
        Me.Radio火打21.Text = "21"
        Me.Radio火打21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打21.UseVisualStyleBackColor = False
        '
        'Button設定
        '
        Me.Button設定.Location = New System.Drawing.Point(22, 96)
        Me.Button設定.Name = "Button設定"
        Me.Button設定.Size = New System.Drawing.Size(97, 25)
        Me.Button設定.TabIndex = 91
        Me.Button設定.Tag = "0"
        Me.Button設定.Text = "設　定"
        Me.Button設定.UseVisualStyleBackColor = True
        '
        'Button終了
        '
        Me.Button終了.Location = New System.Drawing.Point(22, 130)
        Me.Button終了.Name = "Button終了"
        Me.Button終了.Size = New System.Drawing.Size(97, 25)
        Me.Button終了.TabIndex = 92
        Me.Button終了.Tag = "1"
        Me.Button終了.Text = "終　了"
        Me.Button終了.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Radio色0)
        Me.GroupBox5.Controls.Add(Me.Radio色1)
        Me.GroupBox5.Controls.Add(Me.Radio色2)
        Me.GroupBox5.Controls.Add(Me.Radio色9)
        Me.GroupBox5.Controls.Add(Me.Radio色3)
        Me.GroupBox5.Controls.Add(Me.Radio色8)
        Me.GroupBox5.Controls.Add(Me.Radio色4)
        Me.GroupBox5.Controls.Add(Me.Radio色7)
        Me.GroupBox5.Controls.Add(Me.Radio色5)
        Me.GroupBox5.Controls.Add(Me.Radio色6)
        Me.GroupBox5.Location = New System.Drawing.Point(80, 155)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(213, 34)
        Me.GroupBox5.TabIndex = 61
        Me.GroupBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox5, "無開口壁色の設定")
        '
        'Radio色0
        '
        Me.Radio色0.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio色0.BackColor = System.Drawing.SystemColors.Control
        Me.Radio色0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio色0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Radio色0.Location = New System.Drawing.Point(7, 10)
        Me.Radio色0.Name = "Radio色0"
        Me.Radio色0.Size = New System.Drawing.Size(20, 20)
        Me.Radio色0.TabIndex = 49
        Me.Radio色0.TabStop = True
        Me.Radio色0.Tag = "10"
        Me.Radio色0.Text = "■"
        Me.Radio色0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio色0, "無開口壁色の設定")
        Me.Radio色0.UseVisualStyleBackColor = False
        '
        'Radio色1
        '
        Me.Radio色1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio色1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio色1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio色1.ForeColor = System.Drawing.Color.Cyan
        Me.Radio色1.Location = New System.Drawing.Point(27, 10)
        Me.Radio色1.Name = "Radio色1"
        Me.Radio色1.Size = New System.Drawing.Size(20, 20)
        Me.Radio色1.TabIndex = 50
        Me.Radio色1.TabStop = True
        Me.Radio色1.Tag = "11"
        Me.Radio色1.Text = "■"
        Me.Radio色1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio色1, "無開口壁色の設定")
        Me.Radio色1.UseVisualStyleBackColor = False
        '
        'Radio色2
        '
        Me.Radio色2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio色2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio色2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio色2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Radio色2.Location = New System.Drawing.Point(47, 10)
        Me.Radio色2.Name = "Radio色2"
        Me.Radio色2.Size = New System.Drawing.Size(20, 20)
        Me.Radio色2.TabIndex = 51
        Me.Radio色2.TabStop = True
        Me.Radio色2.Tag = "12"
        Me.Radio色2.Text = "■"
        Me.Radio色2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio色2, "無開口壁色の設定")
        Me.Radio色2.UseVisualStyleBackColor = False
        '
        'Radio色9
        '
        Me.Radio色9.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio色9.BackColor = System.Drawing.SystemColors.Control
        Me.Radio色9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio色9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Radio色9.Location = New System.Drawing.Point(187, 10)
        Me.Radio色9.Name = "Radio色9"
        Me.Radio色9.Size = New System.Drawing.Size(20, 20)
        Me.Radio色9.TabIndex = 58
        Me.Radio色9.TabStop = True
        Me.Radio色9.Tag = "19"
        Me.Radio色9.Text = "■"
        Me.Radio色9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio色9, "無開口壁色の設定")
        Me.Radio色9.UseVisualStyleBackColor = False
        '
        'Radio色3
        '
        Me.Radio色3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio色3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio色3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio色3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.Radio色3.Location = New System.Drawing.Point(67, 10)
        Me.Radio色3.Name = "Radio色3"
        Me.Radio色3.Size = New System.Drawing.Size(20, 20)
        Me.Radio色3.TabIndex = 52
        Me.Radio色3.TabStop = True
        Me.Radio色3.Tag = "13"
        Me.Radio色3.Text = "■"
        Me.Radio色3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio色3, "無開口壁色の設定")
        Me.Radio色3.UseVisualStyleBackColor = False
        '
        'Radio色8
        '
        Me.Radio色8.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio色8.BackColor = System.Drawing.SystemColors.Control
        Me.Radio色8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio色8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio色8.Location = New System.Drawing.Point(167, 10)
        Me.Radio色8.Name = "Radio色8"
        Me.Radio色8.Size = New System.Drawing.Size(20, 20)
        Me.Radio色8.TabIndex = 57
        Me.Radio色8.TabStop = True
        Me.Radio色8.Tag = "18"
        Me.Radio色8.Text = "■"
        Me.Radio色8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio色8, "無開口壁色の設定")
        Me.Radio色8.UseVisualStyleBackColor = False
        '
        'Radio色4
        '
        Me.Radio色4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio色4.BackColor = System.Drawing.SystemColors.Control
    End Sub
End Class
