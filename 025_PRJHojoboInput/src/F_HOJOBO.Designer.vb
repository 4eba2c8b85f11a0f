<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_HOJOBO
    Inherits ComControl.ComHimaSubFormA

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnSheet1 = New ComControl.ComButton()
        Me.btnSheet2 = New ComControl.ComButton()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 150)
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
        'btnSheet1
        '
        Me.btnSheet1.BackColor = System.Drawing.SystemColors.Control
        Me.btnSheet1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSheet1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSheet1.Location = New System.Drawing.Point(75, 55)
        Me.btnSheet1.Name = "btnSheet1"
        Me.btnSheet1.Size = New System.Drawing.Size(245, 36)
        Me.btnSheet1.TabIndex = 0
        Me.btnSheet1.Text = "補助簿一覧【観点別】"
        '
        'btnSheet2
        '
        Me.btnSheet2.BackColor = System.Drawing.SystemColors.Control
        Me.btnSheet2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSheet2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSheet2.Location = New System.Drawing.Point(75, 100)
        Me.btnSheet2.Name = "btnSheet2"
        Me.btnSheet2.Size = New System.Drawing.Size(245, 36)
        Me.btnSheet2.TabIndex = 1
        Me.btnSheet2.Text = "補助簿一覧【単元別】"
        '
        'F_HOJOBO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(395, 217)
        Me.Controls.Add(Me.btnSheet1)
        Me.Controls.Add(Me.btnSheet2)
        Me.Name = "F_HOJOBO"
        Me.Text = "補助簿"
        Me.TitleString = "補助簿"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.btnSheet1, 0)
        Me.Controls.SetChildIndex(Me.btnSheet2, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSheet1 As ComControl.ComButton
    Friend WithEvents btnSheet2 As ComControl.ComButton
End Class
