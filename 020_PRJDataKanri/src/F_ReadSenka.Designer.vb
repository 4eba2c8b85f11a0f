<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ReadSenka
    Inherits ComControl.ComHimaSubFormA

    'Form は Dispose をオーバーライドして、コンポーネントの一覧をクリーンアップします。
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
        Me.pnlSenka = New ComControl.ComHimaSubPanel()
        Me.rdbData2 = New ComControl.ComRadioButton()
        Me.rdbData1 = New ComControl.ComRadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.pnlSenka.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 164)
        Me.pnlBottom.Size = New System.Drawing.Size(622, 63)
        Me.pnlBottom.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(178, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(331, 16)
        '
        'pnlSenka
        '
        Me.pnlSenka.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlSenka.Controls.Add(Me.rdbData2)
        Me.pnlSenka.Controls.Add(Me.rdbData1)
        Me.pnlSenka.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlSenka.Location = New System.Drawing.Point(4, 38)
        Me.pnlSenka.Name = "pnlSenka"
        Me.pnlSenka.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSenka.Size = New System.Drawing.Size(622, 120)
        Me.pnlSenka.TabIndex = 0
        Me.pnlSenka.Title = "読み込むデータの選択"
        '
        'rdbData2
        '
        Me.rdbData2.AutoSize = True
        Me.rdbData2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbData2.Location = New System.Drawing.Point(29, 74)
        Me.rdbData2.Name = "rdbData2"
        Me.rdbData2.Size = New System.Drawing.Size(313, 27)
        Me.rdbData2.TabIndex = 1
        Me.rdbData2.Text = "自分が書き出したクラスの週案データのみ"
        Me.rdbData2.UseVisualStyleBackColor = True
        '
        'rdbData1
        '
        Me.rdbData1.AutoSize = True
        Me.rdbData1.Checked = True
        Me.rdbData1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbData1.Location = New System.Drawing.Point(29, 41)
        Me.rdbData1.Name = "rdbData1"
        Me.rdbData1.Size = New System.Drawing.Size(448, 27)
        Me.rdbData1.TabIndex = 0
        Me.rdbData1.TabStop = True
        Me.rdbData1.Text = "自分が書き出したクラスの全データ（成績・児童情報・週案）"
        Me.rdbData1.UseVisualStyleBackColor = True
        '
        'F_ReadSenka
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 231)
        Me.Controls.Add(Me.pnlSenka)
        Me.Name = "F_ReadSenka"
        Me.Text = "成績・週案データの読み込み"
        Me.TitleString = "成績・週案データの読み込み"
        Me.Controls.SetChildIndex(Me.pnlSenka, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlSenka.ResumeLayout(False)
        Me.pnlSenka.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlSenka As ComControl.ComHimaSubPanel
    Friend WithEvents rdbData2 As ComControl.ComRadioButton
    Friend WithEvents rdbData1 As ComControl.ComRadioButton
End Class
