<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ReadWriteSelect
    Inherits ComControl.ComHimaSubFormA

    'Form は dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ReadWriteSelect))
        Me.rdbWrite = New ComControl.ComRadioButton()
        Me.rdbRead = New ComControl.ComRadioButton()
        Me.pnlSubject = New System.Windows.Forms.Panel()
        Me.rdbSubject2 = New ComControl.ComRadioButton()
        Me.rdbSubject1 = New ComControl.ComRadioButton()
        Me.chkMask = New ComControl.ComCheckBox()
        Me.pnlGaki = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbGaki = New ComControl.ComClassicComboBox()
        Me.pnlBottom.SuspendLayout()
        Me.pnlSubject.SuspendLayout()
        Me.pnlGaki.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 294)
        Me.pnlBottom.Size = New System.Drawing.Size(371, 63)
        Me.pnlBottom.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(52, 17)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(205, 17)
        '
        'rdbWrite
        '
        Me.rdbWrite.AutoSize = True
        Me.rdbWrite.Checked = True
        Me.rdbWrite.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbWrite.Location = New System.Drawing.Point(50, 105)
        Me.rdbWrite.Name = "rdbWrite"
        Me.rdbWrite.Size = New System.Drawing.Size(116, 28)
        Me.rdbWrite.TabIndex = 0
        Me.rdbWrite.TabStop = True
        Me.rdbWrite.Text = "Excelの持出"
        Me.rdbWrite.UseVisualStyleBackColor = True
        '
        'rdbRead
        '
        Me.rdbRead.AutoSize = True
        Me.rdbRead.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbRead.Location = New System.Drawing.Point(50, 247)
        Me.rdbRead.Name = "rdbRead"
        Me.rdbRead.Size = New System.Drawing.Size(116, 28)
        Me.rdbRead.TabIndex = 1
        Me.rdbRead.Text = "Excelの読込"
        Me.rdbRead.UseVisualStyleBackColor = True
        '
        'pnlSubject
        '
        Me.pnlSubject.Controls.Add(Me.rdbSubject2)
        Me.pnlSubject.Controls.Add(Me.rdbSubject1)
        Me.pnlSubject.Location = New System.Drawing.Point(60, 134)
        Me.pnlSubject.Name = "pnlSubject"
        Me.pnlSubject.Size = New System.Drawing.Size(218, 72)
        Me.pnlSubject.TabIndex = 2
        '
        'rdbSubject2
        '
        Me.rdbSubject2.AutoSize = True
        Me.rdbSubject2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbSubject2.Location = New System.Drawing.Point(13, 36)
        Me.rdbSubject2.Name = "rdbSubject2"
        Me.rdbSubject2.Size = New System.Drawing.Size(108, 28)
        Me.rdbSubject2.TabIndex = 1
        Me.rdbSubject2.Text = "全ての教科"
        Me.rdbSubject2.UseVisualStyleBackColor = True
        '
        'rdbSubject1
        '
        Me.rdbSubject1.AutoSize = True
        Me.rdbSubject1.Checked = True
        Me.rdbSubject1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbSubject1.Location = New System.Drawing.Point(13, 5)
        Me.rdbSubject1.Name = "rdbSubject1"
        Me.rdbSubject1.Size = New System.Drawing.Size(188, 28)
        Me.rdbSubject1.TabIndex = 0
        Me.rdbSubject1.TabStop = True
        Me.rdbSubject1.Text = "現在表示中の教科のみ"
        Me.rdbSubject1.UseVisualStyleBackColor = True
        '
        'chkMask
        '
        Me.chkMask.AutoSize = True
        Me.chkMask.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkMask.Location = New System.Drawing.Point(73, 208)
        Me.chkMask.Name = "chkMask"
        Me.chkMask.Size = New System.Drawing.Size(189, 28)
        Me.chkMask.TabIndex = 2
        Me.chkMask.Text = "児童名を一部のみ表示"
        Me.chkMask.UseVisualStyleBackColor = True
        '
        'pnlGaki
        '
        Me.pnlGaki.Controls.Add(Me.cmbGaki)
        Me.pnlGaki.Controls.Add(Me.Label1)
        Me.pnlGaki.Location = New System.Drawing.Point(39, 55)
        Me.pnlGaki.Name = "pnlGaki"
        Me.pnlGaki.Size = New System.Drawing.Size(307, 40)
        Me.pnlGaki.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.0!)
        Me.Label1.Location = New System.Drawing.Point(7, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "学期："
        '
        'cmbGaki
        '
        Me.cmbGaki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGaki.FirstBrank = False
        Me.cmbGaki.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbGaki.FormattingEnabled = True
        Me.cmbGaki.IntegralHeight = False
        Me.cmbGaki.Location = New System.Drawing.Point(63, 5)
        Me.cmbGaki.Name = "cmbGaki"
        Me.cmbGaki.Size = New System.Drawing.Size(96, 32)
        Me.cmbGaki.TabIndex = 1
        Me.cmbGaki.Value = ""
        '
        'F_ReadWriteSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 361)
        Me.Controls.Add(Me.rdbWrite)
        Me.Controls.Add(Me.chkMask)
        Me.Controls.Add(Me.pnlGaki)
        Me.Controls.Add(Me.rdbRead)
        Me.Controls.Add(Me.pnlSubject)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_ReadWriteSelect"
        Me.Text = "Excel持出・読込"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.Blue
        Me.TitleString = "Excel持出・読込"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlSubject, 0)
        Me.Controls.SetChildIndex(Me.rdbRead, 0)
        Me.Controls.SetChildIndex(Me.pnlGaki, 0)
        Me.Controls.SetChildIndex(Me.chkMask, 0)
        Me.Controls.SetChildIndex(Me.rdbWrite, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlSubject.ResumeLayout(False)
        Me.pnlSubject.PerformLayout()
        Me.pnlGaki.ResumeLayout(False)
        Me.pnlGaki.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdbWrite As ComControl.ComRadioButton
    Friend WithEvents rdbRead As ComControl.ComRadioButton
    Friend WithEvents pnlSubject As System.Windows.Forms.Panel
    Friend WithEvents rdbSubject2 As ComControl.ComRadioButton
    Friend WithEvents rdbSubject1 As ComControl.ComRadioButton
    Friend WithEvents chkMask As ComControl.ComCheckBox
    Friend WithEvents pnlGaki As System.Windows.Forms.Panel
    Friend WithEvents cmbGaki As ComControl.ComClassicComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
