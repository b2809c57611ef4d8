Partial Class frm申出登録
    Inherits EturanKanri.frmベース

    'メモ: 以下のプロシージャはコンポーネント デザイナーで必要です。
    'コンポーネント デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm申出登録))
        Me.cmd戻る = New System.Windows.Forms.Button
        Me.cmd登録 = New System.Windows.Forms.Button
        Me.cmd申出日 = New System.Windows.Forms.Button
        Me.txt申出日 = New System.Windows.Forms.TextBox
        Me.grp申出者 = New System.Windows.Forms.GroupBox
        Me.txt申出者氏名 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt申出者住所 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.grp閲覧者 = New System.Windows.Forms.GroupBox
        Me.elt閲覧者 = New GrapeCity.Win.ElTabelle.Sheet
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt閲覧者氏名 = New System.Windows.Forms.TextBox
        Me.txt閲覧者住所 = New System.Windows.Forms.TextBox
        Me.grp責任者 = New System.Windows.Forms.GroupBox
        Me.txt責任者氏名 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txt責任者住所 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.grp事項 = New System.Windows.Forms.GroupBox
        Me.txt閲覧者事項 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.grp範囲 = New System.Windows.Forms.GroupBox
        Me.cmd投票区 = New System.Windows.Forms.Button
        Me.cmd町丁目 = New System.Windows.Forms.Button
        Me.txt閲覧対象者範囲 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.grp利用目的 = New System.Windows.Forms.GroupBox
        Me.txt利用目的 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.grp活動内容 = New System.Windows.Forms.GroupBox
        Me.opt閲覧方法_個人検索 = New System.Windows.Forms.RadioButton
        Me.opt閲覧方法_特定条件抽出 = New System.Windows.Forms.RadioButton
        Me.opt閲覧方法_抄本検索 = New System.Windows.Forms.RadioButton
        Me.Label16 = New System.Windows.Forms.Label
        Me.txt活動内容 = New System.Windows.Forms.TextBox
        Me.cbo活動内容 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.grp備考 = New System.Windows.Forms.GroupBox
        Me.txt備考 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmd削除 = New System.Windows.Forms.Button
        Me.lbl登録番号項目名 = New System.Windows.Forms.Label
        Me.lbl登録番号 = New System.Windows.Forms.Label
        Me.lblコメント = New System.Windows.Forms.Label
        Me.grp申出者.SuspendLayout()
        Me.grp閲覧者.SuspendLayout()
        CType(Me.elt閲覧者, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp責任者.SuspendLayout()
        Me.grp事項.SuspendLayout()
        Me.grp範囲.SuspendLayout()
        Me.grp利用目的.SuspendLayout()
        Me.grp活動内容.SuspendLayout()
        Me.grp備考.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd戻る
        '
        Me.cmd戻る.BackColor = System.Drawing.Color.White
        Me.cmd戻る.BackgroundImage = My.Resources.Resources.管理ボタン背景_青053_
        Me.cmd戻る.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd戻る.CausesValidation = False
        Me.cmd戻る.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd戻る.Image = My.Resources.Resources.戻る小
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd戻る.Location = New System.Drawing.Point(916, 655)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(97, 53)
        Me.cmd戻る.TabIndex = 15
        Me.cmd戻る.Text = "戻る"
        Me.cmd戻る.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'cmd登録
        '
        Me.cmd登録.BackColor = System.Drawing.Color.White
        Me.cmd登録.BackgroundImage = My.Resources.Resources.管理ボタン背景_青053_
        Me.cmd登録.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd登録.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd登録.Enabled = False
        Me.cmd登録.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd登録.Image = My.Resources.Resources.更新
        Me.cmd登録.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd登録.Location = New System.Drawing.Point(5, 655)
        Me.cmd登録.Name = "cmd登録"
        Me.cmd登録.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd登録.Size = New System.Drawing.Size(97, 53)
        Me.cmd登録.TabIndex = 13
        Me.cmd登録.Text = "登録"
        Me.cmd登録.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd登録.UseVisualStyleBackColor = False
        '
        'cmd申出日
        '
        Me.cmd申出日.BackColor = System.Drawing.Color.White
        Me.cmd申出日.BackgroundImage = My.Resources.Resources.管理ボタン背景_水032_
        Me.cmd申出日.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd申出日.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd申出日.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd申出日.Image = My.Resources.Resources.カレンダー
        Me.cmd申出日.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd申出日.Location = New System.Drawing.Point(5, 8)
        Me.cmd申出日.Name = "cmd申出日"
        Me.cmd申出日.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd申出日.Size = New System.Drawing.Size(94, 32)
        Me.cmd申出日.TabIndex = 0
        Me.cmd申出日.Text = "申出日"
        Me.cmd申出日.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd申出日.UseVisualStyleBackColor = False
        '
        'txt申出日
        '
        Me.txt申出日.BackColor = System.Drawing.Color.White
        Me.txt申出日.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt申出日.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt申出日.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt申出日.Location = New System.Drawing.Point(102, 12)
        Me.txt申出日.MaxLength = 15
        Me.txt申出日.Name = "txt申出日"
        Me.txt申出日.Size = New System.Drawing.Size(138, 23)
        Me.txt申出日.TabIndex = 1
        Me.txt申出日.Text = "平成19年12月13日"
        Me.txt申出日.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt申出日.WordWrap = False
        '
        'grp申出者
        '
        Me.grp申出者.Controls.Add(Me.txt申出者氏名)
        Me.grp申出者.Controls.Add(Me.Label5)
        Me.grp申出者.Controls.Add(Me.Label6)
        Me.grp申出者.Controls.Add(Me.txt申出者住所)
        Me.grp申出者.Controls.Add(Me.Label2)
        Me.grp申出者.Location = New System.Drawing.Point(4, 42)
        Me.grp申出者.Name = "grp申出者"
        Me.grp申出者.Size = New System.Drawing.Size(1009, 91)
        Me.grp申出者.TabIndex = 2
        Me.grp申出者.TabStop = False
        '
        'txt申出者氏名
        '
        Me.txt申出者氏名.BackColor = System.Drawing.SystemColors.Window
        Me.txt申出者氏名.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt申出者氏名.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt申出者氏名.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt申出者氏名.Location = New System.Drawing.Point(191, 11)
        Me.txt申出者氏名.MaxLength = 50
        Me.txt申出者氏名.Name = "txt申出者氏名"
        Me.txt申出者氏名.Size = New System.Drawing.Size(488, 23)
        Me.txt申出者氏名.TabIndex = 2
        Me.txt申出者氏名.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０"
        Me.txt申出者氏名.WordWrap = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(146, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "氏名"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(146, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = "住所"
        '
        'txt申出者住所
        '
        Me.txt申出者住所.BackColor = System.Drawing.Color.White
        Me.txt申出者住所.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt申出者住所.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt申出者住所.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt申出者住所.Location = New System.Drawing.Point(191, 40)
        Me.txt申出者住所.MaxLength = 100
        Me.txt申出者住所.Multiline = True
        Me.txt申出者住所.Name = "txt申出者住所"
        Me.txt申出者住所.Size = New System.Drawing.Size(811, 45)
        Me.txt申出者住所.TabIndex = 3
        Me.txt申出者住所.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & _
            "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 111
        Me.Label2.Text = "申　出　者"
        '
        'grp閲覧者
        '
        Me.grp閲覧者.Controls.Add(Me.elt閲覧者)
        Me.grp閲覧者.Controls.Add(Me.Label1)
        Me.grp閲覧者.Controls.Add(Me.Label3)
        Me.grp閲覧者.Controls.Add(Me.Label4)
        Me.grp閲覧者.Location = New System.Drawing.Point(4, 245)
        Me.grp閲覧者.Name = "grp閲覧者"
        Me.grp閲覧者.Size = New System.Drawing.Size(1009, 91)
        Me.grp閲覧者.TabIndex = 6
        Me.grp閲覧者.TabStop = False
        '
        'elt閲覧者
        '
        Me.elt閲覧者.Data = CType(resources.GetObject("elt閲覧者.Data"), GrapeCity.Win.ElTabelle.SheetData)
        Me.elt閲覧者.Enabled = False
        Me.elt閲覧者.Location = New System.Drawing.Point(191, 14)
        Me.elt閲覧者.Name = "elt閲覧者"
        Me.elt閲覧者.Size = New System.Drawing.Size(811, 68)
        Me.elt閲覧者.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(146, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 86
        Me.Label1.Text = "氏名"
        Me.Label1.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(146, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 88
        Me.Label3.Text = "住所"
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 16)
        Me.Label4.TabIndex = 111
        Me.Label4.Text = "閲　覧　者"
        '
        'txt閲覧者氏名
        '
        Me.txt閲覧者氏名.BackColor = System.Drawing.Color.White
        Me.txt閲覧者氏名.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt閲覧者氏名.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt閲覧者氏名.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt閲覧者氏名.Location = New System.Drawing.Point(489, 8)
        Me.txt閲覧者氏名.MaxLength = 50
        Me.txt閲覧者氏名.Name = "txt閲覧者氏名"
        Me.txt閲覧者氏名.Size = New System.Drawing.Size(340, 23)
        Me.txt閲覧者氏名.TabIndex = 6
        Me.txt閲覧者氏名.Text = "１２３４５６７８９０１２３４５６７８９０"
        Me.txt閲覧者氏名.Visible = False
        Me.txt閲覧者氏名.WordWrap = False
        '
        'txt閲覧者住所
        '
        Me.txt閲覧者住所.BackColor = System.Drawing.Color.White
        Me.txt閲覧者住所.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt閲覧者住所.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt閲覧者住所.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt閲覧者住所.Location = New System.Drawing.Point(525, 2)
        Me.txt閲覧者住所.MaxLength = 100
        Me.txt閲覧者住所.Multiline = True
        Me.txt閲覧者住所.Name = "txt閲覧者住所"
        Me.txt閲覧者住所.Size = New System.Drawing.Size(811, 45)
        Me.txt閲覧者住所.TabIndex = 7
        Me.txt閲覧者住所.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & _
            "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０"
        Me.txt閲覧者住所.Visible = False
        '
        'grp責任者
        '
        Me.grp責任者.Controls.Add(Me.txt責任者氏名)
        Me.grp責任者.Controls.Add(Me.Label10)
        Me.grp責任者.Controls.Add(Me.Label11)
        Me.grp責任者.Controls.Add(Me.txt責任者住所)
        Me.grp責任者.Controls.Add(Me.Label12)
        Me.grp責任者.Location = New System.Drawing.Point(4, 420)
        Me.grp責任者.Name = "grp責任者"
        Me.grp責任者.Size = New System.Drawing.Size(1009, 91)
        Me.grp責任者.TabIndex = 9
        Me.grp責任者.TabStop = False
        '
        'txt責任者氏名
        '
        Me.txt責任者氏名.BackColor = System.Drawing.Color.White
        Me.txt責任者氏名.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt責任者氏名.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt責任者氏名.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt責任者氏名.Location = New System.Drawing.Point(191, 11)
        Me.txt責任者氏名.MaxLength = 50
        Me.txt責任者氏名.Name = "txt責任者氏名"
        Me.txt責任者氏名.Size = New System.Drawing.Size(488, 23)
        Me.txt責任者氏名.TabIndex = 9
        Me.txt責任者氏名.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０"
        Me.txt責任者氏名.WordWrap = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(146, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 86
        Me.Label10.Text = "氏名"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(146, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 16)
        Me.Label11.TabIndex = 88
        Me.Label11.Text = "住所"
        '
        'txt責任者住所
        '
        Me.txt責任者住所.BackColor = System.Drawing.Color.White
        Me.txt責任者住所.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt責任者住所.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt責任者住所.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt責任者住所.Location = New System.Drawing.Point(191, 40)
        Me.txt責任者住所.MaxLength = 100
        Me.txt責任者住所.Multiline = True
        Me.txt責任者住所.Name = "txt責任者住所"
        Me.txt責任者住所.Size = New System.Drawing.Size(811, 45)
        Me.txt責任者住所.TabIndex = 10
        Me.txt責任者住所.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & _
            "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(7, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(136, 16)
        Me.Label12.TabIndex = 111
        Me.Label12.Text = "調査研究の責任者"
        '
        'grp事項
        '
        Me.grp事項.Controls.Add(Me.txt閲覧者事項)
        Me.grp事項.Controls.Add(Me.Label15)
        Me.grp事項.Location = New System.Drawing.Point(4, 514)
        Me.grp事項.Name = "grp事項"
        Me.grp事項.Size = New System.Drawing.Size(1009, 62)
        Me.grp事項.TabIndex = 11
        Me.grp事項.TabStop = False
        '
        'txt閲覧者事項
        '
        Me.txt閲覧者事項.BackColor = System.Drawing.Color.White
        Me.txt閲覧者事項.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt閲覧者事項.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt閲覧者事項.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt閲覧者事項.Location = New System.Drawing.Point(191, 11)
        Me.txt閲覧者事項.MaxLength = 100
        Me.txt閲覧者事項.Multiline = True
        Me.txt閲覧者事項.Name = "txt閲覧者事項"
        Me.txt閲覧者事項.Size = New System.Drawing.Size(811, 45)
        Me.txt閲覧者事項.TabIndex = 11
        Me.txt閲覧者事項.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & _
            "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(148, 16)
        Me.Label15.TabIndex = 111
        Me.Label15.Text = "閲覧者に関する事項"
        '
        'grp範囲
        '
        Me.grp範囲.Controls.Add(Me.cmd投票区)
        Me.grp範囲.Controls.Add(Me.cmd町丁目)
        Me.grp範囲.Controls.Add(Me.txt閲覧対象者範囲)
        Me.grp範囲.Controls.Add(Me.Label7)
        Me.grp範囲.Location = New System.Drawing.Point(4, 337)
        Me.grp範囲.Name = "grp範囲"
        Me.grp範囲.Size = New System.Drawing.Size(1009, 79)
        Me.grp範囲.TabIndex = 8
        Me.grp範囲.TabStop = False
        '
        'cmd投票区
        '
        Me.cmd投票区.BackColor = System.Drawing.Color.White
        Me.cmd投票区.BackgroundImage = My.Resources.Resources.管理ボタン背景_水028_
        Me.cmd投票区.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd投票区.CausesValidation = False
        Me.cmd投票区.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd投票区.Enabled = False
        Me.cmd投票区.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd投票区.Image = My.Resources.Resources.選択
        Me.cmd投票区.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd投票区.Location = New System.Drawing.Point(853, 44)
        Me.cmd投票区.Name = "cmd投票区"
        Me.cmd投票区.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd投票区.Size = New System.Drawing.Size(149, 28)
        Me.cmd投票区.TabIndex = 115
        Me.cmd投票区.Text = "投票区の選択"
        Me.cmd投票区.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd投票区.UseVisualStyleBackColor = False
        '
        'cmd町丁目
        '
        Me.cmd町丁目.BackColor = System.Drawing.Color.White
        Me.cmd町丁目.BackgroundImage = My.Resources.Resources.管理ボタン背景_水028_
        Me.cmd町丁目.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd町丁目.CausesValidation = False
        Me.cmd町丁目.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd町丁目.Enabled = False
        Me.cmd町丁目.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd町丁目.Image = My.Resources.Resources.選択
        Me.cmd町丁目.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd町丁目.Location = New System.Drawing.Point(853, 11)
        Me.cmd町丁目.Name = "cmd町丁目"
        Me.cmd町丁目.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd町丁目.Size = New System.Drawing.Size(149, 28)
        Me.cmd町丁目.TabIndex = 114
        Me.cmd町丁目.Tag = ""
        Me.cmd町丁目.Text = "町丁目の選択"
        Me.cmd町丁目.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd町丁目.UseVisualStyleBackColor = False
        '
        'txt閲覧対象者範囲
        '
        Me.txt閲覧対象者範囲.BackColor = System.Drawing.Color.White
        Me.txt閲覧対象者範囲.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt閲覧対象者範囲.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt閲覧対象者範囲.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt閲覧対象者範囲.Location = New System.Drawing.Point(191, 11)
        Me.txt閲覧対象者範囲.MaxLength = 0
        Me.txt閲覧対象者範囲.Multiline = True
        Me.txt閲覧対象者範囲.Name = "txt閲覧対象者範囲"
        Me.txt閲覧対象者範囲.Size = New System.Drawing.Size(656, 62)
        Me.txt閲覧対象者範囲.TabIndex = 8
        Me.txt閲覧対象者範囲.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & _
            "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 16)
        Me.Label7.TabIndex = 111
        Me.Label7.Text = "閲覧対象者の範囲"
        '
        'grp利用目的
        '
        Me.grp利用目的.Controls.Add(Me.txt利用目的)
        Me.grp利用目的.Controls.Add(Me.Label8)
        Me.grp利用目的.Location = New System.Drawing.Point(4, 180)
        Me.grp利用目的.Name = "grp利用目的"
        Me.grp利用目的.Size = New System.Drawing.Size(1009, 62)
        Me.grp利用目的.TabIndex = 5
        Me.grp利用目的.TabStop = False
        '
        'txt利用目的
        '
        Me.txt利用目的.BackColor = System.Drawing.Color.White
        Me.txt利用目的.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt利用目的.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt利用目的.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt利用目的.Location = New System.Drawing.Point(191, 11)
        Me.txt利用目的.MaxLength = 100
        Me.txt利用目的.Multiline = True
        Me.txt利用目的.Name = "txt利用目的"
        Me.txt利用目的.Size = New System.Drawing.Size(811, 45)
        Me.txt利用目的.TabIndex = 5
        Me.txt利用目的.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & _
            "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(152, 16)
        Me.Label8.TabIndex = 111
        Me.Label8.Text = "閲覧事項の利用目的"
        '
        'grp活動内容
        '
        Me.grp活動内容.Controls.Add(Me.opt閲覧方法_個人検索)
        Me.grp活動内容.Controls.Add(Me.opt閲覧方法_特定条件抽出)
        Me.grp活動内容.Controls.Add(Me.opt閲覧方法_抄本検索)
        Me.grp活動内容.Controls.Add(Me.Label16)
        Me.grp活動内容.Controls.Add(Me.txt活動内容)
        Me.grp活動内容.Controls.Add(Me.cbo活動内容)
        Me.grp活動内容.Controls.Add(Me.Label9)
        Me.grp活動内容.Location = New System.Drawing.Point(4, 136)
        Me.grp活動内容.Name = "grp活動内容"
        Me.grp活動内容.Size = New System.Drawing.Size(1009, 41)
        Me.grp活動内容.TabIndex = 4
        Me.grp活動内容.TabStop = False
        '
        'opt閲覧方法_個人検索
        '
        Me.opt閲覧方法_個人検索.AutoSize = True
        Me.opt閲覧方法_個人検索.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.opt閲覧方法_個人検索.Location = New System.Drawing.Point(703, 13)
        Me.opt閲覧方法_個人検索.Name = "opt閲覧方法_個人検索"
        Me.opt閲覧方法_個人検索.Size = New System.Drawing.Size(58, 20)
        Me.opt閲覧方法_個人検索.TabIndex = 116
        Me.opt閲覧方法_個人検索.TabStop = True
        Me.opt閲覧方法_個人検索.Text = "個人"
        Me.opt閲覧方法_個人検索.UseVisualStyleBackColor = True
        '
        'opt閲覧方法_特定条件抽出
        '
        Me.opt閲覧方法_特定条件抽出.AutoSize = True
        Me.opt閲覧方法_特定条件抽出.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.opt閲覧方法_特定条件抽出.Location = New System.Drawing.Point(866, 13)
        Me.opt閲覧方法_特定条件抽出.Name = "opt閲覧方法_特定条件抽出"
        Me.opt閲覧方法_特定条件抽出.Size = New System.Drawing.Size(122, 20)
        Me.opt閲覧方法_特定条件抽出.TabIndex = 115
        Me.opt閲覧方法_特定条件抽出.TabStop = True
        Me.opt閲覧方法_特定条件抽出.Text = "特定条件抽出"
        Me.opt閲覧方法_特定条件抽出.UseVisualStyleBackColor = True
        '
        'opt閲覧方法_抄本検索
        '
        Me.opt閲覧方法_抄本検索.AutoSize = True
        Me.opt閲覧方法_抄本検索.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.opt閲覧方法_抄本検索.Location = New System.Drawing.Point(787, 13)
        Me.opt閲覧方法_抄本検索.Name = "opt閲覧方法_抄本検索"
        Me.opt閲覧方法_抄本検索.Size = New System.Drawing.Size(58, 20)
        Me.opt閲覧方法_抄本検索.TabIndex = 114
        Me.opt閲覧方法_抄本検索.TabStop = True
        Me.opt閲覧方法_抄本検索.Text = "抄本"
        Me.opt閲覧方法_抄本検索.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(596, 17)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 16)
        Me.Label16.TabIndex = 113
        Me.Label16.Text = "閲覧方法"
        '
        'txt活動内容
        '
        Me.txt活動内容.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.txt活動内容.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt活動内容.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt活動内容.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt活動内容.Location = New System.Drawing.Point(224, 26)
        Me.txt活動内容.MaxLength = 50
        Me.txt活動内容.Name = "txt活動内容"
        Me.txt活動内容.ReadOnly = True
        Me.txt活動内容.Size = New System.Drawing.Size(340, 23)
        Me.txt活動内容.TabIndex = 4
        Me.txt活動内容.Text = "「活動の内容」の表示用コントロール"
        Me.txt活動内容.Visible = False
        Me.txt活動内容.WordWrap = False
        '
        'cbo活動内容
        '
        Me.cbo活動内容.BackColor = System.Drawing.Color.White
        Me.cbo活動内容.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo活動内容.Enabled = False
        Me.cbo活動内容.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo活動内容.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.cbo活動内容.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cbo活動内容.Location = New System.Drawing.Point(191, 11)
        Me.cbo活動内容.Name = "cbo活動内容"
        Me.cbo活動内容.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbo活動内容.Size = New System.Drawing.Size(340, 24)
        Me.cbo活動内容.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(7, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 16)
        Me.Label9.TabIndex = 111
        Me.Label9.Text = "活動の内容"
        '
        'grp備考
        '
        Me.grp備考.Controls.Add(Me.txt備考)
        Me.grp備考.Controls.Add(Me.Label13)
        Me.grp備考.Location = New System.Drawing.Point(4, 579)
        Me.grp備考.Name = "grp備考"
        Me.grp備考.Size = New System.Drawing.Size(1009, 71)
        Me.grp備考.TabIndex = 12
        Me.grp備考.TabStop = False
        '
        'txt備考
        '
        Me.txt備考.BackColor = System.Drawing.Color.White
        Me.txt備考.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt備考.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt備考.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt備考.Location = New System.Drawing.Point(191, 11)
        Me.txt備考.MaxLength = 200
        Me.txt備考.Multiline = True
        Me.txt備考.Name = "txt備考"
        Me.txt備考.Size = New System.Drawing.Size(811, 54)
        Me.txt備考.TabIndex = 12
        Me.txt備考.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & _
            "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & _
            "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & _
            "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(7, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 16)
        Me.Label13.TabIndex = 111
        Me.Label13.Text = "備　　考"
        '
        'cmd削除
        '
        Me.cmd削除.BackColor = System.Drawing.Color.White
        Me.cmd削除.BackgroundImage = My.Resources.Resources.管理ボタン背景_青053_
        Me.cmd削除.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd削除.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd削除.Enabled = False
        Me.cmd削除.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd削除.Image = My.Resources.Resources._stop
        Me.cmd削除.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd削除.Location = New System.Drawing.Point(143, 655)
        Me.cmd削除.Name = "cmd削除"
        Me.cmd削除.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd削除.Size = New System.Drawing.Size(97, 53)
        Me.cmd削除.TabIndex = 14
        Me.cmd削除.Text = "削除"
        Me.cmd削除.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd削除.UseVisualStyleBackColor = False
        Me.cmd削除.Visible = False
        '
        'lbl登録番号項目名
        '
        Me.lbl登録番号項目名.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl登録番号項目名.Location = New System.Drawing.Point(246, 15)
        Me.lbl登録番号項目名.Name = "lbl登録番号項目名"
        Me.lbl登録番号項目名.Size = New System.Drawing.Size(138, 20)
        Me.lbl登録番号項目名.TabIndex = 112
        Me.lbl登録番号項目名.Text = "登録番号(複写元)"
        Me.lbl登録番号項目名.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl登録番号
        '
        Me.lbl登録番号.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl登録番号.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl登録番号.Location = New System.Drawing.Point(383, 12)
        Me.lbl登録番号.Name = "lbl登録番号"
        Me.lbl登録番号.Size = New System.Drawing.Size(102, 23)
        Me.lbl登録番号.TabIndex = 113
        Me.lbl登録番号.Text = "20070101-1"
        Me.lbl登録番号.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblコメント
        '
        Me.lblコメント.AutoSize = True
        Me.lblコメント.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblコメント.Location = New System.Drawing.Point(109, 677)
        Me.lblコメント.Name = "lblコメント"
        Me.lblコメント.Size = New System.Drawing.Size(54, 12)
        Me.lblコメント.TabIndex = 114
        Me.lblコメント.Text = "lblコメント"
        '
        'frm申出登録
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1018, 711)
        Me.Controls.Add(Me.lblコメント)
        Me.Controls.Add(Me.txt閲覧者氏名)
        Me.Controls.Add(Me.lbl登録番号)
        Me.Controls.Add(Me.txt閲覧者住所)
        Me.Controls.Add(Me.lbl登録番号項目名)
        Me.Controls.Add(Me.cmd削除)
        Me.Controls.Add(Me.grp備考)
        Me.Controls.Add(Me.grp活動内容)
        Me.Controls.Add(Me.grp利用目的)
        Me.Controls.Add(Me.grp範囲)
        Me.Controls.Add(Me.grp事項)
        Me.Controls.Add(Me.grp責任者)
        Me.Controls.Add(Me.grp閲覧者)
        Me.Controls.Add(Me.grp申出者)
        Me.Controls.Add(Me.cmd申出日)
        Me.Controls.Add(Me.txt申出日)
        Me.Controls.Add(Me.cmd戻る)
        Me.Controls.Add(Me.cmd登録)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frm申出登録"
        Me.Text = "閲覧申出登録"
        Me.grp申出者.ResumeLayout(False)
        Me.grp申出者.PerformLayout()
        Me.grp閲覧者.ResumeLayout(False)
        Me.grp閲覧者.PerformLayout()
        CType(Me.elt閲覧者, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp責任者.ResumeLayout(False)
        Me.grp責任者.PerformLayout()
        Me.grp事項.ResumeLayout(False)
        Me.grp事項.PerformLayout()
        Me.grp範囲.ResumeLayout(False)
        Me.grp範囲.PerformLayout()
        Me.grp利用目的.ResumeLayout(False)
        Me.grp利用目的.PerformLayout()
        Me.grp活動内容.ResumeLayout(False)
        Me.grp活動内容.PerformLayout()
        Me.grp備考.ResumeLayout(False)
        Me.grp備考.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd登録 As System.Windows.Forms.Button
    Friend WithEvents cmd戻る As System.Windows.Forms.Button
    Public WithEvents cmd申出日 As System.Windows.Forms.Button
    Friend WithEvents grp申出者 As System.Windows.Forms.GroupBox
    Friend WithEvents txt申出者氏名 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt申出者住所 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grp閲覧者 As System.Windows.Forms.GroupBox
    Friend WithEvents txt閲覧者氏名 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt閲覧者住所 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grp責任者 As System.Windows.Forms.GroupBox
    Friend WithEvents txt責任者氏名 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt責任者住所 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents grp事項 As System.Windows.Forms.GroupBox
    Friend WithEvents txt閲覧者事項 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents grp範囲 As System.Windows.Forms.GroupBox
    Friend WithEvents txt閲覧対象者範囲 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents grp利用目的 As System.Windows.Forms.GroupBox
    Friend WithEvents txt利用目的 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents grp活動内容 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents cbo活動内容 As System.Windows.Forms.ComboBox
    Friend WithEvents grp備考 As System.Windows.Forms.GroupBox
    Friend WithEvents txt備考 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmd削除 As System.Windows.Forms.Button
    Friend WithEvents txt活動内容 As System.Windows.Forms.TextBox
    Friend WithEvents lbl登録番号項目名 As System.Windows.Forms.Label
    Friend WithEvents lbl登録番号 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents opt閲覧方法_抄本検索 As System.Windows.Forms.RadioButton
    Friend WithEvents opt閲覧方法_特定条件抽出 As System.Windows.Forms.RadioButton
    Friend WithEvents elt閲覧者 As GrapeCity.Win.ElTabelle.Sheet
    Friend WithEvents cmd投票区 As System.Windows.Forms.Button
    Friend WithEvents cmd町丁目 As System.Windows.Forms.Button
    Friend WithEvents opt閲覧方法_個人検索 As System.Windows.Forms.RadioButton
    Friend WithEvents lblコメント As System.Windows.Forms.Label
    Friend WithEvents txt申出日 As System.Windows.Forms.TextBox

End Class
