Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zokuseihensyu))
        '
        'Radio色4
        '
        Me.Radio色4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio色4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Radio色4.Location = New System.Drawing.Point(87, 10)
        Me.Radio色4.Name = "Radio色4"
        Me.Radio色4.Size = New System.Drawing.Size(20, 20)
        Me.Radio色4.TabIndex = 53
        Me.Radio色4.TabStop = True
        Me.Radio色4.Tag = "14"
        Me.Radio色4.Text = "■"
        Me.Radio色4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio色4, "無開口壁色の設定")
        Me.Radio色4.UseVisualStyleBackColor = False
        '
        'Radio色7
        '
        Me.Radio色7.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio色7.BackColor = System.Drawing.SystemColors.Control
        Me.Radio色7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio色7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio色7.Location = New System.Drawing.Point(147, 10)
        Me.Radio色7.Name = "Radio色7"
        Me.Radio色7.Size = New System.Drawing.Size(20, 20)
        Me.Radio色7.TabIndex = 56
        Me.Radio色7.TabStop = True
        Me.Radio色7.Tag = "17"
        Me.Radio色7.Text = "■"
        Me.Radio色7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio色7, "無開口壁色の設定")
        Me.Radio色7.UseVisualStyleBackColor = False
        '
        'Radio色5
        '
        Me.Radio色5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio色5.BackColor = System.Drawing.SystemColors.Control
        Me.Radio色5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio色5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Radio色5.Location = New System.Drawing.Point(107, 10)
        Me.Radio色5.Name = "Radio色5"
        Me.Radio色5.Size = New System.Drawing.Size(20, 20)
        Me.Radio色5.TabIndex = 54
        Me.Radio色5.TabStop = True
        Me.Radio色5.Tag = "15"
        Me.Radio色5.Text = "■"
        Me.Radio色5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio色5, "無開口壁色の設定")
        Me.Radio色5.UseVisualStyleBackColor = False
        '
        'Radio色6
        '
        Me.Radio色6.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio色6.BackColor = System.Drawing.SystemColors.Control
        Me.Radio色6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio色6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Radio色6.Location = New System.Drawing.Point(127, 10)
        Me.Radio色6.Name = "Radio色6"
        Me.Radio色6.Size = New System.Drawing.Size(20, 20)
        Me.Radio色6.TabIndex = 55
        Me.Radio色6.TabStop = True
        Me.Radio色6.Tag = "16"
        Me.Radio色6.Text = "■"
        Me.Radio色6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio色6, "無開口壁色の設定")
        Me.Radio色6.UseVisualStyleBackColor = False
        '
        'Check仕様読込
        '
        Me.Check仕様読込.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様読込.BackColor = System.Drawing.SystemColors.Control
        Me.Check仕様読込.Location = New System.Drawing.Point(176, 79)
        Me.Check仕様読込.Name = "Check仕様読込"
        Me.Check仕様読込.Size = New System.Drawing.Size(68, 20)
        Me.Check仕様読込.TabIndex = 48
        Me.Check仕様読込.Text = "仕様読込"
        Me.Check仕様読込.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Check仕様読込, "選択すると仕様読込ができます")
        Me.Check仕様読込.UseVisualStyleBackColor = False
        '
        'Radio補強
        '
        Me.Radio補強.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio補強.BackColor = System.Drawing.SystemColors.Control
        Me.Radio補強.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio補強.Location = New System.Drawing.Point(55, 13)
        Me.Radio補強.Name = "Radio補強"
        Me.Radio補強.Size = New System.Drawing.Size(45, 25)
        Me.Radio補強.TabIndex = 17
        Me.Radio補強.TabStop = True
        Me.Radio補強.Tag = "0"
        Me.Radio補強.Text = "補強"
        Me.Radio補強.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio補強, "改修・補強する壁の場合")
        Me.Radio補強.UseVisualStyleBackColor = False
        '
        'Radio現況
        '
        Me.Radio現況.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio現況.BackColor = System.Drawing.SystemColors.Control
        Me.Radio現況.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio現況.Location = New System.Drawing.Point(10, 13)
        Me.Radio現況.Name = "Radio現況"
        Me.Radio現況.Size = New System.Drawing.Size(45, 25)
        Me.Radio現況.TabIndex = 16
        Me.Radio現況.TabStop = True
        Me.Radio現況.Tag = "0"
        Me.Radio現況.Text = "現況"
        Me.Radio現況.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio現況, "現況の壁の場合")
        Me.Radio現況.UseVisualStyleBackColor = False
        '
        'Radio柱補強
        '
        Me.Radio柱補強.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio柱補強.BackColor = System.Drawing.SystemColors.Control
        Me.Radio柱補強.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio柱補強.Location = New System.Drawing.Point(6, 35)
        Me.Radio柱補強.Name = "Radio柱補強"
        Me.Radio柱補強.Size = New System.Drawing.Size(45, 25)
        Me.Radio柱補強.TabIndex = 17
        Me.Radio柱補強.TabStop = True
        Me.Radio柱補強.Tag = "0"
        Me.Radio柱補強.Text = "補強"
        Me.Radio柱補強.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio柱補強, "改修・補強する柱の場合")
        Me.Radio柱補強.UseVisualStyleBackColor = False
        '
        'Radio柱現況
        '
        Me.Radio柱現況.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio柱現況.BackColor = System.Drawing.SystemColors.Control
        Me.Radio柱現況.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio柱現況.Location = New System.Drawing.Point(6, 10)
        Me.Radio柱現況.Name = "Radio柱現況"
        Me.Radio柱現況.Size = New System.Drawing.Size(45, 25)
        Me.Radio柱現況.TabIndex = 16
        Me.Radio柱現況.TabStop = True
        Me.Radio柱現況.Tag = "0"
        Me.Radio柱現況.Text = "現況"
        Me.Radio柱現況.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio柱現況, "現況の柱の場合")
        Me.Radio柱現況.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様20
        '
        Me.Radio壁複仕様20.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様20.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様20.Image = CType(resources.GetObject("Radio壁複仕様20.Image"), System.Drawing.Image)
        Me.Radio壁複仕様20.Location = New System.Drawing.Point(98, 82)
        Me.Radio壁複仕様20.Name = "Radio壁複仕様20"
        Me.Radio壁複仕様20.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様20.TabIndex = 95
        Me.Radio壁複仕様20.TabStop = True
        Me.Radio壁複仕様20.Tag = "20"
        Me.Radio壁複仕様20.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様19
        '
        Me.Radio壁複仕様19.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様19.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様19.Image = CType(resources.GetObject("Radio壁複仕様19.Image"), System.Drawing.Image)
        Me.Radio壁複仕様19.Location = New System.Drawing.Point(75, 82)
        Me.Radio壁複仕様19.Name = "Radio壁複仕様19"
        Me.Radio壁複仕様19.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様19.TabIndex = 94
        Me.Radio壁複仕様19.TabStop = True
        Me.Radio壁複仕様19.Tag = "19"
        Me.Radio壁複仕様19.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様18
        '
        Me.Radio壁複仕様18.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様18.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様18.Image = CType(resources.GetObject("Radio壁複仕様18.Image"), System.Drawing.Image)
        Me.Radio壁複仕様18.Location = New System.Drawing.Point(52, 82)
        Me.Radio壁複仕様18.Name = "Radio壁複仕様18"
        Me.Radio壁複仕様18.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様18.TabIndex = 93
        Me.Radio壁複仕様18.TabStop = True
        Me.Radio壁複仕様18.Tag = "18"
        Me.Radio壁複仕様18.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様17
        '
        Me.Radio壁複仕様17.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様17.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様17.Image = CType(resources.GetObject("Radio壁複仕様17.Image"), System.Drawing.Image)
        Me.Radio壁複仕様17.Location = New System.Drawing.Point(29, 82)
        Me.Radio壁複仕様17.Name = "Radio壁複仕様17"
        Me.Radio壁複仕様17.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様17.TabIndex = 92
        Me.Radio壁複仕様17.TabStop = True
        Me.Radio壁複仕様17.Tag = "17"
        Me.Radio壁複仕様17.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様16
        '
        Me.Radio壁複仕様16.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様16.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様16.Image = CType(resources.GetObject("Radio壁複仕様16.Image"), System.Drawing.Image)
        Me.Radio壁複仕様16.Location = New System.Drawing.Point(6, 82)
        Me.Radio壁複仕様16.Name = "Radio壁複仕様16"
        Me.Radio壁複仕様16.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様16.TabIndex = 91
        Me.Radio壁複仕様16.TabStop = True
        Me.Radio壁複仕様16.Tag = "16"
        Me.Radio壁複仕様16.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様15
        '
        Me.Radio壁複仕様15.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様15.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様15.Image = CType(resources.GetObject("Radio壁複仕様15.Image"), System.Drawing.Image)
        Me.Radio壁複仕様15.Location = New System.Drawing.Point(98, 59)
        Me.Radio壁複仕様15.Name = "Radio壁複仕様15"
        Me.Radio壁複仕様15.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様15.TabIndex = 82
        Me.Radio壁複仕様15.TabStop = True
        Me.Radio壁複仕様15.Tag = "15"
        Me.Radio壁複仕様15.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様14
        '
        Me.Radio壁複仕様14.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様14.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様14.Image = CType(resources.GetObject("Radio壁複仕様14.Image"), System.Drawing.Image)
        Me.Radio壁複仕様14.Location = New System.Drawing.Point(75, 59)
        Me.Radio壁複仕様14.Name = "Radio壁複仕様14"
        Me.Radio壁複仕様14.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様14.TabIndex = 90
        Me.Radio壁複仕様14.TabStop = True
        Me.Radio壁複仕様14.Tag = "14"
        Me.Radio壁複仕様14.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様13
        '
        Me.Radio壁複仕様13.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様13.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様13.Image = CType(resources.GetObject("Radio壁複仕様13.Image"), System.Drawing.Image)
        Me.Radio壁複仕様13.Location = New System.Drawing.Point(52, 59)
        Me.Radio壁複仕様13.Name = "Radio壁複仕様13"
        Me.Radio壁複仕様13.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様13.TabIndex = 89
        Me.Radio壁複仕様13.TabStop = True
        Me.Radio壁複仕様13.Tag = "13"
        Me.Radio壁複仕様13.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様12
        '
        Me.Radio壁複仕様12.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様12.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様12.Image = CType(resources.GetObject("Radio壁複仕様12.Image"), System.Drawing.Image)
        Me.Radio壁複仕様12.Location = New System.Drawing.Point(29, 59)
        Me.Radio壁複仕様12.Name = "Radio壁複仕様12"
        Me.Radio壁複仕様12.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様12.TabIndex = 88
        Me.Radio壁複仕様12.TabStop = True
        Me.Radio壁複仕様12.Tag = "12"
        Me.Radio壁複仕様12.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様11
        '
        Me.Radio壁複仕様11.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様11.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様11.Image = CType(resources.GetObject("Radio壁複仕様11.Image"), System.Drawing.Image)
        Me.Radio壁複仕様11.Location = New System.Drawing.Point(6, 59)
        Me.Radio壁複仕様11.Name = "Radio壁複仕様11"
        Me.Radio壁複仕様11.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様11.TabIndex = 87
        Me.Radio壁複仕様11.TabStop = True
        Me.Radio壁複仕様11.Tag = "11"
        Me.Radio壁複仕様11.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様10
        '
        Me.Radio壁複仕様10.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様10.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様10.Image = CType(resources.GetObject("Radio壁複仕様10.Image"), System.Drawing.Image)
        Me.Radio壁複仕様10.Location = New System.Drawing.Point(98, 36)
        Me.Radio壁複仕様10.Name = "Radio壁複仕様10"
        Me.Radio壁複仕様10.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様10.TabIndex = 86
        Me.Radio壁複仕様10.TabStop = True
        Me.Radio壁複仕様10.Tag = "10"
        Me.Radio壁複仕様10.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様09
        '
        Me.Radio壁複仕様09.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様09.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様09.Image = CType(resources.GetObject("Radio壁複仕様09.Image"), System.Drawing.Image)
        Me.Radio壁複仕様09.Location = New System.Drawing.Point(75, 36)
        Me.Radio壁複仕様09.Name = "Radio壁複仕様09"
        Me.Radio壁複仕様09.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様09.TabIndex = 85
        Me.Radio壁複仕様09.TabStop = True
        Me.Radio壁複仕様09.Tag = "9"
        Me.Radio壁複仕様09.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様08
        '
        Me.Radio壁複仕様08.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様08.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様08.Image = CType(resources.GetObject("Radio壁複仕様08.Image"), System.Drawing.Image)
        Me.Radio壁複仕様08.Location = New System.Drawing.Point(52, 36)
        Me.Radio壁複仕様08.Name = "Radio壁複仕様08"
        Me.Radio壁複仕様08.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様08.TabIndex = 84
        Me.Radio壁複仕様08.TabStop = True
        Me.Radio壁複仕様08.Tag = "8"
        Me.Radio壁複仕様08.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様07
        '
        Me.Radio壁複仕様07.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様07.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様07.Image = CType(resources.GetObject("Radio壁複仕様07.Image"), System.Drawing.Image)
        Me.Radio壁複仕様07.Location = New System.Drawing.Point(29, 36)
        Me.Radio壁複仕様07.Name = "Radio壁複仕様07"
        Me.Radio壁複仕様07.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様07.TabIndex = 83
        Me.Radio壁複仕様07.TabStop = True
        Me.Radio壁複仕様07.Tag = "7"
        Me.Radio壁複仕様07.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様06
        '
        Me.Radio壁複仕様06.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様06.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様06.Image = CType(resources.GetObject("Radio壁複仕様06.Image"), System.Drawing.Image)
        Me.Radio壁複仕様06.Location = New System.Drawing.Point(6, 36)
        Me.Radio壁複仕様06.Name = "Radio壁複仕様06"
        Me.Radio壁複仕様06.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様06.TabIndex = 82
        Me.Radio壁複仕様06.TabStop = True
        Me.Radio壁複仕様06.Tag = "6"
        Me.Radio壁複仕様06.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様05
        '
        Me.Radio壁複仕様05.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様05.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様05.Image = CType(resources.GetObject("Radio壁複仕様05.Image"), System.Drawing.Image)
        Me.Radio壁複仕様05.Location = New System.Drawing.Point(98, 13)
        Me.Radio壁複仕様05.Name = "Radio壁複仕様05"
        Me.Radio壁複仕様05.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様05.TabIndex = 81
        Me.Radio壁複仕様05.TabStop = True
        Me.Radio壁複仕様05.Tag = "5"
        Me.Radio壁複仕様05.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様04
        '
        Me.Radio壁複仕様04.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様04.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様04.Image = CType(resources.GetObject("Radio壁複仕様04.Image"), System.Drawing.Image)
        Me.Radio壁複仕様04.Location = New System.Drawing.Point(75, 13)
        Me.Radio壁複仕様04.Name = "Radio壁複仕様04"
        Me.Radio壁複仕様04.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様04.TabIndex = 80
        Me.Radio壁複仕様04.TabStop = True
        Me.Radio壁複仕様04.Tag = "4"
        Me.Radio壁複仕様04.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様03
        '
        Me.Radio壁複仕様03.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様03.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様03.Image = CType(resources.GetObject("Radio壁複仕様03.Image"), System.Drawing.Image)
        Me.Radio壁複仕様03.Location = New System.Drawing.Point(52, 13)
        Me.Radio壁複仕様03.Name = "Radio壁複仕様03"
        Me.Radio壁複仕様03.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様03.TabIndex = 79
        Me.Radio壁複仕様03.TabStop = True
        Me.Radio壁複仕様03.Tag = "3"
        Me.Radio壁複仕様03.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様02
        '
        Me.Radio壁複仕様02.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様02.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様02.Image = CType(resources.GetObject("Radio壁複仕様02.Image"), System.Drawing.Image)
        Me.Radio壁複仕様02.Location = New System.Drawing.Point(29, 13)
        Me.Radio壁複仕様02.Name = "Radio壁複仕様02"
        Me.Radio壁複仕様02.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様02.TabIndex = 78
        Me.Radio壁複仕様02.TabStop = True
        Me.Radio壁複仕様02.Tag = "2"
        Me.Radio壁複仕様02.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様01
        '
        Me.Radio壁複仕様01.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様01.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様01.Image = CType(resources.GetObject("Radio壁複仕様01.Image"), System.Drawing.Image)
        Me.Radio壁複仕様01.Location = New System.Drawing.Point(6, 13)
        Me.Radio壁複仕様01.Name = "Radio壁複仕様01"
        Me.Radio壁複仕様01.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様01.TabIndex = 77
        Me.Radio壁複仕様01.TabStop = True
        Me.Radio壁複仕様01.Tag = "1"
        Me.Radio壁複仕様01.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様T
        '
        Me.Radio壁複仕様T.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様T.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様T.Image = CType(resources.GetObject("Radio壁複仕様T.Image"), System.Drawing.Image)
        Me.Radio壁複仕様T.Location = New System.Drawing.Point(98, 174)
        Me.Radio壁複仕様T.Name = "Radio壁複仕様T"
        Me.Radio壁複仕様T.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様T.TabIndex = 76
        Me.Radio壁複仕様T.TabStop = True
        Me.Radio壁複仕様T.Tag = "40"
        Me.Radio壁複仕様T.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様S
        '
        Me.Radio壁複仕様S.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様S.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様S.Image = CType(resources.GetObject("Radio壁複仕様S.Image"), System.Drawing.Image)
        Me.Radio壁複仕様S.Location = New System.Drawing.Point(75, 174)
        Me.Radio壁複仕様S.Name = "Radio壁複仕様S"
        Me.Radio壁複仕様S.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様S.TabIndex = 75
        Me.Radio壁複仕様S.TabStop = True
        Me.Radio壁複仕様S.Tag = "39"
        Me.Radio壁複仕様S.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様R
        '
        Me.Radio壁複仕様R.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様R.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様R.Image = CType(resources.GetObject("Radio壁複仕様R.Image"), System.Drawing.Image)
        Me.Radio壁複仕様R.Location = New System.Drawing.Point(52, 174)
        Me.Radio壁複仕様R.Name = "Radio壁複仕様R"
        Me.Radio壁複仕様R.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様R.TabIndex = 74
        Me.Radio壁複仕様R.TabStop = True
        Me.Radio壁複仕様R.Tag = "38"
        Me.Radio壁複仕様R.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様Q
        '
        Me.Radio壁複仕様Q.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様Q.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様Q.Image = CType(resources.GetObject("Radio壁複仕様Q.Image"), System.Drawing.Image)
        Me.Radio壁複仕様Q.Location = New System.Drawing.Point(29, 174)
        Me.Radio壁複仕様Q.Name = "Radio壁複仕様Q"
        Me.Radio壁複仕様Q.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様Q.TabIndex = 73
        Me.Radio壁複仕様Q.TabStop = True
        Me.Radio壁複仕様Q.Tag = "37"
        Me.Radio壁複仕様Q.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様P
        '
        Me.Radio壁複仕様P.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様P.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様P.Image = CType(resources.GetObject("Radio壁複仕様P.Image"), System.Drawing.Image)
        Me.Radio壁複仕様P.Location = New System.Drawing.Point(6, 174)
        Me.Radio壁複仕様P.Name = "Radio壁複仕様P"
        Me.Radio壁複仕様P.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様P.TabIndex = 72
        Me.Radio壁複仕様P.TabStop = True
        Me.Radio壁複仕様P.Tag = "36"
        Me.Radio壁複仕様P.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様O
        '
        Me.Radio壁複仕様O.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様O.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様O.Image = CType(resources.GetObject("Radio壁複仕様O.Image"), System.Drawing.Image)
        Me.Radio壁複仕様O.Location = New System.Drawing.Point(98, 151)
        Me.Radio壁複仕様O.Name = "Radio壁複仕様O"
        Me.Radio壁複仕様O.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様O.TabIndex = 71
        Me.Radio壁複仕様O.TabStop = True
        Me.Radio壁複仕様O.Tag = "35"
        Me.Radio壁複仕様O.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様N
        '
        Me.Radio壁複仕様N.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様N.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様N.Image = CType(resources.GetObject("Radio壁複仕様N.Image"), System.Drawing.Image)
        Me.Radio壁複仕様N.Location = New System.Drawing.Point(75, 151)
        Me.Radio壁複仕様N.Name = "Radio壁複仕様N"
        Me.Radio壁複仕様N.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様N.TabIndex = 70
        Me.Radio壁複仕様N.TabStop = True
        Me.Radio壁複仕様N.Tag = "34"
        Me.Radio壁複仕様N.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様M
        '
        Me.Radio壁複仕様M.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様M.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様M.Image = CType(resources.GetObject("Radio壁複仕様M.Image"), System.Drawing.Image)
        Me.Radio壁複仕様M.Location = New System.Drawing.Point(52, 151)
        Me.Radio壁複仕様M.Name = "Radio壁複仕様M"
        Me.Radio壁複仕様M.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様M.TabIndex = 69
        Me.Radio壁複仕様M.TabStop = True
        Me.Radio壁複仕様M.Tag = "33"
        Me.Radio壁複仕様M.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様L
        '
        Me.Radio壁複仕様L.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様L.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様L.Image = CType(resources.GetObject("Radio壁複仕様L.Image"), System.Drawing.Image)
        Me.Radio壁複仕様L.Location = New System.Drawing.Point(29, 151)
        Me.Radio壁複仕様L.Name = "Radio壁複仕様L"
        Me.Radio壁複仕様L.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様L.TabIndex = 68
        Me.Radio壁複仕様L.TabStop = True
        Me.Radio壁複仕様L.Tag = "32"
        Me.Radio壁複仕様L.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様K
        '
        Me.Radio壁複仕様K.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様K.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様K.Image = CType(resources.GetObject("Radio壁複仕様K.Image"), System.Drawing.Image)
        Me.Radio壁複仕様K.Location = New System.Drawing.Point(6, 151)
        Me.Radio壁複仕様K.Name = "Radio壁複仕様K"
        Me.Radio壁複仕様K.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様K.TabIndex = 67
        Me.Radio壁複仕様K.TabStop = True
        Me.Radio壁複仕様K.Tag = "31"
        Me.Radio壁複仕様K.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様J
        '
        Me.Radio壁複仕様J.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様J.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様J.Image = CType(resources.GetObject("Radio壁複仕様J.Image"), System.Drawing.Image)
        Me.Radio壁複仕様J.Location = New System.Drawing.Point(98, 128)
        Me.Radio壁複仕様J.Name = "Radio壁複仕様J"
        Me.Radio壁複仕様J.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様J.TabIndex = 66
        Me.Radio壁複仕様J.TabStop = True
        Me.Radio壁複仕様J.Tag = "30"
        Me.Radio壁複仕様J.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様I
        '
        Me.Radio壁複仕様I.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様I.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様I.Image = CType(resources.GetObject("Radio壁複仕様I.Image"), System.Drawing.Image)
        Me.Radio壁複仕様I.Location = New System.Drawing.Point(76, 128)
        Me.Radio壁複仕様I.Name = "Radio壁複仕様I"
        Me.Radio壁複仕様I.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様I.TabIndex = 65
        Me.Radio壁複仕様I.TabStop = True
        Me.Radio壁複仕様I.Tag = "29"
        Me.Radio壁複仕様I.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様H
        '
        Me.Radio壁複仕様H.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様H.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様H.Image = CType(resources.GetObject("Radio壁複仕様H.Image"), System.Drawing.Image)
        Me.Radio壁複仕様H.Location = New System.Drawing.Point(52, 128)
        Me.Radio壁複仕様H.Name = "Radio壁複仕様H"
        Me.Radio壁複仕様H.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様H.TabIndex = 64
        Me.Radio壁複仕様H.TabStop = True
        Me.Radio壁複仕様H.Tag = "28"
        Me.Radio壁複仕様H.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様G
        '
        Me.Radio壁複仕様G.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様G.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様G.Image = CType(resources.GetObject("Radio壁複仕様G.Image"), System.Drawing.Image)
        Me.Radio壁複仕様G.Location = New System.Drawing.Point(29, 128)
        Me.Radio壁複仕様G.Name = "Radio壁複仕様G"
        Me.Radio壁複仕様G.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様G.TabIndex = 63
        Me.Radio壁複仕様G.TabStop = True
        Me.Radio壁複仕様G.Tag = "27"
        Me.Radio壁複仕様G.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様F
        '
        Me.Radio壁複仕様F.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様F.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様F.Image = CType(resources.GetObject("Radio壁複仕様F.Image"), System.Drawing.Image)
        Me.Radio壁複仕様F.Location = New System.Drawing.Point(6, 128)
        Me.Radio壁複仕様F.Name = "Radio壁複仕様F"
        Me.Radio壁複仕様F.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様F.TabIndex = 62
        Me.Radio壁複仕様F.TabStop = True
        Me.Radio壁複仕様F.Tag = "26"
        Me.Radio壁複仕様F.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様E
        '
        Me.Radio壁複仕様E.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様E.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様E.Image = CType(resources.GetObject("Radio壁複仕様E.Image"), System.Drawing.Image)
        Me.Radio壁複仕様E.Location = New System.Drawing.Point(98, 105)
        Me.Radio壁複仕様E.Name = "Radio壁複仕様E"
        Me.Radio壁複仕様E.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様E.TabIndex = 61
        Me.Radio壁複仕様E.TabStop = True
        Me.Radio壁複仕様E.Tag = "25"
        Me.Radio壁複仕様E.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様D
        '
        Me.Radio壁複仕様D.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様D.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様D.Image = CType(resources.GetObject("Radio壁複仕様D.Image"), System.Drawing.Image)
        Me.Radio壁複仕様D.Location = New System.Drawing.Point(75, 105)
        Me.Radio壁複仕様D.Name = "Radio壁複仕様D"
        Me.Radio壁複仕様D.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様D.TabIndex = 60
        Me.Radio壁複仕様D.TabStop = True
        Me.Radio壁複仕様D.Tag = "24"
        Me.Radio壁複仕様D.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様C
        '
        Me.Radio壁複仕様C.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様C.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様C.Image = CType(resources.GetObject("Radio壁複仕様C.Image"), System.Drawing.Image)
        Me.Radio壁複仕様C.Location = New System.Drawing.Point(52, 105)
        Me.Radio壁複仕様C.Name = "Radio壁複仕様C"
        Me.Radio壁複仕様C.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様C.TabIndex = 59
        Me.Radio壁複仕様C.TabStop = True
        Me.Radio壁複仕様C.Tag = "23"
        Me.Radio壁複仕様C.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様B
        '
        Me.Radio壁複仕様B.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様B.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様B.Image = CType(resources.GetObject("Radio壁複仕様B.Image"), System.Drawing.Image)
        Me.Radio壁複仕様B.Location = New System.Drawing.Point(29, 105)
        Me.Radio壁複仕様B.Name = "Radio壁複仕様B"
        Me.Radio壁複仕様B.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様B.TabIndex = 58
        Me.Radio壁複仕様B.TabStop = True
        Me.Radio壁複仕様B.Tag = "22"
        Me.Radio壁複仕様B.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様A
        '
        Me.Radio壁複仕様A.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様A.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様A.Image = CType(resources.GetObject("Radio壁複仕様A.Image"), System.Drawing.Image)
        Me.Radio壁複仕様A.Location = New System.Drawing.Point(6, 105)
        Me.Radio壁複仕様A.Name = "Radio壁複仕様A"
        Me.Radio壁複仕様A.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様A.TabIndex = 57
        Me.Radio壁複仕様A.TabStop = True
        Me.Radio壁複仕様A.Tag = "21"
        Me.Radio壁複仕様A.UseVisualStyleBackColor = False
        '
        'Group壁番号
        '
        Me.Group壁番号.BackColor = System.Drawing.SystemColors.Control
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様20)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様19)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様18)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様17)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様16)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様15)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様14)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様13)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様12)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様11)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様10)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様09)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様08)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様07)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様06)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様05)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様04)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様03)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様02)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様01)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様T)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様S)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様R)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様Q)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様P)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様O)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様N)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様M)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様L)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様K)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様J)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様I)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様H)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様G)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様F)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様E)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様D)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様C)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様B)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様A)
        Me.Group壁番号.ForeColor = System.Drawing.Color.Black
        Me.Group壁番号.Location = New System.Drawing.Point(395, 268)
        Me.Group壁番号.Name = "Group壁番号"
        Me.Group壁番号.Size = New System.Drawing.Size(124, 200)
        Me.Group壁番号.TabIndex = 96
        Me.Group壁番号.TabStop = False
        Me.Group壁番号.Text = "壁番号"
        Me.Group壁番号.Visible = False
        '
        'Panel耐震Con
        '
        Me.Panel耐震Con.BackColor = System.Drawing.Color.Teal
        Me.Panel耐震Con.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel耐震Con.Controls.Add(Me.TextBox1)
        Me.Panel耐震Con.Controls.Add(Me.GroupBox5)
        Me.Panel耐震Con.Controls.Add(Me.Check仕様読込)
        Me.Panel耐震Con.Controls.Add(Me.Text耐力3)
        Me.Panel耐震Con.Controls.Add(Me.Text耐力2)
        Me.Panel耐震Con.Controls.Add(Me.Text耐力1)
        Me.Panel耐震Con.Controls.Add(Me.GroupBox1)
        Me.Panel耐震Con.Controls.Add(Me.Combo耐震Ｃｏｎ5)
        Me.Panel耐震Con.Controls.Add(Me.Label耐震Ｃｏｎ5)
        Me.Panel耐震Con.Controls.Add(Me.Label耐震Ｃｏｎ4)
        Me.Panel耐震Con.Controls.Add(Me.Combo耐震Ｃｏｎ4)
        Me.Panel耐震Con.Controls.Add(Me.Label耐震Ｃｏｎ合計)
        Me.Panel耐震Con.Controls.Add(Me.Button耐震Ｃｏｎクリア)
        Me.Panel耐震Con.Controls.Add(Me.Button耐震Ｃｏｎ不明)
        Me.Panel耐震Con.Controls.Add(Me.Label270)
        Me.Panel耐震Con.Controls.Add(Me.Label耐震Ｃｏｎ3)
        Me.Panel耐震Con.Controls.Add(Me.Label耐震Ｃｏｎ2)
        Me.Panel耐震Con.Controls.Add(Me.Label耐震Ｃｏｎ1)
        Me.Panel耐震Con.Controls.Add(Me.Label264)
        Me.Panel耐震Con.Controls.Add(Me.Label265)
        Me.Panel耐震Con.Controls.Add(Me.Label266)
        Me.Panel耐震Con.Controls.Add(Me.Combo耐震Ｃｏｎ3)
        Me.Panel耐震Con.Controls.Add(Me.Combo耐震Ｃｏｎ2)
        Me.Panel耐震Con.Controls.Add(Me.Combo耐震Ｃｏｎ1)
        Me.Panel耐震Con.Location = New System.Drawing.Point(12, 165)
        Me.Panel耐震Con.Name = "Panel耐震Con"
        Me.Panel耐震Con.Size = New System.Drawing.Size(445, 200)
        Me.Panel耐震Con.TabIndex = 97
        Me.Panel耐震Con.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(381, 162)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(34, 19)
        Me.TextBox1.TabIndex = 22
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        '
        'Text耐力3
        '
        Me.Text耐力3.Location = New System.Drawing.Point(3, 89)
        Me.Text耐力3.Name = "Text耐力3"
        Me.Text耐力3.Size = New System.Drawing.Size(34, 19)
        Me.Text耐力3.TabIndex = 47
        Me.Text耐力3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text耐力2
        '
        Me.Text耐力2.Location = New System.Drawing.Point(320, 163)
        Me.Text耐力2.Name = "Text耐力2"
        Me.Text耐力2.Size = New System.Drawing.Size(34, 19)
        Me.Text耐力2.TabIndex = 46
        Me.Text耐力2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text耐力1
        '
        Me.Text耐力1.Location = New System.Drawing.Point(42, 101)
        Me.Text耐力1.Name = "Text耐力1"
        Me.Text耐力1.Size = New System.Drawing.Size(34, 19)
        Me.Text耐力1.TabIndex = 45
        Me.Text耐力1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Radio補強)
        Me.GroupBox1.Controls.Add(Me.Radio現況)
        Me.GroupBox1.Location = New System.Drawing.Point(320, 105)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(111, 45)
        Me.GroupBox1.TabIndex = 44
        Me.GroupBox1.TabStop = False
        '
        'Combo耐震Ｃｏｎ5
        '
        Me.Combo耐震Ｃｏｎ5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo耐震Ｃｏｎ5.FormattingEnabled = True
        Me.Combo耐震Ｃｏｎ5.IntegralHeight = False
        Me.Combo耐震Ｃｏｎ5.Location = New System.Drawing.Point(80, 131)
        Me.Combo耐震Ｃｏｎ5.MaxDropDownItems = 10
        Me.Combo耐震Ｃｏｎ5.Name = "Combo耐震Ｃｏｎ5"
        Me.Combo耐震Ｃｏｎ5.Size = New System.Drawing.Size(234, 20)
        Me.Combo耐震Ｃｏｎ5.TabIndex = 43
        '
        'Label耐震Ｃｏｎ5
        '
        Me.Label耐震Ｃｏｎ5.BackColor = System.Drawing.SystemColors.Window
        Me.Label耐震Ｃｏｎ5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label耐震Ｃｏｎ5.ForeColor = System.Drawing.Color.Black
        Me.Label耐震Ｃｏｎ5.Location = New System.Drawing.Point(4, 134)
        Me.Label耐震Ｃｏｎ5.Name = "Label耐震Ｃｏｎ5"
        Me.Label耐震Ｃｏｎ5.Size = New System.Drawing.Size(70, 12)
        Me.Label耐震Ｃｏｎ5.TabIndex = 42
        Me.Label耐震Ｃｏｎ5.Text = "基礎仕様"
        Me.Label耐震Ｃｏｎ5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label耐震Ｃｏｎ4
        '
        Me.Label耐震Ｃｏｎ4.BackColor = System.Drawing.SystemColors.Window
        Me.Label耐震Ｃｏｎ4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label耐震Ｃｏｎ4.ForeColor = System.Drawing.Color.Black
        Me.Label耐震Ｃｏｎ4.Location = New System.Drawing.Point(4, 108)
        Me.Label耐震Ｃｏｎ4.Name = "Label耐震Ｃｏｎ4"
        Me.Label耐震Ｃｏｎ4.Size = New System.Drawing.Size(70, 12)
        Me.Label耐震Ｃｏｎ4.TabIndex = 41
        Me.Label耐震Ｃｏｎ4.Text = "接合部仕様"
        Me.Label耐震Ｃｏｎ4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo耐震Ｃｏｎ4
        '
        Me.Combo耐震Ｃｏｎ4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo耐震Ｃｏｎ4.FormattingEnabled = True
        Me.Combo耐震Ｃｏｎ4.IntegralHeight = False
        Me.Combo耐震Ｃｏｎ4.Location = New System.Drawing.Point(80, 105)
        Me.Combo耐震Ｃｏｎ4.MaxDropDownItems = 10
        Me.Combo耐震Ｃｏｎ4.Name = "Combo耐震Ｃｏｎ4"
        Me.Combo耐震Ｃｏｎ4.Size = New System.Drawing.Size(234, 20)
        Me.Combo耐震Ｃｏｎ4.TabIndex = 40
        '
        'Label耐震Ｃｏｎ合計
        '
        Me.Label耐震Ｃｏｎ合計.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label耐震Ｃｏｎ合計.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label耐震Ｃｏｎ合計.ForeColor = System.Drawing.Color.Black
        Me.Label耐震Ｃｏｎ合計.Location = New System.Drawing.Point(394, 80)
        Me.Label耐震Ｃｏｎ合計.Name = "Label耐震Ｃｏｎ合計"
        Me.Label耐震Ｃｏｎ合計.Size = New System.Drawing.Size(40, 19)
        Me.Label耐震Ｃｏｎ合計.TabIndex = 29
        Me.Label耐震Ｃｏｎ合計.Text = "外面"
        Me.Label耐震Ｃｏｎ合計.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button耐震Ｃｏｎクリア
        '
        Me.Button耐震Ｃｏｎクリア.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button耐震Ｃｏｎクリア.Location = New System.Drawing.Point(108, 79)
        Me.Button耐震Ｃｏｎクリア.Name = "Button耐震Ｃｏｎクリア"
        Me.Button耐震Ｃｏｎクリア.Size = New System.Drawing.Size(68, 20)
        Me.Button耐震Ｃｏｎクリア.TabIndex = 39
        Me.Button耐震Ｃｏｎクリア.Text = "クリア"
        Me.Button耐震Ｃｏｎクリア.UseVisualStyleBackColor = True
        '
        'Button耐震Ｃｏｎ不明
        '
        Me.Button耐震Ｃｏｎ不明.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button耐震Ｃｏｎ不明.Location = New System.Drawing.Point(40, 79)
        Me.Button耐震Ｃｏｎ不明.Name = "Button耐震Ｃｏｎ不明"
        Me.Button耐震Ｃｏｎ不明.Size = New System.Drawing.Size(68, 20)
        Me.Button耐震Ｃｏｎ不明.TabIndex = 38
        Me.Button耐震Ｃｏｎ不明.Text = "全て不明"
        Me.Button耐震Ｃｏｎ不明.UseVisualStyleBackColor = True
        '
        'Label270
        '
        Me.Label270.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label270.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label270.ForeColor = System.Drawing.Color.Black
        Me.Label270.Location = New System.Drawing.Point(309, 80)
        Me.Label270.Name = "Label270"
        Me.Label270.Size = New System.Drawing.Size(90, 19)
        Me.Label270.TabIndex = 28
        Me.Label270.Text = "合計耐力 ="
        Me.Label270.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label耐震Ｃｏｎ3
        '
        Me.Label耐震Ｃｏｎ3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label耐震Ｃｏｎ3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label耐震Ｃｏｎ3.ForeColor = System.Drawing.Color.Black
        Me.Label耐震Ｃｏｎ3.Location = New System.Drawing.Point(400, 55)
        Me.Label耐震Ｃｏｎ3.Name = "Label耐震Ｃｏｎ3"
        Me.Label耐震Ｃｏｎ3.Size = New System.Drawing.Size(34, 19)
        Me.Label耐震Ｃｏｎ3.TabIndex = 27
        Me.Label耐震Ｃｏｎ3.Text = "外面"
        Me.Label耐震Ｃｏｎ3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label耐震Ｃｏｎ2
        '
        Me.Label耐震Ｃｏｎ2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label耐震Ｃｏｎ2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label耐震Ｃｏｎ2.ForeColor = System.Drawing.Color.Black
        Me.Label耐震Ｃｏｎ2.Location = New System.Drawing.Point(400, 30)
        Me.Label耐震Ｃｏｎ2.Name = "Label耐震Ｃｏｎ2"
        Me.Label耐震Ｃｏｎ2.Size = New System.Drawing.Size(34, 19)
        Me.Label耐震Ｃｏｎ2.TabIndex = 26
        Me.Label耐震Ｃｏｎ2.Text = "外面"
        Me.Label耐震Ｃｏｎ2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label耐震Ｃｏｎ1
        '
        Me.Label耐震Ｃｏｎ1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label耐震Ｃｏｎ1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label耐震Ｃｏｎ1.ForeColor = System.Drawing.Color.Black
        Me.Label耐震Ｃｏｎ1.Location = New System.Drawing.Point(400, 5)
        Me.Label耐震Ｃｏｎ1.Name = "Label耐震Ｃｏｎ1"
        Me.Label耐震Ｃｏｎ1.Size = New System.Drawing.Size(34, 19)
        Me.Label耐震Ｃｏｎ1.TabIndex = 25
        Me.Label耐震Ｃｏｎ1.Text = "外面"
        Me.Label耐震Ｃｏｎ1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label264
        '
        Me.Label264.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label264.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label264.ForeColor = System.Drawing.Color.Black
        Me.Label264.Location = New System.Drawing.Point(4, 58)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(34, 12)
        Me.Label264.TabIndex = 21
        Me.Label264.Text = "外面"
        Me.Label264.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label265
        '
        Me.Label265.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label265.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label265.ForeColor = System.Drawing.Color.Black
        Me.Label265.Location = New System.Drawing.Point(4, 33)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(34, 12)
        Me.Label265.TabIndex = 20
        Me.Label265.Text = "芯"
        Me.Label265.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label266
        '
        Me.Label266.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label266.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label266.ForeColor = System.Drawing.Color.Black
        Me.Label266.Location = New System.Drawing.Point(4, 8)
        Me.Label266.Name = "Label266"
        Me.Label266.Size = New System.Drawing.Size(34, 12)
        Me.Label266.TabIndex = 19
        Me.Label266.Text = "外面"
        Me.Label266.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo耐震Ｃｏｎ3
        '
        Me.Combo耐震Ｃｏｎ3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo耐震Ｃｏｎ3.FormattingEnabled = True
        Me.Combo耐震Ｃｏｎ3.IntegralHeight = False
        Me.Combo耐震Ｃｏｎ3.Location = New System.Drawing.Point(42, 55)
        Me.Combo耐震Ｃｏｎ3.MaxDropDownItems = 15
        Me.Combo耐震Ｃｏｎ3.Name = "Combo耐震Ｃｏｎ3"
        Me.Combo耐震Ｃｏｎ3.Size = New System.Drawing.Size(350, 20)
        Me.Combo耐震Ｃｏｎ3.TabIndex = 24
        Me.Combo耐震Ｃｏｎ3.Tag = "3"
        '
        'Combo耐震Ｃｏｎ2
        '
        Me.Combo耐震Ｃｏｎ2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo耐震Ｃｏｎ2.FormattingEnabled = True
        Me.Combo耐震Ｃｏｎ2.IntegralHeight = False
        Me.Combo耐震Ｃｏｎ2.Location = New System.Drawing.Point(42, 30)
        Me.Combo耐震Ｃｏｎ2.MaxDropDownItems = 15
        Me.Combo耐震Ｃｏｎ2.Name = "Combo耐震Ｃｏｎ2"
        Me.Combo耐震Ｃｏｎ2.Size = New System.Drawing.Size(350, 20)
        Me.Combo耐震Ｃｏｎ2.TabIndex = 23
        Me.Combo耐震Ｃｏｎ2.Tag = "2"
        '
        'Combo耐震Ｃｏｎ1
        '
        Me.Combo耐震Ｃｏｎ1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo耐震Ｃｏｎ1.FormattingEnabled = True
        Me.Combo耐震Ｃｏｎ1.IntegralHeight = False
        Me.Combo耐震Ｃｏｎ1.Location = New System.Drawing.Point(42, 5)
        Me.Combo耐震Ｃｏｎ1.MaxDropDownItems = 15
        Me.Combo耐震Ｃｏｎ1.Name = "Combo耐震Ｃｏｎ1"
        Me.Combo耐震Ｃｏｎ1.Size = New System.Drawing.Size(350, 20)
        Me.Combo耐震Ｃｏｎ1.TabIndex = 62
        Me.Combo耐震Ｃｏｎ1.Tag = "1"
        '
        'Group劣化程度
        '
        Me.Group劣化程度.BackColor = System.Drawing.SystemColors.Control
        Me.Group劣化程度.Controls.Add(Me.Check劣変改修)
        Me.Group劣化程度.Controls.Add(Me.Radio劣変3)
        Me.Group劣化程度.Controls.Add(Me.Radio劣変2)
        Me.Group劣化程度.Controls.Add(Me.Radio劣変1)
        Me.Group劣化程度.ForeColor = System.Drawing.Color.Black
        Me.Group劣化程度.Location = New System.Drawing.Point(726, 23)
        Me.Group劣化程度.Name = "Group劣化程度"
        Me.Group劣化程度.Size = New System.Drawing.Size(212, 71)
        Me.Group劣化程度.TabIndex = 98
        Me.Group劣化程度.TabStop = False
        Me.Group劣化程度.Text = "劣化の程度"
        Me.Group劣化程度.Visible = False
        '
        'Check劣変改修
        '
        Me.Check劣変改修.AutoSize = True
    End Sub

End Class
