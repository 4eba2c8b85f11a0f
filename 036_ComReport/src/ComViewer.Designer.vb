<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComViewer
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
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlTool = New System.Windows.Forms.Panel()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlView = New System.Windows.Forms.Panel()
        Me.picPage = New System.Windows.Forms.PictureBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.pnlTool.SuspendLayout()
        Me.pnlView.SuspendLayout()
        CType(Me.picPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTool
        '
        Me.pnlTool.Controls.Add(Me.btnPrint)
        Me.pnlTool.Controls.Add(Me.btnPrev)
        Me.pnlTool.Controls.Add(Me.lblPage)
        Me.pnlTool.Controls.Add(Me.btnNext)
        Me.pnlTool.Controls.Add(Me.btnClose)
        Me.pnlTool.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTool.Location = New System.Drawing.Point(0, 0)
        Me.pnlTool.Name = "pnlTool"
        Me.pnlTool.Size = New System.Drawing.Size(1008, 44)
        Me.pnlTool.TabIndex = 0
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(8, 8)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(90, 28)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.Text = "印刷"
        '
        'btnPrev
        '
        Me.btnPrev.Location = New System.Drawing.Point(120, 8)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(90, 28)
        Me.btnPrev.TabIndex = 1
        Me.btnPrev.Text = "前のページ"
        '
        'lblPage
        '
        Me.lblPage.Location = New System.Drawing.Point(214, 8)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(80, 28)
        Me.lblPage.TabIndex = 2
        Me.lblPage.Text = "0 / 0"
        Me.lblPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(298, 8)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(90, 28)
        Me.btnNext.TabIndex = 3
        Me.btnNext.Text = "次のページ"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(410, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 28)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "閉じる"
        '
        'pnlView
        '
        Me.pnlView.AutoScroll = True
        Me.pnlView.BackColor = System.Drawing.Color.DimGray
        Me.pnlView.Controls.Add(Me.picPage)
        Me.pnlView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlView.Location = New System.Drawing.Point(0, 44)
        Me.pnlView.Name = "pnlView"
        Me.pnlView.Size = New System.Drawing.Size(1008, 686)
        Me.pnlView.TabIndex = 1
        '
        'picPage
        '
        Me.picPage.BackColor = System.Drawing.Color.White
        Me.picPage.Location = New System.Drawing.Point(16, 16)
        Me.picPage.Name = "picPage"
        Me.picPage.Size = New System.Drawing.Size(794, 1123)
        Me.picPage.TabIndex = 0
        Me.picPage.TabStop = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'ComViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 730)
        Me.Controls.Add(Me.pnlView)
        Me.Controls.Add(Me.pnlTool)
        Me.MinimizeBox = False
        Me.Name = "ComViewer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "印刷プレビュー"
        Me.pnlTool.ResumeLayout(False)
        Me.pnlView.ResumeLayout(False)
        CType(Me.picPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTool As System.Windows.Forms.Panel
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnlView As System.Windows.Forms.Panel
    Friend WithEvents picPage As System.Windows.Forms.PictureBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
End Class
