<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_KantenInput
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_KantenInput))
        Me.pnlTags = New ComControl.ComHimaSubPanel()
        Me.txtKanten5 = New ComControl.ComEdit()
        Me.txtKanten4 = New ComControl.ComEdit()
        Me.txtKanten3 = New ComControl.ComEdit()
        Me.txtKanten2 = New ComControl.ComEdit()
        Me.txtKanten1 = New ComControl.ComEdit()
        Me.pnlBottom.SuspendLayout()
        Me.pnlTags.SuspendLayout()
        CType(Me.txtKanten5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKanten4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKanten3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKanten2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKanten1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 265)
        Me.pnlBottom.Size = New System.Drawing.Size(366, 63)
        Me.pnlBottom.TabIndex = 10
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(50, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(203, 16)
        '
        'pnlTags
        '
        Me.pnlTags.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlTags.Controls.Add(Me.txtKanten5)
        Me.pnlTags.Controls.Add(Me.txtKanten4)
        Me.pnlTags.Controls.Add(Me.txtKanten3)
        Me.pnlTags.Controls.Add(Me.txtKanten2)
        Me.pnlTags.Controls.Add(Me.txtKanten1)
        Me.pnlTags.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.pnlTags.Location = New System.Drawing.Point(4, 38)
        Me.pnlTags.Name = "pnlTags"
        Me.pnlTags.Padding = New System.Windows.Forms.Padding(12, 11, 12, 11)
        Me.pnlTags.Size = New System.Drawing.Size(366, 226)
        Me.pnlTags.TabIndex = 1
        Me.pnlTags.Title = "基本観点"
        Me.pnlTags.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.Sora
        '
        'txtKanten5
        '
        Me.txtKanten5.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKanten5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKanten5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKanten5.Location = New System.Drawing.Point(88, 176)
        Me.txtKanten5.MoveType = ComControl.ComEdit.遷移タイプ.Focus
        Me.txtKanten5.Name = "txtKanten5"
        Me.txtKanten5.NoChangeBackColor = False
        Me.txtKanten5.ScrollBarControl = True
        Me.txtKanten5.Size = New System.Drawing.Size(184, 26)
        Me.txtKanten5.TabIndex = 4
        Me.txtKanten5.TagSave = False
        Me.txtKanten5.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        '
        'txtKanten4
        '
        Me.txtKanten4.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKanten4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKanten4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKanten4.Location = New System.Drawing.Point(88, 144)
        Me.txtKanten4.MoveType = ComControl.ComEdit.遷移タイプ.Focus
        Me.txtKanten4.Name = "txtKanten4"
        Me.txtKanten4.NoChangeBackColor = False
        Me.txtKanten4.ScrollBarControl = True
        Me.txtKanten4.Size = New System.Drawing.Size(184, 26)
        Me.txtKanten4.TabIndex = 3
        Me.txtKanten4.TagSave = False
        Me.txtKanten4.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        '
        'txtKanten3
        '
        Me.txtKanten3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKanten3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKanten3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKanten3.Location = New System.Drawing.Point(88, 112)
        Me.txtKanten3.MoveType = ComControl.ComEdit.遷移タイプ.Focus
        Me.txtKanten3.Name = "txtKanten3"
        Me.txtKanten3.NoChangeBackColor = False
        Me.txtKanten3.ScrollBarControl = True
        Me.txtKanten3.Size = New System.Drawing.Size(184, 26)
        Me.txtKanten3.TabIndex = 2
        Me.txtKanten3.TagSave = False
        Me.txtKanten3.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        '
        'txtKanten2
        '
        Me.txtKanten2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKanten2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKanten2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKanten2.Location = New System.Drawing.Point(88, 80)
        Me.txtKanten2.MoveType = ComControl.ComEdit.遷移タイプ.Focus
        Me.txtKanten2.Name = "txtKanten2"
        Me.txtKanten2.NoChangeBackColor = False
        Me.txtKanten2.ScrollBarControl = True
        Me.txtKanten2.Size = New System.Drawing.Size(184, 26)
        Me.txtKanten2.TabIndex = 1
        Me.txtKanten2.TagSave = False
        Me.txtKanten2.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        '
        'txtKanten1
        '
        Me.txtKanten1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKanten1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKanten1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKanten1.Location = New System.Drawing.Point(88, 48)
        Me.txtKanten1.MoveType = ComControl.ComEdit.遷移タイプ.Focus
        Me.txtKanten1.Name = "txtKanten1"
        Me.txtKanten1.NoChangeBackColor = False
        Me.txtKanten1.ScrollBarControl = True
        Me.txtKanten1.Size = New System.Drawing.Size(184, 26)
        Me.txtKanten1.TabIndex = 0
        Me.txtKanten1.TagSave = False
        Me.txtKanten1.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        '
        'F_KantenInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(374, 332)
        Me.Controls.Add(Me.pnlTags)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_KantenInput"
        Me.Text = "基本観点の設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.Sora
        Me.TitleString = "基本観点の設定"
        Me.Controls.SetChildIndex(Me.pnlTags, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlTags.ResumeLayout(False)
        CType(Me.txtKanten5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKanten4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKanten3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKanten2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKanten1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTags As ComControl.ComHimaSubPanel
    Friend WithEvents txtKanten5 As ComControl.ComEdit
    Friend WithEvents txtKanten4 As ComControl.ComEdit
    Friend WithEvents txtKanten3 As ComControl.ComEdit
    Friend WithEvents txtKanten2 As ComControl.ComEdit
    Friend WithEvents txtKanten1 As ComControl.ComEdit
End Class
