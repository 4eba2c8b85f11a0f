<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_PasteOption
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlSyoken = New System.Windows.Forms.Panel()
        Me.rdbJido1 = New ComControl.ComRadioButton()
        Me.rdbJido2 = New ComControl.ComRadioButton()
        Me.rdbSyoken1 = New ComControl.ComRadioButton()
        Me.rdbSyoken2 = New ComControl.ComRadioButton()
        Me.rdbSyoken3 = New ComControl.ComRadioButton()
        Me.rdbSyoken4 = New ComControl.ComRadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.pnlFnc.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlSyoken.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 212)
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
        Me.pnlFnc.ArrangeValue = 10
        Me.pnlFnc.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc.Controls.Add(Me.Panel1)
        Me.pnlFnc.Controls.Add(Me.pnlSyoken)
        Me.pnlFnc.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc.Location = New System.Drawing.Point(4, 39)
        Me.pnlFnc.Name = "pnlFnc"
        Me.pnlFnc.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc.Size = New System.Drawing.Size(500, 167)
        Me.pnlFnc.TabIndex = 0
        Me.pnlFnc.Title = "貼り付けの設定"
        Me.pnlFnc.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.ベージュ
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rdbJido1)
        Me.Panel1.Controls.Add(Me.rdbJido2)
        Me.Panel1.Location = New System.Drawing.Point(31, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(437, 41)
        Me.Panel1.TabIndex = 0
        '
        'rdbJido1
        '
        Me.rdbJido1.AutoSize = True
        Me.rdbJido1.CausesValidation = False
        Me.rdbJido1.Checked = True
        Me.rdbJido1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbJido1.Location = New System.Drawing.Point(35, 10)
        Me.rdbJido1.Name = "rdbJido1"
        Me.rdbJido1.Size = New System.Drawing.Size(153, 19)
        Me.rdbJido1.TabIndex = 0
        Me.rdbJido1.TabStop = True
        Me.rdbJido1.Text = "現在表示中の児童"
        Me.rdbJido1.UseVisualStyleBackColor = True
        '
        'rdbJido2
        '
        Me.rdbJido2.AutoSize = True
        Me.rdbJido2.CausesValidation = False
        Me.rdbJido2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbJido2.Location = New System.Drawing.Point(236, 10)
        Me.rdbJido2.Name = "rdbJido2"
        Me.rdbJido2.Size = New System.Drawing.Size(73, 19)
        Me.rdbJido2.TabIndex = 1
        Me.rdbJido2.TabStop = True
        Me.rdbJido2.Text = "全児童"
        Me.rdbJido2.UseVisualStyleBackColor = True
        '
        'pnlSyoken
        '
        Me.pnlSyoken.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSyoken.Controls.Add(Me.rdbSyoken1)
        Me.pnlSyoken.Controls.Add(Me.rdbSyoken2)
        Me.pnlSyoken.Controls.Add(Me.rdbSyoken3)
        Me.pnlSyoken.Controls.Add(Me.rdbSyoken4)
        Me.pnlSyoken.Location = New System.Drawing.Point(31, 90)
        Me.pnlSyoken.Name = "pnlSyoken"
        Me.pnlSyoken.Size = New System.Drawing.Size(437, 67)
        Me.pnlSyoken.TabIndex = 1
        '
        'rdbSyoken1
        '
        Me.rdbSyoken1.AutoSize = True
        Me.rdbSyoken1.CausesValidation = False
        Me.rdbSyoken1.Checked = True
        Me.rdbSyoken1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbSyoken1.Location = New System.Drawing.Point(35, 10)
        Me.rdbSyoken1.Name = "rdbSyoken1"
        Me.rdbSyoken1.Size = New System.Drawing.Size(90, 19)
        Me.rdbSyoken1.TabIndex = 0
        Me.rdbSyoken1.TabStop = True
        Me.rdbSyoken1.Text = "総合所見"
        Me.rdbSyoken1.UseVisualStyleBackColor = True
        '
        'rdbSyoken2
        '
        Me.rdbSyoken2.AutoSize = True
        Me.rdbSyoken2.CausesValidation = False
        Me.rdbSyoken2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbSyoken2.Location = New System.Drawing.Point(150, 10)
        Me.rdbSyoken2.Name = "rdbSyoken2"
        Me.rdbSyoken2.Size = New System.Drawing.Size(60, 19)
        Me.rdbSyoken2.TabIndex = 1
        Me.rdbSyoken2.TabStop = True
        Me.rdbSyoken2.Text = "道徳"
        Me.rdbSyoken2.UseVisualStyleBackColor = True
        '
        'rdbSyoken3
        '
        Me.rdbSyoken3.AutoSize = True
        Me.rdbSyoken3.CausesValidation = False
        Me.rdbSyoken3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbSyoken3.Location = New System.Drawing.Point(35, 36)
        Me.rdbSyoken3.Name = "rdbSyoken3"
        Me.rdbSyoken3.Size = New System.Drawing.Size(70, 19)
        Me.rdbSyoken3.TabIndex = 2
        Me.rdbSyoken3.TabStop = True
        Me.rdbSyoken3.Text = "前回値"
        Me.rdbSyoken3.UseVisualStyleBackColor = True
        '
        'rdbSyoken4
        '
        Me.rdbSyoken4.AutoSize = True
        Me.rdbSyoken4.CausesValidation = False
        Me.rdbSyoken4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbSyoken4.Location = New System.Drawing.Point(150, 36)
        Me.rdbSyoken4.Name = "rdbSyoken4"
        Me.rdbSyoken4.Size = New System.Drawing.Size(160, 19)
        Me.rdbSyoken4.TabIndex = 3
        Me.rdbSyoken4.TabStop = True
        Me.rdbSyoken4.Text = "前学期の総合所見"
        Me.rdbSyoken4.UseVisualStyleBackColor = True
        '
        'F_PasteOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(508, 280)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFnc)
        Me.Name = "F_PasteOption"
        Me.ShowIcon = False
        Me.Text = "貼り付けの設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.ベージュ
        Me.TitleString = "貼り付けの設定"
        Me.Controls.SetChildIndex(Me.pnlFnc, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlFnc.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlSyoken.ResumeLayout(False)
        Me.pnlSyoken.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFnc As ComControl.ComHimaSubPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlSyoken As System.Windows.Forms.Panel
    Friend WithEvents rdbJido1 As ComControl.ComRadioButton
    Friend WithEvents rdbJido2 As ComControl.ComRadioButton
    Friend WithEvents rdbSyoken1 As ComControl.ComRadioButton
    Friend WithEvents rdbSyoken2 As ComControl.ComRadioButton
    Friend WithEvents rdbSyoken3 As ComControl.ComRadioButton
    Friend WithEvents rdbSyoken4 As ComControl.ComRadioButton
End Class
