<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class kankyo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(kankyo))
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Radio拡大倍率６ = New System.Windows.Forms.RadioButton()
        Me.Radio拡大倍率５ = New System.Windows.Forms.RadioButton()
        Me.Radio拡大倍率４ = New System.Windows.Forms.RadioButton()
        Me.Radio拡大倍率３ = New System.Windows.Forms.RadioButton()
        Me.Radio拡大倍率２ = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Radio画面標準５ = New System.Windows.Forms.RadioButton()
        Me.Radio画面標準４ = New System.Windows.Forms.RadioButton()
        Me.Radio画面標準３ = New System.Windows.Forms.RadioButton()
        Me.Radio画面標準２ = New System.Windows.Forms.RadioButton()
        Me.Radio画面標準１ = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text作図誤差 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text吸着距離 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Check矢印操作 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Check部屋中グリッド印刷 = New System.Windows.Forms.CheckBox()
        Me.Checkグリッド表示 = New System.Windows.Forms.CheckBox()
        Me.Textグリッド寸法 = New System.Windows.Forms.TextBox()
        Me.Radioグリッド濃 = New System.Windows.Forms.RadioButton()
        Me.Radioグリッドやや濃 = New System.Windows.Forms.RadioButton()
        Me.Radioグリッドやや淡 = New System.Windows.Forms.RadioButton()
        Me.Radioグリッド淡 = New System.Windows.Forms.RadioButton()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Text表示座標 = New System.Windows.Forms.TextBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Check床重複 = New System.Windows.Forms.CheckBox()
        Me.GroupBox71 = New System.Windows.Forms.GroupBox()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.TextＤＸＦ文字制限 = New System.Windows.Forms.TextBox()
        Me.Button設定 = New System.Windows.Forms.Button()
        Me.Buttonキャンセル = New System.Windows.Forms.Button()
        Me.GroupBox77 = New System.Windows.Forms.GroupBox()
        Me.CheckＹ方向表示 = New System.Windows.Forms.CheckBox()
        Me.Check斜め表示 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox39 = New System.Windows.Forms.GroupBox()
        Me.Check保存方式変更 = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Check保存方法変更 = New System.Windows.Forms.CheckBox()
        Me.GroupBox80 = New System.Windows.Forms.GroupBox()
        Me.Radio文字6 = New System.Windows.Forms.RadioButton()
        Me.Radio文字4 = New System.Windows.Forms.RadioButton()
        Me.Radio文字5 = New System.Windows.Forms.RadioButton()
        Me.Radio文字3 = New System.Windows.Forms.RadioButton()
        Me.Check室名リスト行間 = New System.Windows.Forms.CheckBox()
        Me.GroupBox81 = New System.Windows.Forms.GroupBox()
        Me.Radio表示5 = New System.Windows.Forms.RadioButton()
        Me.Radio表示4 = New System.Windows.Forms.RadioButton()
        Me.Radio表示3 = New System.Windows.Forms.RadioButton()
        Me.Radio表示2 = New System.Windows.Forms.RadioButton()
        Me.Radio表示1 = New System.Windows.Forms.RadioButton()
        Me.Check視認性向上 = New System.Windows.Forms.CheckBox()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox71.SuspendLayout()
        Me.GroupBox77.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.GroupBox80.SuspendLayout()
        Me.GroupBox81.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率６)
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率５)
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率４)
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率３)
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率２)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(148, 140)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(115, 49)
        Me.GroupBox8.TabIndex = 11
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "拡大倍率"
        '
        'Radio拡大倍率６
        '
        Me.Radio拡大倍率６.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率６.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率６.Location = New System.Drawing.Point(83, 15)
        Me.Radio拡大倍率６.Name = "Radio拡大倍率６"
        Me.Radio拡大倍率６.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率６.TabIndex = 12
        Me.Radio拡大倍率６.TabStop = True
        Me.Radio拡大倍率６.Tag = "6"
        Me.Radio拡大倍率６.Text = "6"
        Me.Radio拡大倍率６.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率６.UseVisualStyleBackColor = False
        '
        'Radio拡大倍率５
        '
        Me.Radio拡大倍率５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率５.Location = New System.Drawing.Point(64, 15)
        Me.Radio拡大倍率５.Name = "Radio拡大倍率５"
        Me.Radio拡大倍率５.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率５.TabIndex = 11
        Me.Radio拡大倍率５.TabStop = True
        Me.Radio拡大倍率５.Tag = "5"
        Me.Radio拡大倍率５.Text = "5"
        Me.Radio拡大倍率５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率５.UseVisualStyleBackColor = False
        '
        'Radio拡大倍率４
        '
        Me.Radio拡大倍率４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率４.Location = New System.Drawing.Point(45, 15)
        Me.Radio拡大倍率４.Name = "Radio拡大倍率４"
        Me.Radio拡大倍率４.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率４.TabIndex = 10
        Me.Radio拡大倍率４.TabStop = True
        Me.Radio拡大倍率４.Tag = "4"
        Me.Radio拡大倍率４.Text = "4"
        Me.Radio拡大倍率４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率４.UseVisualStyleBackColor = False
        '
        'Radio拡大倍率３
        '
        Me.Radio拡大倍率３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率３.Location = New System.Drawing.Point(26, 15)
        Me.Radio拡大倍率３.Name = "Radio拡大倍率３"
        Me.Radio拡大倍率３.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率３.TabIndex = 9
        Me.Radio拡大倍率３.TabStop = True
        Me.Radio拡大倍率３.Tag = "3"
        Me.Radio拡大倍率３.Text = "3"
        Me.Radio拡大倍率３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率３.UseVisualStyleBackColor = False
        '
        'Radio拡大倍率２
        '
        Me.Radio拡大倍率２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率２.Location = New System.Drawing.Point(7, 15)
        Me.Radio拡大倍率２.Name = "Radio拡大倍率２"
        Me.Radio拡大倍率２.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率２.TabIndex = 8
        Me.Radio拡大倍率２.TabStop = True
        Me.Radio拡大倍率２.Tag = "2"
        Me.Radio拡大倍率２.Text = "2"
        Me.Radio拡大倍率２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率２.UseVisualStyleBackColor = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.Radio画面標準５)
        Me.GroupBox7.Controls.Add(Me.Radio画面標準４)
        Me.GroupBox7.Controls.Add(Me.Radio画面標準３)
        Me.GroupBox7.Controls.Add(Me.Radio画面標準２)
        Me.GroupBox7.Controls.Add(Me.Radio画面標準１)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(9, 140)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(139, 40)
        Me.GroupBox7.TabIndex = 10
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "画面標準時"
        '
        'Radio画面標準５
        '
        Me.Radio画面標準５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準５.Location = New System.Drawing.Point(83, 15)
        Me.Radio画面標準５.Name = "Radio画面標準５"
        Me.Radio画面標準５.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準５.TabIndex = 12
        Me.Radio画面標準５.TabStop = True
        Me.Radio画面標準５.Tag = "5"
        Me.Radio画面標準５.Text = "5"
        Me.Radio画面標準５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準５.UseVisualStyleBackColor = False
        '
        'Radio画面標準４
        '
        Me.Radio画面標準４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準４.Location = New System.Drawing.Point(64, 15)
        Me.Radio画面標準４.Name = "Radio画面標準４"
        Me.Radio画面標準４.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準４.TabIndex = 11
        Me.Radio画面標準４.TabStop = True
        Me.Radio画面標準４.Tag = "4"
        Me.Radio画面標準４.Text = "4"
        Me.Radio画面標準４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準４.UseVisualStyleBackColor = False
        '
        'Radio画面標準３
        '
        Me.Radio画面標準３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準３.Location = New System.Drawing.Point(45, 15)
        Me.Radio画面標準３.Name = "Radio画面標準３"
        Me.Radio画面標準３.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準３.TabIndex = 10
        Me.Radio画面標準３.TabStop = True
        Me.Radio画面標準３.Tag = "3"
        Me.Radio画面標準３.Text = "3"
        Me.Radio画面標準３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準３.UseVisualStyleBackColor = False
        '
        'Radio画面標準２
        '
        Me.Radio画面標準２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準２.Location = New System.Drawing.Point(26, 15)
        Me.Radio画面標準２.Name = "Radio画面標準２"
        Me.Radio画面標準２.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準２.TabIndex = 9
        Me.Radio画面標準２.TabStop = True
        Me.Radio画面標準２.Tag = "2"
        Me.Radio画面標準２.Text = "2"
        Me.Radio画面標準２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準２.UseVisualStyleBackColor = False
        '
        'Radio画面標準１
        '
        Me.Radio画面標準１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準１.Location = New System.Drawing.Point(7, 15)
        Me.Radio画面標準１.Name = "Radio画面標準１"
        Me.Radio画面標準１.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準１.TabIndex = 8
        Me.Radio画面標準１.TabStop = True
        Me.Radio画面標準１.Tag = "1"
        Me.Radio画面標準１.Text = "1"
        Me.Radio画面標準１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準１.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.Text作図誤差)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(202, 90)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(100, 44)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "作図誤差"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "mm"
        '
        'Text作図誤差
        '
        Me.Text作図誤差.Location = New System.Drawing.Point(20, 20)
        Me.Text作図誤差.Name = "Text作図誤差"
        Me.Text作図誤差.Size = New System.Drawing.Size(39, 19)
        Me.Text作図誤差.TabIndex = 1
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.Text吸着距離)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(307, 90)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(100, 44)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "吸着距離"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(60, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "mm"
        '
        'Text吸着距離
        '
        Me.Text吸着距離.Location = New System.Drawing.Point(20, 20)
        Me.Text吸着距離.Name = "Text吸着距離"
        Me.Text吸着距離.Size = New System.Drawing.Size(39, 19)
        Me.Text吸着距離.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Check矢印操作)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(9, 90)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(187, 44)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "矢印キー・PageUp Down の操作"
        '
        'Check矢印操作
        '
        Me.Check矢印操作.Location = New System.Drawing.Point(54, 20)
        Me.Check矢印操作.Name = "Check矢印操作"
        Me.Check矢印操作.Size = New System.Drawing.Size(84, 16)
        Me.Check矢印操作.TabIndex = 0
        Me.Check矢印操作.Text = "デフォルト"
        Me.Check矢印操作.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Check視認性向上)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Check部屋中グリッド印刷)
        Me.GroupBox1.Controls.Add(Me.Checkグリッド表示)
        Me.GroupBox1.Controls.Add(Me.Textグリッド寸法)
        Me.GroupBox1.Controls.Add(Me.Radioグリッド濃)
        Me.GroupBox1.Controls.Add(Me.Radioグリッドやや濃)
        Me.GroupBox1.Controls.Add(Me.Radioグリッドやや淡)
        Me.GroupBox1.Controls.Add(Me.Radioグリッド淡)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(9, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(398, 74)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "グリッド"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "１間寸法"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(115, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "mm"
        '
        'Check部屋中グリッド印刷
        '
        Me.Check部屋中グリッド印刷.Location = New System.Drawing.Point(70, 48)
        Me.Check部屋中グリッド印刷.Name = "Check部屋中グリッド印刷"
        Me.Check部屋中グリッド印刷.Size = New System.Drawing.Size(168, 16)
        Me.Check部屋中グリッド印刷.TabIndex = 7
        Me.Check部屋中グリッド印刷.Text = "部屋の中のグリッドを印刷"
        Me.Check部屋中グリッド印刷.UseVisualStyleBackColor = True
        Me.Check部屋中グリッド印刷.Visible = False
        '
        'Checkグリッド表示
        '
        Me.Checkグリッド表示.Location = New System.Drawing.Point(166, 20)
        Me.Checkグリッド表示.Name = "Checkグリッド表示"
        Me.Checkグリッド表示.Size = New System.Drawing.Size(72, 16)
        Me.Checkグリッド表示.TabIndex = 6
        Me.Checkグリッド表示.Text = "表示する"
        Me.Checkグリッド表示.UseVisualStyleBackColor = True
        '
        'Textグリッド寸法
        '
        Me.Textグリッド寸法.Location = New System.Drawing.Point(64, 16)
        Me.Textグリッド寸法.Name = "Textグリッド寸法"
        Me.Textグリッド寸法.Size = New System.Drawing.Size(49, 19)
        Me.Textグリッド寸法.TabIndex = 5
        '
        'Radioグリッド濃
        '
        Me.Radioグリッド濃.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioグリッド濃.BackColor = System.Drawing.SystemColors.Control
        Me.Radioグリッド濃.Location = New System.Drawing.Point(335, 30)
        Me.Radioグリッド濃.Name = "Radioグリッド濃"
        Me.Radioグリッド濃.Size = New System.Drawing.Size(59, 20)
        Me.Radioグリッド濃.TabIndex = 4
        Me.Radioグリッド濃.TabStop = True
        Me.Radioグリッド濃.Tag = "4"
        Me.Radioグリッド濃.Text = "濃い色"
        Me.Radioグリッド濃.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioグリッド濃.UseVisualStyleBackColor = False
        '
        'Radioグリッドやや濃
        '
        Me.Radioグリッドやや濃.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioグリッドやや濃.BackColor = System.Drawing.SystemColors.Control
        Me.Radioグリッドやや濃.Location = New System.Drawing.Point(253, 30)
        Me.Radioグリッドやや濃.Name = "Radioグリッドやや濃"
        Me.Radioグリッドやや濃.Size = New System.Drawing.Size(83, 20)
        Me.Radioグリッドやや濃.TabIndex = 3
        Me.Radioグリッドやや濃.TabStop = True
        Me.Radioグリッドやや濃.Tag = "3"
        Me.Radioグリッドやや濃.Text = "やや濃い色"
        Me.Radioグリッドやや濃.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioグリッドやや濃.UseVisualStyleBackColor = False
        '
        'Radioグリッドやや淡
        '
        Me.Radioグリッドやや淡.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioグリッドやや淡.BackColor = System.Drawing.SystemColors.Control
        Me.Radioグリッドやや淡.Location = New System.Drawing.Point(311, 10)
        Me.Radioグリッドやや淡.Name = "Radioグリッドやや淡"
        Me.Radioグリッドやや淡.Size = New System.Drawing.Size(83, 20)
        Me.Radioグリッドやや淡.TabIndex = 2
        Me.Radioグリッドやや淡.TabStop = True
        Me.Radioグリッドやや淡.Tag = "2"
        Me.Radioグリッドやや淡.Text = "やや淡い色"
        Me.Radioグリッドやや淡.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioグリッドやや淡.UseVisualStyleBackColor = False
        '
        'Radioグリッド淡
        '
        Me.Radioグリッド淡.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioグリッド淡.BackColor = System.Drawing.SystemColors.Control
        Me.Radioグリッド淡.Location = New System.Drawing.Point(253, 10)
        Me.Radioグリッド淡.Name = "Radioグリッド淡"
        Me.Radioグリッド淡.Size = New System.Drawing.Size(59, 20)
        Me.Radioグリッド淡.TabIndex = 1
        Me.Radioグリッド淡.TabStop = True
        Me.Radioグリッド淡.Tag = "1"
        Me.Radioグリッド淡.Text = "淡い色"
        Me.Radioグリッド淡.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioグリッド淡.UseVisualStyleBackColor = False
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Label22)
        Me.GroupBox24.Controls.Add(Me.Label21)
        Me.GroupBox24.Controls.Add(Me.Label20)
        Me.GroupBox24.Controls.Add(Me.Text表示座標)
        Me.GroupBox24.ForeColor = System.Drawing.Color.Black
        Me.GroupBox24.Location = New System.Drawing.Point(267, 140)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(140, 95)
        Me.GroupBox24.TabIndex = 10
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "表示座標範囲の設定"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(13, 38)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(113, 12)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "（両方向とも考慮）"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(15, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(113, 12)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "座標の絶対値を入力"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(94, 69)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 12)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "mm"
        '
        'Text表示座標
        '
        Me.Text表示座標.Location = New System.Drawing.Point(27, 66)
        Me.Text表示座標.Name = "Text表示座標"
        Me.Text表示座標.Size = New System.Drawing.Size(65, 19)
        Me.Text表示座標.TabIndex = 3
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Check床重複)
        Me.GroupBox16.ForeColor = System.Drawing.Color.Black
        Me.GroupBox16.Location = New System.Drawing.Point(9, 186)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(139, 37)
        Me.GroupBox16.TabIndex = 2
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "入力時の床重複"
        '
        'Check床重複
        '
        Me.Check床重複.Location = New System.Drawing.Point(15, 15)
        Me.Check床重複.Name = "Check床重複"
        Me.Check床重複.Size = New System.Drawing.Size(96, 16)
        Me.Check床重複.TabIndex = 1
        Me.Check床重複.Text = "チェックする"
        Me.Check床重複.UseVisualStyleBackColor = True
        '
        'GroupBox71
        '
        Me.GroupBox71.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox71.Controls.Add(Me.Label118)
        Me.GroupBox71.Controls.Add(Me.TextＤＸＦ文字制限)
        Me.GroupBox71.ForeColor = System.Drawing.Color.Black
        Me.GroupBox71.Location = New System.Drawing.Point(363, 394)
        Me.GroupBox71.Name = "GroupBox71"
        Me.GroupBox71.Size = New System.Drawing.Size(208, 49)
        Me.GroupBox71.TabIndex = 1
        Me.GroupBox71.TabStop = False
        Me.GroupBox71.Text = "ＤＸＦ　読込文字の制限"
        Me.GroupBox71.Visible = False
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.BackColor = System.Drawing.SystemColors.Control
        Me.Label118.Location = New System.Drawing.Point(56, 21)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(137, 12)
        Me.Label118.TabIndex = 16
        Me.Label118.Text = "文字以上は読み込まない"
        '
        'TextＤＸＦ文字制限
        '
        Me.TextＤＸＦ文字制限.Location = New System.Drawing.Point(11, 18)
        Me.TextＤＸＦ文字制限.Name = "TextＤＸＦ文字制限"
        Me.TextＤＸＦ文字制限.Size = New System.Drawing.Size(39, 19)
        Me.TextＤＸＦ文字制限.TabIndex = 2
        '
        'Button設定
        '
        Me.Button設定.Location = New System.Drawing.Point(67, 377)
        Me.Button設定.Name = "Button設定"
        Me.Button設定.Size = New System.Drawing.Size(130, 23)
        Me.Button設定.TabIndex = 1
        Me.Button設定.Text = "設　　定"
        Me.Button設定.UseVisualStyleBackColor = True
        '
        'Buttonキャンセル
        '
        Me.Buttonキャンセル.Location = New System.Drawing.Point(222, 377)
        Me.Buttonキャンセル.Name = "Buttonキャンセル"
        Me.Buttonキャンセル.Size = New System.Drawing.Size(130, 23)
        Me.Buttonキャンセル.TabIndex = 2
        Me.Buttonキャンセル.Text = "キャンセル"
        Me.Buttonキャンセル.UseVisualStyleBackColor = True
        '
        'GroupBox77
        '
        Me.GroupBox77.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox77.Controls.Add(Me.CheckＹ方向表示)
        Me.GroupBox77.Controls.Add(Me.Check斜め表示)
        Me.GroupBox77.ForeColor = System.Drawing.Color.Black
        Me.GroupBox77.Location = New System.Drawing.Point(148, 195)
        Me.GroupBox77.Name = "GroupBox77"
        Me.GroupBox77.Size = New System.Drawing.Size(115, 92)
        Me.GroupBox77.TabIndex = 13
        Me.GroupBox77.TabStop = False
        Me.GroupBox77.Text = "壁耐力文字の方向"
        '
        'CheckＹ方向表示
        '
        Me.CheckＹ方向表示.Location = New System.Drawing.Point(7, 20)
        Me.CheckＹ方向表示.Name = "CheckＹ方向表示"
        Me.CheckＹ方向表示.Size = New System.Drawing.Size(108, 28)
        Me.CheckＹ方向表示.TabIndex = 2
        Me.CheckＹ方向表示.Text = "Ｙ方向壁に沿って表示"
        Me.CheckＹ方向表示.UseVisualStyleBackColor = True
        '
        'Check斜め表示
        '
        Me.Check斜め表示.Location = New System.Drawing.Point(7, 55)
        Me.Check斜め表示.Name = "Check斜め表示"
        Me.Check斜め表示.Size = New System.Drawing.Size(108, 28)
        Me.Check斜め表示.TabIndex = 1
        Me.Check斜め表示.Text = "斜め壁に沿って表示"
        Me.Check斜め表示.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(7, 28)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 20)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "設定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(7, 47)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 20)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "解除"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(374, 365)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(132, 23)
        Me.Button3.TabIndex = 16
        Me.Button3.Text = "関連付け調査"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 295)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(139, 76)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "耐震診断Converterファイルに関連付け"
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.Check保存方式変更)
        Me.GroupBox39.Controls.Add(Me.Label23)
        Me.GroupBox39.Controls.Add(Me.Check保存方法変更)
        Me.GroupBox39.Location = New System.Drawing.Point(267, 241)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(140, 130)
        Me.GroupBox39.TabIndex = 18
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "ＤＡＴＡ保存関連変更"
        '
        'Check保存方式変更
        '
        Me.Check保存方式変更.AutoSize = True
        Me.Check保存方式変更.BackColor = System.Drawing.Color.White
        Me.Check保存方式変更.Location = New System.Drawing.Point(15, 21)
        Me.Check保存方式変更.Name = "Check保存方式変更"
        Me.Check保存方式変更.Size = New System.Drawing.Size(96, 16)
        Me.Check保存方式変更.TabIndex = 14
        Me.Check保存方式変更.Text = "保存方式変更"
        Me.Check保存方式変更.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(9, 62)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(125, 63)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "ネットワークドライブのフォルダに保存する場合、非常に時間が掛かりますので、注意が必要です。"
        '
        'Check保存方法変更
        '
        Me.Check保存方法変更.AutoSize = True
        Me.Check保存方法変更.Location = New System.Drawing.Point(27, 43)
        Me.Check保存方法変更.Name = "Check保存方法変更"
        Me.Check保存方法変更.Size = New System.Drawing.Size(96, 16)
        Me.Check保存方法変更.TabIndex = 3
        Me.Check保存方法変更.Text = "保存方法変更"
        Me.Check保存方法変更.UseVisualStyleBackColor = True
        '
        'GroupBox80
        '
        Me.GroupBox80.Controls.Add(Me.Radio文字6)
        Me.GroupBox80.Controls.Add(Me.Radio文字4)
        Me.GroupBox80.Controls.Add(Me.Radio文字5)
        Me.GroupBox80.Controls.Add(Me.Radio文字3)
        Me.GroupBox80.Controls.Add(Me.Check室名リスト行間)
        Me.GroupBox80.Location = New System.Drawing.Point(9, 229)
        Me.GroupBox80.Name = "GroupBox80"
        Me.GroupBox80.Size = New System.Drawing.Size(139, 58)
        Me.GroupBox80.TabIndex = 19
        Me.GroupBox80.TabStop = False
        Me.GroupBox80.Text = "床入力図　室名リスト"
        '
        'Radio文字6
        '
        Me.Radio文字6.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio文字6.BackColor = System.Drawing.SystemColors.Control
        Me.Radio文字6.Location = New System.Drawing.Point(90, 33)
        Me.Radio文字6.Name = "Radio文字6"
        Me.Radio文字6.Size = New System.Drawing.Size(20, 20)
        Me.Radio文字6.TabIndex = 26
        Me.Radio文字6.TabStop = True
        Me.Radio文字6.Tag = "6"
        Me.Radio文字6.Text = "6"
        Me.Radio文字6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio文字6.UseVisualStyleBackColor = False
        '
        'Radio文字4
        '
        Me.Radio文字4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio文字4.BackColor = System.Drawing.SystemColors.Control
        Me.Radio文字4.Location = New System.Drawing.Point(38, 33)
        Me.Radio文字4.Name = "Radio文字4"
        Me.Radio文字4.Size = New System.Drawing.Size(20, 20)
        Me.Radio文字4.TabIndex = 25
        Me.Radio文字4.TabStop = True
        Me.Radio文字4.Tag = "4"
        Me.Radio文字4.Text = "4"
        Me.Radio文字4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio文字4.UseVisualStyleBackColor = False
        '
        'Radio文字5
        '
        Me.Radio文字5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio文字5.BackColor = System.Drawing.SystemColors.Control
        Me.Radio文字5.Location = New System.Drawing.Point(64, 33)
        Me.Radio文字5.Name = "Radio文字5"
        Me.Radio文字5.Size = New System.Drawing.Size(20, 20)
        Me.Radio文字5.TabIndex = 24
        Me.Radio文字5.TabStop = True
        Me.Radio文字5.Tag = "5"
        Me.Radio文字5.Text = "5"
        Me.Radio文字5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio文字5.UseVisualStyleBackColor = False
        '
        'Radio文字3
        '
        Me.Radio文字3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio文字3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio文字3.Location = New System.Drawing.Point(12, 33)
        Me.Radio文字3.Name = "Radio文字3"
        Me.Radio文字3.Size = New System.Drawing.Size(20, 20)
        Me.Radio文字3.TabIndex = 23
        Me.Radio文字3.TabStop = True
        Me.Radio文字3.Tag = "3"
        Me.Radio文字3.Text = "3"
        Me.Radio文字3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio文字3.UseVisualStyleBackColor = False
        '
        'Check室名リスト行間
        '
        Me.Check室名リスト行間.AutoSize = True
        Me.Check室名リスト行間.Location = New System.Drawing.Point(14, 15)
        Me.Check室名リスト行間.Name = "Check室名リスト行間"
        Me.Check室名リスト行間.Size = New System.Drawing.Size(108, 16)
        Me.Check室名リスト行間.TabIndex = 14
        Me.Check室名リスト行間.Text = "行間を広くする"
        Me.Check室名リスト行間.UseVisualStyleBackColor = True
        '
        'GroupBox81
        '
        Me.GroupBox81.Controls.Add(Me.Radio表示5)
        Me.GroupBox81.Controls.Add(Me.Radio表示4)
        Me.GroupBox81.Controls.Add(Me.Radio表示3)
        Me.GroupBox81.Controls.Add(Me.Radio表示2)
        Me.GroupBox81.Controls.Add(Me.Radio表示1)
        Me.GroupBox81.Location = New System.Drawing.Point(148, 295)
        Me.GroupBox81.Name = "GroupBox81"
        Me.GroupBox81.Size = New System.Drawing.Size(115, 76)
        Me.GroupBox81.TabIndex = 20
        Me.GroupBox81.TabStop = False
        Me.GroupBox81.Text = "Windows画面表示"
        '
        'Radio表示5
        '
        Me.Radio表示5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示5.Location = New System.Drawing.Point(60, 53)
        Me.Radio表示5.Name = "Radio表示5"
        Me.Radio表示5.Size = New System.Drawing.Size(47, 20)
        Me.Radio表示5.TabIndex = 4
        Me.Radio表示5.TabStop = True
        Me.Radio表示5.Tag = "5"
        Me.Radio表示5.Text = "200%"
        Me.Radio表示5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示5.UseVisualStyleBackColor = True
        '
        'Radio表示4
        '
        Me.Radio表示4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示4.Location = New System.Drawing.Point(7, 53)
        Me.Radio表示4.Name = "Radio表示4"
        Me.Radio表示4.Size = New System.Drawing.Size(48, 20)
        Me.Radio表示4.TabIndex = 3
        Me.Radio表示4.TabStop = True
        Me.Radio表示4.Tag = "4"
        Me.Radio表示4.Text = "175%"
        Me.Radio表示4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示4.UseVisualStyleBackColor = True
        '
        'Radio表示3
        '
        Me.Radio表示3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示3.Location = New System.Drawing.Point(60, 33)
        Me.Radio表示3.Name = "Radio表示3"
        Me.Radio表示3.Size = New System.Drawing.Size(47, 20)
        Me.Radio表示3.TabIndex = 2
        Me.Radio表示3.TabStop = True
        Me.Radio表示3.Tag = "3"
        Me.Radio表示3.Text = "150%"
        Me.Radio表示3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示3.UseVisualStyleBackColor = True
        '
        'Radio表示2
        '
        Me.Radio表示2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示2.Location = New System.Drawing.Point(7, 33)
        Me.Radio表示2.Name = "Radio表示2"
        Me.Radio表示2.Size = New System.Drawing.Size(48, 20)
        Me.Radio表示2.TabIndex = 1
        Me.Radio表示2.TabStop = True
        Me.Radio表示2.Tag = "2"
        Me.Radio表示2.Text = "125%"
        Me.Radio表示2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示2.UseVisualStyleBackColor = True
        '
        'Radio表示1
        '
        Me.Radio表示1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示1.Location = New System.Drawing.Point(7, 13)
        Me.Radio表示1.Name = "Radio表示1"
        Me.Radio表示1.Size = New System.Drawing.Size(100, 20)
        Me.Radio表示1.TabIndex = 0
        Me.Radio表示1.TabStop = True
        Me.Radio表示1.Tag = "1"
        Me.Radio表示1.Text = "100% (推奨)"
        Me.Radio表示1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示1.UseVisualStyleBackColor = True
        '
        'Check視認性向上
        '
        Me.Check視認性向上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check視認性向上.Location = New System.Drawing.Point(253, 50)
        Me.Check視認性向上.Name = "Check視認性向上"
        Me.Check視認性向上.Size = New System.Drawing.Size(141, 20)
        Me.Check視認性向上.TabIndex = 11
        Me.Check視認性向上.Text = "視認性向上"
        Me.Check視認性向上.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check視認性向上.UseVisualStyleBackColor = True
        '
        'kankyo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(419, 412)
        Me.Controls.Add(Me.GroupBox81)
        Me.Controls.Add(Me.GroupBox80)
        Me.Controls.Add(Me.GroupBox39)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox77)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox71)
        Me.Controls.Add(Me.Buttonキャンセル)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.Button設定)
        Me.Controls.Add(Me.GroupBox24)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "kankyo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "　環境設定"
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox71.ResumeLayout(False)
        Me.GroupBox71.PerformLayout()
        Me.GroupBox77.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        Me.GroupBox80.ResumeLayout(False)
        Me.GroupBox80.PerformLayout()
        Me.GroupBox81.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button設定 As System.Windows.Forms.Button
    Friend WithEvents Buttonキャンセル As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio拡大倍率６ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio拡大倍率５ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio拡大倍率４ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio拡大倍率３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio拡大倍率２ As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio画面標準５ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio画面標準４ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio画面標準３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio画面標準２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio画面標準１ As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text作図誤差 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text吸着距離 As System.Windows.Forms.TextBox
    Friend WithEvents Check矢印操作 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Check部屋中グリッド印刷 As System.Windows.Forms.CheckBox
    Friend WithEvents Checkグリッド表示 As System.Windows.Forms.CheckBox
    Friend WithEvents Textグリッド寸法 As System.Windows.Forms.TextBox
    Friend WithEvents Radioグリッド濃 As System.Windows.Forms.RadioButton
    Friend WithEvents Radioグリッドやや濃 As System.Windows.Forms.RadioButton
    Friend WithEvents Radioグリッドやや淡 As System.Windows.Forms.RadioButton
    Friend WithEvents Radioグリッド淡 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Text表示座標 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Check床重複 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox71 As System.Windows.Forms.GroupBox
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents TextＤＸＦ文字制限 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox77 As System.Windows.Forms.GroupBox
    Friend WithEvents Check斜め表示 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckＹ方向表示 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Check保存方法変更 As System.Windows.Forms.CheckBox
    Friend WithEvents Check保存方式変更 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox80 As System.Windows.Forms.GroupBox
    Friend WithEvents Check室名リスト行間 As System.Windows.Forms.CheckBox
    Friend WithEvents Radio文字6 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio文字4 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio文字5 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio文字3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox81 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio表示5 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示4 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示3 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示1 As System.Windows.Forms.RadioButton
    Friend WithEvents Check視認性向上 As System.Windows.Forms.CheckBox
End Class
