<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SetteiClear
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SetteiClear))
        Me.rdbClear1 = New ComControl.ComRadioButton()
        Me.rdbClear2 = New ComControl.ComRadioButton()
        Me.chkGaki1 = New ComControl.ComCheckBox()
        Me.chkGaki2 = New ComControl.ComCheckBox()
        Me.chkGaki3 = New ComControl.ComCheckBox()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 190)
        Me.pnlBottom.Size = New System.Drawing.Size(387, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(60, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(213, 16)
        '
        'rdbClear1
        '
        Me.rdbClear1.AutoSize = True
        Me.rdbClear1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbClear1.Location = New System.Drawing.Point(55, 64)
        Me.rdbClear1.Name = "rdbClear1"
        Me.rdbClear1.Size = New System.Drawing.Size(153, 19)
        Me.rdbClear1.TabIndex = 0
        Me.rdbClear1.TabStop = True
        Me.rdbClear1.Text = "現在表示中の単元"
        Me.rdbClear1.UseVisualStyleBackColor = True
        '
        'rdbClear2
        '
        Me.rdbClear2.AutoSize = True
        Me.rdbClear2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbClear2.Location = New System.Drawing.Point(55, 102)
        Me.rdbClear2.Name = "rdbClear2"
        Me.rdbClear2.Size = New System.Drawing.Size(153, 19)
        Me.rdbClear2.TabIndex = 1
        Me.rdbClear2.TabStop = True
        Me.rdbClear2.Text = "現在表示中の教科"
        Me.rdbClear2.UseVisualStyleBackColor = True
        '
        'chkGaki1
        '
        Me.chkGaki1.AutoSize = True
        Me.chkGaki1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGaki1.Location = New System.Drawing.Point(75, 133)
        Me.chkGaki1.Name = "chkGaki1"
        Me.chkGaki1.Size = New System.Drawing.Size(66, 19)
        Me.chkGaki1.TabIndex = 2
        Me.chkGaki1.Text = "1学期"
        Me.chkGaki1.UseVisualStyleBackColor = True
        '
        'chkGaki2
        '
        Me.chkGaki2.AutoSize = True
        Me.chkGaki2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGaki2.Location = New System.Drawing.Point(169, 133)
        Me.chkGaki2.Name = "chkGaki2"
        Me.chkGaki2.Size = New System.Drawing.Size(66, 19)
        Me.chkGaki2.TabIndex = 2
        Me.chkGaki2.Text = "1学期"
        Me.chkGaki2.UseVisualStyleBackColor = True
        '
        'chkGaki3
        '
        Me.chkGaki3.AutoSize = True
        Me.chkGaki3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGaki3.Location = New System.Drawing.Point(259, 133)
        Me.chkGaki3.Name = "chkGaki3"
        Me.chkGaki3.Size = New System.Drawing.Size(66, 19)
        Me.chkGaki3.TabIndex = 2
        Me.chkGaki3.Text = "1学期"
        Me.chkGaki3.UseVisualStyleBackColor = True
        '
        'F_SetteiClear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(395, 257)
        Me.Controls.Add(Me.chkGaki3)
        Me.Controls.Add(Me.chkGaki2)
        Me.Controls.Add(Me.chkGaki1)
        Me.Controls.Add(Me.rdbClear1)
        Me.Controls.Add(Me.rdbClear2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_SetteiClear"
        Me.Text = "評価項目のクリア"
        Me.TitleString = "評価項目のクリア"
        Me.Controls.SetChildIndex(Me.rdbClear2, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.rdbClear1, 0)
        Me.Controls.SetChildIndex(Me.chkGaki1, 0)
        Me.Controls.SetChildIndex(Me.chkGaki2, 0)
        Me.Controls.SetChildIndex(Me.chkGaki3, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdbClear1 As ComControl.ComRadioButton
    Friend WithEvents rdbClear2 As ComControl.ComRadioButton
    Friend WithEvents chkGaki1 As ComControl.ComCheckBox
    Friend WithEvents chkGaki2 As ComControl.ComCheckBox
    Friend WithEvents chkGaki3 As ComControl.ComCheckBox
End Class
