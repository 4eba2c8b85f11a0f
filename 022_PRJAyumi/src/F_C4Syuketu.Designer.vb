<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_C4Syuketu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_C4Syuketu))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbKomuType = New ComControl.ComClassicComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rdbWrite = New ComControl.ComRadioButton()
        Me.rdbRead = New ComControl.ComRadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 286)
        Me.pnlBottom.Size = New System.Drawing.Size(536, 63)
        Me.pnlBottom.TabIndex = 44
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(135, 17)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(288, 17)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.Label1.Location = New System.Drawing.Point(31, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(183, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "校務支援システムの選択"
        '
        'cmbKomuType
        '
        Me.cmbKomuType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKomuType.Enabled = False
        Me.cmbKomuType.FirstBrank = False
        Me.cmbKomuType.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.cmbKomuType.FormattingEnabled = True
        Me.cmbKomuType.IntegralHeight = False
        Me.cmbKomuType.Items.AddRange(New Object() {"C4th (EDUCOM)"})
        Me.cmbKomuType.Location = New System.Drawing.Point(34, 86)
        Me.cmbKomuType.Name = "cmbKomuType"
        Me.cmbKomuType.Size = New System.Drawing.Size(230, 23)
        Me.cmbKomuType.TabIndex = 2
        Me.cmbKomuType.Value = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.Label2.Location = New System.Drawing.Point(81, 121)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(423, 30)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "※校務支援システム連携－校務支援システムの登録画面で" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　生徒管理コードの登録を行っ" & _
    "てください。"
        '
        'rdbWrite
        '
        Me.rdbWrite.AutoSize = True
        Me.rdbWrite.Checked = True
        Me.rdbWrite.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbWrite.Location = New System.Drawing.Point(34, 186)
        Me.rdbWrite.Name = "rdbWrite"
        Me.rdbWrite.Size = New System.Drawing.Size(89, 19)
        Me.rdbWrite.TabIndex = 45
        Me.rdbWrite.TabStop = True
        Me.rdbWrite.Text = "書き出し"
        Me.rdbWrite.UseVisualStyleBackColor = True
        '
        'rdbRead
        '
        Me.rdbRead.AutoSize = True
        Me.rdbRead.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbRead.Location = New System.Drawing.Point(34, 217)
        Me.rdbRead.Name = "rdbRead"
        Me.rdbRead.Size = New System.Drawing.Size(89, 19)
        Me.rdbRead.TabIndex = 45
        Me.rdbRead.Text = "読み込み"
        Me.rdbRead.UseVisualStyleBackColor = True
        '
        'F_C4Syuketu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 353)
        Me.Controls.Add(Me.rdbRead)
        Me.Controls.Add(Me.rdbWrite)
        Me.Controls.Add(Me.cmbKomuType)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_C4Syuketu"
        Me.Text = "校務支援システムデータの書出・読込"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.Red
        Me.TitleString = "校務支援システムデータの書出・読込"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.cmbKomuType, 0)
        Me.Controls.SetChildIndex(Me.rdbWrite, 0)
        Me.Controls.SetChildIndex(Me.rdbRead, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbKomuType As ComControl.ComClassicComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdbWrite As ComControl.ComRadioButton
    Friend WithEvents rdbRead As ComControl.ComRadioButton
End Class
