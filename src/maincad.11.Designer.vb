Partial Class maincad
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip右移動 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripヘルプ As System.Windows.Forms.ToolStripButton
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 環境設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新規作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 上書き保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 名前を付けて保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents バックＤＡＴＡ読込ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込バックデータ保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新規ＤＸＦ読込ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存ＤＡＴＡ読込ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込バックデータ破棄ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ＤＸＦ出力ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 壁重複整理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 部屋整理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 戻るToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 選択解除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 属性編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 原点移動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移動するToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全ＤＡＴＡToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 表示階ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 前に戻すToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents データ２点移動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移動する２ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全ＤＡＴＡ２ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 表示階２ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 前に戻す２ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 補助線全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 四角床全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 三角床全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 部屋線消去全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
