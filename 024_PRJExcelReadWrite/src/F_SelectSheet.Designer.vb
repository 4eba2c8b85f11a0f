<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SelectSheet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SelectSheet))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlSheet = New System.Windows.Forms.Panel()
        Me.btnAllUnset = New ComControl.ComButton()
        Me.btnAllSet = New ComControl.ComButton()
        Me.pnlButton = New System.Windows.Forms.Panel()
        Me.pnlBottom.SuspendLayout()
        Me.pnlButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 563)
        Me.pnlBottom.Size = New System.Drawing.Size(467, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(100, 17)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(253, 17)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(34, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(265, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "読み込むシートを選択してください。"
        '
        'pnlSheet
        '
        Me.pnlSheet.AutoScroll = True
        Me.pnlSheet.Location = New System.Drawing.Point(38, 79)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(397, 394)
        Me.pnlSheet.TabIndex = 3
        '
        'btnAllUnset
        '
        Me.btnAllUnset.BackColor = System.Drawing.SystemColors.Control
        Me.btnAllUnset.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnAllUnset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnAllUnset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllUnset.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllUnset.ForeColor = System.Drawing.Color.Black
        Me.btnAllUnset.Location = New System.Drawing.Point(309, 9)
        Me.btnAllUnset.Name = "btnAllUnset"
        Me.btnAllUnset.Size = New System.Drawing.Size(77, 30)
        Me.btnAllUnset.TabIndex = 46
        Me.btnAllUnset.Text = "全て解除"
        Me.btnAllUnset.UseVisualStyleBackColor = False
        '
        'btnAllSet
        '
        Me.btnAllSet.BackColor = System.Drawing.SystemColors.Control
        Me.btnAllSet.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnAllSet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnAllSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllSet.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllSet.ForeColor = System.Drawing.Color.Black
        Me.btnAllSet.Location = New System.Drawing.Point(216, 9)
        Me.btnAllSet.Name = "btnAllSet"
        Me.btnAllSet.Size = New System.Drawing.Size(77, 30)
        Me.btnAllSet.TabIndex = 45
        Me.btnAllSet.Text = "全て選択"
        Me.btnAllSet.UseVisualStyleBackColor = False
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.btnAllUnset)
        Me.pnlButton.Controls.Add(Me.btnAllSet)
        Me.pnlButton.Location = New System.Drawing.Point(38, 483)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(396, 53)
        Me.pnlButton.TabIndex = 47
        '
        'F_SelectSheet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(475, 633)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.pnlSheet)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_SelectSheet"
        Me.Text = "読み込むシートの選択"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.シアン
        Me.TitleString = "読み込むシートの選択"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.pnlSheet, 0)
        Me.Controls.SetChildIndex(Me.pnlButton, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlButton.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlSheet As System.Windows.Forms.Panel
    Friend WithEvents btnAllUnset As ComControl.ComButton
    Friend WithEvents btnAllSet As ComControl.ComButton
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
End Class
