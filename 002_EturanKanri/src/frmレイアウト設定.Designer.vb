<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmレイアウト設定
#Region "Windows フォーム デザイナで生成されたコード "
    Friend Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents elt項目 As GrapeCity.Win.ElTabelle.Sheet
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmd上へ As System.Windows.Forms.Button
    Friend WithEvents cmd下へ As System.Windows.Forms.Button
    Friend WithEvents cmd登録 As System.Windows.Forms.Button
    Friend WithEvents cmd戻る As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmレイアウト設定))
        Me.elt項目 = New GrapeCity.Win.ElTabelle.Sheet()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd上へ = New System.Windows.Forms.Button()
        Me.cmd下へ = New System.Windows.Forms.Button()
        Me.cmd登録 = New System.Windows.Forms.Button()
        Me.cmd戻る = New System.Windows.Forms.Button()
        CType(Me.elt項目, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'elt項目
        '
        Me.elt項目.Data = CType(resources.GetObject("elt項目.Data"), GrapeCity.Win.ElTabelle.SheetData)
        Me.elt項目.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.elt項目.Location = New System.Drawing.Point(13, 41)
        Me.elt項目.Name = "elt項目"
        Me.elt項目.Size = New System.Drawing.Size(400, 370)
        Me.elt項目.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(488, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "閲覧画面に表示する名簿の項目(上から表示する順)と幅(ピクセル)"
        '
        'cmd上へ
        '
        Me.cmd上へ.BackColor = System.Drawing.Color.White
        Me.cmd上へ.BackgroundImage = My.Resources.Resources.管理ボタン背景_水033_
        Me.cmd上へ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd上へ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd上へ.Enabled = False
        Me.cmd上へ.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd上へ.Location = New System.Drawing.Point(425, 41)
        Me.cmd上へ.Name = "cmd上へ"
        Me.cmd上へ.Size = New System.Drawing.Size(97, 33)
        Me.cmd上へ.TabIndex = 1
        Me.cmd上へ.Text = "▲ 上へ"
        Me.cmd上へ.UseVisualStyleBackColor = False
        '
        'cmd下へ
        '
        Me.cmd下へ.BackColor = System.Drawing.Color.White
        Me.cmd下へ.BackgroundImage = My.Resources.Resources.管理ボタン背景_水033_
        Me.cmd下へ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd下へ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd下へ.Enabled = False
        Me.cmd下へ.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd下へ.Location = New System.Drawing.Point(425, 80)
        Me.cmd下へ.Name = "cmd下へ"
        Me.cmd下へ.Size = New System.Drawing.Size(97, 33)
        Me.cmd下へ.TabIndex = 2
        Me.cmd下へ.Text = "▼ 下へ"
        Me.cmd下へ.UseVisualStyleBackColor = False
        '
        'cmd登録
        '
        Me.cmd登録.BackColor = System.Drawing.Color.White
        Me.cmd登録.BackgroundImage = My.Resources.Resources.管理ボタン背景_青033_
        Me.cmd登録.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd登録.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd登録.Enabled = False
        Me.cmd登録.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd登録.Image = My.Resources.Resources.更新
        Me.cmd登録.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd登録.Location = New System.Drawing.Point(13, 424)
        Me.cmd登録.Name = "cmd登録"
        Me.cmd登録.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd登録.Size = New System.Drawing.Size(97, 33)
        Me.cmd登録.TabIndex = 3
        Me.cmd登録.Text = "      登録"
        Me.cmd登録.UseVisualStyleBackColor = False
        '
        'cmd戻る
        '
        Me.cmd戻る.BackColor = System.Drawing.Color.White
        Me.cmd戻る.BackgroundImage = My.Resources.Resources.管理ボタン背景_青033_
        Me.cmd戻る.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd戻る.CausesValidation = False
        Me.cmd戻る.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd戻る.Image = My.Resources.Resources.戻る小
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd戻る.Location = New System.Drawing.Point(425, 424)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(97, 33)
        Me.cmd戻る.TabIndex = 4
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'frmレイアウト設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.cmd戻る
        Me.ClientSize = New System.Drawing.Size(535, 470)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.elt項目)
        Me.Controls.Add(Me.cmd上へ)
        Me.Controls.Add(Me.cmd下へ)
        Me.Controls.Add(Me.cmd登録)
        Me.Controls.Add(Me.cmd戻る)
        Me.MaximizeBox = False
        Me.Name = "frmレイアウト設定"
        Me.Text = "レイアウト設定"
        CType(Me.elt項目, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
