<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_MenuOption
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstMenu = New System.Windows.Forms.CheckedListBox()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 330)
        Me.pnlBottom.Size = New System.Drawing.Size(397, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(66, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(219, 16)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(25, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(355, 22)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "表示する機能にチェックを付けてください。"
        '
        'lstMenu
        '
        Me.lstMenu.CheckOnClick = True
        Me.lstMenu.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lstMenu.Location = New System.Drawing.Point(25, 85)
        Me.lstMenu.Name = "lstMenu"
        Me.lstMenu.Size = New System.Drawing.Size(355, 230)
        Me.lstMenu.TabIndex = 0
        '
        'F_MenuOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 397)
        Me.Controls.Add(Me.lstMenu)
        Me.Controls.Add(Me.Label1)
        Me.Name = "F_MenuOption"
        Me.Text = "機能メニューの表示"
        Me.TitleString = "機能メニューの表示"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.lstMenu, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstMenu As System.Windows.Forms.CheckedListBox
End Class
