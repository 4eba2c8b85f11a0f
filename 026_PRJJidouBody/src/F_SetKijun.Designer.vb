<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SetKijun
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
        Me.components = New System.ComponentModel.Container()
        Dim Spin8 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin7 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin6 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin5 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Me.pnlJido = New ComControl.ComHimaSubPanel()
        Me.txtUpperD = New ComControl.ComNumber()
        Me.txtUpperC = New ComControl.ComNumber()
        Me.txtUpperB = New ComControl.ComNumber()
        Me.txtUpperA = New ComControl.ComNumber()
        Me.lblUpperE = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblUpperB = New System.Windows.Forms.Label()
        Me.lblUpperC = New System.Windows.Forms.Label()
        Me.lblUpperD = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.pnlJido.SuspendLayout()
        CType(Me.txtUpperD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpperC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpperB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpperA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 226)
        Me.pnlBottom.Size = New System.Drawing.Size(300, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(32, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(154, 16)
        '
        'pnlJido
        '
        Me.pnlJido.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlJido.Controls.Add(Me.txtUpperD)
        Me.pnlJido.Controls.Add(Me.txtUpperC)
        Me.pnlJido.Controls.Add(Me.txtUpperB)
        Me.pnlJido.Controls.Add(Me.txtUpperA)
        Me.pnlJido.Controls.Add(Me.lblUpperE)
        Me.pnlJido.Controls.Add(Me.Label11)
        Me.pnlJido.Controls.Add(Me.Label13)
        Me.pnlJido.Controls.Add(Me.Label14)
        Me.pnlJido.Controls.Add(Me.Label10)
        Me.pnlJido.Controls.Add(Me.Label9)
        Me.pnlJido.Controls.Add(Me.lblUpperB)
        Me.pnlJido.Controls.Add(Me.lblUpperC)
        Me.pnlJido.Controls.Add(Me.lblUpperD)
        Me.pnlJido.Controls.Add(Me.Label5)
        Me.pnlJido.Controls.Add(Me.Label4)
        Me.pnlJido.Controls.Add(Me.Label3)
        Me.pnlJido.Controls.Add(Me.Label2)
        Me.pnlJido.Controls.Add(Me.Label1)
        Me.pnlJido.Controls.Add(Me.Label12)
        Me.pnlJido.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlJido.Location = New System.Drawing.Point(4, 30)
        Me.pnlJido.Name = "pnlJido"
        Me.pnlJido.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlJido.Size = New System.Drawing.Size(300, 190)
        Me.pnlJido.TabIndex = 0
        Me.pnlJido.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.Blue
        '
        'txtUpperD
        '
        Me.txtUpperD.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtUpperD.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.SpinToMin
        Me.txtUpperD.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtUpperD.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Left, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtUpperD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtUpperD.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtUpperD.HighlightText = True
        Me.txtUpperD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUpperD.Location = New System.Drawing.Point(96, 132)
        Me.txtUpperD.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtUpperD.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUpperD.MoveType = ComControl.ComNumber.遷移タイプ.Tabキー
        Me.txtUpperD.Name = "txtUpperD"
        Me.txtUpperD.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUpperD.Size = New System.Drawing.Size(49, 26)
        Spin8.Enabled = False
        Me.txtUpperD.Spin = Spin8
        Me.txtUpperD.TabIndex = 3
        Me.txtUpperD.TagSave = False
        Me.txtUpperD.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtUpperD.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtUpperD.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUpperD.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.None
        '
        'txtUpperC
        '
        Me.txtUpperC.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtUpperC.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.SpinToMin
        Me.txtUpperC.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtUpperC.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Left, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtUpperC.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtUpperC.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtUpperC.HighlightText = True
        Me.txtUpperC.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUpperC.Location = New System.Drawing.Point(96, 104)
        Me.txtUpperC.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtUpperC.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUpperC.MoveType = ComControl.ComNumber.遷移タイプ.Tabキー
        Me.txtUpperC.Name = "txtUpperC"
        Me.txtUpperC.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUpperC.Size = New System.Drawing.Size(49, 26)
        Spin7.Enabled = False
        Me.txtUpperC.Spin = Spin7
        Me.txtUpperC.TabIndex = 2
        Me.txtUpperC.TagSave = False
        Me.txtUpperC.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtUpperC.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtUpperC.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUpperC.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.None
        '
        'txtUpperB
        '
        Me.txtUpperB.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtUpperB.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.SpinToMin
        Me.txtUpperB.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtUpperB.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Left, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtUpperB.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtUpperB.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtUpperB.HighlightText = True
        Me.txtUpperB.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUpperB.Location = New System.Drawing.Point(96, 76)
        Me.txtUpperB.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtUpperB.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUpperB.MoveType = ComControl.ComNumber.遷移タイプ.Tabキー
        Me.txtUpperB.Name = "txtUpperB"
        Me.txtUpperB.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUpperB.Size = New System.Drawing.Size(49, 26)
        Spin6.Enabled = False
        Me.txtUpperB.Spin = Spin6
        Me.txtUpperB.TabIndex = 1
        Me.txtUpperB.TagSave = False
        Me.txtUpperB.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtUpperB.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtUpperB.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUpperB.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.None
        '
        'txtUpperA
        '
        Me.txtUpperA.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtUpperA.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.SpinToMin
        Me.txtUpperA.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtUpperA.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Left, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtUpperA.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtUpperA.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtUpperA.HighlightText = True
        Me.txtUpperA.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUpperA.Location = New System.Drawing.Point(96, 48)
        Me.txtUpperA.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtUpperA.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUpperA.MoveType = ComControl.ComNumber.遷移タイプ.Tabキー
        Me.txtUpperA.Name = "txtUpperA"
        Me.txtUpperA.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUpperA.Size = New System.Drawing.Size(90, 26)
        Spin5.Enabled = False
        Me.txtUpperA.Spin = Spin5
        Me.txtUpperA.TabIndex = 0
        Me.txtUpperA.TagSave = False
        Me.txtUpperA.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtUpperA.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtUpperA.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUpperA.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.None
        '
        'lblUpperE
        '
        Me.lblUpperE.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUpperE.Location = New System.Drawing.Point(96, 161)
        Me.lblUpperE.Name = "lblUpperE"
        Me.lblUpperE.Size = New System.Drawing.Size(90, 24)
        Me.lblUpperE.TabIndex = 105
        Me.lblUpperE.Text = "21"
        Me.lblUpperE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(151, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 24)
        Me.Label11.TabIndex = 104
        Me.Label11.Text = "～"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(151, 102)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 26)
        Me.Label13.TabIndex = 103
        Me.Label13.Text = "～"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(151, 132)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 24)
        Me.Label14.TabIndex = 102
        Me.Label14.Text = "～"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(93, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(149, 26)
        Me.Label10.TabIndex = 101
        Me.Label10.Text = "得点"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(192, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 24)
        Me.Label9.TabIndex = 100
        Me.Label9.Text = "以上"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUpperB
        '
        Me.lblUpperB.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUpperB.Location = New System.Drawing.Point(192, 76)
        Me.lblUpperB.Name = "lblUpperB"
        Me.lblUpperB.Size = New System.Drawing.Size(50, 24)
        Me.lblUpperB.TabIndex = 99
        Me.lblUpperB.Text = "38"
        Me.lblUpperB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUpperC
        '
        Me.lblUpperC.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUpperC.Location = New System.Drawing.Point(192, 102)
        Me.lblUpperC.Name = "lblUpperC"
        Me.lblUpperC.Size = New System.Drawing.Size(50, 26)
        Me.lblUpperC.TabIndex = 98
        Me.lblUpperC.Text = "32"
        Me.lblUpperC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUpperD
        '
        Me.lblUpperD.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUpperD.Location = New System.Drawing.Point(192, 132)
        Me.lblUpperD.Name = "lblUpperD"
        Me.lblUpperD.Size = New System.Drawing.Size(50, 24)
        Me.lblUpperD.TabIndex = 97
        Me.lblUpperD.Text = "26"
        Me.lblUpperD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(192, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 26)
        Me.Label5.TabIndex = 96
        Me.Label5.Text = "以下"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(51, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 26)
        Me.Label4.TabIndex = 95
        Me.Label4.Text = "Ａ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(51, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 26)
        Me.Label3.TabIndex = 94
        Me.Label3.Text = "Ｂ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(51, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 26)
        Me.Label2.TabIndex = 93
        Me.Label2.Text = "Ｃ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(51, 132)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 26)
        Me.Label1.TabIndex = 92
        Me.Label1.Text = "Ｄ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(51, 160)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 26)
        Me.Label12.TabIndex = 91
        Me.Label12.Text = "Ｅ"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'F_SetKijun
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(307, 292)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlJido)
        Me.Name = "F_SetKijun"
        Me.ShowIcon = False
        Me.Text = "総合評価の設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.Blue
        Me.TitleString = "総合評価の設定"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlJido, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlJido.ResumeLayout(False)
        CType(Me.txtUpperD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpperC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpperB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpperA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlJido As ComControl.ComHimaSubPanel
    Friend WithEvents lblUpperE As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblUpperB As System.Windows.Forms.Label
    Friend WithEvents lblUpperC As System.Windows.Forms.Label
    Friend WithEvents lblUpperD As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtUpperD As ComControl.ComNumber
    Friend WithEvents txtUpperC As ComControl.ComNumber
    Friend WithEvents txtUpperB As ComControl.ComNumber
    Friend WithEvents txtUpperA As ComControl.ComNumber
End Class
