Partial Class frmメインメニュー
    Inherits EturanKanri.frmベース

    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmd閲覧申出一覧 = New System.Windows.Forms.Button
        Me.cmdリストア = New System.Windows.Forms.Button
        Me.cmdバックアップ = New System.Windows.Forms.Button
        Me.cmd終了 = New System.Windows.Forms.Button
        Me.cmd名簿データ参照 = New System.Windows.Forms.Button
        Me.cmd名簿登録日変更 = New System.Windows.Forms.Button
        Me.cmd名簿データ削除 = New System.Windows.Forms.Button
        Me.cmdホスト名簿データ取り込み = New System.Windows.Forms.Button
        Me.cmd詳細設定 = New System.Windows.Forms.Button
        Me.cmd項目名登録 = New System.Windows.Forms.Button
        Me.cmdレイアウト設定 = New System.Windows.Forms.Button
        Me.cmd使用者閲覧詳細ログ = New System.Windows.Forms.Button
        Me.cmd期日前投票システム名簿データ取り込み = New System.Windows.Forms.Button
        Me.cmd名簿管理システム名簿データ取り込み = New System.Windows.Forms.Button
        Me.cmd使用者閲覧ログ = New System.Windows.Forms.Button
        Me.cmd名簿データ更新 = New System.Windows.Forms.Button
        Me.cmd名簿データ個別更新 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 16)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "閲覧ログ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(569, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 16)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "名簿データ管理"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(293, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "マスタ管理"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 305)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "閲覧設定"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 513)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(155, 16)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "バックアップ／リストア"
        Me.Label5.Visible = False
        '
        'cmd閲覧申出一覧
        '
        Me.cmd閲覧申出一覧.BackColor = System.Drawing.Color.White
        Me.cmd閲覧申出一覧.BackgroundImage = My.Resources.管理ボタン背景_水055_
        Me.cmd閲覧申出一覧.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd閲覧申出一覧.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd閲覧申出一覧.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd閲覧申出一覧.Location = New System.Drawing.Point(21, 214)
        Me.cmd閲覧申出一覧.Name = "cmd閲覧申出一覧"
        Me.cmd閲覧申出一覧.Size = New System.Drawing.Size(259, 55)
        Me.cmd閲覧申出一覧.TabIndex = 2
        Me.cmd閲覧申出一覧.Text = "閲覧申出一覧"
        Me.cmd閲覧申出一覧.UseVisualStyleBackColor = False
        '
        'cmdリストア
        '
        Me.cmdリストア.BackColor = System.Drawing.Color.White
        Me.cmdリストア.BackgroundImage = My.Resources.管理ボタン背景_緑055_
        Me.cmdリストア.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdリストア.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdリストア.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdリストア.Location = New System.Drawing.Point(205, 532)
        Me.cmdリストア.Name = "cmdリストア"
        Me.cmdリストア.Size = New System.Drawing.Size(188, 55)
        Me.cmdリストア.TabIndex = 60
        Me.cmdリストア.Text = "リストア"
        Me.cmdリストア.UseVisualStyleBackColor = False
        Me.cmdリストア.Visible = False
        '
        'cmdバックアップ
        '
        Me.cmdバックアップ.BackColor = System.Drawing.Color.White
        Me.cmdバックアップ.BackgroundImage = My.Resources.管理ボタン背景_緑055_
        Me.cmdバックアップ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdバックアップ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdバックアップ.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdバックアップ.Location = New System.Drawing.Point(7, 532)
        Me.cmdバックアップ.Name = "cmdバックアップ"
        Me.cmdバックアップ.Size = New System.Drawing.Size(185, 55)
        Me.cmdバックアップ.TabIndex = 59
        Me.cmdバックアップ.Text = "バックアップ"
        Me.cmdバックアップ.UseVisualStyleBackColor = False
        Me.cmdバックアップ.Visible = False
        '
        'cmd終了
        '
        Me.cmd終了.BackColor = System.Drawing.Color.White
        Me.cmd終了.BackgroundImage = My.Resources.管理ボタン背景_青049_
        Me.cmd終了.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd終了.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd終了.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd終了.Location = New System.Drawing.Point(780, 555)
        Me.cmd終了.Name = "cmd終了"
        Me.cmd終了.Size = New System.Drawing.Size(188, 49)
        Me.cmd終了.TabIndex = 12
        Me.cmd終了.Text = "終　　了"
        Me.cmd終了.UseVisualStyleBackColor = False
        '
        'cmd名簿データ参照
        '
        Me.cmd名簿データ参照.BackColor = System.Drawing.Color.White
        Me.cmd名簿データ参照.BackgroundImage = My.Resources.管理ボタン背景_水055_
        Me.cmd名簿データ参照.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd名簿データ参照.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd名簿データ参照.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd名簿データ参照.Location = New System.Drawing.Point(572, 401)
        Me.cmd名簿データ参照.Name = "cmd名簿データ参照"
        Me.cmd名簿データ参照.Size = New System.Drawing.Size(396, 55)
        Me.cmd名簿データ参照.TabIndex = 11
        Me.cmd名簿データ参照.Text = "名簿データ参照"
        Me.cmd名簿データ参照.UseVisualStyleBackColor = False
        '
        'cmd名簿登録日変更
        '
        Me.cmd名簿登録日変更.BackColor = System.Drawing.Color.White
        Me.cmd名簿登録日変更.BackgroundImage = My.Resources.管理ボタン背景_水055_
        Me.cmd名簿登録日変更.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd名簿登録日変更.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd名簿登録日変更.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd名簿登録日変更.Location = New System.Drawing.Point(572, 249)
        Me.cmd名簿登録日変更.Name = "cmd名簿登録日変更"
        Me.cmd名簿登録日変更.Size = New System.Drawing.Size(396, 55)
        Me.cmd名簿登録日変更.TabIndex = 9
        Me.cmd名簿登録日変更.Text = "名簿登録日変更"
        Me.cmd名簿登録日変更.UseVisualStyleBackColor = False
        '
        'cmd名簿データ削除
        '
        Me.cmd名簿データ削除.BackColor = System.Drawing.Color.White
        Me.cmd名簿データ削除.BackgroundImage = My.Resources.管理ボタン背景_水055_
        Me.cmd名簿データ削除.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd名簿データ削除.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd名簿データ削除.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd名簿データ削除.Location = New System.Drawing.Point(572, 324)
        Me.cmd名簿データ削除.Name = "cmd名簿データ削除"
        Me.cmd名簿データ削除.Size = New System.Drawing.Size(396, 55)
        Me.cmd名簿データ削除.TabIndex = 10
        Me.cmd名簿データ削除.Text = "名簿データ削除"
        Me.cmd名簿データ削除.UseVisualStyleBackColor = False
        '
        'cmdホスト名簿データ取り込み
        '
        Me.cmdホスト名簿データ取り込み.BackColor = System.Drawing.Color.White
        Me.cmdホスト名簿データ取り込み.BackgroundImage = My.Resources.管理ボタン背景_水055_
        Me.cmdホスト名簿データ取り込み.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdホスト名簿データ取り込み.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdホスト名簿データ取り込み.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdホスト名簿データ取り込み.Location = New System.Drawing.Point(572, 32)
        Me.cmdホスト名簿データ取り込み.Name = "cmdホスト名簿データ取り込み"
        Me.cmdホスト名簿データ取り込み.Size = New System.Drawing.Size(396, 55)
        Me.cmdホスト名簿データ取り込み.TabIndex = 6
        Me.cmdホスト名簿データ取り込み.Text = "ホスト名簿データ取り込み"
        Me.cmdホスト名簿データ取り込み.UseVisualStyleBackColor = False
        '
        'cmd詳細設定
        '
        Me.cmd詳細設定.BackColor = System.Drawing.Color.White
        Me.cmd詳細設定.BackgroundImage = My.Resources.管理ボタン背景_水055_
        Me.cmd詳細設定.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd詳細設定.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd詳細設定.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd詳細設定.Location = New System.Drawing.Point(21, 401)
        Me.cmd詳細設定.Name = "cmd詳細設定"
        Me.cmd詳細設定.Size = New System.Drawing.Size(259, 55)
        Me.cmd詳細設定.TabIndex = 4
        Me.cmd詳細設定.Text = "詳細設定"
        Me.cmd詳細設定.UseVisualStyleBackColor = False
        '
        'cmd項目名登録
        '
        Me.cmd項目名登録.BackColor = System.Drawing.Color.White
        Me.cmd項目名登録.BackgroundImage = My.Resources.管理ボタン背景_水055_
        Me.cmd項目名登録.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd項目名登録.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd項目名登録.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd項目名登録.Location = New System.Drawing.Point(296, 32)
        Me.cmd項目名登録.Name = "cmd項目名登録"
        Me.cmd項目名登録.Size = New System.Drawing.Size(259, 55)
        Me.cmd項目名登録.TabIndex = 5
        Me.cmd項目名登録.Text = "項目名登録"
        Me.cmd項目名登録.UseVisualStyleBackColor = False
        '
        'cmdレイアウト設定
        '
        Me.cmdレイアウト設定.BackColor = System.Drawing.Color.White
        Me.cmdレイアウト設定.BackgroundImage = My.Resources.管理ボタン背景_水055_
        Me.cmdレイアウト設定.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdレイアウト設定.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdレイアウト設定.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdレイアウト設定.Location = New System.Drawing.Point(21, 324)
        Me.cmdレイアウト設定.Name = "cmdレイアウト設定"
        Me.cmdレイアウト設定.Size = New System.Drawing.Size(259, 55)
        Me.cmdレイアウト設定.TabIndex = 3
        Me.cmdレイアウト設定.Text = "レイアウト設定"
        Me.cmdレイアウト設定.UseVisualStyleBackColor = False
        '
        'cmd使用者閲覧詳細ログ
        '
        Me.cmd使用者閲覧詳細ログ.BackColor = System.Drawing.Color.White
        Me.cmd使用者閲覧詳細ログ.BackgroundImage = My.Resources.管理ボタン背景_水055_
        Me.cmd使用者閲覧詳細ログ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd使用者閲覧詳細ログ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd使用者閲覧詳細ログ.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd使用者閲覧詳細ログ.Location = New System.Drawing.Point(21, 104)
        Me.cmd使用者閲覧詳細ログ.Name = "cmd使用者閲覧詳細ログ"
        Me.cmd使用者閲覧詳細ログ.Size = New System.Drawing.Size(259, 55)
        Me.cmd使用者閲覧詳細ログ.TabIndex = 1
        Me.cmd使用者閲覧詳細ログ.Text = "使用者閲覧詳細ログ"
        Me.cmd使用者閲覧詳細ログ.UseVisualStyleBackColor = False
        '
        'cmd期日前投票システム名簿データ取り込み
        '
        Me.cmd期日前投票システム名簿データ取り込み.BackColor = System.Drawing.Color.White
        Me.cmd期日前投票システム名簿データ取り込み.BackgroundImage = My.Resources.管理ボタン背景_水055_
        Me.cmd期日前投票システム名簿データ取り込み.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd期日前投票システム名簿データ取り込み.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd期日前投票システム名簿データ取り込み.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd期日前投票システム名簿データ取り込み.Location = New System.Drawing.Point(34, 593)
        Me.cmd期日前投票システム名簿データ取り込み.Name = "cmd期日前投票システム名簿データ取り込み"
        Me.cmd期日前投票システム名簿データ取り込み.Size = New System.Drawing.Size(396, 55)
        Me.cmd期日前投票システム名簿データ取り込み.TabIndex = 8
        Me.cmd期日前投票システム名簿データ取り込み.Text = "期日前投票システム名簿データ取り込み"
        Me.cmd期日前投票システム名簿データ取り込み.UseVisualStyleBackColor = False
        Me.cmd期日前投票システム名簿データ取り込み.Visible = False
        '
        'cmd名簿管理システム名簿データ取り込み
        '
        Me.cmd名簿管理システム名簿データ取り込み.BackColor = System.Drawing.Color.White
        Me.cmd名簿管理システム名簿データ取り込み.BackgroundImage = My.Resources.管理ボタン背景_水055_
        Me.cmd名簿管理システム名簿データ取り込み.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd名簿管理システム名簿データ取り込み.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd名簿管理システム名簿データ取り込み.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd名簿管理システム名簿データ取り込み.Location = New System.Drawing.Point(572, 104)
        Me.cmd名簿管理システム名簿データ取り込み.Name = "cmd名簿管理システム名簿データ取り込み"
        Me.cmd名簿管理システム名簿データ取り込み.Size = New System.Drawing.Size(396, 55)
        Me.cmd名簿管理システム名簿データ取り込み.TabIndex = 7
        Me.cmd名簿管理システム名簿データ取り込み.Text = "名簿管理システム名簿データ取り込み"
        Me.cmd名簿管理システム名簿データ取り込み.UseVisualStyleBackColor = False
        '
        'cmd使用者閲覧ログ
        '
        Me.cmd使用者閲覧ログ.BackColor = System.Drawing.Color.White
        Me.cmd使用者閲覧ログ.BackgroundImage = My.Resources.管理ボタン背景_水055_
        Me.cmd使用者閲覧ログ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd使用者閲覧ログ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd使用者閲覧ログ.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd使用者閲覧ログ.Location = New System.Drawing.Point(21, 32)
        Me.cmd使用者閲覧ログ.Name = "cmd使用者閲覧ログ"
        Me.cmd使用者閲覧ログ.Size = New System.Drawing.Size(259, 55)
        Me.cmd使用者閲覧ログ.TabIndex = 0
        Me.cmd使用者閲覧ログ.Text = "使用者閲覧ログ"
        Me.cmd使用者閲覧ログ.UseVisualStyleBackColor = False
        '
        'cmd名簿データ更新
        '
        Me.cmd名簿データ更新.BackColor = System.Drawing.Color.White
        Me.cmd名簿データ更新.BackgroundImage = My.Resources.管理ボタン背景_水055_
        Me.cmd名簿データ更新.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd名簿データ更新.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd名簿データ更新.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd名簿データ更新.Location = New System.Drawing.Point(296, 324)
        Me.cmd名簿データ更新.Name = "cmd名簿データ更新"
        Me.cmd名簿データ更新.Size = New System.Drawing.Size(259, 55)
        Me.cmd名簿データ更新.TabIndex = 62
        Me.cmd名簿データ更新.Text = "11条・ＤＶ等　一括更新"
        Me.cmd名簿データ更新.UseVisualStyleBackColor = False
        '
        'cmd名簿データ個別更新
        '
        Me.cmd名簿データ個別更新.BackColor = System.Drawing.Color.White
        Me.cmd名簿データ個別更新.BackgroundImage = My.Resources.管理ボタン背景_水055_
        Me.cmd名簿データ個別更新.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd名簿データ個別更新.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd名簿データ個別更新.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd名簿データ個別更新.Location = New System.Drawing.Point(296, 401)
        Me.cmd名簿データ個別更新.Name = "cmd名簿データ個別更新"
        Me.cmd名簿データ個別更新.Size = New System.Drawing.Size(259, 55)
        Me.cmd名簿データ個別更新.TabIndex = 63
        Me.cmd名簿データ個別更新.Text = "個別変更"
        Me.cmd名簿データ個別更新.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(293, 305)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(139, 16)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "登録者メンテナンス"
        '
        'frmメインメニュー
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(987, 624)
        Me.Controls.Add(Me.cmd名簿データ個別更新)
        Me.Controls.Add(Me.cmd名簿データ更新)
        Me.Controls.Add(Me.cmd閲覧申出一覧)
        Me.Controls.Add(Me.cmdリストア)
        Me.Controls.Add(Me.cmdバックアップ)
        Me.Controls.Add(Me.cmd終了)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmd名簿データ参照)
        Me.Controls.Add(Me.cmd名簿登録日変更)
        Me.Controls.Add(Me.cmd名簿データ削除)
        Me.Controls.Add(Me.cmdホスト名簿データ取り込み)
        Me.Controls.Add(Me.cmd詳細設定)
        Me.Controls.Add(Me.cmd項目名登録)
        Me.Controls.Add(Me.cmdレイアウト設定)
        Me.Controls.Add(Me.cmd使用者閲覧詳細ログ)
        Me.Controls.Add(Me.cmd期日前投票システム名簿データ取り込み)
        Me.Controls.Add(Me.cmd名簿管理システム名簿データ取り込み)
        Me.Controls.Add(Me.cmd使用者閲覧ログ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.MaximizeBox = False
        Me.Name = "frmメインメニュー"
        Me.Text = "閲覧管理メインメニュー"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdリストア As System.Windows.Forms.Button
    Friend WithEvents cmdバックアップ As System.Windows.Forms.Button
    Friend WithEvents cmd終了 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmd使用者閲覧ログ As System.Windows.Forms.Button
    Friend WithEvents cmd名簿管理システム名簿データ取り込み As System.Windows.Forms.Button
    Friend WithEvents cmd期日前投票システム名簿データ取り込み As System.Windows.Forms.Button
    Friend WithEvents cmd使用者閲覧詳細ログ As System.Windows.Forms.Button
    Friend WithEvents cmdレイアウト設定 As System.Windows.Forms.Button
    Friend WithEvents cmd項目名登録 As System.Windows.Forms.Button
    Friend WithEvents cmd詳細設定 As System.Windows.Forms.Button
    Friend WithEvents cmdホスト名簿データ取り込み As System.Windows.Forms.Button
    Friend WithEvents cmd名簿データ削除 As System.Windows.Forms.Button
    Friend WithEvents cmd名簿登録日変更 As System.Windows.Forms.Button
    Friend WithEvents cmd閲覧申出一覧 As System.Windows.Forms.Button
    Friend WithEvents cmd名簿データ更新 As System.Windows.Forms.Button
    Friend WithEvents cmd名簿データ個別更新 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmd名簿データ参照 As System.Windows.Forms.Button
End Class
