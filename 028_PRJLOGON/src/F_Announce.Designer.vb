<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Announce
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
        Me.chkTuchi = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNow = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 203)
        Me.pnlBottom.Size = New System.Drawing.Size(529, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(132, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(285, 16)
        '
        'chkTuchi
        '
        Me.chkTuchi.AutoSize = True
        Me.chkTuchi.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuchi.Location = New System.Drawing.Point(38, 144)
        Me.chkTuchi.Name = "chkTuchi"
        Me.chkTuchi.Size = New System.Drawing.Size(284, 27)
        Me.chkTuchi.TabIndex = 5
        Me.chkTuchi.Text = "今後、このメッセージを表示しない。"
        Me.chkTuchi.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(35, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(265, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "ダウンロードページに移動しますか？"
        '
        'lblNow
        '
        Me.lblNow.AutoSize = True
        Me.lblNow.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNow.Location = New System.Drawing.Point(33, 72)
        Me.lblNow.Name = "lblNow"
        Me.lblNow.Size = New System.Drawing.Size(454, 23)
        Me.lblNow.TabIndex = 3
        Me.lblNow.Text = "ひまわり先生{0}の最新バージョン【{1}】が公開されています。"
        '
        'F_Announce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(537, 270)
        Me.Controls.Add(Me.chkTuchi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblNow)
        Me.Name = "F_Announce"
        Me.Text = "バージョンアップのお知らせ"
        Me.TitleString = "バージョンアップのお知らせ"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.lblNow, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.chkTuchi, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkTuchi As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblNow As System.Windows.Forms.Label
End Class
