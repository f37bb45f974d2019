Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.Check劣変改修.Location = New System.Drawing.Point(160, 14)
        Me.Check劣変改修.Name = "Check劣変改修"
        Me.Check劣変改修.Size = New System.Drawing.Size(48, 16)
        Me.Check劣変改修.TabIndex = 18
        Me.Check劣変改修.Text = "改修"
        Me.Check劣変改修.UseVisualStyleBackColor = True
        '
        'Radio劣変3
        '
        Me.Radio劣変3.AutoSize = True
        Me.Radio劣変3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio劣変3.Location = New System.Drawing.Point(15, 48)
        Me.Radio劣変3.Name = "Radio劣変3"
        Me.Radio劣変3.Size = New System.Drawing.Size(155, 16)
        Me.Radio劣変3.TabIndex = 17
        Me.Radio劣変3.TabStop = True
        Me.Radio劣変3.Tag = "2"
        Me.Radio劣変3.Text = "著しい劣化が認められる"
        Me.Radio劣変3.UseVisualStyleBackColor = False
        '
        'Radio劣変2
        '
        Me.Radio劣変2.AutoSize = True
        Me.Radio劣変2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio劣変2.Location = New System.Drawing.Point(15, 31)
        Me.Radio劣変2.Name = "Radio劣変2"
        Me.Radio劣変2.Size = New System.Drawing.Size(167, 16)
        Me.Radio劣変2.TabIndex = 16
        Me.Radio劣変2.TabStop = True
        Me.Radio劣変2.Tag = "1"
        Me.Radio劣変2.Text = "部分的な劣化が認められる"
        Me.Radio劣変2.UseVisualStyleBackColor = False
        '
        'Radio劣変1
        '
        Me.Radio劣変1.AutoSize = True
        Me.Radio劣変1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio劣変1.Location = New System.Drawing.Point(15, 14)
        Me.Radio劣変1.Name = "Radio劣変1"
        Me.Radio劣変1.Size = New System.Drawing.Size(131, 16)
        Me.Radio劣変1.TabIndex = 15
        Me.Radio劣変1.TabStop = True
        Me.Radio劣変1.Tag = "0"
        Me.Radio劣変1.Text = "劣化が認められない"
        Me.Radio劣変1.UseVisualStyleBackColor = False
        '
        'Group開口低減
        '
        Me.Group開口低減.BackColor = System.Drawing.SystemColors.Control
        Me.Group開口低減.Controls.Add(Me.GroupBox4)
        Me.Group開口低減.Controls.Add(Me.GroupBox3)
        Me.Group開口低減.ForeColor = System.Drawing.Color.Black
        Me.Group開口低減.Location = New System.Drawing.Point(6, 389)
        Me.Group開口低減.Name = "Group開口低減"
        Me.Group開口低減.Size = New System.Drawing.Size(342, 57)
        Me.Group開口低減.TabIndex = 99
        Me.Group開口低減.TabStop = False
        Me.Group開口低減.Text = "開口低減の根拠"
        Me.Group開口低減.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.Radio開口種2)
        Me.GroupBox4.Controls.Add(Me.Radio開口種1)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(190, 15)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(145, 35)
        Me.GroupBox4.TabIndex = 20
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "開口種類"
        '
        'Radio開口種2
        '
        Me.Radio開口種2.AutoSize = True
        Me.Radio開口種2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio開口種2.Location = New System.Drawing.Point(69, 14)
        Me.Radio開口種2.Name = "Radio開口種2"
        Me.Radio開口種2.Size = New System.Drawing.Size(71, 16)
        Me.Radio開口種2.TabIndex = 16
        Me.Radio開口種2.TabStop = True
        Me.Radio開口種2.Tag = "1"
        Me.Radio開口種2.Text = "掃き出し"
        Me.Radio開口種2.UseVisualStyleBackColor = False
        '
        'Radio開口種1
        '
        Me.Radio開口種1.AutoSize = True
        Me.Radio開口種1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio開口種1.Location = New System.Drawing.Point(10, 14)
        Me.Radio開口種1.Name = "Radio開口種1"
        Me.Radio開口種1.Size = New System.Drawing.Size(47, 16)
        Me.Radio開口種1.TabIndex = 15
        Me.Radio開口種1.TabStop = True
        Me.Radio開口種1.Tag = "0"
        Me.Radio開口種1.Text = "窓型"
        Me.Radio開口種1.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.Radio開口幅4)
        Me.GroupBox3.Controls.Add(Me.Radio開口幅3)
        Me.GroupBox3.Controls.Add(Me.Radio開口幅2)
        Me.GroupBox3.Controls.Add(Me.Radio開口幅1)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(175, 35)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "開口幅"
        '
        'Radio開口幅4
        '
        Me.Radio開口幅4.AutoSize = True
        Me.Radio開口幅4.BackColor = System.Drawing.SystemColors.Control
        Me.Radio開口幅4.Location = New System.Drawing.Point(120, 31)
        Me.Radio開口幅4.Name = "Radio開口幅4"
        Me.Radio開口幅4.Size = New System.Drawing.Size(53, 16)
        Me.Radio開口幅4.TabIndex = 18
        Me.Radio開口幅4.TabStop = True
        Me.Radio開口幅4.Tag = "2"
        Me.Radio開口幅4.Text = "2m 超"
        Me.Radio開口幅4.UseVisualStyleBackColor = False
        Me.Radio開口幅4.Visible = False
        '
        'Radio開口幅3
        '
        Me.Radio開口幅3.AutoSize = True
        Me.Radio開口幅3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio開口幅3.Location = New System.Drawing.Point(10, 31)
        Me.Radio開口幅3.Name = "Radio開口幅3"
        Me.Radio開口幅3.Size = New System.Drawing.Size(101, 16)
        Me.Radio開口幅3.TabIndex = 17
        Me.Radio開口幅3.TabStop = True
        Me.Radio開口幅3.Tag = "2"
        Me.Radio開口幅3.Text = "1m 超 2m 以下"
        Me.Radio開口幅3.UseVisualStyleBackColor = False
        Me.Radio開口幅3.Visible = False
        '
        'Radio開口幅2
        '
        Me.Radio開口幅2.AutoSize = True
        Me.Radio開口幅2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio開口幅2.Location = New System.Drawing.Point(95, 14)
        Me.Radio開口幅2.Name = "Radio開口幅2"
        Me.Radio開口幅2.Size = New System.Drawing.Size(59, 16)
        Me.Radio開口幅2.TabIndex = 16
        Me.Radio開口幅2.TabStop = True
        Me.Radio開口幅2.Tag = "1"
        Me.Radio開口幅2.Text = "有開口"
        Me.Radio開口幅2.UseVisualStyleBackColor = False
        '
        'Radio開口幅1
        '
        Me.Radio開口幅1.AutoSize = True
        Me.Radio開口幅1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio開口幅1.Location = New System.Drawing.Point(10, 14)
        Me.Radio開口幅1.Name = "Radio開口幅1"
        Me.Radio開口幅1.Size = New System.Drawing.Size(59, 16)
        Me.Radio開口幅1.TabIndex = 15
        Me.Radio開口幅1.TabStop = True
        Me.Radio開口幅1.Tag = "0"
        Me.Radio開口幅1.Text = "無開口"
        Me.Radio開口幅1.UseVisualStyleBackColor = False
        '
        'Group接合部仕様
        '
        Me.Group接合部仕様.BackColor = System.Drawing.SystemColors.Control
        Me.Group接合部仕様.Controls.Add(Me.Check接仕変改修)
        Me.Group接合部仕様.Controls.Add(Me.Radio接仕変4)
        Me.Group接合部仕様.Controls.Add(Me.Radio接仕変3)
        Me.Group接合部仕様.Controls.Add(Me.Radio接仕変2)
        Me.Group接合部仕様.Controls.Add(Me.Radio接仕変1)
        Me.Group接合部仕様.ForeColor = System.Drawing.Color.Black
        Me.Group接合部仕様.Location = New System.Drawing.Point(515, 173)
        Me.Group接合部仕様.Name = "Group接合部仕様"
        Me.Group接合部仕様.Size = New System.Drawing.Size(103, 97)
        Me.Group接合部仕様.TabIndex = 100
        Me.Group接合部仕様.TabStop = False
        Me.Group接合部仕様.Text = "接合部の仕様"
        Me.Group接合部仕様.Visible = False
        '
        'Check接仕変改修
        '
        Me.Check接仕変改修.AutoSize = True
        Me.Check接仕変改修.Location = New System.Drawing.Point(52, 77)
        Me.Check接仕変改修.Name = "Check接仕変改修"
        Me.Check接仕変改修.Size = New System.Drawing.Size(48, 16)
        Me.Check接仕変改修.TabIndex = 19
        Me.Check接仕変改修.Text = "改修"
        Me.Check接仕変改修.UseVisualStyleBackColor = True
        '
        'Radio接仕変4
        '
        Me.Radio接仕変4.AutoSize = True
        Me.Radio接仕変4.BackColor = System.Drawing.SystemColors.Control
        Me.Radio接仕変4.Location = New System.Drawing.Point(15, 65)
        Me.Radio接仕変4.Name = "Radio接仕変4"
        Me.Radio接仕変4.Size = New System.Drawing.Size(35, 16)
        Me.Radio接仕変4.TabIndex = 18
        Me.Radio接仕変4.TabStop = True
        Me.Radio接仕変4.Tag = "3"
        Me.Radio接仕変4.Text = "Ⅳ"
        Me.Radio接仕変4.UseVisualStyleBackColor = False
        '
        'Radio接仕変3
        '
        Me.Radio接仕変3.AutoSize = True
        Me.Radio接仕変3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio接仕変3.Location = New System.Drawing.Point(15, 48)
        Me.Radio接仕変3.Name = "Radio接仕変3"
        Me.Radio接仕変3.Size = New System.Drawing.Size(35, 16)
        Me.Radio接仕変3.TabIndex = 17
        Me.Radio接仕変3.TabStop = True
        Me.Radio接仕変3.Tag = "2"
        Me.Radio接仕変3.Text = "Ⅲ"
        Me.Radio接仕変3.UseVisualStyleBackColor = False
        '
        'Radio接仕変2
        '
        Me.Radio接仕変2.AutoSize = True
        Me.Radio接仕変2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio接仕変2.Location = New System.Drawing.Point(15, 31)
        Me.Radio接仕変2.Name = "Radio接仕変2"
        Me.Radio接仕変2.Size = New System.Drawing.Size(35, 16)
        Me.Radio接仕変2.TabIndex = 16
        Me.Radio接仕変2.TabStop = True
        Me.Radio接仕変2.Tag = "1"
        Me.Radio接仕変2.Text = "Ⅱ"
        Me.Radio接仕変2.UseVisualStyleBackColor = False
        '
        'Radio接仕変1
        '
        Me.Radio接仕変1.AutoSize = True
        Me.Radio接仕変1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio接仕変1.Location = New System.Drawing.Point(15, 14)
        Me.Radio接仕変1.Name = "Radio接仕変1"
        Me.Radio接仕変1.Size = New System.Drawing.Size(35, 16)
        Me.Radio接仕変1.TabIndex = 15
        Me.Radio接仕変1.TabStop = True
        Me.Radio接仕変1.Tag = "0"
        Me.Radio接仕変1.Text = "Ⅰ"
        Me.Radio接仕変1.UseVisualStyleBackColor = False
        '
        'Group基礎仕様
        '
        Me.Group基礎仕様.BackColor = System.Drawing.SystemColors.Control
        Me.Group基礎仕様.Controls.Add(Me.Check基仕変改修)
        Me.Group基礎仕様.Controls.Add(Me.Radio基仕変3)
        Me.Group基礎仕様.Controls.Add(Me.Radio基仕変2)
        Me.Group基礎仕様.Controls.Add(Me.Radio基仕変1)
        Me.Group基礎仕様.ForeColor = System.Drawing.Color.Black
        Me.Group基礎仕様.Location = New System.Drawing.Point(416, 73)
        Me.Group基礎仕様.Name = "Group基礎仕様"
        Me.Group基礎仕様.Size = New System.Drawing.Size(103, 97)
        Me.Group基礎仕様.TabIndex = 101
        Me.Group基礎仕様.TabStop = False
        Me.Group基礎仕様.Text = "基礎の仕様"
        Me.Group基礎仕様.Visible = False
        '
        'Check基仕変改修
        '
        Me.Check基仕変改修.AutoSize = True
        Me.Check基仕変改修.Location = New System.Drawing.Point(52, 77)
        Me.Check基仕変改修.Name = "Check基仕変改修"
        Me.Check基仕変改修.Size = New System.Drawing.Size(48, 16)
        Me.Check基仕変改修.TabIndex = 19
        Me.Check基仕変改修.Text = "改修"
        Me.Check基仕変改修.UseVisualStyleBackColor = True
        '
        'Radio基仕変3
        '
        Me.Radio基仕変3.AutoSize = True
        Me.Radio基仕変3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基仕変3.Location = New System.Drawing.Point(15, 48)
        Me.Radio基仕変3.Name = "Radio基仕変3"
        Me.Radio基仕変3.Size = New System.Drawing.Size(35, 16)
        Me.Radio基仕変3.TabIndex = 17
        Me.Radio基仕変3.TabStop = True
        Me.Radio基仕変3.Tag = "2"
        Me.Radio基仕変3.Text = "Ⅲ"
        Me.Radio基仕変3.UseVisualStyleBackColor = False
        '
        'Radio基仕変2
        '
        Me.Radio基仕変2.AutoSize = True
        Me.Radio基仕変2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基仕変2.Location = New System.Drawing.Point(15, 31)
        Me.Radio基仕変2.Name = "Radio基仕変2"
        Me.Radio基仕変2.Size = New System.Drawing.Size(35, 16)
        Me.Radio基仕変2.TabIndex = 16
        Me.Radio基仕変2.TabStop = True
        Me.Radio基仕変2.Tag = "1"
        Me.Radio基仕変2.Text = "Ⅱ"
        Me.Radio基仕変2.UseVisualStyleBackColor = False
        '
        'Radio基仕変1
        '
        Me.Radio基仕変1.AutoSize = True
        Me.Radio基仕変1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基仕変1.Location = New System.Drawing.Point(15, 14)
        Me.Radio基仕変1.Name = "Radio基仕変1"
        Me.Radio基仕変1.Size = New System.Drawing.Size(35, 16)
        Me.Radio基仕変1.TabIndex = 15
        Me.Radio基仕変1.TabStop = True
        Me.Radio基仕変1.Tag = "0"
        Me.Radio基仕変1.Text = "Ⅰ"
        Me.Radio基仕変1.UseVisualStyleBackColor = False
        '
        'Group独立柱
        '
        Me.Group独立柱.BackColor = System.Drawing.SystemColors.Control
        Me.Group独立柱.Controls.Add(Me.GroupBox13)
        Me.Group独立柱.Controls.Add(Me.GroupBox10)
        Me.Group独立柱.Controls.Add(Me.GroupBox9)
        Me.Group独立柱.Controls.Add(Me.GroupBox8)
        Me.Group独立柱.ForeColor = System.Drawing.Color.Black
        Me.Group独立柱.Location = New System.Drawing.Point(714, 209)
        Me.Group独立柱.Name = "Group独立柱"
        Me.Group独立柱.Size = New System.Drawing.Size(254, 300)
        Me.Group独立柱.TabIndex = 102
        Me.Group独立柱.TabStop = False
        Me.Group独立柱.Text = "独立柱の耐力と剛性"
        Me.Group独立柱.Visible = False
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox13.Controls.Add(Me.Group垂壁ＹＬ)
        Me.GroupBox13.Controls.Add(Me.Group垂壁Ｙ)
        Me.GroupBox13.ForeColor = System.Drawing.Color.Black
        Me.GroupBox13.Location = New System.Drawing.Point(130, 94)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(118, 200)
        Me.GroupBox13.TabIndex = 23
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Ｙ方向"
        '
        'Group垂壁ＹＬ
        '
        Me.Group垂壁ＹＬ.BackColor = System.Drawing.SystemColors.Control
        Me.Group垂壁ＹＬ.Controls.Add(Me.Radio垂壁LY2)
        Me.Group垂壁ＹＬ.Controls.Add(Me.Radio垂壁LY1)
        Me.Group垂壁ＹＬ.ForeColor = System.Drawing.Color.Black
        Me.Group垂壁ＹＬ.Location = New System.Drawing.Point(6, 142)
        Me.Group垂壁ＹＬ.Name = "Group垂壁ＹＬ"
        Me.Group垂壁ＹＬ.Size = New System.Drawing.Size(106, 53)
        Me.Group垂壁ＹＬ.TabIndex = 23
        Me.Group垂壁ＹＬ.TabStop = False
        Me.Group垂壁ＹＬ.Text = "負担幅 Ｌe"
        '
        'Radio垂壁LY2
        '
        Me.Radio垂壁LY2.AutoSize = True
        Me.Radio垂壁LY2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁LY2.Location = New System.Drawing.Point(10, 31)
        Me.Radio垂壁LY2.Name = "Radio垂壁LY2"
        Me.Radio垂壁LY2.Size = New System.Drawing.Size(71, 16)
        Me.Radio垂壁LY2.TabIndex = 17
        Me.Radio垂壁LY2.TabStop = True
        Me.Radio垂壁LY2.Tag = "1"
        Me.Radio垂壁LY2.Text = "1.2m以上"
        Me.Radio垂壁LY2.UseVisualStyleBackColor = False
        '
        'Radio垂壁LY1
        '
        Me.Radio垂壁LY1.AutoSize = True
        Me.Radio垂壁LY1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁LY1.Location = New System.Drawing.Point(10, 14)
        Me.Radio垂壁LY1.Name = "Radio垂壁LY1"
        Me.Radio垂壁LY1.Size = New System.Drawing.Size(71, 16)
        Me.Radio垂壁LY1.TabIndex = 15
        Me.Radio垂壁LY1.TabStop = True
        Me.Radio垂壁LY1.Tag = "0"
        Me.Radio垂壁LY1.Text = "1.2m未満"
        Me.Radio垂壁LY1.UseVisualStyleBackColor = False
        '
        'Group垂壁Ｙ
        '
        Me.Group垂壁Ｙ.BackColor = System.Drawing.SystemColors.Control
        Me.Group垂壁Ｙ.Controls.Add(Me.Label18)
        Me.Group垂壁Ｙ.Controls.Add(Me.Radio垂壁厚Y6)
        Me.Group垂壁Ｙ.Controls.Add(Me.Radio垂壁厚Y5)
        Me.Group垂壁Ｙ.Controls.Add(Me.Radio垂壁厚Y4)
        Me.Group垂壁Ｙ.Controls.Add(Me.Radio垂壁厚Y3)
        Me.Group垂壁Ｙ.Controls.Add(Me.Radio垂壁厚Y2)
        Me.Group垂壁Ｙ.Controls.Add(Me.Radio垂壁厚Y1)
        Me.Group垂壁Ｙ.ForeColor = System.Drawing.Color.Black
        Me.Group垂壁Ｙ.Location = New System.Drawing.Point(6, 15)
        Me.Group垂壁Ｙ.Name = "Group垂壁Ｙ"
        Me.Group垂壁Ｙ.Size = New System.Drawing.Size(106, 122)
        Me.Group垂壁Ｙ.TabIndex = 22
        Me.Group垂壁Ｙ.TabStop = False
        Me.Group垂壁Ｙ.Text = "垂壁基準耐力"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(75, 103)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 12)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "(kN)"
        '
        'Radio垂壁厚Y6
        '
        Me.Radio垂壁厚Y6.AutoSize = True
        Me.Radio垂壁厚Y6.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁厚Y6.Location = New System.Drawing.Point(10, 99)
        Me.Radio垂壁厚Y6.Name = "Radio垂壁厚Y6"
        Me.Radio垂壁厚Y6.Size = New System.Drawing.Size(53, 16)
        Me.Radio垂壁厚Y6.TabIndex = 22
        Me.Radio垂壁厚Y6.TabStop = True
        Me.Radio垂壁厚Y6.Tag = "5"
        Me.Radio垂壁厚Y6.Text = "6≦Qw"
        Me.Radio垂壁厚Y6.UseVisualStyleBackColor = False
        '
        'Radio垂壁厚Y5
        '
        Me.Radio垂壁厚Y5.AutoSize = True
        Me.Radio垂壁厚Y5.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁厚Y5.Location = New System.Drawing.Point(10, 82)
        Me.Radio垂壁厚Y5.Name = "Radio垂壁厚Y5"
        Me.Radio垂壁厚Y5.Size = New System.Drawing.Size(65, 16)
        Me.Radio垂壁厚Y5.TabIndex = 21
        Me.Radio垂壁厚Y5.TabStop = True
        Me.Radio垂壁厚Y5.Tag = "4"
        Me.Radio垂壁厚Y5.Text = "5≦Qw<6"
        Me.Radio垂壁厚Y5.UseVisualStyleBackColor = False
        '
        'Radio垂壁厚Y4
        '
        Me.Radio垂壁厚Y4.AutoSize = True
        Me.Radio垂壁厚Y4.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁厚Y4.Location = New System.Drawing.Point(10, 65)
        Me.Radio垂壁厚Y4.Name = "Radio垂壁厚Y4"
        Me.Radio垂壁厚Y4.Size = New System.Drawing.Size(65, 16)
        Me.Radio垂壁厚Y4.TabIndex = 20
        Me.Radio垂壁厚Y4.TabStop = True
        Me.Radio垂壁厚Y4.Tag = "3"
        Me.Radio垂壁厚Y4.Text = "4≦Qw<5"
        Me.Radio垂壁厚Y4.UseVisualStyleBackColor = False
        '
        'Radio垂壁厚Y3
        '
        Me.Radio垂壁厚Y3.AutoSize = True
        Me.Radio垂壁厚Y3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁厚Y3.Location = New System.Drawing.Point(10, 48)
        Me.Radio垂壁厚Y3.Name = "Radio垂壁厚Y3"
        Me.Radio垂壁厚Y3.Size = New System.Drawing.Size(65, 16)
        Me.Radio垂壁厚Y3.TabIndex = 19
        Me.Radio垂壁厚Y3.TabStop = True
        Me.Radio垂壁厚Y3.Tag = "2"
        Me.Radio垂壁厚Y3.Text = "3≦Qw<4"
        Me.Radio垂壁厚Y3.UseVisualStyleBackColor = False
        '
        'Radio垂壁厚Y2
        '
        Me.Radio垂壁厚Y2.AutoSize = True
        Me.Radio垂壁厚Y2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁厚Y2.Location = New System.Drawing.Point(10, 31)
        Me.Radio垂壁厚Y2.Name = "Radio垂壁厚Y2"
        Me.Radio垂壁厚Y2.Size = New System.Drawing.Size(65, 16)
        Me.Radio垂壁厚Y2.TabIndex = 17
        Me.Radio垂壁厚Y2.TabStop = True
        Me.Radio垂壁厚Y2.Tag = "1"
        Me.Radio垂壁厚Y2.Text = "2≦Qw<3"
        Me.Radio垂壁厚Y2.UseVisualStyleBackColor = False
        '
        'Radio垂壁厚Y1
        '
        Me.Radio垂壁厚Y1.AutoSize = True
        Me.Radio垂壁厚Y1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁厚Y1.Location = New System.Drawing.Point(10, 14)
        Me.Radio垂壁厚Y1.Name = "Radio垂壁厚Y1"
        Me.Radio垂壁厚Y1.Size = New System.Drawing.Size(65, 16)
        Me.Radio垂壁厚Y1.TabIndex = 15
        Me.Radio垂壁厚Y1.TabStop = True
        Me.Radio垂壁厚Y1.Tag = "0"
        Me.Radio垂壁厚Y1.Text = "1≦Qw<2"
        Me.Radio垂壁厚Y1.UseVisualStyleBackColor = False
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox10.Controls.Add(Me.Group垂壁ＸＬ)
        Me.GroupBox10.Controls.Add(Me.Group垂壁Ｘ)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Black
        Me.GroupBox10.Location = New System.Drawing.Point(6, 94)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(118, 200)
        Me.GroupBox10.TabIndex = 22
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Ｘ方向"
        '
        'Group垂壁ＸＬ
        '
        Me.Group垂壁ＸＬ.BackColor = System.Drawing.SystemColors.Control
        Me.Group垂壁ＸＬ.Controls.Add(Me.Radio垂壁LX2)
        Me.Group垂壁ＸＬ.Controls.Add(Me.Radio垂壁LX1)
        Me.Group垂壁ＸＬ.ForeColor = System.Drawing.Color.Black
        Me.Group垂壁ＸＬ.Location = New System.Drawing.Point(6, 142)
        Me.Group垂壁ＸＬ.Name = "Group垂壁ＸＬ"
        Me.Group垂壁ＸＬ.Size = New System.Drawing.Size(106, 53)
        Me.Group垂壁ＸＬ.TabIndex = 23
        Me.Group垂壁ＸＬ.TabStop = False
        Me.Group垂壁ＸＬ.Text = "負担幅 Ｌe"
        '
        'Radio垂壁LX2
        '
        Me.Radio垂壁LX2.AutoSize = True
        Me.Radio垂壁LX2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁LX2.Location = New System.Drawing.Point(10, 31)
        Me.Radio垂壁LX2.Name = "Radio垂壁LX2"
        Me.Radio垂壁LX2.Size = New System.Drawing.Size(71, 16)
        Me.Radio垂壁LX2.TabIndex = 17
        Me.Radio垂壁LX2.TabStop = True
        Me.Radio垂壁LX2.Tag = "1"
        Me.Radio垂壁LX2.Text = "1.2m以上"
        Me.Radio垂壁LX2.UseVisualStyleBackColor = False
        '
        'Radio垂壁LX1
        '
        Me.Radio垂壁LX1.AutoSize = True
        Me.Radio垂壁LX1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁LX1.Location = New System.Drawing.Point(10, 14)
        Me.Radio垂壁LX1.Name = "Radio垂壁LX1"
        Me.Radio垂壁LX1.Size = New System.Drawing.Size(71, 16)
        Me.Radio垂壁LX1.TabIndex = 15
        Me.Radio垂壁LX1.TabStop = True
        Me.Radio垂壁LX1.Tag = "0"
        Me.Radio垂壁LX1.Text = "1.2m未満"
        Me.Radio垂壁LX1.UseVisualStyleBackColor = False
        '
        'Group垂壁Ｘ
        '
        Me.Group垂壁Ｘ.BackColor = System.Drawing.SystemColors.Control
        Me.Group垂壁Ｘ.Controls.Add(Me.Label19)
        Me.Group垂壁Ｘ.Controls.Add(Me.Radio垂壁厚X6)
        Me.Group垂壁Ｘ.Controls.Add(Me.Radio垂壁厚X5)
        Me.Group垂壁Ｘ.Controls.Add(Me.Radio垂壁厚X4)
        Me.Group垂壁Ｘ.Controls.Add(Me.Radio垂壁厚X3)
        Me.Group垂壁Ｘ.Controls.Add(Me.Radio垂壁厚X2)
        Me.Group垂壁Ｘ.Controls.Add(Me.Radio垂壁厚X1)
        Me.Group垂壁Ｘ.ForeColor = System.Drawing.Color.Black
        Me.Group垂壁Ｘ.Location = New System.Drawing.Point(6, 15)
        Me.Group垂壁Ｘ.Name = "Group垂壁Ｘ"
        Me.Group垂壁Ｘ.Size = New System.Drawing.Size(106, 122)
        Me.Group垂壁Ｘ.TabIndex = 22
        Me.Group垂壁Ｘ.TabStop = False
        Me.Group垂壁Ｘ.Text = "垂壁基準耐力"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(75, 103)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 92
        Me.Label19.Text = "(kN)"
        '
        'Radio垂壁厚X6
        '
        Me.Radio垂壁厚X6.AutoSize = True
        Me.Radio垂壁厚X6.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁厚X6.Location = New System.Drawing.Point(10, 99)
        Me.Radio垂壁厚X6.Name = "Radio垂壁厚X6"
        Me.Radio垂壁厚X6.Size = New System.Drawing.Size(53, 16)
        Me.Radio垂壁厚X6.TabIndex = 22
        Me.Radio垂壁厚X6.TabStop = True
        Me.Radio垂壁厚X6.Tag = "5"
        Me.Radio垂壁厚X6.Text = "6≦Qw"
        Me.Radio垂壁厚X6.UseVisualStyleBackColor = False
        '
        'Radio垂壁厚X5
        '
        Me.Radio垂壁厚X5.AutoSize = True
        Me.Radio垂壁厚X5.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁厚X5.Location = New System.Drawing.Point(10, 82)
        Me.Radio垂壁厚X5.Name = "Radio垂壁厚X5"
        Me.Radio垂壁厚X5.Size = New System.Drawing.Size(65, 16)
        Me.Radio垂壁厚X5.TabIndex = 21
        Me.Radio垂壁厚X5.TabStop = True
        Me.Radio垂壁厚X5.Tag = "4"
        Me.Radio垂壁厚X5.Text = "5≦Qw<6"
        Me.Radio垂壁厚X5.UseVisualStyleBackColor = False
        '
        'Radio垂壁厚X4
        '
        Me.Radio垂壁厚X4.AutoSize = True
        Me.Radio垂壁厚X4.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁厚X4.Location = New System.Drawing.Point(10, 65)
        Me.Radio垂壁厚X4.Name = "Radio垂壁厚X4"
        Me.Radio垂壁厚X4.Size = New System.Drawing.Size(65, 16)
        Me.Radio垂壁厚X4.TabIndex = 20
        Me.Radio垂壁厚X4.TabStop = True
        Me.Radio垂壁厚X4.Tag = "3"
        Me.Radio垂壁厚X4.Text = "4≦Qw<5"
        Me.Radio垂壁厚X4.UseVisualStyleBackColor = False
        '
        'Radio垂壁厚X3
        '
        Me.Radio垂壁厚X3.AutoSize = True
        Me.Radio垂壁厚X3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁厚X3.Location = New System.Drawing.Point(10, 48)
        Me.Radio垂壁厚X3.Name = "Radio垂壁厚X3"
        Me.Radio垂壁厚X3.Size = New System.Drawing.Size(65, 16)
        Me.Radio垂壁厚X3.TabIndex = 19
        Me.Radio垂壁厚X3.TabStop = True
        Me.Radio垂壁厚X3.Tag = "2"
        Me.Radio垂壁厚X3.Text = "3≦Qw<4"
        Me.Radio垂壁厚X3.UseVisualStyleBackColor = False
        '
        'Radio垂壁厚X2
        '
        Me.Radio垂壁厚X2.AutoSize = True
        Me.Radio垂壁厚X2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁厚X2.Location = New System.Drawing.Point(10, 31)
        Me.Radio垂壁厚X2.Name = "Radio垂壁厚X2"
        Me.Radio垂壁厚X2.Size = New System.Drawing.Size(65, 16)
        Me.Radio垂壁厚X2.TabIndex = 17
        Me.Radio垂壁厚X2.TabStop = True
        Me.Radio垂壁厚X2.Tag = "1"
        Me.Radio垂壁厚X2.Text = "2≦Qw<3"
        Me.Radio垂壁厚X2.UseVisualStyleBackColor = False
        '
        'Radio垂壁厚X1
        '
        Me.Radio垂壁厚X1.AutoSize = True
        Me.Radio垂壁厚X1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂壁厚X1.Location = New System.Drawing.Point(10, 14)
        Me.Radio垂壁厚X1.Name = "Radio垂壁厚X1"
        Me.Radio垂壁厚X1.Size = New System.Drawing.Size(65, 16)
        Me.Radio垂壁厚X1.TabIndex = 15
        Me.Radio垂壁厚X1.TabStop = True
        Me.Radio垂壁厚X1.Tag = "0"
        Me.Radio垂壁厚X1.Text = "1≦Qw<2"
        Me.Radio垂壁厚X1.UseVisualStyleBackColor = False
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox9.Controls.Add(Me.Radio柱材質3)
        Me.GroupBox9.Controls.Add(Me.Radio柱材質2)
        Me.GroupBox9.Controls.Add(Me.Radio柱材質1)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Black
        Me.GroupBox9.Location = New System.Drawing.Point(193, 15)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(55, 73)
        Me.GroupBox9.TabIndex = 21
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "材質"
        '
        'Radio柱材質3
        '
        Me.Radio柱材質3.AutoSize = True
        Me.Radio柱材質3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio柱材質3.Location = New System.Drawing.Point(6, 48)
        Me.Radio柱材質3.Name = "Radio柱材質3"
        Me.Radio柱材質3.Size = New System.Drawing.Size(41, 16)
        Me.Radio柱材質3.TabIndex = 19
        Me.Radio柱材質3.TabStop = True
        Me.Radio柱材質3.Tag = "2"
        Me.Radio柱材質3.Text = "ｹﾔｷ"
        Me.Radio柱材質3.UseVisualStyleBackColor = False
        '
        'Radio柱材質2
        '
        Me.Radio柱材質2.AutoSize = True
        Me.Radio柱材質2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio柱材質2.Location = New System.Drawing.Point(6, 31)
        Me.Radio柱材質2.Name = "Radio柱材質2"
        Me.Radio柱材質2.Size = New System.Drawing.Size(41, 16)
        Me.Radio柱材質2.TabIndex = 17
        Me.Radio柱材質2.TabStop = True
        Me.Radio柱材質2.Tag = "1"
        Me.Radio柱材質2.Text = "ﾋﾉｷ"
        Me.Radio柱材質2.UseVisualStyleBackColor = False
        '
        'Radio柱材質1
        '
        Me.Radio柱材質1.AutoSize = True
        Me.Radio柱材質1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio柱材質1.Location = New System.Drawing.Point(6, 14)
        Me.Radio柱材質1.Name = "Radio柱材質1"
        Me.Radio柱材質1.Size = New System.Drawing.Size(41, 16)
        Me.Radio柱材質1.TabIndex = 15
        Me.Radio柱材質1.TabStop = True
        Me.Radio柱材質1.Tag = "0"
        Me.Radio柱材質1.Text = "ｽｷﾞ"
        Me.Radio柱材質1.UseVisualStyleBackColor = False
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox8.Controls.Add(Me.Radio柱小径3)
        Me.GroupBox8.Controls.Add(Me.Radio柱小径6)
        Me.GroupBox8.Controls.Add(Me.Radio柱小径5)
        Me.GroupBox8.Controls.Add(Me.Radio柱小径2)
        Me.GroupBox8.Controls.Add(Me.Radio柱小径4)
        Me.GroupBox8.Controls.Add(Me.Radio柱小径1)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(185, 73)
        Me.GroupBox8.TabIndex = 20
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "柱の小径　mm"
        '
        'Radio柱小径3
        '
        Me.Radio柱小径3.AutoSize = True
        Me.Radio柱小径3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio柱小径3.Location = New System.Drawing.Point(6, 48)
        Me.Radio柱小径3.Name = "Radio柱小径3"
        Me.Radio柱小径3.Size = New System.Drawing.Size(89, 16)
        Me.Radio柱小径3.TabIndex = 20
        Me.Radio柱小径3.TabStop = True
        Me.Radio柱小径3.Tag = "2"
        Me.Radio柱小径3.Text = "135≦柱<150"
        Me.Radio柱小径3.UseVisualStyleBackColor = False
        '
        'Radio柱小径6
        '
        Me.Radio柱小径6.AutoSize = True
        Me.Radio柱小径6.BackColor = System.Drawing.SystemColors.Control
        Me.Radio柱小径6.Location = New System.Drawing.Point(95, 48)
        Me.Radio柱小径6.Name = "Radio柱小径6"
        Me.Radio柱小径6.Size = New System.Drawing.Size(65, 16)
        Me.Radio柱小径6.TabIndex = 19
        Me.Radio柱小径6.TabStop = True
        Me.Radio柱小径6.Tag = "5"
        Me.Radio柱小径6.Text = "240≦柱"
        Me.Radio柱小径6.UseVisualStyleBackColor = False
        '
        'Radio柱小径5
        '
        Me.Radio柱小径5.AutoSize = True
        Me.Radio柱小径5.BackColor = System.Drawing.SystemColors.Control
        Me.Radio柱小径5.Location = New System.Drawing.Point(95, 31)
        Me.Radio柱小径5.Name = "Radio柱小径5"
        Me.Radio柱小径5.Size = New System.Drawing.Size(89, 16)
        Me.Radio柱小径5.TabIndex = 18
        Me.Radio柱小径5.TabStop = True
        Me.Radio柱小径5.Tag = "4"
        Me.Radio柱小径5.Text = "180≦柱<240"
        Me.Radio柱小径5.UseVisualStyleBackColor = False
        '
        'Radio柱小径2
        '
        Me.Radio柱小径2.AutoSize = True
        Me.Radio柱小径2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio柱小径2.Location = New System.Drawing.Point(6, 31)
        Me.Radio柱小径2.Name = "Radio柱小径2"
        Me.Radio柱小径2.Size = New System.Drawing.Size(89, 16)
        Me.Radio柱小径2.TabIndex = 17
        Me.Radio柱小径2.TabStop = True
        Me.Radio柱小径2.Tag = "1"
        Me.Radio柱小径2.Text = "120≦柱<135"
        Me.Radio柱小径2.UseVisualStyleBackColor = False
        '
        'Radio柱小径4
        '
        Me.Radio柱小径4.AutoSize = True
        Me.Radio柱小径4.BackColor = System.Drawing.SystemColors.Control
        Me.Radio柱小径4.Location = New System.Drawing.Point(95, 14)
        Me.Radio柱小径4.Name = "Radio柱小径4"
        Me.Radio柱小径4.Size = New System.Drawing.Size(89, 16)
        Me.Radio柱小径4.TabIndex = 16
        Me.Radio柱小径4.TabStop = True
        Me.Radio柱小径4.Tag = "3"
        Me.Radio柱小径4.Text = "150≦柱<180"
        Me.Radio柱小径4.UseVisualStyleBackColor = False
        '
        'Radio柱小径1
        '
        Me.Radio柱小径1.AutoSize = True
        Me.Radio柱小径1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio柱小径1.Location = New System.Drawing.Point(6, 14)
        Me.Radio柱小径1.Name = "Radio柱小径1"
        Me.Radio柱小径1.Size = New System.Drawing.Size(59, 16)
        Me.Radio柱小径1.TabIndex = 15
        Me.Radio柱小径1.TabStop = True
        Me.Radio柱小径1.Tag = "0"
        Me.Radio柱小径1.Text = "柱<120"
        Me.Radio柱小径1.UseVisualStyleBackColor = False
        '
        'Group制震金具
        '
        Me.Group制震金具.BackColor = System.Drawing.SystemColors.Control
        Me.Group制震金具.Controls.Add(Me.Label制震金具)
        Me.Group制震金具.Controls.Add(Me.Button制震金具)
        Me.Group制震金具.Controls.Add(Me.Label17)
        Me.Group制震金具.Controls.Add(Me.Label10)
        Me.Group制震金具.Controls.Add(Me.Label7)
        Me.Group制震金具.Controls.Add(Me.Text制震金具4)
        Me.Group制震金具.Controls.Add(Me.Text制震金具3)
        Me.Group制震金具.Controls.Add(Me.Text制震金具2)
        Me.Group制震金具.Controls.Add(Me.Text制震金具1)
        Me.Group制震金具.Controls.Add(Me.Combo制震金具)
        Me.Group制震金具.ForeColor = System.Drawing.Color.Black
        Me.Group制震金具.Location = New System.Drawing.Point(6, 550)
        Me.Group制震金具.Name = "Group制震金具"
        Me.Group制震金具.Size = New System.Drawing.Size(342, 92)
        Me.Group制震金具.TabIndex = 103
        Me.Group制震金具.TabStop = False
        Me.Group制震金具.Text = "制震金具"
        Me.Group制震金具.Visible = False
        '
        'Label制震金具
        '
        Me.Label制震金具.AutoSize = True
        Me.Label制震金具.BackColor = System.Drawing.Color.Yellow
        Me.Label制震金具.Location = New System.Drawing.Point(244, 65)
        Me.Label制震金具.Name = "Label制震金具"
        Me.Label制震金具.Size = New System.Drawing.Size(53, 12)
        Me.Label制震金具.TabIndex = 96
        Me.Label制震金具.Text = "任意軸名"
        Me.Label制震金具.Visible = False
        '
        'Button制震金具
        '
        Me.Button制震金具.Location = New System.Drawing.Point(270, 81)
        Me.Button制震金具.Name = "Button制震金具"
        Me.Button制震金具.Size = New System.Drawing.Size(57, 25)
        Me.Button制震金具.TabIndex = 95
        Me.Button制震金具.Tag = "0"
        Me.Button制震金具.Text = "設定"
        Me.Button制震金具.UseVisualStyleBackColor = True
        Me.Button制震金具.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(25, 87)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 12)
        Me.Label17.TabIndex = 93
        Me.Label17.Text = "基準柱間隔 m"
        Me.Label17.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(25, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 12)
        Me.Label10.TabIndex = 92
        Me.Label10.Text = "基準剛性 kN/rad/m"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 12)
        Me.Label7.TabIndex = 91
        Me.Label7.Text = "基準耐力 kN/m"
        '
        'Text制震金具4
        '
        Me.Text制震金具4.Location = New System.Drawing.Point(175, 84)
        Me.Text制震金具4.Name = "Text制震金具4"
        Me.Text制震金具4.Size = New System.Drawing.Size(53, 19)
        Me.Text制震金具4.TabIndex = 87
        Me.Text制震金具4.Visible = False
        '
        'Text制震金具3
        '
        Me.Text制震金具3.Location = New System.Drawing.Point(175, 61)
        Me.Text制震金具3.Name = "Text制震金具3"
        Me.Text制震金具3.Size = New System.Drawing.Size(53, 19)
        Me.Text制震金具3.TabIndex = 86
        '
        'Text制震金具2
        '
        Me.Text制震金具2.Location = New System.Drawing.Point(175, 38)
        Me.Text制震金具2.Name = "Text制震金具2"
        Me.Text制震金具2.Size = New System.Drawing.Size(53, 19)
        Me.Text制震金具2.TabIndex = 85
        '
        'Text制震金具1
        '
        Me.Text制震金具1.Location = New System.Drawing.Point(15, 15)
        Me.Text制震金具1.Name = "Text制震金具1"
        Me.Text制震金具1.Size = New System.Drawing.Size(213, 19)
        Me.Text制震金具1.TabIndex = 84
        '
        'Combo制震金具
        '
        Me.Combo制震金具.FormattingEnabled = True
        Me.Combo制震金具.Location = New System.Drawing.Point(247, 18)
        Me.Combo制震金具.Name = "Combo制震金具"
        Me.Combo制震金具.Size = New System.Drawing.Size(311, 20)
        Me.Combo制震金具.TabIndex = 20
        Me.Combo制震金具.Visible = False
        '
        'Group垂腰壁
        '
        Me.Group垂腰壁.Controls.Add(Me.Group垂腰壁Y)
        Me.Group垂腰壁.Controls.Add(Me.Group垂腰壁X)
        Me.Group垂腰壁.ForeColor = System.Drawing.Color.Black
        Me.Group垂腰壁.Location = New System.Drawing.Point(483, 436)
        Me.Group垂腰壁.Name = "Group垂腰壁"
        Me.Group垂腰壁.Size = New System.Drawing.Size(225, 113)
        Me.Group垂腰壁.TabIndex = 104
        Me.Group垂腰壁.TabStop = False
        Me.Group垂腰壁.Text = "種　類"
        '
        'Group垂腰壁Y
        '
        Me.Group垂腰壁Y.BackColor = System.Drawing.SystemColors.Control
        Me.Group垂腰壁Y.Controls.Add(Me.Radio垂腰壁Y3)
        Me.Group垂腰壁Y.Controls.Add(Me.Radio垂腰壁Y2)
        Me.Group垂腰壁Y.Controls.Add(Me.Radio垂腰壁Y1)
        Me.Group垂腰壁Y.ForeColor = System.Drawing.Color.Black
        Me.Group垂腰壁Y.Location = New System.Drawing.Point(114, 18)
        Me.Group垂腰壁Y.Name = "Group垂腰壁Y"
        Me.Group垂腰壁Y.Size = New System.Drawing.Size(105, 90)
        Me.Group垂腰壁Y.TabIndex = 24
        Me.Group垂腰壁Y.TabStop = False
        Me.Group垂腰壁Y.Text = "Ｙ方向"
        Me.Group垂腰壁Y.Visible = False
        '
        'Radio垂腰壁Y3
        '
        Me.Radio垂腰壁Y3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio垂腰壁Y3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂腰壁Y3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio垂腰壁Y3.Location = New System.Drawing.Point(8, 61)
        Me.Radio垂腰壁Y3.Name = "Radio垂腰壁Y3"
        Me.Radio垂腰壁Y3.Size = New System.Drawing.Size(90, 22)
        Me.Radio垂腰壁Y3.TabIndex = 18
        Me.Radio垂腰壁Y3.TabStop = True
        Me.Radio垂腰壁Y3.Tag = "2"
        Me.Radio垂腰壁Y3.Text = "無し"
        Me.Radio垂腰壁Y3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio垂腰壁Y3.UseVisualStyleBackColor = False
        '
        'Radio垂腰壁Y2
        '
        Me.Radio垂腰壁Y2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio垂腰壁Y2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂腰壁Y2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio垂腰壁Y2.Location = New System.Drawing.Point(8, 38)
        Me.Radio垂腰壁Y2.Name = "Radio垂腰壁Y2"
        Me.Radio垂腰壁Y2.Size = New System.Drawing.Size(90, 22)
        Me.Radio垂腰壁Y2.TabIndex = 17
        Me.Radio垂腰壁Y2.TabStop = True
        Me.Radio垂腰壁Y2.Tag = "1"
        Me.Radio垂腰壁Y2.Text = "垂れ壁・腰壁"
        Me.Radio垂腰壁Y2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio垂腰壁Y2.UseVisualStyleBackColor = False
        '
        'Radio垂腰壁Y1
        '
        Me.Radio垂腰壁Y1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio垂腰壁Y1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂腰壁Y1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio垂腰壁Y1.Location = New System.Drawing.Point(8, 15)
        Me.Radio垂腰壁Y1.Name = "Radio垂腰壁Y1"
        Me.Radio垂腰壁Y1.Size = New System.Drawing.Size(90, 22)
        Me.Radio垂腰壁Y1.TabIndex = 16
        Me.Radio垂腰壁Y1.TabStop = True
        Me.Radio垂腰壁Y1.Tag = "0"
        Me.Radio垂腰壁Y1.Text = "垂れ壁"
        Me.Radio垂腰壁Y1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio垂腰壁Y1.UseVisualStyleBackColor = False
        '
        'Group垂腰壁X
        '
        Me.Group垂腰壁X.BackColor = System.Drawing.SystemColors.Control
        Me.Group垂腰壁X.Controls.Add(Me.Radio垂腰壁X3)
        Me.Group垂腰壁X.Controls.Add(Me.Radio垂腰壁X2)
        Me.Group垂腰壁X.Controls.Add(Me.Radio垂腰壁X1)
        Me.Group垂腰壁X.ForeColor = System.Drawing.Color.Black
        Me.Group垂腰壁X.Location = New System.Drawing.Point(6, 18)
        Me.Group垂腰壁X.Name = "Group垂腰壁X"
        Me.Group垂腰壁X.Size = New System.Drawing.Size(105, 90)
        Me.Group垂腰壁X.TabIndex = 23
        Me.Group垂腰壁X.TabStop = False
        Me.Group垂腰壁X.Text = "Ｘ方向"
        Me.Group垂腰壁X.Visible = False
        '
        'Radio垂腰壁X3
        '
        Me.Radio垂腰壁X3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio垂腰壁X3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂腰壁X3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio垂腰壁X3.Location = New System.Drawing.Point(8, 61)
        Me.Radio垂腰壁X3.Name = "Radio垂腰壁X3"
        Me.Radio垂腰壁X3.Size = New System.Drawing.Size(90, 22)
        Me.Radio垂腰壁X3.TabIndex = 18
        Me.Radio垂腰壁X3.TabStop = True
        Me.Radio垂腰壁X3.Tag = "2"
        Me.Radio垂腰壁X3.Text = "無し"
        Me.Radio垂腰壁X3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio垂腰壁X3.UseVisualStyleBackColor = False
        '
        'Radio垂腰壁X2
        '
        Me.Radio垂腰壁X2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio垂腰壁X2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂腰壁X2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio垂腰壁X2.Location = New System.Drawing.Point(8, 38)
        Me.Radio垂腰壁X2.Name = "Radio垂腰壁X2"
        Me.Radio垂腰壁X2.Size = New System.Drawing.Size(90, 22)
        Me.Radio垂腰壁X2.TabIndex = 17
        Me.Radio垂腰壁X2.TabStop = True
        Me.Radio垂腰壁X2.Tag = "1"
        Me.Radio垂腰壁X2.Text = "垂れ壁・腰壁"
        Me.Radio垂腰壁X2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio垂腰壁X2.UseVisualStyleBackColor = False
        '
        'Radio垂腰壁X1
        '
        Me.Radio垂腰壁X1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio垂腰壁X1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio垂腰壁X1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio垂腰壁X1.Location = New System.Drawing.Point(8, 15)
        Me.Radio垂腰壁X1.Name = "Radio垂腰壁X1"
        Me.Radio垂腰壁X1.Size = New System.Drawing.Size(90, 22)
        Me.Radio垂腰壁X1.TabIndex = 16
        Me.Radio垂腰壁X1.TabStop = True
        Me.Radio垂腰壁X1.Tag = "0"
        Me.Radio垂腰壁X1.Text = "垂れ壁"
        Me.Radio垂腰壁X1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio垂腰壁X1.UseVisualStyleBackColor = False
        '
        'Group壁内法高
        '
        Me.Group壁内法高.BackColor = System.Drawing.SystemColors.Control
        Me.Group壁内法高.Controls.Add(Me.Label22)
        Me.Group壁内法高.Controls.Add(Me.Text壁内法高)
        Me.Group壁内法高.ForeColor = System.Drawing.Color.Black
        Me.Group壁内法高.Location = New System.Drawing.Point(6, 427)
        Me.Group壁内法高.Name = "Group壁内法高"
        Me.Group壁内法高.Size = New System.Drawing.Size(212, 41)
        Me.Group壁内法高.TabIndex = 105
        Me.Group壁内法高.TabStop = False
        Me.Group壁内法高.Text = "壁の内法高"
        Me.Group壁内法高.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(164, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(11, 12)
        Me.Label22.TabIndex = 90
        Me.Label22.Text = "m"
        '
        'Text壁内法高
        '
        Me.Text壁内法高.Location = New System.Drawing.Point(105, 15)
        Me.Text壁内法高.Name = "Text壁内法高"
        Me.Text壁内法高.Size = New System.Drawing.Size(53, 19)
        Me.Text壁内法高.TabIndex = 83
        Me.Text壁内法高.Tag = "45"
        '
        'Panel耐震Con柱
        '
        Me.Panel耐震Con柱.BackColor = System.Drawing.Color.Teal
        Me.Panel耐震Con柱.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel耐震Con柱.Controls.Add(Me.Group垂れ壁仕様2)
        Me.Panel耐震Con柱.Controls.Add(Me.Group垂れ壁仕様1)
        Me.Panel耐震Con柱.Controls.Add(Me.Group柱仕様)
        Me.Panel耐震Con柱.Controls.Add(Me.GroupBox2)
        Me.Panel耐震Con柱.Location = New System.Drawing.Point(726, 100)
        Me.Panel耐震Con柱.Name = "Panel耐震Con柱"
        Me.Panel耐震Con柱.Size = New System.Drawing.Size(462, 90)
        Me.Panel耐震Con柱.TabIndex = 106
        Me.Panel耐震Con柱.Visible = False
        '
        'Group垂れ壁仕様2
        '
        Me.Group垂れ壁仕様2.Controls.Add(Me.Radio垂壁耐6)
        Me.Group垂れ壁仕様2.Controls.Add(Me.Radio垂壁耐5)
        Me.Group垂れ壁仕様2.Controls.Add(Me.Radio垂壁耐4)
        Me.Group垂れ壁仕様2.Controls.Add(Me.Radio垂壁耐3)
        Me.Group垂れ壁仕様2.Controls.Add(Me.Radio垂壁耐2)
        Me.Group垂れ壁仕様2.Controls.Add(Me.Radio垂壁耐1)
        Me.Group垂れ壁仕様2.ForeColor = System.Drawing.Color.White
        Me.Group垂れ壁仕様2.Location = New System.Drawing.Point(116, 89)
        Me.Group垂れ壁仕様2.Name = "Group垂れ壁仕様2"
        Me.Group垂れ壁仕様2.Size = New System.Drawing.Size(268, 65)
        Me.Group垂れ壁仕様2.TabIndex = 48
        Me.Group垂れ壁仕様2.TabStop = False
        Me.Group垂れ壁仕様2.Text = "垂れ壁・腰壁の基準耐力(kN/m)"
        '
        'Radio垂壁耐6
        '
        Me.Radio垂壁耐6.AutoSize = True
        Me.Radio垂壁耐6.Location = New System.Drawing.Point(180, 38)
        Me.Radio垂壁耐6.Name = "Radio垂壁耐6"
        Me.Radio垂壁耐6.Size = New System.Drawing.Size(53, 16)
        Me.Radio垂壁耐6.TabIndex = 12
        Me.Radio垂壁耐6.TabStop = True
        Me.Radio垂壁耐6.Tag = "5"
        Me.Radio垂壁耐6.Text = "6以上"
        Me.Radio垂壁耐6.UseVisualStyleBackColor = True
        '
        'Radio垂壁耐5
        '
        Me.Radio垂壁耐5.AutoSize = True
        Me.Radio垂壁耐5.Location = New System.Drawing.Point(95, 38)
        Me.Radio垂壁耐5.Name = "Radio垂壁耐5"
        Me.Radio垂壁耐5.Size = New System.Drawing.Size(83, 16)
        Me.Radio垂壁耐5.TabIndex = 11
        Me.Radio垂壁耐5.TabStop = True
        Me.Radio垂壁耐5.Tag = "4"
        Me.Radio垂壁耐5.Text = "5以上6未満"
        Me.Radio垂壁耐5.UseVisualStyleBackColor = True
        '
        'Radio垂壁耐4
        '
        Me.Radio垂壁耐4.AutoSize = True
        Me.Radio垂壁耐4.Location = New System.Drawing.Point(10, 38)
        Me.Radio垂壁耐4.Name = "Radio垂壁耐4"
        Me.Radio垂壁耐4.Size = New System.Drawing.Size(83, 16)
        Me.Radio垂壁耐4.TabIndex = 10
    End Sub
End Class
