<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComNewFeature
    Inherits ComControl.ComHimaSubFormA

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComNewFeature))
        Me.ComHimaPanel1 = New ComControl.ComHimaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chkAnnounce = New ComControl.ComHimaCheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.ComHimaPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 575)
        Me.pnlBottom.Size = New System.Drawing.Size(992, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(363, 17)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "ポップアップ閉じる"
        Me.btnClose.Location = New System.Drawing.Point(450, 16)
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        '
        'ComHimaPanel1
        '
        Me.ComHimaPanel1.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaPanel1.Controls.Add(Me.PictureBox1)
        Me.ComHimaPanel1.Location = New System.Drawing.Point(4, 38)
        Me.ComHimaPanel1.Name = "ComHimaPanel1"
        Me.ComHimaPanel1.Size = New System.Drawing.Size(992, 460)
        Me.ComHimaPanel1.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.hima2024_機能紹介ページ
        Me.PictureBox1.Location = New System.Drawing.Point(14, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(962, 460)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'chkAnnounce
        '
        Me.chkAnnounce.BackColor = System.Drawing.Color.Transparent
        Me.chkAnnounce.BoxImageName = "P_ONOFF_小"
        Me.chkAnnounce.Location = New System.Drawing.Point(376, 532)
        Me.chkAnnounce.Margin = New System.Windows.Forms.Padding(6)
        Me.chkAnnounce.Name = "chkAnnounce"
        Me.chkAnnounce.Size = New System.Drawing.Size(25, 20)
        Me.chkAnnounce.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(404, 530)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 27)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "今後この画面を表示しない"
        '
        'ComNewFeature
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 642)
        Me.Controls.Add(Me.ComHimaPanel1)
        Me.Controls.Add(Me.chkAnnounce)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ComNewFeature"
        Me.Text = "おすすめ機能紹介"
        Me.TitleString = "おすすめ機能紹介"
        Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.閉じる
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.chkAnnounce, 0)
        Me.Controls.SetChildIndex(Me.ComHimaPanel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ComHimaPanel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComHimaPanel1 As ComControl.ComHimaPanel
    Friend WithEvents chkAnnounce As ComControl.ComHimaCheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
