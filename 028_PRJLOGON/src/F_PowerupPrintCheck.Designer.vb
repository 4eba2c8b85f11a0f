<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_PowerupPrintCheck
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
        Me.ComHimaPanel1 = New ComControl.ComHimaPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkAnnounce = New ComControl.ComHimaCheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 303)
        Me.pnlBottom.Size = New System.Drawing.Size(386, 63)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "ポップアップ閉じる"
        Me.btnClose.Location = New System.Drawing.Point(148, 16)
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        '
        'ComHimaPanel1
        '
        Me.ComHimaPanel1.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaPanel1.ImageName = "T_個別プリント_お知らせタイトル"
        Me.ComHimaPanel1.Location = New System.Drawing.Point(36, 59)
        Me.ComHimaPanel1.Name = "ComHimaPanel1"
        Me.ComHimaPanel1.Size = New System.Drawing.Size(321, 66)
        Me.ComHimaPanel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(63, 147)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(264, 27)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "児童の成績に応じたプリントが"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(63, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 27)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "出力できるようになりました！"
        '
        'chkAnnounce
        '
        Me.chkAnnounce.BackColor = System.Drawing.Color.Transparent
        Me.chkAnnounce.BoxImageName = "P_ONOFF_小"
        Me.chkAnnounce.Location = New System.Drawing.Point(41, 236)
        Me.chkAnnounce.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.chkAnnounce.Name = "chkAnnounce"
        Me.chkAnnounce.Size = New System.Drawing.Size(25, 20)
        Me.chkAnnounce.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(69, 235)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(282, 27)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "今後このメッセージを表示しない"
        '
        'F_PowerupPrintCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 370)
        Me.Controls.Add(Me.ComHimaPanel1)
        Me.Controls.Add(Me.chkAnnounce)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Name = "F_PowerupPrintCheck"
        Me.Text = "個別パワーアッププリント"
        Me.TitleString = "個別パワーアッププリント"
        Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.OKのみ
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.chkAnnounce, 0)
        Me.Controls.SetChildIndex(Me.ComHimaPanel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComHimaPanel1 As ComControl.ComHimaPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkAnnounce As ComControl.ComHimaCheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
