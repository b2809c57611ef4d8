Partial Class frm名簿データ参照
    Inherits EturanKanri.frmベース

    Friend WithEvents elt名簿 As GrapeCity.Win.ElTabelle.Sheet
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbo名簿登録日 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt投票区 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt簿冊 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt頁 As System.Windows.Forms.TextBox
    Public WithEvents cmd検索 As System.Windows.Forms.Button
    Friend WithEvents lbl件数 As System.Windows.Forms.Label
    Public WithEvents cmd戻る As System.Windows.Forms.Button
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm名簿データ参照))
        Me.elt名簿 = New GrapeCity.Win.ElTabelle.Sheet()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbo名簿登録日 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt投票区 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt簿冊 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt頁 = New System.Windows.Forms.TextBox()
        Me.cmd検索 = New System.Windows.Forms.Button()
        Me.lbl件数 = New System.Windows.Forms.Label()
        Me.cmd戻る = New System.Windows.Forms.Button()
        CType(Me.elt名簿, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'elt名簿
        '
        Me.elt名簿.Data = CType(resources.GetObject("elt名簿.Data"), GrapeCity.Win.ElTabelle.SheetData)
        Me.elt名簿.Location = New System.Drawing.Point(16, 75)
        Me.elt名簿.Name = "elt名簿"
        Me.elt名簿.Size = New System.Drawing.Size(985, 528)
        Me.elt名簿.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 130
        Me.Label1.Text = "名簿登録日"
        '
        'cbo名簿登録日
        '
        Me.cbo名簿登録日.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo名簿登録日.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo名簿登録日.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.cbo名簿登録日.Location = New System.Drawing.Point(106, 23)
        Me.cbo名簿登録日.Name = "cbo名簿登録日"
        Me.cbo名簿登録日.Size = New System.Drawing.Size(250, 24)
        Me.cbo名簿登録日.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(378, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 131
        Me.Label2.Text = "投票区"
        '
        'txt投票区
        '
        Me.txt投票区.BackColor = System.Drawing.Color.White
        Me.txt投票区.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt投票区.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt投票区.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt投票区.Location = New System.Drawing.Point(440, 24)
        Me.txt投票区.MaxLength = 10
        Me.txt投票区.Name = "txt投票区"
        Me.txt投票区.Size = New System.Drawing.Size(70, 23)
        Me.txt投票区.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(528, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 132
        Me.Label3.Text = "簿冊"
        '
        'txt簿冊
        '
        Me.txt簿冊.BackColor = System.Drawing.Color.White
        Me.txt簿冊.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt簿冊.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt簿冊.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt簿冊.Location = New System.Drawing.Point(574, 24)
        Me.txt簿冊.MaxLength = 10
        Me.txt簿冊.Name = "txt簿冊"
        Me.txt簿冊.Size = New System.Drawing.Size(60, 23)
        Me.txt簿冊.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(652, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 133
        Me.Label4.Text = "頁"
        '
        'txt頁
        '
        Me.txt頁.BackColor = System.Drawing.Color.White
        Me.txt頁.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt頁.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt頁.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt頁.Location = New System.Drawing.Point(682, 24)
        Me.txt頁.MaxLength = 6
        Me.txt頁.Name = "txt頁"
        Me.txt頁.Size = New System.Drawing.Size(60, 23)
        Me.txt頁.TabIndex = 3
        Me.txt頁.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmd検索
        '
        Me.cmd検索.BackColor = System.Drawing.Color.White
        Me.cmd検索.BackgroundImage = My.Resources.Resources.管理ボタン背景_青044_
        Me.cmd検索.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd検索.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd検索.Enabled = False
        Me.cmd検索.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd検索.Image = My.Resources.Resources.検索小
        Me.cmd検索.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd検索.Location = New System.Drawing.Point(802, 16)
        Me.cmd検索.Name = "cmd検索"
        Me.cmd検索.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd検索.Size = New System.Drawing.Size(199, 44)
        Me.cmd検索.TabIndex = 4
        Me.cmd検索.Text = "名簿データを表示"
        Me.cmd検索.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd検索.UseVisualStyleBackColor = False
        '
        'lbl件数
        '
        Me.lbl件数.AutoSize = True
        Me.lbl件数.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl件数.Location = New System.Drawing.Point(16, 635)
        Me.lbl件数.Name = "lbl件数"
        Me.lbl件数.Size = New System.Drawing.Size(40, 16)
        Me.lbl件数.TabIndex = 134
        Me.lbl件数.Text = "0 件"
        '
        'cmd戻る
        '
        Me.cmd戻る.BackColor = System.Drawing.Color.White
        Me.cmd戻る.BackgroundImage = My.Resources.Resources.管理ボタン背景_青044_
        Me.cmd戻る.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd戻る.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd戻る.Image = My.Resources.Resources.戻る小
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd戻る.Location = New System.Drawing.Point(913, 621)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(88, 44)
        Me.cmd戻る.TabIndex = 6
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'frm名簿データ参照
        '
        Me.AcceptButton = Me.cmd検索
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1018, 679)
        Me.Controls.Add(Me.lbl件数)
        Me.Controls.Add(Me.cmd検索)
        Me.Controls.Add(Me.txt頁)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt簿冊)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt投票区)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbo名簿登録日)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd戻る)
        Me.Controls.Add(Me.elt名簿)
        Me.MaximizeBox = False
        Me.Name = "frm名簿データ参照"
        Me.Text = "名簿データ参照"
        CType(Me.elt名簿, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
