Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
		Me.Radio基礎玉石１.Size = New System.Drawing.Size(40, 19)
		Me.Radio基礎玉石１.TabIndex = 59
		Me.Radio基礎玉石１.TabStop = True
		Me.Radio基礎玉石１.Text = "○"
		Me.Radio基礎玉石１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ToolTip1.SetToolTip(Me.Radio基礎玉石１, "基礎仕様Ⅱ")
		Me.Radio基礎玉石１.UseVisualStyleBackColor = True
		'
		'Radio基礎無筋２
		'
		Me.Radio基礎無筋２.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio基礎無筋２.Location = New System.Drawing.Point(387, 99)
		Me.Radio基礎無筋２.Name = "Radio基礎無筋２"
		Me.Radio基礎無筋２.Size = New System.Drawing.Size(40, 19)
		Me.Radio基礎無筋２.TabIndex = 58
		Me.Radio基礎無筋２.TabStop = True
		Me.Radio基礎無筋２.Text = "○"
		Me.Radio基礎無筋２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ToolTip1.SetToolTip(Me.Radio基礎無筋２, "基礎仕様Ⅱ")
		Me.Radio基礎無筋２.UseVisualStyleBackColor = True
		'
		'Radio基礎無筋１
		'
		Me.Radio基礎無筋１.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio基礎無筋１.Location = New System.Drawing.Point(387, 79)
		Me.Radio基礎無筋１.Name = "Radio基礎無筋１"
		Me.Radio基礎無筋１.Size = New System.Drawing.Size(40, 19)
		Me.Radio基礎無筋１.TabIndex = 57
		Me.Radio基礎無筋１.TabStop = True
		Me.Radio基礎無筋１.Text = "○"
		Me.Radio基礎無筋１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ToolTip1.SetToolTip(Me.Radio基礎無筋１, "基礎仕様Ⅱ")
		Me.Radio基礎無筋１.UseVisualStyleBackColor = True
		'
		'Radio基礎鉄筋２
		'
		Me.Radio基礎鉄筋２.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio基礎鉄筋２.Location = New System.Drawing.Point(387, 59)
		Me.Radio基礎鉄筋２.Name = "Radio基礎鉄筋２"
		Me.Radio基礎鉄筋２.Size = New System.Drawing.Size(40, 19)
		Me.Radio基礎鉄筋２.TabIndex = 56
		Me.Radio基礎鉄筋２.TabStop = True
		Me.Radio基礎鉄筋２.Text = "○"
		Me.Radio基礎鉄筋２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ToolTip1.SetToolTip(Me.Radio基礎鉄筋２, "基礎仕様Ⅱ")
		Me.Radio基礎鉄筋２.UseVisualStyleBackColor = True
		'
		'Radio基礎鉄筋１
		'
		Me.Radio基礎鉄筋１.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio基礎鉄筋１.Location = New System.Drawing.Point(387, 39)
		Me.Radio基礎鉄筋１.Name = "Radio基礎鉄筋１"
		Me.Radio基礎鉄筋１.Size = New System.Drawing.Size(40, 19)
		Me.Radio基礎鉄筋１.TabIndex = 55
		Me.Radio基礎鉄筋１.TabStop = True
		Me.Radio基礎鉄筋１.Text = "○"
		Me.Radio基礎鉄筋１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ToolTip1.SetToolTip(Me.Radio基礎鉄筋１, "基礎仕様Ⅰ")
		Me.Radio基礎鉄筋１.UseVisualStyleBackColor = True
		'
		'Panelドラッグドロップ
		'
		Me.Panelドラッグドロップ.AllowDrop = True
		Me.Panelドラッグドロップ.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.Panelドラッグドロップ.BackColor = System.Drawing.Color.Silver
		Me.Panelドラッグドロップ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panelドラッグドロップ.Controls.Add(Me.Label57)
		Me.Panelドラッグドロップ.Controls.Add(Me.ListBox1)
		Me.Panelドラッグドロップ.Controls.Add(Me.Label56)
		Me.Panelドラッグドロップ.Controls.Add(Me.ButtonDragDrop)
		Me.Panelドラッグドロップ.Location = New System.Drawing.Point(198, 306)
		Me.Panelドラッグドロップ.Name = "Panelドラッグドロップ"
		Me.Panelドラッグドロップ.Size = New System.Drawing.Size(300, 200)
		Me.Panelドラッグドロップ.TabIndex = 53
		Me.ToolTip1.SetToolTip(Me.Panelドラッグドロップ, "Drag&Dropエリア")
		Me.Panelドラッグドロップ.Visible = False
		'
		'Label57
		'
		Me.Label57.AutoSize = True
		Me.Label57.BackColor = System.Drawing.Color.Transparent
		Me.Label57.Location = New System.Drawing.Point(3, 22)
		Me.Label57.Name = "Label57"
		Me.Label57.Size = New System.Drawing.Size(233, 12)
		Me.Label57.TabIndex = 54
		Me.Label57.Text = "キャンセルまたはダブルクリックで閉じる"
		'
		'ListBox1
		'
		Me.ListBox1.FormattingEnabled = True
		Me.ListBox1.ItemHeight = 12
		Me.ListBox1.Location = New System.Drawing.Point(14, 42)
		Me.ListBox1.Name = "ListBox1"
		Me.ListBox1.Size = New System.Drawing.Size(51, 16)
		Me.ListBox1.Sorted = True
		Me.ListBox1.TabIndex = 53
		Me.ListBox1.Visible = False
		'
		'Label56
		'
		Me.Label56.AutoSize = True
		Me.Label56.BackColor = System.Drawing.Color.Transparent
		Me.Label56.Location = New System.Drawing.Point(3, 3)
		Me.Label56.Name = "Label56"
		Me.Label56.Size = New System.Drawing.Size(101, 12)
		Me.Label56.TabIndex = 4
		Me.Label56.Text = "Drag＆Dropエリア"
		'
		'ButtonDragDrop
		'
		Me.ButtonDragDrop.Location = New System.Drawing.Point(3, 44)
		Me.ButtonDragDrop.Name = "ButtonDragDrop"
		Me.ButtonDragDrop.Size = New System.Drawing.Size(80, 25)
		Me.ButtonDragDrop.TabIndex = 0
		Me.ButtonDragDrop.Text = "キャンセル"
		Me.ButtonDragDrop.UseVisualStyleBackColor = True
		'
		'Check表示切替
		'
		Me.Check表示切替.Appearance = System.Windows.Forms.Appearance.Button
		Me.Check表示切替.BackColor = System.Drawing.Color.Lime
		Me.Check表示切替.Image = CType(resources.GetObject("Check表示切替.Image"), System.Drawing.Image)
		Me.Check表示切替.Location = New System.Drawing.Point(68, 0)
		Me.Check表示切替.Name = "Check表示切替"
		Me.Check表示切替.Size = New System.Drawing.Size(23, 23)
		Me.Check表示切替.TabIndex = 55
		Me.ToolTip1.SetToolTip(Me.Check表示切替, "外周ライン外ＤＡＴＡ削除確認")
		Me.Check表示切替.UseVisualStyleBackColor = False
		'
		'List室名一覧
		'
		Me.List室名一覧.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.List室名一覧.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.List室名一覧.FormattingEnabled = True
		Me.List室名一覧.ItemHeight = 12
		Me.List室名一覧.Location = New System.Drawing.Point(18, 583)
		Me.List室名一覧.Name = "List室名一覧"
		Me.List室名一覧.Size = New System.Drawing.Size(68, 388)
		Me.List室名一覧.TabIndex = 7
		Me.List室名一覧.Visible = False
		'
		'Panel入力状態
		'
		Me.Panel入力状態.BackColor = System.Drawing.SystemColors.Control
		Me.Panel入力状態.Controls.Add(Me.RadioButton線上点)
		Me.Panel入力状態.Controls.Add(Me.RadioButton直角点)
		Me.Panel入力状態.Controls.Add(Me.RadioButton中点)
		Me.Panel入力状態.Controls.Add(Me.RadioButton交点)
		Me.Panel入力状態.Controls.Add(Me.RadioButton端点)
		Me.Panel入力状態.Controls.Add(Me.RadioButtonフリー)
		Me.Panel入力状態.Controls.Add(Me.RadioButtonグリッド)
		Me.Panel入力状態.Enabled = False
		Me.Panel入力状態.Location = New System.Drawing.Point(564, 24)
		Me.Panel入力状態.Name = "Panel入力状態"
		Me.Panel入力状態.Size = New System.Drawing.Size(157, 23)
		Me.Panel入力状態.TabIndex = 9
		'
		'Panelグリッド分割
		'
		Me.Panelグリッド分割.Controls.Add(Me.RadioButton６分割)
		Me.Panelグリッド分割.Controls.Add(Me.RadioButton４分割)
		Me.Panelグリッド分割.Controls.Add(Me.RadioButton３分割)
		Me.Panelグリッド分割.Controls.Add(Me.RadioButton２分割)
		Me.Panelグリッド分割.Enabled = False
		Me.Panelグリッド分割.Location = New System.Drawing.Point(722, 24)
		Me.Panelグリッド分割.Name = "Panelグリッド分割"
		Me.Panelグリッド分割.Size = New System.Drawing.Size(35, 23)
		Me.Panelグリッド分割.TabIndex = 12
		'
		'Panel上下階枠
		'
		Me.Panel上下階枠.Controls.Add(Me.Check表示切替)
		Me.Panel上下階枠.Controls.Add(Me.RadioButton上階)
		Me.Panel上下階枠.Controls.Add(Me.RadioButton当階)
		Me.Panel上下階枠.Controls.Add(Me.RadioButton下階)
		Me.Panel上下階枠.Enabled = False
		Me.Panel上下階枠.Location = New System.Drawing.Point(758, 24)
		Me.Panel上下階枠.Name = "Panel上下階枠"
		Me.Panel上下階枠.Size = New System.Drawing.Size(95, 23)
		Me.Panel上下階枠.TabIndex = 13
		'
		'TabControl1
		'
		Me.TabControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Controls.Add(Me.TabPage3)
		Me.TabControl1.Controls.Add(Me.TabPage4)
		Me.TabControl1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.TabControl1.ItemSize = New System.Drawing.Size(270, 17)
		Me.TabControl1.Location = New System.Drawing.Point(197, 92)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(850, 616)
		Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
		Me.TabControl1.TabIndex = 15
		Me.TabControl1.Visible = False
		'
		'TabPage1
		'
		Me.TabPage1.AutoScroll = True
		Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TabPage1.Controls.Add(Me.Panel設計概要)
		Me.TabPage1.Location = New System.Drawing.Point(4, 21)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(842, 591)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "　建物概要　"
		'
		'Panel設計概要
		'
		Me.Panel設計概要.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
		Me.Panel設計概要.Controls.Add(Me.GroupBox10)
		Me.Panel設計概要.Controls.Add(Me.GroupBox22)
		Me.Panel設計概要.Controls.Add(Me.GroupBox16)
		Me.Panel設計概要.Controls.Add(Me.GroupBox11)
		Me.Panel設計概要.Controls.Add(Me.GroupBox15)
		Me.Panel設計概要.Controls.Add(Me.GroupBox12)
		Me.Panel設計概要.Controls.Add(Me.GroupBox9)
		Me.Panel設計概要.Controls.Add(Me.GroupBox8)
		Me.Panel設計概要.Controls.Add(Me.GroupBox7)
		Me.Panel設計概要.Controls.Add(Me.GroupBox3)
		Me.Panel設計概要.Controls.Add(Me.GroupBox19)
		Me.Panel設計概要.Controls.Add(Me.GroupBox17)
		Me.Panel設計概要.Controls.Add(Me.Group床仕様)
		Me.Panel設計概要.Controls.Add(Me.Group接合部仕様)
		Me.Panel設計概要.Controls.Add(Me.GroupBox5)
		Me.Panel設計概要.Controls.Add(Me.GroupBox18)
		Me.Panel設計概要.Controls.Add(Me.GroupBox14)
		Me.Panel設計概要.Controls.Add(Me.GroupBox13)
		Me.Panel設計概要.Location = New System.Drawing.Point(0, 0)
		Me.Panel設計概要.Name = "Panel設計概要"
		Me.Panel設計概要.Size = New System.Drawing.Size(820, 530)
		Me.Panel設計概要.TabIndex = 0
		'
		'GroupBox10
		'
		Me.GroupBox10.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox10.Controls.Add(Me.Label53)
		Me.GroupBox10.Controls.Add(Me.Label50)
		Me.GroupBox10.Controls.Add(Me.Text調査年月日3)
		Me.GroupBox10.Controls.Add(Me.Text調査年月日2)
		Me.GroupBox10.Controls.Add(Me.Text調査年月日1)
		Me.GroupBox10.Controls.Add(Me.Label52)
		Me.GroupBox10.ForeColor = System.Drawing.Color.Black
		Me.GroupBox10.Location = New System.Drawing.Point(615, 412)
		Me.GroupBox10.Name = "GroupBox10"
		Me.GroupBox10.Size = New System.Drawing.Size(200, 41)
		Me.GroupBox10.TabIndex = 36
		Me.GroupBox10.TabStop = False
		Me.GroupBox10.Text = "調査年月日"
		'
		'Label53
		'
		Me.Label53.AutoSize = True
		Me.Label53.BackColor = System.Drawing.SystemColors.Control
		Me.Label53.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label53.Location = New System.Drawing.Point(182, 20)
		Me.Label53.Name = "Label53"
		Me.Label53.Size = New System.Drawing.Size(17, 12)
		Me.Label53.TabIndex = 11
		Me.Label53.Text = "日"
		'
		'Label50
		'
		Me.Label50.AutoSize = True
		Me.Label50.BackColor = System.Drawing.SystemColors.Control
		Me.Label50.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label50.Location = New System.Drawing.Point(128, 20)
		Me.Label50.Name = "Label50"
		Me.Label50.Size = New System.Drawing.Size(17, 12)
		Me.Label50.TabIndex = 10
		Me.Label50.Text = "月"
		'
		'Text調査年月日3
		'
		Me.Text調査年月日3.Location = New System.Drawing.Point(149, 17)
		Me.Text調査年月日3.Name = "Text調査年月日3"
		Me.Text調査年月日3.Size = New System.Drawing.Size(30, 19)
		Me.Text調査年月日3.TabIndex = 9
		Me.Text調査年月日3.Tag = "17"
		'
		'Text調査年月日2
		'
		Me.Text調査年月日2.Location = New System.Drawing.Point(94, 17)
		Me.Text調査年月日2.Name = "Text調査年月日2"
		Me.Text調査年月日2.Size = New System.Drawing.Size(30, 19)
		Me.Text調査年月日2.TabIndex = 8
		Me.Text調査年月日2.Tag = "16"
		'
		'Text調査年月日1
		'
		Me.Text調査年月日1.Location = New System.Drawing.Point(13, 17)
		Me.Text調査年月日1.Name = "Text調査年月日1"
		Me.Text調査年月日1.Size = New System.Drawing.Size(60, 19)
		Me.Text調査年月日1.TabIndex = 7
		Me.Text調査年月日1.Tag = "15"
		'
		'Label52
		'
		Me.Label52.AutoSize = True
		Me.Label52.BackColor = System.Drawing.SystemColors.Control
		Me.Label52.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label52.Location = New System.Drawing.Point(75, 20)
		Me.Label52.Name = "Label52"
		Me.Label52.Size = New System.Drawing.Size(17, 12)
		Me.Label52.TabIndex = 6
		Me.Label52.Text = "年"
		'
		'GroupBox22
		'
		Me.GroupBox22.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox22.Controls.Add(Me.ButtonWEE保存)
		Me.GroupBox22.Controls.Add(Me.Label41)
		Me.GroupBox22.Controls.Add(Me.TextVER3)
		Me.GroupBox22.Controls.Add(Me.TextVER2)
		Me.GroupBox22.Controls.Add(Me.TextVER1)
		Me.GroupBox22.Controls.Add(Me.Label22)
		Me.GroupBox22.ForeColor = System.Drawing.Color.Black
		Me.GroupBox22.Location = New System.Drawing.Point(617, 465)
		Me.GroupBox22.Name = "GroupBox22"
		Me.GroupBox22.Size = New System.Drawing.Size(200, 41)
		Me.GroupBox22.TabIndex = 35
		Me.GroupBox22.TabStop = False
		Me.GroupBox22.Text = "Wee2012 Version"
		'
		'ButtonWEE保存
		'
		Me.ButtonWEE保存.Location = New System.Drawing.Point(142, 16)
		Me.ButtonWEE保存.Name = "ButtonWEE保存"
		Me.ButtonWEE保存.Size = New System.Drawing.Size(50, 22)
		Me.ButtonWEE保存.TabIndex = 47
		Me.ButtonWEE保存.Text = "保存"
		Me.ButtonWEE保存.UseVisualStyleBackColor = True
		Me.ButtonWEE保存.Visible = False
		'
		'Label41
		'
		Me.Label41.AutoSize = True
		Me.Label41.BackColor = System.Drawing.SystemColors.Control
		Me.Label41.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label41.Location = New System.Drawing.Point(94, 20)
		Me.Label41.Name = "Label41"
		Me.Label41.Size = New System.Drawing.Size(11, 12)
		Me.Label41.TabIndex = 10
		Me.Label41.Text = "・"
		'
		'TextVER3
		'
		Me.TextVER3.Enabled = False
		Me.TextVER3.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.TextVER3.Location = New System.Drawing.Point(106, 17)
		Me.TextVER3.Name = "TextVER3"
		Me.TextVER3.Size = New System.Drawing.Size(30, 19)
		Me.TextVER3.TabIndex = 9
		Me.TextVER3.Tag = "20"
		Me.TextVER3.Text = "0"
		'
		'TextVER2
		'
		Me.TextVER2.Enabled = False
		Me.TextVER2.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.TextVER2.Location = New System.Drawing.Point(61, 17)
		Me.TextVER2.Name = "TextVER2"
		Me.TextVER2.Size = New System.Drawing.Size(30, 19)
		Me.TextVER2.TabIndex = 8
		Me.TextVER2.Tag = "19"
		Me.TextVER2.Text = "2"
		'
		'TextVER1
		'
		Me.TextVER1.Enabled = False
		Me.TextVER1.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.TextVER1.Location = New System.Drawing.Point(16, 17)
		Me.TextVER1.Name = "TextVER1"
		Me.TextVER1.Size = New System.Drawing.Size(30, 19)
		Me.TextVER1.TabIndex = 7
		Me.TextVER1.Tag = "18"
		Me.TextVER1.Text = "1"
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label22.Location = New System.Drawing.Point(49, 20)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(11, 12)
		Me.Label22.TabIndex = 6
		Me.Label22.Text = "・"
		'
		'GroupBox16
		'
		Me.GroupBox16.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox16.Controls.Add(Me.Button診断者保存)
		Me.GroupBox16.Controls.Add(Me.Button診断者読込)
		Me.GroupBox16.Controls.Add(Me.Text診断者電話)
		Me.GroupBox16.Controls.Add(Me.Text診断者連絡先)
		Me.GroupBox16.Controls.Add(Me.Text診断者所属)
		Me.GroupBox16.Controls.Add(Me.Label14)
		Me.GroupBox16.Controls.Add(Me.Label12)
		Me.GroupBox16.Controls.Add(Me.Label11)
		Me.GroupBox16.Controls.Add(Me.Label10)
		Me.GroupBox16.Controls.Add(Me.Label9)
		Me.GroupBox16.Controls.Add(Me.Text診断者名前)
		Me.GroupBox16.Controls.Add(Me.GroupBox20)
		Me.GroupBox16.Location = New System.Drawing.Point(6, 283)
		Me.GroupBox16.Name = "GroupBox16"
		Me.GroupBox16.Size = New System.Drawing.Size(400, 223)
		Me.GroupBox16.TabIndex = 34
		Me.GroupBox16.TabStop = False
		Me.GroupBox16.Text = "診断者情報"
		'
		'Button診断者保存
		'
		Me.Button診断者保存.Location = New System.Drawing.Point(315, 193)
		Me.Button診断者保存.Name = "Button診断者保存"
		Me.Button診断者保存.Size = New System.Drawing.Size(60, 22)
		Me.Button診断者保存.TabIndex = 46
		Me.Button診断者保存.Text = "保存"
		Me.Button診断者保存.UseVisualStyleBackColor = True
		'
		'Button診断者読込
		'
		Me.Button診断者読込.Location = New System.Drawing.Point(255, 193)
		Me.Button診断者読込.Name = "Button診断者読込"
		Me.Button診断者読込.Size = New System.Drawing.Size(60, 22)
		Me.Button診断者読込.TabIndex = 45
		Me.Button診断者読込.Text = "読込"
		Me.Button診断者読込.UseVisualStyleBackColor = True
		'
		'Text診断者電話
		'
		Me.Text診断者電話.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Text診断者電話.Location = New System.Drawing.Point(81, 195)
		Me.Text診断者電話.Name = "Text診断者電話"
		Me.Text診断者電話.Size = New System.Drawing.Size(170, 19)
		Me.Text診断者電話.TabIndex = 44
		Me.Text診断者電話.Tag = "10"
		'
		'Text診断者連絡先
		'
		Me.Text診断者連絡先.ImeMode = System.Windows.Forms.ImeMode.[On]
		Me.Text診断者連絡先.Location = New System.Drawing.Point(81, 170)
		Me.Text診断者連絡先.Name = "Text診断者連絡先"
		Me.Text診断者連絡先.Size = New System.Drawing.Size(294, 19)
		Me.Text診断者連絡先.TabIndex = 43
		Me.Text診断者連絡先.Tag = "9"
		'
		'Text診断者所属
		'
		Me.Text診断者所属.ImeMode = System.Windows.Forms.ImeMode.[On]
		Me.Text診断者所属.Location = New System.Drawing.Point(81, 145)
		Me.Text診断者所属.Name = "Text診断者所属"
		Me.Text診断者所属.Size = New System.Drawing.Size(294, 19)
		Me.Text診断者所属.TabIndex = 42
		Me.Text診断者所属.Tag = "8"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Location = New System.Drawing.Point(20, 198)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(41, 12)
		Me.Label14.TabIndex = 41
		Me.Label14.Text = "電　話"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.Location = New System.Drawing.Point(20, 173)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(41, 12)
		Me.Label12.TabIndex = 40
		Me.Label12.Text = "連絡先"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Location = New System.Drawing.Point(20, 148)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(41, 12)
		Me.Label11.TabIndex = 39
		Me.Label11.Text = "所　属"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Location = New System.Drawing.Point(20, 56)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(41, 12)
		Me.Label10.TabIndex = 38
		Me.Label10.Text = "講習会"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Location = New System.Drawing.Point(20, 20)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(41, 12)
		Me.Label9.TabIndex = 37
		Me.Label9.Text = "名　前"
		'
		'Text診断者名前
		'
		Me.Text診断者名前.ImeMode = System.Windows.Forms.ImeMode.[On]
		Me.Text診断者名前.Location = New System.Drawing.Point(81, 17)
		Me.Text診断者名前.Name = "Text診断者名前"
		Me.Text診断者名前.Size = New System.Drawing.Size(294, 19)
		Me.Text診断者名前.TabIndex = 36
		Me.Text診断者名前.Tag = "5"
		'
		'GroupBox20
		'
		Me.GroupBox20.Controls.Add(Me.Label講習番号)
		Me.GroupBox20.Controls.Add(Me.Text講習番号)
		Me.GroupBox20.Controls.Add(Me.Text公共団体)
		Me.GroupBox20.Controls.Add(Me.Radio講習会3)
		Me.GroupBox20.Controls.Add(Me.Radio講習会2)
		Me.GroupBox20.Controls.Add(Me.Radio講習会1)
		Me.GroupBox20.Location = New System.Drawing.Point(81, 42)
		Me.GroupBox20.Name = "GroupBox20"
		Me.GroupBox20.Size = New System.Drawing.Size(294, 97)
		Me.GroupBox20.TabIndex = 0
		Me.GroupBox20.TabStop = False
		'
		'Label講習番号
		'
		Me.Label講習番号.AutoSize = True
		Me.Label講習番号.Location = New System.Drawing.Point(87, 72)
		Me.Label講習番号.Name = "Label講習番号"
		Me.Label講習番号.Size = New System.Drawing.Size(77, 12)
		Me.Label講習番号.TabIndex = 39
		Me.Label講習番号.Text = "講習終了番号"
		'
		'Text講習番号
		'
		Me.Text講習番号.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Text講習番号.Location = New System.Drawing.Point(170, 70)
		Me.Text講習番号.Name = "Text講習番号"
		Me.Text講習番号.Size = New System.Drawing.Size(118, 19)
		Me.Text講習番号.TabIndex = 38
		Me.Text講習番号.Tag = "7"
		'
		'Text公共団体
		'
		Me.Text公共団体.ImeMode = System.Windows.Forms.ImeMode.[On]
		Me.Text公共団体.Location = New System.Drawing.Point(87, 44)
		Me.Text公共団体.Name = "Text公共団体"
		Me.Text公共団体.Size = New System.Drawing.Size(201, 19)
		Me.Text公共団体.TabIndex = 37
		Me.Text公共団体.Tag = "6"
		'
		'Radio講習会3
		'
		Me.Radio講習会3.AutoSize = True
		Me.Radio講習会3.Location = New System.Drawing.Point(10, 70)
		Me.Radio講習会3.Name = "Radio講習会3"
		Me.Radio講習会3.Size = New System.Drawing.Size(47, 16)
		Me.Radio講習会3.TabIndex = 2
		Me.Radio講習会3.TabStop = True
		Me.Radio講習会3.Tag = "2"
		Me.Radio講習会3.Text = "なし"
		Me.Radio講習会3.UseVisualStyleBackColor = True
		'
		'Radio講習会2
		'
		Me.Radio講習会2.AutoSize = True
		Me.Radio講習会2.Location = New System.Drawing.Point(10, 45)
		Me.Radio講習会2.Name = "Radio講習会2"
		Me.Radio講習会2.Size = New System.Drawing.Size(71, 16)
		Me.Radio講習会2.TabIndex = 1
		Me.Radio講習会2.TabStop = True
		Me.Radio講習会2.Tag = "1"
		Me.Radio講習会2.Text = "公共団体"
		Me.Radio講習会2.UseVisualStyleBackColor = True
		'
		'Radio講習会1
		'
		Me.Radio講習会1.Location = New System.Drawing.Point(10, 12)
		Me.Radio講習会1.Name = "Radio講習会1"
		Me.Radio講習会1.Size = New System.Drawing.Size(160, 30)
		Me.Radio講習会1.TabIndex = 0
		Me.Radio講習会1.TabStop = True
		Me.Radio講習会1.Tag = "0"
		Me.Radio講習会1.Text = "(一財)日本建築防災協会(木造住宅耐震診断)"
		Me.Radio講習会1.UseVisualStyleBackColor = True
		'
		'GroupBox11
		'
		Me.GroupBox11.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox11.Controls.Add(Me.Radio補強計算)
		Me.GroupBox11.Controls.Add(Me.Radio現況診断)
		Me.GroupBox11.ForeColor = System.Drawing.Color.Black
		Me.GroupBox11.Location = New System.Drawing.Point(411, 6)
		Me.GroupBox11.Name = "GroupBox11"
		Me.GroupBox11.Size = New System.Drawing.Size(200, 51)
		Me.GroupBox11.TabIndex = 31
		Me.GroupBox11.TabStop = False
		Me.GroupBox11.Text = "計算モード"
		'
		'Radio補強計算
		'
		Me.Radio補強計算.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio補強計算.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Radio補強計算.Location = New System.Drawing.Point(101, 17)
		Me.Radio補強計算.Name = "Radio補強計算"
		Me.Radio補強計算.Size = New System.Drawing.Size(87, 25)
		Me.Radio補強計算.TabIndex = 6
		Me.Radio補強計算.TabStop = True
		Me.Radio補強計算.Tag = "2"
		Me.Radio補強計算.Text = "補強計算"
		Me.Radio補強計算.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio補強計算.UseVisualStyleBackColor = True
		'
		'Radio現況診断
		'
		Me.Radio現況診断.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio現況診断.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Radio現況診断.Location = New System.Drawing.Point(13, 17)
		Me.Radio現況診断.Name = "Radio現況診断"
		Me.Radio現況診断.Size = New System.Drawing.Size(87, 25)
		Me.Radio現況診断.TabIndex = 5
		Me.Radio現況診断.TabStop = True
		Me.Radio現況診断.Tag = "1"
		Me.Radio現況診断.Text = "現況診断"
		Me.Radio現況診断.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio現況診断.UseVisualStyleBackColor = True
		'
		'GroupBox15
		'
		Me.GroupBox15.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox15.Controls.Add(Me.Text依頼者)
		Me.GroupBox15.Controls.Add(Me.Text所在地)
		Me.GroupBox15.Controls.Add(Me.Label8)
		Me.GroupBox15.Controls.Add(Me.Label7)
		Me.GroupBox15.Controls.Add(Me.Label6)
		Me.GroupBox15.Controls.Add(Me.Text建物名称)
		Me.GroupBox15.Location = New System.Drawing.Point(6, 6)
		Me.GroupBox15.Name = "GroupBox15"
		Me.GroupBox15.Size = New System.Drawing.Size(400, 97)
		Me.GroupBox15.TabIndex = 33
		Me.GroupBox15.TabStop = False
		Me.GroupBox15.Text = "診断建物"
		'
		'Text依頼者
		'
		Me.Text依頼者.ImeMode = System.Windows.Forms.ImeMode.[On]
		Me.Text依頼者.Location = New System.Drawing.Point(81, 67)
		Me.Text依頼者.Name = "Text依頼者"
		Me.Text依頼者.Size = New System.Drawing.Size(294, 19)
		Me.Text依頼者.TabIndex = 35
		Me.Text依頼者.Tag = "3"
		'
		'Text所在地
		'
		Me.Text所在地.ImeMode = System.Windows.Forms.ImeMode.[On]
		Me.Text所在地.Location = New System.Drawing.Point(81, 42)
		Me.Text所在地.Name = "Text所在地"
		Me.Text所在地.Size = New System.Drawing.Size(294, 19)
		Me.Text所在地.TabIndex = 34
		Me.Text所在地.Tag = "2"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(20, 70)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(53, 12)
		Me.Label8.TabIndex = 33
		Me.Label8.Text = "依 頼 者"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(20, 45)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(53, 12)
		Me.Label7.TabIndex = 32
		Me.Label7.Text = "所 在 地"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(20, 20)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(53, 12)
		Me.Label6.TabIndex = 31
		Me.Label6.Text = "建物名称"
		'
		'Text建物名称
		'
		Me.Text建物名称.ImeMode = System.Windows.Forms.ImeMode.[On]
		Me.Text建物名称.Location = New System.Drawing.Point(81, 17)
		Me.Text建物名称.Name = "Text建物名称"
		Me.Text建物名称.Size = New System.Drawing.Size(294, 19)
		Me.Text建物名称.TabIndex = 9
		Me.Text建物名称.Tag = "1"
		'
		'GroupBox12
		'
		Me.GroupBox12.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox12.Controls.Add(Me.Label5)
		Me.GroupBox12.Controls.Add(Me.Combo築年数)
		Me.GroupBox12.Controls.Add(Me.Text築年)
		Me.GroupBox12.Controls.Add(Me.Radio築10年以上)
		Me.GroupBox12.Controls.Add(Me.Radio築10年未満)
		Me.GroupBox12.ForeColor = System.Drawing.Color.Black
		Me.GroupBox12.Location = New System.Drawing.Point(411, 150)
		Me.GroupBox12.Name = "GroupBox12"
		Me.GroupBox12.Size = New System.Drawing.Size(200, 81)
		Me.GroupBox12.TabIndex = 32
		Me.GroupBox12.TabStop = False
		Me.GroupBox12.Text = "竣工年"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(170, 52)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(17, 12)
		Me.Label5.TabIndex = 30
		Me.Label5.Text = "年"
		'
		'Combo築年数
		'
		Me.Combo築年数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo築年数.FormattingEnabled = True
		Me.Combo築年数.Location = New System.Drawing.Point(121, 20)
		Me.Combo築年数.Name = "Combo築年数"
		Me.Combo築年数.Size = New System.Drawing.Size(73, 20)
		Me.Combo築年数.TabIndex = 26
		'
		'Text築年
		'
		Me.Text築年.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.Text築年.Location = New System.Drawing.Point(121, 48)
		Me.Text築年.Name = "Text築年"
		Me.Text築年.Size = New System.Drawing.Size(45, 19)
		Me.Text築年.TabIndex = 8
		Me.Text築年.Tag = "11"
		'
		'Radio築10年以上
		'
		Me.Radio築10年以上.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio築10年以上.Location = New System.Drawing.Point(13, 45)
		Me.Radio築10年以上.Name = "Radio築10年以上"
		Me.Radio築10年以上.Size = New System.Drawing.Size(105, 25)
		Me.Radio築10年以上.TabIndex = 25
		Me.Radio築10年以上.TabStop = True
		Me.Radio築10年以上.Text = "築10年以上"
		Me.Radio築10年以上.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio築10年以上.UseVisualStyleBackColor = True
		'
		'Radio築10年未満
		'
		Me.Radio築10年未満.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio築10年未満.Location = New System.Drawing.Point(13, 17)
		Me.Radio築10年未満.Name = "Radio築10年未満"
		Me.Radio築10年未満.Size = New System.Drawing.Size(105, 25)
		Me.Radio築10年未満.TabIndex = 24
		Me.Radio築10年未満.TabStop = True
		Me.Radio築10年未満.Text = "築10年未満"
		Me.Radio築10年未満.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio築10年未満.UseVisualStyleBackColor = True
		'
		'GroupBox9
		'
		Me.GroupBox9.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox9.Controls.Add(Me.Check震度液状2)
		Me.GroupBox9.Controls.Add(Me.Check震度液状1)
		Me.GroupBox9.Controls.Add(Me.Text地盤割増係数)
		Me.GroupBox9.Controls.Add(Me.Radio地盤割増2)
		Me.GroupBox9.Controls.Add(Me.Radio地盤割増1)
		Me.GroupBox9.ForeColor = System.Drawing.Color.Black
		Me.GroupBox9.Location = New System.Drawing.Point(411, 352)
		Me.GroupBox9.Name = "GroupBox9"
		Me.GroupBox9.Size = New System.Drawing.Size(200, 101)
		Me.GroupBox9.TabIndex = 30
		Me.GroupBox9.TabStop = False
		Me.GroupBox9.Text = "地盤による割増"
		'
		'Check震度液状2
		'
		Me.Check震度液状2.AutoSize = True
		Me.Check震度液状2.Location = New System.Drawing.Point(25, 75)
		Me.Check震度液状2.Name = "Check震度液状2"
		Me.Check震度液状2.Size = New System.Drawing.Size(132, 16)
		Me.Check震度液状2.TabIndex = 29
		Me.Check震度液状2.Text = "液状化：極めて高い"
		Me.Check震度液状2.UseVisualStyleBackColor = True
		'
		'Check震度液状1
		'
		Me.Check震度液状1.AutoSize = True
		Me.Check震度液状1.Location = New System.Drawing.Point(25, 55)
		Me.Check震度液状1.Name = "Check震度液状1"
		Me.Check震度液状1.Size = New System.Drawing.Size(120, 16)
		Me.Check震度液状1.TabIndex = 28
		Me.Check震度液状1.Text = "震　度：６強程度"
		Me.Check震度液状1.UseVisualStyleBackColor = True
		'
		'Text地盤割増係数
		'
		Me.Text地盤割増係数.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.Text地盤割増係数.Location = New System.Drawing.Point(146, 19)
		Me.Text地盤割増係数.Name = "Text地盤割増係数"
		Me.Text地盤割増係数.Size = New System.Drawing.Size(45, 19)
		Me.Text地盤割増係数.TabIndex = 8
		Me.Text地盤割増係数.Tag = "12"
		'
		'Radio地盤割増2
		'
		Me.Radio地盤割増2.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio地盤割増2.Location = New System.Drawing.Point(78, 17)
		Me.Radio地盤割増2.Name = "Radio地盤割増2"
		Me.Radio地盤割増2.Size = New System.Drawing.Size(65, 25)
		Me.Radio地盤割増2.TabIndex = 25
		Me.Radio地盤割増2.TabStop = True
		Me.Radio地盤割増2.Tag = "2"
		Me.Radio地盤割増2.Text = "割増係数"
		Me.Radio地盤割増2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio地盤割増2.UseVisualStyleBackColor = True
		'
		'Radio地盤割増1
		'
		Me.Radio地盤割増1.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio地盤割増1.Location = New System.Drawing.Point(13, 17)
		Me.Radio地盤割増1.Name = "Radio地盤割増1"
		Me.Radio地盤割増1.Size = New System.Drawing.Size(65, 25)
		Me.Radio地盤割増1.TabIndex = 24
		Me.Radio地盤割増1.TabStop = True
		Me.Radio地盤割増1.Tag = "1"
		Me.Radio地盤割増1.Text = "1.0"
		Me.Radio地盤割増1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio地盤割増1.UseVisualStyleBackColor = True
		'
		'GroupBox8
		'
		Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox8.Controls.Add(Me.Radio柱120以上)
		Me.GroupBox8.Controls.Add(Me.Radio柱120未満)
		Me.GroupBox8.ForeColor = System.Drawing.Color.Black
		Me.GroupBox8.Location = New System.Drawing.Point(615, 290)
		Me.GroupBox8.Name = "GroupBox8"
		Me.GroupBox8.Size = New System.Drawing.Size(200, 51)
		Me.GroupBox8.TabIndex = 29
		Me.GroupBox8.TabStop = False
		Me.GroupBox8.Text = "主な柱径"
		'
		'Radio柱120以上
		'
		Me.Radio柱120以上.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio柱120以上.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Radio柱120以上.Location = New System.Drawing.Point(101, 17)
		Me.Radio柱120以上.Name = "Radio柱120以上"
		Me.Radio柱120以上.Size = New System.Drawing.Size(87, 25)
		Me.Radio柱120以上.TabIndex = 6
		Me.Radio柱120以上.TabStop = True
		Me.Radio柱120以上.Tag = "2"
		Me.Radio柱120以上.Text = "120mm以上"
		Me.Radio柱120以上.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio柱120以上.UseVisualStyleBackColor = True
		'
		'Radio柱120未満
		'
		Me.Radio柱120未満.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio柱120未満.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Radio柱120未満.Location = New System.Drawing.Point(13, 17)
		Me.Radio柱120未満.Name = "Radio柱120未満"
		Me.Radio柱120未満.Size = New System.Drawing.Size(87, 25)
		Me.Radio柱120未満.TabIndex = 5
		Me.Radio柱120未満.TabStop = True
		Me.Radio柱120未満.Tag = "1"
		Me.Radio柱120未満.Text = "120mm未満"
		Me.Radio柱120未満.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio柱120未満.UseVisualStyleBackColor = True
		'
		'GroupBox7
		'
		Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox7.Controls.Add(Me.Radio基礎3)
		Me.GroupBox7.Controls.Add(Me.Radio基礎2)
		Me.GroupBox7.Controls.Add(Me.Radio基礎1)
		Me.GroupBox7.ForeColor = System.Drawing.Color.Black
		Me.GroupBox7.Location = New System.Drawing.Point(615, 150)
		Me.GroupBox7.Name = "GroupBox7"
		Me.GroupBox7.Size = New System.Drawing.Size(200, 51)
		Me.GroupBox7.TabIndex = 28
		Me.GroupBox7.TabStop = False
		Me.GroupBox7.Text = "基礎仕様"
		'
		'GroupBox3
		'
		Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox3.Controls.Add(Me.Label4)
		Me.GroupBox3.Controls.Add(Me.Label3)
		Me.GroupBox3.Controls.Add(Me.Group形状割増2)
		Me.GroupBox3.Controls.Add(Me.Group形状割増1)
		Me.GroupBox3.ForeColor = System.Drawing.Color.Black
		Me.GroupBox3.Location = New System.Drawing.Point(615, 6)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(200, 73)
		Me.GroupBox3.TabIndex = 27
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "形状割増"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(13, 49)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(77, 12)
		Me.Label4.TabIndex = 29
		Me.Label4.Text = "短辺４ｍ未満"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(13, 28)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(77, 12)
		Me.Label3.TabIndex = 28
		Me.Label3.Text = "短辺４ｍ以上"
		'
		'Group形状割増2
		'
		Me.Group形状割増2.Controls.Add(Me.Radio形状２階100)
		Me.Group形状割増2.Controls.Add(Me.Radio形状２階113)
		Me.Group形状割増2.Location = New System.Drawing.Point(143, 11)
		Me.Group形状割増2.Name = "Group形状割増2"
		Me.Group形状割増2.Size = New System.Drawing.Size(47, 56)
		Me.Group形状割増2.TabIndex = 27
		Me.Group形状割増2.TabStop = False
		Me.Group形状割増2.Text = "２階"
		'
		'Radio形状２階100
		'
		Me.Radio形状２階100.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio形状２階100.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Radio形状２階100.Location = New System.Drawing.Point(6, 13)
		Me.Radio形状２階100.Name = "Radio形状２階100"
		Me.Radio形状２階100.Size = New System.Drawing.Size(35, 20)
		Me.Radio形状２階100.TabIndex = 24
		Me.Radio形状２階100.TabStop = True
		Me.Radio形状２階100.Text = "1.0"
		Me.Radio形状２階100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio形状２階100.UseVisualStyleBackColor = True
		'
		'Radio形状２階113
		'
		Me.Radio形状２階113.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio形状２階113.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Radio形状２階113.Location = New System.Drawing.Point(6, 34)
		Me.Radio形状２階113.Name = "Radio形状２階113"
		Me.Radio形状２階113.Size = New System.Drawing.Size(35, 20)
		Me.Radio形状２階113.TabIndex = 25
		Me.Radio形状２階113.TabStop = True
		Me.Radio形状２階113.Text = "1.13"
		Me.Radio形状２階113.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio形状２階113.UseVisualStyleBackColor = True
		'
		'Group形状割増1
		'
		Me.Group形状割増1.Controls.Add(Me.Radio形状１階100)
		Me.Group形状割増1.Controls.Add(Me.Radio形状１階113)
		Me.Group形状割増1.Location = New System.Drawing.Point(93, 11)
		Me.Group形状割増1.Name = "Group形状割増1"
		Me.Group形状割増1.Size = New System.Drawing.Size(47, 56)
		Me.Group形状割増1.TabIndex = 26
		Me.Group形状割増1.TabStop = False
		Me.Group形状割増1.Text = "１階"
		'
		'Radio形状１階100
		'
		Me.Radio形状１階100.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio形状１階100.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Radio形状１階100.Location = New System.Drawing.Point(6, 13)
		Me.Radio形状１階100.Name = "Radio形状１階100"
		Me.Radio形状１階100.Size = New System.Drawing.Size(35, 20)
		Me.Radio形状１階100.TabIndex = 16
		Me.Radio形状１階100.TabStop = True
		Me.Radio形状１階100.Text = "1.0"
		Me.Radio形状１階100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio形状１階100.UseVisualStyleBackColor = True
		'
		'Radio形状１階113
		'
		Me.Radio形状１階113.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio形状１階113.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Radio形状１階113.Location = New System.Drawing.Point(6, 34)
		Me.Radio形状１階113.Name = "Radio形状１階113"
		Me.Radio形状１階113.Size = New System.Drawing.Size(35, 20)
		Me.Radio形状１階113.TabIndex = 17
		Me.Radio形状１階113.TabStop = True
		Me.Radio形状１階113.Text = "1.13"
		Me.Radio形状１階113.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio形状１階113.UseVisualStyleBackColor = True
		'
		'GroupBox19
		'
		Me.GroupBox19.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox19.Controls.Add(Me.Text最深積雪量)
		Me.GroupBox19.Controls.Add(Me.Radio積雪多雪)
		Me.GroupBox19.Controls.Add(Me.Radio積雪一般)
		Me.GroupBox19.ForeColor = System.Drawing.Color.Black
		Me.GroupBox19.Location = New System.Drawing.Point(615, 89)
		Me.GroupBox19.Name = "GroupBox19"
		Me.GroupBox19.Size = New System.Drawing.Size(200, 51)
		Me.GroupBox19.TabIndex = 26
		Me.GroupBox19.TabStop = False
		Me.GroupBox19.Text = "積雪深さ(cm)"
		'
		'Text最深積雪量
		'
		Me.Text最深積雪量.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.Text最深積雪量.Location = New System.Drawing.Point(146, 19)
		Me.Text最深積雪量.Name = "Text最深積雪量"
		Me.Text最深積雪量.Size = New System.Drawing.Size(45, 19)
		Me.Text最深積雪量.TabIndex = 8
		Me.Text最深積雪量.Tag = "14"
		'
		'Radio積雪多雪
		'
		Me.Radio積雪多雪.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio積雪多雪.Location = New System.Drawing.Point(78, 17)
		Me.Radio積雪多雪.Name = "Radio積雪多雪"
		Me.Radio積雪多雪.Size = New System.Drawing.Size(65, 25)
		Me.Radio積雪多雪.TabIndex = 25
		Me.Radio積雪多雪.TabStop = True
		Me.Radio積雪多雪.Tag = "2"
		Me.Radio積雪多雪.Text = "多雪区域"
		Me.Radio積雪多雪.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio積雪多雪.UseVisualStyleBackColor = True
		'
		'Radio積雪一般
		'
		Me.Radio積雪一般.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio積雪一般.Location = New System.Drawing.Point(13, 17)
		Me.Radio積雪一般.Name = "Radio積雪一般"
		Me.Radio積雪一般.Size = New System.Drawing.Size(65, 25)
		Me.Radio積雪一般.TabIndex = 24
		Me.Radio積雪一般.TabStop = True
		Me.Radio積雪一般.Tag = "1"
		Me.Radio積雪一般.Text = "多雪以外"
		Me.Radio積雪一般.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio積雪一般.UseVisualStyleBackColor = True
		'
		'GroupBox17
		'
		Me.GroupBox17.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox17.Controls.Add(Me.Text地域係数他)
		Me.GroupBox17.Controls.Add(Me.Radio地域係数他)
		Me.GroupBox17.Controls.Add(Me.Radio地域係数07)
		Me.GroupBox17.Controls.Add(Me.Radio地域係数08)
		Me.GroupBox17.Controls.Add(Me.Radio地域係数09)
		Me.GroupBox17.Controls.Add(Me.Radio地域係数10)
		Me.GroupBox17.ForeColor = System.Drawing.Color.Black
		Me.GroupBox17.Location = New System.Drawing.Point(6, 226)
		Me.GroupBox17.Name = "GroupBox17"
		Me.GroupBox17.Size = New System.Drawing.Size(400, 51)
		Me.GroupBox17.TabIndex = 25
		Me.GroupBox17.TabStop = False
		Me.GroupBox17.Text = "地域係数"
		'
		'Text地域係数他
		'
		Me.Text地域係数他.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.Text地域係数他.Location = New System.Drawing.Point(330, 20)
		Me.Text地域係数他.Name = "Text地域係数他"
		Me.Text地域係数他.Size = New System.Drawing.Size(45, 19)
		Me.Text地域係数他.TabIndex = 10
		Me.Text地域係数他.Tag = "4"
		'
		'Radio地域係数他
		'
		Me.Radio地域係数他.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio地域係数他.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Radio地域係数他.Location = New System.Drawing.Point(261, 17)
		Me.Radio地域係数他.Name = "Radio地域係数他"
		Me.Radio地域係数他.Size = New System.Drawing.Size(63, 25)
		Me.Radio地域係数他.TabIndex = 9
		Me.Radio地域係数他.TabStop = True
		Me.Radio地域係数他.Tag = "5"
		Me.Radio地域係数他.Text = "その他"
		Me.Radio地域係数他.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Radio地域係数他.UseVisualStyleBackColor = True
		'
		'Radio地域係数07
		'
		Me.Radio地域係数07.Appearance = System.Windows.Forms.Appearance.Button
		Me.Radio地域係数07.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Radio地域係数07.Location = New System.Drawing.Point(199, 17)
		Me.Radio地域係数07.Name = "Radio地域係数07"
		Me.Radio地域係数07.Size = New System.Drawing.Size(63, 25)
		Me.Radio地域係数07.TabIndex = 8
		Me.Radio地域係数07.TabStop = True

End Sub
End Class
