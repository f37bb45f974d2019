Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        Me.RadioButton壁08.UseVisualStyleBackColor = False
        '
        'RadioButton壁07
        '
        Me.RadioButton壁07.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁07.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁07.Image = CType(resources.GetObject("RadioButton壁07.Image"), System.Drawing.Image)
        Me.RadioButton壁07.Location = New System.Drawing.Point(4, 194)
        Me.RadioButton壁07.Name = "RadioButton壁07"
        Me.RadioButton壁07.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁07.TabIndex = 33
        Me.RadioButton壁07.TabStop = True
        Me.RadioButton壁07.Tag = "14"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁07, "壁3.5")
        Me.RadioButton壁07.UseVisualStyleBackColor = False
        '
        'RadioButton壁06
        '
        Me.RadioButton壁06.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁06.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁06.Image = CType(resources.GetObject("RadioButton壁06.Image"), System.Drawing.Image)
        Me.RadioButton壁06.Location = New System.Drawing.Point(27, 171)
        Me.RadioButton壁06.Name = "RadioButton壁06"
        Me.RadioButton壁06.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁06.TabIndex = 32
        Me.RadioButton壁06.TabStop = True
        Me.RadioButton壁06.Tag = "13"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁06, "壁3.0")
        Me.RadioButton壁06.UseVisualStyleBackColor = False
        '
        'RadioButton壁05
        '
        Me.RadioButton壁05.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁05.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁05.Image = CType(resources.GetObject("RadioButton壁05.Image"), System.Drawing.Image)
        Me.RadioButton壁05.Location = New System.Drawing.Point(4, 171)
        Me.RadioButton壁05.Name = "RadioButton壁05"
        Me.RadioButton壁05.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁05.TabIndex = 31
        Me.RadioButton壁05.TabStop = True
        Me.RadioButton壁05.Tag = "12"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁05, "壁2.5")
        Me.RadioButton壁05.UseVisualStyleBackColor = False
        '
        'RadioButton壁04
        '
        Me.RadioButton壁04.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁04.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁04.Image = CType(resources.GetObject("RadioButton壁04.Image"), System.Drawing.Image)
        Me.RadioButton壁04.Location = New System.Drawing.Point(27, 148)
        Me.RadioButton壁04.Name = "RadioButton壁04"
        Me.RadioButton壁04.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁04.TabIndex = 30
        Me.RadioButton壁04.TabStop = True
        Me.RadioButton壁04.Tag = "11"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁04, "壁2.0")
        Me.RadioButton壁04.UseVisualStyleBackColor = False
        '
        'RadioButton壁03
        '
        Me.RadioButton壁03.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁03.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁03.Image = CType(resources.GetObject("RadioButton壁03.Image"), System.Drawing.Image)
        Me.RadioButton壁03.Location = New System.Drawing.Point(4, 148)
        Me.RadioButton壁03.Name = "RadioButton壁03"
        Me.RadioButton壁03.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁03.TabIndex = 29
        Me.RadioButton壁03.TabStop = True
        Me.RadioButton壁03.Tag = "10"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁03, "壁1.5")
        Me.RadioButton壁03.UseVisualStyleBackColor = False
        '
        'RadioButton壁02
        '
        Me.RadioButton壁02.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁02.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁02.Image = CType(resources.GetObject("RadioButton壁02.Image"), System.Drawing.Image)
        Me.RadioButton壁02.Location = New System.Drawing.Point(27, 125)
        Me.RadioButton壁02.Name = "RadioButton壁02"
        Me.RadioButton壁02.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁02.TabIndex = 28
        Me.RadioButton壁02.TabStop = True
        Me.RadioButton壁02.Tag = "9"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁02, "壁1.0")
        Me.RadioButton壁02.UseVisualStyleBackColor = False
        '
        'RadioButton壁01
        '
        Me.RadioButton壁01.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁01.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁01.Image = CType(resources.GetObject("RadioButton壁01.Image"), System.Drawing.Image)
        Me.RadioButton壁01.Location = New System.Drawing.Point(4, 125)
        Me.RadioButton壁01.Name = "RadioButton壁01"
        Me.RadioButton壁01.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁01.TabIndex = 27
        Me.RadioButton壁01.TabStop = True
        Me.RadioButton壁01.Tag = "8"
        Me.RadioButton壁01.UseVisualStyleBackColor = False
        '
        'RadioButton三角床
        '
        Me.RadioButton三角床.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton三角床.BackColor = System.Drawing.Color.Lime
        Me.RadioButton三角床.Image = CType(resources.GetObject("RadioButton三角床.Image"), System.Drawing.Image)
        Me.RadioButton三角床.Location = New System.Drawing.Point(4, 102)
        Me.RadioButton三角床.Name = "RadioButton三角床"
        Me.RadioButton三角床.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton三角床.TabIndex = 26
        Me.RadioButton三角床.TabStop = True
        Me.RadioButton三角床.Tag = "7"
        Me.ToolTip1.SetToolTip(Me.RadioButton三角床, "三角床")
        Me.RadioButton三角床.UseVisualStyleBackColor = False
        '
        'RadioButton複写
        '
        Me.RadioButton複写.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton複写.BackColor = System.Drawing.Color.Lime
        Me.RadioButton複写.Image = CType(resources.GetObject("RadioButton複写.Image"), System.Drawing.Image)
        Me.RadioButton複写.Location = New System.Drawing.Point(27, 56)
        Me.RadioButton複写.Name = "RadioButton複写"
        Me.RadioButton複写.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton複写.TabIndex = 25
        Me.RadioButton複写.TabStop = True
        Me.RadioButton複写.Tag = "5"
        Me.ToolTip1.SetToolTip(Me.RadioButton複写, "複写")
        Me.RadioButton複写.UseVisualStyleBackColor = False
        '
        'RadioButton選択
        '
        Me.RadioButton選択.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton選択.BackColor = System.Drawing.Color.Lime
        Me.RadioButton選択.Image = CType(resources.GetObject("RadioButton選択.Image"), System.Drawing.Image)
        Me.RadioButton選択.Location = New System.Drawing.Point(4, 10)
        Me.RadioButton選択.Name = "RadioButton選択"
        Me.RadioButton選択.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton選択.TabIndex = 24
        Me.RadioButton選択.TabStop = True
        Me.RadioButton選択.Tag = "6"
        Me.ToolTip1.SetToolTip(Me.RadioButton選択, "選択")
        Me.RadioButton選択.UseVisualStyleBackColor = False
        '
        'RadioButton移動
        '
        Me.RadioButton移動.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton移動.BackColor = System.Drawing.Color.Lime
        Me.RadioButton移動.Image = CType(resources.GetObject("RadioButton移動.Image"), System.Drawing.Image)
        Me.RadioButton移動.Location = New System.Drawing.Point(4, 56)
        Me.RadioButton移動.Name = "RadioButton移動"
        Me.RadioButton移動.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton移動.TabIndex = 23
        Me.RadioButton移動.TabStop = True
        Me.RadioButton移動.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.RadioButton移動, "移動")
        Me.RadioButton移動.UseVisualStyleBackColor = False
        '
        'RadioButton四角床
        '
        Me.RadioButton四角床.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton四角床.BackColor = System.Drawing.Color.Lime
        Me.RadioButton四角床.Image = CType(resources.GetObject("RadioButton四角床.Image"), System.Drawing.Image)
        Me.RadioButton四角床.Location = New System.Drawing.Point(27, 102)
        Me.RadioButton四角床.Name = "RadioButton四角床"
        Me.RadioButton四角床.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton四角床.TabIndex = 22
        Me.RadioButton四角床.TabStop = True
        Me.RadioButton四角床.Tag = "3"
        Me.ToolTip1.SetToolTip(Me.RadioButton四角床, "四角床")
        Me.RadioButton四角床.UseVisualStyleBackColor = False
        '
        'RadioButtonエリア削除
        '
        Me.RadioButtonエリア削除.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonエリア削除.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonエリア削除.Image = CType(resources.GetObject("RadioButtonエリア削除.Image"), System.Drawing.Image)
        Me.RadioButtonエリア削除.Location = New System.Drawing.Point(27, 33)
        Me.RadioButtonエリア削除.Name = "RadioButtonエリア削除"
        Me.RadioButtonエリア削除.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonエリア削除.TabIndex = 21
        Me.RadioButtonエリア削除.TabStop = True
        Me.RadioButtonエリア削除.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.RadioButtonエリア削除, "エリア削除")
        Me.RadioButtonエリア削除.UseVisualStyleBackColor = False
        '
        'RadioButton単線削除
        '
        Me.RadioButton単線削除.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton単線削除.BackColor = System.Drawing.Color.Lime
        Me.RadioButton単線削除.Image = CType(resources.GetObject("RadioButton単線削除.Image"), System.Drawing.Image)
        Me.RadioButton単線削除.Location = New System.Drawing.Point(4, 33)
        Me.RadioButton単線削除.Name = "RadioButton単線削除"
        Me.RadioButton単線削除.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton単線削除.TabIndex = 20
        Me.RadioButton単線削除.TabStop = True
        Me.RadioButton単線削除.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.RadioButton単線削除, "単線削除")
        Me.RadioButton単線削除.UseVisualStyleBackColor = False
        '
        'RadioButton補助線
        '
        Me.RadioButton補助線.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton補助線.BackColor = System.Drawing.Color.Lime
        Me.RadioButton補助線.Image = CType(resources.GetObject("RadioButton補助線.Image"), System.Drawing.Image)
        Me.RadioButton補助線.Location = New System.Drawing.Point(27, 10)
        Me.RadioButton補助線.Name = "RadioButton補助線"
        Me.RadioButton補助線.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton補助線.TabIndex = 19
        Me.RadioButton補助線.TabStop = True
        Me.RadioButton補助線.Tag = "0"
        Me.ToolTip1.SetToolTip(Me.RadioButton補助線, "補助線")
        Me.RadioButton補助線.UseVisualStyleBackColor = False
        '
        'Panel部屋名編集
        '
        Me.Panel部屋名編集.BackColor = System.Drawing.Color.Teal
        Me.Panel部屋名編集.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel部屋名編集.Controls.Add(Me.Label349)
        Me.Panel部屋名編集.Controls.Add(Me.Label348)
        Me.Panel部屋名編集.Controls.Add(Me.Label347)
        Me.Panel部屋名編集.Controls.Add(Me.Label346)
        Me.Panel部屋名編集.Controls.Add(Me.Label345)
        Me.Panel部屋名編集.Controls.Add(Me.Label344)
        Me.Panel部屋名編集.Controls.Add(Me.Button部屋名編集戻る)
        Me.Panel部屋名編集.Controls.Add(Me.Button部屋名編集設定)
        Me.Panel部屋名編集.Controls.Add(Me.Text部屋名編集)
        Me.Panel部屋名編集.Controls.Add(Me.Label99)
        Me.Panel部屋名編集.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel部屋名編集.Location = New System.Drawing.Point(83, 673)
        Me.Panel部屋名編集.Name = "Panel部屋名編集"
        Me.Panel部屋名編集.Size = New System.Drawing.Size(479, 226)
        Me.Panel部屋名編集.TabIndex = 23
        Me.Panel部屋名編集.Visible = False
        '
        'Label349
        '
        Me.Label349.BackColor = System.Drawing.Color.White
        Me.Label349.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label349.ForeColor = System.Drawing.Color.Red
        Me.Label349.Location = New System.Drawing.Point(344, 167)
        Me.Label349.Name = "Label349"
        Me.Label349.Size = New System.Drawing.Size(15, 14)
        Me.Label349.TabIndex = 24
        Me.Label349.Text = "；"
        Me.Label349.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label348
        '
        Me.Label348.BackColor = System.Drawing.Color.White
        Me.Label348.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label348.ForeColor = System.Drawing.Color.Red
        Me.Label348.Location = New System.Drawing.Point(237, 167)
        Me.Label348.Name = "Label348"
        Me.Label348.Size = New System.Drawing.Size(15, 14)
        Me.Label348.TabIndex = 23
        Me.Label348.Text = "；"
        Me.Label348.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label347
        '
        Me.Label347.BackColor = System.Drawing.Color.White
        Me.Label347.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label347.ForeColor = System.Drawing.Color.Black
        Me.Label347.Location = New System.Drawing.Point(362, 167)
        Me.Label347.Name = "Label347"
        Me.Label347.Size = New System.Drawing.Size(106, 14)
        Me.Label347.TabIndex = 22
        Me.Label347.Text = "基準剛性"
        Me.Label347.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label346
        '
        Me.Label346.BackColor = System.Drawing.Color.White
        Me.Label346.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label346.ForeColor = System.Drawing.Color.Black
        Me.Label346.Location = New System.Drawing.Point(255, 167)
        Me.Label346.Name = "Label346"
        Me.Label346.Size = New System.Drawing.Size(86, 14)
        Me.Label346.TabIndex = 21
        Me.Label346.Text = "強さ"
        Me.Label346.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label345
        '
        Me.Label345.BackColor = System.Drawing.Color.White
        Me.Label345.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label345.ForeColor = System.Drawing.Color.Black
        Me.Label345.Location = New System.Drawing.Point(130, 167)
        Me.Label345.Name = "Label345"
        Me.Label345.Size = New System.Drawing.Size(104, 14)
        Me.Label345.TabIndex = 20
        Me.Label345.Text = "壁　仕　様"
        Me.Label345.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label344
        '
        Me.Label344.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label344.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label344.ForeColor = System.Drawing.Color.Black
        Me.Label344.Location = New System.Drawing.Point(4, 167)
        Me.Label344.Name = "Label344"
        Me.Label344.Size = New System.Drawing.Size(120, 14)
        Me.Label344.TabIndex = 19
        Me.Label344.Text = "入力フォーマット"
        Me.Label344.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button部屋名編集戻る
        '
        Me.Button部屋名編集戻る.BackColor = System.Drawing.SystemColors.Control
        Me.Button部屋名編集戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button部屋名編集戻る.Location = New System.Drawing.Point(264, 187)
        Me.Button部屋名編集戻る.Name = "Button部屋名編集戻る"
        Me.Button部屋名編集戻る.Size = New System.Drawing.Size(77, 20)
        Me.Button部屋名編集戻る.TabIndex = 18
        Me.Button部屋名編集戻る.Tag = "101"
        Me.Button部屋名編集戻る.Text = "戻　る"
        Me.Button部屋名編集戻る.UseVisualStyleBackColor = False
        '
        'Button部屋名編集設定
        '
        Me.Button部屋名編集設定.BackColor = System.Drawing.SystemColors.Control
        Me.Button部屋名編集設定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button部屋名編集設定.Location = New System.Drawing.Point(140, 187)
        Me.Button部屋名編集設定.Name = "Button部屋名編集設定"
        Me.Button部屋名編集設定.Size = New System.Drawing.Size(77, 20)
        Me.Button部屋名編集設定.TabIndex = 17
        Me.Button部屋名編集設定.Tag = "100"
        Me.Button部屋名編集設定.Text = "設　定"
        Me.Button部屋名編集設定.UseVisualStyleBackColor = False
        '
        'Text部屋名編集
        '
        Me.Text部屋名編集.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text部屋名編集.Location = New System.Drawing.Point(4, 22)
        Me.Text部屋名編集.Multiline = True
        Me.Text部屋名編集.Name = "Text部屋名編集"
        Me.Text部屋名編集.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text部屋名編集.Size = New System.Drawing.Size(465, 141)
        Me.Text部屋名編集.TabIndex = 15
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label99.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.Black
        Me.Label99.Location = New System.Drawing.Point(4, 4)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(260, 14)
        Me.Label99.TabIndex = 14
        Me.Label99.Text = "注　意"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel座標面積
        '
        Me.Panel座標面積.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel座標面積.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel座標面積.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel座標面積.Controls.Add(Me.Label評点表Y)
        Me.Panel座標面積.Controls.Add(Me.Label評点表X)
        Me.Panel座標面積.Controls.Add(Me.Label評点Y)
        Me.Panel座標面積.Controls.Add(Me.Label評点X)
        Me.Panel座標面積.Controls.Add(Me.Label水平垂直)
        Me.Panel座標面積.Controls.Add(Me.Label壁量Ｙ)
        Me.Panel座標面積.Controls.Add(Me.Label壁量Ｘ)
        Me.Panel座標面積.Controls.Add(Me.LabelＹ座標D)
        Me.Panel座標面積.Controls.Add(Me.LabelＸ座標D)
        Me.Panel座標面積.Controls.Add(Me.LabelＹ座標)
        Me.Panel座標面積.Controls.Add(Me.LabelＸ座標)
        Me.Panel座標面積.Controls.Add(Me.Label壁量Ｙ題)
        Me.Panel座標面積.Controls.Add(Me.Label壁量Ｘ題)
        Me.Panel座標面積.Controls.Add(Me.LabelＹ座標D題)
        Me.Panel座標面積.Controls.Add(Me.LabelＸ座標D題)
        Me.Panel座標面積.Controls.Add(Me.LabelＹ座標題)
        Me.Panel座標面積.Controls.Add(Me.LabelＸ座標題)
        Me.Panel座標面積.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel座標面積.Location = New System.Drawing.Point(75, 55)
        Me.Panel座標面積.Name = "Panel座標面積"
        Me.Panel座標面積.Size = New System.Drawing.Size(903, 21)
        Me.Panel座標面積.TabIndex = 6
        Me.Panel座標面積.Visible = False
        '
        'Label評点表Y
        '
        Me.Label評点表Y.BackColor = System.Drawing.Color.Black
        Me.Label評点表Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評点表Y.Location = New System.Drawing.Point(739, 2)
        Me.Label評点表Y.Name = "Label評点表Y"
        Me.Label評点表Y.Size = New System.Drawing.Size(50, 12)
        Me.Label評点表Y.TabIndex = 16
        Me.Label評点表Y.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label評点表Y.Visible = False
        '
        'Label評点表X
        '
        Me.Label評点表X.BackColor = System.Drawing.Color.Black
        Me.Label評点表X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評点表X.Location = New System.Drawing.Point(642, 2)
        Me.Label評点表X.Name = "Label評点表X"
        Me.Label評点表X.Size = New System.Drawing.Size(50, 12)
        Me.Label評点表X.TabIndex = 15
        Me.Label評点表X.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label評点表X.Visible = False
        '
        'Label評点Y
        '
        Me.Label評点Y.AutoSize = True
        Me.Label評点Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評点Y.Location = New System.Drawing.Point(697, 2)
        Me.Label評点Y.Name = "Label評点Y"
        Me.Label評点Y.Size = New System.Drawing.Size(41, 12)
        Me.Label評点Y.TabIndex = 14
        Me.Label評点Y.Text = "評点Y:"
        Me.Label評点Y.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label評点Y.Visible = False
        '
        'Label評点X
        '
        Me.Label評点X.AutoSize = True
        Me.Label評点X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評点X.Location = New System.Drawing.Point(600, 2)
        Me.Label評点X.Name = "Label評点X"
        Me.Label評点X.Size = New System.Drawing.Size(41, 12)
        Me.Label評点X.TabIndex = 13
        Me.Label評点X.Text = "評点X:"
        Me.Label評点X.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label評点X.Visible = False
        '
        'Label水平垂直
        '
        Me.Label水平垂直.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label水平垂直.BackColor = System.Drawing.Color.Blue
        Me.Label水平垂直.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label水平垂直.ForeColor = System.Drawing.Color.White
        Me.Label水平垂直.Location = New System.Drawing.Point(838, 2)
        Me.Label水平垂直.Name = "Label水平垂直"
        Me.Label水平垂直.Size = New System.Drawing.Size(58, 12)
        Me.Label水平垂直.TabIndex = 12
        Me.Label水平垂直.Text = "水平垂直"
        Me.Label水平垂直.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label水平垂直.Visible = False
        '
        'Label壁量Ｙ
        '
        Me.Label壁量Ｙ.BackColor = System.Drawing.Color.White
        Me.Label壁量Ｙ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁量Ｙ.Location = New System.Drawing.Point(541, 2)
        Me.Label壁量Ｙ.Name = "Label壁量Ｙ"
        Me.Label壁量Ｙ.Size = New System.Drawing.Size(50, 12)
        Me.Label壁量Ｙ.TabIndex = 11
        Me.Label壁量Ｙ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label壁量Ｙ.Visible = False
        '
        'Label壁量Ｘ
        '
        Me.Label壁量Ｘ.BackColor = System.Drawing.Color.White
        Me.Label壁量Ｘ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁量Ｘ.Location = New System.Drawing.Point(436, 2)
        Me.Label壁量Ｘ.Name = "Label壁量Ｘ"
        Me.Label壁量Ｘ.Size = New System.Drawing.Size(50, 12)
        Me.Label壁量Ｘ.TabIndex = 10
        Me.Label壁量Ｘ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＹ座標D
        '
        Me.LabelＹ座標D.BackColor = System.Drawing.Color.White
        Me.LabelＹ座標D.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ座標D.Location = New System.Drawing.Point(324, 2)
        Me.LabelＹ座標D.Name = "LabelＹ座標D"
        Me.LabelＹ座標D.Size = New System.Drawing.Size(50, 12)
        Me.LabelＹ座標D.TabIndex = 9
        Me.LabelＹ座標D.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＸ座標D
        '
        Me.LabelＸ座標D.BackColor = System.Drawing.Color.White
        Me.LabelＸ座標D.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ座標D.Location = New System.Drawing.Point(233, 2)
        Me.LabelＸ座標D.Name = "LabelＸ座標D"
        Me.LabelＸ座標D.Size = New System.Drawing.Size(50, 12)
        Me.LabelＸ座標D.TabIndex = 8
        Me.LabelＸ座標D.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＹ座標
        '
        Me.LabelＹ座標.BackColor = System.Drawing.Color.White
        Me.LabelＹ座標.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ座標.Location = New System.Drawing.Point(142, 2)
        Me.LabelＹ座標.Name = "LabelＹ座標"
        Me.LabelＹ座標.Size = New System.Drawing.Size(50, 12)
        Me.LabelＹ座標.TabIndex = 7
        Me.LabelＹ座標.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＸ座標
        '
        Me.LabelＸ座標.BackColor = System.Drawing.Color.White
        Me.LabelＸ座標.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ座標.Location = New System.Drawing.Point(45, 2)
        Me.LabelＸ座標.Name = "LabelＸ座標"
        Me.LabelＸ座標.Size = New System.Drawing.Size(50, 12)
        Me.LabelＸ座標.TabIndex = 6
        Me.LabelＸ座標.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label壁量Ｙ題
        '
        Me.Label壁量Ｙ題.AutoSize = True
        Me.Label壁量Ｙ題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁量Ｙ題.Location = New System.Drawing.Point(493, 2)
        Me.Label壁量Ｙ題.Name = "Label壁量Ｙ題"
        Me.Label壁量Ｙ題.Size = New System.Drawing.Size(47, 12)
        Me.Label壁量Ｙ題.TabIndex = 5
        Me.Label壁量Ｙ題.Text = "壁量Ｙ:"
        Me.Label壁量Ｙ題.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label壁量Ｙ題.Visible = False
        '
        'Label壁量Ｘ題
        '
        Me.Label壁量Ｘ題.AutoSize = True
        Me.Label壁量Ｘ題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁量Ｘ題.Location = New System.Drawing.Point(384, 2)
        Me.Label壁量Ｘ題.Name = "Label壁量Ｘ題"
        Me.Label壁量Ｘ題.Size = New System.Drawing.Size(53, 12)
        Me.Label壁量Ｘ題.TabIndex = 4
        Me.Label壁量Ｘ題.Text = "床面積＝"
        Me.Label壁量Ｘ題.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＹ座標D題
        '
        Me.LabelＹ座標D題.AutoSize = True
        Me.LabelＹ座標D題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ座標D題.Location = New System.Drawing.Point(288, 2)
        Me.LabelＹ座標D題.Name = "LabelＹ座標D題"
        Me.LabelＹ座標D題.Size = New System.Drawing.Size(35, 12)
        Me.LabelＹ座標D題.TabIndex = 3
        Me.LabelＹ座標D題.Text = "△Ｙ="
        Me.LabelＹ座標D題.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelＸ座標D題
        '
        Me.LabelＸ座標D題.AutoSize = True
        Me.LabelＸ座標D題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ座標D題.Location = New System.Drawing.Point(197, 2)
        Me.LabelＸ座標D題.Name = "LabelＸ座標D題"
        Me.LabelＸ座標D題.Size = New System.Drawing.Size(35, 12)
        Me.LabelＸ座標D題.TabIndex = 2
        Me.LabelＸ座標D題.Text = "△Ｘ="
        Me.LabelＸ座標D題.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelＹ座標題
        '
        Me.LabelＹ座標題.AutoSize = True
        Me.LabelＹ座標題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ座標題.Location = New System.Drawing.Point(100, 2)
        Me.LabelＹ座標題.Name = "LabelＹ座標題"
        Me.LabelＹ座標題.Size = New System.Drawing.Size(41, 12)
        Me.LabelＹ座標題.TabIndex = 1
        Me.LabelＹ座標題.Text = "Ｙ座標"
        Me.LabelＹ座標題.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelＸ座標題
        '
        Me.LabelＸ座標題.AutoSize = True
        Me.LabelＸ座標題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ座標題.Location = New System.Drawing.Point(3, 2)
        Me.LabelＸ座標題.Name = "LabelＸ座標題"
        Me.LabelＸ座標題.Size = New System.Drawing.Size(41, 12)
        Me.LabelＸ座標題.TabIndex = 0
        Me.LabelＸ座標題.Text = "Ｘ座標"
        Me.LabelＸ座標題.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadioButton２分割
        '
        Me.RadioButton２分割.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton２分割.BackColor = System.Drawing.Color.Blue
        Me.RadioButton２分割.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton２分割.Location = New System.Drawing.Point(2, 0)
        Me.RadioButton２分割.Name = "RadioButton２分割"
        Me.RadioButton２分割.Size = New System.Drawing.Size(16, 11)
        Me.RadioButton２分割.TabIndex = 77
        Me.RadioButton２分割.TabStop = True
        Me.RadioButton２分割.Tag = "90"
        Me.RadioButton２分割.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton２分割, "グリッド２分割")
        Me.RadioButton２分割.UseVisualStyleBackColor = False
        '
        'RadioButton３分割
        '
        Me.RadioButton３分割.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton３分割.BackColor = System.Drawing.Color.Red
        Me.RadioButton３分割.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton３分割.Location = New System.Drawing.Point(18, 0)
        Me.RadioButton３分割.Name = "RadioButton３分割"
        Me.RadioButton３分割.Size = New System.Drawing.Size(16, 11)
        Me.RadioButton３分割.TabIndex = 78
        Me.RadioButton３分割.TabStop = True
        Me.RadioButton３分割.Tag = "91"
        Me.RadioButton３分割.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton３分割, "グリッド３分割")
        Me.RadioButton３分割.UseVisualStyleBackColor = False
        '
        'RadioButton４分割
        '
        Me.RadioButton４分割.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton４分割.BackColor = System.Drawing.Color.Green
        Me.RadioButton４分割.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton４分割.Location = New System.Drawing.Point(2, 11)
        Me.RadioButton４分割.Name = "RadioButton４分割"
        Me.RadioButton４分割.Size = New System.Drawing.Size(16, 11)
        Me.RadioButton４分割.TabIndex = 79
        Me.RadioButton４分割.TabStop = True
        Me.RadioButton４分割.Tag = "92"
        Me.RadioButton４分割.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton４分割, "グリッド４分割")
        Me.RadioButton４分割.UseVisualStyleBackColor = False
        '
        'RadioButton６分割
        '
        Me.RadioButton６分割.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton６分割.BackColor = System.Drawing.Color.Purple
        Me.RadioButton６分割.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton６分割.Location = New System.Drawing.Point(18, 11)
        Me.RadioButton６分割.Name = "RadioButton６分割"
        Me.RadioButton６分割.Size = New System.Drawing.Size(16, 11)
        Me.RadioButton６分割.TabIndex = 80
        Me.RadioButton６分割.TabStop = True
        Me.RadioButton６分割.Tag = "93"
        Me.RadioButton６分割.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton６分割, "グリッド６分割")
        Me.RadioButton６分割.UseVisualStyleBackColor = False
        '
        'RadioButton線上点
        '
        Me.RadioButton線上点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton線上点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton線上点.Image = CType(resources.GetObject("RadioButton線上点.Image"), System.Drawing.Image)
        Me.RadioButton線上点.Location = New System.Drawing.Point(89, 0)
        Me.RadioButton線上点.Name = "RadioButton線上点"
        Me.RadioButton線上点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton線上点.TabIndex = 82
        Me.RadioButton線上点.TabStop = True
        Me.RadioButton線上点.Tag = "84"
        Me.ToolTip1.SetToolTip(Me.RadioButton線上点, "線上点")
        Me.RadioButton線上点.UseVisualStyleBackColor = False
        '
        'RadioButton直角点
        '
        Me.RadioButton直角点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton直角点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton直角点.Image = CType(resources.GetObject("RadioButton直角点.Image"), System.Drawing.Image)
        Me.RadioButton直角点.Location = New System.Drawing.Point(111, 0)
        Me.RadioButton直角点.Name = "RadioButton直角点"
        Me.RadioButton直角点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton直角点.TabIndex = 81
        Me.RadioButton直角点.TabStop = True
        Me.RadioButton直角点.Tag = "85"
        Me.ToolTip1.SetToolTip(Me.RadioButton直角点, "垂直点")
        Me.RadioButton直角点.UseVisualStyleBackColor = False
        '
        'RadioButton中点
        '
        Me.RadioButton中点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton中点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton中点.Image = CType(resources.GetObject("RadioButton中点.Image"), System.Drawing.Image)
        Me.RadioButton中点.Location = New System.Drawing.Point(133, 0)
        Me.RadioButton中点.Name = "RadioButton中点"
        Me.RadioButton中点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton中点.TabIndex = 80
        Me.RadioButton中点.TabStop = True
        Me.RadioButton中点.Tag = "86"
        Me.ToolTip1.SetToolTip(Me.RadioButton中点, "中点")
        Me.RadioButton中点.UseVisualStyleBackColor = False
        '
        'RadioButton交点
        '
        Me.RadioButton交点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton交点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton交点.Image = CType(resources.GetObject("RadioButton交点.Image"), System.Drawing.Image)
        Me.RadioButton交点.Location = New System.Drawing.Point(67, 0)
        Me.RadioButton交点.Name = "RadioButton交点"
        Me.RadioButton交点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton交点.TabIndex = 79
        Me.RadioButton交点.TabStop = True
        Me.RadioButton交点.Tag = "83"
        Me.ToolTip1.SetToolTip(Me.RadioButton交点, "交点")
        Me.RadioButton交点.UseVisualStyleBackColor = False
        '
        'RadioButton端点
        '
        Me.RadioButton端点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton端点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton端点.Image = CType(resources.GetObject("RadioButton端点.Image"), System.Drawing.Image)
        Me.RadioButton端点.Location = New System.Drawing.Point(45, 0)
        Me.RadioButton端点.Name = "RadioButton端点"
        Me.RadioButton端点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton端点.TabIndex = 78
        Me.RadioButton端点.TabStop = True
        Me.RadioButton端点.Tag = "82"
        Me.ToolTip1.SetToolTip(Me.RadioButton端点, "端点")
        Me.RadioButton端点.UseVisualStyleBackColor = False
        '
        'RadioButtonフリー
        '
        Me.RadioButtonフリー.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonフリー.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonフリー.Image = CType(resources.GetObject("RadioButtonフリー.Image"), System.Drawing.Image)
        Me.RadioButtonフリー.Location = New System.Drawing.Point(23, 0)
        Me.RadioButtonフリー.Name = "RadioButtonフリー"
        Me.RadioButtonフリー.Size = New System.Drawing.Size(23, 23)
        Me.RadioButtonフリー.TabIndex = 77
        Me.RadioButtonフリー.TabStop = True
        Me.RadioButtonフリー.Tag = "81"
        Me.ToolTip1.SetToolTip(Me.RadioButtonフリー, "フリー")
        Me.RadioButtonフリー.UseVisualStyleBackColor = False
        '
        'RadioButtonグリッド
        '
        Me.RadioButtonグリッド.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonグリッド.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonグリッド.Image = CType(resources.GetObject("RadioButtonグリッド.Image"), System.Drawing.Image)
        Me.RadioButtonグリッド.Location = New System.Drawing.Point(1, 0)
        Me.RadioButtonグリッド.Name = "RadioButtonグリッド"
        Me.RadioButtonグリッド.Size = New System.Drawing.Size(23, 23)
        Me.RadioButtonグリッド.TabIndex = 76
        Me.RadioButtonグリッド.TabStop = True
        Me.RadioButtonグリッド.Tag = "80"
        Me.ToolTip1.SetToolTip(Me.RadioButtonグリッド, "グリッド")
        Me.RadioButtonグリッド.UseVisualStyleBackColor = False
        '
        'RadioButton下階
        '
        Me.RadioButton下階.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton下階.BackColor = System.Drawing.Color.Lime
        Me.RadioButton下階.Image = CType(resources.GetObject("RadioButton下階.Image"), System.Drawing.Image)
        Me.RadioButton下階.Location = New System.Drawing.Point(2, 0)
        Me.RadioButton下階.Name = "RadioButton下階"
        Me.RadioButton下階.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton下階.TabIndex = 77
        Me.RadioButton下階.TabStop = True
        Me.RadioButton下階.Tag = "95"
        Me.ToolTip1.SetToolTip(Me.RadioButton下階, "当階＋下階表示" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　↓　　↑" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "下階のみ表示")
        Me.RadioButton下階.UseVisualStyleBackColor = False
        '
        'RadioButton当階
        '
        Me.RadioButton当階.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton当階.BackColor = System.Drawing.Color.Lime
        Me.RadioButton当階.Image = CType(resources.GetObject("RadioButton当階.Image"), System.Drawing.Image)
        Me.RadioButton当階.Location = New System.Drawing.Point(24, 0)
        Me.RadioButton当階.Name = "RadioButton当階"
        Me.RadioButton当階.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton当階.TabIndex = 78
        Me.RadioButton当階.TabStop = True
        Me.RadioButton当階.Tag = "96"
        Me.ToolTip1.SetToolTip(Me.RadioButton当階, "当階表示")
        Me.RadioButton当階.UseVisualStyleBackColor = False
        '
        'RadioButton上階
        '
        Me.RadioButton上階.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton上階.BackColor = System.Drawing.Color.Lime
        Me.RadioButton上階.Image = CType(resources.GetObject("RadioButton上階.Image"), System.Drawing.Image)
        Me.RadioButton上階.Location = New System.Drawing.Point(46, 0)
        Me.RadioButton上階.Name = "RadioButton上階"
        Me.RadioButton上階.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton上階.TabIndex = 79
        Me.RadioButton上階.TabStop = True
        Me.RadioButton上階.Tag = "97"
        Me.ToolTip1.SetToolTip(Me.RadioButton上階, "当階＋上階表示" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　↓　　↑" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "上階のみ表示")
        Me.RadioButton上階.UseVisualStyleBackColor = False
        '
        'Radio接合一般４
        '
        Me.Radio接合一般４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合一般４.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合一般４.Location = New System.Drawing.Point(145, 17)
        Me.Radio接合一般４.Name = "Radio接合一般４"
        Me.Radio接合一般４.Size = New System.Drawing.Size(45, 25)
        Me.Radio接合一般４.TabIndex = 25
        Me.Radio接合一般４.TabStop = True
        Me.Radio接合一般４.Tag = "4"
        Me.Radio接合一般４.Text = "Ⅳ"
        Me.Radio接合一般４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合一般４, "ほぞ差し、釘打ち、かすがい等")
        Me.Radio接合一般４.UseVisualStyleBackColor = True
        '
        'Radio接合一般３
        '
        Me.Radio接合一般３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合一般３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合一般３.Location = New System.Drawing.Point(101, 17)
        Me.Radio接合一般３.Name = "Radio接合一般３"
        Me.Radio接合一般３.Size = New System.Drawing.Size(45, 25)
        Me.Radio接合一般３.TabIndex = 24
        Me.Radio接合一般３.TabStop = True
        Me.Radio接合一般３.Tag = "3"
        Me.Radio接合一般３.Text = "Ⅲ"
        Me.Radio接合一般３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合一般３, "ほぞ差し、釘打ち、かすがい等（構面の両端が、通し柱の場合）")
        Me.Radio接合一般３.UseVisualStyleBackColor = True
        '
        'Radio接合一般２
        '
        Me.Radio接合一般２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合一般２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合一般２.Location = New System.Drawing.Point(57, 17)
        Me.Radio接合一般２.Name = "Radio接合一般２"
        Me.Radio接合一般２.Size = New System.Drawing.Size(45, 25)
        Me.Radio接合一般２.TabIndex = 17
        Me.Radio接合一般２.TabStop = True
        Me.Radio接合一般２.Tag = "2"
        Me.Radio接合一般２.Text = "Ⅱ"
        Me.Radio接合一般２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合一般２, "羽子板ﾎﾞﾙﾄ、山形ﾌﾟﾚｰﾄVP、かど金物CP-T、CP-L、込み栓")
        Me.Radio接合一般２.UseVisualStyleBackColor = True
        '
        'Radio接合一般１
        '
        Me.Radio接合一般１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合一般１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合一般１.Location = New System.Drawing.Point(13, 17)
        Me.Radio接合一般１.Name = "Radio接合一般１"
        Me.Radio接合一般１.Size = New System.Drawing.Size(45, 25)
        Me.Radio接合一般１.TabIndex = 16
        Me.Radio接合一般１.TabStop = True
        Me.Radio接合一般１.Tag = "1"
        Me.Radio接合一般１.Text = "Ⅰ"
        Me.Radio接合一般１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合一般１, "平12建告1460号に適合する仕様")
        Me.Radio接合一般１.UseVisualStyleBackColor = True
        '
        'Radio床仕様３
        '
        Me.Radio床仕様３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio床仕様３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio床仕様３.Location = New System.Drawing.Point(131, 17)
        Me.Radio床仕様３.Name = "Radio床仕様３"
        Me.Radio床仕様３.Size = New System.Drawing.Size(59, 25)
        Me.Radio床仕様３.TabIndex = 7
        Me.Radio床仕様３.TabStop = True
        Me.Radio床仕様３.Tag = "3"
        Me.Radio床仕様３.Text = "Ⅲ"
        Me.Radio床仕様３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio床仕様３, "火打ちなし")
        Me.Radio床仕様３.UseVisualStyleBackColor = True
        '
        'Radio床仕様２
        '
        Me.Radio床仕様２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio床仕様２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio床仕様２.Location = New System.Drawing.Point(72, 17)
        Me.Radio床仕様２.Name = "Radio床仕様２"
        Me.Radio床仕様２.Size = New System.Drawing.Size(59, 25)
        Me.Radio床仕様２.TabIndex = 6
        Me.Radio床仕様２.TabStop = True
        Me.Radio床仕様２.Tag = "2"
        Me.Radio床仕様２.Text = "Ⅱ"
        Me.Radio床仕様２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio床仕様２, "火打ち＋荒板")
        Me.Radio床仕様２.UseVisualStyleBackColor = True
        '
        'Radio床仕様１
        '
        Me.Radio床仕様１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio床仕様１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio床仕様１.Location = New System.Drawing.Point(13, 17)
        Me.Radio床仕様１.Name = "Radio床仕様１"
        Me.Radio床仕様１.Size = New System.Drawing.Size(59, 25)
        Me.Radio床仕様１.TabIndex = 5
        Me.Radio床仕様１.TabStop = True
        Me.Radio床仕様１.Tag = "1"
        Me.Radio床仕様１.Text = "Ⅰ"
        Me.Radio床仕様１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio床仕様１, "合板")
        Me.Radio床仕様１.UseVisualStyleBackColor = True
        '
        'Radio伝統構法
        '
        Me.Radio伝統構法.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio伝統構法.Location = New System.Drawing.Point(13, 45)
        Me.Radio伝統構法.Name = "Radio伝統構法"
        Me.Radio伝統構法.Size = New System.Drawing.Size(175, 25)
        Me.Radio伝統構法.TabIndex = 4
        Me.Radio伝統構法.TabStop = True
        Me.Radio伝統構法.Tag = "2"
        Me.Radio伝統構法.Text = "方法２ （伝統的構法） "
        Me.Radio伝統構法.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio伝統構法, "方法２")
        Me.Radio伝統構法.UseVisualStyleBackColor = True
        '
        'Radio在来軸組
        '
        Me.Radio在来軸組.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio在来軸組.Location = New System.Drawing.Point(13, 17)
        Me.Radio在来軸組.Name = "Radio在来軸組"
        Me.Radio在来軸組.Size = New System.Drawing.Size(175, 25)
        Me.Radio在来軸組.TabIndex = 3
        Me.Radio在来軸組.TabStop = True
        Me.Radio在来軸組.Tag = "1"
        Me.Radio在来軸組.Text = "方法１（在来軸組構法）"
        Me.Radio在来軸組.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio在来軸組, "方法１")
        Me.Radio在来軸組.UseVisualStyleBackColor = True
        '
        'Radio基礎3
        '
        Me.Radio基礎3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基礎3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio基礎3.Location = New System.Drawing.Point(131, 17)
        Me.Radio基礎3.Name = "Radio基礎3"
        Me.Radio基礎3.Size = New System.Drawing.Size(59, 25)
        Me.Radio基礎3.TabIndex = 7
        Me.Radio基礎3.TabStop = True
        Me.Radio基礎3.Tag = "3"
        Me.Radio基礎3.Text = "Ⅲ"
        Me.Radio基礎3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio基礎3, "「地震・基礎」タブで確認")
        Me.Radio基礎3.UseVisualStyleBackColor = True
        '
        'Radio基礎2
        '
        Me.Radio基礎2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基礎2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio基礎2.Location = New System.Drawing.Point(72, 17)
        Me.Radio基礎2.Name = "Radio基礎2"
        Me.Radio基礎2.Size = New System.Drawing.Size(59, 25)
        Me.Radio基礎2.TabIndex = 6
        Me.Radio基礎2.TabStop = True
        Me.Radio基礎2.Tag = "2"
        Me.Radio基礎2.Text = "Ⅱ"
        Me.Radio基礎2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio基礎2, "「地震・基礎」タブで確認")
        Me.Radio基礎2.UseVisualStyleBackColor = True
        '
        'Radio基礎1
        '
        Me.Radio基礎1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基礎1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio基礎1.Location = New System.Drawing.Point(13, 17)
        Me.Radio基礎1.Name = "Radio基礎1"
        Me.Radio基礎1.Size = New System.Drawing.Size(59, 25)
        Me.Radio基礎1.TabIndex = 5
        Me.Radio基礎1.TabStop = True
        Me.Radio基礎1.Tag = "1"
        Me.Radio基礎1.Text = "Ⅰ"
        Me.Radio基礎1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio基礎1, "「地震・基礎」タブで確認")
        Me.Radio基礎1.UseVisualStyleBackColor = True
        '
        'Radio基礎無筋３
        '
        Me.Radio基礎無筋３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基礎無筋３.Location = New System.Drawing.Point(387, 119)
        Me.Radio基礎無筋３.Name = "Radio基礎無筋３"
        Me.Radio基礎無筋３.Size = New System.Drawing.Size(40, 19)
        Me.Radio基礎無筋３.TabIndex = 71
        Me.Radio基礎無筋３.TabStop = True
        Me.Radio基礎無筋３.Text = "○"
        Me.Radio基礎無筋３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio基礎無筋３, "基礎仕様Ⅲ")
        Me.Radio基礎無筋３.UseVisualStyleBackColor = True
        '
        'Radio基礎その他
        '
        Me.Radio基礎その他.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基礎その他.Location = New System.Drawing.Point(387, 205)
        Me.Radio基礎その他.Name = "Radio基礎その他"
        Me.Radio基礎その他.Size = New System.Drawing.Size(40, 19)
        Me.Radio基礎その他.TabIndex = 61
        Me.Radio基礎その他.TabStop = True
        Me.Radio基礎その他.Text = "○"
        Me.Radio基礎その他.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio基礎その他, "基礎仕様Ⅲ")
        Me.Radio基礎その他.UseVisualStyleBackColor = True
        '
        'Radio基礎玉石２
        '
        Me.Radio基礎玉石２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基礎玉石２.Location = New System.Drawing.Point(387, 179)
        Me.Radio基礎玉石２.Name = "Radio基礎玉石２"
        Me.Radio基礎玉石２.Size = New System.Drawing.Size(40, 19)
        Me.Radio基礎玉石２.TabIndex = 60
        Me.Radio基礎玉石２.TabStop = True
        Me.Radio基礎玉石２.Text = "○"
        Me.Radio基礎玉石２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio基礎玉石２, "基礎仕様Ⅲ")
        Me.Radio基礎玉石２.UseVisualStyleBackColor = True
        '
        'Radio基礎玉石１
        '
        Me.Radio基礎玉石１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基礎玉石１.Location = New System.Drawing.Point(387, 149)
        Me.Radio基礎玉石１.Name = "Radio基礎玉石１"
    End Sub

End Class
