<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComPrintSettei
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Spin1 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin
        Me.Label4 = New System.Windows.Forms.Label
        Me.rdbBairitsu2 = New System.Windows.Forms.RadioButton
        Me.rdbBairitsu1 = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.numScale = New ComControl.ComNumber
        Me.cmbPaperSize = New ComControl.ComClassicComboBox
        Me.pnlBottom.SuspendLayout()
        CType(Me.numScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 172)
        Me.pnlBottom.Size = New System.Drawing.Size(362, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(48, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(201, 16)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(48, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 15)
        Me.Label4.TabIndex = 152
        Me.Label4.Text = "用紙サイズ"
        '
        'rdbBairitsu2
        '
        Me.rdbBairitsu2.AutoSize = True
        Me.rdbBairitsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbBairitsu2.Location = New System.Drawing.Point(51, 130)
        Me.rdbBairitsu2.Name = "rdbBairitsu2"
        Me.rdbBairitsu2.Size = New System.Drawing.Size(153, 19)
        Me.rdbBairitsu2.TabIndex = 3
        Me.rdbBairitsu2.Text = "１ページに収める"
        Me.rdbBairitsu2.UseVisualStyleBackColor = True
        '
        'rdbBairitsu1
        '
        Me.rdbBairitsu1.AutoSize = True
        Me.rdbBairitsu1.Checked = True
        Me.rdbBairitsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbBairitsu1.Location = New System.Drawing.Point(51, 94)
        Me.rdbBairitsu1.Name = "rdbBairitsu1"
        Me.rdbBairitsu1.Size = New System.Drawing.Size(137, 19)
        Me.rdbBairitsu1.TabIndex = 1
        Me.rdbBairitsu1.TabStop = True
        Me.rdbBairitsu1.Text = "倍率を指定する"
        Me.rdbBairitsu1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(293, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 165
        Me.Label1.Text = "％"
        '
        'numScale
        '
        Me.numScale.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numScale.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0", "", "", "-", "", "", "")
        Me.numScale.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, False, GrapeCity.Win.Input.Interop.Visibility.[Auto])
        Me.numScale.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numScale.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0", "", "", "-", "", "", "")
        Me.numScale.Location = New System.Drawing.Point(222, 91)
        Me.numScale.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numScale.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numScale.Name = "numScale"
        Me.numScale.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numScale.Size = New System.Drawing.Size(63, 28)
        Spin1.Visible = GrapeCity.Win.Input.Interop.Visibility.Hidden
        Spin1.Wrap = False
        Me.numScale.Spin = Spin1
        Me.numScale.TabIndex = 167
        Me.numScale.TagSave = False
        Me.numScale.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.numScale.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.numScale.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numScale.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'cmbPaperSize
        '
        Me.cmbPaperSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaperSize.FirstBrank = False
        Me.cmbPaperSize.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaperSize.IntegralHeight = False
        Me.cmbPaperSize.Location = New System.Drawing.Point(155, 52)
        Me.cmbPaperSize.Name = "cmbPaperSize"
        Me.cmbPaperSize.Size = New System.Drawing.Size(149, 23)
        Me.cmbPaperSize.TabIndex = 166
        Me.cmbPaperSize.Value = ""
        '
        'ComPrintSettei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 239)
        Me.ControlBox = False
        Me.Controls.Add(Me.numScale)
        Me.Controls.Add(Me.cmbPaperSize)
        Me.Controls.Add(Me.rdbBairitsu2)
        Me.Controls.Add(Me.rdbBairitsu1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.IconImage = "アイコン_印刷"
        Me.Name = "ComPrintSettei"
        Me.ShowIcon = False
        Me.Text = "用紙サイズの指定"
        Me.TitleString = "用紙サイズの指定"
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.rdbBairitsu1, 0)
        Me.Controls.SetChildIndex(Me.rdbBairitsu2, 0)
        Me.Controls.SetChildIndex(Me.cmbPaperSize, 0)
        Me.Controls.SetChildIndex(Me.numScale, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.numScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rdbBairitsu2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbBairitsu1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbPaperSize As ComControl.ComClassicComboBox
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents numScale As ComControl.ComNumber
End Class
