Partial Class frm表示範囲選択
    Inherits EturanKanri.frmベース

    Private Sub InitializeComponent()
        Me.lst範囲 = New System.Windows.Forms.CheckedListBox
        Me.cmd全選択 = New System.Windows.Forms.Button
        Me.cmd全解除 = New System.Windows.Forms.Button
        Me.cmd選択 = New System.Windows.Forms.Button
        Me.cmdキャンセル = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lst範囲
        '
        Me.lst範囲.CheckOnClick = True
        Me.lst範囲.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lst範囲.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.lst範囲.Location = New System.Drawing.Point(12, 12)
        Me.lst範囲.Name = "lst範囲"
        Me.lst範囲.Size = New System.Drawing.Size(336, 340)
        Me.lst範囲.TabIndex = 0
        '
        'cmd全選択
        '
        Me.cmd全選択.BackColor = System.Drawing.Color.White
        Me.cmd全選択.BackgroundImage = My.Resources.Resources.管理ボタン背景_水033_
        Me.cmd全選択.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd全選択.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd全選択.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd全選択.Location = New System.Drawing.Point(12, 360)
        Me.cmd全選択.Name = "cmd全選択"
        Me.cmd全選択.Size = New System.Drawing.Size(108, 33)
        Me.cmd全選択.TabIndex = 1
        Me.cmd全選択.Text = "全て選択"
        Me.cmd全選択.UseVisualStyleBackColor = False
        '
        'cmd全解除
        '
        Me.cmd全解除.BackColor = System.Drawing.Color.White
        Me.cmd全解除.BackgroundImage = My.Resources.Resources.管理ボタン背景_水033_
        Me.cmd全解除.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd全解除.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd全解除.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd全解除.Location = New System.Drawing.Point(126, 360)
        Me.cmd全解除.Name = "cmd全解除"
        Me.cmd全解除.Size = New System.Drawing.Size(108, 33)
        Me.cmd全解除.TabIndex = 2
        Me.cmd全解除.Text = "全て解除"
        Me.cmd全解除.UseVisualStyleBackColor = False
        '
        'cmd選択
        '
        Me.cmd選択.BackColor = System.Drawing.Color.White
        Me.cmd選択.BackgroundImage = My.Resources.Resources.管理ボタン背景_青033_
        Me.cmd選択.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd選択.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd選択.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd選択.Image = My.Resources.Resources.選択
        Me.cmd選択.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd選択.Location = New System.Drawing.Point(12, 404)
        Me.cmd選択.Name = "cmd選択"
        Me.cmd選択.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd選択.Size = New System.Drawing.Size(108, 33)
        Me.cmd選択.TabIndex = 3
        Me.cmd選択.Text = "     選択"
        Me.cmd選択.UseVisualStyleBackColor = False
        '
        'cmdキャンセル
        '
        Me.cmdキャンセル.BackColor = System.Drawing.Color.White
        Me.cmdキャンセル.BackgroundImage = My.Resources.Resources.管理ボタン背景_青033_
        Me.cmdキャンセル.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdキャンセル.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdキャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdキャンセル.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdキャンセル.Image = My.Resources.Resources.戻る小
        Me.cmdキャンセル.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdキャンセル.Location = New System.Drawing.Point(240, 404)
        Me.cmdキャンセル.Name = "cmdキャンセル"
        Me.cmdキャンセル.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdキャンセル.Size = New System.Drawing.Size(108, 33)
        Me.cmdキャンセル.TabIndex = 4
        Me.cmdキャンセル.Text = "  キャンセル"
        Me.cmdキャンセル.UseVisualStyleBackColor = False
        '
        'frm表示範囲選択
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.cmdキャンセル
        Me.ClientSize = New System.Drawing.Size(360, 450)
        Me.Controls.Add(Me.lst範囲)
        Me.Controls.Add(Me.cmd全選択)
        Me.Controls.Add(Me.cmd全解除)
        Me.Controls.Add(Me.cmd選択)
        Me.Controls.Add(Me.cmdキャンセル)
        Me.MaximizeBox = False
        Me.Name = "frm表示範囲選択"
        Me.Text = "表示範囲選択"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lst範囲 As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmd全選択 As System.Windows.Forms.Button
    Friend WithEvents cmd全解除 As System.Windows.Forms.Button
    Friend WithEvents cmd選択 As System.Windows.Forms.Button
    Friend WithEvents cmdキャンセル As System.Windows.Forms.Button
End Class
