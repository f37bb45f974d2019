Partial Class maincad
    Inherits System.Windows.Forms.Form

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
    '
    'Radio地域係数07
    '
    Me.Radio地域係数07.Tag = "4"
    Me.Radio地域係数07.Text = "0.7"
    Me.Radio地域係数07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Radio地域係数07.UseVisualStyleBackColor = True
    '
    'Radio地域係数08
    '
    Me.Radio地域係数08.Appearance = System.Windows.Forms.Appearance.Button
    Me.Radio地域係数08.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Radio地域係数08.Location = New System.Drawing.Point(137, 17)
    Me.Radio地域係数08.Name = "Radio地域係数08"
    Me.Radio地域係数08.Size = New System.Drawing.Size(63, 25)
    Me.Radio地域係数08.TabIndex = 7
    Me.Radio地域係数08.TabStop = True
    Me.Radio地域係数08.Tag = "3"
    Me.Radio地域係数08.Text = "0.8"
    Me.Radio地域係数08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Radio地域係数08.UseVisualStyleBackColor = True
    '
    'Radio地域係数09
    '
    Me.Radio地域係数09.Appearance = System.Windows.Forms.Appearance.Button
    Me.Radio地域係数09.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Radio地域係数09.Location = New System.Drawing.Point(75, 17)
    Me.Radio地域係数09.Name = "Radio地域係数09"
    Me.Radio地域係数09.Size = New System.Drawing.Size(63, 25)
    Me.Radio地域係数09.TabIndex = 6
    Me.Radio地域係数09.TabStop = True
    Me.Radio地域係数09.Tag = "2"
    Me.Radio地域係数09.Text = "0.9"
    Me.Radio地域係数09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Radio地域係数09.UseVisualStyleBackColor = True
    '
    'Radio地域係数10
    '
    Me.Radio地域係数10.Appearance = System.Windows.Forms.Appearance.Button
    Me.Radio地域係数10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Radio地域係数10.Location = New System.Drawing.Point(13, 17)
    Me.Radio地域係数10.Name = "Radio地域係数10"
    Me.Radio地域係数10.Size = New System.Drawing.Size(63, 25)
    Me.Radio地域係数10.TabIndex = 5
    Me.Radio地域係数10.TabStop = True
    Me.Radio地域係数10.Tag = "1"
    Me.Radio地域係数10.Text = "1.0"
    Me.Radio地域係数10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Radio地域係数10.UseVisualStyleBackColor = True
    '
    'Group床仕様
    '
    Me.Group床仕様.BackColor = System.Drawing.SystemColors.Control
    Me.Group床仕様.Controls.Add(Me.Check４ｍ吹抜)
    Me.Group床仕様.Controls.Add(Me.Radio床仕様３)
    Me.Group床仕様.Controls.Add(Me.Radio床仕様２)
    Me.Group床仕様.Controls.Add(Me.Radio床仕様１)
    Me.Group床仕様.ForeColor = System.Drawing.Color.Black
    Me.Group床仕様.Location = New System.Drawing.Point(615, 211)
    Me.Group床仕様.Name = "Group床仕様"
    Me.Group床仕様.Size = New System.Drawing.Size(200, 69)
    Me.Group床仕様.TabIndex = 22
    Me.Group床仕様.TabStop = False
    Me.Group床仕様.Text = "床仕様"
    '
    'Check４ｍ吹抜
    '
    Me.Check４ｍ吹抜.AutoSize = True
    Me.Check４ｍ吹抜.Location = New System.Drawing.Point(18, 45)
    Me.Check４ｍ吹抜.Name = "Check４ｍ吹抜"
    Me.Check４ｍ吹抜.Size = New System.Drawing.Size(168, 16)
    Me.Check４ｍ吹抜.TabIndex = 8
    Me.Check４ｍ吹抜.Text = "４ｍ以上の吹き抜けがある"
    Me.Check４ｍ吹抜.UseVisualStyleBackColor = True
    '
    'Group接合部仕様
    '
    Me.Group接合部仕様.BackColor = System.Drawing.SystemColors.Control
    Me.Group接合部仕様.Controls.Add(Me.Radio接合一般４)
    Me.Group接合部仕様.Controls.Add(Me.Radio接合一般３)
    Me.Group接合部仕様.Controls.Add(Me.Radio接合一般２)
    Me.Group接合部仕様.Controls.Add(Me.Radio接合一般１)
    Me.Group接合部仕様.ForeColor = System.Drawing.Color.Black
    Me.Group接合部仕様.Location = New System.Drawing.Point(615, 352)
    Me.Group接合部仕様.Name = "Group接合部仕様"
    Me.Group接合部仕様.Size = New System.Drawing.Size(200, 51)
    Me.Group接合部仕様.TabIndex = 21
    Me.Group接合部仕様.TabStop = False
    Me.Group接合部仕様.Text = "接合部仕様"
    '
    'GroupBox5
    '
    Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
    Me.GroupBox5.Controls.Add(Me.Radio伝統構法)
    Me.GroupBox5.Controls.Add(Me.Radio在来軸組)
    Me.GroupBox5.ForeColor = System.Drawing.Color.Black
    Me.GroupBox5.Location = New System.Drawing.Point(411, 63)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(200, 81)
    Me.GroupBox5.TabIndex = 18
    Me.GroupBox5.TabStop = False
    Me.GroupBox5.Text = "診断方法"
    '
    'GroupBox18
    '
    Me.GroupBox18.BackColor = System.Drawing.SystemColors.Control
    Me.GroupBox18.Controls.Add(Me.Text１間寸法)
    Me.GroupBox18.Controls.Add(Me.Label13)
    Me.GroupBox18.ForeColor = System.Drawing.Color.Black
    Me.GroupBox18.Location = New System.Drawing.Point(411, 465)
    Me.GroupBox18.Name = "GroupBox18"
    Me.GroupBox18.Size = New System.Drawing.Size(200, 41)
    Me.GroupBox18.TabIndex = 16
    Me.GroupBox18.TabStop = False
    Me.GroupBox18.Text = "モジュール mm"
    '
    'Text１間寸法
    '
    Me.Text１間寸法.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text１間寸法.Location = New System.Drawing.Point(80, 17)
    Me.Text１間寸法.Name = "Text１間寸法"
    Me.Text１間寸法.Size = New System.Drawing.Size(45, 19)
    Me.Text１間寸法.TabIndex = 7
    Me.Text１間寸法.Tag = "13"
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.BackColor = System.Drawing.SystemColors.Control
    Me.Label13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label13.Location = New System.Drawing.Point(38, 20)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(39, 12)
    Me.Label13.TabIndex = 6
    Me.Label13.Text = "１間　="
    '
    'GroupBox14
    '
    Me.GroupBox14.BackColor = System.Drawing.SystemColors.Control
    Me.GroupBox14.Controls.Add(Me.Check非木造割増)
    Me.GroupBox14.Controls.Add(Me.Radio３階建)
    Me.GroupBox14.Controls.Add(Me.Radio２階建)
    Me.GroupBox14.Controls.Add(Me.Radio平家建)
    Me.GroupBox14.ForeColor = System.Drawing.Color.Black
    Me.GroupBox14.Location = New System.Drawing.Point(411, 237)
    Me.GroupBox14.Name = "GroupBox14"
    Me.GroupBox14.Size = New System.Drawing.Size(200, 109)
    Me.GroupBox14.TabIndex = 12
    Me.GroupBox14.TabStop = False
    Me.GroupBox14.Text = "階数"
    '
    'Check非木造割増
    '
    Me.Check非木造割増.Location = New System.Drawing.Point(124, 42)
    Me.Check非木造割増.Name = "Check非木造割増"
    Me.Check非木造割増.Size = New System.Drawing.Size(75, 34)
    Me.Check非木造割増.TabIndex = 5
    Me.Check非木造割増.Text = "１階はRC又はS造"
    Me.Check非木造割増.UseVisualStyleBackColor = True
    '
    'Radio３階建
    '
    Me.Radio３階建.Appearance = System.Windows.Forms.Appearance.Button
    Me.Radio３階建.Location = New System.Drawing.Point(13, 17)
    Me.Radio３階建.Name = "Radio３階建"
    Me.Radio３階建.Size = New System.Drawing.Size(105, 25)
    Me.Radio３階建.TabIndex = 4
    Me.Radio３階建.TabStop = True
    Me.Radio３階建.Tag = "3"
    Me.Radio３階建.Text = "３階建"
    Me.Radio３階建.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Radio３階建.UseVisualStyleBackColor = True
    '
    'Radio２階建
    '
    Me.Radio２階建.Appearance = System.Windows.Forms.Appearance.Button
    Me.Radio２階建.Location = New System.Drawing.Point(13, 45)
    Me.Radio２階建.Name = "Radio２階建"
    Me.Radio２階建.Size = New System.Drawing.Size(105, 25)
    Me.Radio２階建.TabIndex = 3
    Me.Radio２階建.TabStop = True
    Me.Radio２階建.Tag = "2"
    Me.Radio２階建.Text = "２階建"
    Me.Radio２階建.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Radio２階建.UseVisualStyleBackColor = True
    '
    'Radio平家建
    '
    Me.Radio平家建.Appearance = System.Windows.Forms.Appearance.Button
    Me.Radio平家建.Location = New System.Drawing.Point(13, 73)
    Me.Radio平家建.Name = "Radio平家建"
    Me.Radio平家建.Size = New System.Drawing.Size(105, 25)
    Me.Radio平家建.TabIndex = 2
    Me.Radio平家建.TabStop = True
    Me.Radio平家建.Tag = "1"
    Me.Radio平家建.Text = "平家建"
    Me.Radio平家建.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Radio平家建.UseVisualStyleBackColor = True
    '
    'GroupBox13
    '
    Me.GroupBox13.BackColor = System.Drawing.SystemColors.Control
    Me.GroupBox13.Controls.Add(Me.Combo壁仕様)
    Me.GroupBox13.Controls.Add(Me.Combo屋根仕様)
    Me.GroupBox13.Controls.Add(Me.Label2)
    Me.GroupBox13.Controls.Add(Me.Label1)
    Me.GroupBox13.Controls.Add(Me.Radio非常に重い建物)
    Me.GroupBox13.Controls.Add(Me.Radio重い建物)
    Me.GroupBox13.Controls.Add(Me.Radio軽い建物)
    Me.GroupBox13.ForeColor = System.Drawing.Color.Black
    Me.GroupBox13.Location = New System.Drawing.Point(6, 109)
    Me.GroupBox13.Name = "GroupBox13"
    Me.GroupBox13.Size = New System.Drawing.Size(400, 111)
    Me.GroupBox13.TabIndex = 11
    Me.GroupBox13.TabStop = False
    Me.GroupBox13.Text = "建物重量"
    '
    'Combo壁仕様
    '
    Me.Combo壁仕様.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Combo壁仕様.FormattingEnabled = True
    Me.Combo壁仕様.Location = New System.Drawing.Point(93, 78)
    Me.Combo壁仕様.Name = "Combo壁仕様"
    Me.Combo壁仕様.Size = New System.Drawing.Size(296, 20)
    Me.Combo壁仕様.TabIndex = 8
    '
    'Combo屋根仕様
    '
    Me.Combo屋根仕様.BackColor = System.Drawing.SystemColors.Window
    Me.Combo屋根仕様.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Combo屋根仕様.FormattingEnabled = True
    Me.Combo屋根仕様.Location = New System.Drawing.Point(93, 52)
    Me.Combo屋根仕様.Name = "Combo屋根仕様"
    Me.Combo屋根仕様.Size = New System.Drawing.Size(296, 20)
    Me.Combo屋根仕様.TabIndex = 7
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(34, 81)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(53, 12)
    Me.Label2.TabIndex = 6
    Me.Label2.Text = "壁 仕 様"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(34, 55)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(53, 12)
    Me.Label1.TabIndex = 5
    Me.Label1.Text = "屋根仕様"
    '
    'Radio非常に重い建物
    '
    Me.Radio非常に重い建物.Appearance = System.Windows.Forms.Appearance.Button
    Me.Radio非常に重い建物.Location = New System.Drawing.Point(265, 17)
    Me.Radio非常に重い建物.Name = "Radio非常に重い建物"
    Me.Radio非常に重い建物.Size = New System.Drawing.Size(125, 25)
    Me.Radio非常に重い建物.TabIndex = 4
    Me.Radio非常に重い建物.TabStop = True
    Me.Radio非常に重い建物.Tag = "2"
    Me.Radio非常に重い建物.Text = "非常に重い建物"
    Me.Radio非常に重い建物.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Radio非常に重い建物.UseVisualStyleBackColor = True
    '
    'Radio重い建物
    '
    Me.Radio重い建物.Appearance = System.Windows.Forms.Appearance.Button
    Me.Radio重い建物.Location = New System.Drawing.Point(139, 17)
    Me.Radio重い建物.Name = "Radio重い建物"
    Me.Radio重い建物.Size = New System.Drawing.Size(125, 25)
    Me.Radio重い建物.TabIndex = 3
    Me.Radio重い建物.TabStop = True
    Me.Radio重い建物.Tag = "1"
    Me.Radio重い建物.Text = "重い建物"
    Me.Radio重い建物.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Radio重い建物.UseVisualStyleBackColor = True
    '
    'Radio軽い建物
    '
    Me.Radio軽い建物.Appearance = System.Windows.Forms.Appearance.Button
    Me.Radio軽い建物.Location = New System.Drawing.Point(13, 17)
    Me.Radio軽い建物.Name = "Radio軽い建物"
    Me.Radio軽い建物.Size = New System.Drawing.Size(125, 25)
    Me.Radio軽い建物.TabIndex = 2
    Me.Radio軽い建物.TabStop = True
    Me.Radio軽い建物.Tag = "0"
    Me.Radio軽い建物.Text = "軽い建物"
    Me.Radio軽い建物.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Radio軽い建物.UseVisualStyleBackColor = True
    '
    'TabPage3
    '
    Me.TabPage3.AutoScroll = True
    Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
    Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.TabPage3.Controls.Add(Me.Panel2)
    Me.TabPage3.Location = New System.Drawing.Point(4, 21)
    Me.TabPage3.Name = "TabPage3"
    Me.TabPage3.Size = New System.Drawing.Size(842, 591)
    Me.TabPage3.TabIndex = 2
    Me.TabPage3.Text = "　劣化度の調査　"
    '
    'Panel2
    '
    Me.Panel2.BackColor = System.Drawing.SystemColors.Control
    Me.Panel2.Controls.Add(Me.Label45)
    Me.Panel2.Controls.Add(Me.Label43)
    Me.Panel2.Controls.Add(Me.Check劣化１０未満１２)
    Me.Panel2.Controls.Add(Me.Check劣化１０未満８)
    Me.Panel2.Controls.Add(Me.Check劣化１０未満７)
    Me.Panel2.Controls.Add(Me.Check劣化１０未満６)
    Me.Panel2.Controls.Add(Me.Check劣化点数３)
    Me.Panel2.Controls.Add(Me.Check劣化１０以上３)
    Me.Panel2.Controls.Add(Me.Check劣化１０未満３)
    Me.Panel2.Controls.Add(Me.Check劣化点数１３)
    Me.Panel2.Controls.Add(Me.Check劣化１０以上１３)
    Me.Panel2.Controls.Add(Me.Check劣化１０未満１３)
    Me.Panel2.Controls.Add(Me.Check劣化点数１２)
    Me.Panel2.Controls.Add(Me.Check劣化１０以上１２)
    Me.Panel2.Controls.Add(Me.Check劣化点数１１)
    Me.Panel2.Controls.Add(Me.Check劣化１０未満１０)
    Me.Panel2.Controls.Add(Me.Check劣化１０以上１０)
    Me.Panel2.Controls.Add(Me.Check劣化点数１０)
    Me.Panel2.Controls.Add(Me.Check劣化１０未満１１)
    Me.Panel2.Controls.Add(Me.Check劣化１０以上１１)
    Me.Panel2.Controls.Add(Me.Check劣化点数５)
    Me.Panel2.Controls.Add(Me.Check劣化１０以上６)
    Me.Panel2.Controls.Add(Me.Check劣化点数６)
    Me.Panel2.Controls.Add(Me.Check劣化１０以上７)
    Me.Panel2.Controls.Add(Me.Check劣化点数７)
    Me.Panel2.Controls.Add(Me.Check劣化１０以上８)
    Me.Panel2.Controls.Add(Me.Check劣化点数８)
    Me.Panel2.Controls.Add(Me.Check劣化１０未満９)
    Me.Panel2.Controls.Add(Me.Check劣化１０以上９)
    Me.Panel2.Controls.Add(Me.Check劣化点数９)
    Me.Panel2.Controls.Add(Me.Check劣化点数１)
    Me.Panel2.Controls.Add(Me.Check劣化１０以上１)
    Me.Panel2.Controls.Add(Me.Check劣化１０未満１)
    Me.Panel2.Controls.Add(Me.Check劣化１０以上２)
    Me.Panel2.Controls.Add(Me.Check劣化点数２)
    Me.Panel2.Controls.Add(Me.Check劣化１０未満４)
    Me.Panel2.Controls.Add(Me.Check劣化１０以上４)
    Me.Panel2.Controls.Add(Me.Check劣化点数４)
    Me.Panel2.Controls.Add(Me.Check劣化１０未満５)
    Me.Panel2.Controls.Add(Me.Check劣化１０以上５)
    Me.Panel2.Controls.Add(Me.Check劣化１０未満２)
    Me.Panel2.Controls.Add(Me.Label劣化点数)
    Me.Panel2.Controls.Add(Me.Label劣化１０以上計)
    Me.Panel2.Controls.Add(Me.Label167)
    Me.Panel2.Controls.Add(Me.Label166)
    Me.Panel2.Controls.Add(Me.Label165)
    Me.Panel2.Controls.Add(Me.Label164)
    Me.Panel2.Controls.Add(Me.Label163)
    Me.Panel2.Controls.Add(Me.Label劣化１０未満計)
    Me.Panel2.Controls.Add(Me.Label157)
    Me.Panel2.Controls.Add(Me.Label156)
    Me.Panel2.Controls.Add(Me.Label155)
    Me.Panel2.Controls.Add(Me.Label154)
    Me.Panel2.Controls.Add(Me.Label153)
    Me.Panel2.Controls.Add(Me.Label152)
    Me.Panel2.Controls.Add(Me.Label151)
    Me.Panel2.Controls.Add(Me.Label150)
    Me.Panel2.Controls.Add(Me.Label149)
    Me.Panel2.Controls.Add(Me.Label148)
    Me.Panel2.Controls.Add(Me.Label147)
    Me.Panel2.Controls.Add(Me.Label146)
    Me.Panel2.Controls.Add(Me.Label145)
    Me.Panel2.Controls.Add(Me.Label144)
    Me.Panel2.Controls.Add(Me.Label143)
    Me.Panel2.Controls.Add(Me.Label142)
    Me.Panel2.Controls.Add(Me.Label141)
    Me.Panel2.Controls.Add(Me.Label139)
    Me.Panel2.Controls.Add(Me.Label138)
    Me.Panel2.Controls.Add(Me.Label137)
    Me.Panel2.Controls.Add(Me.Label135)
    Me.Panel2.Controls.Add(Me.Label125)
    Me.Panel2.Controls.Add(Me.Label124)
    Me.Panel2.Controls.Add(Me.Label66)
    Me.Panel2.Controls.Add(Me.Label65)
    Me.Panel2.Controls.Add(Me.Label51)
    Me.Panel2.Controls.Add(Me.Label48)
    Me.Panel2.Controls.Add(Me.Label47)
    Me.Panel2.Controls.Add(Me.Label46)
    Me.Panel2.Controls.Add(Me.Label44)
    Me.Panel2.Controls.Add(Me.Label40)
    Me.Panel2.Controls.Add(Me.Label39)
    Me.Panel2.Controls.Add(Me.Label38)
    Me.Panel2.Controls.Add(Me.Label37)
    Me.Panel2.Controls.Add(Me.Label36)
    Me.Panel2.Controls.Add(Me.Label35)
    Me.Panel2.Controls.Add(Me.Label34)
    Me.Panel2.Controls.Add(Me.Label33)
    Me.Panel2.Controls.Add(Me.Label32)
    Me.Panel2.Controls.Add(Me.Label31)
    Me.Panel2.Controls.Add(Me.Label30)
    Me.Panel2.Controls.Add(Me.Label29)
    Me.Panel2.Controls.Add(Me.Label28)
    Me.Panel2.Controls.Add(Me.Label27)
    Me.Panel2.Controls.Add(Me.Label26)
    Me.Panel2.Controls.Add(Me.Label25)
    Me.Panel2.Controls.Add(Me.Label24)
    Me.Panel2.Controls.Add(Me.Label23)
    Me.Panel2.Controls.Add(Me.Label20)
    Me.Panel2.Controls.Add(Me.Label19)
    Me.Panel2.Controls.Add(Me.Label18)
    Me.Panel2.Controls.Add(Me.Label17)
    Me.Panel2.Controls.Add(Me.Group劣化低減係数)
    Me.Panel2.Controls.Add(Me.ShapeContainer6)
    Me.Panel2.Location = New System.Drawing.Point(50, 0)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(744, 603)
    Me.Panel2.TabIndex = 0
    '
    'Label45
    '
    Me.Label45.AutoSize = True
    Me.Label45.BackColor = System.Drawing.SystemColors.Control
    Me.Label45.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label45.Location = New System.Drawing.Point(593, 103)
    Me.Label45.Name = "Label45"
    Me.Label45.Size = New System.Drawing.Size(29, 12)
    Me.Label45.TabIndex = 114
    Me.Label45.Text = "以上"
    '
    'Label43
    '
    Me.Label43.AutoSize = True
    Me.Label43.BackColor = System.Drawing.SystemColors.Control
    Me.Label43.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label43.Location = New System.Drawing.Point(524, 103)
    Me.Label43.Name = "Label43"
    Me.Label43.Size = New System.Drawing.Size(29, 12)
    Me.Label43.TabIndex = 113
    Me.Label43.Text = "未満"
    '
    'Check劣化１０未満１２
    '
    Me.Check劣化１０未満１２.AutoSize = True
    Me.Check劣化１０未満１２.Location = New System.Drawing.Point(527, 519)
    Me.Check劣化１０未満１２.Name = "Check劣化１０未満１２"
    Me.Check劣化１０未満１２.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０未満１２.TabIndex = 112
    Me.Check劣化１０未満１２.Text = "1"
    Me.Check劣化１０未満１２.UseVisualStyleBackColor = True
    '
    'Check劣化１０未満８
    '
    Me.Check劣化１０未満８.AutoSize = True
    Me.Check劣化１０未満８.Location = New System.Drawing.Point(527, 419)
    Me.Check劣化１０未満８.Name = "Check劣化１０未満８"
    Me.Check劣化１０未満８.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０未満８.TabIndex = 111
    Me.Check劣化１０未満８.Text = "1"
    Me.Check劣化１０未満８.UseVisualStyleBackColor = True
    '
    'Check劣化１０未満７
    '
    Me.Check劣化１０未満７.AutoSize = True
    Me.Check劣化１０未満７.Location = New System.Drawing.Point(527, 393)
    Me.Check劣化１０未満７.Name = "Check劣化１０未満７"
    Me.Check劣化１０未満７.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０未満７.TabIndex = 110
    Me.Check劣化１０未満７.Text = "1"
    Me.Check劣化１０未満７.UseVisualStyleBackColor = True
    '
    'Check劣化１０未満６
    '
    Me.Check劣化１０未満６.AutoSize = True
    Me.Check劣化１０未満６.Location = New System.Drawing.Point(527, 345)
    Me.Check劣化１０未満６.Name = "Check劣化１０未満６"
    Me.Check劣化１０未満６.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０未満６.TabIndex = 109
    Me.Check劣化１０未満６.Text = "1"
    Me.Check劣化１０未満６.UseVisualStyleBackColor = True
    '
    'Check劣化点数３
    '
    Me.Check劣化点数３.AutoSize = True
    Me.Check劣化点数３.Location = New System.Drawing.Point(663, 183)
    Me.Check劣化点数３.Name = "Check劣化点数３"
    Me.Check劣化点数３.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化点数３.TabIndex = 107
    Me.Check劣化点数３.Text = "2"
    Me.Check劣化点数３.UseVisualStyleBackColor = True
    '
    'Check劣化１０以上３
    '
    Me.Check劣化１０以上３.AutoSize = True
    Me.Check劣化１０以上３.Location = New System.Drawing.Point(595, 183)
    Me.Check劣化１０以上３.Name = "Check劣化１０以上３"
    Me.Check劣化１０以上３.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０以上３.TabIndex = 106
    Me.Check劣化１０以上３.Text = "2"
    Me.Check劣化１０以上３.UseVisualStyleBackColor = True
    '
    'Check劣化１０未満３
    '
    Me.Check劣化１０未満３.AutoSize = True
    Me.Check劣化１０未満３.Location = New System.Drawing.Point(527, 183)
    Me.Check劣化１０未満３.Name = "Check劣化１０未満３"
    Me.Check劣化１０未満３.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０未満３.TabIndex = 105
    Me.Check劣化１０未満３.Text = "2"
    Me.Check劣化１０未満３.UseVisualStyleBackColor = True
    '
    'Check劣化点数１３
    '
    Me.Check劣化点数１３.AutoSize = True
    Me.Check劣化点数１３.Location = New System.Drawing.Point(663, 539)
    Me.Check劣化点数１３.Name = "Check劣化点数１３"
    Me.Check劣化点数１３.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化点数１３.TabIndex = 104
    Me.Check劣化点数１３.Text = "2"
    Me.Check劣化点数１３.UseVisualStyleBackColor = True
    '
    'Check劣化１０以上１３
    '
    Me.Check劣化１０以上１３.AutoSize = True
    Me.Check劣化１０以上１３.Location = New System.Drawing.Point(595, 539)
    Me.Check劣化１０以上１３.Name = "Check劣化１０以上１３"
    Me.Check劣化１０以上１３.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０以上１３.TabIndex = 103
    Me.Check劣化１０以上１３.Text = "2"
    Me.Check劣化１０以上１３.UseVisualStyleBackColor = True
    '
    'Check劣化１０未満１３
    '
    Me.Check劣化１０未満１３.AutoSize = True
    Me.Check劣化１０未満１３.Location = New System.Drawing.Point(527, 539)
    Me.Check劣化１０未満１３.Name = "Check劣化１０未満１３"
    Me.Check劣化１０未満１３.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０未満１３.TabIndex = 102
    Me.Check劣化１０未満１３.Text = "2"
    Me.Check劣化１０未満１３.UseVisualStyleBackColor = True
    '
    'Check劣化点数１２
    '
    Me.Check劣化点数１２.AutoSize = True
    Me.Check劣化点数１２.Location = New System.Drawing.Point(663, 519)
    Me.Check劣化点数１２.Name = "Check劣化点数１２"
    Me.Check劣化点数１２.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化点数１２.TabIndex = 101
    Me.Check劣化点数１２.Text = "1"
    Me.Check劣化点数１２.UseVisualStyleBackColor = True
    '
    'Check劣化１０以上１２
    '
    Me.Check劣化１０以上１２.AutoSize = True
    Me.Check劣化１０以上１２.Location = New System.Drawing.Point(595, 519)
    Me.Check劣化１０以上１２.Name = "Check劣化１０以上１２"
    Me.Check劣化１０以上１２.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０以上１２.TabIndex = 100
    Me.Check劣化１０以上１２.Text = "1"
    Me.Check劣化１０以上１２.UseVisualStyleBackColor = True
    '
    'Check劣化点数１１
    '
    Me.Check劣化点数１１.AutoSize = True
    Me.Check劣化点数１１.Location = New System.Drawing.Point(663, 499)
    Me.Check劣化点数１１.Name = "Check劣化点数１１"
    Me.Check劣化点数１１.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化点数１１.TabIndex = 99
    Me.Check劣化点数１１.Text = "2"
    Me.Check劣化点数１１.UseVisualStyleBackColor = True
    '
    'Check劣化１０未満１０
    '
    Me.Check劣化１０未満１０.AutoSize = True
    Me.Check劣化１０未満１０.Location = New System.Drawing.Point(527, 469)
    Me.Check劣化１０未満１０.Name = "Check劣化１０未満１０"
    Me.Check劣化１０未満１０.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０未満１０.TabIndex = 98
    Me.Check劣化１０未満１０.Text = "2"
    Me.Check劣化１０未満１０.UseVisualStyleBackColor = True
    '
    'Check劣化１０以上１０
    '
    Me.Check劣化１０以上１０.AutoSize = True
    Me.Check劣化１０以上１０.Location = New System.Drawing.Point(595, 469)
    Me.Check劣化１０以上１０.Name = "Check劣化１０以上１０"
    Me.Check劣化１０以上１０.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０以上１０.TabIndex = 97
    Me.Check劣化１０以上１０.Text = "2"
    Me.Check劣化１０以上１０.UseVisualStyleBackColor = True
    '
    'Check劣化点数１０
    '
    Me.Check劣化点数１０.AutoSize = True
    Me.Check劣化点数１０.Location = New System.Drawing.Point(663, 469)
    Me.Check劣化点数１０.Name = "Check劣化点数１０"
    Me.Check劣化点数１０.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化点数１０.TabIndex = 96
    Me.Check劣化点数１０.Text = "2"
    Me.Check劣化点数１０.UseVisualStyleBackColor = True
    '
    'Check劣化１０未満１１
    '
    Me.Check劣化１０未満１１.AutoSize = True
    Me.Check劣化１０未満１１.Location = New System.Drawing.Point(527, 499)
    Me.Check劣化１０未満１１.Name = "Check劣化１０未満１１"
    Me.Check劣化１０未満１１.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０未満１１.TabIndex = 95
    Me.Check劣化１０未満１１.Text = "2"
    Me.Check劣化１０未満１１.UseVisualStyleBackColor = True
    '
    'Check劣化１０以上１１
    '
    Me.Check劣化１０以上１１.AutoSize = True
    Me.Check劣化１０以上１１.Location = New System.Drawing.Point(595, 499)
    Me.Check劣化１０以上１１.Name = "Check劣化１０以上１１"
    Me.Check劣化１０以上１１.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０以上１１.TabIndex = 94
    Me.Check劣化１０以上１１.Text = "2"
    Me.Check劣化１０以上１１.UseVisualStyleBackColor = True
    '
    'Check劣化点数５
    '
    Me.Check劣化点数５.AutoSize = True
    Me.Check劣化点数５.Location = New System.Drawing.Point(663, 295)
    Me.Check劣化点数５.Name = "Check劣化点数５"
    Me.Check劣化点数５.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化点数５.TabIndex = 93
    Me.Check劣化点数５.Text = "2"
    Me.Check劣化点数５.UseVisualStyleBackColor = True
    '
    'Check劣化１０以上６
    '
    Me.Check劣化１０以上６.AutoSize = True
    Me.Check劣化１０以上６.Location = New System.Drawing.Point(595, 345)
    Me.Check劣化１０以上６.Name = "Check劣化１０以上６"
    Me.Check劣化１０以上６.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０以上６.TabIndex = 92
    Me.Check劣化１０以上６.Text = "1"
    Me.Check劣化１０以上６.UseVisualStyleBackColor = True
    '
    'Check劣化点数６
    '
    Me.Check劣化点数６.AutoSize = True
    Me.Check劣化点数６.Location = New System.Drawing.Point(663, 345)
    Me.Check劣化点数６.Name = "Check劣化点数６"
    Me.Check劣化点数６.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化点数６.TabIndex = 91
    Me.Check劣化点数６.Text = "1"
    Me.Check劣化点数６.UseVisualStyleBackColor = True
    '
    'Check劣化１０以上７
    '
    Me.Check劣化１０以上７.AutoSize = True
    Me.Check劣化１０以上７.Location = New System.Drawing.Point(595, 393)
    Me.Check劣化１０以上７.Name = "Check劣化１０以上７"
    Me.Check劣化１０以上７.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０以上７.TabIndex = 90
    Me.Check劣化１０以上７.Text = "1"
    Me.Check劣化１０以上７.UseVisualStyleBackColor = True
    '
    'Check劣化点数７
    '
    Me.Check劣化点数７.AutoSize = True
    Me.Check劣化点数７.Location = New System.Drawing.Point(663, 393)
    Me.Check劣化点数７.Name = "Check劣化点数７"
    Me.Check劣化点数７.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化点数７.TabIndex = 89
    Me.Check劣化点数７.Text = "1"
    Me.Check劣化点数７.UseVisualStyleBackColor = True
    '
    'Check劣化１０以上８
    '
    Me.Check劣化１０以上８.AutoSize = True
    Me.Check劣化１０以上８.Location = New System.Drawing.Point(595, 419)
    Me.Check劣化１０以上８.Name = "Check劣化１０以上８"
    Me.Check劣化１０以上８.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０以上８.TabIndex = 88
    Me.Check劣化１０以上８.Text = "1"
    Me.Check劣化１０以上８.UseVisualStyleBackColor = True
    '
    'Check劣化点数８
    '
    Me.Check劣化点数８.AutoSize = True
    Me.Check劣化点数８.Location = New System.Drawing.Point(663, 419)
    Me.Check劣化点数８.Name = "Check劣化点数８"
    Me.Check劣化点数８.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化点数８.TabIndex = 87
    Me.Check劣化点数８.Text = "1"
    Me.Check劣化点数８.UseVisualStyleBackColor = True
    '
    'Check劣化１０未満９
    '
    Me.Check劣化１０未満９.AutoSize = True
    Me.Check劣化１０未満９.Location = New System.Drawing.Point(527, 439)
    Me.Check劣化１０未満９.Name = "Check劣化１０未満９"
    Me.Check劣化１０未満９.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０未満９.TabIndex = 86
    Me.Check劣化１０未満９.Text = "2"
    Me.Check劣化１０未満９.UseVisualStyleBackColor = True
    '
    'Check劣化１０以上９
    '
    Me.Check劣化１０以上９.AutoSize = True
    Me.Check劣化１０以上９.Location = New System.Drawing.Point(595, 439)
    Me.Check劣化１０以上９.Name = "Check劣化１０以上９"
    Me.Check劣化１０以上９.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０以上９.TabIndex = 85
    Me.Check劣化１０以上９.Text = "2"
    Me.Check劣化１０以上９.UseVisualStyleBackColor = True
    '
    'Check劣化点数９
    '
    Me.Check劣化点数９.AutoSize = True
    Me.Check劣化点数９.Location = New System.Drawing.Point(663, 439)
    Me.Check劣化点数９.Name = "Check劣化点数９"
    Me.Check劣化点数９.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化点数９.TabIndex = 84
    Me.Check劣化点数９.Text = "2"
    Me.Check劣化点数９.UseVisualStyleBackColor = True
    '
    'Check劣化点数１
    '
    Me.Check劣化点数１.AutoSize = True
    Me.Check劣化点数１.Location = New System.Drawing.Point(663, 134)
    Me.Check劣化点数１.Name = "Check劣化点数１"
    Me.Check劣化点数１.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化点数１.TabIndex = 83
    Me.Check劣化点数１.Text = "2"
    Me.Check劣化点数１.UseVisualStyleBackColor = True
    '
    'Check劣化１０以上１
    '
    Me.Check劣化１０以上１.AutoSize = True
    Me.Check劣化１０以上１.Location = New System.Drawing.Point(595, 134)
    Me.Check劣化１０以上１.Name = "Check劣化１０以上１"
    Me.Check劣化１０以上１.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０以上１.TabIndex = 82
    Me.Check劣化１０以上１.Text = "2"
    Me.Check劣化１０以上１.UseVisualStyleBackColor = True
    '
    'Check劣化１０未満１
    '
    Me.Check劣化１０未満１.AutoSize = True
    Me.Check劣化１０未満１.Location = New System.Drawing.Point(527, 134)
    Me.Check劣化１０未満１.Name = "Check劣化１０未満１"
    Me.Check劣化１０未満１.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０未満１.TabIndex = 81
    Me.Check劣化１０未満１.Text = "2"
    Me.Check劣化１０未満１.UseVisualStyleBackColor = True
    '
    'Check劣化１０以上２
    '
    Me.Check劣化１０以上２.AutoSize = True
    Me.Check劣化１０以上２.Location = New System.Drawing.Point(595, 163)
    Me.Check劣化１０以上２.Name = "Check劣化１０以上２"
    Me.Check劣化１０以上２.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０以上２.TabIndex = 80
    Me.Check劣化１０以上２.Text = "2"
    Me.Check劣化１０以上２.UseVisualStyleBackColor = True
    '
    'Check劣化点数２
    '
    Me.Check劣化点数２.AutoSize = True
    Me.Check劣化点数２.Location = New System.Drawing.Point(663, 163)
    Me.Check劣化点数２.Name = "Check劣化点数２"
    Me.Check劣化点数２.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化点数２.TabIndex = 79
    Me.Check劣化点数２.Text = "2"
    Me.Check劣化点数２.UseVisualStyleBackColor = True
    '
    'Check劣化１０未満４
    '
    Me.Check劣化１０未満４.AutoSize = True
    Me.Check劣化１０未満４.Location = New System.Drawing.Point(527, 243)
    Me.Check劣化１０未満４.Name = "Check劣化１０未満４"
    Me.Check劣化１０未満４.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０未満４.TabIndex = 78
    Me.Check劣化１０未満４.Text = "4"
    Me.Check劣化１０未満４.UseVisualStyleBackColor = True
    '
    'Check劣化１０以上４
    '
    Me.Check劣化１０以上４.AutoSize = True
    Me.Check劣化１０以上４.Location = New System.Drawing.Point(595, 243)
    Me.Check劣化１０以上４.Name = "Check劣化１０以上４"
    Me.Check劣化１０以上４.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０以上４.TabIndex = 77
    Me.Check劣化１０以上４.Text = "4"
    Me.Check劣化１０以上４.UseVisualStyleBackColor = True
    '
    'Check劣化点数４
    '
    Me.Check劣化点数４.AutoSize = True
    Me.Check劣化点数４.Location = New System.Drawing.Point(663, 243)
    Me.Check劣化点数４.Name = "Check劣化点数４"
    Me.Check劣化点数４.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化点数４.TabIndex = 76
    Me.Check劣化点数４.Text = "4"
    Me.Check劣化点数４.UseVisualStyleBackColor = True
    '
    'Check劣化１０未満５
    '
    Me.Check劣化１０未満５.AutoSize = True
    Me.Check劣化１０未満５.Location = New System.Drawing.Point(527, 295)
    Me.Check劣化１０未満５.Name = "Check劣化１０未満５"
    Me.Check劣化１０未満５.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０未満５.TabIndex = 75
    Me.Check劣化１０未満５.Text = "2"
    Me.Check劣化１０未満５.UseVisualStyleBackColor = True
    '
    'Check劣化１０以上５
    '
    Me.Check劣化１０以上５.AutoSize = True
    Me.Check劣化１０以上５.Location = New System.Drawing.Point(595, 295)
    Me.Check劣化１０以上５.Name = "Check劣化１０以上５"
    Me.Check劣化１０以上５.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０以上５.TabIndex = 74
    Me.Check劣化１０以上５.Text = "2"
    Me.Check劣化１０以上５.UseVisualStyleBackColor = True
    '
    'Check劣化１０未満２
    '
    Me.Check劣化１０未満２.AutoSize = True
    Me.Check劣化１０未満２.Location = New System.Drawing.Point(527, 163)
    Me.Check劣化１０未満２.Name = "Check劣化１０未満２"
    Me.Check劣化１０未満２.Size = New System.Drawing.Size(30, 16)
    Me.Check劣化１０未満２.TabIndex = 73
    Me.Check劣化１０未満２.Text = "2"
    Me.Check劣化１０未満２.UseVisualStyleBackColor = True
    '
    'Label劣化点数
    '
    Me.Label劣化点数.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label劣化点数.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label劣化点数.Location = New System.Drawing.Point(649, 561)
    Me.Label劣化点数.Name = "Label劣化点数"
    Me.Label劣化点数.Size = New System.Drawing.Size(53, 12)
    Me.Label劣化点数.TabIndex = 72
    Me.Label劣化点数.Text = "金属板"
    Me.Label劣化点数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label劣化１０以上計
    '
    Me.Label劣化１０以上計.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label劣化１０以上計.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label劣化１０以上計.Location = New System.Drawing.Point(582, 561)
    Me.Label劣化１０以上計.Name = "Label劣化１０以上計"
    Me.Label劣化１０以上計.Size = New System.Drawing.Size(53, 12)
    Me.Label劣化１０以上計.TabIndex = 71
    Me.Label劣化１０以上計.Text = "金属板"
    Me.Label劣化１０以上計.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label167
    '
    Me.Label167.AutoSize = True
    Me.Label167.BackColor = System.Drawing.SystemColors.Control
    Me.Label167.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label167.Location = New System.Drawing.Point(210, 480)
    Me.Label167.Name = "Label167"
    Me.Label167.Size = New System.Drawing.Size(269, 12)
    Me.Label167.TabIndex = 70
    Me.Label167.Text = "水浸み痕、変色、亀裂、カビ、腐朽、蟻害がある"
    '
    'Label166
    '
    Me.Label166.AutoSize = True
    Me.Label166.BackColor = System.Drawing.SystemColors.Control
    Me.Label166.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label166.Location = New System.Drawing.Point(210, 500)
    Me.Label166.Name = "Label166"
    Me.Label166.Size = New System.Drawing.Size(185, 12)
    Me.Label166.TabIndex = 69
    Me.Label166.Text = "傾斜、過度の振動、床鳴りがある"
    '
    'Label165
    '
    Me.Label165.AutoSize = True
    Me.Label165.BackColor = System.Drawing.SystemColors.Control
    Me.Label165.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label165.Location = New System.Drawing.Point(210, 520)
    Me.Label165.Name = "Label165"
    Me.Label165.Size = New System.Drawing.Size(185, 12)
    Me.Label165.TabIndex = 68
    Me.Label165.Text = "傾斜、過度の振動、床鳴りがある"
    '
    'Label164
    '
    Me.Label164.AutoSize = True
    Me.Label164.BackColor = System.Drawing.SystemColors.Control
    Me.Label164.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label164.Location = New System.Drawing.Point(210, 540)
    Me.Label164.Name = "Label164"
    Me.Label164.Size = New System.Drawing.Size(269, 12)
    Me.Label164.TabIndex = 67
    Me.Label164.Text = "基礎の亀裂や床下部材に腐朽、蟻道、蟻害がある"
    '
    'Label163
    '
    Me.Label163.AutoSize = True
    Me.Label163.BackColor = System.Drawing.SystemColors.Control
    Me.Label163.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label163.Location = New System.Drawing.Point(210, 561)
    Me.Label163.Name = "Label163"
    Me.Label163.Size = New System.Drawing.Size(65, 12)
    Me.Label163.TabIndex = 66
    Me.Label163.Text = "合　　　計"
    '
    'Label劣化１０未満計
    '
    Me.Label劣化１０未満計.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label劣化１０未満計.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label劣化１０未満計.Location = New System.Drawing.Point(514, 561)
    Me.Label劣化１０未満計.Name = "Label劣化１０未満計"
    Me.Label劣化１０未満計.Size = New System.Drawing.Size(53, 12)
    Me.Label劣化１０未満計.TabIndex = 65
    Me.Label劣化１０未満計.Text = "金属板"
    Me.Label劣化１０未満計.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label157
    '
    Me.Label157.AutoSize = True
    Me.Label157.BackColor = System.Drawing.SystemColors.Control
    Me.Label157.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label157.Location = New System.Drawing.Point(210, 144)
    Me.Label157.Name = "Label157"
    Me.Label157.Size = New System.Drawing.Size(173, 12)
    Me.Label157.TabIndex = 60
    Me.Label157.Text = "割れ、欠け、ずれ、欠落がある"
    '
    'Label156
    '
    Me.Label156.AutoSize = True
    Me.Label156.BackColor = System.Drawing.SystemColors.Control
    Me.Label156.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label156.Location = New System.Drawing.Point(210, 164)
    Me.Label156.Name = "Label156"
    Me.Label156.Size = New System.Drawing.Size(221, 12)
    Me.Label156.TabIndex = 59
    Me.Label156.Text = "変退色、さび、割れ、ずれ、欠落がある"
    '
    'Label155
    '
    Me.Label155.AutoSize = True
    Me.Label155.BackColor = System.Drawing.SystemColors.Control
    Me.Label155.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label155.Location = New System.Drawing.Point(210, 184)
    Me.Label155.Name = "Label155"
    Me.Label155.Size = New System.Drawing.Size(221, 12)
    Me.Label155.TabIndex = 58
    Me.Label155.Text = "変退色、さび、割れ、ずれ、欠落がある"
    '
    'Label154
    '
    Me.Label154.AutoSize = True
    Me.Label154.BackColor = System.Drawing.SystemColors.Control
    Me.Label154.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label154.Location = New System.Drawing.Point(210, 204)
    Me.Label154.Name = "Label154"
    Me.Label154.Size = New System.Drawing.Size(269, 12)
    Me.Label154.TabIndex = 57
    Me.Label154.Text = "水浸み痕、こけ、割れ、抜け節ずれ、腐朽がある"
    '
    'Label153
    '
    Me.Label153.AutoSize = True
    Me.Label153.BackColor = System.Drawing.SystemColors.Control
    Me.Label153.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label153.Location = New System.Drawing.Point(210, 224)
    Me.Label153.Name = "Label153"
    Me.Label153.Size = New System.Drawing.Size(245, 12)
    Me.Label153.TabIndex = 56
    Me.Label153.Text = "こけ、割れ、ずれ、欠落、シール切れがある"
    '
    'Label152
    '
    Me.Label152.BackColor = System.Drawing.SystemColors.Control
    Me.Label152.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label152.Location = New System.Drawing.Point(210, 244)
    Me.Label152.Name = "Label152"
    Me.Label152.Size = New System.Drawing.Size(283, 24)
    Me.Label152.TabIndex = 55
    Me.Label152.Text = "変退色、さび、さび穴、ずれ、めくれ、目地空き、シール切れがある"
    '
    'Label151
    '
    Me.Label151.AutoSize = True
    Me.Label151.BackColor = System.Drawing.SystemColors.Control
    Me.Label151.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label151.Location = New System.Drawing.Point(210, 276)
    Me.Label151.Name = "Label151"
    Me.Label151.Size = New System.Drawing.Size(203, 12)
    Me.Label151.TabIndex = 54
    Me.Label151.Text = "こけ、0.3mm以上の亀裂、剥落がある"
    '
    'Label150
    '
    Me.Label150.AutoSize = True
    Me.Label150.BackColor = System.Drawing.SystemColors.Control
    Me.Label150.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label150.Location = New System.Drawing.Point(210, 296)
    Me.Label150.Name = "Label150"
    Me.Label150.Size = New System.Drawing.Size(233, 12)
    Me.Label150.TabIndex = 53
    Me.Label150.Text = "水浸み痕、こけ、腐朽、蟻道、蟻害がある"
    '
    'Label149
    '
    Me.Label149.AutoSize = True
    Me.Label149.BackColor = System.Drawing.SystemColors.Control
    Me.Label149.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label149.Location = New System.Drawing.Point(210, 316)
    Me.Label149.Name = "Label149"
    Me.Label149.Size = New System.Drawing.Size(269, 12)
    Me.Label149.TabIndex = 52
    Me.Label149.Text = "水浸み痕、こけ、割れ、抜け節ずれ、腐朽がある"
    '
    'Label148
    '
    Me.Label148.AutoSize = True
    Me.Label148.BackColor = System.Drawing.SystemColors.Control
    Me.Label148.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label148.Location = New System.Drawing.Point(210, 336)
    Me.Label148.Name = "Label148"
    Me.Label148.Size = New System.Drawing.Size(245, 12)
    Me.Label148.TabIndex = 51
    Me.Label148.Text = "こけ、割れ、ずれ、欠落、シール切れがある"
    '
    'Label147
    '
    Me.Label147.BackColor = System.Drawing.SystemColors.Control
    Me.Label147.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label147.Location = New System.Drawing.Point(210, 356)
    Me.Label147.Name = "Label147"
    Me.Label147.Size = New System.Drawing.Size(283, 24)
    Me.Label147.TabIndex = 50
    Me.Label147.Text = "変退色、さび、さび穴、ずれ、めくれ、目地空き、シール切れがある"
    '
    'Label146
    '
    Me.Label146.BackColor = System.Drawing.SystemColors.Control
    Me.Label146.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label146.Location = New System.Drawing.Point(210, 388)
    Me.Label146.Name = "Label146"
    Me.Label146.Size = New System.Drawing.Size(293, 24)
    Me.Label146.TabIndex = 49
    Me.Label146.Text = "外壁面との接合部に亀裂、隙間、緩み、シール切れ、剥離がある"
    '
    'Label145
    '
    Me.Label145.AutoSize = True
    Me.Label145.BackColor = System.Drawing.SystemColors.Control
    Me.Label145.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label145.Location = New System.Drawing.Point(210, 420)
    Me.Label145.Name = "Label145"
    Me.Label145.Size = New System.Drawing.Size(293, 12)
    Me.Label145.TabIndex = 48
    Me.Label145.Text = "壁面を伝って流れている、または排水の仕組みが無い"
    '
    'Label144
    '
    Me.Label144.AutoSize = True
    Me.Label144.BackColor = System.Drawing.SystemColors.Control
    Me.Label144.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label144.Location = New System.Drawing.Point(210, 440)
    Me.Label144.Name = "Label144"
    Me.Label144.Size = New System.Drawing.Size(209, 12)
    Me.Label144.TabIndex = 47
    Me.Label144.Text = "水浸み痕、はがれ、亀裂、カビがある"
    '
    'Label143
    '
    Me.Label143.AutoSize = True
    Me.Label143.BackColor = System.Drawing.SystemColors.Control
    Me.Label143.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label143.Location = New System.Drawing.Point(40, 470)
    Me.Label143.Name = "Label143"
    Me.Label143.Size = New System.Drawing.Size(29, 12)
    Me.Label143.TabIndex = 46
    Me.Label143.Text = "浴室"
    '
    'Label142
    '
    Me.Label142.AutoSize = True
    Me.Label142.BackColor = System.Drawing.SystemColors.Control
    End Sub

End Class
