<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComSetRaderChart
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbKanten1 = New ComControl.ComClassicComboBox()
        Me.cmbKanten2 = New ComControl.ComClassicComboBox()
        Me.cmbKanten3 = New ComControl.ComClassicComboBox()
        Me.cmbKanten4 = New ComControl.ComClassicComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbSubject = New ComControl.ComClassicComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkKanten1 = New ComControl.ComCheckBox()
        Me.chkKanten2 = New ComControl.ComCheckBox()
        Me.chkKanten3 = New ComControl.ComCheckBox()
        Me.chkKanten4 = New ComControl.ComCheckBox()
        Me.chkKanten5 = New ComControl.ComCheckBox()
        Me.btnInit = New ComControl.ComButton()
        Me.cmbKanten5 = New ComControl.ComClassicComboBox()
        Me.picChart = New System.Windows.Forms.PictureBox()
        Me.pnlBottom.SuspendLayout()
        CType(Me.picChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 408)
        Me.pnlBottom.Size = New System.Drawing.Size(647, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(190, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(343, 16)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(361, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(270, 40)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "プレビュー"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbKanten1
        '
        Me.cmbKanten1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKanten1.FirstBrank = False
        Me.cmbKanten1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKanten1.FormattingEnabled = True
        Me.cmbKanten1.IntegralHeight = False
        Me.cmbKanten1.Location = New System.Drawing.Point(69, 128)
        Me.cmbKanten1.Name = "cmbKanten1"
        Me.cmbKanten1.Size = New System.Drawing.Size(216, 23)
        Me.cmbKanten1.TabIndex = 3
        Me.cmbKanten1.Value = ""
        '
        'cmbKanten2
        '
        Me.cmbKanten2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKanten2.FirstBrank = False
        Me.cmbKanten2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKanten2.FormattingEnabled = True
        Me.cmbKanten2.IntegralHeight = False
        Me.cmbKanten2.Location = New System.Drawing.Point(69, 175)
        Me.cmbKanten2.Name = "cmbKanten2"
        Me.cmbKanten2.Size = New System.Drawing.Size(216, 23)
        Me.cmbKanten2.TabIndex = 4
        Me.cmbKanten2.Value = ""
        '
        'cmbKanten3
        '
        Me.cmbKanten3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKanten3.FirstBrank = False
        Me.cmbKanten3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKanten3.FormattingEnabled = True
        Me.cmbKanten3.IntegralHeight = False
        Me.cmbKanten3.Location = New System.Drawing.Point(69, 222)
        Me.cmbKanten3.Name = "cmbKanten3"
        Me.cmbKanten3.Size = New System.Drawing.Size(216, 23)
        Me.cmbKanten3.TabIndex = 5
        Me.cmbKanten3.Value = ""
        '
        'cmbKanten4
        '
        Me.cmbKanten4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKanten4.FirstBrank = False
        Me.cmbKanten4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKanten4.FormattingEnabled = True
        Me.cmbKanten4.IntegralHeight = False
        Me.cmbKanten4.Location = New System.Drawing.Point(69, 268)
        Me.cmbKanten4.Name = "cmbKanten4"
        Me.cmbKanten4.Size = New System.Drawing.Size(216, 23)
        Me.cmbKanten4.TabIndex = 6
        Me.cmbKanten4.Value = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(34, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 25)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "１"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(34, 175)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 25)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "２"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(34, 222)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 25)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "３"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(34, 268)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 25)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "４"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(34, 315)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 25)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "５"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSubject
        '
        Me.cmbSubject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubject.FirstBrank = False
        Me.cmbSubject.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSubject.FormattingEnabled = True
        Me.cmbSubject.IntegralHeight = False
        Me.cmbSubject.Location = New System.Drawing.Point(86, 54)
        Me.cmbSubject.Name = "cmbSubject"
        Me.cmbSubject.Size = New System.Drawing.Size(98, 23)
        Me.cmbSubject.TabIndex = 1988
        Me.cmbSubject.Value = ""
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.Location = New System.Drawing.Point(24, 57)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(73, 20)
        Me.Label38.TabIndex = 1987
        Me.Label38.Text = "教科："
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(14, 95)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(93, 20)
        Me.Label15.TabIndex = 1989
        Me.Label15.Text = "【観点】"
        '
        'chkKanten1
        '
        Me.chkKanten1.AutoSize = True
        Me.chkKanten1.Checked = True
        Me.chkKanten1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKanten1.Location = New System.Drawing.Point(293, 135)
        Me.chkKanten1.Name = "chkKanten1"
        Me.chkKanten1.Size = New System.Drawing.Size(15, 14)
        Me.chkKanten1.TabIndex = 1990
        Me.chkKanten1.UseVisualStyleBackColor = True
        '
        'chkKanten2
        '
        Me.chkKanten2.AutoSize = True
        Me.chkKanten2.Checked = True
        Me.chkKanten2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKanten2.Location = New System.Drawing.Point(293, 180)
        Me.chkKanten2.Name = "chkKanten2"
        Me.chkKanten2.Size = New System.Drawing.Size(15, 14)
        Me.chkKanten2.TabIndex = 1991
        Me.chkKanten2.UseVisualStyleBackColor = True
        '
        'chkKanten3
        '
        Me.chkKanten3.AutoSize = True
        Me.chkKanten3.Checked = True
        Me.chkKanten3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKanten3.Location = New System.Drawing.Point(293, 228)
        Me.chkKanten3.Name = "chkKanten3"
        Me.chkKanten3.Size = New System.Drawing.Size(15, 14)
        Me.chkKanten3.TabIndex = 1992
        Me.chkKanten3.UseVisualStyleBackColor = True
        '
        'chkKanten4
        '
        Me.chkKanten4.AutoSize = True
        Me.chkKanten4.Checked = True
        Me.chkKanten4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKanten4.Location = New System.Drawing.Point(293, 275)
        Me.chkKanten4.Name = "chkKanten4"
        Me.chkKanten4.Size = New System.Drawing.Size(15, 14)
        Me.chkKanten4.TabIndex = 1993
        Me.chkKanten4.UseVisualStyleBackColor = True
        '
        'chkKanten5
        '
        Me.chkKanten5.AutoSize = True
        Me.chkKanten5.Location = New System.Drawing.Point(293, 321)
        Me.chkKanten5.Name = "chkKanten5"
        Me.chkKanten5.Size = New System.Drawing.Size(15, 14)
        Me.chkKanten5.TabIndex = 1994
        Me.chkKanten5.UseVisualStyleBackColor = True
        '
        'btnInit
        '
        Me.btnInit.BackColor = System.Drawing.SystemColors.Control
        Me.btnInit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInit.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInit.ForeColor = System.Drawing.Color.Black
        Me.btnInit.Location = New System.Drawing.Point(186, 362)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(122, 33)
        Me.btnInit.TabIndex = 1995
        Me.btnInit.Text = "初期値に戻す"
        Me.btnInit.UseVisualStyleBackColor = False
        '
        'cmbKanten5
        '
        Me.cmbKanten5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKanten5.FirstBrank = False
        Me.cmbKanten5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKanten5.FormattingEnabled = True
        Me.cmbKanten5.IntegralHeight = False
        Me.cmbKanten5.Location = New System.Drawing.Point(69, 315)
        Me.cmbKanten5.Name = "cmbKanten5"
        Me.cmbKanten5.Size = New System.Drawing.Size(216, 23)
        Me.cmbKanten5.TabIndex = 1996
        Me.cmbKanten5.Value = ""
        '
        'picChart
        '
        Me.picChart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picChart.Location = New System.Drawing.Point(361, 95)
        Me.picChart.Name = "picChart"
        Me.picChart.Size = New System.Drawing.Size(270, 270)
        Me.picChart.TabIndex = 2004
        Me.picChart.TabStop = False
        '
        'ComSetRaderChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(655, 475)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbKanten5)
        Me.Controls.Add(Me.picChart)
        Me.Controls.Add(Me.btnInit)
        Me.Controls.Add(Me.chkKanten5)
        Me.Controls.Add(Me.chkKanten4)
        Me.Controls.Add(Me.chkKanten3)
        Me.Controls.Add(Me.chkKanten2)
        Me.Controls.Add(Me.chkKanten1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cmbSubject)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbKanten4)
        Me.Controls.Add(Me.cmbKanten3)
        Me.Controls.Add(Me.cmbKanten2)
        Me.Controls.Add(Me.cmbKanten1)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "ComSetRaderChart"
        Me.ShowIcon = False
        Me.Text = "レーダーチャートの設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.パープル
        Me.TitleString = "レーダーチャートの設定"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.cmbKanten1, 0)
        Me.Controls.SetChildIndex(Me.cmbKanten2, 0)
        Me.Controls.SetChildIndex(Me.cmbKanten3, 0)
        Me.Controls.SetChildIndex(Me.cmbKanten4, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.Label38, 0)
        Me.Controls.SetChildIndex(Me.cmbSubject, 0)
        Me.Controls.SetChildIndex(Me.Label15, 0)
        Me.Controls.SetChildIndex(Me.chkKanten1, 0)
        Me.Controls.SetChildIndex(Me.chkKanten2, 0)
        Me.Controls.SetChildIndex(Me.chkKanten3, 0)
        Me.Controls.SetChildIndex(Me.chkKanten4, 0)
        Me.Controls.SetChildIndex(Me.chkKanten5, 0)
        Me.Controls.SetChildIndex(Me.btnInit, 0)
        Me.Controls.SetChildIndex(Me.picChart, 0)
        Me.Controls.SetChildIndex(Me.cmbKanten5, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.picChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbKanten1 As ComControl.ComClassicComboBox
    Friend WithEvents cmbKanten2 As ComControl.ComClassicComboBox
    Friend WithEvents cmbKanten3 As ComControl.ComClassicComboBox
    Friend WithEvents cmbKanten4 As ComControl.ComClassicComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbSubject As ComControl.ComClassicComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkKanten1 As ComControl.ComCheckBox
    Friend WithEvents chkKanten2 As ComControl.ComCheckBox
    Friend WithEvents chkKanten3 As ComControl.ComCheckBox
    Friend WithEvents chkKanten4 As ComControl.ComCheckBox
    Friend WithEvents chkKanten5 As ComControl.ComCheckBox
    Friend WithEvents btnInit As ComControl.ComButton
    Friend WithEvents cmbKanten5 As ComControl.ComClassicComboBox
    Friend WithEvents picChart As System.Windows.Forms.PictureBox

End Class
