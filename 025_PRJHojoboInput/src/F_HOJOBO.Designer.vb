<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_HOJOBO
    Inherits ComControl.ComHimaFormC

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTangen = New System.Windows.Forms.Label()
        Me.cmbTangen = New ComControl.ComClassicComboBox()
        Me.lblKanten = New System.Windows.Forms.Label()
        Me.cmbKanten = New ComControl.ComClassicComboBox()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnInputAll = New ComControl.ComHimaButton()
        Me.btnMatchTangen = New ComControl.ComHimaButton()
        Me.btnSetteiHojobo = New ComControl.ComHimaButton()
        Me.btnSheet1 = New ComControl.ComHimaButton()
        Me.btnSheet2 = New ComControl.ComHimaButton()
        Me.pnlRight.SuspendLayout()
        Me.pnlFill.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.btnInputAll)
        Me.pnlRight.Controls.Add(Me.btnMatchTangen)
        Me.pnlRight.Controls.Add(Me.btnSetteiHojobo)
        Me.pnlRight.Controls.Add(Me.btnSheet1)
        Me.pnlRight.Controls.Add(Me.btnSheet2)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.lblTangen)
        Me.pnlFill.Controls.Add(Me.cmbTangen)
        Me.pnlFill.Controls.Add(Me.lblKanten)
        Me.pnlFill.Controls.Add(Me.cmbKanten)
        Me.pnlFill.Controls.Add(Me.FpSpread1)
        '
        'lblTangen
        '
        Me.lblTangen.AutoSize = True
        Me.lblTangen.BackColor = System.Drawing.Color.Transparent
        Me.lblTangen.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTangen.Location = New System.Drawing.Point(10, 12)
        Me.lblTangen.Name = "lblTangen"
        Me.lblTangen.Text = "単元"
        '
        'cmbTangen
        '
        Me.cmbTangen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTangen.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.cmbTangen.Location = New System.Drawing.Point(60, 8)
        Me.cmbTangen.Name = "cmbTangen"
        Me.cmbTangen.Size = New System.Drawing.Size(360, 24)
        Me.cmbTangen.TabIndex = 0
        '
        'lblKanten
        '
        Me.lblKanten.AutoSize = True
        Me.lblKanten.BackColor = System.Drawing.Color.Transparent
        Me.lblKanten.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblKanten.Location = New System.Drawing.Point(440, 12)
        Me.lblKanten.Name = "lblKanten"
        Me.lblKanten.Text = "観点"
        '
        'cmbKanten
        '
        Me.cmbKanten.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKanten.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.cmbKanten.Location = New System.Drawing.Point(490, 8)
        Me.cmbKanten.Name = "cmbKanten"
        Me.cmbKanten.Size = New System.Drawing.Size(240, 24)
        Me.cmbKanten.TabIndex = 1
        '
        'FpSpread1
        '
        Me.FpSpread1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FpSpread1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.DownKeyAction = ComSpread.ComSpread.移動方向.下折返し
        Me.FpSpread1.EnterKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.LeftKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpread1.Location = New System.Drawing.Point(3, 40)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.RightKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpread1.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左折返し
        Me.FpSpread1.TabKeyAction = ComSpread.ComSpread.移動方向.右折返し
        Me.FpSpread1.UpKeyAction = ComSpread.ComSpread.移動方向.上折返し
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.Size = New System.Drawing.Size(868, 516)
        Me.FpSpread1.TabIndex = 2
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ColumnCount = 0
        Me.FpSpread1_Sheet1.RowCount = 0
        '
        'btnInputAll
        '
        Me.btnInputAll.BackColor = System.Drawing.Color.Transparent
        Me.btnInputAll.ImageName = "B_一括入力"
        Me.btnInputAll.Location = New System.Drawing.Point(14, 0)
        Me.btnInputAll.Name = "btnInputAll"
        Me.btnInputAll.Size = New System.Drawing.Size(185, 33)
        Me.btnInputAll.TabIndex = 0
        '
        'btnMatchTangen
        '
        Me.btnMatchTangen.BackColor = System.Drawing.Color.Transparent
        Me.btnMatchTangen.Caption = "前年度の評価項目の読込"
        Me.btnMatchTangen.Font = New System.Drawing.Font("メイリオ", 8.5!, System.Drawing.FontStyle.Bold)
        Me.btnMatchTangen.ForeColor = System.Drawing.Color.White
        Me.btnMatchTangen.ImageName = "B_blue"
        Me.btnMatchTangen.Location = New System.Drawing.Point(14, 43)
        Me.btnMatchTangen.Name = "btnMatchTangen"
        Me.btnMatchTangen.Size = New System.Drawing.Size(185, 33)
        Me.btnMatchTangen.TabIndex = 1
        '
        'btnSetteiHojobo
        '
        Me.btnSetteiHojobo.BackColor = System.Drawing.Color.Transparent
        Me.btnSetteiHojobo.ImageName = "補助簿の設定"
        Me.btnSetteiHojobo.Location = New System.Drawing.Point(14, 86)
        Me.btnSetteiHojobo.Name = "btnSetteiHojobo"
        Me.btnSetteiHojobo.Size = New System.Drawing.Size(185, 33)
        Me.btnSetteiHojobo.TabIndex = 2
        '
        'btnSheet1
        '
        Me.btnSheet1.BackColor = System.Drawing.Color.Transparent
        Me.btnSheet1.Caption = "補助簿一覧【観点別】"
        Me.btnSheet1.Font = New System.Drawing.Font("メイリオ", 8.5!, System.Drawing.FontStyle.Bold)
        Me.btnSheet1.ForeColor = System.Drawing.Color.White
        Me.btnSheet1.ImageName = "B_blue"
        Me.btnSheet1.Location = New System.Drawing.Point(14, 129)
        Me.btnSheet1.Name = "btnSheet1"
        Me.btnSheet1.Size = New System.Drawing.Size(185, 33)
        Me.btnSheet1.TabIndex = 3
        '
        'btnSheet2
        '
        Me.btnSheet2.BackColor = System.Drawing.Color.Transparent
        Me.btnSheet2.Caption = "補助簿一覧【単元別】"
        Me.btnSheet2.Font = New System.Drawing.Font("メイリオ", 8.5!, System.Drawing.FontStyle.Bold)
        Me.btnSheet2.ForeColor = System.Drawing.Color.White
        Me.btnSheet2.ImageName = "B_blue"
        Me.btnSheet2.Location = New System.Drawing.Point(14, 172)
        Me.btnSheet2.Name = "btnSheet2"
        Me.btnSheet2.Size = New System.Drawing.Size(185, 33)
        Me.btnSheet2.TabIndex = 4
        '
        'F_HOJOBO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.EXCELボタン = False
        Me.Name = "F_HOJOBO"
        Me.Title = "補助簿入力"
        Me.キャンセルボタン = True
        Me.キャンセルボタン種類 = ComControl.ComHimaFormB.キャンセル種類.上書保存
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.なし
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.登録して戻る
        Me.pnlRight.ResumeLayout(False)
        Me.pnlFill.ResumeLayout(False)
        Me.pnlFill.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTangen As System.Windows.Forms.Label
    Friend WithEvents cmbTangen As ComControl.ComClassicComboBox
    Friend WithEvents lblKanten As System.Windows.Forms.Label
    Friend WithEvents cmbKanten As ComControl.ComClassicComboBox
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnInputAll As ComControl.ComHimaButton
    Friend WithEvents btnMatchTangen As ComControl.ComHimaButton
    Friend WithEvents btnSetteiHojobo As ComControl.ComHimaButton
    Friend WithEvents btnSheet1 As ComControl.ComHimaButton
    Friend WithEvents btnSheet2 As ComControl.ComHimaButton
End Class
