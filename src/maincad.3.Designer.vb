Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        Me.ToolTip1.SetToolTip(Me.RadioButton柱入力, "柱入力")
        Me.RadioButton柱入力.UseVisualStyleBackColor = False
        '
        'RadioButton通り芯入力
        '
        Me.RadioButton通り芯入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton通り芯入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton通り芯入力.Image = CType(resources.GetObject("RadioButton通り芯入力.Image"), System.Drawing.Image)
        Me.RadioButton通り芯入力.Location = New System.Drawing.Point(4, 79)
        Me.RadioButton通り芯入力.Name = "RadioButton通り芯入力"
        Me.RadioButton通り芯入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton通り芯入力.TabIndex = 9
        Me.RadioButton通り芯入力.TabStop = True
        Me.RadioButton通り芯入力.Tag = "7"
        Me.ToolTip1.SetToolTip(Me.RadioButton通り芯入力, "通り芯入力")
        Me.RadioButton通り芯入力.UseVisualStyleBackColor = False
        Me.RadioButton通り芯入力.Visible = False
        '
        'RadioButton壁入力
        '
        Me.RadioButton壁入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁入力.Image = CType(resources.GetObject("RadioButton壁入力.Image"), System.Drawing.Image)
        Me.RadioButton壁入力.Location = New System.Drawing.Point(27, 10)
        Me.RadioButton壁入力.Name = "RadioButton壁入力"
        Me.RadioButton壁入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁入力.TabIndex = 8
        Me.RadioButton壁入力.TabStop = True
        Me.RadioButton壁入力.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁入力, "壁入力")
        Me.RadioButton壁入力.UseVisualStyleBackColor = False
        '
        'RadioButton床入力
        '
        Me.RadioButton床入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton床入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton床入力.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton床入力.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton床入力.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton床入力.Image = CType(resources.GetObject("RadioButton床入力.Image"), System.Drawing.Image)
        Me.RadioButton床入力.Location = New System.Drawing.Point(4, 10)
        Me.RadioButton床入力.Name = "RadioButton床入力"
        Me.RadioButton床入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton床入力.TabIndex = 7
        Me.RadioButton床入力.TabStop = True
        Me.RadioButton床入力.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.RadioButton床入力, "床入力")
        Me.RadioButton床入力.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton境界線)
        Me.GroupBox2.Controls.Add(Me.RadioButton選択2)
        Me.GroupBox2.Controls.Add(Me.RadioButton計測)
        Me.GroupBox2.Controls.Add(Me.RadioButton三角編集)
        Me.GroupBox2.Controls.Add(Me.RadioButton垂腰壁)
        Me.GroupBox2.Controls.Add(Me.Button壁表示切替)
        Me.GroupBox2.Controls.Add(Me.RadioButton制震壁)
        Me.GroupBox2.Controls.Add(Me.RadioButton垂れ壁)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁20)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁19)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁18)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁17)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁16)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁15)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁14)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁13)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁12)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁11)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊T)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊S)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊R)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊Q)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊P)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊O)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊N)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊M)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊L)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊K)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊J)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊I)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊H)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊G)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊F)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊E)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊D)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊C)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊B)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊A)
        Me.GroupBox2.Controls.Add(Me.RadioButton制震金具)
        Me.GroupBox2.Controls.Add(Me.RadioButton数値入力)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊壁)
        Me.GroupBox2.Controls.Add(Me.RadioButton耐壁線)
        Me.GroupBox2.Controls.Add(Me.RadioButton火打)
        Me.GroupBox2.Controls.Add(Me.RadioButton多角入力)
        Me.GroupBox2.Controls.Add(Me.RadioButton準壁6)
        Me.GroupBox2.Controls.Add(Me.RadioButton準壁5)
        Me.GroupBox2.Controls.Add(Me.RadioButton準壁4)
        Me.GroupBox2.Controls.Add(Me.RadioButton準壁3)
        Me.GroupBox2.Controls.Add(Me.RadioButton準壁2)
        Me.GroupBox2.Controls.Add(Me.RadioButton出隅柱)
        Me.GroupBox2.Controls.Add(Me.RadioButton外周点)
        Me.GroupBox2.Controls.Add(Me.RadioButton通し柱)
        Me.GroupBox2.Controls.Add(Me.RadioButtonＹ方向)
        Me.GroupBox2.Controls.Add(Me.RadioButtonＸ方向)
        Me.GroupBox2.Controls.Add(Me.RadioButton梁配置)
        Me.GroupBox2.Controls.Add(Me.RadioButton単柱)
        Me.GroupBox2.Controls.Add(Me.RadioButton平行複写)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁10)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁09)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁08)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁07)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁06)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁05)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁04)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁03)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁02)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁01)
        Me.GroupBox2.Controls.Add(Me.RadioButton三角床)
        Me.GroupBox2.Controls.Add(Me.RadioButton複写)
        Me.GroupBox2.Controls.Add(Me.RadioButton選択)
        Me.GroupBox2.Controls.Add(Me.RadioButton移動)
        Me.GroupBox2.Controls.Add(Me.RadioButton四角床)
        Me.GroupBox2.Controls.Add(Me.RadioButtonエリア削除)
        Me.GroupBox2.Controls.Add(Me.RadioButton単線削除)
        Me.GroupBox2.Controls.Add(Me.RadioButton補助線)
        Me.GroupBox2.Location = New System.Drawing.Point(75, 82)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(100, 451)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'RadioButton境界線
        '
        Me.RadioButton境界線.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton境界線.BackColor = System.Drawing.Color.Lime
        Me.RadioButton境界線.Image = CType(resources.GetObject("RadioButton境界線.Image"), System.Drawing.Image)
        Me.RadioButton境界線.Location = New System.Drawing.Point(73, 424)
        Me.RadioButton境界線.Name = "RadioButton境界線"
        Me.RadioButton境界線.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton境界線.TabIndex = 103
        Me.RadioButton境界線.TabStop = True
        Me.RadioButton境界線.Tag = "300"
        Me.ToolTip1.SetToolTip(Me.RadioButton境界線, "任意の表示座標範囲（赤枠）を示し、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「編集」「表示座標範囲外DATA削除」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "で削除可能" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "枠線は、「編集」「表示座標範囲線" &
        "削除」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "で削除可能")
        Me.RadioButton境界線.UseVisualStyleBackColor = False
        '
        'RadioButton選択2
        '
        Me.RadioButton選択2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton選択2.BackColor = System.Drawing.Color.Lime
        Me.RadioButton選択2.Image = CType(resources.GetObject("RadioButton選択2.Image"), System.Drawing.Image)
        Me.RadioButton選択2.Location = New System.Drawing.Point(50, 424)
        Me.RadioButton選択2.Name = "RadioButton選択2"
        Me.RadioButton選択2.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton選択2.TabIndex = 96
        Me.RadioButton選択2.TabStop = True
        Me.RadioButton選択2.Tag = "112"
        Me.ToolTip1.SetToolTip(Me.RadioButton選択2, "複数選択")
        Me.RadioButton選択2.UseVisualStyleBackColor = False
        '
        'RadioButton計測
        '
        Me.RadioButton計測.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton計測.BackColor = System.Drawing.Color.Lime
        Me.RadioButton計測.Image = CType(resources.GetObject("RadioButton計測.Image"), System.Drawing.Image)
        Me.RadioButton計測.Location = New System.Drawing.Point(73, 401)
        Me.RadioButton計測.Name = "RadioButton計測"
        Me.RadioButton計測.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton計測.TabIndex = 92
        Me.RadioButton計測.TabStop = True
        Me.RadioButton計測.Tag = "111"
        Me.ToolTip1.SetToolTip(Me.RadioButton計測, "計測")
        Me.RadioButton計測.UseVisualStyleBackColor = False
        '
        'RadioButton三角編集
        '
        Me.RadioButton三角編集.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton三角編集.BackColor = System.Drawing.Color.Lime
        Me.RadioButton三角編集.Image = CType(resources.GetObject("RadioButton三角編集.Image"), System.Drawing.Image)
        Me.RadioButton三角編集.Location = New System.Drawing.Point(50, 401)
        Me.RadioButton三角編集.Name = "RadioButton三角編集"
        Me.RadioButton三角編集.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton三角編集.TabIndex = 91
        Me.RadioButton三角編集.TabStop = True
        Me.RadioButton三角編集.Tag = "110"
        Me.ToolTip1.SetToolTip(Me.RadioButton三角編集, "三角床・補助線編集")
        Me.RadioButton三角編集.UseVisualStyleBackColor = False
        '
        'RadioButton垂腰壁
        '
        Me.RadioButton垂腰壁.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton垂腰壁.BackColor = System.Drawing.Color.Lime
        Me.RadioButton垂腰壁.Image = CType(resources.GetObject("RadioButton垂腰壁.Image"), System.Drawing.Image)
        Me.RadioButton垂腰壁.Location = New System.Drawing.Point(4, 424)
        Me.RadioButton垂腰壁.Name = "RadioButton垂腰壁"
        Me.RadioButton垂腰壁.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton垂腰壁.TabIndex = 90
        Me.RadioButton垂腰壁.TabStop = True
        Me.RadioButton垂腰壁.Tag = "69"
        Me.ToolTip1.SetToolTip(Me.RadioButton垂腰壁, "垂れ腰壁")
        Me.RadioButton垂腰壁.UseVisualStyleBackColor = False
        '
        'Button壁表示切替
        '
        Me.Button壁表示切替.Location = New System.Drawing.Point(50, 378)
        Me.Button壁表示切替.Name = "Button壁表示切替"
        Me.Button壁表示切替.Size = New System.Drawing.Size(47, 15)
        Me.Button壁表示切替.TabIndex = 89
        Me.Button壁表示切替.UseVisualStyleBackColor = True
        '
        'RadioButton制震壁
        '
        Me.RadioButton制震壁.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton制震壁.BackColor = System.Drawing.Color.Lime
        Me.RadioButton制震壁.Image = CType(resources.GetObject("RadioButton制震壁.Image"), System.Drawing.Image)
        Me.RadioButton制震壁.Location = New System.Drawing.Point(73, 355)
        Me.RadioButton制震壁.Name = "RadioButton制震壁"
        Me.RadioButton制震壁.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton制震壁.TabIndex = 88
        Me.RadioButton制震壁.TabStop = True
        Me.RadioButton制震壁.Tag = "48"
        Me.ToolTip1.SetToolTip(Me.RadioButton制震壁, "制震金具（壁取付）")
        Me.RadioButton制震壁.UseVisualStyleBackColor = False
        '
        'RadioButton垂れ壁
        '
        Me.RadioButton垂れ壁.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton垂れ壁.BackColor = System.Drawing.Color.Lime
        Me.RadioButton垂れ壁.Image = CType(resources.GetObject("RadioButton垂れ壁.Image"), System.Drawing.Image)
        Me.RadioButton垂れ壁.Location = New System.Drawing.Point(50, 355)
        Me.RadioButton垂れ壁.Name = "RadioButton垂れ壁"
        Me.RadioButton垂れ壁.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton垂れ壁.TabIndex = 87
        Me.RadioButton垂れ壁.TabStop = True
        Me.RadioButton垂れ壁.Tag = "37"
        Me.ToolTip1.SetToolTip(Me.RadioButton垂れ壁, "垂れ壁")
        Me.RadioButton垂れ壁.UseVisualStyleBackColor = False
        '
        'RadioButton壁20
        '
        Me.RadioButton壁20.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁20.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁20.Image = CType(resources.GetObject("RadioButton壁20.Image"), System.Drawing.Image)
        Me.RadioButton壁20.Location = New System.Drawing.Point(73, 332)
        Me.RadioButton壁20.Name = "RadioButton壁20"
        Me.RadioButton壁20.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁20.TabIndex = 86
        Me.RadioButton壁20.TabStop = True
        Me.RadioButton壁20.Tag = "47"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁20, "耐力壁")
        Me.RadioButton壁20.UseVisualStyleBackColor = False
        '
        'RadioButton壁19
        '
        Me.RadioButton壁19.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁19.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁19.Image = CType(resources.GetObject("RadioButton壁19.Image"), System.Drawing.Image)
        Me.RadioButton壁19.Location = New System.Drawing.Point(50, 332)
        Me.RadioButton壁19.Name = "RadioButton壁19"
        Me.RadioButton壁19.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁19.TabIndex = 85
        Me.RadioButton壁19.TabStop = True
        Me.RadioButton壁19.Tag = "46"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁19, "特殊壁S")
        Me.RadioButton壁19.UseVisualStyleBackColor = False
        '
        'RadioButton壁18
        '
        Me.RadioButton壁18.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁18.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁18.Image = CType(resources.GetObject("RadioButton壁18.Image"), System.Drawing.Image)
        Me.RadioButton壁18.Location = New System.Drawing.Point(73, 308)
        Me.RadioButton壁18.Name = "RadioButton壁18"
        Me.RadioButton壁18.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁18.TabIndex = 84
        Me.RadioButton壁18.TabStop = True
        Me.RadioButton壁18.Tag = "45"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁18, "特殊壁S")
        Me.RadioButton壁18.UseVisualStyleBackColor = False
        '
        'RadioButton壁17
        '
        Me.RadioButton壁17.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁17.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁17.Image = CType(resources.GetObject("RadioButton壁17.Image"), System.Drawing.Image)
        Me.RadioButton壁17.Location = New System.Drawing.Point(50, 308)
        Me.RadioButton壁17.Name = "RadioButton壁17"
        Me.RadioButton壁17.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁17.TabIndex = 83
        Me.RadioButton壁17.TabStop = True
        Me.RadioButton壁17.Tag = "44"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁17, "特殊壁S")
        Me.RadioButton壁17.UseVisualStyleBackColor = False
        '
        'RadioButton壁16
        '
        Me.RadioButton壁16.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁16.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁16.Image = CType(resources.GetObject("RadioButton壁16.Image"), System.Drawing.Image)
        Me.RadioButton壁16.Location = New System.Drawing.Point(73, 286)
        Me.RadioButton壁16.Name = "RadioButton壁16"
        Me.RadioButton壁16.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁16.TabIndex = 82
        Me.RadioButton壁16.TabStop = True
        Me.RadioButton壁16.Tag = "43"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁16, "特殊壁S")
        Me.RadioButton壁16.UseVisualStyleBackColor = False
        '
        'RadioButton壁15
        '
        Me.RadioButton壁15.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁15.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁15.Image = CType(resources.GetObject("RadioButton壁15.Image"), System.Drawing.Image)
        Me.RadioButton壁15.Location = New System.Drawing.Point(50, 286)
        Me.RadioButton壁15.Name = "RadioButton壁15"
        Me.RadioButton壁15.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁15.TabIndex = 81
        Me.RadioButton壁15.TabStop = True
        Me.RadioButton壁15.Tag = "42"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁15, "特殊壁S")
        Me.RadioButton壁15.UseVisualStyleBackColor = False
        '
        'RadioButton壁14
        '
        Me.RadioButton壁14.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁14.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁14.Image = CType(resources.GetObject("RadioButton壁14.Image"), System.Drawing.Image)
        Me.RadioButton壁14.Location = New System.Drawing.Point(73, 263)
        Me.RadioButton壁14.Name = "RadioButton壁14"
        Me.RadioButton壁14.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁14.TabIndex = 80
        Me.RadioButton壁14.TabStop = True
        Me.RadioButton壁14.Tag = "41"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁14, "特殊壁S")
        Me.RadioButton壁14.UseVisualStyleBackColor = False
        '
        'RadioButton壁13
        '
        Me.RadioButton壁13.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁13.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁13.Image = CType(resources.GetObject("RadioButton壁13.Image"), System.Drawing.Image)
        Me.RadioButton壁13.Location = New System.Drawing.Point(50, 263)
        Me.RadioButton壁13.Name = "RadioButton壁13"
        Me.RadioButton壁13.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁13.TabIndex = 79
        Me.RadioButton壁13.TabStop = True
        Me.RadioButton壁13.Tag = "40"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁13, "特殊壁S")
        Me.RadioButton壁13.UseVisualStyleBackColor = False
        '
        'RadioButton壁12
        '
        Me.RadioButton壁12.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁12.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁12.Image = CType(resources.GetObject("RadioButton壁12.Image"), System.Drawing.Image)
        Me.RadioButton壁12.Location = New System.Drawing.Point(73, 240)
        Me.RadioButton壁12.Name = "RadioButton壁12"
        Me.RadioButton壁12.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁12.TabIndex = 78
        Me.RadioButton壁12.TabStop = True
        Me.RadioButton壁12.Tag = "39"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁12, "特殊壁S")
        Me.RadioButton壁12.UseVisualStyleBackColor = False
        '
        'RadioButton壁11
        '
        Me.RadioButton壁11.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁11.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁11.Image = CType(resources.GetObject("RadioButton壁11.Image"), System.Drawing.Image)
        Me.RadioButton壁11.Location = New System.Drawing.Point(50, 240)
        Me.RadioButton壁11.Name = "RadioButton壁11"
        Me.RadioButton壁11.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁11.TabIndex = 77
        Me.RadioButton壁11.TabStop = True
        Me.RadioButton壁11.Tag = "38"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁11, "特殊壁S")
        Me.RadioButton壁11.UseVisualStyleBackColor = False
        '
        'RadioButton特殊T
        '
        Me.RadioButton特殊T.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊T.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊T.Image = CType(resources.GetObject("RadioButton特殊T.Image"), System.Drawing.Image)
        Me.RadioButton特殊T.Location = New System.Drawing.Point(73, 217)
        Me.RadioButton特殊T.Name = "RadioButton特殊T"
        Me.RadioButton特殊T.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊T.TabIndex = 75
        Me.RadioButton特殊T.TabStop = True
        Me.RadioButton特殊T.Tag = "68"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊T, "特殊壁T")
        Me.RadioButton特殊T.UseVisualStyleBackColor = False
        '
        'RadioButton特殊S
        '
        Me.RadioButton特殊S.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊S.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊S.Image = CType(resources.GetObject("RadioButton特殊S.Image"), System.Drawing.Image)
        Me.RadioButton特殊S.Location = New System.Drawing.Point(50, 217)
        Me.RadioButton特殊S.Name = "RadioButton特殊S"
        Me.RadioButton特殊S.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊S.TabIndex = 74
        Me.RadioButton特殊S.TabStop = True
        Me.RadioButton特殊S.Tag = "67"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊S, "特殊壁S")
        Me.RadioButton特殊S.UseVisualStyleBackColor = False
        '
        'RadioButton特殊R
        '
        Me.RadioButton特殊R.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊R.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊R.Image = CType(resources.GetObject("RadioButton特殊R.Image"), System.Drawing.Image)
        Me.RadioButton特殊R.Location = New System.Drawing.Point(73, 194)
        Me.RadioButton特殊R.Name = "RadioButton特殊R"
        Me.RadioButton特殊R.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊R.TabIndex = 73
        Me.RadioButton特殊R.TabStop = True
        Me.RadioButton特殊R.Tag = "66"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊R, "特殊壁R")
        Me.RadioButton特殊R.UseVisualStyleBackColor = False
        '
        'RadioButton特殊Q
        '
        Me.RadioButton特殊Q.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊Q.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊Q.Image = CType(resources.GetObject("RadioButton特殊Q.Image"), System.Drawing.Image)
        Me.RadioButton特殊Q.Location = New System.Drawing.Point(50, 194)
        Me.RadioButton特殊Q.Name = "RadioButton特殊Q"
        Me.RadioButton特殊Q.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊Q.TabIndex = 72
        Me.RadioButton特殊Q.TabStop = True
        Me.RadioButton特殊Q.Tag = "65"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊Q, "特殊壁Q")
        Me.RadioButton特殊Q.UseVisualStyleBackColor = False
        '
        'RadioButton特殊P
        '
        Me.RadioButton特殊P.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊P.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊P.Image = CType(resources.GetObject("RadioButton特殊P.Image"), System.Drawing.Image)
        Me.RadioButton特殊P.Location = New System.Drawing.Point(73, 171)
        Me.RadioButton特殊P.Name = "RadioButton特殊P"
        Me.RadioButton特殊P.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊P.TabIndex = 71
        Me.RadioButton特殊P.TabStop = True
        Me.RadioButton特殊P.Tag = "64"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊P, "特殊壁P")
        Me.RadioButton特殊P.UseVisualStyleBackColor = False
        '
        'RadioButton特殊O
        '
        Me.RadioButton特殊O.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊O.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊O.Image = CType(resources.GetObject("RadioButton特殊O.Image"), System.Drawing.Image)
        Me.RadioButton特殊O.Location = New System.Drawing.Point(50, 171)
        Me.RadioButton特殊O.Name = "RadioButton特殊O"
        Me.RadioButton特殊O.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊O.TabIndex = 70
        Me.RadioButton特殊O.TabStop = True
        Me.RadioButton特殊O.Tag = "63"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊O, "特殊壁O")
        Me.RadioButton特殊O.UseVisualStyleBackColor = False
        '
        'RadioButton特殊N
        '
        Me.RadioButton特殊N.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊N.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊N.Image = CType(resources.GetObject("RadioButton特殊N.Image"), System.Drawing.Image)
        Me.RadioButton特殊N.Location = New System.Drawing.Point(73, 148)
        Me.RadioButton特殊N.Name = "RadioButton特殊N"
        Me.RadioButton特殊N.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊N.TabIndex = 69
        Me.RadioButton特殊N.TabStop = True
        Me.RadioButton特殊N.Tag = "62"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊N, "特殊壁N")
        Me.RadioButton特殊N.UseVisualStyleBackColor = False
        '
        'RadioButton特殊M
        '
        Me.RadioButton特殊M.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊M.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊M.Image = CType(resources.GetObject("RadioButton特殊M.Image"), System.Drawing.Image)
        Me.RadioButton特殊M.Location = New System.Drawing.Point(50, 148)
        Me.RadioButton特殊M.Name = "RadioButton特殊M"
        Me.RadioButton特殊M.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊M.TabIndex = 68
        Me.RadioButton特殊M.TabStop = True
        Me.RadioButton特殊M.Tag = "61"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊M, "特殊壁M")
        Me.RadioButton特殊M.UseVisualStyleBackColor = False
        '
        'RadioButton特殊L
        '
        Me.RadioButton特殊L.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊L.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊L.Image = CType(resources.GetObject("RadioButton特殊L.Image"), System.Drawing.Image)
        Me.RadioButton特殊L.Location = New System.Drawing.Point(73, 125)
        Me.RadioButton特殊L.Name = "RadioButton特殊L"
        Me.RadioButton特殊L.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊L.TabIndex = 67
        Me.RadioButton特殊L.TabStop = True
        Me.RadioButton特殊L.Tag = "60"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊L, "特殊壁L")
        Me.RadioButton特殊L.UseVisualStyleBackColor = False
        '
        'RadioButton特殊K
        '
        Me.RadioButton特殊K.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊K.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊K.Image = CType(resources.GetObject("RadioButton特殊K.Image"), System.Drawing.Image)
        Me.RadioButton特殊K.Location = New System.Drawing.Point(50, 125)
        Me.RadioButton特殊K.Name = "RadioButton特殊K"
        Me.RadioButton特殊K.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊K.TabIndex = 66
        Me.RadioButton特殊K.TabStop = True
        Me.RadioButton特殊K.Tag = "59"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊K, "特殊壁K")
        Me.RadioButton特殊K.UseVisualStyleBackColor = False
        '
        'RadioButton特殊J
        '
        Me.RadioButton特殊J.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊J.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊J.Image = CType(resources.GetObject("RadioButton特殊J.Image"), System.Drawing.Image)
        Me.RadioButton特殊J.Location = New System.Drawing.Point(73, 102)
        Me.RadioButton特殊J.Name = "RadioButton特殊J"
        Me.RadioButton特殊J.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊J.TabIndex = 65
        Me.RadioButton特殊J.TabStop = True
        Me.RadioButton特殊J.Tag = "58"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊J, "特殊壁J")
        Me.RadioButton特殊J.UseVisualStyleBackColor = False
        '
        'RadioButton特殊I
        '
        Me.RadioButton特殊I.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊I.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊I.Image = CType(resources.GetObject("RadioButton特殊I.Image"), System.Drawing.Image)
        Me.RadioButton特殊I.Location = New System.Drawing.Point(50, 102)
        Me.RadioButton特殊I.Name = "RadioButton特殊I"
        Me.RadioButton特殊I.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊I.TabIndex = 64
        Me.RadioButton特殊I.TabStop = True
        Me.RadioButton特殊I.Tag = "57"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊I, "特殊壁I")
        Me.RadioButton特殊I.UseVisualStyleBackColor = False
        '
        'RadioButton特殊H
        '
        Me.RadioButton特殊H.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊H.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊H.Image = CType(resources.GetObject("RadioButton特殊H.Image"), System.Drawing.Image)
        Me.RadioButton特殊H.Location = New System.Drawing.Point(73, 79)
        Me.RadioButton特殊H.Name = "RadioButton特殊H"
        Me.RadioButton特殊H.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊H.TabIndex = 63
        Me.RadioButton特殊H.TabStop = True
        Me.RadioButton特殊H.Tag = "56"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊H, "特殊壁H")
        Me.RadioButton特殊H.UseVisualStyleBackColor = False
        '
        'RadioButton特殊G
        '
        Me.RadioButton特殊G.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊G.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊G.Image = CType(resources.GetObject("RadioButton特殊G.Image"), System.Drawing.Image)
        Me.RadioButton特殊G.Location = New System.Drawing.Point(50, 79)
        Me.RadioButton特殊G.Name = "RadioButton特殊G"
        Me.RadioButton特殊G.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊G.TabIndex = 62
        Me.RadioButton特殊G.TabStop = True
        Me.RadioButton特殊G.Tag = "55"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊G, "特殊壁G")
        Me.RadioButton特殊G.UseVisualStyleBackColor = False
        '
        'RadioButton特殊F
        '
        Me.RadioButton特殊F.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊F.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊F.Image = CType(resources.GetObject("RadioButton特殊F.Image"), System.Drawing.Image)
        Me.RadioButton特殊F.Location = New System.Drawing.Point(73, 57)
        Me.RadioButton特殊F.Name = "RadioButton特殊F"
        Me.RadioButton特殊F.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊F.TabIndex = 61
        Me.RadioButton特殊F.TabStop = True
        Me.RadioButton特殊F.Tag = "54"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊F, "特殊壁F")
        Me.RadioButton特殊F.UseVisualStyleBackColor = False
        '
        'RadioButton特殊E
        '
        Me.RadioButton特殊E.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊E.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊E.Image = CType(resources.GetObject("RadioButton特殊E.Image"), System.Drawing.Image)
        Me.RadioButton特殊E.Location = New System.Drawing.Point(50, 56)
        Me.RadioButton特殊E.Name = "RadioButton特殊E"
        Me.RadioButton特殊E.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊E.TabIndex = 60
        Me.RadioButton特殊E.TabStop = True
        Me.RadioButton特殊E.Tag = "53"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊E, "特殊壁E")
        Me.RadioButton特殊E.UseVisualStyleBackColor = False
        '
        'RadioButton特殊D
        '
        Me.RadioButton特殊D.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊D.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊D.Image = CType(resources.GetObject("RadioButton特殊D.Image"), System.Drawing.Image)
        Me.RadioButton特殊D.Location = New System.Drawing.Point(73, 33)
        Me.RadioButton特殊D.Name = "RadioButton特殊D"
        Me.RadioButton特殊D.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊D.TabIndex = 59
        Me.RadioButton特殊D.TabStop = True
        Me.RadioButton特殊D.Tag = "52"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊D, "特殊壁D")
        Me.RadioButton特殊D.UseVisualStyleBackColor = False
        '
        'RadioButton特殊C
        '
        Me.RadioButton特殊C.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊C.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊C.Image = CType(resources.GetObject("RadioButton特殊C.Image"), System.Drawing.Image)
        Me.RadioButton特殊C.Location = New System.Drawing.Point(50, 33)
        Me.RadioButton特殊C.Name = "RadioButton特殊C"
        Me.RadioButton特殊C.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊C.TabIndex = 58
        Me.RadioButton特殊C.TabStop = True
        Me.RadioButton特殊C.Tag = "51"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊C, "特殊壁C")
        Me.RadioButton特殊C.UseVisualStyleBackColor = False
        '
        'RadioButton特殊B
        '
        Me.RadioButton特殊B.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊B.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊B.Image = CType(resources.GetObject("RadioButton特殊B.Image"), System.Drawing.Image)
        Me.RadioButton特殊B.Location = New System.Drawing.Point(73, 10)
        Me.RadioButton特殊B.Name = "RadioButton特殊B"
        Me.RadioButton特殊B.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊B.TabIndex = 57
        Me.RadioButton特殊B.TabStop = True
        Me.RadioButton特殊B.Tag = "50"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊B, "特殊壁B")
        Me.RadioButton特殊B.UseVisualStyleBackColor = False
        '
        'RadioButton特殊A
        '
        Me.RadioButton特殊A.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊A.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊A.Image = CType(resources.GetObject("RadioButton特殊A.Image"), System.Drawing.Image)
        Me.RadioButton特殊A.Location = New System.Drawing.Point(50, 10)
        Me.RadioButton特殊A.Name = "RadioButton特殊A"
        Me.RadioButton特殊A.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊A.TabIndex = 56
        Me.RadioButton特殊A.TabStop = True
        Me.RadioButton特殊A.Tag = "49"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊A, "特殊壁A")
        Me.RadioButton特殊A.UseVisualStyleBackColor = False
        '
        'RadioButton制震金具
        '
        Me.RadioButton制震金具.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton制震金具.BackColor = System.Drawing.Color.Lime
        Me.RadioButton制震金具.Image = CType(resources.GetObject("RadioButton制震金具.Image"), System.Drawing.Image)
        Me.RadioButton制震金具.Location = New System.Drawing.Point(27, 424)
        Me.RadioButton制震金具.Name = "RadioButton制震金具"
        Me.RadioButton制震金具.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton制震金具.TabIndex = 55
        Me.RadioButton制震金具.TabStop = True
        Me.RadioButton制震金具.Tag = "36"
        Me.ToolTip1.SetToolTip(Me.RadioButton制震金具, "制震金具（仕口）")
        Me.RadioButton制震金具.UseVisualStyleBackColor = False
        '
        'RadioButton数値入力
        '
        Me.RadioButton数値入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton数値入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton数値入力.Image = CType(resources.GetObject("RadioButton数値入力.Image"), System.Drawing.Image)
        Me.RadioButton数値入力.Location = New System.Drawing.Point(27, 401)
        Me.RadioButton数値入力.Name = "RadioButton数値入力"
        Me.RadioButton数値入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton数値入力.TabIndex = 54
        Me.RadioButton数値入力.TabStop = True
        Me.RadioButton数値入力.Tag = "35"
        Me.ToolTip1.SetToolTip(Me.RadioButton数値入力, "床壁数値入力")
        Me.RadioButton数値入力.UseVisualStyleBackColor = False
        '
        'RadioButton特殊壁
        '
        Me.RadioButton特殊壁.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊壁.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊壁.Image = CType(resources.GetObject("RadioButton特殊壁.Image"), System.Drawing.Image)
        Me.RadioButton特殊壁.Location = New System.Drawing.Point(4, 401)
        Me.RadioButton特殊壁.Name = "RadioButton特殊壁"
        Me.RadioButton特殊壁.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊壁.TabIndex = 53
        Me.RadioButton特殊壁.TabStop = True
        Me.RadioButton特殊壁.Tag = "34"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊壁, "特殊壁")
        Me.RadioButton特殊壁.UseVisualStyleBackColor = False
        '
        'RadioButton耐壁線
        '
        Me.RadioButton耐壁線.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton耐壁線.BackColor = System.Drawing.Color.Lime
        Me.RadioButton耐壁線.Image = CType(resources.GetObject("RadioButton耐壁線.Image"), System.Drawing.Image)
        Me.RadioButton耐壁線.Location = New System.Drawing.Point(27, 79)
        Me.RadioButton耐壁線.Name = "RadioButton耐壁線"
        Me.RadioButton耐壁線.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton耐壁線.TabIndex = 52
        Me.RadioButton耐壁線.TabStop = True
        Me.RadioButton耐壁線.Tag = "33"
        Me.ToolTip1.SetToolTip(Me.RadioButton耐壁線, "耐力壁線")
        Me.RadioButton耐壁線.UseVisualStyleBackColor = False
        '
        'RadioButton火打
        '
        Me.RadioButton火打.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton火打.BackColor = System.Drawing.Color.Lime
        Me.RadioButton火打.Image = CType(resources.GetObject("RadioButton火打.Image"), System.Drawing.Image)
        Me.RadioButton火打.Location = New System.Drawing.Point(27, 309)
        Me.RadioButton火打.Name = "RadioButton火打"
        Me.RadioButton火打.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton火打.TabIndex = 51
        Me.RadioButton火打.TabStop = True
        Me.RadioButton火打.Tag = "32"
        Me.ToolTip1.SetToolTip(Me.RadioButton火打, "火打")
        Me.RadioButton火打.UseVisualStyleBackColor = False
        '
        'RadioButton多角入力
        '
        Me.RadioButton多角入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton多角入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton多角入力.Image = CType(resources.GetObject("RadioButton多角入力.Image"), System.Drawing.Image)
        Me.RadioButton多角入力.Location = New System.Drawing.Point(4, 309)
        Me.RadioButton多角入力.Name = "RadioButton多角入力"
        Me.RadioButton多角入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton多角入力.TabIndex = 50
        Me.RadioButton多角入力.TabStop = True
        Me.RadioButton多角入力.Tag = "31"
        Me.ToolTip1.SetToolTip(Me.RadioButton多角入力, "外周ライン")
        Me.RadioButton多角入力.UseVisualStyleBackColor = False
        '
        'RadioButton準壁6
        '
        Me.RadioButton準壁6.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁6.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁6.Image = CType(resources.GetObject("RadioButton準壁6.Image"), System.Drawing.Image)
        Me.RadioButton準壁6.Location = New System.Drawing.Point(27, 378)
        Me.RadioButton準壁6.Name = "RadioButton準壁6"
        Me.RadioButton準壁6.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁6.TabIndex = 49
        Me.RadioButton準壁6.TabStop = True
        Me.RadioButton準壁6.Tag = "30"
        Me.ToolTip1.SetToolTip(Me.RadioButton準壁6, "準壁6")
        Me.RadioButton準壁6.UseVisualStyleBackColor = False
        '
        'RadioButton準壁5
        '
        Me.RadioButton準壁5.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁5.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁5.Image = CType(resources.GetObject("RadioButton準壁5.Image"), System.Drawing.Image)
        Me.RadioButton準壁5.Location = New System.Drawing.Point(4, 378)
        Me.RadioButton準壁5.Name = "RadioButton準壁5"
        Me.RadioButton準壁5.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁5.TabIndex = 48
        Me.RadioButton準壁5.TabStop = True
        Me.RadioButton準壁5.Tag = "29"
        Me.ToolTip1.SetToolTip(Me.RadioButton準壁5, "準壁5")
        Me.RadioButton準壁5.UseVisualStyleBackColor = False
        '
        'RadioButton準壁4
        '
        Me.RadioButton準壁4.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁4.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁4.Image = CType(resources.GetObject("RadioButton準壁4.Image"), System.Drawing.Image)
        Me.RadioButton準壁4.Location = New System.Drawing.Point(27, 355)
        Me.RadioButton準壁4.Name = "RadioButton準壁4"
        Me.RadioButton準壁4.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁4.TabIndex = 47
        Me.RadioButton準壁4.TabStop = True
        Me.RadioButton準壁4.Tag = "28"
        Me.ToolTip1.SetToolTip(Me.RadioButton準壁4, "準壁4")
        Me.RadioButton準壁4.UseVisualStyleBackColor = False
        '
        'RadioButton準壁3
        '
        Me.RadioButton準壁3.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁3.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁3.Image = CType(resources.GetObject("RadioButton準壁3.Image"), System.Drawing.Image)
        Me.RadioButton準壁3.Location = New System.Drawing.Point(4, 355)
        Me.RadioButton準壁3.Name = "RadioButton準壁3"
        Me.RadioButton準壁3.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁3.TabIndex = 46
        Me.RadioButton準壁3.TabStop = True
        Me.RadioButton準壁3.Tag = "27"
        Me.ToolTip1.SetToolTip(Me.RadioButton準壁3, "準壁3")
        Me.RadioButton準壁3.UseVisualStyleBackColor = False
        '
        'RadioButton準壁2
        '
        Me.RadioButton準壁2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁2.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁2.Image = CType(resources.GetObject("RadioButton準壁2.Image"), System.Drawing.Image)
        Me.RadioButton準壁2.Location = New System.Drawing.Point(27, 332)
        Me.RadioButton準壁2.Name = "RadioButton準壁2"
        Me.RadioButton準壁2.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁2.TabIndex = 45
        Me.RadioButton準壁2.TabStop = True
        Me.RadioButton準壁2.Tag = "26"
        Me.ToolTip1.SetToolTip(Me.RadioButton準壁2, "準壁2")
        Me.RadioButton準壁2.UseVisualStyleBackColor = False
        '
        'RadioButton出隅柱
        '
        Me.RadioButton出隅柱.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton出隅柱.BackColor = System.Drawing.Color.Lime
        Me.RadioButton出隅柱.Image = CType(resources.GetObject("RadioButton出隅柱.Image"), System.Drawing.Image)
        Me.RadioButton出隅柱.Location = New System.Drawing.Point(27, 286)
        Me.RadioButton出隅柱.Name = "RadioButton出隅柱"
        Me.RadioButton出隅柱.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton出隅柱.TabIndex = 44
        Me.RadioButton出隅柱.TabStop = True
        Me.RadioButton出隅柱.Tag = "24"
        Me.ToolTip1.SetToolTip(Me.RadioButton出隅柱, "出隅柱")
        Me.RadioButton出隅柱.UseVisualStyleBackColor = False
        '
        'RadioButton外周点
        '
        Me.RadioButton外周点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton外周点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton外周点.Image = CType(resources.GetObject("RadioButton外周点.Image"), System.Drawing.Image)
        Me.RadioButton外周点.Location = New System.Drawing.Point(4, 332)
        Me.RadioButton外周点.Name = "RadioButton外周点"
        Me.RadioButton外周点.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton外周点.TabIndex = 43
        Me.RadioButton外周点.TabStop = True
        Me.RadioButton外周点.Tag = "301"
        Me.ToolTip1.SetToolTip(Me.RadioButton外周点, "外周ライン座標")
        Me.RadioButton外周点.UseVisualStyleBackColor = False
        '
        'RadioButton通し柱
        '
        Me.RadioButton通し柱.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton通し柱.BackColor = System.Drawing.Color.Lime
        Me.RadioButton通し柱.Image = CType(resources.GetObject("RadioButton通し柱.Image"), System.Drawing.Image)
        Me.RadioButton通し柱.Location = New System.Drawing.Point(4, 286)
        Me.RadioButton通し柱.Name = "RadioButton通し柱"
        Me.RadioButton通し柱.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton通し柱.TabIndex = 42
        Me.RadioButton通し柱.TabStop = True
        Me.RadioButton通し柱.Tag = "23"
        Me.ToolTip1.SetToolTip(Me.RadioButton通し柱, "通し柱")
        Me.RadioButton通し柱.UseVisualStyleBackColor = False
        '
        'RadioButtonＹ方向
        '
        Me.RadioButtonＹ方向.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonＹ方向.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonＹ方向.Image = CType(resources.GetObject("RadioButtonＹ方向.Image"), System.Drawing.Image)
        Me.RadioButtonＹ方向.Location = New System.Drawing.Point(27, 263)
        Me.RadioButtonＹ方向.Name = "RadioButtonＹ方向"
        Me.RadioButtonＹ方向.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonＹ方向.TabIndex = 41
        Me.RadioButtonＹ方向.TabStop = True
        Me.RadioButtonＹ方向.Tag = "22"
        Me.ToolTip1.SetToolTip(Me.RadioButtonＹ方向, "Ｙ方向通り芯")
        Me.RadioButtonＹ方向.UseVisualStyleBackColor = False
        '
        'RadioButtonＸ方向
        '
        Me.RadioButtonＸ方向.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonＸ方向.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonＸ方向.Image = CType(resources.GetObject("RadioButtonＸ方向.Image"), System.Drawing.Image)
        Me.RadioButtonＸ方向.Location = New System.Drawing.Point(4, 263)
        Me.RadioButtonＸ方向.Name = "RadioButtonＸ方向"
        Me.RadioButtonＸ方向.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonＸ方向.TabIndex = 40
        Me.RadioButtonＸ方向.TabStop = True
        Me.RadioButtonＸ方向.Tag = "21"
        Me.ToolTip1.SetToolTip(Me.RadioButtonＸ方向, "Ｘ方向通り芯")
        Me.RadioButtonＸ方向.UseVisualStyleBackColor = False
        '
        'RadioButton梁配置
        '
        Me.RadioButton梁配置.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton梁配置.BackColor = System.Drawing.Color.Lime
        Me.RadioButton梁配置.Image = CType(resources.GetObject("RadioButton梁配置.Image"), System.Drawing.Image)
        Me.RadioButton梁配置.Location = New System.Drawing.Point(27, 240)
        Me.RadioButton梁配置.Name = "RadioButton梁配置"
        Me.RadioButton梁配置.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton梁配置.TabIndex = 39
        Me.RadioButton梁配置.TabStop = True
        Me.RadioButton梁配置.Tag = "20"
        Me.ToolTip1.SetToolTip(Me.RadioButton梁配置, "梁")
        Me.RadioButton梁配置.UseVisualStyleBackColor = False
        '
        'RadioButton単柱
        '
        Me.RadioButton単柱.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton単柱.BackColor = System.Drawing.Color.Lime
        Me.RadioButton単柱.Image = CType(resources.GetObject("RadioButton単柱.Image"), System.Drawing.Image)
        Me.RadioButton単柱.Location = New System.Drawing.Point(4, 240)
        Me.RadioButton単柱.Name = "RadioButton単柱"
        Me.RadioButton単柱.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton単柱.TabIndex = 38
        Me.RadioButton単柱.TabStop = True
        Me.RadioButton単柱.Tag = "19"
        Me.ToolTip1.SetToolTip(Me.RadioButton単柱, "柱")
        Me.RadioButton単柱.UseVisualStyleBackColor = False
        '
        'RadioButton平行複写
        '
        Me.RadioButton平行複写.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton平行複写.BackColor = System.Drawing.Color.Lime
        Me.RadioButton平行複写.Image = CType(resources.GetObject("RadioButton平行複写.Image"), System.Drawing.Image)
        Me.RadioButton平行複写.Location = New System.Drawing.Point(4, 79)
        Me.RadioButton平行複写.Name = "RadioButton平行複写"
        Me.RadioButton平行複写.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton平行複写.TabIndex = 37
        Me.RadioButton平行複写.TabStop = True
        Me.RadioButton平行複写.Tag = "18"
        Me.ToolTip1.SetToolTip(Me.RadioButton平行複写, "平行複写・移動")
        Me.RadioButton平行複写.UseVisualStyleBackColor = False
        '
        'RadioButton壁10
        '
        Me.RadioButton壁10.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁10.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁10.Image = CType(resources.GetObject("RadioButton壁10.Image"), System.Drawing.Image)
        Me.RadioButton壁10.Location = New System.Drawing.Point(27, 217)
        Me.RadioButton壁10.Name = "RadioButton壁10"
        Me.RadioButton壁10.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁10.TabIndex = 36
        Me.RadioButton壁10.TabStop = True
        Me.RadioButton壁10.Tag = "17"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁10, "壁5.0")
        Me.RadioButton壁10.UseVisualStyleBackColor = False
        '
        'RadioButton壁09
        '
        Me.RadioButton壁09.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁09.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁09.Image = CType(resources.GetObject("RadioButton壁09.Image"), System.Drawing.Image)
        Me.RadioButton壁09.Location = New System.Drawing.Point(4, 217)
        Me.RadioButton壁09.Name = "RadioButton壁09"
        Me.RadioButton壁09.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁09.TabIndex = 35
        Me.RadioButton壁09.TabStop = True
        Me.RadioButton壁09.Tag = "16"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁09, "壁4.5")
        Me.RadioButton壁09.UseVisualStyleBackColor = False
        '
        'RadioButton壁08
        '
        Me.RadioButton壁08.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁08.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁08.Image = CType(resources.GetObject("RadioButton壁08.Image"), System.Drawing.Image)
        Me.RadioButton壁08.Location = New System.Drawing.Point(27, 194)
        Me.RadioButton壁08.Name = "RadioButton壁08"
        Me.RadioButton壁08.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁08.TabIndex = 34
        Me.RadioButton壁08.TabStop = True
        Me.RadioButton壁08.Tag = "15"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁08, "壁4.0")
    End Sub

End Class
