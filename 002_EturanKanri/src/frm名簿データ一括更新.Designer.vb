<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm名簿データ一括更新
#Region "Windows フォーム デザイナで生成されたコード "
    Friend Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbo名簿登録日 As System.Windows.Forms.ComboBox
    Friend WithEvents grpフラグ As System.Windows.Forms.GroupBox
    Friend WithEvents opt１１条 As System.Windows.Forms.RadioButton
    Friend WithEvents optＤＶ As System.Windows.Forms.RadioButton
    Friend WithEvents opt抹消 As System.Windows.Forms.RadioButton
    Friend WithEvents opt転出 As System.Windows.Forms.RadioButton
    Friend WithEvents grp設定 As System.Windows.Forms.GroupBox
    Friend WithEvents opt設定 As System.Windows.Forms.RadioButton
    Friend WithEvents opt解除 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtファイル As System.Windows.Forms.TextBox
    Friend WithEvents cmd参照 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmd更新 As System.Windows.Forms.Button
    Friend WithEvents cmd戻る As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbo名簿登録日 = New System.Windows.Forms.ComboBox()
        Me.grpフラグ = New System.Windows.Forms.GroupBox()
        Me.opt１１条 = New System.Windows.Forms.RadioButton()
        Me.optＤＶ = New System.Windows.Forms.RadioButton()
        Me.opt抹消 = New System.Windows.Forms.RadioButton()
        Me.opt転出 = New System.Windows.Forms.RadioButton()
        Me.grp設定 = New System.Windows.Forms.GroupBox()
        Me.opt設定 = New System.Windows.Forms.RadioButton()
        Me.opt解除 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtファイル = New System.Windows.Forms.TextBox()
        Me.cmd参照 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmd更新 = New System.Windows.Forms.Button()
        Me.cmd戻る = New System.Windows.Forms.Button()
        Me.grpフラグ.SuspendLayout()
        Me.grp設定.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "名簿登録日"
        '
        'cbo名簿登録日
        '
        Me.cbo名簿登録日.BackColor = System.Drawing.Color.White
        Me.cbo名簿登録日.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo名簿登録日.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo名簿登録日.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.cbo名簿登録日.ItemHeight = 24
        Me.cbo名簿登録日.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cbo名簿登録日.Location = New System.Drawing.Point(120, 20)
        Me.cbo名簿登録日.Name = "cbo名簿登録日"
        Me.cbo名簿登録日.Size = New System.Drawing.Size(180, 24)
        Me.cbo名簿登録日.TabIndex = 0
        '
        'grpフラグ
        '
        Me.grpフラグ.Controls.Add(Me.opt１１条)
        Me.grpフラグ.Controls.Add(Me.optＤＶ)
        Me.grpフラグ.Controls.Add(Me.opt抹消)
        Me.grpフラグ.Controls.Add(Me.opt転出)
        Me.grpフラグ.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpフラグ.Location = New System.Drawing.Point(20, 60)
        Me.grpフラグ.Name = "grpフラグ"
        Me.grpフラグ.Size = New System.Drawing.Size(600, 60)
        Me.grpフラグ.TabIndex = 1
        Me.grpフラグ.TabStop = False
        Me.grpフラグ.Text = "更新するフラグ"
        '
        'opt１１条
        '
        Me.opt１１条.AutoSize = True
        Me.opt１１条.Checked = True
        Me.opt１１条.TabStop = True
        Me.opt１１条.Location = New System.Drawing.Point(30, 26)
        Me.opt１１条.Name = "opt１１条"
        Me.opt１１条.TabIndex = 0
        Me.opt１１条.Text = "11条"
        Me.opt１１条.UseVisualStyleBackColor = True
        '
        'optＤＶ
        '
        Me.optＤＶ.AutoSize = True
        Me.optＤＶ.Location = New System.Drawing.Point(170, 26)
        Me.optＤＶ.Name = "optＤＶ"
        Me.optＤＶ.TabIndex = 1
        Me.optＤＶ.Text = "ＤＶ"
        Me.optＤＶ.UseVisualStyleBackColor = True
        '
        'opt抹消
        '
        Me.opt抹消.AutoSize = True
        Me.opt抹消.Location = New System.Drawing.Point(310, 26)
        Me.opt抹消.Name = "opt抹消"
        Me.opt抹消.TabIndex = 2
        Me.opt抹消.Text = "抹消"
        Me.opt抹消.UseVisualStyleBackColor = True
        '
        'opt転出
        '
        Me.opt転出.AutoSize = True
        Me.opt転出.Location = New System.Drawing.Point(450, 26)
        Me.opt転出.Name = "opt転出"
        Me.opt転出.TabIndex = 3
        Me.opt転出.Text = "転出"
        Me.opt転出.UseVisualStyleBackColor = True
        '
        'grp設定
        '
        Me.grp設定.Controls.Add(Me.opt設定)
        Me.grp設定.Controls.Add(Me.opt解除)
        Me.grp設定.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp設定.Location = New System.Drawing.Point(20, 130)
        Me.grp設定.Name = "grp設定"
        Me.grp設定.Size = New System.Drawing.Size(600, 60)
        Me.grp設定.TabIndex = 2
        Me.grp設定.TabStop = False
        Me.grp設定.Text = "更新内容"
        '
        'opt設定
        '
        Me.opt設定.AutoSize = True
        Me.opt設定.Checked = True
        Me.opt設定.TabStop = True
        Me.opt設定.Location = New System.Drawing.Point(30, 26)
        Me.opt設定.Name = "opt設定"
        Me.opt設定.TabIndex = 0
        Me.opt設定.Text = "設定する"
        Me.opt設定.UseVisualStyleBackColor = True
        '
        'opt解除
        '
        Me.opt解除.AutoSize = True
        Me.opt解除.Location = New System.Drawing.Point(200, 26)
        Me.opt解除.Name = "opt解除"
        Me.opt解除.TabIndex = 1
        Me.opt解除.Text = "解除する"
        Me.opt解除.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 213)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "台帳番号ファイル"
        '
        'txtファイル
        '
        Me.txtファイル.BackColor = System.Drawing.Color.White
        Me.txtファイル.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtファイル.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtファイル.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtファイル.Location = New System.Drawing.Point(160, 210)
        Me.txtファイル.MaxLength = 260
        Me.txtファイル.Name = "txtファイル"
        Me.txtファイル.Size = New System.Drawing.Size(360, 23)
        Me.txtファイル.TabIndex = 3
        Me.txtファイル.WordWrap = False
        '
        'cmd参照
        '
        Me.cmd参照.BackColor = System.Drawing.Color.White
        Me.cmd参照.BackgroundImage = My.Resources.Resources.管理ボタン背景_水033_
        Me.cmd参照.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd参照.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd参照.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd参照.Image = My.Resources.Resources.ファイル
        Me.cmd参照.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd参照.Location = New System.Drawing.Point(530, 205)
        Me.cmd参照.Name = "cmd参照"
        Me.cmd参照.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd参照.Size = New System.Drawing.Size(90, 33)
        Me.cmd参照.TabIndex = 4
        Me.cmd参照.Text = "参照"
        Me.cmd参照.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd参照.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(160, 240)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(390, 12)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "※CSVファイル(Shift_JIS)の各行の先頭の項目を台帳番号とします。"
        '
        'cmd更新
        '
        Me.cmd更新.BackColor = System.Drawing.Color.White
        Me.cmd更新.BackgroundImage = My.Resources.Resources.管理ボタン背景_青033_
        Me.cmd更新.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd更新.Enabled = False
        Me.cmd更新.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd更新.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd更新.Image = My.Resources.Resources.更新
        Me.cmd更新.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd更新.Location = New System.Drawing.Point(20, 280)
        Me.cmd更新.Name = "cmd更新"
        Me.cmd更新.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd更新.Size = New System.Drawing.Size(97, 33)
        Me.cmd更新.TabIndex = 5
        Me.cmd更新.Text = "      更新"
        Me.cmd更新.UseVisualStyleBackColor = False
        '
        'cmd戻る
        '
        Me.cmd戻る.BackColor = System.Drawing.Color.White
        Me.cmd戻る.BackgroundImage = My.Resources.Resources.管理ボタン背景_青033_
        Me.cmd戻る.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd戻る.CausesValidation = False
        Me.cmd戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd戻る.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd戻る.Image = My.Resources.Resources.戻る小
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd戻る.Location = New System.Drawing.Point(523, 280)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(97, 33)
        Me.cmd戻る.TabIndex = 6
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'frm名簿データ一括更新
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.cmd戻る
        Me.ClientSize = New System.Drawing.Size(640, 330)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbo名簿登録日)
        Me.Controls.Add(Me.grpフラグ)
        Me.Controls.Add(Me.grp設定)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtファイル)
        Me.Controls.Add(Me.cmd参照)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmd更新)
        Me.Controls.Add(Me.cmd戻る)
        Me.MaximizeBox = False
        Me.Name = "frm名簿データ一括更新"
        Me.Text = "11条・ＤＶ等　一括更新"
        Me.grpフラグ.ResumeLayout(False)
        Me.grpフラグ.PerformLayout()
        Me.grp設定.ResumeLayout(False)
        Me.grp設定.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
