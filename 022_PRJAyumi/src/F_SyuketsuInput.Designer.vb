<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SyuketsuInput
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
        Me.pnlFnc = New ComControl.ComHimaSubPanel()
        Me.lblJido = New System.Windows.Forms.Label()
        Me.lblJnichi = New System.Windows.Forms.Label()
        Me.numJnichi = New System.Windows.Forms.NumericUpDown()
        Me.lblTeishi = New System.Windows.Forms.Label()
        Me.numTeishi = New System.Windows.Forms.NumericUpDown()
        Me.lblKibiki = New System.Windows.Forms.Label()
        Me.numKibiki = New System.Windows.Forms.NumericUpDown()
        Me.lblByouki = New System.Windows.Forms.Label()
        Me.numByouki = New System.Windows.Forms.NumericUpDown()
        Me.lblJiko = New System.Windows.Forms.Label()
        Me.numJiko = New System.Windows.Forms.NumericUpDown()
        Me.pnlBottom.SuspendLayout()
        Me.pnlFnc.SuspendLayout()
        CType(Me.numJnichi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTeishi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numKibiki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numByouki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numJiko, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 239)
        Me.pnlBottom.Size = New System.Drawing.Size(500, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(113, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(267, 16)
        '
        'pnlFnc
        '
        Me.pnlFnc.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc.Controls.Add(Me.lblJido)
        Me.pnlFnc.Controls.Add(Me.lblJnichi)
        Me.pnlFnc.Controls.Add(Me.numJnichi)
        Me.pnlFnc.Controls.Add(Me.lblTeishi)
        Me.pnlFnc.Controls.Add(Me.numTeishi)
        Me.pnlFnc.Controls.Add(Me.lblKibiki)
        Me.pnlFnc.Controls.Add(Me.numKibiki)
        Me.pnlFnc.Controls.Add(Me.lblByouki)
        Me.pnlFnc.Controls.Add(Me.numByouki)
        Me.pnlFnc.Controls.Add(Me.lblJiko)
        Me.pnlFnc.Controls.Add(Me.numJiko)
        Me.pnlFnc.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc.Location = New System.Drawing.Point(4, 39)
        Me.pnlFnc.Name = "pnlFnc"
        Me.pnlFnc.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc.Size = New System.Drawing.Size(500, 194)
        Me.pnlFnc.TabIndex = 0
        Me.pnlFnc.Title = "出欠の入力"
        Me.pnlFnc.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.ベージュ
        '
        'lblJido
        '
        Me.lblJido.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblJido.Location = New System.Drawing.Point(31, 38)
        Me.lblJido.Name = "lblJido"
        Me.lblJido.Size = New System.Drawing.Size(437, 20)
        Me.lblJido.TabIndex = 0
        '
        'lblJnichi
        '
        Me.lblJnichi.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblJnichi.Location = New System.Drawing.Point(31, 64)
        Me.lblJnichi.Name = "lblJnichi"
        Me.lblJnichi.Size = New System.Drawing.Size(120, 22)
        Me.lblJnichi.TabIndex = 1
        Me.lblJnichi.Text = "授業日数"
        Me.lblJnichi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numJnichi
        '
        Me.numJnichi.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.numJnichi.Location = New System.Drawing.Point(160, 64)
        Me.numJnichi.Maximum = New Decimal(New Integer() {366, 0, 0, 0})
        Me.numJnichi.Name = "numJnichi"
        Me.numJnichi.Size = New System.Drawing.Size(80, 22)
        Me.numJnichi.TabIndex = 2
        '
        'lblTeishi
        '
        Me.lblTeishi.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblTeishi.Location = New System.Drawing.Point(31, 89)
        Me.lblTeishi.Name = "lblTeishi"
        Me.lblTeishi.Size = New System.Drawing.Size(120, 22)
        Me.lblTeishi.TabIndex = 3
        Me.lblTeishi.Text = "出席停止"
        Me.lblTeishi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numTeishi
        '
        Me.numTeishi.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.numTeishi.Location = New System.Drawing.Point(160, 89)
        Me.numTeishi.Maximum = New Decimal(New Integer() {366, 0, 0, 0})
        Me.numTeishi.Name = "numTeishi"
        Me.numTeishi.Size = New System.Drawing.Size(80, 22)
        Me.numTeishi.TabIndex = 4
        '
        'lblKibiki
        '
        Me.lblKibiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblKibiki.Location = New System.Drawing.Point(31, 114)
        Me.lblKibiki.Name = "lblKibiki"
        Me.lblKibiki.Size = New System.Drawing.Size(120, 22)
        Me.lblKibiki.TabIndex = 5
        Me.lblKibiki.Text = "忌引"
        Me.lblKibiki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numKibiki
        '
        Me.numKibiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.numKibiki.Location = New System.Drawing.Point(160, 114)
        Me.numKibiki.Maximum = New Decimal(New Integer() {366, 0, 0, 0})
        Me.numKibiki.Name = "numKibiki"
        Me.numKibiki.Size = New System.Drawing.Size(80, 22)
        Me.numKibiki.TabIndex = 6
        '
        'lblByouki
        '
        Me.lblByouki.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblByouki.Location = New System.Drawing.Point(31, 139)
        Me.lblByouki.Name = "lblByouki"
        Me.lblByouki.Size = New System.Drawing.Size(120, 22)
        Me.lblByouki.TabIndex = 7
        Me.lblByouki.Text = "病気欠席"
        Me.lblByouki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numByouki
        '
        Me.numByouki.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.numByouki.Location = New System.Drawing.Point(160, 139)
        Me.numByouki.Maximum = New Decimal(New Integer() {366, 0, 0, 0})
        Me.numByouki.Name = "numByouki"
        Me.numByouki.Size = New System.Drawing.Size(80, 22)
        Me.numByouki.TabIndex = 8
        '
        'lblJiko
        '
        Me.lblJiko.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblJiko.Location = New System.Drawing.Point(31, 164)
        Me.lblJiko.Name = "lblJiko"
        Me.lblJiko.Size = New System.Drawing.Size(120, 22)
        Me.lblJiko.TabIndex = 9
        Me.lblJiko.Text = "事故欠席"
        Me.lblJiko.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numJiko
        '
        Me.numJiko.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.numJiko.Location = New System.Drawing.Point(160, 164)
        Me.numJiko.Maximum = New Decimal(New Integer() {366, 0, 0, 0})
        Me.numJiko.Name = "numJiko"
        Me.numJiko.Size = New System.Drawing.Size(80, 22)
        Me.numJiko.TabIndex = 10
        '
        'F_SyuketsuInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(508, 307)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFnc)
        Me.Name = "F_SyuketsuInput"
        Me.ShowIcon = False
        Me.Text = "出欠の入力"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.ベージュ
        Me.TitleString = "出欠の入力"
        Me.Controls.SetChildIndex(Me.pnlFnc, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        CType(Me.numJnichi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTeishi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numKibiki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numByouki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numJiko, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlFnc.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFnc As ComControl.ComHimaSubPanel
    Friend WithEvents lblJido As System.Windows.Forms.Label
    Friend WithEvents lblJnichi As System.Windows.Forms.Label
    Friend WithEvents numJnichi As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTeishi As System.Windows.Forms.Label
    Friend WithEvents numTeishi As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblKibiki As System.Windows.Forms.Label
    Friend WithEvents numKibiki As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblByouki As System.Windows.Forms.Label
    Friend WithEvents numByouki As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblJiko As System.Windows.Forms.Label
    Friend WithEvents numJiko As System.Windows.Forms.NumericUpDown
End Class
