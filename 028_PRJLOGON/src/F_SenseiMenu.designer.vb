<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SenseiMenu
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
        Me.btnIconChange = New ComControl.ComHimaButton()
        Me.btnRename = New ComControl.ComHimaButton()
        Me.btnPwdChange = New ComControl.ComHimaButton()
        Me.btnDeleteSensei = New ComControl.ComHimaButton()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 338)
        Me.pnlBottom.Size = New System.Drawing.Size(392, 63)
        Me.pnlBottom.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(63, 16)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "ポップアップ閉じる"
        Me.btnClose.Location = New System.Drawing.Point(150, 16)
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        '
        'btnIconChange
        '
        Me.btnIconChange.BackColor = System.Drawing.Color.Transparent
        Me.btnIconChange.ImageName = "先生アイコンの変更"
        Me.btnIconChange.Location = New System.Drawing.Point(76, 138)
        Me.btnIconChange.Name = "btnIconChange"
        Me.btnIconChange.Size = New System.Drawing.Size(254, 41)
        Me.btnIconChange.TabIndex = 1
        '
        'btnRename
        '
        Me.btnRename.BackColor = System.Drawing.Color.Transparent
        Me.btnRename.ImageName = "先生名の変更"
        Me.btnRename.Location = New System.Drawing.Point(76, 208)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(254, 41)
        Me.btnRename.TabIndex = 2
        '
        'btnPwdChange
        '
        Me.btnPwdChange.BackColor = System.Drawing.Color.Transparent
        Me.btnPwdChange.ImageName = "B_パスワードの変更"
        Me.btnPwdChange.Location = New System.Drawing.Point(76, 68)
        Me.btnPwdChange.Name = "btnPwdChange"
        Me.btnPwdChange.Size = New System.Drawing.Size(254, 41)
        Me.btnPwdChange.TabIndex = 0
        '
        'btnDeleteSensei
        '
        Me.btnDeleteSensei.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteSensei.ImageName = "先生情報の削除"
        Me.btnDeleteSensei.Location = New System.Drawing.Point(76, 278)
        Me.btnDeleteSensei.Name = "btnDeleteSensei"
        Me.btnDeleteSensei.Size = New System.Drawing.Size(254, 41)
        Me.btnDeleteSensei.TabIndex = 3
        '
        'F_SenseiMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 405)
        Me.Controls.Add(Me.btnPwdChange)
        Me.Controls.Add(Me.btnDeleteSensei)
        Me.Controls.Add(Me.btnRename)
        Me.Controls.Add(Me.btnIconChange)
        Me.IconImage = "I_アイコン_先生情報の設定"
        Me.Name = "F_SenseiMenu"
        Me.Text = "アカウント情報の設定"
        Me.TitleString = "アカウント情報の設定"
        Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.OK_Only
        Me.Controls.SetChildIndex(Me.btnIconChange, 0)
        Me.Controls.SetChildIndex(Me.btnRename, 0)
        Me.Controls.SetChildIndex(Me.btnDeleteSensei, 0)
        Me.Controls.SetChildIndex(Me.btnPwdChange, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnIconChange As ComControl.ComHimaButton
    Friend WithEvents btnRename As ComControl.ComHimaButton
    Friend WithEvents btnPwdChange As ComControl.ComHimaButton
    Friend WithEvents btnDeleteSensei As ComControl.ComHimaButton
End Class
