<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Progress
    Inherits ComControl.ComHimaSubForm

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
        Me.ComHimaPicture1 = New ComControl.ComHimaPicture()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pgsBar = New System.Windows.Forms.ProgressBar()
        CType(Me.ComHimaPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComHimaPicture1
        '
        Me.ComHimaPicture1.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaPicture1.ImageName = "O_説明用アバター"
        Me.ComHimaPicture1.Location = New System.Drawing.Point(12, 40)
        Me.ComHimaPicture1.Name = "ComHimaPicture1"
        Me.ComHimaPicture1.Size = New System.Drawing.Size(80, 80)
        Me.ComHimaPicture1.TabIndex = 0
        Me.ComHimaPicture1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(98, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(430, 28)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "バックアップ中です。しばらくお待ちください。"
        '
        'pgsBar
        '
        Me.pgsBar.Location = New System.Drawing.Point(98, 85)
        Me.pgsBar.Name = "pgsBar"
        Me.pgsBar.Size = New System.Drawing.Size(466, 25)
        Me.pgsBar.TabIndex = 2
        '
        'F_Progress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(576, 128)
        Me.Controls.Add(Me.pgsBar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComHimaPicture1)
        Me.Name = "F_Progress"
        Me.Text = "F_Progress"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.緑
        CType(Me.ComHimaPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComHimaPicture1 As ComControl.ComHimaPicture
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pgsBar As System.Windows.Forms.ProgressBar
End Class
