Partial Class F_SyokenExcel
    Inherits ComControl.ComHimaSubFormA

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SyokenExcel))
        Me.pnlGaki = New ComControl.ComHimaSubPanel()
        Me.S_BAR1 = New System.Windows.Forms.ProgressBar()
        Me.cmbGaki = New ComControl.ComClassicComboBox()
        Me.pnlNenkan = New ComControl.ComHimaSubPanel()
        Me.rdbNenkan2 = New ComControl.ComRadioButton()
        Me.rdbNenkan1 = New ComControl.ComRadioButton()
        Me.ComHimaSubPanel3 = New ComControl.ComHimaSubPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rdbType2 = New ComControl.ComRadioButton()
        Me.rdbType1 = New ComControl.ComRadioButton()
        Me.pnlSyoken = New System.Windows.Forms.Panel()
        Me.chkKomoku1 = New ComControl.ComCheckBox()
        Me.chkKomoku5 = New ComControl.ComCheckBox()
        Me.chkKomoku2 = New ComControl.ComCheckBox()
        Me.rdbGaikokugo2 = New ComControl.ComRadioButton()
        Me.chkKomoku3 = New ComControl.ComCheckBox()
        Me.rdbGaikokugo1 = New ComControl.ComRadioButton()
        Me.chkKomoku4 = New ComControl.ComCheckBox()
        Me.pnlFnc2 = New ComControl.ComHimaSubPanel()
        Me.txtKenin5 = New ComControl.ComEdit()
        Me.txtKenin4 = New ComControl.ComEdit()
        Me.txtKenin3 = New ComControl.ComEdit()
        Me.txtKenin2 = New ComControl.ComEdit()
        Me.txtKenin1 = New ComControl.ComEdit()
        Me.lblKenin5Arrow = New System.Windows.Forms.Label()
        Me.lblKenin5 = New System.Windows.Forms.Label()
        Me.lblKenin4Arrow = New System.Windows.Forms.Label()
        Me.lblKenin4 = New System.Windows.Forms.Label()
        Me.lblKenin3Arrow = New System.Windows.Forms.Label()
        Me.lblKenin3 = New System.Windows.Forms.Label()
        Me.lblKenin2Arrow = New System.Windows.Forms.Label()
        Me.lblKenin2 = New System.Windows.Forms.Label()
        Me.lblKenin1Arrow = New System.Windows.Forms.Label()
        Me.lblKenin1 = New System.Windows.Forms.Label()
        Me.lblKenin = New System.Windows.Forms.Label()
        Me.cmbKenin = New ComControl.ComClassicComboBox()
        Me.pnlBottom.SuspendLayout()
        Me.pnlGaki.SuspendLayout()
        Me.pnlNenkan.SuspendLayout()
        Me.ComHimaSubPanel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlSyoken.SuspendLayout()
        Me.pnlFnc2.SuspendLayout()
        CType(Me.txtKenin5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKenin4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKenin3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKenin2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKenin1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlBottom.Location = New System.Drawing.Point(4, 582)
        Me.pnlBottom.Size = New System.Drawing.Size(424, 63)
        Me.pnlBottom.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(79, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(232, 16)
        '
        'pnlGaki
        '
        Me.pnlGaki.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlGaki.Controls.Add(Me.cmbGaki)
        Me.pnlGaki.Controls.Add(Me.pnlNenkan)
        Me.pnlGaki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlGaki.Location = New System.Drawing.Point(4, 38)
        Me.pnlGaki.Name = "pnlGaki"
        Me.pnlGaki.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlGaki.Size = New System.Drawing.Size(424, 81)
        Me.pnlGaki.TabIndex = 0
        Me.pnlGaki.Title = "学期の選択"
        '
        'cmbGaki
        '
        Me.cmbGaki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGaki.FirstBrank = False
        Me.cmbGaki.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbGaki.FormattingEnabled = True
        Me.cmbGaki.IntegralHeight = False
        Me.cmbGaki.Location = New System.Drawing.Point(29, 42)
        Me.cmbGaki.Name = "cmbGaki"
        Me.cmbGaki.Size = New System.Drawing.Size(128, 23)
        Me.cmbGaki.TabIndex = 0
        Me.cmbGaki.Value = ""
        '
        'pnlNenkan
        '
        Me.pnlNenkan.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlNenkan.Controls.Add(Me.rdbNenkan2)
        Me.pnlNenkan.Controls.Add(Me.rdbNenkan1)
        Me.pnlNenkan.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlNenkan.Location = New System.Drawing.Point(206, 0)
        Me.pnlNenkan.Name = "pnlNenkan"
        Me.pnlNenkan.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlNenkan.Size = New System.Drawing.Size(212, 102)
        Me.pnlNenkan.TabIndex = 1
        Me.pnlNenkan.Title = "年間表示の切替"
        '
        'rdbNenkan2
        '
        Me.rdbNenkan2.AutoSize = True
        Me.rdbNenkan2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbNenkan2.Location = New System.Drawing.Point(28, 70)
        Me.rdbNenkan2.Name = "rdbNenkan2"
        Me.rdbNenkan2.Size = New System.Drawing.Size(121, 19)
        Me.rdbNenkan2.TabIndex = 0
        Me.rdbNenkan2.Text = "年間＋全学期"
        Me.rdbNenkan2.UseVisualStyleBackColor = True
        '
        'rdbNenkan1
        '
        Me.rdbNenkan1.AutoSize = True
        Me.rdbNenkan1.Checked = True
        Me.rdbNenkan1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbNenkan1.Location = New System.Drawing.Point(28, 43)
        Me.rdbNenkan1.Name = "rdbNenkan1"
        Me.rdbNenkan1.Size = New System.Drawing.Size(57, 19)
        Me.rdbNenkan1.TabIndex = 0
        Me.rdbNenkan1.TabStop = True
        Me.rdbNenkan1.Text = "年間"
        Me.rdbNenkan1.UseVisualStyleBackColor = True
        '
        'ComHimaSubPanel3
        '
        Me.ComHimaSubPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ComHimaSubPanel3.Controls.Add(Me.Panel2)
        Me.ComHimaSubPanel3.Controls.Add(Me.pnlSyoken)
        Me.ComHimaSubPanel3.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel3.Location = New System.Drawing.Point(4, 147)
        Me.ComHimaSubPanel3.Name = "ComHimaSubPanel3"
        Me.ComHimaSubPanel3.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel3.Size = New System.Drawing.Size(424, 230)
        Me.ComHimaSubPanel3.TabIndex = 2
        Me.ComHimaSubPanel3.Title = "出力したい項目にチェックを入れてください"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdbType2)
        Me.Panel2.Controls.Add(Me.rdbType1)
        Me.Panel2.Location = New System.Drawing.Point(16, 34)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(395, 59)
        Me.Panel2.TabIndex = 8
        '
        'rdbType2
        '
        Me.rdbType2.AutoSize = True
        Me.rdbType2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbType2.Location = New System.Drawing.Point(13, 31)
        Me.rdbType2.Name = "rdbType2"
        Me.rdbType2.Size = New System.Drawing.Size(57, 19)
        Me.rdbType2.TabIndex = 3
        Me.rdbType2.Text = "所見"
        Me.rdbType2.UseVisualStyleBackColor = True
        '
        'rdbType1
        '
        Me.rdbType1.AutoSize = True
        Me.rdbType1.Checked = True
        Me.rdbType1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbType1.Location = New System.Drawing.Point(13, 6)
        Me.rdbType1.Name = "rdbType1"
        Me.rdbType1.Size = New System.Drawing.Size(185, 19)
        Me.rdbType1.TabIndex = 3
        Me.rdbType1.TabStop = True
        Me.rdbType1.Text = "評価・行動・特別活動"
        Me.rdbType1.UseVisualStyleBackColor = True
        '
        'pnlSyoken
        '
        Me.pnlSyoken.Controls.Add(Me.chkKomoku1)
        Me.pnlSyoken.Controls.Add(Me.chkKomoku5)
        Me.pnlSyoken.Controls.Add(Me.chkKomoku2)
        Me.pnlSyoken.Controls.Add(Me.rdbGaikokugo2)
        Me.pnlSyoken.Controls.Add(Me.chkKomoku3)
        Me.pnlSyoken.Controls.Add(Me.rdbGaikokugo1)
        Me.pnlSyoken.Controls.Add(Me.chkKomoku4)
        Me.pnlSyoken.Location = New System.Drawing.Point(16, 92)
        Me.pnlSyoken.Name = "pnlSyoken"
        Me.pnlSyoken.Size = New System.Drawing.Size(395, 136)
        Me.pnlSyoken.TabIndex = 7
        '
        'chkKomoku1
        '
        Me.chkKomoku1.AutoSize = True
        Me.chkKomoku1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKomoku1.Location = New System.Drawing.Point(28, 6)
        Me.chkKomoku1.MoveType = ComControl.ComCheckBox.遷移タイプ.通常
        Me.chkKomoku1.Name = "chkKomoku1"
        Me.chkKomoku1.Size = New System.Drawing.Size(218, 19)
        Me.chkKomoku1.TabIndex = 0
        Me.chkKomoku1.Text = "活動のようす（特別活動）"
        Me.chkKomoku1.UseVisualStyleBackColor = True
        '
        'chkKomoku5
        '
        Me.chkKomoku5.AutoSize = True
        Me.chkKomoku5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKomoku5.Location = New System.Drawing.Point(28, 80)
        Me.chkKomoku5.MoveType = ComControl.ComCheckBox.遷移タイプ.通常
        Me.chkKomoku5.Name = "chkKomoku5"
        Me.chkKomoku5.Size = New System.Drawing.Size(58, 19)
        Me.chkKomoku5.TabIndex = 5
        Me.chkKomoku5.Text = "道徳"
        Me.chkKomoku5.UseVisualStyleBackColor = True
        '
        'chkKomoku2
        '
        Me.chkKomoku2.AutoSize = True
        Me.chkKomoku2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKomoku2.Location = New System.Drawing.Point(28, 31)
        Me.chkKomoku2.MoveType = ComControl.ComCheckBox.遷移タイプ.通常
        Me.chkKomoku2.Name = "chkKomoku2"
        Me.chkKomoku2.Size = New System.Drawing.Size(218, 19)
        Me.chkKomoku2.TabIndex = 1
        Me.chkKomoku2.Text = "総合的な学習の時間の記録"
        Me.chkKomoku2.UseVisualStyleBackColor = True
        '
        'rdbGaikokugo2
        '
        Me.rdbGaikokugo2.AutoSize = True
        Me.rdbGaikokugo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbGaikokugo2.Location = New System.Drawing.Point(303, 56)
        Me.rdbGaikokugo2.Name = "rdbGaikokugo2"
        Me.rdbGaikokugo2.Size = New System.Drawing.Size(89, 19)
        Me.rdbGaikokugo2.TabIndex = 4
        Me.rdbGaikokugo2.TabStop = True
        Me.rdbGaikokugo2.Text = "所見形式"
        Me.rdbGaikokugo2.UseVisualStyleBackColor = True
        '
        'chkKomoku3
        '
        Me.chkKomoku3.AutoSize = True
        Me.chkKomoku3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKomoku3.Location = New System.Drawing.Point(28, 56)
        Me.chkKomoku3.MoveType = ComControl.ComCheckBox.遷移タイプ.通常
        Me.chkKomoku3.Name = "chkKomoku3"
        Me.chkKomoku3.Size = New System.Drawing.Size(154, 19)
        Me.chkKomoku3.TabIndex = 2
        Me.chkKomoku3.Text = "外国語活動の記録"
        Me.chkKomoku3.UseVisualStyleBackColor = True
        '
        'rdbGaikokugo1
        '
        Me.rdbGaikokugo1.AutoSize = True
        Me.rdbGaikokugo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbGaikokugo1.Location = New System.Drawing.Point(196, 56)
        Me.rdbGaikokugo1.Name = "rdbGaikokugo1"
        Me.rdbGaikokugo1.Size = New System.Drawing.Size(105, 19)
        Me.rdbGaikokugo1.TabIndex = 3
        Me.rdbGaikokugo1.TabStop = True
        Me.rdbGaikokugo1.Text = "３観点形式"
        Me.rdbGaikokugo1.UseVisualStyleBackColor = True
        '
        'chkKomoku4
        '
        Me.chkKomoku4.AutoSize = True
        Me.chkKomoku4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKomoku4.Location = New System.Drawing.Point(28, 104)
        Me.chkKomoku4.MoveType = ComControl.ComCheckBox.遷移タイプ.通常
        Me.chkKomoku4.Name = "chkKomoku4"
        Me.chkKomoku4.Size = New System.Drawing.Size(90, 19)
        Me.chkKomoku4.TabIndex = 6
        Me.chkKomoku4.Text = "総合所見"
        Me.chkKomoku4.UseVisualStyleBackColor = True
        '
        'pnlFnc2
        '
        Me.pnlFnc2.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc2.Controls.Add(Me.txtKenin5)
        Me.pnlFnc2.Controls.Add(Me.txtKenin4)
        Me.pnlFnc2.Controls.Add(Me.txtKenin3)
        Me.pnlFnc2.Controls.Add(Me.txtKenin2)
        Me.pnlFnc2.Controls.Add(Me.txtKenin1)
        Me.pnlFnc2.Controls.Add(Me.lblKenin5Arrow)
        Me.pnlFnc2.Controls.Add(Me.lblKenin5)
        Me.pnlFnc2.Controls.Add(Me.lblKenin4Arrow)
        Me.pnlFnc2.Controls.Add(Me.lblKenin4)
        Me.pnlFnc2.Controls.Add(Me.lblKenin3Arrow)
        Me.pnlFnc2.Controls.Add(Me.lblKenin3)
        Me.pnlFnc2.Controls.Add(Me.lblKenin2Arrow)
        Me.pnlFnc2.Controls.Add(Me.lblKenin2)
        Me.pnlFnc2.Controls.Add(Me.lblKenin1Arrow)
        Me.pnlFnc2.Controls.Add(Me.lblKenin1)
        Me.pnlFnc2.Controls.Add(Me.lblKenin)
        Me.pnlFnc2.Controls.Add(Me.cmbKenin)
        Me.pnlFnc2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc2.Location = New System.Drawing.Point(4, 374)
        Me.pnlFnc2.Name = "pnlFnc2"
        Me.pnlFnc2.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc2.Size = New System.Drawing.Size(424, 193)
        Me.pnlFnc2.TabIndex = 3
        Me.pnlFnc2.Title = "検印の設定"
        '
        'txtKenin5
        '
        Me.txtKenin5.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKenin5.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKenin5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtKenin5.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.Empty, System.Drawing.Color.Empty)
        Me.txtKenin5.HighlightText = True
        Me.txtKenin5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKenin5.LengthAsByte = True
        Me.txtKenin5.Location = New System.Drawing.Point(214, 154)
        Me.txtKenin5.MaxLength = 10
        Me.txtKenin5.MoveType = ComControl.ComEdit.遷移タイプ.通常
        Me.txtKenin5.Name = "txtKenin5"
        Me.txtKenin5.NoChangeBackColor = False
        Me.txtKenin5.ScrollBarControl = True
        Me.txtKenin5.ShowContextMenu = False
        Me.txtKenin5.Size = New System.Drawing.Size(102, 22)
        Me.txtKenin5.TabIndex = 5
        Me.txtKenin5.TagSave = False
        Me.txtKenin5.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtKenin5.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKenin5.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtKenin5.WordWrap = False
        Me.txtKenin5.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'txtKenin4
        '
        Me.txtKenin4.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKenin4.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKenin4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtKenin4.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.Empty, System.Drawing.Color.Empty)
        Me.txtKenin4.HighlightText = True
        Me.txtKenin4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKenin4.LengthAsByte = True
        Me.txtKenin4.Location = New System.Drawing.Point(214, 126)
        Me.txtKenin4.MaxLength = 10
        Me.txtKenin4.MoveType = ComControl.ComEdit.遷移タイプ.通常
        Me.txtKenin4.Name = "txtKenin4"
        Me.txtKenin4.NoChangeBackColor = False
        Me.txtKenin4.ScrollBarControl = True
        Me.txtKenin4.ShowContextMenu = False
        Me.txtKenin4.Size = New System.Drawing.Size(102, 22)
        Me.txtKenin4.TabIndex = 4
        Me.txtKenin4.TagSave = False
        Me.txtKenin4.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtKenin4.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKenin4.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtKenin4.WordWrap = False
        Me.txtKenin4.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'txtKenin3
        '
        Me.txtKenin3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKenin3.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKenin3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtKenin3.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.Empty, System.Drawing.Color.Empty)
        Me.txtKenin3.HighlightText = True
        Me.txtKenin3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKenin3.LengthAsByte = True
        Me.txtKenin3.Location = New System.Drawing.Point(214, 98)
        Me.txtKenin3.MaxLength = 10
        Me.txtKenin3.MoveType = ComControl.ComEdit.遷移タイプ.通常
        Me.txtKenin3.Name = "txtKenin3"
        Me.txtKenin3.NoChangeBackColor = False
        Me.txtKenin3.ScrollBarControl = True
        Me.txtKenin3.ShowContextMenu = False
        Me.txtKenin3.Size = New System.Drawing.Size(102, 22)
        Me.txtKenin3.TabIndex = 3
        Me.txtKenin3.TagSave = False
        Me.txtKenin3.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtKenin3.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKenin3.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtKenin3.WordWrap = False
        Me.txtKenin3.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'txtKenin2
        '
        Me.txtKenin2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKenin2.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKenin2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtKenin2.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.Empty, System.Drawing.Color.Empty)
        Me.txtKenin2.HighlightText = True
        Me.txtKenin2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKenin2.LengthAsByte = True
        Me.txtKenin2.Location = New System.Drawing.Point(214, 70)
        Me.txtKenin2.MaxLength = 10
        Me.txtKenin2.MoveType = ComControl.ComEdit.遷移タイプ.通常
        Me.txtKenin2.Name = "txtKenin2"
        Me.txtKenin2.NoChangeBackColor = False
        Me.txtKenin2.ScrollBarControl = True
        Me.txtKenin2.ShowContextMenu = False
        Me.txtKenin2.Size = New System.Drawing.Size(102, 22)
        Me.txtKenin2.TabIndex = 2
        Me.txtKenin2.TagSave = False
        Me.txtKenin2.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtKenin2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKenin2.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtKenin2.WordWrap = False
        Me.txtKenin2.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'txtKenin1
        '
        Me.txtKenin1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKenin1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKenin1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtKenin1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.Empty, System.Drawing.Color.Empty)
        Me.txtKenin1.HighlightText = True
        Me.txtKenin1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKenin1.LengthAsByte = True
        Me.txtKenin1.Location = New System.Drawing.Point(214, 42)
        Me.txtKenin1.MaxLength = 10
        Me.txtKenin1.MoveType = ComControl.ComEdit.遷移タイプ.通常
        Me.txtKenin1.Name = "txtKenin1"
        Me.txtKenin1.NoChangeBackColor = False
        Me.txtKenin1.ScrollBarControl = True
        Me.txtKenin1.ShowContextMenu = False
        Me.txtKenin1.Size = New System.Drawing.Size(102, 22)
        Me.txtKenin1.TabIndex = 1
        Me.txtKenin1.TagSave = False
        Me.txtKenin1.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtKenin1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKenin1.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtKenin1.WordWrap = False
        Me.txtKenin1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'lblKenin5Arrow
        '
        Me.lblKenin5Arrow.AutoSize = True
        Me.lblKenin5Arrow.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin5Arrow.Location = New System.Drawing.Point(185, 157)
        Me.lblKenin5Arrow.Name = "lblKenin5Arrow"
        Me.lblKenin5Arrow.Size = New System.Drawing.Size(23, 15)
        Me.lblKenin5Arrow.TabIndex = 2039
        Me.lblKenin5Arrow.Text = "→"
        '
        'lblKenin5
        '
        Me.lblKenin5.AutoSize = True
        Me.lblKenin5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin5.Location = New System.Drawing.Point(117, 157)
        Me.lblKenin5.Name = "lblKenin5"
        Me.lblKenin5.Size = New System.Drawing.Size(71, 15)
        Me.lblKenin5.TabIndex = 2038
        Me.lblKenin5.Text = "・検印５"
        '
        'lblKenin4Arrow
        '
        Me.lblKenin4Arrow.AutoSize = True
        Me.lblKenin4Arrow.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin4Arrow.Location = New System.Drawing.Point(185, 129)
        Me.lblKenin4Arrow.Name = "lblKenin4Arrow"
        Me.lblKenin4Arrow.Size = New System.Drawing.Size(23, 15)
        Me.lblKenin4Arrow.TabIndex = 2037
        Me.lblKenin4Arrow.Text = "→"
        '
        'lblKenin4
        '
        Me.lblKenin4.AutoSize = True
        Me.lblKenin4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin4.Location = New System.Drawing.Point(117, 129)
        Me.lblKenin4.Name = "lblKenin4"
        Me.lblKenin4.Size = New System.Drawing.Size(71, 15)
        Me.lblKenin4.TabIndex = 2036
        Me.lblKenin4.Text = "・検印４"
        '
        'lblKenin3Arrow
        '
        Me.lblKenin3Arrow.AutoSize = True
        Me.lblKenin3Arrow.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin3Arrow.Location = New System.Drawing.Point(185, 101)
        Me.lblKenin3Arrow.Name = "lblKenin3Arrow"
        Me.lblKenin3Arrow.Size = New System.Drawing.Size(23, 15)
        Me.lblKenin3Arrow.TabIndex = 2035
        Me.lblKenin3Arrow.Text = "→"
        '
        'lblKenin3
        '
        Me.lblKenin3.AutoSize = True
        Me.lblKenin3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin3.Location = New System.Drawing.Point(117, 101)
        Me.lblKenin3.Name = "lblKenin3"
        Me.lblKenin3.Size = New System.Drawing.Size(71, 15)
        Me.lblKenin3.TabIndex = 2034
        Me.lblKenin3.Text = "・検印３"
        '
        'lblKenin2Arrow
        '
        Me.lblKenin2Arrow.AutoSize = True
        Me.lblKenin2Arrow.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin2Arrow.Location = New System.Drawing.Point(185, 73)
        Me.lblKenin2Arrow.Name = "lblKenin2Arrow"
        Me.lblKenin2Arrow.Size = New System.Drawing.Size(23, 15)
        Me.lblKenin2Arrow.TabIndex = 2033
        Me.lblKenin2Arrow.Text = "→"
        '
        'lblKenin2
        '
        Me.lblKenin2.AutoSize = True
        Me.lblKenin2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin2.Location = New System.Drawing.Point(117, 73)
        Me.lblKenin2.Name = "lblKenin2"
        Me.lblKenin2.Size = New System.Drawing.Size(71, 15)
        Me.lblKenin2.TabIndex = 2032
        Me.lblKenin2.Text = "・検印２"
        '
        'lblKenin1Arrow
        '
        Me.lblKenin1Arrow.AutoSize = True
        Me.lblKenin1Arrow.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin1Arrow.Location = New System.Drawing.Point(185, 45)
        Me.lblKenin1Arrow.Name = "lblKenin1Arrow"
        Me.lblKenin1Arrow.Size = New System.Drawing.Size(23, 15)
        Me.lblKenin1Arrow.TabIndex = 2031
        Me.lblKenin1Arrow.Text = "→"
        '
        'lblKenin1
        '
        Me.lblKenin1.AutoSize = True
        Me.lblKenin1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin1.Location = New System.Drawing.Point(117, 45)
        Me.lblKenin1.Name = "lblKenin1"
        Me.lblKenin1.Size = New System.Drawing.Size(71, 15)
        Me.lblKenin1.TabIndex = 2030
        Me.lblKenin1.Text = "・検印１"
        '
        'lblKenin
        '
        Me.lblKenin.AutoSize = True
        Me.lblKenin.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin.Location = New System.Drawing.Point(40, 45)
        Me.lblKenin.Name = "lblKenin"
        Me.lblKenin.Size = New System.Drawing.Size(71, 15)
        Me.lblKenin.TabIndex = 2029
        Me.lblKenin.Text = "■検印数"
        '
        'cmbKenin
        '
        Me.cmbKenin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKenin.FirstBrank = False
        Me.cmbKenin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.cmbKenin.IntegralHeight = False
        Me.cmbKenin.Location = New System.Drawing.Point(43, 66)
        Me.cmbKenin.Name = "cmbKenin"
        Me.cmbKenin.Size = New System.Drawing.Size(55, 20)
        Me.cmbKenin.TabIndex = 0
        Me.cmbKenin.Value = ""
        '
        'S_BAR1
        '
        Me.S_BAR1.Location = New System.Drawing.Point(4, 632)
        Me.S_BAR1.Name = "S_BAR1"
        Me.S_BAR1.Size = New System.Drawing.Size(424, 12)
        Me.S_BAR1.TabIndex = 99
        '
        'F_SyokenExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 649)
        Me.Controls.Add(Me.pnlFnc2)
        Me.Controls.Add(Me.ComHimaSubPanel3)
        Me.Controls.Add(Me.pnlGaki)
        Me.Controls.Add(Me.S_BAR1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "アイコン_Excel出力"
        Me.Name = "F_SyokenExcel"
        Me.Text = "出力の設定"
        Me.TitleString = "出力の設定"
        Me.Controls.SetChildIndex(Me.pnlGaki, 0)
        Me.Controls.SetChildIndex(Me.ComHimaSubPanel3, 0)
        Me.Controls.SetChildIndex(Me.pnlFnc2, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlGaki.ResumeLayout(False)
        Me.pnlNenkan.ResumeLayout(False)
        Me.pnlNenkan.PerformLayout()
        Me.ComHimaSubPanel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlSyoken.ResumeLayout(False)
        Me.pnlSyoken.PerformLayout()
        Me.pnlFnc2.ResumeLayout(False)
        Me.pnlFnc2.PerformLayout()
        CType(Me.txtKenin5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKenin4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKenin3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKenin2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKenin1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
