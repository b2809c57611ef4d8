Partial Class frmカレンダー
    Inherits EturanKanri.frmベース

    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。  
    ' コード エディタを使って変更しないでください。
    Private Sub InitializeComponent()
        Me.DateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.Calendar = New System.Windows.Forms.MonthCalendar
        Me.cmd選択 = New System.Windows.Forms.Button
        Me.cmdキャンセル = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'DateTimePicker
        '
        Me.DateTimePicker.CalendarForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.DateTimePicker.CalendarMonthBackground = System.Drawing.Color.White
        Me.DateTimePicker.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.DateTimePicker.CalendarTitleForeColor = System.Drawing.Color.White
        Me.DateTimePicker.CalendarTrailingForeColor = System.Drawing.Color.Silver
        Me.DateTimePicker.CustomFormat = "yyyy年  MMdd"
        Me.DateTimePicker.Enabled = False
        Me.DateTimePicker.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker.Location = New System.Drawing.Point(219, 2)
        Me.DateTimePicker.Name = "DateTimePicker"
        Me.DateTimePicker.ShowUpDown = True
        Me.DateTimePicker.Size = New System.Drawing.Size(129, 39)
        Me.DateTimePicker.TabIndex = 0
        Me.DateTimePicker.Visible = False
        '
        'Calendar
        '
        Me.Calendar.BackColor = System.Drawing.Color.White
        Me.Calendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Calendar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.Calendar.Location = New System.Drawing.Point(18, 18)
        Me.Calendar.MaxSelectionCount = 1
        Me.Calendar.Name = "Calendar"
        Me.Calendar.ShowToday = False
        Me.Calendar.TabIndex = 1
        Me.Calendar.TitleBackColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.Calendar.TitleForeColor = System.Drawing.Color.White
        Me.Calendar.TrailingForeColor = System.Drawing.Color.Silver
        '
        'cmd選択
        '
        Me.cmd選択.BackColor = System.Drawing.Color.White
        Me.cmd選択.BackgroundImage = My.Resources.Resources.管理ボタン背景_青033_
        Me.cmd選択.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd選択.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd選択.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmd選択.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd選択.Image = My.Resources.Resources.選択
        Me.cmd選択.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd選択.Location = New System.Drawing.Point(18, 388)
        Me.cmd選択.Name = "cmd選択"
        Me.cmd選択.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd選択.Size = New System.Drawing.Size(108, 33)
        Me.cmd選択.TabIndex = 2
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
        Me.cmdキャンセル.Location = New System.Drawing.Point(230, 388)
        Me.cmdキャンセル.Name = "cmdキャンセル"
        Me.cmdキャンセル.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdキャンセル.Size = New System.Drawing.Size(108, 33)
        Me.cmdキャンセル.TabIndex = 3
        Me.cmdキャンセル.Text = "  キャンセル"
        Me.cmdキャンセル.UseVisualStyleBackColor = False
        '
        'frmカレンダー
        '
        Me.AcceptButton = Me.cmd選択
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(360, 440)
        Me.Controls.Add(Me.DateTimePicker)
        Me.Controls.Add(Me.Calendar)
        Me.Controls.Add(Me.cmdキャンセル)
        Me.Controls.Add(Me.cmd選択)
        Me.MaximizeBox = False
        Me.Name = "frmカレンダー"
        Me.Text = "カレンダー"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd選択 As System.Windows.Forms.Button
    Friend WithEvents cmdキャンセル As System.Windows.Forms.Button
    Friend WithEvents Calendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents DateTimePicker As System.Windows.Forms.DateTimePicker
End Class
