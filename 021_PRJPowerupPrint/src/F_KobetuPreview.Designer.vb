<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_KobetuPreview
    Inherits ComControl.ComHimaSubFormA

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlPreview = New ComControl.ComHimaSubPanel()
        Me.lblJido = New System.Windows.Forms.Label()
        Me.lblChiryo = New System.Windows.Forms.Label()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.picImage = New System.Windows.Forms.PictureBox()
        Me.pnlBottom.SuspendLayout()
        Me.pnlPreview.SuspendLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 505)
        Me.pnlBottom.Size = New System.Drawing.Size(472, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(103, 16)
        Me.btnOK.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(256, 16)
        '
        'pnlPreview
        '
        Me.pnlPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlPreview.Controls.Add(Me.lblJido)
        Me.pnlPreview.Controls.Add(Me.lblChiryo)
        Me.pnlPreview.Controls.Add(Me.lblComment)
        Me.pnlPreview.Controls.Add(Me.picImage)
        Me.pnlPreview.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlPreview.Location = New System.Drawing.Point(4, 38)
        Me.pnlPreview.Name = "pnlPreview"
        Me.pnlPreview.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlPreview.Size = New System.Drawing.Size(472, 462)
        Me.pnlPreview.TabIndex = 0
        Me.pnlPreview.Title = "おすすめプリント"
        Me.pnlPreview.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.黄
        '
        'lblJido
        '
        Me.lblJido.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJido.Location = New System.Drawing.Point(20, 36)
        Me.lblJido.Name = "lblJido"
        Me.lblJido.Size = New System.Drawing.Size(432, 24)
        Me.lblJido.TabIndex = 0
        '
        'lblChiryo
        '
        Me.lblChiryo.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblChiryo.Location = New System.Drawing.Point(20, 62)
        Me.lblChiryo.Name = "lblChiryo"
        Me.lblChiryo.Size = New System.Drawing.Size(432, 24)
        Me.lblChiryo.TabIndex = 1
        '
        'lblComment
        '
        Me.lblComment.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment.Location = New System.Drawing.Point(20, 88)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(432, 44)
        Me.lblComment.TabIndex = 2
        '
        'picImage
        '
        Me.picImage.BackColor = System.Drawing.Color.White
        Me.picImage.Location = New System.Drawing.Point(20, 136)
        Me.picImage.Name = "picImage"
        Me.picImage.Size = New System.Drawing.Size(432, 312)
        Me.picImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picImage.TabIndex = 3
        Me.picImage.TabStop = False
        '
        'F_KobetuPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 572)
        Me.Controls.Add(Me.pnlPreview)
        Me.Name = "F_KobetuPreview"
        Me.Text = "おすすめプリントの詳細"
        Me.TitleString = "おすすめプリントの詳細"
        Me.Controls.SetChildIndex(Me.pnlPreview, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlPreview.ResumeLayout(False)
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlPreview As ComControl.ComHimaSubPanel
    Friend WithEvents lblJido As System.Windows.Forms.Label
    Friend WithEvents lblChiryo As System.Windows.Forms.Label
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents picImage As System.Windows.Forms.PictureBox
End Class
