<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm公示用帳票出力
    Inherits frmベース

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cmdカレンダー As System.Windows.Forms.Button
    Friend WithEvents txt公示日 As System.Windows.Forms.TextBox
    Friend WithEvents grp公示日 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDatName = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkPrint = New System.Windows.Forms.CheckBox
        Me.chkPreview = New System.Windows.Forms.CheckBox
        Me.chkSave = New System.Windows.Forms.CheckBox
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt公示日 = New System.Windows.Forms.TextBox
        Me.grp公示日 = New System.Windows.Forms.GroupBox
        Me.cmdカレンダー = New System.Windows.Forms.Button
        Me.cmdExec = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.grp公示日.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDatName
        '
        Me.lblDatName.AutoSize = True
        Me.lblDatName.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDatName.Location = New System.Drawing.Point(34, 12)
        Me.lblDatName.Name = "lblDatName"
        Me.lblDatName.Size = New System.Drawing.Size(66, 19)
        Me.lblDatName.TabIndex = 9
        Me.lblDatName.Text = "帳票名"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkPrint)
        Me.GroupBox1.Controls.Add(Me.chkPreview)
        Me.GroupBox1.Controls.Add(Me.chkSave)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(37, 115)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(363, 141)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "出力形式選択"
        '
        'chkPrint
        '
        Me.chkPrint.AutoSize = True
        Me.chkPrint.Location = New System.Drawing.Point(25, 68)
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.Size = New System.Drawing.Size(97, 19)
        Me.chkPrint.TabIndex = 4
        Me.chkPrint.Text = "帳票を印刷"
        Me.chkPrint.UseVisualStyleBackColor = True
        '
        'chkPreview
        '
        Me.chkPreview.AutoSize = True
        Me.chkPreview.Location = New System.Drawing.Point(25, 32)
        Me.chkPreview.Name = "chkPreview"
        Me.chkPreview.Size = New System.Drawing.Size(152, 19)
        Me.chkPreview.TabIndex = 3
        Me.chkPreview.Text = "帳票をプレビュー表示"
        Me.chkPreview.UseVisualStyleBackColor = True
        '
        'chkSave
        '
        Me.chkSave.AutoSize = True
        Me.chkSave.Location = New System.Drawing.Point(25, 102)
        Me.chkSave.Name = "chkSave"
        Me.chkSave.Size = New System.Drawing.Size(149, 19)
        Me.chkSave.TabIndex = 5
        Me.chkSave.Text = "Ｅｘｃｅｌファイルで保存"
        Me.chkSave.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(22, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 125
        Me.Label2.Text = "公示日"
        '
        'txt公示日
        '
        Me.txt公示日.BackColor = System.Drawing.Color.White
        Me.txt公示日.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt公示日.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt公示日.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt公示日.Location = New System.Drawing.Point(183, 22)
        Me.txt公示日.MaxLength = 15
        Me.txt公示日.Name = "txt公示日"
        Me.txt公示日.Size = New System.Drawing.Size(138, 23)
        Me.txt公示日.TabIndex = 1
        Me.txt公示日.Text = "平成19年12月13日"
        Me.txt公示日.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt公示日.WordWrap = False
        '
        'grp公示日
        '
        Me.grp公示日.Controls.Add(Me.txt公示日)
        Me.grp公示日.Controls.Add(Me.Label2)
        Me.grp公示日.Controls.Add(Me.cmdカレンダー)
        Me.grp公示日.Location = New System.Drawing.Point(37, 40)
        Me.grp公示日.Name = "grp公示日"
        Me.grp公示日.Size = New System.Drawing.Size(363, 61)
        Me.grp公示日.TabIndex = 126
        Me.grp公示日.TabStop = False
        Me.grp公示日.Visible = False
        '
        'cmdカレンダー
        '
        Me.cmdカレンダー.BackColor = System.Drawing.Color.White
        Me.cmdカレンダー.BackgroundImage = My.Resources.Resources.管理ボタン背景_水044_
        Me.cmdカレンダー.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdカレンダー.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdカレンダー.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdカレンダー.Image = My.Resources.Resources.カレンダー
        Me.cmdカレンダー.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdカレンダー.Location = New System.Drawing.Point(79, 11)
        Me.cmdカレンダー.Name = "cmdカレンダー"
        Me.cmdカレンダー.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー.Size = New System.Drawing.Size(98, 44)
        Me.cmdカレンダー.TabIndex = 0
        Me.cmdカレンダー.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー.UseVisualStyleBackColor = False
        '
        'cmdExec
        '
        Me.cmdExec.BackColor = System.Drawing.Color.White
        Me.cmdExec.BackgroundImage = My.Resources.Resources.管理ボタン背景_青045_
        Me.cmdExec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExec.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdExec.Image = My.Resources.Resources.プリンタ
        Me.cmdExec.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExec.Location = New System.Drawing.Point(37, 284)
        Me.cmdExec.Name = "cmdExec"
        Me.cmdExec.Size = New System.Drawing.Size(119, 45)
        Me.cmdExec.TabIndex = 6
        Me.cmdExec.Text = "    実行"
        Me.cmdExec.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.White
        Me.cmdExit.BackgroundImage = My.Resources.Resources.管理ボタン背景_青045_
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdExit.Image = My.Resources.Resources.戻る小
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(281, 284)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(119, 45)
        Me.cmdExit.TabIndex = 7
        Me.cmdExit.Text = "  戻る"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frm公示用帳票出力
        '
        Me.AcceptButton = Me.cmdExec
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(438, 360)
        Me.Controls.Add(Me.grp公示日)
        Me.Controls.Add(Me.lblDatName)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdExec)
        Me.MaximizeBox = False
        Me.Name = "frm公示用帳票出力"
        Me.Text = "帳票出力"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grp公示日.ResumeLayout(False)
        Me.grp公示日.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDatName As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPrint As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreview As System.Windows.Forms.CheckBox
    Friend WithEvents chkSave As System.Windows.Forms.CheckBox
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdExec As System.Windows.Forms.Button
    Friend WithEvents SaveDlg As SaveFileDialog
End Class
