<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_NenkanSidoAlert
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
        Me.chkAnnounce = New System.Windows.Forms.CheckBox()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 230)
        Me.pnlBottom.Size = New System.Drawing.Size(581, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.ImageName = "ポップアップ閉じる"
        Me.btnClose.Location = New System.Drawing.Point(245, 16)
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!)
        Me.Label1.Location = New System.Drawing.Point(24, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(540, 110)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "この版は【年間指導計画版】です。"
        '
        'chkAnnounce
        '
        Me.chkAnnounce.AutoSize = True
        Me.chkAnnounce.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.chkAnnounce.Location = New System.Drawing.Point(28, 190)
        Me.chkAnnounce.Name = "chkAnnounce"
        Me.chkAnnounce.Size = New System.Drawing.Size(220, 24)
        Me.chkAnnounce.TabIndex = 3
        Me.chkAnnounce.Text = "今後このメッセージを表示しない"
        Me.chkAnnounce.UseVisualStyleBackColor = True
        '
        'F_NenkanSidoAlert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(589, 297)
        Me.Controls.Add(Me.chkAnnounce)
        Me.Controls.Add(Me.Label1)
        Me.Name = "F_NenkanSidoAlert"
        Me.Text = "お知らせ"
        Me.TitleString = "お知らせ"
        Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.閉じるのみ
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.chkAnnounce, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkAnnounce As System.Windows.Forms.CheckBox
End Class
