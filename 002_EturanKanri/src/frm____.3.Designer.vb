<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm詳細設定
#Region "Windows フォーム デザイナで生成されたコード "
    Friend Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents cmd登録 As System.Windows.Forms.Button
    Friend WithEvents cmd戻る As System.Windows.Forms.Button
    Friend WithEvents txt閲覧最大頁数 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents optＤＶ表示する As System.Windows.Forms.RadioButton
    Public WithEvents optＤＶ表示しない As System.Windows.Forms.RadioButton
    Public WithEvents optＤＶ空白表示 As System.Windows.Forms.RadioButton
    Public WithEvents grpＤＶ As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents opt１１条表示する As System.Windows.Forms.RadioButton
    Public WithEvents opt１１条表示しない As System.Windows.Forms.RadioButton
    Public WithEvents opt１１条空白表示 As System.Windows.Forms.RadioButton
    Public WithEvents grp１１条 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtログファイル出力先 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmd参照_ログ用 As System.Windows.Forms.Button
    Friend WithEvents txt使用者ログ時間 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt公開ファイル出力先 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents grp抹消者 As System.Windows.Forms.GroupBox
    Public WithEvents opt抹消者空白表示 As System.Windows.Forms.RadioButton
    Public WithEvents opt抹消者表示しない As System.Windows.Forms.RadioButton
    Public WithEvents opt抹消者表示する As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt閲覧画面一覧件数 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt名簿データ１頁行数 As System.Windows.Forms.TextBox
    Public WithEvents grp転出者 As System.Windows.Forms.GroupBox
    Public WithEvents opt転出者空白表示 As System.Windows.Forms.RadioButton
    Public WithEvents opt転出者表示しない As System.Windows.Forms.RadioButton
    Public WithEvents opt転出者表示する As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents grp閲覧検索条件 As System.Windows.Forms.GroupBox
    Public WithEvents grp簿冊番号 As System.Windows.Forms.GroupBox
    Public WithEvents opt簿冊番号使用しない As System.Windows.Forms.RadioButton
    Public WithEvents opt簿冊番号使用する As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents grp枝番 As System.Windows.Forms.GroupBox
    Public WithEvents opt枝番使用しない As System.Windows.Forms.RadioButton
    Public WithEvents opt枝番使用する As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents grp町丁目 As System.Windows.Forms.GroupBox
    Public WithEvents opt町丁目使用しない As System.Windows.Forms.RadioButton
    Public WithEvents opt町丁目使用する As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents grp閲覧日付書式 As System.Windows.Forms.GroupBox
    Public WithEvents opt閲覧日付書式３ As System.Windows.Forms.RadioButton
    Public WithEvents opt閲覧日付書式２ As System.Windows.Forms.RadioButton
    Public WithEvents opt閲覧日付書式１ As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chk行番号も附番する As System.Windows.Forms.CheckBox
    Friend WithEvents cmd参照_公開用 As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.cmd参照_公開用 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt公開ファイル出力先 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt使用者ログ時間 = New System.Windows.Forms.TextBox()
        Me.cmd参照_ログ用 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtログファイル出力先 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.grp転出者 = New System.Windows.Forms.GroupBox()
        Me.opt転出者空白表示 = New System.Windows.Forms.RadioButton()
        Me.opt転出者表示しない = New System.Windows.Forms.RadioButton()
        Me.opt転出者表示する = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.grp抹消者 = New System.Windows.Forms.GroupBox()
        Me.opt抹消者空白表示 = New System.Windows.Forms.RadioButton()
        Me.opt抹消者表示しない = New System.Windows.Forms.RadioButton()
        Me.opt抹消者表示する = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grp１１条 = New System.Windows.Forms.GroupBox()
        Me.opt１１条空白表示 = New System.Windows.Forms.RadioButton()
        Me.opt１１条表示しない = New System.Windows.Forms.RadioButton()
        Me.opt１１条表示する = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.grpＤＶ = New System.Windows.Forms.GroupBox()
        Me.optＤＶ空白表示 = New System.Windows.Forms.RadioButton()
        Me.optＤＶ表示しない = New System.Windows.Forms.RadioButton()
        Me.optＤＶ表示する = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt閲覧最大頁数 = New System.Windows.Forms.TextBox()
        Me.cmd戻る = New System.Windows.Forms.Button()
        Me.cmd登録 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt閲覧画面一覧件数 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt名簿データ１頁行数 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.grp閲覧検索条件 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.grp枝番 = New System.Windows.Forms.GroupBox()
        Me.opt枝番使用しない = New System.Windows.Forms.RadioButton()
        Me.opt枝番使用する = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.grp町丁目 = New System.Windows.Forms.GroupBox()
        Me.opt町丁目使用しない = New System.Windows.Forms.RadioButton()
        Me.opt町丁目使用する = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.grp簿冊番号 = New System.Windows.Forms.GroupBox()
        Me.opt簿冊番号使用しない = New System.Windows.Forms.RadioButton()
        Me.opt簿冊番号使用する = New System.Windows.Forms.RadioButton()
        Me.grp閲覧日付書式 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.opt閲覧日付書式３ = New System.Windows.Forms.RadioButton()
        Me.opt閲覧日付書式２ = New System.Windows.Forms.RadioButton()
        Me.opt閲覧日付書式１ = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chk行番号も附番する = New System.Windows.Forms.CheckBox()
        Me.GroupBox4.SuspendLayout()
        Me.grp転出者.SuspendLayout()
        Me.grp抹消者.SuspendLayout()
        Me.grp１１条.SuspendLayout()
        Me.grpＤＶ.SuspendLayout()
        Me.grp閲覧検索条件.SuspendLayout()
        Me.grp枝番.SuspendLayout()
        Me.grp町丁目.SuspendLayout()
        Me.grp簿冊番号.SuspendLayout()
        Me.grp閲覧日付書式.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd参照_公開用
        '
        Me.cmd参照_公開用.BackColor = System.Drawing.Color.White
        Me.cmd参照_公開用.BackgroundImage = My.Resources.Resources.管理ボタン背景_水033_
        Me.cmd参照_公開用.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd参照_公開用.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd参照_公開用.Image = My.Resources.Resources.PC
        Me.cmd参照_公開用.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd参照_公開用.Location = New System.Drawing.Point(646, 560)
        Me.cmd参照_公開用.Name = "cmd参照_公開用"
        Me.cmd参照_公開用.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd参照_公開用.Size = New System.Drawing.Size(82, 33)
        Me.cmd参照_公開用.TabIndex = 19
        Me.cmd参照_公開用.Text = "参照"
        Me.cmd参照_公開用.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd参照_公開用.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(26, 569)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 16)
        Me.Label7.TabIndex = 58
        Me.Label7.Text = "抽出ファイル保存先"
        '
        'txt公開ファイル出力先
        '
        Me.txt公開ファイル出力先.BackColor = System.Drawing.Color.White
        Me.txt公開ファイル出力先.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt公開ファイル出力先.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt公開ファイル出力先.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt公開ファイル出力先.Location = New System.Drawing.Point(181, 566)
        Me.txt公開ファイル出力先.MaxLength = 120
        Me.txt公開ファイル出力先.Name = "txt公開ファイル出力先"
        Me.txt公開ファイル出力先.Size = New System.Drawing.Size(458, 23)
        Me.txt公開ファイル出力先.TabIndex = 18
        Me.txt公開ファイル出力先.Text = "D:\閲覧システム\帳票ファイル"
        Me.txt公開ファイル出力先.WordWrap = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(237, 693)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(157, 16)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "秒以内はログにしない"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(26, 693)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 16)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "使用者ログ"
        '
        'txt使用者ログ時間
        '
        Me.txt使用者ログ時間.BackColor = System.Drawing.Color.White
        Me.txt使用者ログ時間.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt使用者ログ時間.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt使用者ログ時間.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt使用者ログ時間.Location = New System.Drawing.Point(181, 690)
        Me.txt使用者ログ時間.MaxLength = 3
        Me.txt使用者ログ時間.Name = "txt使用者ログ時間"
        Me.txt使用者ログ時間.Size = New System.Drawing.Size(48, 23)
        Me.txt使用者ログ時間.TabIndex = 15
        Me.txt使用者ログ時間.Text = "3"
        Me.txt使用者ログ時間.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt使用者ログ時間.Visible = False
        Me.txt使用者ログ時間.WordWrap = False
        '
        'cmd参照_ログ用
        '
        Me.cmd参照_ログ用.BackColor = System.Drawing.Color.White
        Me.cmd参照_ログ用.BackgroundImage = My.Resources.Resources.管理ボタン背景_水033_
        Me.cmd参照_ログ用.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd参照_ログ用.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd参照_ログ用.Image = My.Resources.Resources.PC
        Me.cmd参照_ログ用.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd参照_ログ用.Location = New System.Drawing.Point(646, 518)
        Me.cmd参照_ログ用.Name = "cmd参照_ログ用"
        Me.cmd参照_ログ用.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd参照_ログ用.Size = New System.Drawing.Size(82, 33)
        Me.cmd参照_ログ用.TabIndex = 17
        Me.cmd参照_ログ用.Text = "参照"
        Me.cmd参照_ログ用.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd参照_ログ用.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(25, 526)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 16)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "詳細ログ保存先"
        '
        'txtログファイル出力先
        '
        Me.txtログファイル出力先.BackColor = System.Drawing.Color.White
        Me.txtログファイル出力先.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtログファイル出力先.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtログファイル出力先.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtログファイル出力先.Location = New System.Drawing.Point(180, 523)
        Me.txtログファイル出力先.MaxLength = 120
        Me.txtログファイル出力先.Name = "txtログファイル出力先"
        Me.txtログファイル出力先.Size = New System.Drawing.Size(458, 23)
        Me.txtログファイル出力先.TabIndex = 16
        Me.txtログファイル出力先.Text = "D:\閲覧システム\ログ"
        Me.txtログファイル出力先.WordWrap = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(237, 440)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(111, 16)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "※ 0（制限なし）"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.grp転出者)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.grp抹消者)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.grp１１条)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.grpＤＶ)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(13, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(495, 183)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "抄本・縦覧・抽出一覧への表示"
        '
        'grp転出者
        '
        Me.grp転出者.Controls.Add(Me.opt転出者空白表示)
        Me.grp転出者.Controls.Add(Me.opt転出者表示しない)
        Me.grp転出者.Controls.Add(Me.opt転出者表示する)
        Me.grp転出者.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grp転出者.Location = New System.Drawing.Point(96, 133)
        Me.grp転出者.Name = "grp転出者"
        Me.grp転出者.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp転出者.Size = New System.Drawing.Size(385, 36)
        Me.grp転出者.TabIndex = 12
        Me.grp転出者.TabStop = False
        '
        'opt転出者空白表示
        '
        Me.opt転出者空白表示.AutoSize = True
        Me.opt転出者空白表示.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt転出者空白表示.Location = New System.Drawing.Point(257, 11)
        Me.opt転出者空白表示.Name = "opt転出者空白表示"
        Me.opt転出者空白表示.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt転出者空白表示.Size = New System.Drawing.Size(90, 20)
        Me.opt転出者空白表示.TabIndex = 15
        Me.opt転出者空白表示.Text = "空白表示"
        Me.opt転出者空白表示.UseVisualStyleBackColor = False
        '
        'opt転出者表示しない
        '
        Me.opt転出者表示しない.AutoSize = True
        Me.opt転出者表示しない.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt転出者表示しない.Location = New System.Drawing.Point(132, 11)
        Me.opt転出者表示しない.Name = "opt転出者表示しない"
        Me.opt転出者表示しない.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt転出者表示しない.Size = New System.Drawing.Size(99, 20)
        Me.opt転出者表示しない.TabIndex = 14
        Me.opt転出者表示しない.Text = "表示しない"
        Me.opt転出者表示しない.UseVisualStyleBackColor = False
        '
        'opt転出者表示する
        '
        Me.opt転出者表示する.AutoSize = True
        Me.opt転出者表示する.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt転出者表示する.Location = New System.Drawing.Point(11, 11)
        Me.opt転出者表示する.Name = "opt転出者表示する"
        Me.opt転出者表示する.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt転出者表示する.Size = New System.Drawing.Size(87, 20)
        Me.opt転出者表示する.TabIndex = 13
        Me.opt転出者表示する.Text = "表示する"
        Me.opt転出者表示する.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(14, 148)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 16)
        Me.Label12.TabIndex = 61
        Me.Label12.Text = "転出者"
        '
        'grp抹消者
        '
        Me.grp抹消者.Controls.Add(Me.opt抹消者空白表示)
        Me.grp抹消者.Controls.Add(Me.opt抹消者表示しない)
        Me.grp抹消者.Controls.Add(Me.opt抹消者表示する)
        Me.grp抹消者.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grp抹消者.Location = New System.Drawing.Point(96, 96)
        Me.grp抹消者.Name = "grp抹消者"
        Me.grp抹消者.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp抹消者.Size = New System.Drawing.Size(385, 36)
        Me.grp抹消者.TabIndex = 8
        Me.grp抹消者.TabStop = False
        '
        'opt抹消者空白表示
        '
        Me.opt抹消者空白表示.AutoSize = True
        Me.opt抹消者空白表示.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt抹消者空白表示.Location = New System.Drawing.Point(257, 11)
        Me.opt抹消者空白表示.Name = "opt抹消者空白表示"
        Me.opt抹消者空白表示.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt抹消者空白表示.Size = New System.Drawing.Size(90, 20)
        Me.opt抹消者空白表示.TabIndex = 11
        Me.opt抹消者空白表示.Text = "空白表示"
        Me.opt抹消者空白表示.UseVisualStyleBackColor = False
        '
        'opt抹消者表示しない
        '
        Me.opt抹消者表示しない.AutoSize = True
        Me.opt抹消者表示しない.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt抹消者表示しない.Location = New System.Drawing.Point(132, 11)
        Me.opt抹消者表示しない.Name = "opt抹消者表示しない"
        Me.opt抹消者表示しない.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt抹消者表示しない.Size = New System.Drawing.Size(99, 20)
        Me.opt抹消者表示しない.TabIndex = 10
        Me.opt抹消者表示しない.Text = "表示しない"
        Me.opt抹消者表示しない.UseVisualStyleBackColor = False
        '
        'opt抹消者表示する
        '
        Me.opt抹消者表示する.AutoSize = True
        Me.opt抹消者表示する.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt抹消者表示する.Location = New System.Drawing.Point(11, 11)
        Me.opt抹消者表示する.Name = "opt抹消者表示する"
        Me.opt抹消者表示する.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt抹消者表示する.Size = New System.Drawing.Size(87, 20)
        Me.opt抹消者表示する.TabIndex = 9
        Me.opt抹消者表示する.Text = "表示する"
        Me.opt抹消者表示する.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "抹消者"
        '
        'grp１１条
        '
        Me.grp１１条.Controls.Add(Me.opt１１条空白表示)
        Me.grp１１条.Controls.Add(Me.opt１１条表示しない)
        Me.grp１１条.Controls.Add(Me.opt１１条表示する)
        Me.grp１１条.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grp１１条.Location = New System.Drawing.Point(96, 59)
        Me.grp１１条.Name = "grp１１条"
        Me.grp１１条.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp１１条.Size = New System.Drawing.Size(385, 36)
        Me.grp１１条.TabIndex = 4
        Me.grp１１条.TabStop = False
        '
        'opt１１条空白表示
        '
        Me.opt１１条空白表示.AutoSize = True
        Me.opt１１条空白表示.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt１１条空白表示.Location = New System.Drawing.Point(257, 11)
        Me.opt１１条空白表示.Name = "opt１１条空白表示"
        Me.opt１１条空白表示.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt１１条空白表示.Size = New System.Drawing.Size(90, 20)
        Me.opt１１条空白表示.TabIndex = 7
        Me.opt１１条空白表示.Text = "空白表示"
        Me.opt１１条空白表示.UseVisualStyleBackColor = False
        '
        'opt１１条表示しない
        '
        Me.opt１１条表示しない.AutoSize = True
        Me.opt１１条表示しない.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt１１条表示しない.Location = New System.Drawing.Point(132, 11)
        Me.opt１１条表示しない.Name = "opt１１条表示しない"
        Me.opt１１条表示しない.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt１１条表示しない.Size = New System.Drawing.Size(99, 20)
        Me.opt１１条表示しない.TabIndex = 6
        Me.opt１１条表示しない.Text = "表示しない"
        Me.opt１１条表示しない.UseVisualStyleBackColor = False
        '
        'opt１１条表示する
        '
        Me.opt１１条表示する.AutoSize = True
        Me.opt１１条表示する.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt１１条表示する.Location = New System.Drawing.Point(11, 11)
        Me.opt１１条表示する.Name = "opt１１条表示する"
        Me.opt１１条表示する.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt１１条表示する.Size = New System.Drawing.Size(87, 20)
        Me.opt１１条表示する.TabIndex = 5
        Me.opt１１条表示する.Text = "表示する"
        Me.opt１１条表示する.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 16)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "１１条"
        '
        'grpＤＶ
        '
        Me.grpＤＶ.Controls.Add(Me.optＤＶ空白表示)
        Me.grpＤＶ.Controls.Add(Me.optＤＶ表示しない)
        Me.grpＤＶ.Controls.Add(Me.optＤＶ表示する)
        Me.grpＤＶ.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grpＤＶ.Location = New System.Drawing.Point(96, 22)
        Me.grpＤＶ.Name = "grpＤＶ"
        Me.grpＤＶ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpＤＶ.Size = New System.Drawing.Size(385, 36)
        Me.grpＤＶ.TabIndex = 0
        Me.grpＤＶ.TabStop = False
        '
        'optＤＶ空白表示
        '
        Me.optＤＶ空白表示.AutoSize = True
        Me.optＤＶ空白表示.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optＤＶ空白表示.Location = New System.Drawing.Point(257, 11)
        Me.optＤＶ空白表示.Name = "optＤＶ空白表示"
        Me.optＤＶ空白表示.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optＤＶ空白表示.Size = New System.Drawing.Size(90, 20)
        Me.optＤＶ空白表示.TabIndex = 3
        Me.optＤＶ空白表示.Text = "空白表示"
        Me.optＤＶ空白表示.UseVisualStyleBackColor = False
        '
        'optＤＶ表示しない
        '
        Me.optＤＶ表示しない.AutoSize = True
        Me.optＤＶ表示しない.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optＤＶ表示しない.Location = New System.Drawing.Point(132, 11)
        Me.optＤＶ表示しない.Name = "optＤＶ表示しない"
        Me.optＤＶ表示しない.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optＤＶ表示しない.Size = New System.Drawing.Size(99, 20)
        Me.optＤＶ表示しない.TabIndex = 2
        Me.optＤＶ表示しない.Text = "表示しない"
        Me.optＤＶ表示しない.UseVisualStyleBackColor = False
        '
        'optＤＶ表示する
        '
        Me.optＤＶ表示する.AutoSize = True
        Me.optＤＶ表示する.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optＤＶ表示する.Location = New System.Drawing.Point(11, 11)
        Me.optＤＶ表示する.Name = "optＤＶ表示する"
        Me.optＤＶ表示する.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optＤＶ表示する.Size = New System.Drawing.Size(87, 20)
        Me.optＤＶ表示する.TabIndex = 1
        Me.optＤＶ表示する.Text = "表示する"
        Me.optＤＶ表示する.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 16)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "ＤＶ"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 440)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "閲覧最大頁数"
        '
        'txt閲覧最大頁数
        '
        Me.txt閲覧最大頁数.BackColor = System.Drawing.Color.White
        Me.txt閲覧最大頁数.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt閲覧最大頁数.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt閲覧最大頁数.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt閲覧最大頁数.Location = New System.Drawing.Point(181, 437)
        Me.txt閲覧最大頁数.MaxLength = 4
        Me.txt閲覧最大頁数.Name = "txt閲覧最大頁数"
        Me.txt閲覧最大頁数.Size = New System.Drawing.Size(48, 23)
        Me.txt閲覧最大頁数.TabIndex = 12
        Me.txt閲覧最大頁数.Text = "1,000"
        Me.txt閲覧最大頁数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt閲覧最大頁数.WordWrap = False
        '
        'cmd戻る
        '
        Me.cmd戻る.BackColor = System.Drawing.Color.White
        Me.cmd戻る.BackgroundImage = My.Resources.Resources.管理ボタン背景_青033_
        Me.cmd戻る.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd戻る.CausesValidation = False
        Me.cmd戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd戻る.Image = My.Resources.Resources.戻る小
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd戻る.Location = New System.Drawing.Point(631, 624)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(97, 33)
        Me.cmd戻る.TabIndex = 21
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'cmd登録
        '
        Me.cmd登録.BackColor = System.Drawing.Color.White
        Me.cmd登録.BackgroundImage = My.Resources.Resources.管理ボタン背景_青033_
        Me.cmd登録.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd登録.Enabled = False
        Me.cmd登録.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd登録.Image = My.Resources.Resources.更新
        Me.cmd登録.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd登録.Location = New System.Drawing.Point(13, 625)
        Me.cmd登録.Name = "cmd登録"
        Me.cmd登録.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd登録.Size = New System.Drawing.Size(97, 33)
        Me.cmd登録.TabIndex = 20
        Me.cmd登録.Text = "      登録"
        Me.cmd登録.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(25, 722)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 16)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "閲覧画面一覧件数"
        '
        'txt閲覧画面一覧件数
        '
        Me.txt閲覧画面一覧件数.BackColor = System.Drawing.Color.White
        Me.txt閲覧画面一覧件数.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt閲覧画面一覧件数.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt閲覧画面一覧件数.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt閲覧画面一覧件数.Location = New System.Drawing.Point(180, 719)
        Me.txt閲覧画面一覧件数.MaxLength = 4
        Me.txt閲覧画面一覧件数.Name = "txt閲覧画面一覧件数"
        Me.txt閲覧画面一覧件数.Size = New System.Drawing.Size(48, 23)
        Me.txt閲覧画面一覧件数.TabIndex = 13
        Me.txt閲覧画面一覧件数.Text = "20"
        Me.txt閲覧画面一覧件数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt閲覧画面一覧件数.Visible = False
        Me.txt閲覧画面一覧件数.WordWrap = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(26, 483)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(141, 16)
        Me.Label11.TabIndex = 63
        Me.Label11.Text = "名簿データ１頁行数"
        '
        'txt名簿データ１頁行数
        '
        Me.txt名簿データ１頁行数.BackColor = System.Drawing.Color.White
        Me.txt名簿データ１頁行数.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt名簿データ１頁行数.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt名簿データ１頁行数.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt名簿データ１頁行数.Location = New System.Drawing.Point(181, 480)
        Me.txt名簿データ１頁行数.MaxLength = 4
        Me.txt名簿データ１頁行数.Name = "txt名簿データ１頁行数"
        Me.txt名簿データ１頁行数.Size = New System.Drawing.Size(48, 23)
        Me.txt名簿データ１頁行数.TabIndex = 14
        Me.txt名簿データ１頁行数.Text = "20"
        Me.txt名簿データ１頁行数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt名簿データ１頁行数.WordWrap = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(26, 371)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 16)
        Me.Label13.TabIndex = 64
        Me.Label13.Text = "閲覧日付書式"
        '
        'grp閲覧検索条件
        '
        Me.grp閲覧検索条件.Controls.Add(Me.Label16)
        Me.grp閲覧検索条件.Controls.Add(Me.grp枝番)
        Me.grp閲覧検索条件.Controls.Add(Me.Label15)
        Me.grp閲覧検索条件.Controls.Add(Me.grp町丁目)
        Me.grp閲覧検索条件.Controls.Add(Me.Label14)
        Me.grp閲覧検索条件.Controls.Add(Me.grp簿冊番号)
        Me.grp閲覧検索条件.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp閲覧検索条件.Location = New System.Drawing.Point(13, 210)
        Me.grp閲覧検索条件.Name = "grp閲覧検索条件"
        Me.grp閲覧検索条件.Size = New System.Drawing.Size(362, 145)
        Me.grp閲覧検索条件.TabIndex = 1
        Me.grp閲覧検索条件.TabStop = False
        Me.grp閲覧検索条件.Text = "抄本・縦覧・抽出一覧での検索条件"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(13, 111)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 16)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "枝番"
        '
        'grp枝番
        '
        Me.grp枝番.Controls.Add(Me.opt枝番使用しない)
        Me.grp枝番.Controls.Add(Me.opt枝番使用する)
        Me.grp枝番.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grp枝番.Location = New System.Drawing.Point(96, 96)
        Me.grp枝番.Name = "grp枝番"
        Me.grp枝番.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp枝番.Size = New System.Drawing.Size(252, 36)
        Me.grp枝番.TabIndex = 18
        Me.grp枝番.TabStop = False
        '
        'opt枝番使用しない
        '
        Me.opt枝番使用しない.AutoSize = True
        Me.opt枝番使用しない.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt枝番使用しない.Location = New System.Drawing.Point(132, 11)
        Me.opt枝番使用しない.Name = "opt枝番使用しない"
        Me.opt枝番使用しない.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt枝番使用しない.Size = New System.Drawing.Size(99, 20)
        Me.opt枝番使用しない.TabIndex = 2
        Me.opt枝番使用しない.Text = "使用しない"
        Me.opt枝番使用しない.UseVisualStyleBackColor = False
        '
        'opt枝番使用する
        '
        Me.opt枝番使用する.AutoSize = True
        Me.opt枝番使用する.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt枝番使用する.Location = New System.Drawing.Point(11, 11)
        Me.opt枝番使用する.Name = "opt枝番使用する"
        Me.opt枝番使用する.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt枝番使用する.Size = New System.Drawing.Size(87, 20)
        Me.opt枝番使用する.TabIndex = 1
        Me.opt枝番使用する.Text = "使用する"
        Me.opt枝番使用する.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(13, 74)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 16)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "町丁目"
        '
        'grp町丁目
        '
        Me.grp町丁目.Controls.Add(Me.opt町丁目使用しない)
        Me.grp町丁目.Controls.Add(Me.opt町丁目使用する)
        Me.grp町丁目.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grp町丁目.Location = New System.Drawing.Point(96, 59)
        Me.grp町丁目.Name = "grp町丁目"
        Me.grp町丁目.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp町丁目.Size = New System.Drawing.Size(252, 36)
        Me.grp町丁目.TabIndex = 17
        Me.grp町丁目.TabStop = False
        '
        'opt町丁目使用しない
        '
        Me.opt町丁目使用しない.AutoSize = True
        Me.opt町丁目使用しない.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt町丁目使用しない.Location = New System.Drawing.Point(132, 11)
        Me.opt町丁目使用しない.Name = "opt町丁目使用しない"
        Me.opt町丁目使用しない.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt町丁目使用しない.Size = New System.Drawing.Size(99, 20)
        Me.opt町丁目使用しない.TabIndex = 2
        Me.opt町丁目使用しない.Text = "使用しない"
        Me.opt町丁目使用しない.UseVisualStyleBackColor = False
        '
        'opt町丁目使用する
        '
        Me.opt町丁目使用する.AutoSize = True
        Me.opt町丁目使用する.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt町丁目使用する.Location = New System.Drawing.Point(11, 11)
        Me.opt町丁目使用する.Name = "opt町丁目使用する"
        Me.opt町丁目使用する.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt町丁目使用する.Size = New System.Drawing.Size(87, 20)
        Me.opt町丁目使用する.TabIndex = 1
        Me.opt町丁目使用する.Text = "使用する"
        Me.opt町丁目使用する.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(13, 37)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 16)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "簿冊番号"
        '
        'grp簿冊番号
        '
        Me.grp簿冊番号.Controls.Add(Me.opt簿冊番号使用しない)
        Me.grp簿冊番号.Controls.Add(Me.opt簿冊番号使用する)
        Me.grp簿冊番号.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grp簿冊番号.Location = New System.Drawing.Point(96, 22)
        Me.grp簿冊番号.Name = "grp簿冊番号"
        Me.grp簿冊番号.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp簿冊番号.Size = New System.Drawing.Size(252, 36)
        Me.grp簿冊番号.TabIndex = 16
        Me.grp簿冊番号.TabStop = False
        '
        'opt簿冊番号使用しない
        '
        Me.opt簿冊番号使用しない.AutoSize = True
        Me.opt簿冊番号使用しない.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt簿冊番号使用しない.Location = New System.Drawing.Point(132, 11)
        Me.opt簿冊番号使用しない.Name = "opt簿冊番号使用しない"
        Me.opt簿冊番号使用しない.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt簿冊番号使用しない.Size = New System.Drawing.Size(99, 20)
        Me.opt簿冊番号使用しない.TabIndex = 2
        Me.opt簿冊番号使用しない.Text = "使用しない"
        Me.opt簿冊番号使用しない.UseVisualStyleBackColor = False
        '
        'opt簿冊番号使用する
        '
        Me.opt簿冊番号使用する.AutoSize = True
        Me.opt簿冊番号使用する.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt簿冊番号使用する.Location = New System.Drawing.Point(11, 11)
        Me.opt簿冊番号使用する.Name = "opt簿冊番号使用する"
        Me.opt簿冊番号使用する.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt簿冊番号使用する.Size = New System.Drawing.Size(87, 20)
        Me.opt簿冊番号使用する.TabIndex = 17
        Me.opt簿冊番号使用する.Text = "使用する"
        Me.opt簿冊番号使用する.UseVisualStyleBackColor = False
        '
        'grp閲覧日付書式
        '
        Me.grp閲覧日付書式.Controls.Add(Me.Label19)
        Me.grp閲覧日付書式.Controls.Add(Me.Label18)
        Me.grp閲覧日付書式.Controls.Add(Me.Label17)
        Me.grp閲覧日付書式.Controls.Add(Me.opt閲覧日付書式３)
        Me.grp閲覧日付書式.Controls.Add(Me.opt閲覧日付書式２)
        Me.grp閲覧日付書式.Controls.Add(Me.opt閲覧日付書式１)
        Me.grp閲覧日付書式.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grp閲覧日付書式.Location = New System.Drawing.Point(181, 361)
        Me.grp閲覧日付書式.Name = "grp閲覧日付書式"
        Me.grp閲覧日付書式.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp閲覧日付書式.Size = New System.Drawing.Size(546, 57)
        Me.grp閲覧日付書式.TabIndex = 2
        Me.grp閲覧日付書式.TabStop = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(375, 33)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(160, 16)
        Me.Label19.TabIndex = 67
        Me.Label19.Text = "「平成20年7月23日」等"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(207, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(126, 16)
        Me.Label18.TabIndex = 66
        Me.Label18.Text = "「平成20.07.23」等"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(32, 33)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(110, 16)
        Me.Label17.TabIndex = 65
        Me.Label17.Text = "「平20.07.23」等"
        '
        'opt閲覧日付書式３
        '
        Me.opt閲覧日付書式３.AutoSize = True
        Me.opt閲覧日付書式３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt閲覧日付書式３.Location = New System.Drawing.Point(363, 10)
        Me.opt閲覧日付書式３.Name = "opt閲覧日付書式３"
        Me.opt閲覧日付書式３.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt閲覧日付書式３.Size = New System.Drawing.Size(157, 20)
        Me.opt閲覧日付書式３.TabIndex = 11
        Me.opt閲覧日付書式３.Text = "元号２文字・年月日"
        Me.opt閲覧日付書式３.UseVisualStyleBackColor = False
        '
        'opt閲覧日付書式２
        '
        Me.opt閲覧日付書式２.AutoSize = True
        Me.opt閲覧日付書式２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt閲覧日付書式２.Location = New System.Drawing.Point(185, 11)
        Me.opt閲覧日付書式２.Name = "opt閲覧日付書式２"
        Me.opt閲覧日付書式２.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt閲覧日付書式２.Size = New System.Drawing.Size(161, 20)
        Me.opt閲覧日付書式２.TabIndex = 10
        Me.opt閲覧日付書式２.Text = "元号２文字・ピリオド"
        Me.opt閲覧日付書式２.UseVisualStyleBackColor = False
        '
        'opt閲覧日付書式１
        '
        Me.opt閲覧日付書式１.AutoSize = True
        Me.opt閲覧日付書式１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt閲覧日付書式１.Location = New System.Drawing.Point(11, 11)
        Me.opt閲覧日付書式１.Name = "opt閲覧日付書式１"
        Me.opt閲覧日付書式１.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt閲覧日付書式１.Size = New System.Drawing.Size(161, 20)
        Me.opt閲覧日付書式１.TabIndex = 9
        Me.opt閲覧日付書式１.Text = "元号１文字・ピリオド"
        Me.opt閲覧日付書式１.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(423, 488)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(250, 12)
        Me.Label20.TabIndex = 65
        Me.Label20.Text = "※ホストデータ取り込みでの頁・行の再附番方法"
        '
        'chk行番号も附番する
        '
        Me.chk行番号も附番する.AutoSize = True
        Me.chk行番号も附番する.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk行番号も附番する.Location = New System.Drawing.Point(262, 483)
        Me.chk行番号も附番する.Name = "chk行番号も附番する"
        Me.chk行番号も附番する.Size = New System.Drawing.Size(155, 20)
        Me.chk行番号も附番する.TabIndex = 66
        Me.chk行番号も附番する.Text = "行番号も附番する"
        Me.chk行番号も附番する.UseVisualStyleBackColor = True
        '
        'frm詳細設定
        '
        Me.AcceptButton = Me.cmd登録
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(741, 669)
        Me.Controls.Add(Me.chk行番号も附番する)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.grp閲覧日付書式)
        Me.Controls.Add(Me.grp閲覧検索条件)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txt名簿データ１頁行数)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txt閲覧画面一覧件数)
        Me.Controls.Add(Me.cmd参照_公開用)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt公開ファイル出力先)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt使用者ログ時間)
        Me.Controls.Add(Me.cmd参照_ログ用)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtログファイル出力先)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt閲覧最大頁数)
        Me.Controls.Add(Me.cmd戻る)
        Me.Controls.Add(Me.cmd登録)
        Me.MaximizeBox = False
        Me.Name = "frm詳細設定"
        Me.Text = "詳細設定"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grp転出者.ResumeLayout(False)
        Me.grp転出者.PerformLayout()
        Me.grp抹消者.ResumeLayout(False)
        Me.grp抹消者.PerformLayout()
        Me.grp１１条.ResumeLayout(False)
        Me.grp１１条.PerformLayout()
        Me.grpＤＶ.ResumeLayout(False)
        Me.grpＤＶ.PerformLayout()
        Me.grp閲覧検索条件.ResumeLayout(False)
        Me.grp閲覧検索条件.PerformLayout()
        Me.grp枝番.ResumeLayout(False)
        Me.grp枝番.PerformLayout()
        Me.grp町丁目.ResumeLayout(False)
        Me.grp町丁目.PerformLayout()
        Me.grp簿冊番号.ResumeLayout(False)
        Me.grp簿冊番号.PerformLayout()
        Me.grp閲覧日付書式.ResumeLayout(False)
        Me.grp閲覧日付書式.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
