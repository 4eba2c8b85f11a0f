<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AyumiSeikatsuInputAll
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
        Me.pnlFnc = New ComControl.ComHimaSubPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbHyoka = New ComControl.ComClassicComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.pnlFnc.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 171)
        Me.pnlBottom.Size = New System.Drawing.Size(500, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(113, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(267, 16)
        '
        'pnlFnc
        '
        Me.pnlFnc.ArrangeValue = 10
        Me.pnlFnc.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc.Controls.Add(Me.Panel3)
        Me.pnlFnc.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc.Location = New System.Drawing.Point(4, 39)
        Me.pnlFnc.Name = "pnlFnc"
        Me.pnlFnc.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc.Size = New System.Drawing.Size(500, 126)
        Me.pnlFnc.TabIndex = 0
        Me.pnlFnc.Title = "評価の一括入力を行います。"
        Me.pnlFnc.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.紫
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cmbHyoka)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Location = New System.Drawing.Point(31, 38)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(437, 77)
        Me.Panel3.TabIndex = 2
        '
        'cmbHyoka
        '
        Me.cmbHyoka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHyoka.DropDownWidth = 91
        Me.cmbHyoka.FirstBrank = False
        Me.cmbHyoka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbHyoka.IntegralHeight = False
        Me.cmbHyoka.ItemHeight = 15
        Me.cmbHyoka.Location = New System.Drawing.Point(208, 27)
        Me.cmbHyoka.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbHyoka.MoveType = ComControl.ComClassicComboBox.遷移タイプ.Enter
        Me.cmbHyoka.Name = "cmbHyoka"
        Me.cmbHyoka.Size = New System.Drawing.Size(91, 23)
        Me.cmbHyoka.TabIndex = 1
        Me.cmbHyoka.Value = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(128, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "【評価】"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F_AyumiSeikatsuInputAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(508, 239)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFnc)
        Me.Name = "F_AyumiSeikatsuInputAll"
        Me.ShowIcon = False
        Me.Text = "一括入力"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.紫
        Me.TitleString = "一括入力"
        Me.Controls.SetChildIndex(Me.pnlFnc, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlFnc.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFnc As ComControl.ComHimaSubPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbHyoka As ComControl.ComClassicComboBox
End Class
