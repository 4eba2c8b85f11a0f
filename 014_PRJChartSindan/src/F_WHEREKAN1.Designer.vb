<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_WHEREKAN1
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_WHEREKAN1))
        Me.lblTekiyo = New System.Windows.Forms.Label
        Me.chkSubject1 = New ComControl.ComCheckBox
        Me.chkSubject3 = New ComControl.ComCheckBox
        Me.chkSubject4 = New ComControl.ComCheckBox
        Me.chkSubject2 = New ComControl.ComCheckBox
        Me.chkKoumoku = New ComControl.ComCheckBox
        Me.chkSubject5 = New ComControl.ComCheckBox
        Me.txtSheetName = New ComControl.ComEdit
        Me.pnlSheet = New ComControl.ComHimaSubPanel
        Me.pnlSubject = New ComControl.ComHimaSubPanel
        Me.pnlKomoku = New ComControl.ComHimaSubPanel
        Me.chkMemo = New ComControl.ComCheckBox
        Me.pnlJido.SuspendLayout()
        CType(Me.txtSyusekiT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSyusekiF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        CType(Me.txtSheetName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSheet.SuspendLayout()
        Me.pnlSubject.SuspendLayout()
        Me.pnlKomoku.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlJido
        '
        Me.pnlJido.Location = New System.Drawing.Point(4, 188)
        Me.pnlJido.Size = New System.Drawing.Size(503, 149)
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
        Me.pnlBottom.Location = New System.Drawing.Point(4, 412)
        Me.pnlBottom.Size = New System.Drawing.Size(503, 63)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(271, 16)
        '
        'lblTekiyo
        '
        Me.lblTekiyo.AutoSize = True
        Me.lblTekiyo.BackColor = System.Drawing.Color.Transparent
        Me.lblTekiyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTekiyo.ForeColor = System.Drawing.Color.Black
        Me.lblTekiyo.Location = New System.Drawing.Point(329, 43)
        Me.lblTekiyo.Name = "lblTekiyo"
        Me.lblTekiyo.Size = New System.Drawing.Size(161, 13)
        Me.lblTekiyo.TabIndex = 45
        Me.lblTekiyo.Text = "(学習の様子を表示する)"
        Me.lblTekiyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkSubject1
        '
        Me.chkSubject1.AutoSize = True
        Me.chkSubject1.BackColor = System.Drawing.Color.Transparent
        Me.chkSubject1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject1.ForeColor = System.Drawing.Color.Black
        Me.chkSubject1.Location = New System.Drawing.Point(20, 36)
        Me.chkSubject1.Name = "chkSubject1"
        Me.chkSubject1.Size = New System.Drawing.Size(74, 19)
        Me.chkSubject1.TabIndex = 10
        Me.chkSubject1.Text = "国　語"
        Me.chkSubject1.UseVisualStyleBackColor = False
        '
        'chkSubject3
        '
        Me.chkSubject3.AutoSize = True
        Me.chkSubject3.BackColor = System.Drawing.Color.Transparent
        Me.chkSubject3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject3.ForeColor = System.Drawing.Color.Black
        Me.chkSubject3.Location = New System.Drawing.Point(188, 36)
        Me.chkSubject3.Name = "chkSubject3"
        Me.chkSubject3.Size = New System.Drawing.Size(74, 19)
        Me.chkSubject3.TabIndex = 20
        Me.chkSubject3.Text = "算　数"
        Me.chkSubject3.UseVisualStyleBackColor = False
        '
        'chkSubject4
        '
        Me.chkSubject4.AutoSize = True
        Me.chkSubject4.BackColor = System.Drawing.Color.Transparent
        Me.chkSubject4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject4.ForeColor = System.Drawing.Color.Black
        Me.chkSubject4.Location = New System.Drawing.Point(272, 36)
        Me.chkSubject4.Name = "chkSubject4"
        Me.chkSubject4.Size = New System.Drawing.Size(74, 19)
        Me.chkSubject4.TabIndex = 40
        Me.chkSubject4.Text = "理　科"
        Me.chkSubject4.UseVisualStyleBackColor = False
        '
        'chkSubject2
        '
        Me.chkSubject2.AutoSize = True
        Me.chkSubject2.BackColor = System.Drawing.Color.Transparent
        Me.chkSubject2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject2.ForeColor = System.Drawing.Color.Black
        Me.chkSubject2.Location = New System.Drawing.Point(106, 36)
        Me.chkSubject2.Name = "chkSubject2"
        Me.chkSubject2.Size = New System.Drawing.Size(74, 19)
        Me.chkSubject2.TabIndex = 11
        Me.chkSubject2.Text = "社　会"
        Me.chkSubject2.UseVisualStyleBackColor = False
        '
        'chkKoumoku
        '
        Me.chkKoumoku.AutoSize = True
        Me.chkKoumoku.BackColor = System.Drawing.Color.Transparent
        Me.chkKoumoku.Checked = True
        Me.chkKoumoku.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKoumoku.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKoumoku.ForeColor = System.Drawing.Color.Black
        Me.chkKoumoku.Location = New System.Drawing.Point(20, 36)
        Me.chkKoumoku.Name = "chkKoumoku"
        Me.chkKoumoku.Size = New System.Drawing.Size(58, 19)
        Me.chkKoumoku.TabIndex = 100
        Me.chkKoumoku.Text = "評価"
        Me.chkKoumoku.UseVisualStyleBackColor = False
        '
        'chkSubject5
        '
        Me.chkSubject5.AutoSize = True
        Me.chkSubject5.BackColor = System.Drawing.Color.Transparent
        Me.chkSubject5.Checked = True
        Me.chkSubject5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSubject5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject5.ForeColor = System.Drawing.Color.Black
        Me.chkSubject5.Location = New System.Drawing.Point(356, 36)
        Me.chkSubject5.Name = "chkSubject5"
        Me.chkSubject5.Size = New System.Drawing.Size(74, 19)
        Me.chkSubject5.TabIndex = 50
        Me.chkSubject5.Text = "総　合"
        Me.chkSubject5.UseVisualStyleBackColor = False
        '
        'txtSheetName
        '
        Me.txtSheetName.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSheetName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSheetName.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtSheetName.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSheetName.GridLine = New GrapeCity.Win.Input.Interop.Line(CType(0, Short), System.Drawing.Color.Empty)
        Me.txtSheetName.HighlightText = True
        Me.txtSheetName.LengthAsByte = True
        Me.txtSheetName.Location = New System.Drawing.Point(20, 36)
        Me.txtSheetName.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtSheetName.MaxLength = 30
        Me.txtSheetName.Name = "txtSheetName"
        Me.txtSheetName.NoChangeBackColor = False
        Me.txtSheetName.ScrollBarControl = True
        Me.txtSheetName.ShowContextMenu = False
        Me.txtSheetName.Size = New System.Drawing.Size(299, 24)
        Me.txtSheetName.TabIndex = 0
        Me.txtSheetName.TagSave = False
        Me.txtSheetName.Text = DEFAULT_SHEET_NAME
        Me.txtSheetName.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtSheetName.WordWrap = False
        Me.txtSheetName.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'pnlSheet
        '
        Me.pnlSheet.ArrangeType = ComControl.ComHimaSubPanel.整列.シート名
        Me.pnlSheet.ArrangeValue = 1
        Me.pnlSheet.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlSheet.Controls.Add(Me.lblTekiyo)
        Me.pnlSheet.Controls.Add(Me.txtSheetName)
        Me.pnlSheet.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlSheet.Location = New System.Drawing.Point(4, 38)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSheet.Size = New System.Drawing.Size(503, 74)
        Me.pnlSheet.TabIndex = 101
        Me.pnlSheet.Title = "シート名"
        '
        'pnlSubject
        '
        Me.pnlSubject.ArrangeType = ComControl.ComHimaSubPanel.整列.シート名
        Me.pnlSubject.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlSubject.Controls.Add(Me.chkSubject5)
        Me.pnlSubject.Controls.Add(Me.chkSubject4)
        Me.pnlSubject.Controls.Add(Me.chkSubject2)
        Me.pnlSubject.Controls.Add(Me.chkSubject3)
        Me.pnlSubject.Controls.Add(Me.chkSubject1)
        Me.pnlSubject.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlSubject.Location = New System.Drawing.Point(4, 118)
        Me.pnlSubject.Name = "pnlSubject"
        Me.pnlSubject.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSubject.Size = New System.Drawing.Size(503, 64)
        Me.pnlSubject.TabIndex = 102
        Me.pnlSubject.Title = "教科の選択"
        '
        'pnlKomoku
        '
        Me.pnlKomoku.ArrangeValue = 1
        Me.pnlKomoku.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlKomoku.Controls.Add(Me.chkMemo)
        Me.pnlKomoku.Controls.Add(Me.chkKoumoku)
        Me.pnlKomoku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKomoku.Location = New System.Drawing.Point(4, 342)
        Me.pnlKomoku.Name = "pnlKomoku"
        Me.pnlKomoku.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKomoku.Size = New System.Drawing.Size(503, 64)
        Me.pnlKomoku.TabIndex = 103
        Me.pnlKomoku.Title = "印刷項目の指定"
        '
        'chkMemo
        '
        Me.chkMemo.AutoSize = True
        Me.chkMemo.BackColor = System.Drawing.Color.Transparent
        Me.chkMemo.Checked = True
        Me.chkMemo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMemo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkMemo.ForeColor = System.Drawing.Color.Black
        Me.chkMemo.Location = New System.Drawing.Point(96, 36)
        Me.chkMemo.Name = "chkMemo"
        Me.chkMemo.Size = New System.Drawing.Size(58, 19)
        Me.chkMemo.TabIndex = 100
        Me.chkMemo.Text = "メモ"
        Me.chkMemo.UseVisualStyleBackColor = False
        '
        'F_WHEREKAN1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(511, 479)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlKomoku)
        Me.Controls.Add(Me.pnlSubject)
        Me.Controls.Add(Me.pnlSheet)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_WHEREKAN1"
        Me.Controls.SetChildIndex(Me.pnlSheet, 0)
        Me.Controls.SetChildIndex(Me.pnlSubject, 0)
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
        Me.pnlSubject.ResumeLayout(False)
        Me.pnlSubject.PerformLayout()
        Me.pnlKomoku.ResumeLayout(False)
        Me.pnlKomoku.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTekiyo As System.Windows.Forms.Label
    Friend WithEvents chkSubject1 As ComControl.ComCheckBox
    Friend WithEvents chkSubject3 As ComControl.ComCheckBox
    Friend WithEvents chkSubject4 As ComControl.ComCheckBox
    Friend WithEvents chkSubject2 As ComControl.ComCheckBox
    Friend WithEvents chkKoumoku As ComControl.ComCheckBox
    Friend WithEvents chkSubject5 As ComControl.ComCheckBox
    Friend WithEvents txtSheetName As ComControl.ComEdit
    Friend WithEvents pnlSheet As ComControl.ComHimaSubPanel
    Friend WithEvents pnlSubject As ComControl.ComHimaSubPanel
    Friend WithEvents pnlKomoku As ComControl.ComHimaSubPanel
    Friend WithEvents chkMemo As ComControl.ComCheckBox
End Class
