Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zokuseihensyu))
    Me.Radio垂壁耐4.TabStop = True
    Me.Radio垂壁耐4.Tag = "3"
    Me.Radio垂壁耐4.Text = "4以上5未満"
    Me.Radio垂壁耐4.UseVisualStyleBackColor = True
    '
    'Radio垂壁耐3
    '
    Me.Radio垂壁耐3.AutoSize = True
    Me.Radio垂壁耐3.Location = New System.Drawing.Point(180, 18)
    Me.Radio垂壁耐3.Name = "Radio垂壁耐3"
    Me.Radio垂壁耐3.Size = New System.Drawing.Size(83, 16)
    Me.Radio垂壁耐3.TabIndex = 9
    Me.Radio垂壁耐3.TabStop = True
    Me.Radio垂壁耐3.Tag = "2"
    Me.Radio垂壁耐3.Text = "3以上4未満"
    Me.Radio垂壁耐3.UseVisualStyleBackColor = True
    '
    'Radio垂壁耐2
    '
    Me.Radio垂壁耐2.AutoSize = True
    Me.Radio垂壁耐2.Location = New System.Drawing.Point(95, 18)
    Me.Radio垂壁耐2.Name = "Radio垂壁耐2"
    Me.Radio垂壁耐2.Size = New System.Drawing.Size(83, 16)
    Me.Radio垂壁耐2.TabIndex = 8
    Me.Radio垂壁耐2.TabStop = True
    Me.Radio垂壁耐2.Tag = "1"
    Me.Radio垂壁耐2.Text = "2以上3未満"
    Me.Radio垂壁耐2.UseVisualStyleBackColor = True
    '
    'Radio垂壁耐1
    '
    Me.Radio垂壁耐1.AutoSize = True
    Me.Radio垂壁耐1.Location = New System.Drawing.Point(10, 18)
    Me.Radio垂壁耐1.Name = "Radio垂壁耐1"
    Me.Radio垂壁耐1.Size = New System.Drawing.Size(83, 16)
    Me.Radio垂壁耐1.TabIndex = 7
    Me.Radio垂壁耐1.TabStop = True
    Me.Radio垂壁耐1.Tag = "0"
    Me.Radio垂壁耐1.Text = "1以上2未満"
    Me.Radio垂壁耐1.UseVisualStyleBackColor = True
    '
    'Group垂れ壁仕様1
    '
    Me.Group垂れ壁仕様1.Controls.Add(Me.Radio垂壁2)
    Me.Group垂れ壁仕様1.Controls.Add(Me.Radio垂壁1)
    Me.Group垂れ壁仕様1.ForeColor = System.Drawing.Color.White
    Me.Group垂れ壁仕様1.Location = New System.Drawing.Point(10, 89)
    Me.Group垂れ壁仕様1.Name = "Group垂れ壁仕様1"
    Me.Group垂れ壁仕様1.Size = New System.Drawing.Size(99, 65)
    Me.Group垂れ壁仕様1.TabIndex = 47
    Me.Group垂れ壁仕様1.TabStop = False
    Me.Group垂れ壁仕様1.Text = "垂れ壁・腰壁"
    '
    'Radio垂壁2
    '
    Me.Radio垂壁2.AutoSize = True
    Me.Radio垂壁2.Location = New System.Drawing.Point(10, 38)
    Me.Radio垂壁2.Name = "Radio垂壁2"
    Me.Radio垂壁2.Size = New System.Drawing.Size(83, 16)
    Me.Radio垂壁2.TabIndex = 7
    Me.Radio垂壁2.TabStop = True
    Me.Radio垂壁2.Tag = "2"
    Me.Radio垂壁2.Text = "垂壁・腰壁"
    Me.Radio垂壁2.UseVisualStyleBackColor = True
    '
    'Radio垂壁1
    '
    Me.Radio垂壁1.AutoSize = True
    Me.Radio垂壁1.Location = New System.Drawing.Point(10, 18)
    Me.Radio垂壁1.Name = "Radio垂壁1"
    Me.Radio垂壁1.Size = New System.Drawing.Size(71, 16)
    Me.Radio垂壁1.TabIndex = 6
    Me.Radio垂壁1.TabStop = True
    Me.Radio垂壁1.Tag = "1"
    Me.Radio垂壁1.Text = "垂壁のみ"
    Me.Radio垂壁1.UseVisualStyleBackColor = True
    '
    'Group柱仕様
    '
    Me.Group柱仕様.Controls.Add(Me.Radio柱6)
    Me.Group柱仕様.Controls.Add(Me.Radio柱5)
    Me.Group柱仕様.Controls.Add(Me.Radio柱4)
    Me.Group柱仕様.Controls.Add(Me.Radio柱3)
    Me.Group柱仕様.Controls.Add(Me.Radio柱2)
    Me.Group柱仕様.Controls.Add(Me.Radio柱1)
    Me.Group柱仕様.ForeColor = System.Drawing.Color.White
    Me.Group柱仕様.Location = New System.Drawing.Point(10, 8)
    Me.Group柱仕様.Name = "Group柱仕様"
    Me.Group柱仕様.Size = New System.Drawing.Size(374, 65)
    Me.Group柱仕様.TabIndex = 46
    Me.Group柱仕様.TabStop = False
    Me.Group柱仕様.Text = "柱仕様設定（小径D 単位mm）"
    '
    'Radio柱6
    '
    Me.Radio柱6.AutoSize = True
    Me.Radio柱6.Location = New System.Drawing.Point(220, 38)
    Me.Radio柱6.Name = "Radio柱6"
    Me.Radio柱6.Size = New System.Drawing.Size(59, 16)
    Me.Radio柱6.TabIndex = 5
    Me.Radio柱6.TabStop = True
    Me.Radio柱6.Tag = "5"
    Me.Radio柱6.Text = "240≦D"
    Me.Radio柱6.UseVisualStyleBackColor = True
    '
    'Radio柱5
    '
    Me.Radio柱5.AutoSize = True
    Me.Radio柱5.Location = New System.Drawing.Point(115, 38)
    Me.Radio柱5.Name = "Radio柱5"
    Me.Radio柱5.Size = New System.Drawing.Size(89, 16)
    Me.Radio柱5.TabIndex = 4
    Me.Radio柱5.TabStop = True
    Me.Radio柱5.Tag = "4"
    Me.Radio柱5.Text = "180≦D＜240"
    Me.Radio柱5.UseVisualStyleBackColor = True
    '
    'Radio柱4
    '
    Me.Radio柱4.AutoSize = True
    Me.Radio柱4.Location = New System.Drawing.Point(10, 38)
    Me.Radio柱4.Name = "Radio柱4"
    Me.Radio柱4.Size = New System.Drawing.Size(89, 16)
    Me.Radio柱4.TabIndex = 3
    Me.Radio柱4.TabStop = True
    Me.Radio柱4.Tag = "3"
    Me.Radio柱4.Text = "150≦D＜180"
    Me.Radio柱4.UseVisualStyleBackColor = True
    '
    'Radio柱3
    '
    Me.Radio柱3.AutoSize = True
    Me.Radio柱3.Location = New System.Drawing.Point(220, 18)
    Me.Radio柱3.Name = "Radio柱3"
    Me.Radio柱3.Size = New System.Drawing.Size(89, 16)
    Me.Radio柱3.TabIndex = 2
    Me.Radio柱3.TabStop = True
    Me.Radio柱3.Tag = "2"
    Me.Radio柱3.Text = "135≦D＜150"
    Me.Radio柱3.UseVisualStyleBackColor = True
    '
    'Radio柱2
    '
    Me.Radio柱2.AutoSize = True
    Me.Radio柱2.Location = New System.Drawing.Point(115, 18)
    Me.Radio柱2.Name = "Radio柱2"
    Me.Radio柱2.Size = New System.Drawing.Size(89, 16)
    Me.Radio柱2.TabIndex = 1
    Me.Radio柱2.TabStop = True
    Me.Radio柱2.Tag = "1"
    Me.Radio柱2.Text = "120≦D＜135"
    Me.Radio柱2.UseVisualStyleBackColor = True
    '
    'Radio柱1
    '
    Me.Radio柱1.AutoSize = True
    Me.Radio柱1.Location = New System.Drawing.Point(10, 18)
    Me.Radio柱1.Name = "Radio柱1"
    Me.Radio柱1.Size = New System.Drawing.Size(59, 16)
    Me.Radio柱1.TabIndex = 0
    Me.Radio柱1.TabStop = True
    Me.Radio柱1.Tag = "0"
    Me.Radio柱1.Text = "D≦120"
    Me.Radio柱1.UseVisualStyleBackColor = True
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.Radio柱補強)
    Me.GroupBox2.Controls.Add(Me.Radio柱現況)
    Me.GroupBox2.Location = New System.Drawing.Point(390, 8)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(58, 65)
    Me.GroupBox2.TabIndex = 45
    Me.GroupBox2.TabStop = False
    '
    'Button計算
    '
    Me.Button計算.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Button計算.Location = New System.Drawing.Point(287, 0)
    Me.Button計算.Name = "Button計算"
    Me.Button計算.Size = New System.Drawing.Size(62, 20)
    Me.Button計算.TabIndex = 109
    Me.Button計算.Tag = "2"
    Me.Button計算.Text = "数値計算"
    Me.Button計算.UseVisualStyleBackColor = False
    Me.Button計算.Visible = False
    '
    'zokuseihensyu
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(974, 517)
    Me.Controls.Add(Me.Button計算)
    Me.Controls.Add(Me.Panel耐震Con柱)
    Me.Controls.Add(Me.Group壁内法高)
    Me.Controls.Add(Me.Group垂腰壁)
    Me.Controls.Add(Me.Group制震金具)
    Me.Controls.Add(Me.Group独立柱)
    Me.Controls.Add(Me.Button終了)
    Me.Controls.Add(Me.Group基礎仕様)
    Me.Controls.Add(Me.Group接合部仕様)
    Me.Controls.Add(Me.Group開口低減)
    Me.Controls.Add(Me.Group劣化程度)
    Me.Controls.Add(Me.Panel耐震Con)
    Me.Controls.Add(Me.Group壁番号)
    Me.Controls.Add(Me.Button設定)
    Me.Controls.Add(Me.Group火打梁)
    Me.Controls.Add(Me.Group水平構面)
    Me.Controls.Add(Me.Group性能壁倍率)
    Me.Controls.Add(Me.Group床属性)
    Me.Controls.Add(Me.Group回転)
    Me.Controls.Add(Me.Group通芯名)
    Me.Controls.Add(Me.Group帖数)
    Me.Controls.Add(Me.Group筋かい方向)
    Me.Controls.Add(Me.Group部屋名)
    Me.Controls.Add(Me.Group物置高)
    Me.Controls.Add(Me.Group部屋種類)
    Me.Controls.Add(Me.Group基準座標)
    Me.Controls.Add(Me.Group大きさ)
    Me.Controls.Add(Me.Group基準点)
    Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.ForeColor = System.Drawing.Color.Black
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "zokuseihensyu"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.Text = "　属性編集"
    Me.Group基準点.ResumeLayout(False)
    Me.Panel1.ResumeLayout(False)
    Me.Group大きさ.ResumeLayout(False)
    Me.Group大きさ.PerformLayout()
    Me.Group基準座標.ResumeLayout(False)
    Me.Group基準座標.PerformLayout()
    Me.Group部屋種類.ResumeLayout(False)
    Me.Group物置高.ResumeLayout(False)
    Me.Group物置高.PerformLayout()
    Me.Group部屋名.ResumeLayout(False)
    Me.Group部屋名.PerformLayout()
    Me.Group筋かい方向.ResumeLayout(False)
    Me.Group帖数.ResumeLayout(False)
    Me.Group帖数.PerformLayout()
    Me.Group通芯名.ResumeLayout(False)
    Me.Group通芯名.PerformLayout()
    Me.Group回転.ResumeLayout(False)
    Me.Group回転.PerformLayout()
    Me.Group床属性.ResumeLayout(False)
    Me.Group床属性.PerformLayout()
    Me.Group性能壁倍率.ResumeLayout(False)
    Me.Group水平構面.ResumeLayout(False)
    Me.Group水平構面.PerformLayout()
    Me.Group火打梁.ResumeLayout(False)
    Me.Group火打梁.PerformLayout()
    Me.GroupBox5.ResumeLayout(False)
    Me.Group壁番号.ResumeLayout(False)
    Me.Panel耐震Con.ResumeLayout(False)
    Me.Panel耐震Con.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.Group劣化程度.ResumeLayout(False)
    Me.Group劣化程度.PerformLayout()
    Me.Group開口低減.ResumeLayout(False)
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox4.PerformLayout()
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    Me.Group接合部仕様.ResumeLayout(False)
    Me.Group接合部仕様.PerformLayout()
    Me.Group基礎仕様.ResumeLayout(False)
    Me.Group基礎仕様.PerformLayout()
    Me.Group独立柱.ResumeLayout(False)
    Me.GroupBox13.ResumeLayout(False)
    Me.Group垂壁ＹＬ.ResumeLayout(False)
    Me.Group垂壁ＹＬ.PerformLayout()
    Me.Group垂壁Ｙ.ResumeLayout(False)
    Me.Group垂壁Ｙ.PerformLayout()
    Me.GroupBox10.ResumeLayout(False)
    Me.Group垂壁ＸＬ.ResumeLayout(False)
    Me.Group垂壁ＸＬ.PerformLayout()
    Me.Group垂壁Ｘ.ResumeLayout(False)
    Me.Group垂壁Ｘ.PerformLayout()
    Me.GroupBox9.ResumeLayout(False)
    Me.GroupBox9.PerformLayout()
    Me.GroupBox8.ResumeLayout(False)
    Me.GroupBox8.PerformLayout()
    Me.Group制震金具.ResumeLayout(False)
    Me.Group制震金具.PerformLayout()
    Me.Group垂腰壁.ResumeLayout(False)
    Me.Group垂腰壁Y.ResumeLayout(False)
    Me.Group垂腰壁X.ResumeLayout(False)
    Me.Group壁内法高.ResumeLayout(False)
    Me.Group壁内法高.PerformLayout()
    Me.Panel耐震Con柱.ResumeLayout(False)
    Me.Group垂れ壁仕様2.ResumeLayout(False)
    Me.Group垂れ壁仕様2.PerformLayout()
    Me.Group垂れ壁仕様1.ResumeLayout(False)
    Me.Group垂れ壁仕様1.PerformLayout()
    Me.Group柱仕様.ResumeLayout(False)
    Me.Group柱仕様.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
