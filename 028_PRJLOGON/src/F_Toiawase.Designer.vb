<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Toiawase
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
        Me.btnToiawase = New ComControl.ComHimaButton()
        Me.btnHomePage = New ComControl.ComHimaButton()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 240)
        Me.pnlBottom.Size = New System.Drawing.Size(438, 63)
        Me.pnlBottom.TabIndex = 2
        '
        'btnClose
        '
        Me.btnClose.ImageName = "ポップアップ閉じる"
        Me.btnClose.Location = New System.Drawing.Point(174, 16)
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        '
        'btnToiawase
        '
        Me.btnToiawase.BackColor = System.Drawing.Color.Transparent
        Me.btnToiawase.ImageName = "B_お問い合わせ大"
        Me.btnToiawase.Location = New System.Drawing.Point(90, 72)
        Me.btnToiawase.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.btnToiawase.Name = "btnToiawase"
        Me.btnToiawase.Size = New System.Drawing.Size(254, 41)
        Me.btnToiawase.TabIndex = 0
        '
        'btnHomePage
        '
        Me.btnHomePage.BackColor = System.Drawing.Color.Transparent
        Me.btnHomePage.ImageName = "B_光文書院のホームページへ"
        Me.btnHomePage.Location = New System.Drawing.Point(90, 152)
        Me.btnHomePage.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.btnHomePage.Name = "btnHomePage"
        Me.btnHomePage.Size = New System.Drawing.Size(254, 41)
        Me.btnHomePage.TabIndex = 1
        '
        'F_Toiawase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 307)
        Me.Controls.Add(Me.btnHomePage)
        Me.Controls.Add(Me.btnToiawase)
        Me.IconImage = "I_アイコン_お問い合わせ"
        Me.Name = "F_Toiawase"
        Me.Text = "お問い合わせ"
        Me.TitleString = "お問い合わせ"
        Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.閉じるのみ
        Me.Controls.SetChildIndex(Me.btnToiawase, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.btnHomePage, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnToiawase As ComControl.ComHimaButton
    Friend WithEvents btnHomePage As ComControl.ComHimaButton
End Class
