<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComHimaSubFormP
    Inherits ComHimaSubFormA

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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Spin2 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin1 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Me.pnlJido = New ComControl.ComHimaSubPanel()
        Me.txtSyusekiT = New ComControl.ComSyusekiNo()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSyusekiF = New ComControl.ComSyusekiNo()
        Me.rdbDisp2 = New ComControl.ComRadioButton()
        Me.rdbDisp1 = New ComControl.ComRadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.pnlJido.SuspendLayout()
        CType(Me.txtSyusekiT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSyusekiF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 190)
        Me.pnlBottom.Size = New System.Drawing.Size(417, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(76, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(229, 16)
        '
        'pnlJido
        '
        Me.pnlJido.ArrangeValue = 1
        Me.pnlJido.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlJido.Controls.Add(Me.txtSyusekiT)
        Me.pnlJido.Controls.Add(Me.Label10)
        Me.pnlJido.Controls.Add(Me.Label11)
        Me.pnlJido.Controls.Add(Me.Label9)
        Me.pnlJido.Controls.Add(Me.txtSyusekiF)
        Me.pnlJido.Controls.Add(Me.rdbDisp2)
        Me.pnlJido.Controls.Add(Me.rdbDisp1)
        Me.pnlJido.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlJido.Location = New System.Drawing.Point(4, 38)
        Me.pnlJido.Name = "pnlJido"
        Me.pnlJido.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlJido.Size = New System.Drawing.Size(417, 147)
        Me.pnlJido.TabIndex = 0
        Me.pnlJido.Title = "印刷範囲の指定"
        '
        'txtSyusekiT
        '
        Me.txtSyusekiT.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSyusekiT.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0", "", "", "-", "", "", "")
        Me.txtSyusekiT.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtSyusekiT.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSyusekiT.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0", "", "", "-", "", "", "")
        Me.txtSyusekiT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSyusekiT.Location = New System.Drawing.Point(274, 96)
        Me.txtSyusekiT.Name = "txtSyusekiT"
        Me.txtSyusekiT.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSyusekiT.Size = New System.Drawing.Size(64, 28)
        Spin2.Visible = GrapeCity.Win.Input.Interop.Visibility.Shown
        Me.txtSyusekiT.Spin = Spin2
        Me.txtSyusekiT.TabIndex = 3
        Me.txtSyusekiT.TagSave = False
        Me.txtSyusekiT.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtSyusekiT.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtSyusekiT.Value = "0"
        Me.txtSyusekiT.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(209, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 28)
        Me.Label10.TabIndex = 86
        Me.Label10.Text = "番から"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(345, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 28)
        Me.Label11.TabIndex = 87
        Me.Label11.Text = "番まで"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(35, 94)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 30)
        Me.Label9.TabIndex = 85
        Me.Label9.Text = "出席番号："
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSyusekiF
        '
        Me.txtSyusekiF.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSyusekiF.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0", "", "", "-", "", "", "")
        Me.txtSyusekiF.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtSyusekiF.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSyusekiF.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0", "", "", "-", "", "", "")
        Me.txtSyusekiF.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSyusekiF.Location = New System.Drawing.Point(138, 96)
        Me.txtSyusekiF.Name = "txtSyusekiF"
        Me.txtSyusekiF.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSyusekiF.Size = New System.Drawing.Size(64, 28)
        Spin1.Visible = GrapeCity.Win.Input.Interop.Visibility.Shown
        Me.txtSyusekiF.Spin = Spin1
        Me.txtSyusekiF.TabIndex = 2
        Me.txtSyusekiF.TagSave = False
        Me.txtSyusekiF.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtSyusekiF.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtSyusekiF.Value = "0"
        Me.txtSyusekiF.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'rdbDisp2
        '
        Me.rdbDisp2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDisp2.ForeColor = System.Drawing.Color.Black
        Me.rdbDisp2.Location = New System.Drawing.Point(20, 64)
        Me.rdbDisp2.Name = "rdbDisp2"
        Me.rdbDisp2.Size = New System.Drawing.Size(182, 26)
        Me.rdbDisp2.TabIndex = 1
        Me.rdbDisp2.Text = "出席番号の指定"
        Me.rdbDisp2.UseVisualStyleBackColor = True
        '
        'rdbDisp1
        '
        Me.rdbDisp1.Checked = True
        Me.rdbDisp1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDisp1.ForeColor = System.Drawing.Color.Black
        Me.rdbDisp1.Location = New System.Drawing.Point(20, 36)
        Me.rdbDisp1.Name = "rdbDisp1"
        Me.rdbDisp1.Size = New System.Drawing.Size(209, 26)
        Me.rdbDisp1.TabIndex = 0
        Me.rdbDisp1.TabStop = True
        Me.rdbDisp1.Text = "現在表示中の児童"
        Me.rdbDisp1.UseVisualStyleBackColor = True
        '
        'ComHimaSubFormP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(425, 257)
        Me.Controls.Add(Me.pnlJido)
        Me.IconImage = "アイコン_印刷"
        Me.Name = "ComHimaSubFormP"
        Me.Text = "印刷範囲の指定"
        Me.TitleString = "印刷範囲の指定"
        Me.Controls.SetChildIndex(Me.pnlJido, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlJido.ResumeLayout(False)
        CType(Me.txtSyusekiT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSyusekiF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents pnlJido As ComControl.ComHimaSubPanel
    Public WithEvents txtSyusekiT As ComControl.ComSyusekiNo
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents txtSyusekiF As ComControl.ComSyusekiNo
    Public WithEvents rdbDisp2 As ComControl.ComRadioButton
    Public WithEvents rdbDisp1 As ComControl.ComRadioButton
End Class
