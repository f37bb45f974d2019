Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.新規作成ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.フォルダ変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.デフォルトフォルダToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.退避フォルダToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.フォルダクリップToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.上書き保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.名前を付けて保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.バックＤＡＴＡ読込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.新規ＤＸＦ読込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.原点中央ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.原点左上ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.原点右上ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.原点左下ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.原点右下ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.保存ＤＡＴＡ読込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込バックデータ保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込バックデータ破棄ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.WEEデータ出力ToolStripMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ＤＸＦ出力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ＤＸＦ出力当階ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ＤＸＦ出力全階ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.壁重複整理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.部屋整理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.環境設定削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.フォルダ確認ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.フォルダ確認１ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.フォルダ確認２ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴01ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴02ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴03ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴04ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴05ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴06ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴07ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴08ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴09ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴14ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴17ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴18ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴19ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴20ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.読込履歴クリアToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.戻るToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.選択解除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.属性編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.原点移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.移動するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.全ＤＡＴＡToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.表示階ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.前に戻すToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.データ２点移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.移動する２ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.全ＤＡＴＡ２ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.表示階２ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.前に戻す２ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.原点自動移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.原点自動移動するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.前に戻す３ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.補助線全削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.四角床全削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.三角床全削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.部屋線消去全削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.外周ライン削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.耐力壁全削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.単柱全削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.垂壁全削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.室名リストの修正ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.表示座標範囲外削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.表示座標範囲線削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.外周ライン外削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.部屋名表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.補助線表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator
        Me.一般表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.一般バックデータ表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.バックデータ表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.外周ライン外削除確認ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator
        Me.床入力時柱壁表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.床入力時塗床表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator
        Me.表示座標範囲線表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.建物外周３ｍ線表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.床外周ライン表示ToolStripMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.環境設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルプToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.起動不具合ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.赤枠異常ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.免責ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStrip新規作成 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip開く = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip保存 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip再表示 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip戻る = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip標準 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip拡大１ = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip縮小 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip拡大２ = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip上移動 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip下移動 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip左移動 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip右移動 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip概要 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip１階 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip２階 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip３階 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripヘルプ = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton床剛性 = New System.Windows.Forms.RadioButton
        Me.RadioButtonバルコニー = New System.Windows.Forms.RadioButton
        Me.RadioButton準耐力壁 = New System.Windows.Forms.RadioButton
        Me.RadioButton耐力壁線 = New System.Windows.Forms.RadioButton
        Me.RadioButton部屋線消去 = New System.Windows.Forms.RadioButton
        Me.RadioButton小屋裏物置 = New System.Windows.Forms.RadioButton
        Me.RadioButton床面積入力 = New System.Windows.Forms.RadioButton
        Me.RadioButton梁入力 = New System.Windows.Forms.RadioButton
        Me.RadioButton柱入力 = New System.Windows.Forms.RadioButton
        Me.RadioButton通り芯入力 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁入力 = New System.Windows.Forms.RadioButton
        Me.RadioButton床入力 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton境界線 = New System.Windows.Forms.RadioButton
        Me.RadioButton選択2 = New System.Windows.Forms.RadioButton
        Me.RadioButton計測 = New System.Windows.Forms.RadioButton
        Me.RadioButton三角編集 = New System.Windows.Forms.RadioButton
        Me.RadioButton垂腰壁 = New System.Windows.Forms.RadioButton
        Me.Button壁表示切替 = New System.Windows.Forms.Button
        Me.RadioButton制震壁 = New System.Windows.Forms.RadioButton
        Me.RadioButton垂れ壁 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁20 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁19 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁18 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁17 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁16 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁15 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁14 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁13 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁12 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁11 = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊T = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊S = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊R = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊Q = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊P = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊O = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊N = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊M = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊L = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊K = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊J = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊I = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊H = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊G = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊F = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊E = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊D = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊C = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊B = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊A = New System.Windows.Forms.RadioButton
        Me.RadioButton制震金具 = New System.Windows.Forms.RadioButton
        Me.RadioButton数値入力 = New System.Windows.Forms.RadioButton
        Me.RadioButton特殊壁 = New System.Windows.Forms.RadioButton
        Me.RadioButton耐壁線 = New System.Windows.Forms.RadioButton
        Me.RadioButton火打 = New System.Windows.Forms.RadioButton
        Me.RadioButton多角入力 = New System.Windows.Forms.RadioButton
        Me.RadioButton準壁6 = New System.Windows.Forms.RadioButton
        Me.RadioButton準壁5 = New System.Windows.Forms.RadioButton
        Me.RadioButton準壁4 = New System.Windows.Forms.RadioButton
        Me.RadioButton準壁3 = New System.Windows.Forms.RadioButton
        Me.RadioButton準壁2 = New System.Windows.Forms.RadioButton
        Me.RadioButton出隅柱 = New System.Windows.Forms.RadioButton
        Me.RadioButton外周点 = New System.Windows.Forms.RadioButton
        Me.RadioButton通し柱 = New System.Windows.Forms.RadioButton
        Me.RadioButtonＹ方向 = New System.Windows.Forms.RadioButton
        Me.RadioButtonＸ方向 = New System.Windows.Forms.RadioButton
        Me.RadioButton梁配置 = New System.Windows.Forms.RadioButton
        Me.RadioButton単柱 = New System.Windows.Forms.RadioButton
        Me.RadioButton平行複写 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁10 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁09 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁08 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁07 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁06 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁05 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁04 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁03 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁02 = New System.Windows.Forms.RadioButton
        Me.RadioButton壁01 = New System.Windows.Forms.RadioButton
        Me.RadioButton三角床 = New System.Windows.Forms.RadioButton
        Me.RadioButton複写 = New System.Windows.Forms.RadioButton
        Me.RadioButton選択 = New System.Windows.Forms.RadioButton
        Me.RadioButton移動 = New System.Windows.Forms.RadioButton
        Me.RadioButton四角床 = New System.Windows.Forms.RadioButton
        Me.RadioButtonエリア削除 = New System.Windows.Forms.RadioButton
        Me.RadioButton単線削除 = New System.Windows.Forms.RadioButton
        Me.RadioButton補助線 = New System.Windows.Forms.RadioButton
        Me.Panel部屋名編集 = New System.Windows.Forms.Panel
        Me.Label349 = New System.Windows.Forms.Label
        Me.Label348 = New System.Windows.Forms.Label
        Me.Label347 = New System.Windows.Forms.Label
        Me.Label346 = New System.Windows.Forms.Label
        Me.Label345 = New System.Windows.Forms.Label
        Me.Label344 = New System.Windows.Forms.Label
        Me.Button部屋名編集戻る = New System.Windows.Forms.Button
        Me.Button部屋名編集設定 = New System.Windows.Forms.Button
        Me.Text部屋名編集 = New System.Windows.Forms.TextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.Panel座標面積 = New System.Windows.Forms.Panel
        Me.Label評点表Y = New System.Windows.Forms.Label
        Me.Label評点表X = New System.Windows.Forms.Label
        Me.Label評点Y = New System.Windows.Forms.Label
        Me.Label評点X = New System.Windows.Forms.Label
        Me.Label水平垂直 = New System.Windows.Forms.Label
        Me.Label壁量Ｙ = New System.Windows.Forms.Label
        Me.Label壁量Ｘ = New System.Windows.Forms.Label
        Me.LabelＹ座標D = New System.Windows.Forms.Label
        Me.LabelＸ座標D = New System.Windows.Forms.Label
        Me.LabelＹ座標 = New System.Windows.Forms.Label
        Me.LabelＸ座標 = New System.Windows.Forms.Label
        Me.Label壁量Ｙ題 = New System.Windows.Forms.Label
        Me.Label壁量Ｘ題 = New System.Windows.Forms.Label
        Me.LabelＹ座標D題 = New System.Windows.Forms.Label
        Me.LabelＸ座標D題 = New System.Windows.Forms.Label
        Me.LabelＹ座標題 = New System.Windows.Forms.Label
        Me.LabelＸ座標題 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RadioButton２分割 = New System.Windows.Forms.RadioButton
        Me.RadioButton３分割 = New System.Windows.Forms.RadioButton
        Me.RadioButton４分割 = New System.Windows.Forms.RadioButton
        Me.RadioButton６分割 = New System.Windows.Forms.RadioButton
        Me.RadioButton線上点 = New System.Windows.Forms.RadioButton
        Me.RadioButton直角点 = New System.Windows.Forms.RadioButton
        Me.RadioButton中点 = New System.Windows.Forms.RadioButton
        Me.RadioButton交点 = New System.Windows.Forms.RadioButton
        Me.RadioButton端点 = New System.Windows.Forms.RadioButton
        Me.RadioButtonフリー = New System.Windows.Forms.RadioButton
        Me.RadioButtonグリッド = New System.Windows.Forms.RadioButton
        Me.RadioButton下階 = New System.Windows.Forms.RadioButton
        Me.RadioButton当階 = New System.Windows.Forms.RadioButton
        Me.RadioButton上階 = New System.Windows.Forms.RadioButton
        Me.Radio接合一般４ = New System.Windows.Forms.RadioButton
        Me.Radio接合一般３ = New System.Windows.Forms.RadioButton
        Me.Radio接合一般２ = New System.Windows.Forms.RadioButton
        Me.Radio接合一般１ = New System.Windows.Forms.RadioButton
        Me.Radio床仕様３ = New System.Windows.Forms.RadioButton
        Me.Radio床仕様２ = New System.Windows.Forms.RadioButton
        Me.Radio床仕様１ = New System.Windows.Forms.RadioButton
        Me.Radio伝統構法 = New System.Windows.Forms.RadioButton
        Me.Radio在来軸組 = New System.Windows.Forms.RadioButton
        Me.Radio基礎3 = New System.Windows.Forms.RadioButton
        Me.Radio基礎2 = New System.Windows.Forms.RadioButton
        Me.Radio基礎1 = New System.Windows.Forms.RadioButton
        Me.Radio基礎無筋３ = New System.Windows.Forms.RadioButton
        Me.Radio基礎その他 = New System.Windows.Forms.RadioButton
        Me.Radio基礎玉石２ = New System.Windows.Forms.RadioButton
        Me.Radio基礎玉石１ = New System.Windows.Forms.RadioButton
        Me.Radio基礎無筋２ = New System.Windows.Forms.RadioButton
        Me.Radio基礎無筋１ = New System.Windows.Forms.RadioButton
        Me.Radio基礎鉄筋２ = New System.Windows.Forms.RadioButton
        Me.Radio基礎鉄筋１ = New System.Windows.Forms.RadioButton
        Me.Panelドラッグドロップ = New System.Windows.Forms.Panel
        Me.Label57 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.ButtonDragDrop = New System.Windows.Forms.Button
        Me.Check表示切替 = New System.Windows.Forms.CheckBox
        Me.List室名一覧 = New System.Windows.Forms.ListBox
        Me.Panel入力状態 = New System.Windows.Forms.Panel
        Me.Panelグリッド分割 = New System.Windows.Forms.Panel
        Me.Panel上下階枠 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel設計概要 = New System.Windows.Forms.Panel
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Text調査年月日3 = New System.Windows.Forms.TextBox
        Me.Text調査年月日2 = New System.Windows.Forms.TextBox
        Me.Text調査年月日1 = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.ButtonWEE保存 = New System.Windows.Forms.Button
        Me.Label41 = New System.Windows.Forms.Label
        Me.TextVER3 = New System.Windows.Forms.TextBox
        Me.TextVER2 = New System.Windows.Forms.TextBox
        Me.TextVER1 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Button診断者保存 = New System.Windows.Forms.Button
        Me.Button診断者読込 = New System.Windows.Forms.Button
        Me.Text診断者電話 = New System.Windows.Forms.TextBox
        Me.Text診断者連絡先 = New System.Windows.Forms.TextBox
        Me.Text診断者所属 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Text診断者名前 = New System.Windows.Forms.TextBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.Label講習番号 = New System.Windows.Forms.Label
        Me.Text講習番号 = New System.Windows.Forms.TextBox
        Me.Text公共団体 = New System.Windows.Forms.TextBox
        Me.Radio講習会3 = New System.Windows.Forms.RadioButton
        Me.Radio講習会2 = New System.Windows.Forms.RadioButton
        Me.Radio講習会1 = New System.Windows.Forms.RadioButton
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Radio補強計算 = New System.Windows.Forms.RadioButton
        Me.Radio現況診断 = New System.Windows.Forms.RadioButton
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Text依頼者 = New System.Windows.Forms.TextBox
        Me.Text所在地 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Text建物名称 = New System.Windows.Forms.TextBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Combo築年数 = New System.Windows.Forms.ComboBox
        Me.Text築年 = New System.Windows.Forms.TextBox
        Me.Radio築10年以上 = New System.Windows.Forms.RadioButton
        Me.Radio築10年未満 = New System.Windows.Forms.RadioButton
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Check震度液状2 = New System.Windows.Forms.CheckBox
        Me.Check震度液状1 = New System.Windows.Forms.CheckBox
        Me.Text地盤割増係数 = New System.Windows.Forms.TextBox
        Me.Radio地盤割増2 = New System.Windows.Forms.RadioButton
        Me.Radio地盤割増1 = New System.Windows.Forms.RadioButton
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Radio柱120以上 = New System.Windows.Forms.RadioButton
        Me.Radio柱120未満 = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Group形状割増2 = New System.Windows.Forms.GroupBox
        Me.Radio形状２階100 = New System.Windows.Forms.RadioButton
        Me.Radio形状２階113 = New System.Windows.Forms.RadioButton
        Me.Group形状割増1 = New System.Windows.Forms.GroupBox
        Me.Radio形状１階100 = New System.Windows.Forms.RadioButton
        Me.Radio形状１階113 = New System.Windows.Forms.RadioButton
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.Text最深積雪量 = New System.Windows.Forms.TextBox
        Me.Radio積雪多雪 = New System.Windows.Forms.RadioButton
        Me.Radio積雪一般 = New System.Windows.Forms.RadioButton
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Text地域係数他 = New System.Windows.Forms.TextBox
        Me.Radio地域係数他 = New System.Windows.Forms.RadioButton
        Me.Radio地域係数07 = New System.Windows.Forms.RadioButton
        Me.Radio地域係数08 = New System.Windows.Forms.RadioButton
        Me.Radio地域係数09 = New System.Windows.Forms.RadioButton
        Me.Radio地域係数10 = New System.Windows.Forms.RadioButton
        Me.Group床仕様 = New System.Windows.Forms.GroupBox
        Me.Check４ｍ吹抜 = New System.Windows.Forms.CheckBox
        Me.Group接合部仕様 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Text１間寸法 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Check非木造割増 = New System.Windows.Forms.CheckBox
        Me.Radio３階建 = New System.Windows.Forms.RadioButton
        Me.Radio２階建 = New System.Windows.Forms.RadioButton
        Me.Radio平家建 = New System.Windows.Forms.RadioButton
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Combo壁仕様 = New System.Windows.Forms.ComboBox
        Me.Combo屋根仕様 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Radio非常に重い建物 = New System.Windows.Forms.RadioButton
        Me.Radio重い建物 = New System.Windows.Forms.RadioButton
        Me.Radio軽い建物 = New System.Windows.Forms.RadioButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Check劣化１０未満１２ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満８ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満７ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満６ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数３ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上３ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満３ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数１３ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上１３ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満１３ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数１２ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上１２ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数１１ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満１０ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上１０ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数１０ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満１１ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上１１ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数５ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上６ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数６ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上７ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数７ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上８ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数８ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満９ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上９ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数９ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数１ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上１ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満１ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上２ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数２ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満４ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上４ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数４ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満５ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上５ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満２ = New System.Windows.Forms.CheckBox
        Me.Label劣化点数 = New System.Windows.Forms.Label
        Me.Label劣化１０以上計 = New System.Windows.Forms.Label
        Me.Label167 = New System.Windows.Forms.Label
        Me.Label166 = New System.Windows.Forms.Label
        Me.Label165 = New System.Windows.Forms.Label
        Me.Label164 = New System.Windows.Forms.Label
        Me.Label163 = New System.Windows.Forms.Label
        Me.Label劣化１０未満計 = New System.Windows.Forms.Label
        Me.Label157 = New System.Windows.Forms.Label
        Me.Label156 = New System.Windows.Forms.Label
        Me.Label155 = New System.Windows.Forms.Label
        Me.Label154 = New System.Windows.Forms.Label
        Me.Label153 = New System.Windows.Forms.Label
        Me.Label152 = New System.Windows.Forms.Label
        Me.Label151 = New System.Windows.Forms.Label
        Me.Label150 = New System.Windows.Forms.Label
        Me.Label149 = New System.Windows.Forms.Label
        Me.Label148 = New System.Windows.Forms.Label
        Me.Label147 = New System.Windows.Forms.Label
        Me.Label146 = New System.Windows.Forms.Label
        Me.Label145 = New System.Windows.Forms.Label
        Me.Label144 = New System.Windows.Forms.Label
        Me.Label143 = New System.Windows.Forms.Label
        Me.Label142 = New System.Windows.Forms.Label
        Me.Label141 = New System.Windows.Forms.Label
        Me.Label139 = New System.Windows.Forms.Label
        Me.Label138 = New System.Windows.Forms.Label
        Me.Label137 = New System.Windows.Forms.Label
        Me.Label135 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.Label124 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Group劣化低減係数 = New System.Windows.Forms.GroupBox
        Me.Label劣化計算値 = New System.Windows.Forms.Label
        Me.Label劣化計算 = New System.Windows.Forms.Label
        Me.ShapeContainer6 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape136 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape135 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape134 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape133 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape132 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape131 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape130 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape129 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape128 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape127 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape126 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape125 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape124 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape123 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape122 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape121 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape120 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape119 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape118 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape117 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape116 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape115 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape114 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape113 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape112 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape111 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape110 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape109 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape108 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape107 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape106 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape105 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape86 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape84 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape83 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape82 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape81 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape78 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Textその他注意事項 = New System.Windows.Forms.TextBox
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label301 = New System.Windows.Forms.Label
        Me.Label199 = New System.Windows.Forms.Label
        Me.Label198 = New System.Windows.Forms.Label
        Me.Label197 = New System.Windows.Forms.Label
        Me.Label196 = New System.Windows.Forms.Label
        Me.Label183 = New System.Windows.Forms.Label
        Me.Label184 = New System.Windows.Forms.Label
        Me.Label186 = New System.Windows.Forms.Label
        Me.Label188 = New System.Windows.Forms.Label
        Me.Label189 = New System.Windows.Forms.Label
        Me.Label190 = New System.Windows.Forms.Label
        Me.Label191 = New System.Windows.Forms.Label
        Me.Label192 = New System.Windows.Forms.Label
        Me.Label193 = New System.Windows.Forms.Label
        Me.Label194 = New System.Windows.Forms.Label
        Me.Label195 = New System.Windows.Forms.Label
        Me.Text基礎注意事項 = New System.Windows.Forms.TextBox
        Me.ShapeContainer10 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape171 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape170 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape149 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape160 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape161 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape162 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape163 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape164 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape165 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape166 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape167 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape168 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape169 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.Radio地形がけ３ = New System.Windows.Forms.RadioButton
        Me.Radio地形がけ２ = New System.Windows.Forms.RadioButton
        Me.Radio地形がけ１ = New System.Windows.Forms.RadioButton
        Me.Radio地形平坦 = New System.Windows.Forms.RadioButton
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label159 = New System.Windows.Forms.Label
        Me.Label168 = New System.Windows.Forms.Label
        Me.Label169 = New System.Windows.Forms.Label
        Me.Label179 = New System.Windows.Forms.Label
        Me.Label180 = New System.Windows.Forms.Label
        Me.Label182 = New System.Windows.Forms.Label
        Me.Label185 = New System.Windows.Forms.Label
        Me.Text地形注意事項 = New System.Windows.Forms.TextBox
        Me.ShapeContainer9 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape150 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape151 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape152 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape153 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape154 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape155 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape156 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape157 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape158 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape159 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Radio地盤悪い３ = New System.Windows.Forms.RadioButton
        Me.Radio地盤悪い２ = New System.Windows.Forms.RadioButton
        Me.Radio地盤悪い１ = New System.Windows.Forms.RadioButton
        Me.Radio地盤普通 = New System.Windows.Forms.RadioButton
        Me.Radio地盤良い = New System.Windows.Forms.RadioButton
        Me.Label181 = New System.Windows.Forms.Label
        Me.Label158 = New System.Windows.Forms.Label
        Me.Label171 = New System.Windows.Forms.Label
        Me.Label177 = New System.Windows.Forms.Label
        Me.Label176 = New System.Windows.Forms.Label
        Me.Label175 = New System.Windows.Forms.Label
        Me.Label174 = New System.Windows.Forms.Label
        Me.Label173 = New System.Windows.Forms.Label
        Me.Label170 = New System.Windows.Forms.Label
        Me.Label161 = New System.Windows.Forms.Label
        Me.Label160 = New System.Windows.Forms.Label
        Me.Text地盤注意事項 = New System.Windows.Forms.TextBox
        Me.ShapeContainer7 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape148 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape147 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape146 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape145 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape144 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape143 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape142 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape140 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape139 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape138 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape137 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Panel属性移動 = New System.Windows.Forms.Panel
        Me.Labelオフセット = New System.Windows.Forms.Label
        Me.Text属性移動座標Ｙ = New System.Windows.Forms.TextBox
        Me.Text属性移動座標Ｘ = New System.Windows.Forms.TextBox
        Me.Label座標 = New System.Windows.Forms.Label
        Me.LabelＹ方向 = New System.Windows.Forms.Label
        Me.LabelＸ方向 = New System.Windows.Forms.Label
        Me.Text属性移動Ｙ = New System.Windows.Forms.TextBox
        Me.Text属性移動Ｘ = New System.Windows.Forms.TextBox
        Me.Button属性移動設定 = New System.Windows.Forms.Button
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.Panel進捗 = New System.Windows.Forms.Panel
        Me.ProgressBar進捗 = New System.Windows.Forms.ProgressBar
        Me.Label進捗 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ListBox3 = New System.Windows.Forms.ListBox
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.ListBox4 = New System.Windows.Forms.ListBox
        Me.main_bord = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ListBox6 = New System.Windows.Forms.ListBox
        Me.ListBox5 = New System.Windows.Forms.ListBox
        Me.Panel計測 = New System.Windows.Forms.Panel
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label計測表示 = New System.Windows.Forms.Label
        Me.グリッド表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel部屋名編集.SuspendLayout()
        Me.Panel座標面積.SuspendLayout()
        Me.Panelドラッグドロップ.SuspendLayout()
        Me.Panel入力状態.SuspendLayout()
        Me.Panelグリッド分割.SuspendLayout()
        Me.Panel上下階枠.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel設計概要.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Group形状割増2.SuspendLayout()
        Me.Group形状割増1.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.Group床仕様.SuspendLayout()
        Me.Group接合部仕様.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Group劣化低減係数.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.Panel属性移動.SuspendLayout()
        Me.Panel進捗.SuspendLayout()
        CType(Me.main_bord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel計測.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 753)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(909, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(624, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel2.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(90, 17)
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel3.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(90, 17)
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.AutoSize = False
        Me.ToolStripStatusLabel4.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel4.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(90, 17)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.White
        Me.MenuStrip1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.読込履歴ToolStripMenuItem, Me.編集ToolStripMenuItem, Me.表示ToolStripMenuItem, Me.環境設定ToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規作成ToolStripMenuItem, Me.ToolStripSeparator7, Me.開くToolStripMenuItem, Me.ToolStripSeparator22, Me.フォルダ変更ToolStripMenuItem, Me.フォルダクリップToolStripMenuItem, Me.ToolStripSeparator6, Me.上書き保存ToolStripMenuItem, Me.名前を付けて保存ToolStripMenuItem, Me.ToolStripSeparator8, Me.バックＤＡＴＡ読込ToolStripMenuItem, Me.読込バックデータ保存ToolStripMenuItem, Me.読込バックデータ破棄ToolStripMenuItem, Me.ToolStripSeparator9, Me.WEEデータ出力ToolStripMenu, Me.ＤＸＦ出力ToolStripMenuItem, Me.ToolStripSeparator10, Me.壁重複整理ToolStripMenuItem, Me.部屋整理ToolStripMenuItem, Me.ToolStripSeparator2, Me.環境設定削除ToolStripMenuItem, Me.ToolStripSeparator19, Me.フォルダ確認ToolStripMenuItem, Me.ToolStripSeparator11, Me.終了ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル"
        '
        '新規作成ToolStripMenuItem
        '
        Me.新規作成ToolStripMenuItem.Name = "新規作成ToolStripMenuItem"
        Me.新規作成ToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.新規作成ToolStripMenuItem.Text = "新規作成"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(259, 6)
        '
        '開くToolStripMenuItem
        '
        Me.開くToolStripMenuItem.Name = "開くToolStripMenuItem"
        Me.開くToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.開くToolStripMenuItem.Text = "開　く"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(259, 6)
        '
        'フォルダ変更ToolStripMenuItem
        '
        Me.フォルダ変更ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.デフォルトフォルダToolStripMenuItem, Me.退避フォルダToolStripMenuItem})
        Me.フォルダ変更ToolStripMenuItem.Name = "フォルダ変更ToolStripMenuItem"
        Me.フォルダ変更ToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.フォルダ変更ToolStripMenuItem.Text = "DATAフォルダから開く"
        '
        'デフォルトフォルダToolStripMenuItem
        '
        Me.デフォルトフォルダToolStripMenuItem.Name = "デフォルトフォルダToolStripMenuItem"
        Me.デフォルトフォルダToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.デフォルトフォルダToolStripMenuItem.Text = "デフォルトフォルダから開く"
        '
        '退避フォルダToolStripMenuItem
        '
        Me.退避フォルダToolStripMenuItem.Name = "退避フォルダToolStripMenuItem"
        Me.退避フォルダToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.退避フォルダToolStripMenuItem.Text = "退避フォルダから開く"
        '
        'フォルダクリップToolStripMenuItem
        '
        Me.フォルダクリップToolStripMenuItem.Name = "フォルダクリップToolStripMenuItem"
        Me.フォルダクリップToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.フォルダクリップToolStripMenuItem.Text = "DATAフォルダをクリップボードへ"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(259, 6)
        '
        '上書き保存ToolStripMenuItem
        '
        Me.上書き保存ToolStripMenuItem.Name = "上書き保存ToolStripMenuItem"
        Me.上書き保存ToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.上書き保存ToolStripMenuItem.Text = "上書き保存"
        '
        '名前を付けて保存ToolStripMenuItem
        '
        Me.名前を付けて保存ToolStripMenuItem.Name = "名前を付けて保存ToolStripMenuItem"
        Me.名前を付けて保存ToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.名前を付けて保存ToolStripMenuItem.Text = "名前を付けて保存"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(259, 6)
        '
        'バックＤＡＴＡ読込ToolStripMenuItem
        '
        Me.バックＤＡＴＡ読込ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規ＤＸＦ読込ToolStripMenuItem, Me.保存ＤＡＴＡ読込ToolStripMenuItem})
        Me.バックＤＡＴＡ読込ToolStripMenuItem.Name = "バックＤＡＴＡ読込ToolStripMenuItem"
        Me.バックＤＡＴＡ読込ToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.バックＤＡＴＡ読込ToolStripMenuItem.Text = "バックデータ読込"
        '
        '新規ＤＸＦ読込ToolStripMenuItem
        '
        Me.新規ＤＸＦ読込ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.原点中央ToolStripMenuItem, Me.原点左上ToolStripMenuItem, Me.原点右上ToolStripMenuItem, Me.原点左下ToolStripMenuItem, Me.原点右下ToolStripMenuItem})
        Me.新規ＤＸＦ読込ToolStripMenuItem.Name = "新規ＤＸＦ読込ToolStripMenuItem"
        Me.新規ＤＸＦ読込ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.新規ＤＸＦ読込ToolStripMenuItem.Text = "新規ＤＸＦ読込"
        '
        '原点中央ToolStripMenuItem
        '
        Me.原点中央ToolStripMenuItem.Name = "原点中央ToolStripMenuItem"
        Me.原点中央ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点中央ToolStripMenuItem.Tag = "4"
        Me.原点中央ToolStripMenuItem.Text = "原点中央"
        '
        '原点左上ToolStripMenuItem
        '
        Me.原点左上ToolStripMenuItem.Name = "原点左上ToolStripMenuItem"
        Me.原点左上ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点左上ToolStripMenuItem.Tag = "0"
        Me.原点左上ToolStripMenuItem.Text = "原点左上"
        '
        '原点右上ToolStripMenuItem
        '
        Me.原点右上ToolStripMenuItem.Name = "原点右上ToolStripMenuItem"
        Me.原点右上ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点右上ToolStripMenuItem.Tag = "1"
        Me.原点右上ToolStripMenuItem.Text = "原点右上"
        '
        '原点左下ToolStripMenuItem
        '
        Me.原点左下ToolStripMenuItem.Name = "原点左下ToolStripMenuItem"
        Me.原点左下ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点左下ToolStripMenuItem.Tag = "2"
        Me.原点左下ToolStripMenuItem.Text = "原点左下"
        '
        '原点右下ToolStripMenuItem
        '
        Me.原点右下ToolStripMenuItem.Name = "原点右下ToolStripMenuItem"
        Me.原点右下ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点右下ToolStripMenuItem.Tag = "3"
        Me.原点右下ToolStripMenuItem.Text = "原点右下"
        '
        '保存ＤＡＴＡ読込ToolStripMenuItem
        '
        Me.保存ＤＡＴＡ読込ToolStripMenuItem.Name = "保存ＤＡＴＡ読込ToolStripMenuItem"
        Me.保存ＤＡＴＡ読込ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.保存ＤＡＴＡ読込ToolStripMenuItem.Text = "保存ＤＡＴＡ読込"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
    End Sub
End Class
