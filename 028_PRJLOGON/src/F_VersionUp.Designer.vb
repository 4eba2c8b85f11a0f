<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_VersionUp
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
        Me.pnlVersion = New ComControl.ComHimaSubPanel()
        Me.btnKakunin = New ComControl.ComButton()
        Me.pnlAnnounce = New ComControl.ComHimaSubPanel()
        Me.chkAnnounce = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.pnlVersion.SuspendLayout()
        Me.pnlAnnounce.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 261)
        Me.pnlBottom.Size = New System.Drawing.Size(381, 63)
        Me.pnlBottom.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(58, 16)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "ポップアップ閉じる"
        Me.btnClose.Location = New System.Drawing.Point(145, 16)
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        '
        'pnlVersion
        '
        Me.pnlVersion.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlVersion.Controls.Add(Me.btnKakunin)
        Me.pnlVersion.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlVersion.Location = New System.Drawing.Point(4, 38)
        Me.pnlVersion.Name = "pnlVersion"
        Me.pnlVersion.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlVersion.Size = New System.Drawing.Size(381, 101)
        Me.pnlVersion.TabIndex = 0
        Me.pnlVersion.Title = "現在のバージョン"
        '
        'btnKakunin
        '
        Me.btnKakunin.BackColor = System.Drawing.SystemColors.Control
        Me.btnKakunin.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnKakunin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnKakunin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKakunin.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKakunin.Location = New System.Drawing.Point(75, 45)
        Me.btnKakunin.Name = "btnKakunin"
        Me.btnKakunin.Size = New System.Drawing.Size(225, 37)
        Me.btnKakunin.TabIndex = 0
        Me.btnKakunin.Text = "最新バージョンの確認"
        Me.btnKakunin.UseVisualStyleBackColor = False
        '
        'pnlAnnounce
        '
        Me.pnlAnnounce.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlAnnounce.Controls.Add(Me.chkAnnounce)
        Me.pnlAnnounce.Controls.Add(Me.Label1)
        Me.pnlAnnounce.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlAnnounce.Location = New System.Drawing.Point(4, 145)
        Me.pnlAnnounce.Name = "pnlAnnounce"
        Me.pnlAnnounce.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAnnounce.Size = New System.Drawing.Size(381, 110)
        Me.pnlAnnounce.TabIndex = 1
        Me.pnlAnnounce.Title = "バージョンアップ通知"
        '
        'chkAnnounce
        '
        Me.chkAnnounce.AutoSize = True
        Me.chkAnnounce.Checked = True
        Me.chkAnnounce.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAnnounce.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAnnounce.Location = New System.Drawing.Point(34, 40)
        Me.chkAnnounce.Name = "chkAnnounce"
        Me.chkAnnounce.Size = New System.Drawing.Size(329, 27)
        Me.chkAnnounce.TabIndex = 3
        Me.chkAnnounce.Text = "起動時に最新バージョンがあれば通知する。"
        Me.chkAnnounce.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(51, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "※インターネット接続が必要です。"
        '
        'F_VersionUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 328)
        Me.Controls.Add(Me.pnlAnnounce)
        Me.Controls.Add(Me.pnlVersion)
        Me.IconImage = "I_アイコン_ひまわり先生の設定"
        Me.Name = "F_VersionUp"
        Me.Text = "ひまわり先生のバージョンアップ"
        Me.TitleString = "ひまわり先生のバージョンアップ"
        Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.OKのみ
        Me.Controls.SetChildIndex(Me.pnlVersion, 0)
        Me.Controls.SetChildIndex(Me.pnlAnnounce, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlVersion.ResumeLayout(False)
        Me.pnlAnnounce.ResumeLayout(False)
        Me.pnlAnnounce.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlVersion As ComControl.ComHimaSubPanel
    Friend WithEvents btnKakunin As ComControl.ComButton
    Friend WithEvents pnlAnnounce As ComControl.ComHimaSubPanel
    Friend WithEvents chkAnnounce As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
