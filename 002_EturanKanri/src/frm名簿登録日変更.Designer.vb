Partial Class frm名簿登録日変更
    Inherits EturanKanri.frmベース

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbo名簿登録日 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt名簿登録日 As System.Windows.Forms.TextBox
    Public WithEvents cmdカレンダー As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cmd変更 As System.Windows.Forms.Button
    Public WithEvents cmd戻る As System.Windows.Forms.Button
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbo名簿登録日 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt名簿登録日 = New System.Windows.Forms.TextBox()
        Me.cmdカレンダー = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmd変更 = New System.Windows.Forms.Button()
        Me.cmd戻る = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 130
        Me.Label1.Text = "変更する名簿"
        '
        'cbo名簿登録日
        '
        Me.cbo名簿登録日.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo名簿登録日.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo名簿登録日.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.cbo名簿登録日.Location = New System.Drawing.Point(160, 27)
        Me.cbo名簿登録日.Name = "cbo名簿登録日"
        Me.cbo名簿登録日.Size = New System.Drawing.Size(250, 24)
        Me.cbo名簿登録日.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.TabIndex = 131
        Me.Label2.Text = "新しい名簿登録日"
        '
        'txt名簿登録日
        '
        Me.txt名簿登録日.BackColor = System.Drawing.Color.White
        Me.txt名簿登録日.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt名簿登録日.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt名簿登録日.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt名簿登録日.Location = New System.Drawing.Point(160, 82)
        Me.txt名簿登録日.MaxLength = 15
        Me.txt名簿登録日.Name = "txt名簿登録日"
        Me.txt名簿登録日.Size = New System.Drawing.Size(138, 23)
        Me.txt名簿登録日.TabIndex = 1
        Me.txt名簿登録日.Text = "平成19年12月13日"
        Me.txt名簿登録日.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt名簿登録日.WordWrap = False
        '
        'cmdカレンダー
        '
        Me.cmdカレンダー.BackColor = System.Drawing.Color.White
        Me.cmdカレンダー.BackgroundImage = My.Resources.Resources.管理ボタン背景_水044_
        Me.cmdカレンダー.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdカレンダー.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdカレンダー.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdカレンダー.Image = My.Resources.Resources.カレンダー
        Me.cmdカレンダー.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdカレンダー.Location = New System.Drawing.Point(306, 72)
        Me.cmdカレンダー.Name = "cmdカレンダー"
        Me.cmdカレンダー.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー.Size = New System.Drawing.Size(94, 44)
        Me.cmdカレンダー.TabIndex = 2
        Me.cmdカレンダー.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 135)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(380, 13)
        Me.Label3.TabIndex = 132
        Me.Label3.Text = "※ 閲覧ログの閲覧抄本登録日(閲覧した名簿の名簿登録日)は変更しません。"
        '
        'cmd変更
        '
        Me.cmd変更.BackColor = System.Drawing.Color.White
        Me.cmd変更.BackgroundImage = My.Resources.Resources.管理ボタン背景_青044_
        Me.cmd変更.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd変更.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd変更.Enabled = False
        Me.cmd変更.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd変更.Image = My.Resources.Resources.更新
        Me.cmd変更.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd変更.Location = New System.Drawing.Point(20, 170)
        Me.cmd変更.Name = "cmd変更"
        Me.cmd変更.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd変更.Size = New System.Drawing.Size(193, 44)
        Me.cmd変更.TabIndex = 3
        Me.cmd変更.Text = "     名簿登録日変更"
        Me.cmd変更.UseVisualStyleBackColor = False
        '
        'cmd戻る
        '
        Me.cmd戻る.BackColor = System.Drawing.Color.White
        Me.cmd戻る.BackgroundImage = My.Resources.Resources.管理ボタン背景_青044_
        Me.cmd戻る.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd戻る.CausesValidation = False
        Me.cmd戻る.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd戻る.Image = My.Resources.Resources.戻る小
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd戻る.Location = New System.Drawing.Point(452, 170)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(88, 44)
        Me.cmd戻る.TabIndex = 4
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'frm名簿登録日変更
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(560, 232)
        Me.Controls.Add(Me.cmd戻る)
        Me.Controls.Add(Me.cmd変更)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdカレンダー)
        Me.Controls.Add(Me.txt名簿登録日)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbo名簿登録日)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "frm名簿登録日変更"
        Me.Text = "名簿登録日変更"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
