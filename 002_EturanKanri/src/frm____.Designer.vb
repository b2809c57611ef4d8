Partial Class frm申出一覧
    Inherits EturanKanri.frmベース

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm申出一覧))
        Me.elt申出 = New GrapeCity.Win.ElTabelle.Sheet()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdカレンダー終了 = New System.Windows.Forms.Button()
        Me.cmdカレンダー開始 = New System.Windows.Forms.Button()
        Me.cmd申出表示 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt日付終了 = New System.Windows.Forms.TextBox()
        Me.txt日付開始 = New System.Windows.Forms.TextBox()
        Me.cmd戻る = New System.Windows.Forms.Button()
        Me.cmd申出新規登録 = New System.Windows.Forms.Button()
        Me.cmd申出修正登録 = New System.Windows.Forms.Button()
        Me.cmd申出削除 = New System.Windows.Forms.Button()
        Me.chk複写登録 = New System.Windows.Forms.CheckBox()
        CType(Me.elt申出, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'elt申出
        '
        Me.elt申出.Data = CType(resources.GetObject("elt申出.Data"), GrapeCity.Win.ElTabelle.SheetData)
        Me.elt申出.Location = New System.Drawing.Point(10, 70)
        Me.elt申出.Name = "elt申出"
        Me.elt申出.Size = New System.Drawing.Size(999, 604)
        Me.elt申出.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 133
        Me.Label2.Text = "申出日"
        '
        'cmdカレンダー終了
        '
        Me.cmdカレンダー終了.BackColor = System.Drawing.Color.White
        Me.cmdカレンダー終了.BackgroundImage = My.Resources.管理ボタン背景_水044_
        Me.cmdカレンダー終了.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdカレンダー終了.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdカレンダー終了.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdカレンダー終了.Image = CType(resources.GetObject("cmdカレンダー終了.Image"), System.Drawing.Image)
        Me.cmdカレンダー終了.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdカレンダー終了.Location = New System.Drawing.Point(353, 13)
        Me.cmdカレンダー終了.Name = "cmdカレンダー終了"
        Me.cmdカレンダー終了.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー終了.Size = New System.Drawing.Size(96, 44)
        Me.cmdカレンダー終了.TabIndex = 2
        Me.cmdカレンダー終了.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー終了.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー終了.UseVisualStyleBackColor = False
        '
        'cmdカレンダー開始
        '
        Me.cmdカレンダー開始.BackColor = System.Drawing.Color.White
        Me.cmdカレンダー開始.BackgroundImage = My.Resources.管理ボタン背景_水044_
        Me.cmdカレンダー開始.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdカレンダー開始.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdカレンダー開始.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdカレンダー開始.Image = CType(resources.GetObject("cmdカレンダー開始.Image"), System.Drawing.Image)
        Me.cmdカレンダー開始.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdカレンダー開始.Location = New System.Drawing.Point(79, 13)
        Me.cmdカレンダー開始.Name = "cmdカレンダー開始"
        Me.cmdカレンダー開始.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー開始.Size = New System.Drawing.Size(97, 44)
        Me.cmdカレンダー開始.TabIndex = 0
        Me.cmdカレンダー開始.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー開始.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー開始.UseVisualStyleBackColor = False
        '
        'cmd申出表示
        '
        Me.cmd申出表示.BackColor = System.Drawing.Color.White
        Me.cmd申出表示.BackgroundImage = My.Resources.管理ボタン背景_青044_
        Me.cmd申出表示.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd申出表示.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd申出表示.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd申出表示.Image = My.Resources.検索小
        Me.cmd申出表示.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd申出表示.Location = New System.Drawing.Point(622, 12)
        Me.cmd申出表示.Name = "cmd申出表示"
        Me.cmd申出表示.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd申出表示.Size = New System.Drawing.Size(206, 44)
        Me.cmd申出表示.TabIndex = 4
        Me.cmd申出表示.Text = "指定範囲の申出を表示"
        Me.cmd申出表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd申出表示.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(324, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 132
        Me.Label1.Text = "～"
        '
        'txt日付終了
        '
        Me.txt日付終了.BackColor = System.Drawing.Color.White
        Me.txt日付終了.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt日付終了.ForeColor = System.Drawing.Color.FromArgb(11, 35, 69)
        Me.txt日付終了.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt日付終了.Location = New System.Drawing.Point(455, 20)
        Me.txt日付終了.MaxLength = 15
        Me.txt日付終了.Name = "txt日付終了"
        Me.txt日付終了.Size = New System.Drawing.Size(138, 23)
        Me.txt日付終了.TabIndex = 3
        Me.txt日付終了.Text = "平成19年12月13日"
        Me.txt日付終了.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt日付終了.WordWrap = False
        '
        'txt日付開始
        '
        Me.txt日付開始.BackColor = System.Drawing.Color.White
        Me.txt日付開始.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt日付開始.ForeColor = System.Drawing.Color.FromArgb(11, 35, 69)
        Me.txt日付開始.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt日付開始.Location = New System.Drawing.Point(182, 20)
        Me.txt日付開始.MaxLength = 15
        Me.txt日付開始.Name = "txt日付開始"
        Me.txt日付開始.Size = New System.Drawing.Size(138, 23)
        Me.txt日付開始.TabIndex = 1
        Me.txt日付開始.Text = "平成19年12月13日"
        Me.txt日付開始.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt日付開始.WordWrap = False
        '
        'cmd戻る
        '
        Me.cmd戻る.BackColor = System.Drawing.Color.White
        Me.cmd戻る.BackgroundImage = My.Resources.管理ボタン背景_青044_
        Me.cmd戻る.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd戻る.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd戻る.Image = My.Resources.戻る小
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd戻る.Location = New System.Drawing.Point(921, 687)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(88, 44)
        Me.cmd戻る.TabIndex = 10
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'cmd申出新規登録
        '
        Me.cmd申出新規登録.BackColor = System.Drawing.Color.White
        Me.cmd申出新規登録.BackgroundImage = My.Resources.管理ボタン背景_青044_
        Me.cmd申出新規登録.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd申出新規登録.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd申出新規登録.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd申出新規登録.Image = My.Resources.更新
        Me.cmd申出新規登録.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd申出新規登録.Location = New System.Drawing.Point(10, 687)
        Me.cmd申出新規登録.Name = "cmd申出新規登録"
        Me.cmd申出新規登録.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd申出新規登録.Size = New System.Drawing.Size(193, 44)
        Me.cmd申出新規登録.TabIndex = 6
        Me.cmd申出新規登録.Text = "     申出新規登録"
        Me.cmd申出新規登録.UseVisualStyleBackColor = False
        '
        'cmd申出修正登録
        '
        Me.cmd申出修正登録.BackColor = System.Drawing.Color.White
        Me.cmd申出修正登録.BackgroundImage = My.Resources.管理ボタン背景_青044_
        Me.cmd申出修正登録.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd申出修正登録.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd申出修正登録.Enabled = False
        Me.cmd申出修正登録.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd申出修正登録.Image = My.Resources.更新
        Me.cmd申出修正登録.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd申出修正登録.Location = New System.Drawing.Point(362, 687)
        Me.cmd申出修正登録.Name = "cmd申出修正登録"
        Me.cmd申出修正登録.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd申出修正登録.Size = New System.Drawing.Size(193, 44)
        Me.cmd申出修正登録.TabIndex = 7
        Me.cmd申出修正登録.Text = "     申出修正登録"
        Me.cmd申出修正登録.UseVisualStyleBackColor = False
        '
        'cmd申出削除
        '
        Me.cmd申出削除.BackColor = System.Drawing.Color.White
        Me.cmd申出削除.BackgroundImage = My.Resources.管理ボタン背景_青044_
        Me.cmd申出削除.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd申出削除.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd申出削除.Enabled = False
        Me.cmd申出削除.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd申出削除.Image = My.Resources._stop
        Me.cmd申出削除.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd申出削除.Location = New System.Drawing.Point(626, 687)
        Me.cmd申出削除.Name = "cmd申出削除"
        Me.cmd申出削除.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd申出削除.Size = New System.Drawing.Size(193, 44)
        Me.cmd申出削除.TabIndex = 8
        Me.cmd申出削除.Text = "     申出削除"
        Me.cmd申出削除.UseVisualStyleBackColor = False
        '
        'chk複写登録
        '
        Me.chk複写登録.AutoSize = True
        Me.chk複写登録.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk複写登録.Location = New System.Drawing.Point(209, 700)
        Me.chk複写登録.Name = "chk複写登録"
        Me.chk複写登録.Size = New System.Drawing.Size(91, 20)
        Me.chk複写登録.TabIndex = 134
        Me.chk複写登録.Text = "複写登録"
        Me.chk複写登録.UseVisualStyleBackColor = True
        '
        'frm申出一覧
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(188, 215, 238)
        Me.ClientSize = New System.Drawing.Size(1018, 743)
        Me.Controls.Add(Me.chk複写登録)
        Me.Controls.Add(Me.cmd申出削除)
        Me.Controls.Add(Me.cmd申出修正登録)
        Me.Controls.Add(Me.cmd申出新規登録)
        Me.Controls.Add(Me.elt申出)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdカレンダー終了)
        Me.Controls.Add(Me.cmdカレンダー開始)
        Me.Controls.Add(Me.cmd申出表示)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt日付終了)
        Me.Controls.Add(Me.txt日付開始)
        Me.Controls.Add(Me.cmd戻る)
        Me.Name = "frm申出一覧"
        Me.Text = "閲覧申出一覧"
        CType(Me.elt申出, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents elt申出 As GrapeCity.Win.ElTabelle.Sheet
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cmdカレンダー終了 As System.Windows.Forms.Button
    Public WithEvents cmdカレンダー開始 As System.Windows.Forms.Button
    Public WithEvents cmd申出表示 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt日付終了 As System.Windows.Forms.TextBox
    Friend WithEvents txt日付開始 As System.Windows.Forms.TextBox
    Public WithEvents cmd申出新規登録 As System.Windows.Forms.Button
    Public WithEvents cmd申出修正登録 As System.Windows.Forms.Button
    Public WithEvents cmd申出削除 As System.Windows.Forms.Button
    Friend WithEvents chk複写登録 As System.Windows.Forms.CheckBox
    Public WithEvents cmd戻る As System.Windows.Forms.Button
End Class
