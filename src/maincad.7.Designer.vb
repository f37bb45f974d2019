Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        '
        'Label142
        '
        Me.Label142.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label142.Location = New System.Drawing.Point(40, 510)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(29, 12)
        Me.Label142.TabIndex = 45
        Me.Label142.Text = "床面"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.BackColor = System.Drawing.SystemColors.Control
        Me.Label141.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label141.Location = New System.Drawing.Point(40, 540)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(29, 12)
        Me.Label141.TabIndex = 44
        Me.Label141.Text = "床下"
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.BackColor = System.Drawing.SystemColors.Control
        Me.Label139.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label139.Location = New System.Drawing.Point(90, 440)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(65, 12)
        Me.Label139.TabIndex = 43
        Me.Label139.Text = "内壁、窓下"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.BackColor = System.Drawing.SystemColors.Control
        Me.Label138.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label138.Location = New System.Drawing.Point(90, 460)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(53, 12)
        Me.Label138.TabIndex = 42
        Me.Label138.Text = "タイル壁"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.BackColor = System.Drawing.SystemColors.Control
        Me.Label137.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label137.Location = New System.Drawing.Point(90, 480)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(65, 12)
        Me.Label137.TabIndex = 41
        Me.Label137.Text = "タイル以外"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.BackColor = System.Drawing.SystemColors.Control
        Me.Label135.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label135.Location = New System.Drawing.Point(90, 500)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(41, 12)
        Me.Label135.TabIndex = 40
        Me.Label135.Text = "一般室"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.BackColor = System.Drawing.SystemColors.Control
        Me.Label125.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label125.Location = New System.Drawing.Point(90, 520)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(29, 12)
        Me.Label125.TabIndex = 39
        Me.Label125.Text = "廊下"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.BackColor = System.Drawing.SystemColors.Control
        Me.Label124.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label124.Location = New System.Drawing.Point(210, 124)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(245, 12)
        Me.Label124.TabIndex = 38
        Me.Label124.Text = "変退色、さび、さび穴、ずれ、めくれがある"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.SystemColors.Control
        Me.Label66.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label66.Location = New System.Drawing.Point(90, 124)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(41, 12)
        Me.Label66.TabIndex = 37
        Me.Label66.Text = "金属板"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.SystemColors.Control
        Me.Label65.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label65.Location = New System.Drawing.Point(90, 144)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(77, 12)
        Me.Label65.TabIndex = 36
        Me.Label65.Text = "瓦・スレート"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label51.Location = New System.Drawing.Point(90, 164)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(65, 12)
        Me.Label51.TabIndex = 35
        Me.Label51.Text = "樋・呼び樋"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.Location = New System.Drawing.Point(90, 184)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(29, 12)
        Me.Label48.TabIndex = 34
        Me.Label48.Text = "縦樋"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.Location = New System.Drawing.Point(90, 204)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(77, 12)
        Me.Label47.TabIndex = 33
        Me.Label47.Text = "木製板、合板"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.SystemColors.Control
        Me.Label46.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.Location = New System.Drawing.Point(90, 224)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(113, 12)
        Me.Label46.TabIndex = 32
        Me.Label46.Text = "窯業系サイディング"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.SystemColors.Control
        Me.Label44.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label44.Location = New System.Drawing.Point(90, 244)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(101, 12)
        Me.Label44.TabIndex = 31
        Me.Label44.Text = "金属サイディング"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label40.Location = New System.Drawing.Point(90, 276)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(53, 12)
        Me.Label40.TabIndex = 30
        Me.Label40.Text = "モルタル"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.Location = New System.Drawing.Point(18, 452)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(15, 25)
        Me.Label39.TabIndex = 29
        Me.Label39.Text = "内壁"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.Location = New System.Drawing.Point(18, 520)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 12)
        Me.Label38.TabIndex = 28
        Me.Label38.Text = "床"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.Location = New System.Drawing.Point(40, 440)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(41, 12)
        Me.Label37.TabIndex = 27
        Me.Label37.Text = "一般室"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.Location = New System.Drawing.Point(210, 460)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(185, 12)
        Me.Label36.TabIndex = 26
        Me.Label36.Text = "目地の亀裂、タイルの割れがある"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.Location = New System.Drawing.Point(40, 296)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(77, 12)
        Me.Label35.TabIndex = 25
        Me.Label35.Text = "露出した躯体"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.Location = New System.Drawing.Point(40, 356)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 24)
        Me.Label34.TabIndex = 24
        Me.Label34.Text = "手すり壁"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(18, 335)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(15, 70)
        Me.Label33.TabIndex = 23
        Me.Label33.Text = "バルコニ｜"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(40, 420)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(41, 12)
        Me.Label32.TabIndex = 22
        Me.Label32.Text = "床排水"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(90, 316)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(77, 12)
        Me.Label31.TabIndex = 21
        Me.Label31.Text = "木製板、合板"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(90, 336)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(113, 12)
        Me.Label30.TabIndex = 20
        Me.Label30.Text = "窯業系サイディング"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(90, 356)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(101, 12)
        Me.Label29.TabIndex = 19
        Me.Label29.Text = "金属サイディング"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(90, 388)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(89, 12)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "外壁との接合部"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(18, 244)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 12)
        Me.Label27.TabIndex = 15
        Me.Label27.Text = "外壁仕上げ"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(23, 135)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 12)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "屋根葺材"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(40, 175)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = "樋"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(547, 87)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 12)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "築１０年"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(648, 87)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 12)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "劣化点数"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(547, 67)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "存在点数"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(320, 87)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "劣化事象"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(106, 87)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 12)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "材料・部材等"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(35, 87)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "部位"
        '
        'Group劣化低減係数
        '
        Me.Group劣化低減係数.BackColor = System.Drawing.SystemColors.Control
        Me.Group劣化低減係数.Controls.Add(Me.Label劣化計算値)
        Me.Group劣化低減係数.Controls.Add(Me.Label劣化計算)
        Me.Group劣化低減係数.ForeColor = System.Drawing.Color.Black
        Me.Group劣化低減係数.Location = New System.Drawing.Point(398, 10)
        Me.Group劣化低減係数.Name = "Group劣化低減係数"
        Me.Group劣化低減係数.Size = New System.Drawing.Size(312, 42)
        Me.Group劣化低減係数.TabIndex = 1
        Me.Group劣化低減係数.TabStop = False
        Me.Group劣化低減係数.Text = "劣化度による低減係数"
        '
        'Label劣化計算値
        '
        Me.Label劣化計算値.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label劣化計算値.Location = New System.Drawing.Point(240, 18)
        Me.Label劣化計算値.Name = "Label劣化計算値"
        Me.Label劣化計算値.Size = New System.Drawing.Size(60, 14)
        Me.Label劣化計算値.TabIndex = 8
        Me.Label劣化計算値.Text = "外壁"
        Me.Label劣化計算値.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label劣化計算
        '
        Me.Label劣化計算.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label劣化計算.Location = New System.Drawing.Point(15, 18)
        Me.Label劣化計算.Name = "Label劣化計算"
        Me.Label劣化計算.Size = New System.Drawing.Size(220, 14)
        Me.Label劣化計算.TabIndex = 7
        Me.Label劣化計算.Text = "外壁"
        Me.Label劣化計算.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShapeContainer6
        '
        Me.ShapeContainer6.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer6.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer6.Name = "ShapeContainer6"
        Me.ShapeContainer6.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape136, Me.LineShape135, Me.LineShape134, Me.LineShape133, Me.LineShape132, Me.LineShape131, Me.LineShape130, Me.LineShape129, Me.LineShape128, Me.LineShape127, Me.LineShape126, Me.LineShape125, Me.LineShape124, Me.LineShape123, Me.LineShape122, Me.LineShape121, Me.LineShape120, Me.LineShape119, Me.LineShape118, Me.LineShape117, Me.LineShape116, Me.LineShape115, Me.LineShape114, Me.LineShape113, Me.LineShape112, Me.LineShape111, Me.LineShape110, Me.LineShape109, Me.LineShape108, Me.LineShape107, Me.LineShape106, Me.LineShape105, Me.LineShape86, Me.LineShape84, Me.LineShape83, Me.LineShape82, Me.LineShape81, Me.LineShape78})
        Me.ShapeContainer6.Size = New System.Drawing.Size(744, 603)
        Me.ShapeContainer6.TabIndex = 0
        Me.ShapeContainer6.TabStop = False
        '
        'LineShape136
        '
        Me.LineShape136.Name = "LineShape136"
        Me.LineShape136.X1 = 505
        Me.LineShape136.X2 = 573
        Me.LineShape136.Y1 = 416
        Me.LineShape136.Y2 = 384
        '
        'LineShape135
        '
        Me.LineShape135.Name = "LineShape135"
        Me.LineShape135.X1 = 505
        Me.LineShape135.X2 = 573
        Me.LineShape135.Y1 = 384
        Me.LineShape135.Y2 = 312
        '
        'LineShape134
        '
        Me.LineShape134.Name = "LineShape134"
        Me.LineShape134.X1 = 505
        Me.LineShape134.X2 = 573
        Me.LineShape134.Y1 = 436
        Me.LineShape134.Y2 = 416
        '
        'LineShape133
        '
        Me.LineShape133.Name = "LineShape133"
        Me.LineShape133.X1 = 505
        Me.LineShape133.X2 = 573
        Me.LineShape133.Y1 = 536
        Me.LineShape133.Y2 = 516
        '
        'LineShape132
        '
        Me.LineShape132.BorderWidth = 2
        Me.LineShape132.Name = "LineShape132"
        Me.LineShape132.X1 = 13
        Me.LineShape132.X2 = 709
        Me.LineShape132.Y1 = 576
        Me.LineShape132.Y2 = 576
        '
        'LineShape131
        '
        Me.LineShape131.BorderWidth = 2
        Me.LineShape131.Name = "LineShape131"
        Me.LineShape131.X1 = 13
        Me.LineShape131.X2 = 709
        Me.LineShape131.Y1 = 556
        Me.LineShape131.Y2 = 556
        '
        'LineShape130
        '
        Me.LineShape130.Name = "LineShape130"
        Me.LineShape130.X1 = 36
        Me.LineShape130.X2 = 709
        Me.LineShape130.Y1 = 536
        Me.LineShape130.Y2 = 536
        '
        'LineShape129
        '
        Me.LineShape129.Name = "LineShape129"
        Me.LineShape129.X1 = 85
        Me.LineShape129.X2 = 85
        Me.LineShape129.Y1 = 436
        Me.LineShape129.Y2 = 556
        '
        'LineShape128
        '
        Me.LineShape128.Name = "LineShape128"
        Me.LineShape128.X1 = 36
        Me.LineShape128.X2 = 36
        Me.LineShape128.Y1 = 313
        Me.LineShape128.Y2 = 556
        '
        'LineShape127
        '
        Me.LineShape127.Name = "LineShape127"
        Me.LineShape127.X1 = 85
        Me.LineShape127.X2 = 709
        Me.LineShape127.Y1 = 516
        Me.LineShape127.Y2 = 516
        '
        'LineShape126
        '
        Me.LineShape126.Name = "LineShape126"
        Me.LineShape126.X1 = 13
        Me.LineShape126.X2 = 709
        Me.LineShape126.Y1 = 496
        Me.LineShape126.Y2 = 496
        '
        'LineShape125
        '
        Me.LineShape125.Name = "LineShape125"
        Me.LineShape125.X1 = 85
        Me.LineShape125.X2 = 505
        Me.LineShape125.Y1 = 476
        Me.LineShape125.Y2 = 476
        '
        'LineShape124
        '
        Me.LineShape124.Name = "LineShape124"
        Me.LineShape124.X1 = 36
        Me.LineShape124.X2 = 709
        Me.LineShape124.Y1 = 456
        Me.LineShape124.Y2 = 456
        '
        'LineShape123
        '
        Me.LineShape123.Name = "LineShape123"
        Me.LineShape123.X1 = 13
        Me.LineShape123.X2 = 709
        Me.LineShape123.Y1 = 436
        Me.LineShape123.Y2 = 436
        '
        'LineShape122
        '
        Me.LineShape122.Name = "LineShape122"
        Me.LineShape122.X1 = 36
        Me.LineShape122.X2 = 709
        Me.LineShape122.Y1 = 416
        Me.LineShape122.Y2 = 416
        '
        'LineShape121
        '
        Me.LineShape121.Name = "LineShape121"
        Me.LineShape121.X1 = 85
        Me.LineShape121.X2 = 709
        Me.LineShape121.Y1 = 384
        Me.LineShape121.Y2 = 384
        '
        'LineShape120
        '
        Me.LineShape120.Name = "LineShape120"
        Me.LineShape120.X1 = 85
        Me.LineShape120.X2 = 85
        Me.LineShape120.Y1 = 312
        Me.LineShape120.Y2 = 416
        '
        'LineShape119
        '
        Me.LineShape119.Name = "LineShape119"
        Me.LineShape119.X1 = 85
        Me.LineShape119.X2 = 505
        Me.LineShape119.Y1 = 352
        Me.LineShape119.Y2 = 352
        '
        'LineShape118
        '
        Me.LineShape118.Name = "LineShape118"
        Me.LineShape118.X1 = 85
        Me.LineShape118.X2 = 505
        Me.LineShape118.Y1 = 332
        Me.LineShape118.Y2 = 332
        '
        'LineShape117
        '
        Me.LineShape117.Name = "LineShape117"
        Me.LineShape117.X1 = 13
        Me.LineShape117.X2 = 709
        Me.LineShape117.Y1 = 312
        Me.LineShape117.Y2 = 312
        '
        'LineShape116
        '
        Me.LineShape116.Name = "LineShape116"
        Me.LineShape116.X1 = 13
        Me.LineShape116.X2 = 709
        Me.LineShape116.Y1 = 292
        Me.LineShape116.Y2 = 292
        '
        'LineShape115
        '
        Me.LineShape115.Name = "LineShape115"
        Me.LineShape115.X1 = 85
        Me.LineShape115.X2 = 505
        Me.LineShape115.Y1 = 272
        Me.LineShape115.Y2 = 272
        '
        'LineShape114
        '
        Me.LineShape114.Name = "LineShape114"
        Me.LineShape114.X1 = 85
        Me.LineShape114.X2 = 505
        Me.LineShape114.Y1 = 240
        Me.LineShape114.Y2 = 240
        '
        'LineShape113
        '
        Me.LineShape113.Name = "LineShape113"
        Me.LineShape113.X1 = 85
        Me.LineShape113.X2 = 505
        Me.LineShape113.Y1 = 220
        Me.LineShape113.Y2 = 220
        '
        'LineShape112
        '
        Me.LineShape112.Name = "LineShape112"
        Me.LineShape112.X1 = 85
        Me.LineShape112.X2 = 709
        Me.LineShape112.Y1 = 180
        Me.LineShape112.Y2 = 180
        '
        'LineShape111
        '
        Me.LineShape111.Name = "LineShape111"
        Me.LineShape111.X1 = 13
        Me.LineShape111.X2 = 709
        Me.LineShape111.Y1 = 200
        Me.LineShape111.Y2 = 200
        '
        'LineShape110
        '
        Me.LineShape110.Name = "LineShape110"
        Me.LineShape110.X1 = 85
        Me.LineShape110.X2 = 505
        Me.LineShape110.Y1 = 140
        Me.LineShape110.Y2 = 140
        '
        'LineShape109
        '
        Me.LineShape109.Name = "LineShape109"
        Me.LineShape109.X1 = 12
        Me.LineShape109.X2 = 708
        Me.LineShape109.Y1 = 160
        Me.LineShape109.Y2 = 160
        '
        'LineShape108
        '
        Me.LineShape108.BorderWidth = 2
        Me.LineShape108.Name = "LineShape108"
        Me.LineShape108.X1 = 709
        Me.LineShape108.X2 = 709
        Me.LineShape108.Y1 = 61
        Me.LineShape108.Y2 = 576
        '
        'LineShape107
        '
        Me.LineShape107.Name = "LineShape107"
        Me.LineShape107.X1 = 641
        Me.LineShape107.X2 = 641
        Me.LineShape107.Y1 = 61
        Me.LineShape107.Y2 = 576
        '
        'LineShape106
        '
        Me.LineShape106.Name = "LineShape106"
        Me.LineShape106.X1 = 573
        Me.LineShape106.X2 = 573
        Me.LineShape106.Y1 = 102
        Me.LineShape106.Y2 = 576
        '
        'LineShape105
        '
        Me.LineShape105.Name = "LineShape105"
        Me.LineShape105.X1 = 505
        Me.LineShape105.X2 = 505
        Me.LineShape105.Y1 = 61
        Me.LineShape105.Y2 = 576
        '
        'LineShape86
        '
        Me.LineShape86.Name = "LineShape86"
        Me.LineShape86.X1 = 205
        Me.LineShape86.X2 = 205
        Me.LineShape86.Y1 = 61
        Me.LineShape86.Y2 = 556
        '
        'LineShape84
        '
        Me.LineShape84.Name = "LineShape84"
        Me.LineShape84.X1 = 85
        Me.LineShape84.X2 = 85
        Me.LineShape84.Y1 = 61
        Me.LineShape84.Y2 = 292
        '
        'LineShape83
        '
        Me.LineShape83.BorderWidth = 2
        Me.LineShape83.Name = "LineShape83"
        Me.LineShape83.X1 = 13
        Me.LineShape83.X2 = 13
        Me.LineShape83.Y1 = 61
        Me.LineShape83.Y2 = 576
        '
        'LineShape82
        '
        Me.LineShape82.Name = "LineShape82"
        Me.LineShape82.X1 = 505
        Me.LineShape82.X2 = 641
        Me.LineShape82.Y1 = 83
        Me.LineShape82.Y2 = 83
        '
        'LineShape81
        '
        Me.LineShape81.Name = "LineShape81"
        Me.LineShape81.X1 = 13
        Me.LineShape81.X2 = 709
        Me.LineShape81.Y1 = 120
        Me.LineShape81.Y2 = 120
        '
        'LineShape78
        '
        Me.LineShape78.BorderWidth = 2
        Me.LineShape78.Name = "LineShape78"
        Me.LineShape78.X1 = 13
        Me.LineShape78.X2 = 709
        Me.LineShape78.Y1 = 61
        Me.LineShape78.Y2 = 61
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage4.Controls.Add(Me.Panel3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(842, 591)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = " 地盤・基礎"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.GroupBox6)
        Me.Panel3.Controls.Add(Me.GroupBox24)
        Me.Panel3.Controls.Add(Me.GroupBox23)
        Me.Panel3.Controls.Add(Me.GroupBox21)
        Me.Panel3.Location = New System.Drawing.Point(15, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(796, 700)
        Me.Panel3.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Textその他注意事項)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 585)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(782, 88)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "その他注意事項"
        '
        'Textその他注意事項
        '
        Me.Textその他注意事項.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Textその他注意事項.Location = New System.Drawing.Point(105, 18)
        Me.Textその他注意事項.Multiline = True
        Me.Textその他注意事項.Name = "Textその他注意事項"
        Me.Textその他注意事項.Size = New System.Drawing.Size(668, 59)
        Me.Textその他注意事項.TabIndex = 67
        Me.Textその他注意事項.Tag = "24"
        Me.Textその他注意事項.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "７" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "８"
        '
        'GroupBox24
        '
        Me.GroupBox24.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox24.Controls.Add(Me.Label49)
        Me.GroupBox24.Controls.Add(Me.Radio基礎無筋３)
        Me.GroupBox24.Controls.Add(Me.Label301)
        Me.GroupBox24.Controls.Add(Me.Label199)
        Me.GroupBox24.Controls.Add(Me.Label198)
        Me.GroupBox24.Controls.Add(Me.Label197)
        Me.GroupBox24.Controls.Add(Me.Label196)
        Me.GroupBox24.Controls.Add(Me.Radio基礎その他)
        Me.GroupBox24.Controls.Add(Me.Radio基礎玉石２)
        Me.GroupBox24.Controls.Add(Me.Radio基礎玉石１)
        Me.GroupBox24.Controls.Add(Me.Radio基礎無筋２)
        Me.GroupBox24.Controls.Add(Me.Radio基礎無筋１)
        Me.GroupBox24.Controls.Add(Me.Radio基礎鉄筋２)
        Me.GroupBox24.Controls.Add(Me.Radio基礎鉄筋１)
        Me.GroupBox24.Controls.Add(Me.Label183)
        Me.GroupBox24.Controls.Add(Me.Label184)
        Me.GroupBox24.Controls.Add(Me.Label186)
        Me.GroupBox24.Controls.Add(Me.Label188)
        Me.GroupBox24.Controls.Add(Me.Label189)
        Me.GroupBox24.Controls.Add(Me.Label190)
        Me.GroupBox24.Controls.Add(Me.Label191)
        Me.GroupBox24.Controls.Add(Me.Label192)
        Me.GroupBox24.Controls.Add(Me.Label193)
        Me.GroupBox24.Controls.Add(Me.Label194)
        Me.GroupBox24.Controls.Add(Me.Label195)
        Me.GroupBox24.Controls.Add(Me.Text基礎注意事項)
        Me.GroupBox24.Controls.Add(Me.ShapeContainer10)
        Me.GroupBox24.ForeColor = System.Drawing.Color.Black
        Me.GroupBox24.Location = New System.Drawing.Point(6, 327)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(782, 249)
        Me.GroupBox24.TabIndex = 2
        Me.GroupBox24.TabStop = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.SystemColors.Control
        Me.Label49.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label49.Location = New System.Drawing.Point(200, 102)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(161, 12)
        Me.Label49.TabIndex = 72
        Me.Label49.Text = "軽微なひび割れが生じている"
        '
        'Label301
        '
        Me.Label301.AutoSize = True
        Me.Label301.BackColor = System.Drawing.SystemColors.Control
        Me.Label301.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label301.Location = New System.Drawing.Point(200, 160)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(161, 12)
        Me.Label301.TabIndex = 70
        Me.Label301.Text = "底盤に柱脚又は足固等を緊結"
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.BackColor = System.Drawing.SystemColors.Control
        Me.Label199.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label199.Location = New System.Drawing.Point(200, 183)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(77, 12)
        Me.Label199.TabIndex = 65
        Me.Label199.Text = "足固めなし等"
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.BackColor = System.Drawing.SystemColors.Control
        Me.Label198.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label198.Location = New System.Drawing.Point(200, 62)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(125, 12)
        Me.Label198.TabIndex = 64
        Me.Label198.Text = "ひび割れが生じている"
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.BackColor = System.Drawing.SystemColors.Control
        Me.Label197.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label197.Location = New System.Drawing.Point(200, 43)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(29, 12)
        Me.Label197.TabIndex = 63
        Me.Label197.Text = "健全"
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.BackColor = System.Drawing.SystemColors.Control
        Me.Label196.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label196.Location = New System.Drawing.Point(40, 215)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(119, 12)
        Me.Label196.TabIndex = 62
        Me.Label196.Text = "(ブロック基礎など）"
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(80, 22)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(53, 12)
        Me.Label183.TabIndex = 54
        Me.Label183.Text = "基礎形式"
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.BackColor = System.Drawing.SystemColors.Control
        Me.Label184.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label184.Location = New System.Drawing.Point(200, 83)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(29, 12)
        Me.Label184.TabIndex = 53
        Me.Label184.Text = "健全"
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.BackColor = System.Drawing.SystemColors.Control
        Me.Label186.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label186.Location = New System.Drawing.Point(210, 23)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(137, 12)
        Me.Label186.TabIndex = 43
        Me.Label186.Text = "施されている対策の程度"
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.BackColor = System.Drawing.SystemColors.Control
        Me.Label188.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label188.Location = New System.Drawing.Point(40, 43)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(125, 12)
        Me.Label188.TabIndex = 49
        Me.Label188.Text = "鉄筋コンクリート基礎"
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.BackColor = System.Drawing.SystemColors.Control
        Me.Label189.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label189.Location = New System.Drawing.Point(387, 23)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(41, 12)
        Me.Label189.TabIndex = 48
        Me.Label189.Text = "記入欄"
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.BackColor = System.Drawing.SystemColors.Control
        Me.Label190.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label190.Location = New System.Drawing.Point(460, 23)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(53, 12)
        Me.Label190.TabIndex = 47
        Me.Label190.Text = "注意事項"
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.BackColor = System.Drawing.SystemColors.Control
        Me.Label191.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label191.Location = New System.Drawing.Point(200, 143)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(161, 12)
        Me.Label191.TabIndex = 46
        Me.Label191.Text = "足固め有、鉄筋コンクリート"
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.BackColor = System.Drawing.SystemColors.Control
        Me.Label192.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label192.Location = New System.Drawing.Point(200, 123)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(125, 12)
        Me.Label192.TabIndex = 45
        Me.Label192.Text = "ひび割れが生じている"
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.BackColor = System.Drawing.SystemColors.Control
        Me.Label193.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label193.Location = New System.Drawing.Point(59, 201)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(77, 12)
        Me.Label193.TabIndex = 42
        Me.Label193.Text = "その他の基礎"
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.BackColor = System.Drawing.SystemColors.Control
        Me.Label194.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label194.Location = New System.Drawing.Point(71, 141)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(53, 12)
        Me.Label194.TabIndex = 41
        Me.Label194.Text = "玉石基礎"
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.BackColor = System.Drawing.SystemColors.Control
        Me.Label195.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label195.Location = New System.Drawing.Point(40, 83)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(125, 12)
        Me.Label195.TabIndex = 40
        Me.Label195.Text = "無筋コンクリート基礎"
        '
        'Text基礎注意事項
        '
        Me.Text基礎注意事項.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text基礎注意事項.Location = New System.Drawing.Point(458, 38)
        Me.Text基礎注意事項.Multiline = True
        Me.Text基礎注意事項.Name = "Text基礎注意事項"
        Me.Text基礎注意事項.Size = New System.Drawing.Size(315, 193)
        Me.Text基礎注意事項.TabIndex = 0
        Me.Text基礎注意事項.Tag = "23"
        Me.Text基礎注意事項.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "７" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "８"
        '
        'ShapeContainer10
        '
        Me.ShapeContainer10.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer10.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer10.Name = "ShapeContainer10"
        Me.ShapeContainer10.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1, Me.LineShape171, Me.LineShape170, Me.LineShape149, Me.LineShape160, Me.LineShape161, Me.LineShape162, Me.LineShape163, Me.LineShape164, Me.LineShape165, Me.LineShape166, Me.LineShape167, Me.LineShape168, Me.LineShape169})
        Me.ShapeContainer10.Size = New System.Drawing.Size(776, 231)
        Me.ShapeContainer10.TabIndex = 1
        Me.ShapeContainer10.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 191
        Me.LineShape1.X2 = 443
        Me.LineShape1.Y1 = 103
        Me.LineShape1.Y2 = 103
        '
        'LineShape171
        '
        Me.LineShape171.Name = "LineShape171"
        Me.LineShape171.X1 = 8
        Me.LineShape171.X2 = 443
        Me.LineShape171.Y1 = 215
        Me.LineShape171.Y2 = 215
        '
        'LineShape170
        '
        Me.LineShape170.Name = "LineShape170"
        Me.LineShape170.X1 = 8
        Me.LineShape170.X2 = 443
        Me.LineShape170.Y1 = 183
        Me.LineShape170.Y2 = 183
        '
        'LineShape149
        '
        Me.LineShape149.Name = "LineShape148"
        Me.LineShape149.X1 = 191
        Me.LineShape149.X2 = 443
        Me.LineShape149.Y1 = 163
        Me.LineShape149.Y2 = 163
        '
        'LineShape160
        '
        Me.LineShape160.Name = "LineShape147"
        Me.LineShape160.X1 = 8
        Me.LineShape160.X2 = 443
        Me.LineShape160.Y1 = 123
        Me.LineShape160.Y2 = 123
        '
        'LineShape161
        '
        Me.LineShape161.Name = "LineShape146"
        Me.LineShape161.X1 = 191
        Me.LineShape161.X2 = 443
        Me.LineShape161.Y1 = 83
        Me.LineShape161.Y2 = 83
        '
        'LineShape162
        '
        Me.LineShape162.Name = "LineShape145"
        Me.LineShape162.X1 = 8
        Me.LineShape162.X2 = 443
        Me.LineShape162.Y1 = 63
        Me.LineShape162.Y2 = 63
        '
        'LineShape163
        '
        Me.LineShape163.Name = "LineShape144"
        Me.LineShape163.X1 = 191
        Me.LineShape163.X2 = 443
        Me.LineShape163.Y1 = 43
        Me.LineShape163.Y2 = 43
        '
        'LineShape164
        '
        Me.LineShape164.Name = "LineShape143"
        Me.LineShape164.X1 = 8
        Me.LineShape164.X2 = 443
        Me.LineShape164.Y1 = 23
        Me.LineShape164.Y2 = 23
        '
        'LineShape165
        '
        Me.LineShape165.Name = "LineShape142"
        Me.LineShape165.X1 = 8
        Me.LineShape165.X2 = 443
        Me.LineShape165.Y1 = 3
        Me.LineShape165.Y2 = 3
        '
        'LineShape166
        '
        Me.LineShape166.Name = "LineShape140"
        Me.LineShape166.X1 = 443
        Me.LineShape166.X2 = 443
        Me.LineShape166.Y1 = 3
        Me.LineShape166.Y2 = 215
        '
        'LineShape167
        '
        Me.LineShape167.Name = "LineShape139"
        Me.LineShape167.X1 = 366
        Me.LineShape167.X2 = 366
        Me.LineShape167.Y1 = 3
        Me.LineShape167.Y2 = 215
        '
        'LineShape168
        '
        Me.LineShape168.Name = "LineShape138"
        Me.LineShape168.X1 = 191
        Me.LineShape168.X2 = 191
        Me.LineShape168.Y1 = 3
        Me.LineShape168.Y2 = 215
        '
        'LineShape169
        '
        Me.LineShape169.Name = "LineShape137"
        Me.LineShape169.X1 = 8
        Me.LineShape169.X2 = 8
        Me.LineShape169.Y1 = 3
        Me.LineShape169.Y2 = 215
        '
        'GroupBox23
        '
        Me.GroupBox23.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox23.Controls.Add(Me.Radio地形がけ３)
        Me.GroupBox23.Controls.Add(Me.Radio地形がけ２)
        Me.GroupBox23.Controls.Add(Me.Radio地形がけ１)
        Me.GroupBox23.Controls.Add(Me.Radio地形平坦)
        Me.GroupBox23.Controls.Add(Me.Label15)
        Me.GroupBox23.Controls.Add(Me.Label16)
        Me.GroupBox23.Controls.Add(Me.Label159)
        Me.GroupBox23.Controls.Add(Me.Label168)
        Me.GroupBox23.Controls.Add(Me.Label169)
        Me.GroupBox23.Controls.Add(Me.Label179)
        Me.GroupBox23.Controls.Add(Me.Label180)
        Me.GroupBox23.Controls.Add(Me.Label182)
        Me.GroupBox23.Controls.Add(Me.Label185)
        Me.GroupBox23.Controls.Add(Me.Text地形注意事項)
        Me.GroupBox23.Controls.Add(Me.ShapeContainer9)
        Me.GroupBox23.ForeColor = System.Drawing.Color.Black
        Me.GroupBox23.Location = New System.Drawing.Point(6, 169)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(782, 150)
        Me.GroupBox23.TabIndex = 1
        Me.GroupBox23.TabStop = False
        '
        'Radio地形がけ３
        '
        Me.Radio地形がけ３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地形がけ３.Location = New System.Drawing.Point(387, 99)
        Me.Radio地形がけ３.Name = "Radio地形がけ３"
        Me.Radio地形がけ３.Size = New System.Drawing.Size(40, 19)
        Me.Radio地形がけ３.TabIndex = 58
        Me.Radio地形がけ３.TabStop = True
        Me.Radio地形がけ３.Text = "○"
        Me.Radio地形がけ３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地形がけ３.UseVisualStyleBackColor = True
        '
        'Radio地形がけ２
        '
        Me.Radio地形がけ２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地形がけ２.Location = New System.Drawing.Point(387, 79)
        Me.Radio地形がけ２.Name = "Radio地形がけ２"
        Me.Radio地形がけ２.Size = New System.Drawing.Size(40, 19)
        Me.Radio地形がけ２.TabIndex = 57
        Me.Radio地形がけ２.TabStop = True
        Me.Radio地形がけ２.Text = "○"
        Me.Radio地形がけ２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地形がけ２.UseVisualStyleBackColor = True
        '
        'Radio地形がけ１
        '
        Me.Radio地形がけ１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地形がけ１.Location = New System.Drawing.Point(387, 59)
        Me.Radio地形がけ１.Name = "Radio地形がけ１"
        Me.Radio地形がけ１.Size = New System.Drawing.Size(40, 19)
        Me.Radio地形がけ１.TabIndex = 56
    End Sub

End Class
