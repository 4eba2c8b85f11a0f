<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_WHERESIN
    Inherits ComControl.ComHimaSubFormP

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_WHERESIN))
        Me.txtSheetName = New ComControl.ComEdit()
        Me.lblTekiyo = New System.Windows.Forms.Label()
        Me.chkSubject1 = New ComControl.ComCheckBox()
        Me.chkSubject3 = New ComControl.ComCheckBox()
        Me.chkSubject4 = New ComControl.ComCheckBox()
        Me.chkSubject2 = New ComControl.ComCheckBox()
        Me.rdbSelect3 = New ComControl.ComRadioButton()
        Me.rdbSelect1 = New ComControl.ComRadioButton()
        Me.chkHyoka = New ComControl.ComCheckBox()
        Me.pnlSheet = New ComControl.ComHimaSubPanel()
        Me.pnlHukugou = New ComControl.ComHimaSubPanel()
        Me.pnlSubject = New ComControl.ComHimaSubPanel()
        Me.chkSubject5 = New ComControl.ComCheckBox()
        Me.pnlType = New ComControl.ComHimaSubPanel()
        Me.pnlKomoku = New ComControl.ComHimaSubPanel()
        Me.pnlJido.SuspendLayout()
        CType(Me.txtSyusekiT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSyusekiF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        CType(Me.txtSheetName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSheet.SuspendLayout()
        Me.pnlHukugou.SuspendLayout()
        Me.pnlSubject.SuspendLayout()
        Me.pnlType.SuspendLayout()
        Me.pnlKomoku.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlJido
        '
        Me.pnlJido.Location = New System.Drawing.Point(4, 229)
        Me.pnlJido.Size = New System.Drawing.Size(523, 149)
        '
        'txtSyusekiT
        '
        Me.txtSyusekiT.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtSyusekiF
        '
        Me.txtSyusekiF.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 463)
        Me.pnlBottom.Size = New System.Drawing.Size(523, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(128, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(281, 16)
        '
        'txtSheetName
        '
        Me.txtSheetName.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSheetName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSheetName.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtSheetName.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSheetName.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtSheetName.HighlightText = True
        Me.txtSheetName.LengthAsByte = True
        Me.txtSheetName.Location = New System.Drawing.Point(20, 36)
        Me.txtSheetName.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtSheetName.MaxLength = 35
        Me.txtSheetName.Name = "txtSheetName"
        Me.txtSheetName.NoChangeBackColor = False
        Me.txtSheetName.ScrollBarControl = True
        Me.txtSheetName.ShowContextMenu = False
        Me.txtSheetName.Size = New System.Drawing.Size(299, 24)
        Me.txtSheetName.TabIndex = 0
        Me.txtSheetName.TagSave = False
        Me.txtSheetName.Text = "成績相関シート【単元別】"
        Me.txtSheetName.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtSheetName.WordWrap = False
        Me.txtSheetName.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'lblTekiyo
        '
        Me.lblTekiyo.AutoSize = True
        Me.lblTekiyo.BackColor = System.Drawing.Color.Transparent
        Me.lblTekiyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTekiyo.ForeColor = System.Drawing.Color.Black
        Me.lblTekiyo.Location = New System.Drawing.Point(329, 42)
        Me.lblTekiyo.Name = "lblTekiyo"
        Me.lblTekiyo.Size = New System.Drawing.Size(161, 13)
        Me.lblTekiyo.TabIndex = 45
        Me.lblTekiyo.Text = "(学習の様子を表示する)"
        Me.lblTekiyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTekiyo.Visible = False
        '
        'chkSubject1
        '
        Me.chkSubject1.AutoSize = True
        Me.chkSubject1.BackColor = System.Drawing.Color.Transparent
        Me.chkSubject1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject1.ForeColor = System.Drawing.Color.Black
        Me.chkSubject1.Location = New System.Drawing.Point(7, 38)
        Me.chkSubject1.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.chkSubject1.Name = "chkSubject1"
        Me.chkSubject1.Size = New System.Drawing.Size(74, 19)
        Me.chkSubject1.TabIndex = 0
        Me.chkSubject1.Text = "国　語"
        Me.chkSubject1.UseVisualStyleBackColor = False
        '
        'chkSubject3
        '
        Me.chkSubject3.AutoSize = True
        Me.chkSubject3.BackColor = System.Drawing.Color.Transparent
        Me.chkSubject3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject3.ForeColor = System.Drawing.Color.Black
        Me.chkSubject3.Location = New System.Drawing.Point(7, 60)
        Me.chkSubject3.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.chkSubject3.Name = "chkSubject3"
        Me.chkSubject3.Size = New System.Drawing.Size(74, 19)
        Me.chkSubject3.TabIndex = 2
        Me.chkSubject3.Text = "算　数"
        Me.chkSubject3.UseVisualStyleBackColor = False
        '
        'chkSubject4
        '
        Me.chkSubject4.AutoSize = True
        Me.chkSubject4.BackColor = System.Drawing.Color.Transparent
        Me.chkSubject4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject4.ForeColor = System.Drawing.Color.Black
        Me.chkSubject4.Location = New System.Drawing.Point(120, 60)
        Me.chkSubject4.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.chkSubject4.Name = "chkSubject4"
        Me.chkSubject4.Size = New System.Drawing.Size(74, 19)
        Me.chkSubject4.TabIndex = 3
        Me.chkSubject4.Text = "理　科"
        Me.chkSubject4.UseVisualStyleBackColor = False
        '
        'chkSubject2
        '
        Me.chkSubject2.AutoSize = True
        Me.chkSubject2.BackColor = System.Drawing.Color.Transparent
        Me.chkSubject2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject2.ForeColor = System.Drawing.Color.Black
        Me.chkSubject2.Location = New System.Drawing.Point(120, 39)
        Me.chkSubject2.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.chkSubject2.Name = "chkSubject2"
        Me.chkSubject2.Size = New System.Drawing.Size(74, 19)
        Me.chkSubject2.TabIndex = 1
        Me.chkSubject2.Text = "社　会"
        Me.chkSubject2.UseVisualStyleBackColor = False
        '
        'rdbSelect3
        '
        Me.rdbSelect3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbSelect3.ForeColor = System.Drawing.Color.Black
        Me.rdbSelect3.Location = New System.Drawing.Point(20, 60)
        Me.rdbSelect3.Name = "rdbSelect3"
        Me.rdbSelect3.Size = New System.Drawing.Size(231, 22)
        Me.rdbSelect3.TabIndex = 2
        Me.rdbSelect3.Text = "年　間　　　　【国語】"
        Me.rdbSelect3.UseVisualStyleBackColor = True
        '
        'rdbSelect1
        '
        Me.rdbSelect1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbSelect1.ForeColor = System.Drawing.Color.Black
        Me.rdbSelect1.Location = New System.Drawing.Point(20, 36)
        Me.rdbSelect1.Name = "rdbSelect1"
        Me.rdbSelect1.Size = New System.Drawing.Size(231, 22)
        Me.rdbSelect1.TabIndex = 0
        Me.rdbSelect1.Text = "学期別(１学期)【４教科】"
        Me.rdbSelect1.UseVisualStyleBackColor = True
        '
        'chkHyoka
        '
        Me.chkHyoka.AutoSize = True
        Me.chkHyoka.Checked = True
        Me.chkHyoka.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHyoka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHyoka.ForeColor = System.Drawing.Color.Black
        Me.chkHyoka.Location = New System.Drawing.Point(20, 36)
        Me.chkHyoka.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.chkHyoka.Name = "chkHyoka"
        Me.chkHyoka.Size = New System.Drawing.Size(58, 19)
        Me.chkHyoka.TabIndex = 161
        Me.chkHyoka.Text = "評価"
        Me.chkHyoka.UseVisualStyleBackColor = False
        '
        'pnlSheet
        '
        Me.pnlSheet.ArrangeType = Global.ComControl.ComHimaSubPanel.整列.タイトル横に幅指定で整列
        Me.pnlSheet.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlSheet.Controls.Add(Me.lblTekiyo)
        Me.pnlSheet.Controls.Add(Me.txtSheetName)
        Me.pnlSheet.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlSheet.Location = New System.Drawing.Point(4, 38)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSheet.Size = New System.Drawing.Size(523, 76)
        Me.pnlSheet.TabIndex = 164
        Me.pnlSheet.Title = "シート名"
        '
        'pnlHukugou
        '
        Me.pnlHukugou.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlHukugou.Controls.Add(Me.pnlSubject)
        Me.pnlHukugou.Controls.Add(Me.pnlType)
        Me.pnlHukugou.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlHukugou.Location = New System.Drawing.Point(4, 119)
        Me.pnlHukugou.Name = "pnlHukugou"
        Me.pnlHukugou.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlHukugou.Size = New System.Drawing.Size(523, 104)
        Me.pnlHukugou.TabIndex = 165
        '
        'pnlSubject
        '
        Me.pnlSubject.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlSubject.Controls.Add(Me.chkSubject5)
        Me.pnlSubject.Controls.Add(Me.chkSubject4)
        Me.pnlSubject.Controls.Add(Me.chkSubject3)
        Me.pnlSubject.Controls.Add(Me.chkSubject2)
        Me.pnlSubject.Controls.Add(Me.chkSubject1)
        Me.pnlSubject.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlSubject.Location = New System.Drawing.Point(302, 1)
        Me.pnlSubject.Name = "pnlSubject"
        Me.pnlSubject.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSubject.Size = New System.Drawing.Size(208, 103)
        Me.pnlSubject.TabIndex = 1
        Me.pnlSubject.Title = "教科の選択"
        '
        'chkSubject5
        '
        Me.chkSubject5.AutoSize = True
        Me.chkSubject5.BackColor = System.Drawing.Color.Transparent
        Me.chkSubject5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject5.ForeColor = System.Drawing.Color.Black
        Me.chkSubject5.Location = New System.Drawing.Point(7, 82)
        Me.chkSubject5.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.chkSubject5.Name = "chkSubject5"
        Me.chkSubject5.Size = New System.Drawing.Size(74, 19)
        Me.chkSubject5.TabIndex = 3
        Me.chkSubject5.Text = "理　科"
        Me.chkSubject5.UseVisualStyleBackColor = False
        '
        'pnlType
        '
        Me.pnlType.ArrangeValue = 1
        Me.pnlType.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlType.Controls.Add(Me.rdbSelect3)
        Me.pnlType.Controls.Add(Me.rdbSelect1)
        Me.pnlType.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlType.Location = New System.Drawing.Point(0, 1)
        Me.pnlType.Name = "pnlType"
        Me.pnlType.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlType.Size = New System.Drawing.Size(296, 92)
        Me.pnlType.TabIndex = 0
        Me.pnlType.Title = "シートの選択"
        '
        'pnlKomoku
        '
        Me.pnlKomoku.ArrangeValue = 1
        Me.pnlKomoku.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlKomoku.Controls.Add(Me.chkHyoka)
        Me.pnlKomoku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKomoku.Location = New System.Drawing.Point(4, 388)
        Me.pnlKomoku.Name = "pnlKomoku"
        Me.pnlKomoku.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKomoku.Size = New System.Drawing.Size(523, 69)
        Me.pnlKomoku.TabIndex = 166
        Me.pnlKomoku.Title = "印刷項目の指定"
        Me.pnlKomoku.Visible = False
        '
        'F_WHERESIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(531, 530)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlKomoku)
        Me.Controls.Add(Me.pnlHukugou)
        Me.Controls.Add(Me.pnlSheet)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_WHERESIN"
        Me.Controls.SetChildIndex(Me.pnlSheet, 0)
        Me.Controls.SetChildIndex(Me.pnlHukugou, 0)
        Me.Controls.SetChildIndex(Me.pnlJido, 0)
        Me.Controls.SetChildIndex(Me.pnlKomoku, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlJido.ResumeLayout(False)
        CType(Me.txtSyusekiT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSyusekiF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.txtSheetName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.pnlHukugou.ResumeLayout(False)
        Me.pnlSubject.ResumeLayout(False)
        Me.pnlSubject.PerformLayout()
        Me.pnlType.ResumeLayout(False)
        Me.pnlKomoku.ResumeLayout(False)
        Me.pnlKomoku.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtSheetName As ComControl.ComEdit
    Friend WithEvents lblTekiyo As System.Windows.Forms.Label
    Friend WithEvents chkSubject1 As ComControl.ComCheckBox
    Friend WithEvents chkSubject3 As ComControl.ComCheckBox
    Friend WithEvents chkSubject4 As ComControl.ComCheckBox
    Friend WithEvents chkSubject2 As ComControl.ComCheckBox
    Friend WithEvents rdbSelect1 As ComControl.ComRadioButton
    Friend WithEvents rdbSelect3 As ComControl.ComRadioButton
    Friend WithEvents chkHyoka As ComControl.ComCheckBox
    Friend WithEvents pnlSheet As ComControl.ComHimaSubPanel
    Friend WithEvents pnlHukugou As ComControl.ComHimaSubPanel
    Friend WithEvents pnlSubject As ComControl.ComHimaSubPanel
    Friend WithEvents pnlType As ComControl.ComHimaSubPanel
    Friend WithEvents pnlKomoku As ComControl.ComHimaSubPanel
    Friend WithEvents chkSubject5 As ComControl.ComCheckBox
End Class
