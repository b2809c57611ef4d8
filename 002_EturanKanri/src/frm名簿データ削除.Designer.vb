Partial Class frm名簿データ削除
    Inherits EturanKanri.frmベース

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbo名簿登録日 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cmd削除 As System.Windows.Forms.Button
    Public WithEvents cmd戻る As System.Windows.Forms.Button
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbo名簿登録日 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmd削除 = New System.Windows.Forms.Button()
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
        Me.Label1.Text = "削除する名簿"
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
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(380, 13)
        Me.Label2.TabIndex = 131
        Me.Label2.Text = "※ 名簿の選挙人と名簿登録状況を削除します。閲覧ログは削除しません。"
        '
        'cmd削除
        '
        Me.cmd削除.BackColor = System.Drawing.Color.White
        Me.cmd削除.BackgroundImage = My.Resources.Resources.管理ボタン背景_青044_
        Me.cmd削除.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd削除.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd削除.Enabled = False
        Me.cmd削除.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd削除.Image = My.Resources.Resources._stop
        Me.cmd削除.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd削除.Location = New System.Drawing.Point(20, 110)
        Me.cmd削除.Name = "cmd削除"
        Me.cmd削除.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd削除.Size = New System.Drawing.Size(193, 44)
        Me.cmd削除.TabIndex = 1
        Me.cmd削除.Text = "     名簿データ削除"
        Me.cmd削除.UseVisualStyleBackColor = False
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
        Me.cmd戻る.Location = New System.Drawing.Point(452, 110)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(88, 44)
        Me.cmd戻る.TabIndex = 2
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'frm名簿データ削除
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(560, 172)
        Me.Controls.Add(Me.cmd戻る)
        Me.Controls.Add(Me.cmd削除)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbo名簿登録日)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "frm名簿データ削除"
        Me.Text = "名簿データ削除"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
