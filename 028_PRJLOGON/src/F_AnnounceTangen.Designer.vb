<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AnnounceTangen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AnnounceTangen))
        Me.chkTuchi = New System.Windows.Forms.CheckBox()
        Me.lblGakki = New System.Windows.Forms.Label()
        Me.lblNow = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 247)
        Me.pnlBottom.Size = New System.Drawing.Size(696, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(215, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(368, 16)
        '
        'chkTuchi
        '
        Me.chkTuchi.AutoSize = True
        Me.chkTuchi.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuchi.Location = New System.Drawing.Point(38, 209)
        Me.chkTuchi.Name = "chkTuchi"
        Me.chkTuchi.Size = New System.Drawing.Size(284, 27)
        Me.chkTuchi.TabIndex = 5
        Me.chkTuchi.Text = "今後、このメッセージを表示しない。"
        Me.chkTuchi.UseVisualStyleBackColor = True
        '
        'lblGakki
        '
        Me.lblGakki.AutoSize = True
        Me.lblGakki.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGakki.Location = New System.Drawing.Point(35, 93)
        Me.lblGakki.Name = "lblGakki"
        Me.lblGakki.Size = New System.Drawing.Size(469, 23)
        Me.lblGakki.TabIndex = 4
        Me.lblGakki.Text = "{0}のテストの設定から{1}以降のテスト構成を自動で設定します。"
        '
        'lblNow
        '
        Me.lblNow.AutoSize = True
        Me.lblNow.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNow.Location = New System.Drawing.Point(33, 60)
        Me.lblNow.Name = "lblNow"
        Me.lblNow.Size = New System.Drawing.Size(484, 23)
        Me.lblNow.TabIndex = 3
        Me.lblNow.Text = "ひまわり先生{0}の{1}以降の単元データがインストールされました。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(35, 147)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(622, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "※自作（他社）で設定している教科は，{1}以降も自動で自作（他社）の設定となります。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(35, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "よろしいですか？"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(48, 170)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(400, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "この際，見本出版のテストの単元構成がコピーされます。"
        '
        'F_AnnounceTangen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 314)
        Me.Controls.Add(Me.chkTuchi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblGakki)
        Me.Controls.Add(Me.lblNow)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_AnnounceTangen"
        Me.Text = "単元データのバージョンアップのお知らせ"
        Me.TitleString = "単元データのバージョンアップのお知らせ"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.lblNow, 0)
        Me.Controls.SetChildIndex(Me.lblGakki, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.chkTuchi, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub

    Friend WithEvents chkTuchi As System.Windows.Forms.CheckBox
    Friend WithEvents lblGakki As System.Windows.Forms.Label
    Friend WithEvents lblNow As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
