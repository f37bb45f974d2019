Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        Me.Radio地形がけ１.TabStop = True
        Me.Radio地形がけ１.Text = "○"
        Me.Radio地形がけ１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地形がけ１.UseVisualStyleBackColor = True
        Me.Radio地形平坦.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地形平坦.Location = New System.Drawing.Point(387, 39)
        Me.Radio地形平坦.Name = "Radio地形平坦"
        Me.Radio地形平坦.Size = New System.Drawing.Size(40, 19)
        Me.Radio地形平坦.TabIndex = 55
        Me.Radio地形平坦.TabStop = True
        Me.Radio地形平坦.Text = "○"
        Me.Radio地形平坦.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地形平坦.UseVisualStyleBackColor = True
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(80, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 12)
        Me.Label15.TabIndex = 54
        Me.Label15.Text = "地　形"
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(200, 63)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(101, 12)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "コンクリート擁壁"
        Me.Label159.AutoSize = True
        Me.Label159.BackColor = System.Drawing.SystemColors.Control
        Me.Label159.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label159.Location = New System.Drawing.Point(210, 23)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(137, 12)
        Me.Label159.TabIndex = 43
        Me.Label159.Text = "施されている対策の程度"
        Me.Label168.AutoSize = True
        Me.Label168.BackColor = System.Drawing.SystemColors.Control
        Me.Label168.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label168.Location = New System.Drawing.Point(70, 43)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(65, 12)
        Me.Label168.TabIndex = 49
        Me.Label168.Text = "平坦・普通"
        Me.Label169.AutoSize = True
        Me.Label169.BackColor = System.Drawing.SystemColors.Control
        Me.Label169.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label169.Location = New System.Drawing.Point(387, 23)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(41, 12)
        Me.Label169.TabIndex = 48
        Me.Label169.Text = "記入欄"
        Me.Label179.AutoSize = True
        Me.Label179.BackColor = System.Drawing.SystemColors.Control
        Me.Label179.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label179.Location = New System.Drawing.Point(460, 23)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(53, 12)
        Me.Label179.TabIndex = 47
        Me.Label179.Text = "注意事項"
        Me.Label180.AutoSize = True
        Me.Label180.BackColor = System.Drawing.SystemColors.Control
        Me.Label180.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label180.Location = New System.Drawing.Point(200, 103)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(149, 12)
        Me.Label180.TabIndex = 46
        Me.Label180.Text = "特別な対策を行っていない"
        Me.Label182.AutoSize = True
        Me.Label182.BackColor = System.Drawing.SystemColors.Control
        Me.Label182.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label182.Location = New System.Drawing.Point(200, 83)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(29, 12)
        Me.Label182.TabIndex = 45
        Me.Label182.Text = "石積"
        Me.Label185.AutoSize = True
        Me.Label185.BackColor = System.Drawing.SystemColors.Control
        Me.Label185.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label185.Location = New System.Drawing.Point(58, 63)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(89, 12)
        Me.Label185.TabIndex = 40
        Me.Label185.Text = "がけ地・急傾斜"
        Me.Text地形注意事項.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text地形注意事項.Location = New System.Drawing.Point(458, 38)
        Me.Text地形注意事項.Multiline = True
        Me.Text地形注意事項.Name = "Text地形注意事項"
        Me.Text地形注意事項.Size = New System.Drawing.Size(315, 81)
        Me.Text地形注意事項.TabIndex = 0
        Me.Text地形注意事項.Tag = "22"
        Me.Text地形注意事項.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６"
        '
        'ShapeContainer9
        '
        Me.ShapeContainer9.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer9.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer9.Name = "ShapeContainer9"
        Me.ShapeContainer9.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape150, Me.LineShape151, Me.LineShape152, Me.LineShape153, Me.LineShape154, Me.LineShape155, Me.LineShape156, Me.LineShape157, Me.LineShape158, Me.LineShape159})
        Me.ShapeContainer9.Size = New System.Drawing.Size(776, 132)
        Me.ShapeContainer9.TabIndex = 1
        Me.ShapeContainer9.TabStop = False
        '
        'LineShape150
        '
        Me.LineShape150.Name = "LineShape147"
        Me.LineShape150.X1 = 8
        Me.LineShape150.X2 = 443
        Me.LineShape150.Y1 = 103
        Me.LineShape150.Y2 = 103
        '
        'LineShape151
        '
        Me.LineShape151.Name = "LineShape146"
        Me.LineShape151.X1 = 191
        Me.LineShape151.X2 = 443
        Me.LineShape151.Y1 = 83
        Me.LineShape151.Y2 = 83
        '
        'LineShape152
        '
        Me.LineShape152.Name = "LineShape145"
        Me.LineShape152.X1 = 191
        Me.LineShape152.X2 = 443
        Me.LineShape152.Y1 = 63
        Me.LineShape152.Y2 = 63
        '
        'LineShape153
        '
        Me.LineShape153.Name = "LineShape144"
        Me.LineShape153.X1 = 8
        Me.LineShape153.X2 = 443
        Me.LineShape153.Y1 = 43
        Me.LineShape153.Y2 = 43
        '
        'LineShape154
        '
        Me.LineShape154.Name = "LineShape143"
        Me.LineShape154.X1 = 8
        Me.LineShape154.X2 = 443
        Me.LineShape154.Y1 = 23
        Me.LineShape154.Y2 = 23
        '
        'LineShape155
        '
        Me.LineShape155.Name = "LineShape142"
        Me.LineShape155.X1 = 8
        Me.LineShape155.X2 = 443
        Me.LineShape155.Y1 = 3
        Me.LineShape155.Y2 = 3
        '
        'LineShape156
        '
        Me.LineShape156.Name = "LineShape140"
        Me.LineShape156.X1 = 443
        Me.LineShape156.X2 = 443
        Me.LineShape156.Y1 = 3
        Me.LineShape156.Y2 = 103
        '
        'LineShape157
        '
        Me.LineShape157.Name = "LineShape139"
        Me.LineShape157.X1 = 366
        Me.LineShape157.X2 = 366
        Me.LineShape157.Y1 = 3
        Me.LineShape157.Y2 = 103
        '
        'LineShape158
        '
        Me.LineShape158.Name = "LineShape138"
        Me.LineShape158.X1 = 191
        Me.LineShape158.X2 = 191
        Me.LineShape158.Y1 = 3
        Me.LineShape158.Y2 = 103
        '
        'LineShape159
        '
        Me.LineShape159.Name = "LineShape137"
        Me.LineShape159.X1 = 8
        Me.LineShape159.X2 = 8
        Me.LineShape159.Y1 = 3
        Me.LineShape159.Y2 = 103
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox21.Controls.Add(Me.Radio地盤悪い３)
        Me.GroupBox21.Controls.Add(Me.Radio地盤悪い２)
        Me.GroupBox21.Controls.Add(Me.Radio地盤悪い１)
        Me.GroupBox21.Controls.Add(Me.Radio地盤普通)
        Me.GroupBox21.Controls.Add(Me.Radio地盤良い)
        Me.GroupBox21.Controls.Add(Me.Label181)
        Me.GroupBox21.Controls.Add(Me.Label158)
        Me.GroupBox21.Controls.Add(Me.Label171)
        Me.GroupBox21.Controls.Add(Me.Label177)
        Me.GroupBox21.Controls.Add(Me.Label176)
        Me.GroupBox21.Controls.Add(Me.Label175)
        Me.GroupBox21.Controls.Add(Me.Label174)
        Me.GroupBox21.Controls.Add(Me.Label173)
        Me.GroupBox21.Controls.Add(Me.Label170)
        Me.GroupBox21.Controls.Add(Me.Label161)
        Me.GroupBox21.Controls.Add(Me.Label160)
        Me.GroupBox21.Controls.Add(Me.Text地盤注意事項)
        Me.GroupBox21.Controls.Add(Me.ShapeContainer7)
        Me.GroupBox21.ForeColor = System.Drawing.Color.Black
        Me.GroupBox21.Location = New System.Drawing.Point(6, 10)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(782, 150)
        Me.GroupBox21.TabIndex = 0
        Me.GroupBox21.TabStop = False
        '
        'Radio地盤悪い３
        '
        Me.Radio地盤悪い３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地盤悪い３.Location = New System.Drawing.Point(387, 119)
        Me.Radio地盤悪い３.Name = "Radio地盤悪い３"
        Me.Radio地盤悪い３.Size = New System.Drawing.Size(40, 19)
        Me.Radio地盤悪い３.TabIndex = 59
        Me.Radio地盤悪い３.TabStop = True
        Me.Radio地盤悪い３.Text = "○"
        Me.Radio地盤悪い３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地盤悪い３.UseVisualStyleBackColor = True
        '
        'Radio地盤悪い２
        '
        Me.Radio地盤悪い２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地盤悪い２.Location = New System.Drawing.Point(387, 99)
        Me.Radio地盤悪い２.Name = "Radio地盤悪い２"
        Me.Radio地盤悪い２.Size = New System.Drawing.Size(40, 19)
        Me.Radio地盤悪い２.TabIndex = 58
        Me.Radio地盤悪い２.TabStop = True
        Me.Radio地盤悪い２.Text = "○"
        Me.Radio地盤悪い２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地盤悪い２.UseVisualStyleBackColor = True
        '
        'Radio地盤悪い１
        '
        Me.Radio地盤悪い１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地盤悪い１.Location = New System.Drawing.Point(387, 79)
        Me.Radio地盤悪い１.Name = "Radio地盤悪い１"
        Me.Radio地盤悪い１.Size = New System.Drawing.Size(40, 19)
        Me.Radio地盤悪い１.TabIndex = 57
        Me.Radio地盤悪い１.TabStop = True
        Me.Radio地盤悪い１.Text = "○"
        Me.Radio地盤悪い１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地盤悪い１.UseVisualStyleBackColor = True
        '
        'Radio地盤普通
        '
        Me.Radio地盤普通.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地盤普通.Location = New System.Drawing.Point(387, 59)
        Me.Radio地盤普通.Name = "Radio地盤普通"
        Me.Radio地盤普通.Size = New System.Drawing.Size(40, 19)
        Me.Radio地盤普通.TabIndex = 56
        Me.Radio地盤普通.TabStop = True
        Me.Radio地盤普通.Text = "○"
        Me.Radio地盤普通.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地盤普通.UseVisualStyleBackColor = True
        '
        'Radio地盤良い
        '
        Me.Radio地盤良い.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地盤良い.Location = New System.Drawing.Point(387, 39)
        Me.Radio地盤良い.Name = "Radio地盤良い"
        Me.Radio地盤良い.Size = New System.Drawing.Size(40, 19)
        Me.Radio地盤良い.TabIndex = 55
        Me.Radio地盤良い.TabStop = True
        Me.Radio地盤良い.Text = "○"
        Me.Radio地盤良い.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地盤良い.UseVisualStyleBackColor = True
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(80, 22)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(41, 12)
        Me.Label181.TabIndex = 54
        Me.Label181.Text = "地　盤"
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.BackColor = System.Drawing.SystemColors.Control
        Me.Label158.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label158.Location = New System.Drawing.Point(200, 83)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(161, 12)
        Me.Label158.TabIndex = 53
        Me.Label158.Text = "表層の地盤改良を行っている"
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.BackColor = System.Drawing.SystemColors.Control
        Me.Label171.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label171.Location = New System.Drawing.Point(210, 23)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(137, 12)
        Me.Label171.TabIndex = 43
        Me.Label171.Text = "施されている対策の程度"
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.BackColor = System.Drawing.SystemColors.Control
        Me.Label177.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label177.Location = New System.Drawing.Point(47, 43)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(101, 12)
        Me.Label177.TabIndex = 49
        Me.Label177.Text = "良い・普通の地盤"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.BackColor = System.Drawing.SystemColors.Control
        Me.Label176.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label176.Location = New System.Drawing.Point(387, 23)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(41, 12)
        Me.Label176.TabIndex = 48
        Me.Label176.Text = "記入欄"
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.BackColor = System.Drawing.SystemColors.Control
        Me.Label175.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label175.Location = New System.Drawing.Point(460, 23)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(53, 12)
        Me.Label175.TabIndex = 47
        Me.Label175.Text = "注意事項"
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.BackColor = System.Drawing.SystemColors.Control
        Me.Label174.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label174.Location = New System.Drawing.Point(200, 123)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(149, 12)
        Me.Label174.TabIndex = 46
        Me.Label174.Text = "特別な対策を行っていない"
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.BackColor = System.Drawing.SystemColors.Control
        Me.Label173.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label173.Location = New System.Drawing.Point(200, 103)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(77, 12)
        Me.Label173.TabIndex = 45
        Me.Label173.Text = "杭基礎である"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.BackColor = System.Drawing.SystemColors.Control
        Me.Label170.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label170.Location = New System.Drawing.Point(17, 110)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(173, 12)
        Me.Label170.TabIndex = 42
        Me.Label170.Text = "（埋立地、盛り土、軟弱地盤）"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.BackColor = System.Drawing.SystemColors.Control
        Me.Label161.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label161.Location = New System.Drawing.Point(53, 92)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(89, 12)
        Me.Label161.TabIndex = 41
        Me.Label161.Text = "非常に悪い地盤"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.BackColor = System.Drawing.SystemColors.Control
        Me.Label160.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label160.Location = New System.Drawing.Point(72, 63)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(53, 12)
        Me.Label160.TabIndex = 40
        Me.Label160.Text = "悪い地盤"
        '
        'Text地盤注意事項
        '
        Me.Text地盤注意事項.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text地盤注意事項.Location = New System.Drawing.Point(458, 38)
        Me.Text地盤注意事項.Multiline = True
        Me.Text地盤注意事項.Name = "Text地盤注意事項"
        Me.Text地盤注意事項.Size = New System.Drawing.Size(315, 99)
        Me.Text地盤注意事項.TabIndex = 0
        Me.Text地盤注意事項.Tag = "21"
        Me.Text地盤注意事項.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６"
        '
        'ShapeContainer7
        '
        Me.ShapeContainer7.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer7.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer7.Name = "ShapeContainer7"
        Me.ShapeContainer7.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape148, Me.LineShape147, Me.LineShape146, Me.LineShape145, Me.LineShape144, Me.LineShape143, Me.LineShape142, Me.LineShape140, Me.LineShape139, Me.LineShape138, Me.LineShape137})
        Me.ShapeContainer7.Size = New System.Drawing.Size(776, 132)
        Me.ShapeContainer7.TabIndex = 1
        Me.ShapeContainer7.TabStop = False
        '
        'LineShape148
        '
        Me.LineShape148.Name = "LineShape148"
        Me.LineShape148.X1 = 8
        Me.LineShape148.X2 = 443
        Me.LineShape148.Y1 = 123
        Me.LineShape148.Y2 = 123
        '
        'LineShape147
        '
        Me.LineShape147.Name = "LineShape147"
        Me.LineShape147.X1 = 191
        Me.LineShape147.X2 = 443
        Me.LineShape147.Y1 = 103
        Me.LineShape147.Y2 = 103
        '
        'LineShape146
        '
        Me.LineShape146.Name = "LineShape146"
        Me.LineShape146.X1 = 191
        Me.LineShape146.X2 = 443
        Me.LineShape146.Y1 = 83
        Me.LineShape146.Y2 = 83
        '
        'LineShape145
        '
        Me.LineShape145.Name = "LineShape145"
        Me.LineShape145.X1 = 8
        Me.LineShape145.X2 = 443
        Me.LineShape145.Y1 = 63
        Me.LineShape145.Y2 = 63
        '
        'LineShape144
        '
        Me.LineShape144.Name = "LineShape144"
        Me.LineShape144.X1 = 8
        Me.LineShape144.X2 = 443
        Me.LineShape144.Y1 = 43
        Me.LineShape144.Y2 = 43
        '
        'LineShape143
        '
        Me.LineShape143.Name = "LineShape143"
        Me.LineShape143.X1 = 8
        Me.LineShape143.X2 = 443
        Me.LineShape143.Y1 = 23
        Me.LineShape143.Y2 = 23
        '
        'LineShape142
        '
        Me.LineShape142.Name = "LineShape142"
        Me.LineShape142.X1 = 8
        Me.LineShape142.X2 = 443
        Me.LineShape142.Y1 = 3
        Me.LineShape142.Y2 = 3
        '
        'LineShape140
        '
        Me.LineShape140.Name = "LineShape140"
        Me.LineShape140.X1 = 443
        Me.LineShape140.X2 = 443
        Me.LineShape140.Y1 = 3
        Me.LineShape140.Y2 = 123
        '
        'LineShape139
        '
        Me.LineShape139.Name = "LineShape139"
        Me.LineShape139.X1 = 366
        Me.LineShape139.X2 = 366
        Me.LineShape139.Y1 = 3
        Me.LineShape139.Y2 = 123
        '
        'LineShape138
        '
        Me.LineShape138.Name = "LineShape138"
        Me.LineShape138.X1 = 191
        Me.LineShape138.X2 = 191
        Me.LineShape138.Y1 = 3
        Me.LineShape138.Y2 = 123
        '
        'LineShape137
        '
        Me.LineShape137.Name = "LineShape137"
        Me.LineShape137.X1 = 8
        Me.LineShape137.X2 = 8
        Me.LineShape137.Y1 = 3
        Me.LineShape137.Y2 = 123
        '
        'Panel属性移動
        '
        Me.Panel属性移動.BackColor = System.Drawing.Color.Teal
        Me.Panel属性移動.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel属性移動.Controls.Add(Me.Labelオフセット)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動座標Ｙ)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動座標Ｘ)
        Me.Panel属性移動.Controls.Add(Me.Label座標)
        Me.Panel属性移動.Controls.Add(Me.LabelＹ方向)
        Me.Panel属性移動.Controls.Add(Me.LabelＸ方向)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動Ｙ)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動Ｘ)
        Me.Panel属性移動.Controls.Add(Me.Button属性移動設定)
        Me.Panel属性移動.Controls.Add(Me.Label98)
        Me.Panel属性移動.Controls.Add(Me.Label97)
        Me.Panel属性移動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel属性移動.Location = New System.Drawing.Point(80, 552)
        Me.Panel属性移動.Name = "Panel属性移動"
        Me.Panel属性移動.Size = New System.Drawing.Size(210, 103)
        Me.Panel属性移動.TabIndex = 22
        Me.Panel属性移動.Visible = False
        '
        'Labelオフセット
        '
        Me.Labelオフセット.AutoSize = True
        Me.Labelオフセット.BackColor = System.Drawing.Color.Teal
        Me.Labelオフセット.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labelオフセット.ForeColor = System.Drawing.Color.White
        Me.Labelオフセット.Location = New System.Drawing.Point(126, 8)
        Me.Labelオフセット.Name = "Labelオフセット"
        Me.Labelオフセット.Size = New System.Drawing.Size(65, 12)
        Me.Labelオフセット.TabIndex = 29
        Me.Labelオフセット.Text = "オフセット"
        '
        'Text属性移動座標Ｙ
        '
        Me.Text属性移動座標Ｙ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動座標Ｙ.Location = New System.Drawing.Point(62, 50)
        Me.Text属性移動座標Ｙ.Name = "Text属性移動座標Ｙ"
        Me.Text属性移動座標Ｙ.Size = New System.Drawing.Size(60, 19)
        Me.Text属性移動座標Ｙ.TabIndex = 28
        '
        'Text属性移動座標Ｘ
        '
        Me.Text属性移動座標Ｘ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動座標Ｘ.Location = New System.Drawing.Point(62, 27)
        Me.Text属性移動座標Ｘ.Name = "Text属性移動座標Ｘ"
        Me.Text属性移動座標Ｘ.Size = New System.Drawing.Size(60, 19)
        Me.Text属性移動座標Ｘ.TabIndex = 27
        '
        'Label座標
        '
        Me.Label座標.AutoSize = True
        Me.Label座標.BackColor = System.Drawing.Color.Teal
        Me.Label座標.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label座標.ForeColor = System.Drawing.Color.White
        Me.Label座標.Location = New System.Drawing.Point(80, 8)
        Me.Label座標.Name = "Label座標"
        Me.Label座標.Size = New System.Drawing.Size(29, 12)
        Me.Label座標.TabIndex = 26
        Me.Label座標.Text = "座標"
        '
        'LabelＹ方向
        '
        Me.LabelＹ方向.AutoSize = True
        Me.LabelＹ方向.BackColor = System.Drawing.Color.Teal
        Me.LabelＹ方向.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ方向.ForeColor = System.Drawing.Color.White
        Me.LabelＹ方向.Location = New System.Drawing.Point(12, 53)
        Me.LabelＹ方向.Name = "LabelＹ方向"
        Me.LabelＹ方向.Size = New System.Drawing.Size(41, 12)
        Me.LabelＹ方向.TabIndex = 25
        Me.LabelＹ方向.Text = "Ｙ方向"
        '
        'LabelＸ方向
        '
        Me.LabelＸ方向.AutoSize = True
        Me.LabelＸ方向.BackColor = System.Drawing.Color.Teal
        Me.LabelＸ方向.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ方向.ForeColor = System.Drawing.Color.White
        Me.LabelＸ方向.Location = New System.Drawing.Point(12, 30)
        Me.LabelＸ方向.Name = "LabelＸ方向"
        Me.LabelＸ方向.Size = New System.Drawing.Size(41, 12)
        Me.LabelＸ方向.TabIndex = 24
        Me.LabelＸ方向.Text = "Ｘ方向"
        '
        'Text属性移動Ｙ
        '
        Me.Text属性移動Ｙ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動Ｙ.Location = New System.Drawing.Point(126, 50)
        Me.Text属性移動Ｙ.Name = "Text属性移動Ｙ"
        Me.Text属性移動Ｙ.Size = New System.Drawing.Size(53, 19)
        Me.Text属性移動Ｙ.TabIndex = 6
        '
        'Text属性移動Ｘ
        '
        Me.Text属性移動Ｘ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動Ｘ.Location = New System.Drawing.Point(126, 27)
        Me.Text属性移動Ｘ.Name = "Text属性移動Ｘ"
        Me.Text属性移動Ｘ.Size = New System.Drawing.Size(53, 19)
        Me.Text属性移動Ｘ.TabIndex = 5
        '
        'Button属性移動設定
        '
        Me.Button属性移動設定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button属性移動設定.Location = New System.Drawing.Point(65, 73)
        Me.Button属性移動設定.Name = "Button属性移動設定"
        Me.Button属性移動設定.Size = New System.Drawing.Size(77, 20)
        Me.Button属性移動設定.TabIndex = 16
        Me.Button属性移動設定.Text = "設　定"
        Me.Button属性移動設定.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.Color.Teal
        Me.Label98.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.White
        Me.Label98.Location = New System.Drawing.Point(182, 53)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(17, 12)
        Me.Label98.TabIndex = 15
        Me.Label98.Text = "mm"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Teal
        Me.Label97.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.White
        Me.Label97.Location = New System.Drawing.Point(182, 30)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(17, 12)
        Me.Label97.TabIndex = 14
        Me.Label97.Text = "mm"
        '
        'Panel進捗
        '
        Me.Panel進捗.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel進捗.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel進捗.Controls.Add(Me.ProgressBar進捗)
        Me.Panel進捗.Controls.Add(Me.Label進捗)
        Me.Panel進捗.Location = New System.Drawing.Point(85, 722)
        Me.Panel進捗.Name = "Panel進捗"
        Me.Panel進捗.Size = New System.Drawing.Size(249, 61)
        Me.Panel進捗.TabIndex = 24
        Me.Panel進捗.Visible = False
        '
        'ProgressBar進捗
        '
        Me.ProgressBar進捗.Location = New System.Drawing.Point(15, 31)
        Me.ProgressBar進捗.Name = "ProgressBar進捗"
        Me.ProgressBar進捗.Size = New System.Drawing.Size(217, 16)
        Me.ProgressBar進捗.TabIndex = 5
        '
        'Label進捗
        '
        Me.Label進捗.AutoSize = True
        Me.Label進捗.BackColor = System.Drawing.Color.Transparent
        Me.Label進捗.Location = New System.Drawing.Point(15, 12)
        Me.Label進捗.Name = "Label進捗"
        Me.Label進捗.Size = New System.Drawing.Size(53, 12)
        Me.Label進捗.TabIndex = 4
        Me.Label進捗.Text = "進捗状況"
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 12
        Me.ListBox3.Location = New System.Drawing.Point(9, 213)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(52, 16)
        Me.ListBox3.Sorted = True
        Me.ListBox3.TabIndex = 28
        Me.ListBox3.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(9, 242)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(51, 16)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 29
        Me.ListBox2.Visible = False
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 12
        Me.ListBox4.Location = New System.Drawing.Point(10, 267)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(51, 16)
        Me.ListBox4.Sorted = True
        Me.ListBox4.TabIndex = 30
        Me.ListBox4.Visible = False
        '
        'main_bord
        '
        Me.main_bord.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.main_bord.BackColor = System.Drawing.Color.White
        Me.main_bord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.main_bord.Location = New System.Drawing.Point(609, 79)
        Me.main_bord.Name = "main_bord"
        Me.main_bord.Size = New System.Drawing.Size(903, 912)
        Me.main_bord.TabIndex = 31
        Me.main_bord.TabStop = False
        Me.main_bord.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ListBox6
        '
        Me.ListBox6.FormattingEnabled = True
        Me.ListBox6.ItemHeight = 12
        Me.ListBox6.Location = New System.Drawing.Point(12, 306)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(52, 16)
        Me.ListBox6.Sorted = True
        Me.ListBox6.TabIndex = 47
        Me.ListBox6.Visible = False
        '
        'ListBox5
        '
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.ItemHeight = 12
        Me.ListBox5.Location = New System.Drawing.Point(11, 287)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(52, 16)
        Me.ListBox5.Sorted = True
        Me.ListBox5.TabIndex = 48
        Me.ListBox5.Visible = False
        '
        'Panel計測
        '
        Me.Panel計測.BackColor = System.Drawing.Color.Teal
        Me.Panel計測.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel計測.Controls.Add(Me.Label55)
        Me.Panel計測.Controls.Add(Me.Label54)
        Me.Panel計測.Controls.Add(Me.Label計測表示)
        Me.Panel計測.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel計測.Location = New System.Drawing.Point(7, 352)
        Me.Panel計測.Name = "Panel計測"
        Me.Panel計測.Size = New System.Drawing.Size(160, 42)
        Me.Panel計測.TabIndex = 49
        Me.Panel計測.Visible = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Teal
        Me.Label55.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Location = New System.Drawing.Point(130, 13)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(17, 12)
        Me.Label55.TabIndex = 16
        Me.Label55.Text = "mm"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Location = New System.Drawing.Point(5, 13)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(53, 12)
        Me.Label54.TabIndex = 15
        Me.Label54.Text = "計測距離"
        '
        'Label計測表示
        '
        Me.Label計測表示.BackColor = System.Drawing.Color.White
        Me.Label計測表示.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label計測表示.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label計測表示.Location = New System.Drawing.Point(65, 10)
        Me.Label計測表示.Name = "Label計測表示"
        Me.Label計測表示.Size = New System.Drawing.Size(60, 16)
        Me.Label計測表示.TabIndex = 14
        Me.Label計測表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'グリッド表示ToolStripMenuItem
        '
        Me.グリッド表示ToolStripMenuItem.Name = "グリッド表示ToolStripMenuItem"
        Me.グリッド表示ToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.グリッド表示ToolStripMenuItem.Text = "グリッド表示"
        '
        'maincad
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(984, 750)
        Me.Controls.Add(Me.Panelドラッグドロップ)
        Me.Controls.Add(Me.Panel計測)
        Me.Controls.Add(Me.Panel上下階枠)
        Me.Controls.Add(Me.Panel部屋名編集)
        Me.Controls.Add(Me.ListBox5)
        Me.Controls.Add(Me.ListBox6)
        Me.Controls.Add(Me.Panel進捗)
        Me.Controls.Add(Me.List室名一覧)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.Panel属性移動)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panelグリッド分割)
        Me.Controls.Add(Me.Panel入力状態)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel座標面積)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.main_bord)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "maincad"
        Me.Text = "耐震診断Converter5"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel部屋名編集.ResumeLayout(False)
        Me.Panel部屋名編集.PerformLayout()
        Me.Panel座標面積.ResumeLayout(False)
        Me.Panel座標面積.PerformLayout()
        Me.Panelドラッグドロップ.ResumeLayout(False)
        Me.Panelドラッグドロップ.PerformLayout()
        Me.Panel入力状態.ResumeLayout(False)
        Me.Panelグリッド分割.ResumeLayout(False)
        Me.Panel上下階枠.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel設計概要.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Group形状割増2.ResumeLayout(False)
        Me.Group形状割増1.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.Group床仕様.ResumeLayout(False)
        Me.Group床仕様.PerformLayout()
        Me.Group接合部仕様.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Group劣化低減係数.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.Panel属性移動.ResumeLayout(False)
        Me.Panel属性移動.PerformLayout()
        Me.Panel進捗.ResumeLayout(False)
        Me.Panel進捗.PerformLayout()
        CType(Me.main_bord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel計測.ResumeLayout(False)
        Me.Panel計測.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
