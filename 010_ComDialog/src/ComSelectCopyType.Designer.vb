<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComSelectCopyType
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
        Me.rdbAll = New ComControl.ComRadioButton()
        Me.rdbKyoka = New ComControl.ComRadioButton()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.pnlBottom.SuspendLayout()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 167)
        Me.pnlBottom.Size = New System.Drawing.Size(366, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(50, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(203, 16)
        '
        'rdbAll
        '
        Me.rdbAll.AutoSize = True
        Me.rdbAll.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbAll.Location = New System.Drawing.Point(188, 45)
        Me.rdbAll.Name = "rdbAll"
        Me.rdbAll.Size = New System.Drawing.Size(73, 19)
        Me.rdbAll.TabIndex = 5
        Me.rdbAll.Text = "全教科"
        Me.rdbAll.UseVisualStyleBackColor = True
        '
        'rdbKyoka
        '
        Me.rdbKyoka.AutoSize = True
        Me.rdbKyoka.Checked = True
        Me.rdbKyoka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbKyoka.Location = New System.Drawing.Point(20, 45)
        Me.rdbKyoka.Name = "rdbKyoka"
        Me.rdbKyoka.Size = New System.Drawing.Size(153, 19)
        Me.rdbKyoka.TabIndex = 4
        Me.rdbKyoka.TabStop = True
        Me.rdbKyoka.Text = "現在表示中の教科"
        Me.rdbKyoka.UseVisualStyleBackColor = True
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ComHimaSubPanel1.Controls.Add(Me.rdbKyoka)
        Me.ComHimaSubPanel1.Controls.Add(Me.rdbAll)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(4, 38)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(358, 102)
        Me.ComHimaSubPanel1.TabIndex = 6
        Me.ComHimaSubPanel1.Title = "範囲の選択"
        Me.ComHimaSubPanel1.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.青
        '
        'ComSelectCopyType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 234)
        Me.ControlBox = False
        Me.Controls.Add(Me.ComHimaSubPanel1)
        Me.Name = "ComSelectCopyType"
        Me.ShowIcon = False
        Me.Text = "テストの評価基準に合わせる"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.青
        Me.TitleString = "テストの評価基準に合わせる"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.ComHimaSubPanel1, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rdbAll As ComControl.ComRadioButton
    Friend WithEvents rdbKyoka As ComControl.ComRadioButton
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
End Class
