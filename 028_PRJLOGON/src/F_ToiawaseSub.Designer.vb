<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ToiawaseSub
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ToiawaseSub))
        Me.pnlTel = New ComControl.ComHimaSubPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlMail = New ComControl.ComHimaSubPanel()
        Me.btnAccess = New ComControl.ComButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.pnlTel.SuspendLayout()
        Me.pnlMail.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 340)
        Me.pnlBottom.Size = New System.Drawing.Size(373, 63)
        Me.pnlBottom.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(54, 16)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "ポップアップ閉じる"
        Me.btnClose.Location = New System.Drawing.Point(141, 16)
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        '
        'pnlTel
        '
        Me.pnlTel.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlTel.Controls.Add(Me.Label4)
        Me.pnlTel.Controls.Add(Me.Label3)
        Me.pnlTel.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlTel.Location = New System.Drawing.Point(4, 38)
        Me.pnlTel.Name = "pnlTel"
        Me.pnlTel.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlTel.Size = New System.Drawing.Size(373, 118)
        Me.pnlTel.TabIndex = 0
        Me.pnlTel.Title = "電話によるお問い合わせ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(305, 23)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "TEL 0120-000-000 (月～金 9:00～17:00)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(201, 23)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "ひまわりICTサポートデスク"
        '
        'pnlMail
        '
        Me.pnlMail.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlMail.Controls.Add(Me.btnAccess)
        Me.pnlMail.Controls.Add(Me.Label5)
        Me.pnlMail.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlMail.Location = New System.Drawing.Point(4, 162)
        Me.pnlMail.Name = "pnlMail"
        Me.pnlMail.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlMail.Size = New System.Drawing.Size(373, 172)
        Me.pnlMail.TabIndex = 1
        Me.pnlMail.Title = "メールによるお問い合わせ"
        '
        'btnAccess
        '
        Me.btnAccess.BackColor = System.Drawing.SystemColors.Control
        Me.btnAccess.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAccess.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAccess.ForeColor = System.Drawing.Color.Black
        Me.btnAccess.Location = New System.Drawing.Point(116, 129)
        Me.btnAccess.Name = "btnAccess"
        Me.btnAccess.Size = New System.Drawing.Size(137, 34)
        Me.btnAccess.TabIndex = 12
        Me.btnAccess.Text = "アクセスする"
        Me.btnAccess.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(25, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(295, 69)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "インターネット経由でひまわり先生のお問" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "い合わせのページにアクセスします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "よろしいです" & _
    "か？"
        '
        'F_ToiawaseSub
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(381, 407)
        Me.Controls.Add(Me.pnlMail)
        Me.Controls.Add(Me.pnlTel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "I_アイコン_お問い合わせ"
        Me.Name = "F_ToiawaseSub"
        Me.Text = "お問い合わせ"
        Me.TitleString = "お問い合わせ"
        Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.閉じるのみ
        Me.Controls.SetChildIndex(Me.pnlTel, 0)
        Me.Controls.SetChildIndex(Me.pnlMail, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlTel.ResumeLayout(False)
        Me.pnlTel.PerformLayout()
        Me.pnlMail.ResumeLayout(False)
        Me.pnlMail.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTel As ComControl.ComHimaSubPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlMail As ComControl.ComHimaSubPanel
    Friend WithEvents Label5 As Label
    Friend WithEvents btnAccess As ComControl.ComButton
End Class
