<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SidoImport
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlFile = New ComControl.ComHimaSubPanel()
        Me.rdbType2 = New ComControl.ComRadioButton()
        Me.rdbType1 = New ComControl.ComRadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.pnlFile.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 163)
        Me.pnlBottom.Size = New System.Drawing.Size(383, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(58, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(211, 16)
        '
        'pnlFile
        '
        Me.pnlFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFile.Controls.Add(Me.rdbType2)
        Me.pnlFile.Controls.Add(Me.rdbType1)
        Me.pnlFile.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFile.Location = New System.Drawing.Point(4, 38)
        Me.pnlFile.Name = "pnlFile"
        Me.pnlFile.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFile.Size = New System.Drawing.Size(383, 119)
        Me.pnlFile.TabIndex = 1
        Me.pnlFile.Title = "ファイル形式の選択"
        '
        'rdbType2
        '
        Me.rdbType2.AutoSize = True
        Me.rdbType2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbType2.Location = New System.Drawing.Point(33, 72)
        Me.rdbType2.Name = "rdbType2"
        Me.rdbType2.Size = New System.Drawing.Size(187, 27)
        Me.rdbType2.TabIndex = 0
        Me.rdbType2.Text = "mdbファイル（.mdb）"
        Me.rdbType2.UseVisualStyleBackColor = True
        '
        'rdbType1
        '
        Me.rdbType1.AutoSize = True
        Me.rdbType1.Checked = True
        Me.rdbType1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbType1.Location = New System.Drawing.Point(33, 39)
        Me.rdbType1.Name = "rdbType1"
        Me.rdbType1.Size = New System.Drawing.Size(169, 27)
        Me.rdbType1.TabIndex = 0
        Me.rdbType1.TabStop = True
        Me.rdbType1.Text = "csvファイル（.csv）"
        Me.rdbType1.UseVisualStyleBackColor = True
        '
        'F_SidoImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(391, 230)
        Me.Controls.Add(Me.pnlFile)
        Me.Name = "F_SidoImport"
        Me.Text = "指導要録用データの読み込み"
        Me.TitleString = "指導要録用データの読み込み"
        Me.Controls.SetChildIndex(Me.pnlFile, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlFile.ResumeLayout(False)
        Me.pnlFile.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFile As ComControl.ComHimaSubPanel
    Friend WithEvents rdbType2 As ComControl.ComRadioButton
    Friend WithEvents rdbType1 As ComControl.ComRadioButton
End Class
