Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        '読込バックデータ保存ToolStripMenuItem
        '
        Me.読込バックデータ保存ToolStripMenuItem.Name = "読込バックデータ保存ToolStripMenuItem"
        Me.読込バックデータ保存ToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.読込バックデータ保存ToolStripMenuItem.Text = "読込バックデータ保存"
        '
        '読込バックデータ破棄ToolStripMenuItem
        '
        Me.読込バックデータ破棄ToolStripMenuItem.Name = "読込バックデータ破棄ToolStripMenuItem"
        Me.読込バックデータ破棄ToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.読込バックデータ破棄ToolStripMenuItem.Text = "読込バックデータ破棄"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(259, 6)
        '
        'WEEデータ出力ToolStripMenu
        '
        Me.WEEデータ出力ToolStripMenu.Name = "WEEデータ出力ToolStripMenu"
        Me.WEEデータ出力ToolStripMenu.Size = New System.Drawing.Size(262, 22)
        Me.WEEデータ出力ToolStripMenu.Text = "WEE2012データ出力"
        '
        'ＤＸＦ出力ToolStripMenuItem
        '
        Me.ＤＸＦ出力ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ＤＸＦ出力当階ToolStripMenuItem, Me.ＤＸＦ出力全階ToolStripMenuItem})
        Me.ＤＸＦ出力ToolStripMenuItem.Name = "ＤＸＦ出力ToolStripMenuItem"
        Me.ＤＸＦ出力ToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.ＤＸＦ出力ToolStripMenuItem.Text = "平面図ＤＸＦ出力"
        '
        'ＤＸＦ出力当階ToolStripMenuItem
        '
        Me.ＤＸＦ出力当階ToolStripMenuItem.Name = "ＤＸＦ出力当階ToolStripMenuItem"
        Me.ＤＸＦ出力当階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.ＤＸＦ出力当階ToolStripMenuItem.Text = "表示階"
        '
        'ＤＸＦ出力全階ToolStripMenuItem
        '
        Me.ＤＸＦ出力全階ToolStripMenuItem.Name = "ＤＸＦ出力全階ToolStripMenuItem"
        Me.ＤＸＦ出力全階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.ＤＸＦ出力全階ToolStripMenuItem.Text = "全階"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(259, 6)
        '
        '壁重複整理ToolStripMenuItem
        '
        Me.壁重複整理ToolStripMenuItem.Name = "壁重複整理ToolStripMenuItem"
        Me.壁重複整理ToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.壁重複整理ToolStripMenuItem.Text = "壁重複整理"
        '
        '部屋整理ToolStripMenuItem
        '
        Me.部屋整理ToolStripMenuItem.Name = "部屋整理ToolStripMenuItem"
        Me.部屋整理ToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.部屋整理ToolStripMenuItem.Text = "四角床・三角床重複等整理"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(259, 6)
        '
        '環境設定削除ToolStripMenuItem
        '
        Me.環境設定削除ToolStripMenuItem.Name = "環境設定削除ToolStripMenuItem"
        Me.環境設定削除ToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.環境設定削除ToolStripMenuItem.Text = "環境設定削除"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(259, 6)
        '
        'フォルダ確認ToolStripMenuItem
        '
        Me.フォルダ確認ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.フォルダ確認１ToolStripMenuItem, Me.フォルダ確認２ToolStripMenuItem})
        Me.フォルダ確認ToolStripMenuItem.Name = "フォルダ確認ToolStripMenuItem"
        Me.フォルダ確認ToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.フォルダ確認ToolStripMenuItem.Text = "耐震診断Converter5フォルダ内確認"
        '
        'フォルダ確認１ToolStripMenuItem
        '
        Me.フォルダ確認１ToolStripMenuItem.Name = "フォルダ確認１ToolStripMenuItem"
        Me.フォルダ確認１ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.フォルダ確認１ToolStripMenuItem.Tag = "1"
        Me.フォルダ確認１ToolStripMenuItem.Text = "本体フォルダ"
        '
        'フォルダ確認２ToolStripMenuItem
        '
        Me.フォルダ確認２ToolStripMenuItem.Name = "フォルダ確認２ToolStripMenuItem"
        Me.フォルダ確認２ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.フォルダ確認２ToolStripMenuItem.Tag = "2"
        Me.フォルダ確認２ToolStripMenuItem.Text = "デフォルトDATAフォルダ"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(259, 6)
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.終了ToolStripMenuItem.Text = "終　了"
        '
        '読込履歴ToolStripMenuItem
        '
        Me.読込履歴ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.読込履歴01ToolStripMenuItem, Me.読込履歴02ToolStripMenuItem, Me.読込履歴03ToolStripMenuItem, Me.読込履歴04ToolStripMenuItem, Me.読込履歴05ToolStripMenuItem, Me.読込履歴06ToolStripMenuItem, Me.読込履歴07ToolStripMenuItem, Me.読込履歴08ToolStripMenuItem, Me.読込履歴09ToolStripMenuItem, Me.読込履歴10ToolStripMenuItem, Me.読込履歴11ToolStripMenuItem, Me.読込履歴12ToolStripMenuItem, Me.読込履歴13ToolStripMenuItem, Me.読込履歴14ToolStripMenuItem, Me.読込履歴15ToolStripMenuItem, Me.読込履歴16ToolStripMenuItem, Me.読込履歴17ToolStripMenuItem, Me.読込履歴18ToolStripMenuItem, Me.読込履歴19ToolStripMenuItem, Me.読込履歴20ToolStripMenuItem, Me.読込履歴クリアToolStripMenuItem})
        Me.読込履歴ToolStripMenuItem.Name = "読込履歴ToolStripMenuItem"
        Me.読込履歴ToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.読込履歴ToolStripMenuItem.Text = "読込履歴"
        '
        '読込履歴01ToolStripMenuItem
        '
        Me.読込履歴01ToolStripMenuItem.Name = "読込履歴01ToolStripMenuItem"
        Me.読込履歴01ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴01ToolStripMenuItem.Tag = "1"
        Me.読込履歴01ToolStripMenuItem.Text = "読込履歴01"
        Me.読込履歴01ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴01ToolStripMenuItem.Visible = False
        '
        '読込履歴02ToolStripMenuItem
        '
        Me.読込履歴02ToolStripMenuItem.Name = "読込履歴02ToolStripMenuItem"
        Me.読込履歴02ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴02ToolStripMenuItem.Tag = "2"
        Me.読込履歴02ToolStripMenuItem.Text = "読込履歴02"
        Me.読込履歴02ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴02ToolStripMenuItem.Visible = False
        '
        '読込履歴03ToolStripMenuItem
        '
        Me.読込履歴03ToolStripMenuItem.Name = "読込履歴03ToolStripMenuItem"
        Me.読込履歴03ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴03ToolStripMenuItem.Tag = "3"
        Me.読込履歴03ToolStripMenuItem.Text = "読込履歴03"
        Me.読込履歴03ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴03ToolStripMenuItem.Visible = False
        '
        '読込履歴04ToolStripMenuItem
        '
        Me.読込履歴04ToolStripMenuItem.Name = "読込履歴04ToolStripMenuItem"
        Me.読込履歴04ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴04ToolStripMenuItem.Tag = "4"
        Me.読込履歴04ToolStripMenuItem.Text = "読込履歴04"
        Me.読込履歴04ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴04ToolStripMenuItem.Visible = False
        '
        '読込履歴05ToolStripMenuItem
        '
        Me.読込履歴05ToolStripMenuItem.Name = "読込履歴05ToolStripMenuItem"
        Me.読込履歴05ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴05ToolStripMenuItem.Tag = "5"
        Me.読込履歴05ToolStripMenuItem.Text = "読込履歴05"
        Me.読込履歴05ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴05ToolStripMenuItem.Visible = False
        '
        '読込履歴06ToolStripMenuItem
        '
        Me.読込履歴06ToolStripMenuItem.Name = "読込履歴06ToolStripMenuItem"
        Me.読込履歴06ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴06ToolStripMenuItem.Tag = "6"
        Me.読込履歴06ToolStripMenuItem.Text = "読込履歴06"
        Me.読込履歴06ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴06ToolStripMenuItem.Visible = False
        '
        '読込履歴07ToolStripMenuItem
        '
        Me.読込履歴07ToolStripMenuItem.Name = "読込履歴07ToolStripMenuItem"
        Me.読込履歴07ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴07ToolStripMenuItem.Tag = "7"
        Me.読込履歴07ToolStripMenuItem.Text = "読込履歴07"
        Me.読込履歴07ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴07ToolStripMenuItem.Visible = False
        '
        '読込履歴08ToolStripMenuItem
        '
        Me.読込履歴08ToolStripMenuItem.Name = "読込履歴08ToolStripMenuItem"
        Me.読込履歴08ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴08ToolStripMenuItem.Tag = "8"
        Me.読込履歴08ToolStripMenuItem.Text = "読込履歴08"
        Me.読込履歴08ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴08ToolStripMenuItem.Visible = False
        '
        '読込履歴09ToolStripMenuItem
        '
        Me.読込履歴09ToolStripMenuItem.Name = "読込履歴09ToolStripMenuItem"
        Me.読込履歴09ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴09ToolStripMenuItem.Tag = "9"
        Me.読込履歴09ToolStripMenuItem.Text = "読込履歴09"
        Me.読込履歴09ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴09ToolStripMenuItem.Visible = False
        '
        '読込履歴10ToolStripMenuItem
        '
        Me.読込履歴10ToolStripMenuItem.Name = "読込履歴10ToolStripMenuItem"
        Me.読込履歴10ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴10ToolStripMenuItem.Tag = "10"
        Me.読込履歴10ToolStripMenuItem.Text = "読込履歴10"
        Me.読込履歴10ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴10ToolStripMenuItem.Visible = False
        '
        '読込履歴11ToolStripMenuItem
        '
        Me.読込履歴11ToolStripMenuItem.Name = "読込履歴11ToolStripMenuItem"
        Me.読込履歴11ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴11ToolStripMenuItem.Tag = "11"
        Me.読込履歴11ToolStripMenuItem.Text = "読込履歴11"
        Me.読込履歴11ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴11ToolStripMenuItem.Visible = False
        '
        '読込履歴12ToolStripMenuItem
        '
        Me.読込履歴12ToolStripMenuItem.Name = "読込履歴12ToolStripMenuItem"
        Me.読込履歴12ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴12ToolStripMenuItem.Tag = "12"
        Me.読込履歴12ToolStripMenuItem.Text = "読込履歴12"
        Me.読込履歴12ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴12ToolStripMenuItem.Visible = False
        '
        '読込履歴13ToolStripMenuItem
        '
        Me.読込履歴13ToolStripMenuItem.Name = "読込履歴13ToolStripMenuItem"
        Me.読込履歴13ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴13ToolStripMenuItem.Tag = "13"
        Me.読込履歴13ToolStripMenuItem.Text = "読込履歴13"
        Me.読込履歴13ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴13ToolStripMenuItem.Visible = False
        '
        '読込履歴14ToolStripMenuItem
        '
        Me.読込履歴14ToolStripMenuItem.Name = "読込履歴14ToolStripMenuItem"
        Me.読込履歴14ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴14ToolStripMenuItem.Tag = "14"
        Me.読込履歴14ToolStripMenuItem.Text = "読込履歴14"
        Me.読込履歴14ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴14ToolStripMenuItem.Visible = False
        '
        '読込履歴15ToolStripMenuItem
        '
        Me.読込履歴15ToolStripMenuItem.Name = "読込履歴15ToolStripMenuItem"
        Me.読込履歴15ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴15ToolStripMenuItem.Tag = "15"
        Me.読込履歴15ToolStripMenuItem.Text = "読込履歴15"
        Me.読込履歴15ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴15ToolStripMenuItem.Visible = False
        '
        '読込履歴16ToolStripMenuItem
        '
        Me.読込履歴16ToolStripMenuItem.Name = "読込履歴16ToolStripMenuItem"
        Me.読込履歴16ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴16ToolStripMenuItem.Tag = "16"
        Me.読込履歴16ToolStripMenuItem.Text = "読込履歴16"
        Me.読込履歴16ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴16ToolStripMenuItem.Visible = False
        '
        '読込履歴17ToolStripMenuItem
        '
        Me.読込履歴17ToolStripMenuItem.Name = "読込履歴17ToolStripMenuItem"
        Me.読込履歴17ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴17ToolStripMenuItem.Tag = "17"
        Me.読込履歴17ToolStripMenuItem.Text = "読込履歴17"
        Me.読込履歴17ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴17ToolStripMenuItem.Visible = False
        '
        '読込履歴18ToolStripMenuItem
        '
        Me.読込履歴18ToolStripMenuItem.Name = "読込履歴18ToolStripMenuItem"
        Me.読込履歴18ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴18ToolStripMenuItem.Tag = "18"
        Me.読込履歴18ToolStripMenuItem.Text = "読込履歴18"
        Me.読込履歴18ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴18ToolStripMenuItem.Visible = False
        '
        '読込履歴19ToolStripMenuItem
        '
        Me.読込履歴19ToolStripMenuItem.Name = "読込履歴19ToolStripMenuItem"
        Me.読込履歴19ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴19ToolStripMenuItem.Tag = "19"
        Me.読込履歴19ToolStripMenuItem.Text = "読込履歴19"
        Me.読込履歴19ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴19ToolStripMenuItem.Visible = False
        '
        '読込履歴20ToolStripMenuItem
        '
        Me.読込履歴20ToolStripMenuItem.Name = "読込履歴20ToolStripMenuItem"
        Me.読込履歴20ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴20ToolStripMenuItem.Tag = "20"
        Me.読込履歴20ToolStripMenuItem.Text = "読込履歴20"
        Me.読込履歴20ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴20ToolStripMenuItem.Visible = False
        '
        '読込履歴クリアToolStripMenuItem
        '
        Me.読込履歴クリアToolStripMenuItem.Name = "読込履歴クリアToolStripMenuItem"
        Me.読込履歴クリアToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴クリアToolStripMenuItem.Text = "全読込履歴削除"
        Me.読込履歴クリアToolStripMenuItem.Visible = False
        '
        '編集ToolStripMenuItem
        '
        Me.編集ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.戻るToolStripMenuItem, Me.選択解除ToolStripMenuItem, Me.属性編集ToolStripMenuItem, Me.ToolStripSeparator12, Me.原点移動ToolStripMenuItem, Me.データ２点移動ToolStripMenuItem, Me.原点自動移動ToolStripMenuItem, Me.ToolStripSeparator13, Me.補助線全削除ToolStripMenuItem, Me.ToolStripSeparator14, Me.四角床全削除ToolStripMenuItem, Me.三角床全削除ToolStripMenuItem, Me.部屋線消去全削除ToolStripMenuItem, Me.外周ライン削除ToolStripMenuItem, Me.耐力壁全削除ToolStripMenuItem, Me.単柱全削除ToolStripMenuItem, Me.垂壁全削除ToolStripMenuItem, Me.室名リストの修正ToolStripMenuItem, Me.ToolStripSeparator18, Me.表示座標範囲外削除ToolStripMenuItem, Me.表示座標範囲線削除ToolStripMenuItem, Me.外周ライン外削除ToolStripMenuItem})
        Me.編集ToolStripMenuItem.Name = "編集ToolStripMenuItem"
        Me.編集ToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.編集ToolStripMenuItem.Text = "編　集"
        '
        '戻るToolStripMenuItem
        '
        Me.戻るToolStripMenuItem.Name = "戻るToolStripMenuItem"
        Me.戻るToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.戻るToolStripMenuItem.Text = "１つ戻る"
        '
        '選択解除ToolStripMenuItem
        '
        Me.選択解除ToolStripMenuItem.Name = "選択解除ToolStripMenuItem"
        Me.選択解除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.選択解除ToolStripMenuItem.Text = "選択解除"
        Me.選択解除ToolStripMenuItem.Visible = False
        '
        '属性編集ToolStripMenuItem
        '
        Me.属性編集ToolStripMenuItem.Name = "属性編集ToolStripMenuItem"
        Me.属性編集ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.属性編集ToolStripMenuItem.Text = "属性編集"
        Me.属性編集ToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(223, 6)
        '
        '原点移動ToolStripMenuItem
        '
        Me.原点移動ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.移動するToolStripMenuItem, Me.前に戻すToolStripMenuItem})
        Me.原点移動ToolStripMenuItem.Name = "原点移動ToolStripMenuItem"
        Me.原点移動ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.原点移動ToolStripMenuItem.Text = "原点移動"
        '
        '移動するToolStripMenuItem
        '
        Me.移動するToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全ＤＡＴＡToolStripMenuItem, Me.表示階ToolStripMenuItem})
        Me.移動するToolStripMenuItem.Name = "移動するToolStripMenuItem"
        Me.移動するToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.移動するToolStripMenuItem.Text = "移動する"
        '
        '全ＤＡＴＡToolStripMenuItem
        '
        Me.全ＤＡＴＡToolStripMenuItem.Name = "全ＤＡＴＡToolStripMenuItem"
        Me.全ＤＡＴＡToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.全ＤＡＴＡToolStripMenuItem.Tag = "1"
        Me.全ＤＡＴＡToolStripMenuItem.Text = "全階"
        '
        '表示階ToolStripMenuItem
        '
        Me.表示階ToolStripMenuItem.Name = "表示階ToolStripMenuItem"
        Me.表示階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.表示階ToolStripMenuItem.Tag = "2"
        Me.表示階ToolStripMenuItem.Text = "表示階"
        '
        '前に戻すToolStripMenuItem
        '
        Me.前に戻すToolStripMenuItem.Name = "前に戻すToolStripMenuItem"
        Me.前に戻すToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.前に戻すToolStripMenuItem.Tag = "10"
        Me.前に戻すToolStripMenuItem.Text = "前に戻す"
        '
        'データ２点移動ToolStripMenuItem
        '
        Me.データ２点移動ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.移動する２ToolStripMenuItem, Me.前に戻す２ToolStripMenuItem})
        Me.データ２点移動ToolStripMenuItem.Name = "データ２点移動ToolStripMenuItem"
        Me.データ２点移動ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.データ２点移動ToolStripMenuItem.Text = "データ２点移動"
        '
        '移動する２ToolStripMenuItem
        '
        Me.移動する２ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全ＤＡＴＡ２ToolStripMenuItem, Me.表示階２ToolStripMenuItem})
        Me.移動する２ToolStripMenuItem.Name = "移動する２ToolStripMenuItem"
        Me.移動する２ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.移動する２ToolStripMenuItem.Text = "移動する"
        '
        '全ＤＡＴＡ２ToolStripMenuItem
        '
        Me.全ＤＡＴＡ２ToolStripMenuItem.Name = "全ＤＡＴＡ２ToolStripMenuItem"
        Me.全ＤＡＴＡ２ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.全ＤＡＴＡ２ToolStripMenuItem.Tag = "1"
        Me.全ＤＡＴＡ２ToolStripMenuItem.Text = "全階"
        '
        '表示階２ToolStripMenuItem
        '
        Me.表示階２ToolStripMenuItem.Name = "表示階２ToolStripMenuItem"
        Me.表示階２ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.表示階２ToolStripMenuItem.Tag = "2"
        Me.表示階２ToolStripMenuItem.Text = "表示階"
        '
        '前に戻す２ToolStripMenuItem
        '
        Me.前に戻す２ToolStripMenuItem.Name = "前に戻す２ToolStripMenuItem"
        Me.前に戻す２ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.前に戻す２ToolStripMenuItem.Tag = "11"
        Me.前に戻す２ToolStripMenuItem.Text = "前に戻す"
        '
        '原点自動移動ToolStripMenuItem
        '
        Me.原点自動移動ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.原点自動移動するToolStripMenuItem, Me.前に戻す３ToolStripMenuItem})
        Me.原点自動移動ToolStripMenuItem.Name = "原点自動移動ToolStripMenuItem"
        Me.原点自動移動ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.原点自動移動ToolStripMenuItem.Text = "原点自動移動"
        '
        '原点自動移動するToolStripMenuItem
        '
        Me.原点自動移動するToolStripMenuItem.Name = "原点自動移動するToolStripMenuItem"
        Me.原点自動移動するToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点自動移動するToolStripMenuItem.Text = "移動する"
        Me.原点自動移動するToolStripMenuItem.ToolTipText = "１階の中心を原点付近に移動します"
        '
        '前に戻す３ToolStripMenuItem
        '
        Me.前に戻す３ToolStripMenuItem.Name = "前に戻す３ToolStripMenuItem"
        Me.前に戻す３ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.前に戻す３ToolStripMenuItem.Tag = "12"
        Me.前に戻す３ToolStripMenuItem.Text = "前に戻す"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(223, 6)
        '
        '補助線全削除ToolStripMenuItem
        '
        Me.補助線全削除ToolStripMenuItem.Name = "補助線全削除ToolStripMenuItem"
        Me.補助線全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.補助線全削除ToolStripMenuItem.Text = "補助線全削除"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(223, 6)
        '
        '四角床全削除ToolStripMenuItem
        '
        Me.四角床全削除ToolStripMenuItem.Name = "四角床全削除ToolStripMenuItem"
        Me.四角床全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.四角床全削除ToolStripMenuItem.Text = "四角床全削除"
        '
        '三角床全削除ToolStripMenuItem
        '
        Me.三角床全削除ToolStripMenuItem.Name = "三角床全削除ToolStripMenuItem"
        Me.三角床全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.三角床全削除ToolStripMenuItem.Text = "三角床全削除"
        '
        '部屋線消去全削除ToolStripMenuItem
        '
        Me.部屋線消去全削除ToolStripMenuItem.Name = "部屋線消去全削除ToolStripMenuItem"
        Me.部屋線消去全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.部屋線消去全削除ToolStripMenuItem.Text = "部屋線消去全削除"
        '
        '外周ライン削除ToolStripMenuItem
        '
        Me.外周ライン削除ToolStripMenuItem.Name = "外周ライン削除ToolStripMenuItem"
        Me.外周ライン削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.外周ライン削除ToolStripMenuItem.Text = "床外周ライン削除"
        '
        '耐力壁全削除ToolStripMenuItem
        '
        Me.耐力壁全削除ToolStripMenuItem.Name = "耐力壁全削除ToolStripMenuItem"
        Me.耐力壁全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.耐力壁全削除ToolStripMenuItem.Text = "耐力壁全削除"
        '
        '単柱全削除ToolStripMenuItem
        '
        Me.単柱全削除ToolStripMenuItem.Name = "単柱全削除ToolStripMenuItem"
        Me.単柱全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.単柱全削除ToolStripMenuItem.Tag = "1"
        Me.単柱全削除ToolStripMenuItem.Text = "単柱全削除"
        '
        '垂壁全削除ToolStripMenuItem
        '
        Me.垂壁全削除ToolStripMenuItem.Name = "垂壁全削除ToolStripMenuItem"
        Me.垂壁全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.垂壁全削除ToolStripMenuItem.Text = "腰壁・垂れ壁全削除"
        '
        '室名リストの修正ToolStripMenuItem
        '
        Me.室名リストの修正ToolStripMenuItem.Name = "室名リストの修正ToolStripMenuItem"
        Me.室名リストの修正ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.室名リストの修正ToolStripMenuItem.Text = "室名リストの修正"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(223, 6)
        '
        '表示座標範囲外削除ToolStripMenuItem
        '
        Me.表示座標範囲外削除ToolStripMenuItem.Name = "表示座標範囲外削除ToolStripMenuItem"
        Me.表示座標範囲外削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.表示座標範囲外削除ToolStripMenuItem.Tag = "1"
        Me.表示座標範囲外削除ToolStripMenuItem.Text = "表示座標範囲外ＤＡＴＡ削除"
        '
        '表示座標範囲線削除ToolStripMenuItem
        '
        Me.表示座標範囲線削除ToolStripMenuItem.Name = "表示座標範囲線削除ToolStripMenuItem"
        Me.表示座標範囲線削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.表示座標範囲線削除ToolStripMenuItem.Tag = "2"
        Me.表示座標範囲線削除ToolStripMenuItem.Text = "表示座標範囲線削除"
        '
        '外周ライン外削除ToolStripMenuItem
        '
        Me.外周ライン外削除ToolStripMenuItem.Name = "外周ライン外削除ToolStripMenuItem"
        Me.外周ライン外削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.外周ライン外削除ToolStripMenuItem.Text = "外周ライン外ＤＡＴＡ削除"
        '
        '表示ToolStripMenuItem
        '
        Me.表示ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.部屋名表示ToolStripMenuItem, Me.補助線表示ToolStripMenuItem, Me.グリッド表示ToolStripMenuItem, Me.ToolStripSeparator27, Me.一般表示ToolStripMenuItem, Me.一般バックデータ表示ToolStripMenuItem, Me.バックデータ表示ToolStripMenuItem, Me.外周ライン外削除確認ToolStripMenuItem, Me.ToolStripSeparator30, Me.床入力時柱壁表示ToolStripMenuItem, Me.床入力時塗床表示ToolStripMenuItem, Me.ToolStripSeparator31, Me.表示座標範囲線表示ToolStripMenuItem, Me.建物外周３ｍ線表示ToolStripMenuItem, Me.床外周ライン表示ToolStripMenu})
        Me.表示ToolStripMenuItem.Name = "表示ToolStripMenuItem"
        Me.表示ToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.表示ToolStripMenuItem.Text = "表　示"
        '
        '部屋名表示ToolStripMenuItem
        '
        Me.部屋名表示ToolStripMenuItem.Checked = True
        Me.部屋名表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.部屋名表示ToolStripMenuItem.Name = "部屋名表示ToolStripMenuItem"
        Me.部屋名表示ToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.部屋名表示ToolStripMenuItem.Text = "部屋名表示"
        '
        '補助線表示ToolStripMenuItem
        '
        Me.補助線表示ToolStripMenuItem.Name = "補助線表示ToolStripMenuItem"
        Me.補助線表示ToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.補助線表示ToolStripMenuItem.Text = "補助線表示"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(235, 6)
        '
        '一般表示ToolStripMenuItem
        '
        Me.一般表示ToolStripMenuItem.Name = "一般表示ToolStripMenuItem"
        Me.一般表示ToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.一般表示ToolStripMenuItem.Tag = "1"
        Me.一般表示ToolStripMenuItem.Text = "一般表示"
        Me.一般表示ToolStripMenuItem.ToolTipText = "バックデータを読込むと" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "使用可能となります。"
        '
        '一般バックデータ表示ToolStripMenuItem
        '
        Me.一般バックデータ表示ToolStripMenuItem.Name = "一般バックデータ表示ToolStripMenuItem"
        Me.一般バックデータ表示ToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.一般バックデータ表示ToolStripMenuItem.Tag = "2"
        Me.一般バックデータ表示ToolStripMenuItem.Text = "一般＋バックデータ表示"
        '
        'バックデータ表示ToolStripMenuItem
        '
        Me.バックデータ表示ToolStripMenuItem.Name = "バックデータ表示ToolStripMenuItem"
        Me.バックデータ表示ToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.バックデータ表示ToolStripMenuItem.Tag = "3"
        Me.バックデータ表示ToolStripMenuItem.Text = "バックデータ表示"
        '
        '外周ライン外削除確認ToolStripMenuItem
        '
        Me.外周ライン外削除確認ToolStripMenuItem.Name = "外周ライン外削除確認ToolStripMenuItem"
        Me.外周ライン外削除確認ToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.外周ライン外削除確認ToolStripMenuItem.Tag = "4"
        Me.外周ライン外削除確認ToolStripMenuItem.Text = "外周ライン外ＤＡＴＡ削除確認"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(235, 6)
        '
        '床入力時柱壁表示ToolStripMenuItem
        '
        Me.床入力時柱壁表示ToolStripMenuItem.Checked = True
        Me.床入力時柱壁表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.床入力時柱壁表示ToolStripMenuItem.Name = "床入力時柱壁表示ToolStripMenuItem"
        Me.床入力時柱壁表示ToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.床入力時柱壁表示ToolStripMenuItem.Text = "床入力時　柱壁表示"
        '
        '床入力時塗床表示ToolStripMenuItem
        '
        Me.床入力時塗床表示ToolStripMenuItem.Checked = True
        Me.床入力時塗床表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.床入力時塗床表示ToolStripMenuItem.Name = "床入力時塗床表示ToolStripMenuItem"
        Me.床入力時塗床表示ToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.床入力時塗床表示ToolStripMenuItem.Text = "床入力時　塗床表示"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(235, 6)
        '
        '表示座標範囲線表示ToolStripMenuItem
        '
        Me.表示座標範囲線表示ToolStripMenuItem.Name = "表示座標範囲線表示ToolStripMenuItem"
        Me.表示座標範囲線表示ToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.表示座標範囲線表示ToolStripMenuItem.Text = "表示座標範囲線表示"
        '
        '建物外周３ｍ線表示ToolStripMenuItem
        '
        Me.建物外周３ｍ線表示ToolStripMenuItem.Name = "建物外周３ｍ線表示ToolStripMenuItem"
        Me.建物外周３ｍ線表示ToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.建物外周３ｍ線表示ToolStripMenuItem.Text = "建物床外周線表示"
        '
        '床外周ライン表示ToolStripMenu
        '
        Me.床外周ライン表示ToolStripMenu.Name = "床外周ライン表示ToolStripMenu"
        Me.床外周ライン表示ToolStripMenu.Size = New System.Drawing.Size(238, 22)
        Me.床外周ライン表示ToolStripMenu.Text = "床外周ライン表示"
        '
        '環境設定ToolStripMenuItem
        '
        Me.環境設定ToolStripMenuItem.Name = "環境設定ToolStripMenuItem"
        Me.環境設定ToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.環境設定ToolStripMenuItem.Text = "環境設定"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ヘルプToolStripMenuItem1, Me.起動不具合ToolStripMenuItem, Me.赤枠異常ToolStripMenuItem, Me.ToolStripSeparator25, Me.免責ToolStripMenuItem, Me.ToolStripSeparator20, Me.バージョン情報ToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ"
        '
        'ヘルプToolStripMenuItem1
        '
        Me.ヘルプToolStripMenuItem1.Name = "ヘルプToolStripMenuItem1"
        Me.ヘルプToolStripMenuItem1.Size = New System.Drawing.Size(322, 22)
        Me.ヘルプToolStripMenuItem1.Text = "ヘルプ"
        '
        '起動不具合ToolStripMenuItem
        '
        Me.起動不具合ToolStripMenuItem.Name = "起動不具合ToolStripMenuItem"
        Me.起動不具合ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.起動不具合ToolStripMenuItem.Text = "・起動状態が、今までと違う場合"
        '
        '赤枠異常ToolStripMenuItem
        '
        Me.赤枠異常ToolStripMenuItem.Name = "赤枠異常ToolStripMenuItem"
        Me.赤枠異常ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.赤枠異常ToolStripMenuItem.Text = "・入力時、赤枠・赤線が予定と違う位置の場合"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(319, 6)
        '
        '免責ToolStripMenuItem
        '
        Me.免責ToolStripMenuItem.Name = "免責ToolStripMenuItem"
        Me.免責ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.免責ToolStripMenuItem.Text = "プログラム使用上の免責"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(319, 6)
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip新規作成, Me.ToolStrip開く, Me.ToolStrip保存, Me.ToolStripSeparator1, Me.ToolStrip再表示, Me.ToolStrip戻る, Me.ToolStripSeparator3, Me.ToolStrip標準, Me.ToolStrip拡大１, Me.ToolStrip縮小, Me.ToolStrip拡大２, Me.ToolStrip上移動, Me.ToolStrip下移動, Me.ToolStrip左移動, Me.ToolStrip右移動, Me.ToolStripSeparator4, Me.ToolStrip概要, Me.ToolStrip１階, Me.ToolStrip２階, Me.ToolStrip３階, Me.ToolStripSeparator5, Me.ToolStripヘルプ, Me.ToolStripSeparator40})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStrip新規作成
        '
        Me.ToolStrip新規作成.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip新規作成.Image = CType(resources.GetObject("ToolStrip新規作成.Image"), System.Drawing.Image)
        Me.ToolStrip新規作成.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip新規作成.Name = "ToolStrip新規作成"
        Me.ToolStrip新規作成.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip新規作成.Tag = "1"
        Me.ToolStrip新規作成.Text = "ToolStripButton1"
        Me.ToolStrip新規作成.ToolTipText = "新規作成"
        '
        'ToolStrip開く
        '
        Me.ToolStrip開く.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip開く.Image = CType(resources.GetObject("ToolStrip開く.Image"), System.Drawing.Image)
        Me.ToolStrip開く.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip開く.Name = "ToolStrip開く"
        Me.ToolStrip開く.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip開く.Tag = "2"
        Me.ToolStrip開く.Text = "ToolStripButton2"
        Me.ToolStrip開く.ToolTipText = "開く"
        '
        'ToolStrip保存
        '
        Me.ToolStrip保存.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip保存.Image = CType(resources.GetObject("ToolStrip保存.Image"), System.Drawing.Image)
        Me.ToolStrip保存.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip保存.Name = "ToolStrip保存"
        Me.ToolStrip保存.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip保存.Tag = "3"
        Me.ToolStrip保存.Text = "ToolStripButton3"
        Me.ToolStrip保存.ToolTipText = "保存"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip再表示
        '
        Me.ToolStrip再表示.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip再表示.Image = CType(resources.GetObject("ToolStrip再表示.Image"), System.Drawing.Image)
        Me.ToolStrip再表示.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip再表示.Name = "ToolStrip再表示"
        Me.ToolStrip再表示.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip再表示.Tag = "5"
        Me.ToolStrip再表示.Text = "ToolStripButton5"
        Me.ToolStrip再表示.ToolTipText = "再表示"
        '
        'ToolStrip戻る
        '
        Me.ToolStrip戻る.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip戻る.Image = CType(resources.GetObject("ToolStrip戻る.Image"), System.Drawing.Image)
        Me.ToolStrip戻る.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip戻る.Name = "ToolStrip戻る"
        Me.ToolStrip戻る.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip戻る.Tag = "6"
        Me.ToolStrip戻る.Text = "ToolStripButton6"
        Me.ToolStrip戻る.ToolTipText = "戻る"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip標準
        '
        Me.ToolStrip標準.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip標準.Image = CType(resources.GetObject("ToolStrip標準.Image"), System.Drawing.Image)
        Me.ToolStrip標準.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip標準.Name = "ToolStrip標準"
        Me.ToolStrip標準.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip標準.Tag = "7"
        Me.ToolStrip標準.Text = "ToolStripButton7"
        Me.ToolStrip標準.ToolTipText = "標準"
        '
        'ToolStrip拡大１
        '
        Me.ToolStrip拡大１.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip拡大１.Image = CType(resources.GetObject("ToolStrip拡大１.Image"), System.Drawing.Image)
        Me.ToolStrip拡大１.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip拡大１.Name = "ToolStrip拡大１"
        Me.ToolStrip拡大１.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip拡大１.Tag = "8"
        Me.ToolStrip拡大１.Text = "ToolStripButton8"
        Me.ToolStrip拡大１.ToolTipText = "拡大１"
        '
        'ToolStrip縮小
        '
        Me.ToolStrip縮小.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip縮小.Image = CType(resources.GetObject("ToolStrip縮小.Image"), System.Drawing.Image)
        Me.ToolStrip縮小.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip縮小.Name = "ToolStrip縮小"
        Me.ToolStrip縮小.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip縮小.Tag = "9"
        Me.ToolStrip縮小.Text = "ToolStripButton9"
        Me.ToolStrip縮小.ToolTipText = "縮小"
        '
        'ToolStrip拡大２
        '
        Me.ToolStrip拡大２.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip拡大２.Image = CType(resources.GetObject("ToolStrip拡大２.Image"), System.Drawing.Image)
        Me.ToolStrip拡大２.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip拡大２.Name = "ToolStrip拡大２"
        Me.ToolStrip拡大２.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip拡大２.Tag = "10"
        Me.ToolStrip拡大２.Text = "ToolStripButton10"
        Me.ToolStrip拡大２.ToolTipText = "拡大２"
        '
        'ToolStrip上移動
        '
        Me.ToolStrip上移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip上移動.Image = CType(resources.GetObject("ToolStrip上移動.Image"), System.Drawing.Image)
        Me.ToolStrip上移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip上移動.Name = "ToolStrip上移動"
        Me.ToolStrip上移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip上移動.Tag = "11"
        Me.ToolStrip上移動.Text = "ToolStripButton11"
        Me.ToolStrip上移動.ToolTipText = "上下移動"
        '
        'ToolStrip下移動
        '
        Me.ToolStrip下移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip下移動.Image = CType(resources.GetObject("ToolStrip下移動.Image"), System.Drawing.Image)
        Me.ToolStrip下移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip下移動.Name = "ToolStrip下移動"
        Me.ToolStrip下移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip下移動.Tag = "12"
        Me.ToolStrip下移動.Text = "ToolStripButton12"
        Me.ToolStrip下移動.ToolTipText = "上下移動"
        '
        'ToolStrip左移動
        '
        Me.ToolStrip左移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip左移動.Image = CType(resources.GetObject("ToolStrip左移動.Image"), System.Drawing.Image)
        Me.ToolStrip左移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip左移動.Name = "ToolStrip左移動"
        Me.ToolStrip左移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip左移動.Tag = "13"
        Me.ToolStrip左移動.Text = "ToolStripButton13"
        Me.ToolStrip左移動.ToolTipText = "左右移動"
        '
        'ToolStrip右移動
        '
        Me.ToolStrip右移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip右移動.Image = CType(resources.GetObject("ToolStrip右移動.Image"), System.Drawing.Image)
        Me.ToolStrip右移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip右移動.Name = "ToolStrip右移動"
        Me.ToolStrip右移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip右移動.Tag = "14"
        Me.ToolStrip右移動.Text = "ToolStripButton14"
        Me.ToolStrip右移動.ToolTipText = "左右移動"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip概要
        '
        Me.ToolStrip概要.BackColor = System.Drawing.Color.Black
        Me.ToolStrip概要.CheckOnClick = True
        Me.ToolStrip概要.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip概要.Image = CType(resources.GetObject("ToolStrip概要.Image"), System.Drawing.Image)
        Me.ToolStrip概要.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip概要.Name = "ToolStrip概要"
        Me.ToolStrip概要.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip概要.Tag = "15"
        Me.ToolStrip概要.Text = "ToolStripButton15"
        Me.ToolStrip概要.ToolTipText = "概要"
        '
        'ToolStrip１階
        '
        Me.ToolStrip１階.BackColor = System.Drawing.Color.Black
        Me.ToolStrip１階.CheckOnClick = True
        Me.ToolStrip１階.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip１階.Image = CType(resources.GetObject("ToolStrip１階.Image"), System.Drawing.Image)
        Me.ToolStrip１階.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip１階.Name = "ToolStrip１階"
        Me.ToolStrip１階.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip１階.Tag = "16"
        Me.ToolStrip１階.Text = "ToolStripButton16"
        Me.ToolStrip１階.ToolTipText = "１階"
        '
        'ToolStrip２階
        '
        Me.ToolStrip２階.BackColor = System.Drawing.Color.Black
        Me.ToolStrip２階.CheckOnClick = True
        Me.ToolStrip２階.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip２階.Image = CType(resources.GetObject("ToolStrip２階.Image"), System.Drawing.Image)
        Me.ToolStrip２階.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip２階.Name = "ToolStrip２階"
        Me.ToolStrip２階.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip２階.Tag = "17"
        Me.ToolStrip２階.Text = "ToolStripButton17"
        Me.ToolStrip２階.ToolTipText = "２階"
        '
        'ToolStrip３階
        '
        Me.ToolStrip３階.BackColor = System.Drawing.Color.Black
        Me.ToolStrip３階.CheckOnClick = True
        Me.ToolStrip３階.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip３階.Image = CType(resources.GetObject("ToolStrip３階.Image"), System.Drawing.Image)
        Me.ToolStrip３階.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip３階.Name = "ToolStrip３階"
        Me.ToolStrip３階.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip３階.Tag = "18"
        Me.ToolStrip３階.Text = "ToolStripButton18"
        Me.ToolStrip３階.ToolTipText = "３階"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripヘルプ
        '
        Me.ToolStripヘルプ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripヘルプ.Image = CType(resources.GetObject("ToolStripヘルプ.Image"), System.Drawing.Image)
        Me.ToolStripヘルプ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripヘルプ.Name = "ToolStripヘルプ"
        Me.ToolStripヘルプ.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripヘルプ.Tag = "23"
        Me.ToolStripヘルプ.Text = "ToolStripButton23"
        Me.ToolStripヘルプ.ToolTipText = "Drag＆Drop"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(6, 25)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton床剛性)
        Me.GroupBox1.Controls.Add(Me.RadioButtonバルコニー)
        Me.GroupBox1.Controls.Add(Me.RadioButton準耐力壁)
        Me.GroupBox1.Controls.Add(Me.RadioButton耐力壁線)
        Me.GroupBox1.Controls.Add(Me.RadioButton部屋線消去)
        Me.GroupBox1.Controls.Add(Me.RadioButton小屋裏物置)
        Me.GroupBox1.Controls.Add(Me.RadioButton床面積入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton梁入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton柱入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton通り芯入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton壁入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton床入力)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(55, 153)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'RadioButton床剛性
        '
        Me.RadioButton床剛性.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton床剛性.BackColor = System.Drawing.Color.Lime
        Me.RadioButton床剛性.Image = CType(resources.GetObject("RadioButton床剛性.Image"), System.Drawing.Image)
        Me.RadioButton床剛性.Location = New System.Drawing.Point(27, 79)
        Me.RadioButton床剛性.Name = "RadioButton床剛性"
        Me.RadioButton床剛性.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton床剛性.TabIndex = 18
        Me.RadioButton床剛性.TabStop = True
        Me.RadioButton床剛性.Tag = "11"
        Me.ToolTip1.SetToolTip(Me.RadioButton床剛性, "床剛性")
        Me.RadioButton床剛性.UseVisualStyleBackColor = False
        Me.RadioButton床剛性.Visible = False
        '
        'RadioButtonバルコニー
        '
        Me.RadioButtonバルコニー.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonバルコニー.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonバルコニー.Image = CType(resources.GetObject("RadioButtonバルコニー.Image"), System.Drawing.Image)
        Me.RadioButtonバルコニー.Location = New System.Drawing.Point(4, 102)
        Me.RadioButtonバルコニー.Name = "RadioButtonバルコニー"
        Me.RadioButtonバルコニー.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonバルコニー.TabIndex = 17
        Me.RadioButtonバルコニー.TabStop = True
        Me.RadioButtonバルコニー.Tag = "9"
        Me.ToolTip1.SetToolTip(Me.RadioButtonバルコニー, "バルコニー等")
        Me.RadioButtonバルコニー.UseVisualStyleBackColor = False
        Me.RadioButtonバルコニー.Visible = False
        '
        'RadioButton準耐力壁
        '
        Me.RadioButton準耐力壁.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準耐力壁.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準耐力壁.Image = CType(resources.GetObject("RadioButton準耐力壁.Image"), System.Drawing.Image)
        Me.RadioButton準耐力壁.Location = New System.Drawing.Point(27, 102)
        Me.RadioButton準耐力壁.Name = "RadioButton準耐力壁"
        Me.RadioButton準耐力壁.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準耐力壁.TabIndex = 16
        Me.RadioButton準耐力壁.TabStop = True
        Me.RadioButton準耐力壁.Tag = "10"
        Me.ToolTip1.SetToolTip(Me.RadioButton準耐力壁, "準耐力壁等")
        Me.RadioButton準耐力壁.UseVisualStyleBackColor = False
        Me.RadioButton準耐力壁.Visible = False
        '
        'RadioButton耐力壁線
        '
        Me.RadioButton耐力壁線.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton耐力壁線.BackColor = System.Drawing.Color.Lime
        Me.RadioButton耐力壁線.Image = CType(resources.GetObject("RadioButton耐力壁線.Image"), System.Drawing.Image)
        Me.RadioButton耐力壁線.Location = New System.Drawing.Point(27, 125)
        Me.RadioButton耐力壁線.Name = "RadioButton耐力壁線"
        Me.RadioButton耐力壁線.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton耐力壁線.TabIndex = 15
        Me.RadioButton耐力壁線.TabStop = True
        Me.RadioButton耐力壁線.Tag = "12"
        Me.ToolTip1.SetToolTip(Me.RadioButton耐力壁線, "耐力壁線")
        Me.RadioButton耐力壁線.UseVisualStyleBackColor = False
        Me.RadioButton耐力壁線.Visible = False
        '
        'RadioButton部屋線消去
        '
        Me.RadioButton部屋線消去.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton部屋線消去.BackColor = System.Drawing.Color.Lime
        Me.RadioButton部屋線消去.Image = CType(resources.GetObject("RadioButton部屋線消去.Image"), System.Drawing.Image)
        Me.RadioButton部屋線消去.Location = New System.Drawing.Point(27, 56)
        Me.RadioButton部屋線消去.Name = "RadioButton部屋線消去"
        Me.RadioButton部屋線消去.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton部屋線消去.TabIndex = 14
        Me.RadioButton部屋線消去.TabStop = True
        Me.RadioButton部屋線消去.Tag = "6"
        Me.ToolTip1.SetToolTip(Me.RadioButton部屋線消去, "部屋線消去")
        Me.RadioButton部屋線消去.UseVisualStyleBackColor = False
        '
        'RadioButton小屋裏物置
        '
        Me.RadioButton小屋裏物置.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton小屋裏物置.BackColor = System.Drawing.Color.Lime
        Me.RadioButton小屋裏物置.Image = CType(resources.GetObject("RadioButton小屋裏物置.Image"), System.Drawing.Image)
        Me.RadioButton小屋裏物置.Location = New System.Drawing.Point(4, 56)
        Me.RadioButton小屋裏物置.Name = "RadioButton小屋裏物置"
        Me.RadioButton小屋裏物置.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton小屋裏物置.TabIndex = 13
        Me.RadioButton小屋裏物置.TabStop = True
        Me.RadioButton小屋裏物置.Tag = "5"
        Me.ToolTip1.SetToolTip(Me.RadioButton小屋裏物置, "小屋裏物置")
        Me.RadioButton小屋裏物置.UseVisualStyleBackColor = False
        Me.RadioButton小屋裏物置.Visible = False
        '
        'RadioButton床面積入力
        '
        Me.RadioButton床面積入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton床面積入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton床面積入力.Image = CType(resources.GetObject("RadioButton床面積入力.Image"), System.Drawing.Image)
        Me.RadioButton床面積入力.Location = New System.Drawing.Point(4, 124)
        Me.RadioButton床面積入力.Name = "RadioButton床面積入力"
        Me.RadioButton床面積入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton床面積入力.TabIndex = 12
        Me.RadioButton床面積入力.TabStop = True
        Me.RadioButton床面積入力.Tag = "8"
        Me.ToolTip1.SetToolTip(Me.RadioButton床面積入力, "1/4床面積入力")
        Me.RadioButton床面積入力.UseVisualStyleBackColor = False
        Me.RadioButton床面積入力.Visible = False
        '
        'RadioButton梁入力
        '
        Me.RadioButton梁入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton梁入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton梁入力.Image = CType(resources.GetObject("RadioButton梁入力.Image"), System.Drawing.Image)
        Me.RadioButton梁入力.Location = New System.Drawing.Point(27, 33)
        Me.RadioButton梁入力.Name = "RadioButton梁入力"
        Me.RadioButton梁入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton梁入力.TabIndex = 11
        Me.RadioButton梁入力.TabStop = True
        Me.RadioButton梁入力.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.RadioButton梁入力, "垂壁腰壁入力")
        Me.RadioButton梁入力.UseVisualStyleBackColor = False
        '
        'RadioButton柱入力
        '
        Me.RadioButton柱入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton柱入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton柱入力.Image = CType(resources.GetObject("RadioButton柱入力.Image"), System.Drawing.Image)
        Me.RadioButton柱入力.Location = New System.Drawing.Point(4, 33)
        Me.RadioButton柱入力.Name = "RadioButton柱入力"
        Me.RadioButton柱入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton柱入力.TabIndex = 10
        Me.RadioButton柱入力.TabStop = True
        Me.RadioButton柱入力.Tag = "3"
    End Sub

End Class
