<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ImagePreview
    Inherits System.Windows.Forms.Form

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblJido = New System.Windows.Forms.Label()
        Me.txtView = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(8, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(820, 20)
        Me.lblTitle.TabIndex = 0
        '
        'lblJido
        '
        Me.lblJido.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lblJido.Location = New System.Drawing.Point(8, 28)
        Me.lblJido.Name = "lblJido"
        Me.lblJido.Size = New System.Drawing.Size(820, 18)
        Me.lblJido.TabIndex = 1
        '
        'txtView
        '
        Me.txtView.BackColor = System.Drawing.Color.White
        Me.txtView.Font = New System.Drawing.Font("ＭＳ 明朝", 10.5!)
        Me.txtView.Location = New System.Drawing.Point(8, 50)
        Me.txtView.Multiline = True
        Me.txtView.Name = "txtView"
        Me.txtView.ReadOnly = True
        Me.txtView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtView.Size = New System.Drawing.Size(820, 200)
        Me.txtView.TabIndex = 2
        Me.txtView.TabStop = False
        '
        'F_ImagePreview
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(836, 258)
        Me.Controls.Add(Me.txtView)
        Me.Controls.Add(Me.lblJido)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_ImagePreview"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "イメージプレビュー"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblJido As System.Windows.Forms.Label
    Friend WithEvents txtView As System.Windows.Forms.TextBox
End Class
