<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Help
    Inherits ComHimaSubFormW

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Help))
        Me.ComHimaPicture1 = New ComControl.ComHimaPicture()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComHimaPicture2 = New ComControl.ComHimaPicture()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSupport = New ComControl.ComHimaButton()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.btnWeb = New ComControl.ComHimaButton()
        Me.pnlBase.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        CType(Me.ComHimaPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComHimaPicture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.WebBrowser1)
        Me.pnlBase.Controls.Add(Me.btnWeb)
        Me.pnlBase.Controls.Add(Me.btnSupport)
        Me.pnlBase.Controls.Add(Me.ComHimaPicture1)
        Me.pnlBase.Controls.Add(Me.ComHimaPicture2)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Controls.Add(Me.Label2)
        Me.pnlBase.Controls.Add(Me.Label3)
        Me.pnlBase.Size = New System.Drawing.Size(1040, 525)
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 571)
        Me.pnlBottom.Size = New System.Drawing.Size(1040, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(387, 16)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "ポップアップ閉じる"
        Me.btnClose.Location = New System.Drawing.Point(474, 16)
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        '
        'ComHimaPicture1
        '
        Me.ComHimaPicture1.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaPicture1.FontSize = 9.0!
        Me.ComHimaPicture1.ImageName = "P_タイトルまる_オレンジ"
        Me.ComHimaPicture1.Location = New System.Drawing.Point(14, 14)
        Me.ComHimaPicture1.Name = "ComHimaPicture1"
        Me.ComHimaPicture1.Size = New System.Drawing.Size(15, 15)
        Me.ComHimaPicture1.TabIndex = 1
        Me.ComHimaPicture1.TabStop = False
        Me.ComHimaPicture1.イメージ固定 = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(33, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 28)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "よくある質問"
        '
        'ComHimaPicture2
        '
        Me.ComHimaPicture2.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaPicture2.FontSize = 9.0!
        Me.ComHimaPicture2.ImageName = "P_タイトルまる_オレンジ"
        Me.ComHimaPicture2.Location = New System.Drawing.Point(14, 396)
        Me.ComHimaPicture2.Name = "ComHimaPicture2"
        Me.ComHimaPicture2.Size = New System.Drawing.Size(15, 15)
        Me.ComHimaPicture2.TabIndex = 1
        Me.ComHimaPicture2.TabStop = False
        Me.ComHimaPicture2.イメージ固定 = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(35, 392)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 28)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "サポート動画"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(31, 426)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(779, 46)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "ひまわり先生の操作方法・使い方を動画で確認できます。ひまわりROMをパソコンにセットしてください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「Web" &
            "サイトで視聴」では、Webサイトのサポート動画ページを表示します（インターネット接続が必要です）。"
        '
        'btnSupport
        '
        Me.btnSupport.BackColor = System.Drawing.Color.Transparent
        Me.btnSupport.ImageName = "B_サポート動画を見る"
        Me.btnSupport.Location = New System.Drawing.Point(65, 483)
        Me.btnSupport.Margin = New System.Windows.Forms.Padding(125, 225, 125, 225)
        Me.btnSupport.Name = "btnSupport"
        Me.btnSupport.Size = New System.Drawing.Size(191, 33)
        Me.btnSupport.TabIndex = 4
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(18, 41)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(1003, 331)
        Me.WebBrowser1.TabIndex = 5
        Me.WebBrowser1.Url = New System.Uri("C:\HIMA\EXE\qa.html", System.UriKind.Absolute)
        '
        'btnWeb
        '
        Me.btnWeb.BackColor = System.Drawing.Color.Transparent
        Me.btnWeb.ImageName = "Webサイトで視聴"
        Me.btnWeb.Location = New System.Drawing.Point(277, 483)
        Me.btnWeb.Margin = New System.Windows.Forms.Padding(229, 469, 229, 469)
        Me.btnWeb.Name = "btnWeb"
        Me.btnWeb.Size = New System.Drawing.Size(185, 33)
        Me.btnWeb.TabIndex = 4
        '
        'F_Help
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1048, 638)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "I_アイコン_ヘルプ"
        Me.Name = "F_Help"
        Me.Text = "ヘルプ"
        Me.TitleString = "ヘルプ"
        Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.閉じる
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.ComHimaPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComHimaPicture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ComHimaPicture1 As ComHimaPicture
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComHimaPicture2 As ComHimaPicture
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Protected Friend WithEvents btnSupport As ComHimaButton
    Protected Friend WithEvents btnWeb As ComHimaButton
End Class
