<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_EasySettei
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
        Me.pnlSentaku = New ComControl.ComHimaSubPanel()
        Me.rdbType2 = New ComControl.ComRadioButton()
        Me.rdbType1 = New ComControl.ComRadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.pnlSentaku.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 134)
        Me.pnlBottom.Size = New System.Drawing.Size(366, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(51, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(204, 16)
        '
        'pnlSentaku
        '
        Me.pnlSentaku.ArrangeValue = 1
        Me.pnlSentaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlSentaku.Controls.Add(Me.rdbType2)
        Me.pnlSentaku.Controls.Add(Me.rdbType1)
        Me.pnlSentaku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlSentaku.Location = New System.Drawing.Point(5, 41)
        Me.pnlSentaku.Name = "pnlSentaku"
        Me.pnlSentaku.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSentaku.Size = New System.Drawing.Size(365, 87)
        Me.pnlSentaku.TabIndex = 1
        Me.pnlSentaku.Title = "「光文書院の評価項目の読込」を行う範囲の選択"
        Me.pnlSentaku.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.赤
        '
        'rdbType2
        '
        Me.rdbType2.AutoSize = True
        Me.rdbType2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbType2.Location = New System.Drawing.Point(20, 57)
        Me.rdbType2.Name = "rdbType2"
        Me.rdbType2.Size = New System.Drawing.Size(153, 19)
        Me.rdbType2.TabIndex = 1
        Me.rdbType2.Text = "現在表示中の教科"
        Me.rdbType2.UseVisualStyleBackColor = True
        '
        'rdbType1
        '
        Me.rdbType1.AutoSize = True
        Me.rdbType1.Checked = True
        Me.rdbType1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbType1.Location = New System.Drawing.Point(20, 36)
        Me.rdbType1.Name = "rdbType1"
        Me.rdbType1.Size = New System.Drawing.Size(153, 19)
        Me.rdbType1.TabIndex = 0
        Me.rdbType1.TabStop = True
        Me.rdbType1.Text = "現在表示中の単元"
        Me.rdbType1.UseVisualStyleBackColor = True
        '
        'F_EasySettei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(375, 201)
        Me.Controls.Add(Me.pnlSentaku)
        Me.Name = "F_EasySettei"
        Me.ShowIcon = False
        Me.Text = "かんたん入力設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.赤
        Me.Controls.SetChildIndex(Me.pnlSentaku, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlSentaku.ResumeLayout(False)
        Me.pnlSentaku.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlSentaku As ComControl.ComHimaSubPanel
    Friend WithEvents rdbType2 As ComControl.ComRadioButton
    Friend WithEvents rdbType1 As ComControl.ComRadioButton

End Class
