<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_KyotsuSettei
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
        Me.components = New System.ComponentModel.Container()
        Me.chkGaki3 = New ComControl.ComCheckBox()
        Me.chkGaki2 = New ComControl.ComCheckBox()
        Me.chkGaki1 = New ComControl.ComCheckBox()
        Me.txtHyoka1 = New ComControl.ComEdit()
        Me.txtHyoka2 = New ComControl.ComEdit()
        Me.txtHyoka3 = New ComControl.ComEdit()
        Me.pnlGaki = New ComControl.ComHimaSubPanel()
        Me.pnlKanten = New ComControl.ComHimaSubPanel()
        Me.cmbKanten = New ComControl.ComClassicComboBox()
        Me.pnlHyoka = New ComControl.ComHimaSubPanel()
        Me.pnlBottom.SuspendLayout()
        CType(Me.txtHyoka1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHyoka2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHyoka3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGaki.SuspendLayout()
        Me.pnlKanten.SuspendLayout()
        Me.pnlHyoka.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 354)
        Me.pnlBottom.Size = New System.Drawing.Size(579, 63)
        Me.pnlBottom.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(156, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(309, 16)
        '
        'chkGaki3
        '
        Me.chkGaki3.AutoSize = True
        Me.chkGaki3.BackColor = System.Drawing.Color.Transparent
        Me.chkGaki3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGaki3.Location = New System.Drawing.Point(188, 36)
        Me.chkGaki3.Name = "chkGaki3"
        Me.chkGaki3.Size = New System.Drawing.Size(74, 19)
        Me.chkGaki3.TabIndex = 7
        Me.chkGaki3.Text = "３学期"
        Me.chkGaki3.UseVisualStyleBackColor = False
        '
        'chkGaki2
        '
        Me.chkGaki2.AutoSize = True
        Me.chkGaki2.BackColor = System.Drawing.Color.Transparent
        Me.chkGaki2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGaki2.Location = New System.Drawing.Point(104, 36)
        Me.chkGaki2.Name = "chkGaki2"
        Me.chkGaki2.Size = New System.Drawing.Size(74, 19)
        Me.chkGaki2.TabIndex = 6
        Me.chkGaki2.Text = "２学期"
        Me.chkGaki2.UseVisualStyleBackColor = False
        '
        'chkGaki1
        '
        Me.chkGaki1.AutoSize = True
        Me.chkGaki1.BackColor = System.Drawing.Color.Transparent
        Me.chkGaki1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGaki1.Location = New System.Drawing.Point(20, 36)
        Me.chkGaki1.Name = "chkGaki1"
        Me.chkGaki1.Size = New System.Drawing.Size(74, 19)
        Me.chkGaki1.TabIndex = 5
        Me.chkGaki1.Text = "１学期"
        Me.chkGaki1.UseVisualStyleBackColor = False
        '
        'txtHyoka1
        '
        Me.txtHyoka1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtHyoka1.DisabledForeColor = System.Drawing.SystemColors.ControlText
        Me.txtHyoka1.ExitOnLeftRightKey = GrapeCity.Win.Input.Interop.ExitOnLeftRightKey.Both
        Me.txtHyoka1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHyoka1.HighlightText = True
        Me.txtHyoka1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHyoka1.Location = New System.Drawing.Point(20, 36)
        Me.txtHyoka1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtHyoka1.Multiline = True
        Me.txtHyoka1.Name = "txtHyoka1"
        Me.txtHyoka1.NoChangeBackColor = False
        Me.txtHyoka1.ScrollBarControl = True
        Me.txtHyoka1.Size = New System.Drawing.Size(540, 39)
        Me.txtHyoka1.TabIndex = 21
        Me.txtHyoka1.Tag = ""
        Me.txtHyoka1.TagSave = False
        Me.txtHyoka1.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtHyoka1.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Top
        '
        'txtHyoka2
        '
        Me.txtHyoka2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtHyoka2.DisabledForeColor = System.Drawing.SystemColors.ControlText
        Me.txtHyoka2.ExitOnLeftRightKey = GrapeCity.Win.Input.Interop.ExitOnLeftRightKey.Both
        Me.txtHyoka2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHyoka2.HighlightText = True
        Me.txtHyoka2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHyoka2.Location = New System.Drawing.Point(20, 74)
        Me.txtHyoka2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtHyoka2.Multiline = True
        Me.txtHyoka2.Name = "txtHyoka2"
        Me.txtHyoka2.NoChangeBackColor = False
        Me.txtHyoka2.ScrollBarControl = True
        Me.txtHyoka2.Size = New System.Drawing.Size(540, 39)
        Me.txtHyoka2.TabIndex = 23
        Me.txtHyoka2.Tag = ""
        Me.txtHyoka2.TagSave = False
        Me.txtHyoka2.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtHyoka2.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Top
        '
        'txtHyoka3
        '
        Me.txtHyoka3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtHyoka3.DisabledForeColor = System.Drawing.SystemColors.ControlText
        Me.txtHyoka3.ExitOnLeftRightKey = GrapeCity.Win.Input.Interop.ExitOnLeftRightKey.Both
        Me.txtHyoka3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHyoka3.HighlightText = True
        Me.txtHyoka3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHyoka3.Location = New System.Drawing.Point(20, 112)
        Me.txtHyoka3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtHyoka3.Multiline = True
        Me.txtHyoka3.Name = "txtHyoka3"
        Me.txtHyoka3.NoChangeBackColor = False
        Me.txtHyoka3.ScrollBarControl = True
        Me.txtHyoka3.Size = New System.Drawing.Size(540, 39)
        Me.txtHyoka3.TabIndex = 25
        Me.txtHyoka3.Tag = ""
        Me.txtHyoka3.TagSave = False
        Me.txtHyoka3.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtHyoka3.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Top
        '
        'pnlGaki
        '
        Me.pnlGaki.ArrangeType = ComControl.ComHimaSubPanel.整列.横
        Me.pnlGaki.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlGaki.Controls.Add(Me.chkGaki3)
        Me.pnlGaki.Controls.Add(Me.chkGaki2)
        Me.pnlGaki.Controls.Add(Me.chkGaki1)
        Me.pnlGaki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlGaki.Location = New System.Drawing.Point(4, 38)
        Me.pnlGaki.Name = "pnlGaki"
        Me.pnlGaki.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlGaki.Size = New System.Drawing.Size(579, 64)
        Me.pnlGaki.TabIndex = 0
        Me.pnlGaki.Title = "学期"
        Me.pnlGaki.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.メイン系100
        '
        'pnlKanten
        '
        Me.pnlKanten.ArrangeValue = 1
        Me.pnlKanten.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlKanten.Controls.Add(Me.cmbKanten)
        Me.pnlKanten.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKanten.Location = New System.Drawing.Point(4, 108)
        Me.pnlKanten.Name = "pnlKanten"
        Me.pnlKanten.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKanten.Size = New System.Drawing.Size(579, 68)
        Me.pnlKanten.TabIndex = 1
        Me.pnlKanten.Title = "観点"
        Me.pnlKanten.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.メイン系100
        '
        'cmbKanten
        '
        Me.cmbKanten.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKanten.FirstBrank = False
        Me.cmbKanten.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKanten.FormattingEnabled = True
        Me.cmbKanten.IntegralHeight = False
        Me.cmbKanten.Location = New System.Drawing.Point(33, 36)
        Me.cmbKanten.Name = "cmbKanten"
        Me.cmbKanten.Size = New System.Drawing.Size(176, 23)
        Me.cmbKanten.TabIndex = 0
        Me.cmbKanten.Value = ""
        '
        'pnlHyoka
        '
        Me.pnlHyoka.ArrangeValue = 1
        Me.pnlHyoka.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlHyoka.Controls.Add(Me.txtHyoka3)
        Me.pnlHyoka.Controls.Add(Me.txtHyoka2)
        Me.pnlHyoka.Controls.Add(Me.txtHyoka1)
        Me.pnlHyoka.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlHyoka.Location = New System.Drawing.Point(4, 182)
        Me.pnlHyoka.Name = "pnlHyoka"
        Me.pnlHyoka.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlHyoka.Size = New System.Drawing.Size(579, 166)
        Me.pnlHyoka.TabIndex = 2
        Me.pnlHyoka.Title = "評価項目"
        Me.pnlHyoka.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.メイン系100
        '
        'F_KyotsuSettei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(587, 421)
        Me.Controls.Add(Me.pnlHyoka)
        Me.Controls.Add(Me.pnlKanten)
        Me.Controls.Add(Me.pnlGaki)
        Me.MaximizeBox = False
        Me.Name = "F_KyotsuSettei"
        Me.ShowIcon = False
        Me.Text = "評価項目の一括設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.メイン系100
        Me.TitleString = "評価項目の一括設定"
        Me.Controls.SetChildIndex(Me.pnlGaki, 0)
        Me.Controls.SetChildIndex(Me.pnlKanten, 0)
        Me.Controls.SetChildIndex(Me.pnlHyoka, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.txtHyoka1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHyoka2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHyoka3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGaki.ResumeLayout(False)
        Me.pnlGaki.PerformLayout()
        Me.pnlKanten.ResumeLayout(False)
        Me.pnlHyoka.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkGaki3 As ComControl.ComCheckBox
    Friend WithEvents chkGaki2 As ComControl.ComCheckBox
    Friend WithEvents chkGaki1 As ComControl.ComCheckBox
    Friend WithEvents txtHyoka1 As ComControl.ComEdit
    Friend WithEvents txtHyoka2 As ComControl.ComEdit
    Friend WithEvents txtHyoka3 As ComControl.ComEdit
    Friend WithEvents pnlGaki As ComControl.ComHimaSubPanel
    Friend WithEvents pnlKanten As ComControl.ComHimaSubPanel
    Friend WithEvents cmbKanten As ComControl.ComClassicComboBox
    Friend WithEvents pnlHyoka As ComControl.ComHimaSubPanel
End Class
