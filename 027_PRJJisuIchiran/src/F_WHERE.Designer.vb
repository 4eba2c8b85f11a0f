<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_WHERE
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
        Me.rdoList2 = New ComControl.ComRadioButton()
        Me.rdoList1 = New ComControl.ComRadioButton()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.cmbTo = New ComControl.ComClassicComboBox()
        Me.cmbFrom = New ComControl.ComClassicComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 185)
        Me.pnlBottom.Size = New System.Drawing.Size(471, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(100, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(253, 16)
        '
        'rdoList2
        '
        Me.rdoList2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoList2.ForeColor = System.Drawing.Color.Black
        Me.rdoList2.Location = New System.Drawing.Point(20, 80)
        Me.rdoList2.Name = "rdoList2"
        Me.rdoList2.Size = New System.Drawing.Size(247, 26)
        Me.rdoList2.TabIndex = 111
        Me.rdoList2.Text = "クラスの指定"
        Me.rdoList2.UseVisualStyleBackColor = True
        '
        'rdoList1
        '
        Me.rdoList1.Checked = True
        Me.rdoList1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoList1.ForeColor = System.Drawing.Color.Black
        Me.rdoList1.Location = New System.Drawing.Point(20, 43)
        Me.rdoList1.Name = "rdoList1"
        Me.rdoList1.Size = New System.Drawing.Size(178, 26)
        Me.rdoList1.TabIndex = 121
        Me.rdoList1.TabStop = True
        Me.rdoList1.Text = "現在表示中のクラス"
        Me.rdoList1.UseVisualStyleBackColor = True
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.ArrangeValue = 1
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ComHimaSubPanel1.Controls.Add(Me.cmbTo)
        Me.ComHimaSubPanel1.Controls.Add(Me.cmbFrom)
        Me.ComHimaSubPanel1.Controls.Add(Me.rdoList2)
        Me.ComHimaSubPanel1.Controls.Add(Me.rdoList1)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label3)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(4, 38)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(471, 141)
        Me.ComHimaSubPanel1.TabIndex = 122
        Me.ComHimaSubPanel1.Title = "印刷範囲の指定"
        '
        'cmbTo
        '
        Me.cmbTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTo.FirstBrank = False
        Me.cmbTo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTo.IntegralHeight = False
        Me.cmbTo.Location = New System.Drawing.Point(254, 112)
        Me.cmbTo.Name = "cmbTo"
        Me.cmbTo.Size = New System.Drawing.Size(197, 23)
        Me.cmbTo.TabIndex = 2779
        Me.cmbTo.Value = ""
        '
        'cmbFrom
        '
        Me.cmbFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrom.FirstBrank = False
        Me.cmbFrom.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbFrom.IntegralHeight = False
        Me.cmbFrom.Location = New System.Drawing.Point(20, 112)
        Me.cmbFrom.Name = "cmbFrom"
        Me.cmbFrom.Size = New System.Drawing.Size(197, 23)
        Me.cmbFrom.TabIndex = 2777
        Me.cmbFrom.Value = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(223, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 23)
        Me.Label3.TabIndex = 2776
        Me.Label3.Text = "～"
        '
        'F_WHERE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(479, 252)
        Me.ControlBox = False
        Me.Controls.Add(Me.ComHimaSubPanel1)
        Me.IconImage = "アイコン_印刷"
        Me.Name = "F_WHERE"
        Me.ShowIcon = False
        Me.Text = "印刷範囲の指定"
        Me.TitleString = "印刷範囲の指定"
        Me.Controls.SetChildIndex(Me.ComHimaSubPanel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rdoList2 As ComControl.ComRadioButton
    Friend WithEvents rdoList1 As ComControl.ComRadioButton
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents cmbFrom As ComControl.ComClassicComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbTo As ComControl.ComClassicComboBox
End Class
