<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComKenin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComKenin))
        Me.pnlKenin = New ComControl.ComHimaSubPanel()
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
        Me.pnlKodo = New ComControl.ComHimaSubPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtKodo10 = New ComControl.ComEditEx()
        Me.txtKodo9 = New ComControl.ComEditEx()
        Me.txtKodo8 = New ComControl.ComEditEx()
        Me.txtKodo7 = New ComControl.ComEditEx()
        Me.txtKodo6 = New ComControl.ComEditEx()
        Me.txtKodo5 = New ComControl.ComEditEx()
        Me.txtKodo4 = New ComControl.ComEditEx()
        Me.txtKodo3 = New ComControl.ComEditEx()
        Me.txtKodo2 = New ComControl.ComEditEx()
        Me.txtKodo1 = New ComControl.ComEditEx()
        Me.pnlBottom.SuspendLayout()
        Me.pnlKenin.SuspendLayout()
        CType(Me.txtKenin5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKenin4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKenin3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKenin2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKenin1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKodo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 570)
        Me.pnlBottom.Size = New System.Drawing.Size(494, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(114, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(267, 16)
        '
        'pnlKenin
        '
        Me.pnlKenin.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlKenin.Controls.Add(Me.txtKenin5)
        Me.pnlKenin.Controls.Add(Me.txtKenin4)
        Me.pnlKenin.Controls.Add(Me.txtKenin3)
        Me.pnlKenin.Controls.Add(Me.txtKenin2)
        Me.pnlKenin.Controls.Add(Me.txtKenin1)
        Me.pnlKenin.Controls.Add(Me.lblKenin5Arrow)
        Me.pnlKenin.Controls.Add(Me.lblKenin5)
        Me.pnlKenin.Controls.Add(Me.lblKenin4Arrow)
        Me.pnlKenin.Controls.Add(Me.lblKenin4)
        Me.pnlKenin.Controls.Add(Me.lblKenin3Arrow)
        Me.pnlKenin.Controls.Add(Me.lblKenin3)
        Me.pnlKenin.Controls.Add(Me.lblKenin2Arrow)
        Me.pnlKenin.Controls.Add(Me.lblKenin2)
        Me.pnlKenin.Controls.Add(Me.lblKenin1Arrow)
        Me.pnlKenin.Controls.Add(Me.lblKenin1)
        Me.pnlKenin.Controls.Add(Me.lblKenin)
        Me.pnlKenin.Controls.Add(Me.cmbKenin)
        Me.pnlKenin.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKenin.Location = New System.Drawing.Point(4, 39)
        Me.pnlKenin.Name = "pnlKenin"
        Me.pnlKenin.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKenin.Size = New System.Drawing.Size(492, 189)
        Me.pnlKenin.TabIndex = 0
        Me.pnlKenin.Title = "検印の設定"
        '
        'txtKenin5
        '
        Me.txtKenin5.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKenin5.Ellipsis = CType(0, GrapeCity.Win.Input.Interop.EllipsisMode)
        Me.txtKenin5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtKenin5.GridLine = New GrapeCity.Win.Input.Interop.Line(CType(0, GrapeCity.Win.Input.Interop.LineStyle), System.Drawing.Color.Empty)
        Me.txtKenin5.HighlightText = True
        Me.txtKenin5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKenin5.LengthAsByte = True
        Me.txtKenin5.Location = New System.Drawing.Point(214, 154)
        Me.txtKenin5.MaxLength = 10
        Me.txtKenin5.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKenin5.Name = "txtKenin5"
        Me.txtKenin5.NoChangeBackColor = False
        Me.txtKenin5.ScrollBarControl = True
        Me.txtKenin5.ShowContextMenu = False
        Me.txtKenin5.Size = New System.Drawing.Size(102, 22)
        Me.txtKenin5.TabIndex = 5
        Me.txtKenin5.TagSave = False
        Me.txtKenin5.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtKenin5.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKenin5.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Bottom
        Me.txtKenin5.WordWrap = False
        Me.txtKenin5.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'txtKenin4
        '
        Me.txtKenin4.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKenin4.Ellipsis = CType(0, GrapeCity.Win.Input.Interop.EllipsisMode)
        Me.txtKenin4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtKenin4.GridLine = New GrapeCity.Win.Input.Interop.Line(CType(0, GrapeCity.Win.Input.Interop.LineStyle), System.Drawing.Color.Empty)
        Me.txtKenin4.HighlightText = True
        Me.txtKenin4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKenin4.LengthAsByte = True
        Me.txtKenin4.Location = New System.Drawing.Point(214, 126)
        Me.txtKenin4.MaxLength = 10
        Me.txtKenin4.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKenin4.Name = "txtKenin4"
        Me.txtKenin4.NoChangeBackColor = False
        Me.txtKenin4.ScrollBarControl = True
        Me.txtKenin4.ShowContextMenu = False
        Me.txtKenin4.Size = New System.Drawing.Size(102, 22)
        Me.txtKenin4.TabIndex = 4
        Me.txtKenin4.TagSave = False
        Me.txtKenin4.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtKenin4.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKenin4.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Bottom
        Me.txtKenin4.WordWrap = False
        Me.txtKenin4.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'txtKenin3
        '
        Me.txtKenin3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKenin3.Ellipsis = CType(0, GrapeCity.Win.Input.Interop.EllipsisMode)
        Me.txtKenin3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtKenin3.GridLine = New GrapeCity.Win.Input.Interop.Line(CType(0, GrapeCity.Win.Input.Interop.LineStyle), System.Drawing.Color.Empty)
        Me.txtKenin3.HighlightText = True
        Me.txtKenin3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKenin3.LengthAsByte = True
        Me.txtKenin3.Location = New System.Drawing.Point(214, 98)
        Me.txtKenin3.MaxLength = 10
        Me.txtKenin3.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKenin3.Name = "txtKenin3"
        Me.txtKenin3.NoChangeBackColor = False
        Me.txtKenin3.ScrollBarControl = True
        Me.txtKenin3.ShowContextMenu = False
        Me.txtKenin3.Size = New System.Drawing.Size(102, 22)
        Me.txtKenin3.TabIndex = 3
        Me.txtKenin3.TagSave = False
        Me.txtKenin3.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtKenin3.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKenin3.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Bottom
        Me.txtKenin3.WordWrap = False
        Me.txtKenin3.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'txtKenin2
        '
        Me.txtKenin2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKenin2.Ellipsis = CType(0, GrapeCity.Win.Input.Interop.EllipsisMode)
        Me.txtKenin2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtKenin2.GridLine = New GrapeCity.Win.Input.Interop.Line(CType(0, GrapeCity.Win.Input.Interop.LineStyle), System.Drawing.Color.Empty)
        Me.txtKenin2.HighlightText = True
        Me.txtKenin2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKenin2.LengthAsByte = True
        Me.txtKenin2.Location = New System.Drawing.Point(214, 70)
        Me.txtKenin2.MaxLength = 10
        Me.txtKenin2.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKenin2.Name = "txtKenin2"
        Me.txtKenin2.NoChangeBackColor = False
        Me.txtKenin2.ScrollBarControl = True
        Me.txtKenin2.ShowContextMenu = False
        Me.txtKenin2.Size = New System.Drawing.Size(102, 22)
        Me.txtKenin2.TabIndex = 2
        Me.txtKenin2.TagSave = False
        Me.txtKenin2.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtKenin2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKenin2.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Bottom
        Me.txtKenin2.WordWrap = False
        Me.txtKenin2.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'txtKenin1
        '
        Me.txtKenin1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKenin1.Ellipsis = CType(0, GrapeCity.Win.Input.Interop.EllipsisMode)
        Me.txtKenin1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtKenin1.GridLine = New GrapeCity.Win.Input.Interop.Line(CType(0, GrapeCity.Win.Input.Interop.LineStyle), System.Drawing.Color.Empty)
        Me.txtKenin1.HighlightText = True
        Me.txtKenin1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKenin1.LengthAsByte = True
        Me.txtKenin1.Location = New System.Drawing.Point(214, 42)
        Me.txtKenin1.MaxLength = 10
        Me.txtKenin1.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKenin1.Name = "txtKenin1"
        Me.txtKenin1.NoChangeBackColor = False
        Me.txtKenin1.ScrollBarControl = True
        Me.txtKenin1.ShowContextMenu = False
        Me.txtKenin1.Size = New System.Drawing.Size(102, 22)
        Me.txtKenin1.TabIndex = 1
        Me.txtKenin1.TagSave = False
        Me.txtKenin1.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtKenin1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKenin1.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Bottom
        Me.txtKenin1.WordWrap = False
        Me.txtKenin1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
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
        'pnlKodo
        '
        Me.pnlKodo.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlKodo.Controls.Add(Me.Label10)
        Me.pnlKodo.Controls.Add(Me.Label9)
        Me.pnlKodo.Controls.Add(Me.Label8)
        Me.pnlKodo.Controls.Add(Me.Label7)
        Me.pnlKodo.Controls.Add(Me.Label6)
        Me.pnlKodo.Controls.Add(Me.Label5)
        Me.pnlKodo.Controls.Add(Me.Label4)
        Me.pnlKodo.Controls.Add(Me.Label1)
        Me.pnlKodo.Controls.Add(Me.Label2)
        Me.pnlKodo.Controls.Add(Me.Label3)
        Me.pnlKodo.Controls.Add(Me.txtKodo10)
        Me.pnlKodo.Controls.Add(Me.txtKodo9)
        Me.pnlKodo.Controls.Add(Me.txtKodo8)
        Me.pnlKodo.Controls.Add(Me.txtKodo7)
        Me.pnlKodo.Controls.Add(Me.txtKodo6)
        Me.pnlKodo.Controls.Add(Me.txtKodo5)
        Me.pnlKodo.Controls.Add(Me.txtKodo4)
        Me.pnlKodo.Controls.Add(Me.txtKodo3)
        Me.pnlKodo.Controls.Add(Me.txtKodo2)
        Me.pnlKodo.Controls.Add(Me.txtKodo1)
        Me.pnlKodo.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKodo.Location = New System.Drawing.Point(4, 234)
        Me.pnlKodo.Name = "pnlKodo"
        Me.pnlKodo.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKodo.Size = New System.Drawing.Size(492, 331)
        Me.pnlKodo.TabIndex = 2
        Me.pnlKodo.Title = "行動の記録"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.Label10.Location = New System.Drawing.Point(35, 289)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(172, 22)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "公共心・公徳心："
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.Label9.Location = New System.Drawing.Point(35, 261)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(172, 22)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "公正・公平："
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.Label8.Location = New System.Drawing.Point(35, 233)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(172, 22)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "勤労・奉仕："
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.Label7.Location = New System.Drawing.Point(35, 205)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(172, 22)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "生命尊重・自然愛護："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.Label6.Location = New System.Drawing.Point(35, 177)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(172, 22)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "思いやり・協力："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.Label5.Location = New System.Drawing.Point(35, 149)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(172, 22)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "創意工夫："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.Label4.Location = New System.Drawing.Point(35, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(172, 22)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "責任感："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.Label1.Location = New System.Drawing.Point(35, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(172, 22)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "基本的な生活習慣："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.Label2.Location = New System.Drawing.Point(35, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(172, 22)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "健康・体力の向上："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.Label3.Location = New System.Drawing.Point(35, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(172, 22)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "自主・自律："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKodo10
        '
        Me.txtKodo10.BackColor = System.Drawing.Color.White
        Me.txtKodo10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKodo10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKodo10.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKodo10.Location = New System.Drawing.Point(214, 289)
        Me.txtKodo10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtKodo10.MaxLength = 12
        Me.txtKodo10.MultiLine = False
        Me.txtKodo10.Name = "txtKodo10"
        Me.txtKodo10.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtKodo10.Size = New System.Drawing.Size(256, 22)
        Me.txtKodo10.TabIndex = 29
        '
        'txtKodo9
        '
        Me.txtKodo9.BackColor = System.Drawing.Color.White
        Me.txtKodo9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKodo9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKodo9.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKodo9.Location = New System.Drawing.Point(214, 261)
        Me.txtKodo9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtKodo9.MaxLength = 12
        Me.txtKodo9.MultiLine = False
        Me.txtKodo9.Name = "txtKodo9"
        Me.txtKodo9.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtKodo9.Size = New System.Drawing.Size(256, 22)
        Me.txtKodo9.TabIndex = 28
        '
        'txtKodo8
        '
        Me.txtKodo8.BackColor = System.Drawing.Color.White
        Me.txtKodo8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKodo8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKodo8.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKodo8.Location = New System.Drawing.Point(214, 233)
        Me.txtKodo8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtKodo8.MaxLength = 12
        Me.txtKodo8.MultiLine = False
        Me.txtKodo8.Name = "txtKodo8"
        Me.txtKodo8.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtKodo8.Size = New System.Drawing.Size(256, 22)
        Me.txtKodo8.TabIndex = 27
        '
        'txtKodo7
        '
        Me.txtKodo7.BackColor = System.Drawing.Color.White
        Me.txtKodo7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKodo7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKodo7.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKodo7.Location = New System.Drawing.Point(214, 205)
        Me.txtKodo7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtKodo7.MaxLength = 12
        Me.txtKodo7.MultiLine = False
        Me.txtKodo7.Name = "txtKodo7"
        Me.txtKodo7.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtKodo7.Size = New System.Drawing.Size(256, 22)
        Me.txtKodo7.TabIndex = 26
        '
        'txtKodo6
        '
        Me.txtKodo6.BackColor = System.Drawing.Color.White
        Me.txtKodo6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKodo6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKodo6.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKodo6.Location = New System.Drawing.Point(214, 177)
        Me.txtKodo6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtKodo6.MaxLength = 12
        Me.txtKodo6.MultiLine = False
        Me.txtKodo6.Name = "txtKodo6"
        Me.txtKodo6.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtKodo6.Size = New System.Drawing.Size(256, 22)
        Me.txtKodo6.TabIndex = 25
        '
        'txtKodo5
        '
        Me.txtKodo5.BackColor = System.Drawing.Color.White
        Me.txtKodo5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKodo5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKodo5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKodo5.Location = New System.Drawing.Point(214, 149)
        Me.txtKodo5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtKodo5.MaxLength = 12
        Me.txtKodo5.MultiLine = False
        Me.txtKodo5.Name = "txtKodo5"
        Me.txtKodo5.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtKodo5.Size = New System.Drawing.Size(256, 22)
        Me.txtKodo5.TabIndex = 24
        '
        'txtKodo4
        '
        Me.txtKodo4.BackColor = System.Drawing.Color.White
        Me.txtKodo4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKodo4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKodo4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKodo4.Location = New System.Drawing.Point(214, 121)
        Me.txtKodo4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtKodo4.MaxLength = 12
        Me.txtKodo4.MultiLine = False
        Me.txtKodo4.Name = "txtKodo4"
        Me.txtKodo4.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtKodo4.Size = New System.Drawing.Size(256, 22)
        Me.txtKodo4.TabIndex = 23
        '
        'txtKodo3
        '
        Me.txtKodo3.BackColor = System.Drawing.Color.White
        Me.txtKodo3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKodo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKodo3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKodo3.Location = New System.Drawing.Point(214, 93)
        Me.txtKodo3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtKodo3.MaxLength = 12
        Me.txtKodo3.MultiLine = False
        Me.txtKodo3.Name = "txtKodo3"
        Me.txtKodo3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtKodo3.Size = New System.Drawing.Size(256, 22)
        Me.txtKodo3.TabIndex = 12
        '
        'txtKodo2
        '
        Me.txtKodo2.BackColor = System.Drawing.Color.White
        Me.txtKodo2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKodo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKodo2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKodo2.Location = New System.Drawing.Point(214, 65)
        Me.txtKodo2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtKodo2.MaxLength = 12
        Me.txtKodo2.MultiLine = False
        Me.txtKodo2.Name = "txtKodo2"
        Me.txtKodo2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtKodo2.Size = New System.Drawing.Size(256, 22)
        Me.txtKodo2.TabIndex = 11
        '
        'txtKodo1
        '
        Me.txtKodo1.BackColor = System.Drawing.Color.White
        Me.txtKodo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKodo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKodo1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKodo1.Location = New System.Drawing.Point(214, 37)
        Me.txtKodo1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtKodo1.MaxLength = 12
        Me.txtKodo1.MultiLine = False
        Me.txtKodo1.Name = "txtKodo1"
        Me.txtKodo1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtKodo1.Size = New System.Drawing.Size(256, 22)
        Me.txtKodo1.TabIndex = 10
        '
        'ComKenin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(502, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlKodo)
        Me.Controls.Add(Me.pnlKenin)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "アイコン_印刷"
        Me.Name = "ComKenin"
        Me.Text = "印刷の設定"
        Me.TitleString = "印刷の設定"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlKenin, 0)
        Me.Controls.SetChildIndex(Me.pnlKodo, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlKenin.ResumeLayout(False)
        Me.pnlKenin.PerformLayout()
        CType(Me.txtKenin5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKenin4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKenin3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKenin2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKenin1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKodo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlKenin As ComControl.ComHimaSubPanel
    Friend WithEvents txtKenin5 As ComControl.ComEdit
    Friend WithEvents txtKenin4 As ComControl.ComEdit
    Friend WithEvents txtKenin3 As ComControl.ComEdit
    Friend WithEvents txtKenin2 As ComControl.ComEdit
    Friend WithEvents txtKenin1 As ComControl.ComEdit
    Friend WithEvents lblKenin5Arrow As System.Windows.Forms.Label
    Friend WithEvents lblKenin5 As System.Windows.Forms.Label
    Friend WithEvents lblKenin4Arrow As System.Windows.Forms.Label
    Friend WithEvents lblKenin4 As System.Windows.Forms.Label
    Friend WithEvents lblKenin3Arrow As System.Windows.Forms.Label
    Friend WithEvents lblKenin3 As System.Windows.Forms.Label
    Friend WithEvents lblKenin2Arrow As System.Windows.Forms.Label
    Friend WithEvents lblKenin2 As System.Windows.Forms.Label
    Friend WithEvents lblKenin1Arrow As System.Windows.Forms.Label
    Friend WithEvents lblKenin1 As System.Windows.Forms.Label
    Friend WithEvents lblKenin As System.Windows.Forms.Label
    Friend WithEvents cmbKenin As ComControl.ComClassicComboBox
    Friend WithEvents pnlKodo As ComControl.ComHimaSubPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtKodo10 As ComControl.ComEditEx
    Friend WithEvents txtKodo9 As ComControl.ComEditEx
    Friend WithEvents txtKodo8 As ComControl.ComEditEx
    Friend WithEvents txtKodo7 As ComControl.ComEditEx
    Friend WithEvents txtKodo6 As ComControl.ComEditEx
    Friend WithEvents txtKodo5 As ComControl.ComEditEx
    Friend WithEvents txtKodo4 As ComControl.ComEditEx
    Friend WithEvents txtKodo3 As ComControl.ComEditEx
    Friend WithEvents txtKodo2 As ComControl.ComEditEx
    Friend WithEvents txtKodo1 As ComControl.ComEditEx

End Class
