<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm項目名登録
#Region "Windows フォーム デザイナで生成されたコード "
    Friend Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbo区分 As System.Windows.Forms.ComboBox
    Friend WithEvents elt項目名 As GrapeCity.Win.ElTabelle.Sheet
    Friend WithEvents cmd行追加 As System.Windows.Forms.Button
    Friend WithEvents cmd行削除 As System.Windows.Forms.Button
    Friend WithEvents cmd登録 As System.Windows.Forms.Button
    Friend WithEvents cmd戻る As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm項目名登録))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbo区分 = New System.Windows.Forms.ComboBox()
        Me.elt項目名 = New GrapeCity.Win.ElTabelle.Sheet()
        Me.cmd行追加 = New System.Windows.Forms.Button()
        Me.cmd行削除 = New System.Windows.Forms.Button()
        Me.cmd登録 = New System.Windows.Forms.Button()
        Me.cmd戻る = New System.Windows.Forms.Button()
        CType(Me.elt項目名, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "区分"
        '
        'cbo区分
        '
        Me.cbo区分.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo区分.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo区分.Items.AddRange(New Object() {"活動の内容", "投票区", "町丁目"})
        Me.cbo区分.Location = New System.Drawing.Point(70, 14)
        Me.cbo区分.Name = "cbo区分"
        Me.cbo区分.Size = New System.Drawing.Size(200, 24)
        Me.cbo区分.TabIndex = 0
        '
        'elt項目名
        '
        Me.elt項目名.Data = CType(resources.GetObject("elt項目名.Data"), GrapeCity.Win.ElTabelle.SheetData)
        Me.elt項目名.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.elt項目名.Location = New System.Drawing.Point(13, 50)
        Me.elt項目名.Name = "elt項目名"
        Me.elt項目名.Size = New System.Drawing.Size(680, 440)
        Me.elt項目名.TabIndex = 1
        '
        'cmd行追加
        '
        Me.cmd行追加.BackColor = System.Drawing.Color.White
        Me.cmd行追加.BackgroundImage = My.Resources.Resources.管理ボタン背景_水033_
        Me.cmd行追加.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd行追加.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd行追加.Enabled = False
        Me.cmd行追加.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd行追加.Image = My.Resources.Resources.更新
        Me.cmd行追加.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd行追加.Location = New System.Drawing.Point(705, 50)
        Me.cmd行追加.Name = "cmd行追加"
        Me.cmd行追加.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd行追加.Size = New System.Drawing.Size(97, 33)
        Me.cmd行追加.TabIndex = 2
        Me.cmd行追加.Text = "      行追加"
        Me.cmd行追加.UseVisualStyleBackColor = False
        '
        'cmd行削除
        '
        Me.cmd行削除.BackColor = System.Drawing.Color.White
        Me.cmd行削除.BackgroundImage = My.Resources.Resources.管理ボタン背景_水033_
        Me.cmd行削除.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd行削除.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd行削除.Enabled = False
        Me.cmd行削除.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd行削除.Image = My.Resources.Resources._stop
        Me.cmd行削除.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd行削除.Location = New System.Drawing.Point(705, 89)
        Me.cmd行削除.Name = "cmd行削除"
        Me.cmd行削除.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd行削除.Size = New System.Drawing.Size(97, 33)
        Me.cmd行削除.TabIndex = 3
        Me.cmd行削除.Text = "      行削除"
        Me.cmd行削除.UseVisualStyleBackColor = False
        '
        'cmd登録
        '
        Me.cmd登録.BackColor = System.Drawing.Color.White
        Me.cmd登録.BackgroundImage = My.Resources.Resources.管理ボタン背景_青033_
        Me.cmd登録.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd登録.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd登録.Enabled = False
        Me.cmd登録.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd登録.Image = My.Resources.Resources.更新
        Me.cmd登録.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd登録.Location = New System.Drawing.Point(13, 503)
        Me.cmd登録.Name = "cmd登録"
        Me.cmd登録.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd登録.Size = New System.Drawing.Size(97, 33)
        Me.cmd登録.TabIndex = 4
        Me.cmd登録.Text = "      登録"
        Me.cmd登録.UseVisualStyleBackColor = False
        '
        'cmd戻る
        '
        Me.cmd戻る.BackColor = System.Drawing.Color.White
        Me.cmd戻る.BackgroundImage = My.Resources.Resources.管理ボタン背景_青033_
        Me.cmd戻る.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd戻る.CausesValidation = False
        Me.cmd戻る.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd戻る.Image = My.Resources.Resources.戻る小
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd戻る.Location = New System.Drawing.Point(705, 503)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(97, 33)
        Me.cmd戻る.TabIndex = 5
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'frm項目名登録
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(815, 550)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbo区分)
        Me.Controls.Add(Me.elt項目名)
        Me.Controls.Add(Me.cmd行追加)
        Me.Controls.Add(Me.cmd行削除)
        Me.Controls.Add(Me.cmd登録)
        Me.Controls.Add(Me.cmd戻る)
        Me.MaximizeBox = False
        Me.Name = "frm項目名登録"
        Me.Text = "項目名登録"
        CType(Me.elt項目名, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
