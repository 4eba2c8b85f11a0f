<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComHimaFormC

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
        Me.pnlRight = New ComControl.ComHimaSidePanel()
        Me.btnTenkey = New ComControl.ComHimaButton()
        Me.pnlOther = New System.Windows.Forms.Panel()
        Me.pnlBase.SuspendLayout()
        CType(Me.picSubject6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.MoveType = ComControl.ComHimaButton.遷移タイプ.なし
        '
        'btnCancel
        '
        Me.btnCancel.MoveType = ComControl.ComHimaButton.遷移タイプ.なし
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(151, 7)
        '
        'btnExcel
        '
        Me.btnExcel.MoveType = ComControl.ComHimaButton.遷移タイプ.なし
        '
        'btnPrint
        '
        Me.btnPrint.MoveType = ComControl.ComHimaButton.遷移タイプ.なし
        '
        'pnlUndoRedo
        '
        Me.pnlUndoRedo.Location = New System.Drawing.Point(932, 60)
        Me.pnlUndoRedo.Visible = False
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 1
        Me.pnlRight.BackColor = System.Drawing.Color.Transparent
        Me.pnlRight.Location = New System.Drawing.Point(918, 109)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(212, 568)
        Me.pnlRight.TabIndex = 2
        '
        'btnTenkey
        '
        Me.btnTenkey.BackColor = System.Drawing.Color.Transparent
        Me.btnTenkey.ImageName = "B_マウス入力"
        Me.btnTenkey.Location = New System.Drawing.Point(918, 63)
        Me.btnTenkey.Name = "btnTenkey"
        Me.btnTenkey.Size = New System.Drawing.Size(125, 43)
        Me.btnTenkey.TabIndex = 1
        Me.btnTenkey.Visible = False
        '
        'pnlOther
        '
        Me.pnlOther.BackColor = System.Drawing.Color.Transparent
        Me.pnlOther.Location = New System.Drawing.Point(918, 63)
        Me.pnlOther.Name = "pnlOther"
        Me.pnlOther.Size = New System.Drawing.Size(212, 47)
        Me.pnlOther.TabIndex = 49
        Me.pnlOther.Visible = False
        '
        'ComHimaFormC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Controls.Add(Me.pnlOther)
        Me.Controls.Add(Me.btnTenkey)
        Me.Controls.Add(Me.pnlRight)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "ComHimaFormC"
        Me.Controls.SetChildIndex(Me.pnlUndoRedo, 0)
        Me.Controls.SetChildIndex(Me.pnlRight, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.cmbClass, 0)
        Me.Controls.SetChildIndex(Me.pnlBase, 0)
        Me.Controls.SetChildIndex(Me.btnTenkey, 0)
        Me.Controls.SetChildIndex(Me.pnlOther, 0)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.picSubject6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents pnlRight As ComControl.ComHimaSidePanel
    Public WithEvents btnTenkey As ComControl.ComHimaButton
    Protected WithEvents pnlOther As System.Windows.Forms.Panel

End Class
