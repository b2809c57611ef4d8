Partial Class frm帳表出力
#Region "Windows フォーム デザイナで生成されたコード "
    '''<summary>
    '''メインフォームクラスのインスタンスを作成します。
    '''</summary>
    Friend Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt日付終了 As System.Windows.Forms.TextBox
    Friend WithEvents txt日付開始 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Public WithEvents cmdカレンダー開始 As CustomButton
    Public WithEvents cmd帳票出力 As CustomButton
    Public WithEvents cmd名簿閲覧状況出力 As CustomButton
    Public WithEvents cmdログ出力 As CustomButton
    Public WithEvents btn_公表帳表 As CustomButton
    Public WithEvents cmd戻る As CustomButton
    Public WithEvents cmdカレンダー終了 As CustomButton
    Private components As System.ComponentModel.IContainer
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm帳表出力))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt日付終了 = New System.Windows.Forms.TextBox()
        Me.txt日付開始 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdカレンダー開始 = New EturanKanri.CustomButton()
        Me.cmdカレンダー終了 = New EturanKanri.CustomButton()
        Me.cmd帳票出力 = New EturanKanri.CustomButton()
        Me.cmd名簿閲覧状況出力 = New EturanKanri.CustomButton()
        Me.cmdログ出力 = New EturanKanri.CustomButton()
        Me.btn_公表帳表 = New EturanKanri.CustomButton()
        Me.cmd戻る = New EturanKanri.CustomButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(335, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 127
        Me.Label1.Text = "～"
        '
        'txt日付終了
        '
        Me.txt日付終了.BackColor = System.Drawing.Color.White
        Me.txt日付終了.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt日付終了.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt日付終了.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt日付終了.Location = New System.Drawing.Point(465, 24)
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
        Me.txt日付開始.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt日付開始.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt日付開始.Location = New System.Drawing.Point(187, 24)
        Me.txt日付開始.MaxLength = 15
        Me.txt日付開始.Name = "txt日付開始"
        Me.txt日付開始.Size = New System.Drawing.Size(138, 23)
        Me.txt日付開始.TabIndex = 1
        Me.txt日付開始.Text = "平成19年12月13日"
        Me.txt日付開始.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt日付開始.WordWrap = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 135
        Me.Label2.Text = "表示範囲"
        '
        'cmdカレンダー開始
        '
        Me.cmdカレンダー開始.BackColor = System.Drawing.Color.White
        Me.cmdカレンダー開始.BackgroundImage = My.Resources.Resources.管理ボタン背景_水044_
        Me.cmdカレンダー開始.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdカレンダー開始.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdカレンダー開始.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.cmdカレンダー開始.Image = CType(resources.GetObject("cmdカレンダー開始.Image"), System.Drawing.Image)
        Me.cmdカレンダー開始.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdカレンダー開始.Location = New System.Drawing.Point(87, 16)
        Me.cmdカレンダー開始.Name = "cmdカレンダー開始"
        Me.cmdカレンダー開始.Size = New System.Drawing.Size(94, 44)
        Me.cmdカレンダー開始.TabIndex = 0
        Me.cmdカレンダー開始.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー開始.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー開始.UseVisualStyleBackColor = False
        '
        'cmdカレンダー終了
        '
        Me.cmdカレンダー終了.BackColor = System.Drawing.Color.White
        Me.cmdカレンダー終了.BackgroundImage = My.Resources.Resources.管理ボタン背景_水044_
        Me.cmdカレンダー終了.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdカレンダー終了.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdカレンダー終了.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.cmdカレンダー終了.Image = CType(resources.GetObject("cmdカレンダー終了.Image"), System.Drawing.Image)
        Me.cmdカレンダー終了.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdカレンダー終了.Location = New System.Drawing.Point(365, 16)
        Me.cmdカレンダー終了.Name = "cmdカレンダー終了"
        Me.cmdカレンダー終了.Size = New System.Drawing.Size(94, 44)
        Me.cmdカレンダー終了.TabIndex = 2
        Me.cmdカレンダー終了.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー終了.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー終了.UseVisualStyleBackColor = False
        '
        'cmd帳票出力
        '
        Me.cmd帳票出力.BackColor = System.Drawing.Color.White
        Me.cmd帳票出力.BackgroundImage = My.Resources.Resources.管理ボタン背景_青044_
        Me.cmd帳票出力.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd帳票出力.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd帳票出力.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.cmd帳票出力.Image = My.Resources.Resources.プリンタ
        Me.cmd帳票出力.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd帳票出力.Location = New System.Drawing.Point(15, 119)
        Me.cmd帳票出力.Name = "cmd帳票出力"
        Me.cmd帳票出力.Size = New System.Drawing.Size(152, 44)
        Me.cmd帳票出力.TabIndex = 137
        Me.cmd帳票出力.Text = "公示用帳票出力"
        Me.cmd帳票出力.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd帳票出力.UseVisualStyleBackColor = False
        '
        'cmd名簿閲覧状況出力
        '
        Me.cmd名簿閲覧状況出力.BackColor = System.Drawing.Color.White
        Me.cmd名簿閲覧状況出力.BackgroundImage = My.Resources.Resources.管理ボタン背景_青044_
        Me.cmd名簿閲覧状況出力.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd名簿閲覧状況出力.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd名簿閲覧状況出力.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.cmd名簿閲覧状況出力.Image = My.Resources.Resources.プリンタ
        Me.cmd名簿閲覧状況出力.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd名簿閲覧状況出力.Location = New System.Drawing.Point(232, 119)
        Me.cmd名簿閲覧状況出力.Name = "cmd名簿閲覧状況出力"
        Me.cmd名簿閲覧状況出力.Size = New System.Drawing.Size(152, 44)
        Me.cmd名簿閲覧状況出力.TabIndex = 138
        Me.cmd名簿閲覧状況出力.Text = "     名簿閲覧状況      一覧表出力"
        Me.cmd名簿閲覧状況出力.UseVisualStyleBackColor = False
        '
        'cmdログ出力
        '
        Me.cmdログ出力.BackColor = System.Drawing.Color.White
        Me.cmdログ出力.BackgroundImage = My.Resources.Resources.管理ボタン背景_青044_
        Me.cmdログ出力.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdログ出力.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdログ出力.Enabled = False
        Me.cmdログ出力.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdログ出力.Image = My.Resources.Resources.プリンタ
        Me.cmdログ出力.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdログ出力.Location = New System.Drawing.Point(451, 119)
        Me.cmdログ出力.Name = "cmdログ出力"
        Me.cmdログ出力.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdログ出力.Size = New System.Drawing.Size(152, 44)
        Me.cmdログ出力.TabIndex = 136
        Me.cmdログ出力.Text = "ログ出力"
        Me.cmdログ出力.UseVisualStyleBackColor = False
        '
        'btn_公表帳表
        '
        Me.btn_公表帳表.BackColor = System.Drawing.Color.White
        Me.btn_公表帳表.BackgroundImage = My.Resources.Resources.管理ボタン背景_青044_
        Me.btn_公表帳表.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_公表帳表.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_公表帳表.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.btn_公表帳表.Image = My.Resources.Resources.プリンタ
        Me.btn_公表帳表.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_公表帳表.Location = New System.Drawing.Point(15, 207)
        Me.btn_公表帳表.Name = "btn_公表帳表"
        Me.btn_公表帳表.Size = New System.Drawing.Size(152, 44)
        Me.btn_公表帳表.TabIndex = 139
        Me.btn_公表帳表.Text = "公表　帳票出力"
        Me.btn_公表帳表.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_公表帳表.UseVisualStyleBackColor = False
        Me.btn_公表帳表.Visible = False
        '
        'cmd戻る
        '
        Me.cmd戻る.BackColor = System.Drawing.Color.White
        Me.cmd戻る.BackgroundImage = My.Resources.Resources.管理ボタン背景_青044_
        Me.cmd戻る.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd戻る.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.cmd戻る.Image = My.Resources.Resources.戻る小
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd戻る.Location = New System.Drawing.Point(515, 373)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.Size = New System.Drawing.Size(88, 44)
        Me.cmd戻る.TabIndex = 6
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'frm帳表出力
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(622, 432)
        Me.Controls.Add(Me.cmd戻る)
        Me.Controls.Add(Me.btn_公表帳表)
        Me.Controls.Add(Me.cmdログ出力)
        Me.Controls.Add(Me.cmd名簿閲覧状況出力)
        Me.Controls.Add(Me.cmd帳票出力)
        Me.Controls.Add(Me.cmdカレンダー終了)
        Me.Controls.Add(Me.cmdカレンダー開始)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt日付終了)
        Me.Controls.Add(Me.txt日付開始)
        Me.MaximizeBox = False
        Me.Name = "frm帳表出力"
        Me.Text = "帳表出力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
