<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Restore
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Restore))
        Me.pnlData = New ComControl.ComHimaSubPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstData = New ComControl.ComListBox()
        Me.lblNotice = New System.Windows.Forms.Label()
        Me.rdbType1 = New ComControl.ComRadioButton()
        Me.rdbType2 = New ComControl.ComRadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.pnlData.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 390)
        Me.pnlBottom.Size = New System.Drawing.Size(396, 68)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(65, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(218, 16)
        '
        'pnlData
        '
        Me.pnlData.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlData.Controls.Add(Me.rdbType2)
        Me.pnlData.Controls.Add(Me.rdbType1)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Controls.Add(Me.lstData)
        Me.pnlData.Controls.Add(Me.lblNotice)
        Me.pnlData.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlData.Location = New System.Drawing.Point(4, 38)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlData.Size = New System.Drawing.Size(396, 346)
        Me.pnlData.TabIndex = 1
        Me.pnlData.Title = "復元するデータを選択して「OK」を押してください"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(34, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(205, 23)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "バックアップされている日時"
        '
        'lstData
        '
        Me.lstData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstData.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstData.FormattingEnabled = True
        Me.lstData.ItemHeight = 23
        Me.lstData.Location = New System.Drawing.Point(32, 100)
        Me.lstData.Name = "lstData"
        Me.lstData.Size = New System.Drawing.Size(334, 186)
        Me.lstData.TabIndex = 20
        '
        'lblNotice
        '
        Me.lblNotice.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNotice.ForeColor = System.Drawing.Color.Red
        Me.lblNotice.Location = New System.Drawing.Point(55, 293)
        Me.lblNotice.Name = "lblNotice"
        Me.lblNotice.Size = New System.Drawing.Size(316, 54)
        Me.lblNotice.TabIndex = 19
        Me.lblNotice.Text = "復元すると現在入力中のクラスデータは" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "クリアされます。ご注意ください。"
        '
        'rdbType1
        '
        Me.rdbType1.AutoSize = True
        Me.rdbType1.Checked = True
        Me.rdbType1.Location = New System.Drawing.Point(32, 37)
        Me.rdbType1.Name = "rdbType1"
        Me.rdbType1.Size = New System.Drawing.Size(88, 27)
        Me.rdbType1.TabIndex = 22
        Me.rdbType1.Text = "先生単位"
        Me.rdbType1.UseVisualStyleBackColor = True
        '
        'rdbType2
        '
        Me.rdbType2.AutoSize = True
        Me.rdbType2.Location = New System.Drawing.Point(141, 37)
        Me.rdbType2.Name = "rdbType2"
        Me.rdbType2.Size = New System.Drawing.Size(148, 27)
        Me.rdbType2.TabIndex = 22
        Me.rdbType2.Text = "フルバックアップ"
        Me.rdbType2.UseVisualStyleBackColor = True
        '
        'F_Restore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 462)
        Me.Controls.Add(Me.pnlData)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_Restore"
        Me.Text = "バックアップからの復元"
        Me.TitleString = "バックアップからの復元"
        Me.Controls.SetChildIndex(Me.pnlData, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlData As ComControl.ComHimaSubPanel
    Friend WithEvents lstData As ComControl.ComListBox
    Friend WithEvents lblNotice As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdbType2 As ComControl.ComRadioButton
    Friend WithEvents rdbType1 As ComControl.ComRadioButton
End Class
