<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_OuputLog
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
        Me.components = New System.ComponentModel.Container()
        Me.pnlHozon = New ComControl.ComHimaSubPanel()
        Me.btnRef = New ComControl.ComButton()
        Me.txtFolder = New ComControl.ComEdit()
        Me.pnlBottom.SuspendLayout()
        Me.pnlHozon.SuspendLayout()
        CType(Me.txtFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 142)
        Me.pnlBottom.Size = New System.Drawing.Size(541, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(138, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(291, 16)
        '
        'pnlHozon
        '
        Me.pnlHozon.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlHozon.Controls.Add(Me.btnRef)
        Me.pnlHozon.Controls.Add(Me.txtFolder)
        Me.pnlHozon.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlHozon.Location = New System.Drawing.Point(4, 38)
        Me.pnlHozon.Name = "pnlHozon"
        Me.pnlHozon.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlHozon.Size = New System.Drawing.Size(541, 98)
        Me.pnlHozon.TabIndex = 1
        Me.pnlHozon.Title = "保存先の指定"
        '
        'btnRef
        '
        Me.btnRef.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRef.Location = New System.Drawing.Point(435, 42)
        Me.btnRef.Name = "btnRef"
        Me.btnRef.Size = New System.Drawing.Size(80, 30)
        Me.btnRef.TabIndex = 1
        Me.btnRef.Text = "参照"
        Me.btnRef.UseVisualStyleBackColor = True
        '
        'txtFolder
        '
        Me.txtFolder.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtFolder.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFolder.Location = New System.Drawing.Point(25, 42)
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.NoChangeBackColor = False
        Me.txtFolder.ScrollBarControl = True
        Me.txtFolder.Size = New System.Drawing.Size(403, 30)
        Me.txtFolder.TabIndex = 0
        Me.txtFolder.TagSave = False
        Me.txtFolder.Text = "ComEdit1"
        '
        'F_OuputLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 209)
        Me.Controls.Add(Me.pnlHozon)
        Me.IconImage = "I_アイコン_ひまわり先生の設定"
        Me.Name = "F_OuputLog"
        Me.Text = "ログ書き出し"
        Me.TitleString = "ログ書き出し"
        Me.Controls.SetChildIndex(Me.pnlHozon, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlHozon.ResumeLayout(False)
        CType(Me.txtFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHozon As ComControl.ComHimaSubPanel
    Friend WithEvents btnRef As ComControl.ComButton
    Friend WithEvents txtFolder As ComControl.ComEdit
End Class
