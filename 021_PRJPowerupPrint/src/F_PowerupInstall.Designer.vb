<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_PowerupInstall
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_PowerupInstall))
        Me.ComHimaPanel1 = New ComControl.ComHimaPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnAccess = New ComControl.ComButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 470)
        Me.pnlBottom.Size = New System.Drawing.Size(570, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(152, 16)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "ポップアップ閉じる"
        Me.btnClose.Location = New System.Drawing.Point(240, 16)
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        '
        'ComHimaPanel1
        '
        Me.ComHimaPanel1.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaPanel1.ImageName = "T_個別プリント_お知らせタイトル"
        Me.ComHimaPanel1.Location = New System.Drawing.Point(110, 59)
        Me.ComHimaPanel1.Name = "ComHimaPanel1"
        Me.ComHimaPanel1.Size = New System.Drawing.Size(321, 66)
        Me.ComHimaPanel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(29, 145)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(520, 69)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "サンプル出版のホームページよりバージョンアップファイルをダウンロードし，" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "バージョンアップをしてくださ" & _
    "い。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（１学期/前期単元：４月下旬予定" & Global.Microsoft.VisualBasic.ChrW(12288) & Global.Microsoft.VisualBasic.ChrW(12288) & "２学期/後期以降単元：8月予定）"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(29, 234)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(490, 46)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "バージョンアップが上手くいかない場合" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ひまわり先生を一度終了してから，バージョンアップをしてくださ" & _
    "い。"
        '
        'btnAccess
        '
        Me.btnAccess.BackColor = System.Drawing.SystemColors.Control
        Me.btnAccess.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAccess.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAccess.ForeColor = System.Drawing.Color.Black
        Me.btnAccess.Location = New System.Drawing.Point(229, 300)
        Me.btnAccess.Name = "btnAccess"
        Me.btnAccess.Size = New System.Drawing.Size(137, 34)
        Me.btnAccess.TabIndex = 13
        Me.btnAccess.Text = "アクセスする"
        Me.btnAccess.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(29, 431)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(324, 23)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "TEL 0120-123-456 (月～金 9:00～17:00)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(29, 402)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(203, 23)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "ひまわりICTサポートデスク"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(29, 375)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(265, 23)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "インターネットをご利用できない場合"
        '
        'F_PowerupInstall
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 537)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnAccess)
        Me.Controls.Add(Me.ComHimaPanel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_PowerupInstall"
        Me.Text = "個別パワーアッププリント"
        Me.TitleString = "個別パワーアッププリント"
        Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.ＯＫ＿キャンセル
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.ComHimaPanel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.btnAccess, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ComHimaPanel1 As ComControl.ComHimaPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAccess As ComControl.ComButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
