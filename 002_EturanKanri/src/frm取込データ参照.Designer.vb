<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm取込データ参照
    Inherits EturanKanri.frmベース

    Private Sub InitializeComponent()
        Me.lbl状態 = New System.Windows.Forms.Label()
        Me.lbl件数 = New System.Windows.Forms.Label()
        Me.dgv取込データ = New System.Windows.Forms.DataGridView()
        Me.cmd中止 = New System.Windows.Forms.Button()
        Me.cmd閉じる = New System.Windows.Forms.Button()
        CType(Me.dgv取込データ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl状態
        '
        Me.lbl状態.AutoSize = True
        Me.lbl状態.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.lbl状態.Location = New System.Drawing.Point(12, 12)
        Me.lbl状態.Name = "lbl状態"
        '
        'lbl件数
        '
        Me.lbl件数.AutoSize = True
        Me.lbl件数.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.lbl件数.Location = New System.Drawing.Point(12, 40)
        Me.lbl件数.Name = "lbl件数"
        '
        'dgv取込データ
        '
        Me.dgv取込データ.AllowUserToAddRows = False
        Me.dgv取込データ.AllowUserToDeleteRows = False
        Me.dgv取込データ.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgv取込データ.BackgroundColor = System.Drawing.Color.White
        Me.dgv取込データ.Location = New System.Drawing.Point(12, 66)
        Me.dgv取込データ.Name = "dgv取込データ"
        Me.dgv取込データ.ReadOnly = True
        Me.dgv取込データ.RowHeadersVisible = False
        Me.dgv取込データ.Size = New System.Drawing.Size(876, 440)
        Me.dgv取込データ.TabIndex = 0
        '
        'cmd中止
        '
        Me.cmd中止.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmd中止.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.cmd中止.Location = New System.Drawing.Point(680, 12)
        Me.cmd中止.Name = "cmd中止"
        Me.cmd中止.Size = New System.Drawing.Size(100, 44)
        Me.cmd中止.TabIndex = 1
        Me.cmd中止.Text = "中止"
        '
        'cmd閉じる
        '
        Me.cmd閉じる.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmd閉じる.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.cmd閉じる.Location = New System.Drawing.Point(788, 12)
        Me.cmd閉じる.Name = "cmd閉じる"
        Me.cmd閉じる.Size = New System.Drawing.Size(100, 44)
        Me.cmd閉じる.TabIndex = 2
        Me.cmd閉じる.Text = "閉じる"
        '
        'frm取込データ参照
        '
        Me.ClientSize = New System.Drawing.Size(900, 518)
        Me.Controls.Add(Me.lbl状態)
        Me.Controls.Add(Me.lbl件数)
        Me.Controls.Add(Me.dgv取込データ)
        Me.Controls.Add(Me.cmd中止)
        Me.Controls.Add(Me.cmd閉じる)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MinimizeBox = False
        Me.Name = "frm取込データ参照"
        Me.Text = "取込データ参照"
        CType(Me.dgv取込データ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lbl状態 As System.Windows.Forms.Label
    Friend WithEvents lbl件数 As System.Windows.Forms.Label
    Friend WithEvents dgv取込データ As System.Windows.Forms.DataGridView
    Friend WithEvents cmd中止 As System.Windows.Forms.Button
    Friend WithEvents cmd閉じる As System.Windows.Forms.Button
End Class
