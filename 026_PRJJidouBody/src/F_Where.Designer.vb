<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Where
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
        Dim Spin1 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin2 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Me.pnlFnc = New ComControl.ComHimaSubPanel()
        Me.GrpAll = New System.Windows.Forms.GroupBox()
        Me.rdbAll2 = New ComControl.ComRadioButton()
        Me.rdbAll1 = New ComControl.ComRadioButton()
        Me.GrpKobetu = New System.Windows.Forms.GroupBox()
        Me.rdbKobetu2 = New ComControl.ComRadioButton()
        Me.rdbKobetu1 = New ComControl.ComRadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtMeiboNo2 = New ComControl.ComNumber()
        Me.txtMeiboNo1 = New ComControl.ComNumber()
        Me.rdbJido2 = New ComControl.ComRadioButton()
        Me.rdbJido1 = New ComControl.ComRadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rdbReport2 = New ComControl.ComRadioButton()
        Me.rdbReport1 = New ComControl.ComRadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.pnlFnc.SuspendLayout()
        Me.GrpAll.SuspendLayout()
        Me.GrpKobetu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.txtMeiboNo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMeiboNo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 442)
        Me.pnlBottom.Size = New System.Drawing.Size(443, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(82, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(236, 16)
        '
        'pnlFnc
        '
        Me.pnlFnc.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc.Controls.Add(Me.GrpAll)
        Me.pnlFnc.Controls.Add(Me.GrpKobetu)
        Me.pnlFnc.Controls.Add(Me.rdbReport2)
        Me.pnlFnc.Controls.Add(Me.rdbReport1)
        Me.pnlFnc.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc.Location = New System.Drawing.Point(4, 39)
        Me.pnlFnc.Name = "pnlFnc"
        Me.pnlFnc.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc.Size = New System.Drawing.Size(443, 397)
        Me.pnlFnc.TabIndex = 0
        Me.pnlFnc.Title = "印刷の形式"
        '
        'GrpAll
        '
        Me.GrpAll.Controls.Add(Me.rdbAll2)
        Me.GrpAll.Controls.Add(Me.rdbAll1)
        Me.GrpAll.Location = New System.Drawing.Point(50, 290)
        Me.GrpAll.Name = "GrpAll"
        Me.GrpAll.Size = New System.Drawing.Size(373, 98)
        Me.GrpAll.TabIndex = 3
        Me.GrpAll.TabStop = False
        '
        'rdbAll2
        '
        Me.rdbAll2.AutoSize = True
        Me.rdbAll2.CausesValidation = False
        Me.rdbAll2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbAll2.Location = New System.Drawing.Point(21, 61)
        Me.rdbAll2.Name = "rdbAll2"
        Me.rdbAll2.Size = New System.Drawing.Size(217, 19)
        Me.rdbAll2.TabIndex = 1
        Me.rdbAll2.Text = "身体＆体力リスト【体力】"
        Me.rdbAll2.UseVisualStyleBackColor = True
        '
        'rdbAll1
        '
        Me.rdbAll1.AutoSize = True
        Me.rdbAll1.CausesValidation = False
        Me.rdbAll1.Checked = True
        Me.rdbAll1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbAll1.Location = New System.Drawing.Point(21, 24)
        Me.rdbAll1.Name = "rdbAll1"
        Me.rdbAll1.Size = New System.Drawing.Size(217, 19)
        Me.rdbAll1.TabIndex = 0
        Me.rdbAll1.TabStop = True
        Me.rdbAll1.Text = "身体＆体力リスト【身体】"
        Me.rdbAll1.UseVisualStyleBackColor = True
        '
        'GrpKobetu
        '
        Me.GrpKobetu.Controls.Add(Me.rdbKobetu2)
        Me.GrpKobetu.Controls.Add(Me.rdbKobetu1)
        Me.GrpKobetu.Controls.Add(Me.Panel1)
        Me.GrpKobetu.Location = New System.Drawing.Point(50, 67)
        Me.GrpKobetu.Name = "GrpKobetu"
        Me.GrpKobetu.Size = New System.Drawing.Size(373, 191)
        Me.GrpKobetu.TabIndex = 2
        Me.GrpKobetu.TabStop = False
        '
        'rdbKobetu2
        '
        Me.rdbKobetu2.AutoSize = True
        Me.rdbKobetu2.CausesValidation = False
        Me.rdbKobetu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbKobetu2.Location = New System.Drawing.Point(11, 42)
        Me.rdbKobetu2.Name = "rdbKobetu2"
        Me.rdbKobetu2.Size = New System.Drawing.Size(57, 19)
        Me.rdbKobetu2.TabIndex = 1
        Me.rdbKobetu2.Text = "年間"
        Me.rdbKobetu2.UseVisualStyleBackColor = True
        '
        'rdbKobetu1
        '
        Me.rdbKobetu1.AutoSize = True
        Me.rdbKobetu1.CausesValidation = False
        Me.rdbKobetu1.Checked = True
        Me.rdbKobetu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbKobetu1.Location = New System.Drawing.Point(11, 16)
        Me.rdbKobetu1.Name = "rdbKobetu1"
        Me.rdbKobetu1.Size = New System.Drawing.Size(57, 19)
        Me.rdbKobetu1.TabIndex = 0
        Me.rdbKobetu1.TabStop = True
        Me.rdbKobetu1.Text = "学期"
        Me.rdbKobetu1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtMeiboNo2)
        Me.Panel1.Controls.Add(Me.txtMeiboNo1)
        Me.Panel1.Controls.Add(Me.rdbJido2)
        Me.Panel1.Controls.Add(Me.rdbJido1)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Location = New System.Drawing.Point(11, 72)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(351, 112)
        Me.Panel1.TabIndex = 2
        '
        'txtMeiboNo2
        '
        Me.txtMeiboNo2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtMeiboNo2.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0", "", "", "-", "", "", "")
        Me.txtMeiboNo2.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtMeiboNo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMeiboNo2.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0", "", "", "-", "", "", "")
        Me.txtMeiboNo2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMeiboNo2.Location = New System.Drawing.Point(222, 70)
        Me.txtMeiboNo2.MaxValue = New Decimal(New Integer() {45, 0, 0, 0})
        Me.txtMeiboNo2.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtMeiboNo2.MoveType = ComControl.ComNumber.遷移タイプ.Enter_Tab
        Me.txtMeiboNo2.Name = "txtMeiboNo2"
        Me.txtMeiboNo2.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtMeiboNo2.Size = New System.Drawing.Size(64, 28)
        Spin1.Visible = GrapeCity.Win.Input.Interop.Visibility.ShowAlways
        Me.txtMeiboNo2.Spin = Spin1
        Me.txtMeiboNo2.TabIndex = 3
        Me.txtMeiboNo2.TagSave = False
        Me.txtMeiboNo2.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtMeiboNo2.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Bottom
        Me.txtMeiboNo2.Value = New Decimal(New Integer() {30, 0, 0, 0})
        Me.txtMeiboNo2.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtMeiboNo1
        '
        Me.txtMeiboNo1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtMeiboNo1.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0", "", "", "-", "", "", "")
        Me.txtMeiboNo1.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtMeiboNo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMeiboNo1.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0", "", "", "-", "", "", "")
        Me.txtMeiboNo1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMeiboNo1.Location = New System.Drawing.Point(98, 70)
        Me.txtMeiboNo1.MaxValue = New Decimal(New Integer() {45, 0, 0, 0})
        Me.txtMeiboNo1.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtMeiboNo1.MoveType = ComControl.ComNumber.遷移タイプ.Enter_Tab
        Me.txtMeiboNo1.Name = "txtMeiboNo1"
        Me.txtMeiboNo1.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtMeiboNo1.Size = New System.Drawing.Size(64, 28)
        Spin2.Visible = GrapeCity.Win.Input.Interop.Visibility.ShowAlways
        Me.txtMeiboNo1.Spin = Spin2
        Me.txtMeiboNo1.TabIndex = 2
        Me.txtMeiboNo1.TagSave = False
        Me.txtMeiboNo1.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtMeiboNo1.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Bottom
        Me.txtMeiboNo1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtMeiboNo1.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'rdbJido2
        '
        Me.rdbJido2.AutoSize = True
        Me.rdbJido2.CausesValidation = False
        Me.rdbJido2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbJido2.Location = New System.Drawing.Point(10, 38)
        Me.rdbJido2.Name = "rdbJido2"
        Me.rdbJido2.Size = New System.Drawing.Size(137, 19)
        Me.rdbJido2.TabIndex = 1
        Me.rdbJido2.Text = "出席番号の指定"
        Me.rdbJido2.UseVisualStyleBackColor = True
        '
        'rdbJido1
        '
        Me.rdbJido1.AutoSize = True
        Me.rdbJido1.CausesValidation = False
        Me.rdbJido1.Checked = True
        Me.rdbJido1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbJido1.Location = New System.Drawing.Point(10, 8)
        Me.rdbJido1.Name = "rdbJido1"
        Me.rdbJido1.Size = New System.Drawing.Size(153, 19)
        Me.rdbJido1.TabIndex = 0
        Me.rdbJido1.TabStop = True
        Me.rdbJido1.Text = "現在表示中の児童"
        Me.rdbJido1.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(12, 69)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 28)
        Me.Label9.TabIndex = 85
        Me.Label9.Text = "出席番号："
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(288, 70)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 26)
        Me.Label11.TabIndex = 87
        Me.Label11.Text = "番まで"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(167, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 26)
        Me.Label10.TabIndex = 86
        Me.Label10.Text = "番から"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdbReport2
        '
        Me.rdbReport2.AutoSize = True
        Me.rdbReport2.CausesValidation = False
        Me.rdbReport2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbReport2.Location = New System.Drawing.Point(32, 267)
        Me.rdbReport2.Name = "rdbReport2"
        Me.rdbReport2.Size = New System.Drawing.Size(73, 19)
        Me.rdbReport2.TabIndex = 1
        Me.rdbReport2.Text = "全児童"
        Me.rdbReport2.UseVisualStyleBackColor = True
        '
        'rdbReport1
        '
        Me.rdbReport1.AutoSize = True
        Me.rdbReport1.CausesValidation = False
        Me.rdbReport1.Checked = True
        Me.rdbReport1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbReport1.Location = New System.Drawing.Point(32, 46)
        Me.rdbReport1.Name = "rdbReport1"
        Me.rdbReport1.Size = New System.Drawing.Size(73, 19)
        Me.rdbReport1.TabIndex = 0
        Me.rdbReport1.TabStop = True
        Me.rdbReport1.Text = "個人別"
        Me.rdbReport1.UseVisualStyleBackColor = True
        '
        'F_Where
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(451, 509)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFnc)
        Me.IconImage = "アイコン_印刷"
        Me.Name = "F_Where"
        Me.ShowIcon = False
        Me.Text = "印刷範囲の指定"
        Me.TitleString = "印刷範囲の指定"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlFnc, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlFnc.ResumeLayout(False)
        Me.pnlFnc.PerformLayout()
        Me.GrpAll.ResumeLayout(False)
        Me.GrpAll.PerformLayout()
        Me.GrpKobetu.ResumeLayout(False)
        Me.GrpKobetu.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.txtMeiboNo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMeiboNo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFnc As ComControl.ComHimaSubPanel
    Friend WithEvents GrpAll As System.Windows.Forms.GroupBox
    Friend WithEvents rdbAll2 As ComControl.ComRadioButton
    Friend WithEvents rdbAll1 As ComControl.ComRadioButton
    Friend WithEvents GrpKobetu As System.Windows.Forms.GroupBox
    Friend WithEvents rdbKobetu2 As ComControl.ComRadioButton
    Friend WithEvents rdbKobetu1 As ComControl.ComRadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdbJido2 As ComControl.ComRadioButton
    Friend WithEvents rdbJido1 As ComControl.ComRadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents rdbReport2 As ComControl.ComRadioButton
    Friend WithEvents rdbReport1 As ComControl.ComRadioButton
    Public WithEvents txtMeiboNo2 As ComControl.ComNumber
    Public WithEvents txtMeiboNo1 As ComControl.ComNumber
End Class
