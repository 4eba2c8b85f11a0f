<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComForm1
    Inherits ComControl.ComForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComForm1))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.pnlFill = New System.Windows.Forms.Panel()
        Me.cmbClass = New ComControl.ComClassicComboBox()
        Me.cmbGaki = New ComControl.ComClassicComboBox()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1264, 60)
        Me.pnlTop.TabIndex = 2
        '
        'pnlBottom
        '
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 661)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1264, 40)
        Me.pnlBottom.TabIndex = 5
        '
        'pnlRight
        '
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(964, 60)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(300, 601)
        Me.pnlRight.TabIndex = 4
        '
        'pnlFill
        '
        Me.pnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFill.Location = New System.Drawing.Point(0, 60)
        Me.pnlFill.Name = "pnlFill"
        Me.pnlFill.Size = New System.Drawing.Size(964, 601)
        Me.pnlFill.TabIndex = 3
        '
        'cmbClass
        '
        Me.cmbClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClass.FirstBrank = False
        Me.cmbClass.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.cmbClass.IntegralHeight = False
        Me.cmbClass.Location = New System.Drawing.Point(690, 12)
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.Size = New System.Drawing.Size(120, 23)
        Me.cmbClass.TabIndex = 0
        Me.cmbClass.Value = ""
        '
        'cmbGaki
        '
        Me.cmbGaki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGaki.FirstBrank = False
        Me.cmbGaki.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.cmbGaki.IntegralHeight = False
        Me.cmbGaki.Location = New System.Drawing.Point(826, 12)
        Me.cmbGaki.Name = "cmbGaki"
        Me.cmbGaki.Size = New System.Drawing.Size(100, 23)
        Me.cmbGaki.TabIndex = 1
        Me.cmbGaki.Value = ""
        '
        'ComForm1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1264, 701)
        Me.Controls.Add(Me.cmbGaki)
        Me.Controls.Add(Me.cmbClass)
        Me.Controls.Add(Me.pnlFill)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ComForm1"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents pnlFill As System.Windows.Forms.Panel
    Public WithEvents pnlTop As System.Windows.Forms.Panel
    Public WithEvents pnlBottom As System.Windows.Forms.Panel
    Public WithEvents pnlRight As System.Windows.Forms.Panel
    Public WithEvents cmbClass As ComClassicComboBox
    Public WithEvents cmbGaki As ComClassicComboBox

End Class
