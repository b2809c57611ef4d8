<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm名簿データ個別更新
#Region "Windows フォーム デザイナで生成されたコード "
    Friend Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbo名簿登録日 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt台帳番号 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt氏名 As System.Windows.Forms.TextBox
    Friend WithEvents cmd検索 As System.Windows.Forms.Button
    Friend WithEvents lst選挙人 As System.Windows.Forms.ListBox
    Friend WithEvents grp選挙人 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbl台帳番号 As System.Windows.Forms.Label
    Friend WithEvents lbl氏名 As System.Windows.Forms.Label
    Friend WithEvents lbl生年月日 As System.Windows.Forms.Label
    Friend WithEvents lbl住所 As System.Windows.Forms.Label
    Friend WithEvents lbl投票区 As System.Windows.Forms.Label
    Friend WithEvents grpフラグ As System.Windows.Forms.GroupBox
    Friend WithEvents chk１１条 As System.Windows.Forms.CheckBox
    Friend WithEvents chkＤＶ As System.Windows.Forms.CheckBox
    Friend WithEvents chk抹消 As System.Windows.Forms.CheckBox
    Friend WithEvents chk転出 As System.Windows.Forms.CheckBox
    Friend WithEvents cmd更新 As System.Windows.Forms.Button
    Friend WithEvents cmd戻る As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbo名簿登録日 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt台帳番号 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt氏名 = New System.Windows.Forms.TextBox()
        Me.cmd検索 = New System.Windows.Forms.Button()
        Me.lst選挙人 = New System.Windows.Forms.ListBox()
        Me.grp選挙人 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbl台帳番号 = New System.Windows.Forms.Label()
        Me.lbl氏名 = New System.Windows.Forms.Label()
        Me.lbl生年月日 = New System.Windows.Forms.Label()
        Me.lbl住所 = New System.Windows.Forms.Label()
        Me.lbl投票区 = New System.Windows.Forms.Label()
        Me.grpフラグ = New System.Windows.Forms.GroupBox()
        Me.chk１１条 = New System.Windows.Forms.CheckBox()
        Me.chkＤＶ = New System.Windows.Forms.CheckBox()
        Me.chk抹消 = New System.Windows.Forms.CheckBox()
        Me.chk転出 = New System.Windows.Forms.CheckBox()
        Me.cmd更新 = New System.Windows.Forms.Button()
        Me.cmd戻る = New System.Windows.Forms.Button()
        Me.grp選挙人.SuspendLayout()
        Me.grpフラグ.SuspendLayout()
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "台帳番号"
        '
        'txt台帳番号
        '
        Me.txt台帳番号.BackColor = System.Drawing.Color.White
        Me.txt台帳番号.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt台帳番号.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt台帳番号.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt台帳番号.Location = New System.Drawing.Point(120, 60)
        Me.txt台帳番号.MaxLength = 20
        Me.txt台帳番号.Name = "txt台帳番号"
        Me.txt台帳番号.Size = New System.Drawing.Size(150, 23)
        Me.txt台帳番号.TabIndex = 1
        Me.txt台帳番号.WordWrap = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(290, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "氏名・カナ"
        '
        'txt氏名
        '
        Me.txt氏名.BackColor = System.Drawing.Color.White
        Me.txt氏名.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt氏名.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt氏名.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt氏名.Location = New System.Drawing.Point(380, 60)
        Me.txt氏名.MaxLength = 50
        Me.txt氏名.Name = "txt氏名"
        Me.txt氏名.Size = New System.Drawing.Size(200, 23)
        Me.txt氏名.TabIndex = 2
        Me.txt氏名.WordWrap = False
        '
        'cmd検索
        '
        Me.cmd検索.BackColor = System.Drawing.Color.White
        Me.cmd検索.BackgroundImage = My.Resources.Resources.管理ボタン背景_青044_
        Me.cmd検索.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd検索.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd検索.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd検索.Image = My.Resources.Resources.検索小
        Me.cmd検索.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd検索.Location = New System.Drawing.Point(600, 50)
        Me.cmd検索.Name = "cmd検索"
        Me.cmd検索.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd検索.Size = New System.Drawing.Size(140, 44)
        Me.cmd検索.TabIndex = 3
        Me.cmd検索.Text = "選挙人検索"
        Me.cmd検索.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd検索.UseVisualStyleBackColor = False
        '
        'lst選挙人
        '
        Me.lst選挙人.BackColor = System.Drawing.Color.White
        Me.lst選挙人.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lst選挙人.ItemHeight = 22
        Me.lst選挙人.Location = New System.Drawing.Point(20, 105)
        Me.lst選挙人.Name = "lst選挙人"
        Me.lst選挙人.Size = New System.Drawing.Size(720, 116)
        Me.lst選挙人.TabIndex = 4
        '
        'grp選挙人
        '
        Me.grp選挙人.Controls.Add(Me.Label4)
        Me.grp選挙人.Controls.Add(Me.Label5)
        Me.grp選挙人.Controls.Add(Me.Label6)
        Me.grp選挙人.Controls.Add(Me.Label7)
        Me.grp選挙人.Controls.Add(Me.Label8)
        Me.grp選挙人.Controls.Add(Me.lbl台帳番号)
        Me.grp選挙人.Controls.Add(Me.lbl氏名)
        Me.grp選挙人.Controls.Add(Me.lbl生年月日)
        Me.grp選挙人.Controls.Add(Me.lbl住所)
        Me.grp選挙人.Controls.Add(Me.lbl投票区)
        Me.grp選挙人.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp選挙人.Location = New System.Drawing.Point(20, 232)
        Me.grp選挙人.Name = "grp選挙人"
        Me.grp選挙人.Size = New System.Drawing.Size(720, 190)
        Me.grp選挙人.TabIndex = 13
        Me.grp選挙人.TabStop = False
        Me.grp選挙人.Text = "選挙人"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "台帳番号"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "氏名（カナ）"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "生年月日・性別"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 122)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "住所"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "投票区・簿冊・頁・行"
        '
        'lbl台帳番号
        '
        Me.lbl台帳番号.BackColor = System.Drawing.Color.White
        Me.lbl台帳番号.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl台帳番号.Location = New System.Drawing.Point(190, 28)
        Me.lbl台帳番号.Name = "lbl台帳番号"
        Me.lbl台帳番号.Size = New System.Drawing.Size(515, 24)
        Me.lbl台帳番号.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl氏名
        '
        Me.lbl氏名.BackColor = System.Drawing.Color.White
        Me.lbl氏名.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl氏名.Location = New System.Drawing.Point(190, 58)
        Me.lbl氏名.Name = "lbl氏名"
        Me.lbl氏名.Size = New System.Drawing.Size(515, 24)
        Me.lbl氏名.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl生年月日
        '
        Me.lbl生年月日.BackColor = System.Drawing.Color.White
        Me.lbl生年月日.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl生年月日.Location = New System.Drawing.Point(190, 88)
        Me.lbl生年月日.Name = "lbl生年月日"
        Me.lbl生年月日.Size = New System.Drawing.Size(515, 24)
        Me.lbl生年月日.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl住所
        '
        Me.lbl住所.BackColor = System.Drawing.Color.White
        Me.lbl住所.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl住所.Location = New System.Drawing.Point(190, 118)
        Me.lbl住所.Name = "lbl住所"
        Me.lbl住所.Size = New System.Drawing.Size(515, 24)
        Me.lbl住所.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl投票区
        '
        Me.lbl投票区.BackColor = System.Drawing.Color.White
        Me.lbl投票区.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl投票区.Location = New System.Drawing.Point(190, 148)
        Me.lbl投票区.Name = "lbl投票区"
        Me.lbl投票区.Size = New System.Drawing.Size(515, 24)
        Me.lbl投票区.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpフラグ
        '
        Me.grpフラグ.Controls.Add(Me.chk１１条)
        Me.grpフラグ.Controls.Add(Me.chkＤＶ)
        Me.grpフラグ.Controls.Add(Me.chk抹消)
        Me.grpフラグ.Controls.Add(Me.chk転出)
        Me.grpフラグ.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpフラグ.Location = New System.Drawing.Point(20, 432)
        Me.grpフラグ.Name = "grpフラグ"
        Me.grpフラグ.Size = New System.Drawing.Size(720, 60)
        Me.grpフラグ.TabIndex = 5
        Me.grpフラグ.TabStop = False
        Me.grpフラグ.Text = "フラグ"
        '
        'chk１１条
        '
        Me.chk１１条.AutoSize = True
        Me.chk１１条.Location = New System.Drawing.Point(30, 26)
        Me.chk１１条.Name = "chk１１条"
        Me.chk１１条.TabIndex = 0
        Me.chk１１条.Text = "11条"
        Me.chk１１条.UseVisualStyleBackColor = True
        '
        'chkＤＶ
        '
        Me.chkＤＶ.AutoSize = True
        Me.chkＤＶ.Location = New System.Drawing.Point(200, 26)
        Me.chkＤＶ.Name = "chkＤＶ"
        Me.chkＤＶ.TabIndex = 1
        Me.chkＤＶ.Text = "ＤＶ"
        Me.chkＤＶ.UseVisualStyleBackColor = True
        '
        'chk抹消
        '
        Me.chk抹消.AutoSize = True
        Me.chk抹消.Location = New System.Drawing.Point(370, 26)
        Me.chk抹消.Name = "chk抹消"
        Me.chk抹消.TabIndex = 2
        Me.chk抹消.Text = "抹消"
        Me.chk抹消.UseVisualStyleBackColor = True
        '
        'chk転出
        '
        Me.chk転出.AutoSize = True
        Me.chk転出.Location = New System.Drawing.Point(540, 26)
        Me.chk転出.Name = "chk転出"
        Me.chk転出.TabIndex = 3
        Me.chk転出.Text = "転出"
        Me.chk転出.UseVisualStyleBackColor = True
        '
        'cmd更新
        '
        Me.cmd更新.BackColor = System.Drawing.Color.White
        Me.cmd更新.BackgroundImage = My.Resources.Resources.管理ボタン背景_青033_
        Me.cmd更新.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd更新.Enabled = False
        Me.cmd更新.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd更新.Image = My.Resources.Resources.更新
        Me.cmd更新.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd更新.Location = New System.Drawing.Point(20, 508)
        Me.cmd更新.Name = "cmd更新"
        Me.cmd更新.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd更新.Size = New System.Drawing.Size(97, 33)
        Me.cmd更新.TabIndex = 6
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
        Me.cmd戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd戻る.Image = My.Resources.Resources.戻る小
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd戻る.Location = New System.Drawing.Point(643, 508)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(97, 33)
        Me.cmd戻る.TabIndex = 7
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'frm名簿データ個別更新
        '
        Me.AcceptButton = Me.cmd検索
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.cmd戻る
        Me.ClientSize = New System.Drawing.Size(760, 556)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbo名簿登録日)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt台帳番号)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt氏名)
        Me.Controls.Add(Me.cmd検索)
        Me.Controls.Add(Me.lst選挙人)
        Me.Controls.Add(Me.grp選挙人)
        Me.Controls.Add(Me.grpフラグ)
        Me.Controls.Add(Me.cmd更新)
        Me.Controls.Add(Me.cmd戻る)
        Me.MaximizeBox = False
        Me.Name = "frm名簿データ個別更新"
        Me.Text = "個別変更"
        Me.grp選挙人.ResumeLayout(False)
        Me.grp選挙人.PerformLayout()
        Me.grpフラグ.ResumeLayout(False)
        Me.grpフラグ.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
