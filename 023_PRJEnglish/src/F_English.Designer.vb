<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_English
    Inherits ComControl.ComHimaFormC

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
        Me.txtHyoka9 = New ComControl.ComEdit()
        Me.txtHyoka3 = New ComControl.ComEdit()
        Me.txtHyoka2 = New ComControl.ComEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtHyoka1 = New ComControl.ComEdit()
        Me.txtKanten9 = New ComControl.ComEdit()
        Me.txtLearning9 = New ComControl.ComEdit()
        Me.lblGaki9 = New System.Windows.Forms.Label()
        Me.txtKanten3 = New ComControl.ComEdit()
        Me.txtLearning3 = New ComControl.ComEdit()
        Me.txtKanten2 = New ComControl.ComEdit()
        Me.txtLearning2 = New ComControl.ComEdit()
        Me.txtKanten1 = New ComControl.ComEdit()
        Me.txtLearning1 = New ComControl.ComEdit()
        Me.lblGaki1 = New System.Windows.Forms.Label()
        Me.lblGaki3 = New System.Windows.Forms.Label()
        Me.lblGaki2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lstJido = New ComControl.ComListJido()
        Me.btnBunreiAllSave = New ComControl.ComHimaButton()
        Me.btnBunreiSave = New ComControl.ComHimaButton()
        Me.btnIchiranhyo = New ComControl.ComHimaButton()
        Me.btnTsuuchihyoPaste = New ComControl.ComHimaButton()
        Me.btnBunreiSettei = New ComControl.ComHimaButton()
        Me.lblMsg5 = New System.Windows.Forms.Label()
        Me.lblMsg4 = New System.Windows.Forms.Label()
        Me.lblMsg3 = New System.Windows.Forms.Label()
        Me.lblMsg2 = New System.Windows.Forms.Label()
        Me.lblMsg1 = New System.Windows.Forms.Label()
        Me.pnlFontControlMeya = New ComControl.ComHimaSubPanel()
        Me.lblMeyasu = New System.Windows.Forms.Label()
        Me.pnlKeisiki = New ComControl.ComHimaSubPanel()
        Me.rdbGaiInput2 = New ComControl.ComRadioButton()
        Me.rdbGaiInput1 = New ComControl.ComRadioButton()
        Me.pnlRight.SuspendLayout()
        Me.pnlFill.SuspendLayout()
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
        CType(Me.txtHyoka9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHyoka3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHyoka2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHyoka1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKanten9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLearning9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKanten3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLearning3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKanten2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLearning2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKanten1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLearning1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFontControlMeya.SuspendLayout()
        Me.pnlKeisiki.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 10
        Me.pnlRight.Controls.Add(Me.pnlKeisiki)
        Me.pnlRight.Controls.Add(Me.pnlFontControlMeya)
        Me.pnlRight.Controls.Add(Me.btnIchiranhyo)
        Me.pnlRight.Controls.Add(Me.btnTsuuchihyoPaste)
        Me.pnlRight.Controls.Add(Me.btnBunreiSettei)
        Me.pnlRight.Controls.Add(Me.btnBunreiSave)
        Me.pnlRight.Controls.Add(Me.btnBunreiAllSave)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "メニューに戻る"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(850, 12)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.lblMsg5)
        Me.pnlFill.Controls.Add(Me.lblMsg4)
        Me.pnlFill.Controls.Add(Me.lblMsg3)
        Me.pnlFill.Controls.Add(Me.lblMsg2)
        Me.pnlFill.Controls.Add(Me.lstJido)
        Me.pnlFill.Controls.Add(Me.txtHyoka9)
        Me.pnlFill.Controls.Add(Me.txtHyoka3)
        Me.pnlFill.Controls.Add(Me.txtHyoka2)
        Me.pnlFill.Controls.Add(Me.Label3)
        Me.pnlFill.Controls.Add(Me.txtHyoka1)
        Me.pnlFill.Controls.Add(Me.txtKanten9)
        Me.pnlFill.Controls.Add(Me.txtLearning9)
        Me.pnlFill.Controls.Add(Me.lblGaki9)
        Me.pnlFill.Controls.Add(Me.txtKanten3)
        Me.pnlFill.Controls.Add(Me.txtLearning3)
        Me.pnlFill.Controls.Add(Me.txtKanten2)
        Me.pnlFill.Controls.Add(Me.txtLearning2)
        Me.pnlFill.Controls.Add(Me.txtKanten1)
        Me.pnlFill.Controls.Add(Me.txtLearning1)
        Me.pnlFill.Controls.Add(Me.lblGaki1)
        Me.pnlFill.Controls.Add(Me.lblGaki3)
        Me.pnlFill.Controls.Add(Me.lblGaki2)
        Me.pnlFill.Controls.Add(Me.Label1)
        Me.pnlFill.Controls.Add(Me.Label6)
        Me.pnlFill.Controls.Add(Me.Label2)
        Me.pnlFill.Controls.Add(Me.lblMsg1)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(32, 7)
        '
        'btnExcel
        '
        Me.btnExcel.Location = New System.Drawing.Point(744, 7)
        '
        'btnPrint
        '
        Me.btnPrint.ImageName = "通知表の印刷"
        Me.btnPrint.Location = New System.Drawing.Point(726, 7)
        Me.btnPrint.Size = New System.Drawing.Size(141, 33)
        '
        'txtHyoka9
        '
        Me.txtHyoka9.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtHyoka9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHyoka9.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtHyoka9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHyoka9.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtHyoka9.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHyoka9.Location = New System.Drawing.Point(642, 408)
        Me.txtHyoka9.Multiline = True
        Me.txtHyoka9.Name = "txtHyoka9"
        Me.txtHyoka9.NoChangeBackColor = False
        Me.txtHyoka9.ScrollBarControl = True
        Me.txtHyoka9.ScrollBarMode = CType(1, GrapeCity.Win.Input.Interop.ScrollBarMode)
        Me.txtHyoka9.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHyoka9.ShowContextMenu = False
        Me.txtHyoka9.Size = New System.Drawing.Size(228, 128)
        Me.txtHyoka9.TabIndex = 19
        Me.txtHyoka9.TagSave = False
        Me.txtHyoka9.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtHyoka9.WrapMode = CType(0, GrapeCity.Win.Input.Interop.WrapMode)
        '
        'txtHyoka3
        '
        Me.txtHyoka3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtHyoka3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHyoka3.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtHyoka3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHyoka3.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtHyoka3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHyoka3.Location = New System.Drawing.Point(642, 281)
        Me.txtHyoka3.Multiline = True
        Me.txtHyoka3.Name = "txtHyoka3"
        Me.txtHyoka3.NoChangeBackColor = False
        Me.txtHyoka3.ScrollBarControl = True
        Me.txtHyoka3.ScrollBarMode = CType(1, GrapeCity.Win.Input.Interop.ScrollBarMode)
        Me.txtHyoka3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHyoka3.ShowContextMenu = False
        Me.txtHyoka3.Size = New System.Drawing.Size(228, 128)
        Me.txtHyoka3.TabIndex = 15
        Me.txtHyoka3.TagSave = False
        Me.txtHyoka3.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtHyoka3.WrapMode = CType(0, GrapeCity.Win.Input.Interop.WrapMode)
        '
        'txtHyoka2
        '
        Me.txtHyoka2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtHyoka2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHyoka2.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtHyoka2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHyoka2.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtHyoka2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHyoka2.Location = New System.Drawing.Point(642, 154)
        Me.txtHyoka2.Multiline = True
        Me.txtHyoka2.Name = "txtHyoka2"
        Me.txtHyoka2.NoChangeBackColor = False
        Me.txtHyoka2.ScrollBarControl = True
        Me.txtHyoka2.ScrollBarMode = CType(1, GrapeCity.Win.Input.Interop.ScrollBarMode)
        Me.txtHyoka2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHyoka2.ShowContextMenu = False
        Me.txtHyoka2.Size = New System.Drawing.Size(228, 128)
        Me.txtHyoka2.TabIndex = 11
        Me.txtHyoka2.TagSave = False
        Me.txtHyoka2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtHyoka2.WrapMode = CType(0, GrapeCity.Win.Input.Interop.WrapMode)
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(642, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(228, 23)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "言語や文化への気付き"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHyoka1
        '
        Me.txtHyoka1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtHyoka1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHyoka1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtHyoka1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHyoka1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtHyoka1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHyoka1.Location = New System.Drawing.Point(642, 27)
        Me.txtHyoka1.Multiline = True
        Me.txtHyoka1.Name = "txtHyoka1"
        Me.txtHyoka1.NoChangeBackColor = False
        Me.txtHyoka1.ScrollBarControl = True
        Me.txtHyoka1.ScrollBarMode = CType(1, GrapeCity.Win.Input.Interop.ScrollBarMode)
        Me.txtHyoka1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHyoka1.ShowContextMenu = False
        Me.txtHyoka1.Size = New System.Drawing.Size(228, 128)
        Me.txtHyoka1.TabIndex = 7
        Me.txtHyoka1.TagSave = False
        Me.txtHyoka1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtHyoka1.WrapMode = CType(0, GrapeCity.Win.Input.Interop.WrapMode)
        '
        'txtKanten9
        '
        Me.txtKanten9.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKanten9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKanten9.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKanten9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKanten9.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKanten9.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKanten9.Location = New System.Drawing.Point(415, 408)
        Me.txtKanten9.Multiline = True
        Me.txtKanten9.Name = "txtKanten9"
        Me.txtKanten9.NoChangeBackColor = False
        Me.txtKanten9.ScrollBarControl = True
        Me.txtKanten9.ScrollBarMode = CType(1, GrapeCity.Win.Input.Interop.ScrollBarMode)
        Me.txtKanten9.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtKanten9.ShowContextMenu = False
        Me.txtKanten9.Size = New System.Drawing.Size(228, 128)
        Me.txtKanten9.TabIndex = 18
        Me.txtKanten9.TagSave = False
        Me.txtKanten9.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKanten9.WrapMode = CType(0, GrapeCity.Win.Input.Interop.WrapMode)
        '
        'txtLearning9
        '
        Me.txtLearning9.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLearning9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLearning9.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtLearning9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLearning9.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtLearning9.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLearning9.Location = New System.Drawing.Point(188, 408)
        Me.txtLearning9.Multiline = True
        Me.txtLearning9.Name = "txtLearning9"
        Me.txtLearning9.NoChangeBackColor = False
        Me.txtLearning9.ScrollBarControl = True
        Me.txtLearning9.ScrollBarMode = CType(1, GrapeCity.Win.Input.Interop.ScrollBarMode)
        Me.txtLearning9.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLearning9.ShowContextMenu = False
        Me.txtLearning9.Size = New System.Drawing.Size(228, 128)
        Me.txtLearning9.TabIndex = 17
        Me.txtLearning9.TagSave = False
        Me.txtLearning9.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtLearning9.WrapMode = CType(0, GrapeCity.Win.Input.Interop.WrapMode)
        '
        'lblGaki9
        '
        Me.lblGaki9.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblGaki9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGaki9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGaki9.Location = New System.Drawing.Point(164, 408)
        Me.lblGaki9.Name = "lblGaki9"
        Me.lblGaki9.Size = New System.Drawing.Size(25, 128)
        Me.lblGaki9.TabIndex = 16
        Me.lblGaki9.Text = "年" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "間"
        Me.lblGaki9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtKanten3
        '
        Me.txtKanten3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKanten3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKanten3.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKanten3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKanten3.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKanten3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKanten3.Location = New System.Drawing.Point(415, 281)
        Me.txtKanten3.Multiline = True
        Me.txtKanten3.Name = "txtKanten3"
        Me.txtKanten3.NoChangeBackColor = False
        Me.txtKanten3.ScrollBarControl = True
        Me.txtKanten3.ScrollBarMode = CType(1, GrapeCity.Win.Input.Interop.ScrollBarMode)
        Me.txtKanten3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtKanten3.ShowContextMenu = False
        Me.txtKanten3.Size = New System.Drawing.Size(228, 128)
        Me.txtKanten3.TabIndex = 14
        Me.txtKanten3.TagSave = False
        Me.txtKanten3.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKanten3.WrapMode = CType(0, GrapeCity.Win.Input.Interop.WrapMode)
        '
        'txtLearning3
        '
        Me.txtLearning3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLearning3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLearning3.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtLearning3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLearning3.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtLearning3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLearning3.Location = New System.Drawing.Point(188, 281)
        Me.txtLearning3.Multiline = True
        Me.txtLearning3.Name = "txtLearning3"
        Me.txtLearning3.NoChangeBackColor = False
        Me.txtLearning3.ScrollBarControl = True
        Me.txtLearning3.ScrollBarMode = CType(1, GrapeCity.Win.Input.Interop.ScrollBarMode)
        Me.txtLearning3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLearning3.ShowContextMenu = False
        Me.txtLearning3.Size = New System.Drawing.Size(228, 128)
        Me.txtLearning3.TabIndex = 13
        Me.txtLearning3.TagSave = False
        Me.txtLearning3.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtLearning3.WrapMode = CType(0, GrapeCity.Win.Input.Interop.WrapMode)
        '
        'txtKanten2
        '
        Me.txtKanten2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKanten2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKanten2.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKanten2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKanten2.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKanten2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKanten2.Location = New System.Drawing.Point(415, 154)
        Me.txtKanten2.Multiline = True
        Me.txtKanten2.Name = "txtKanten2"
        Me.txtKanten2.NoChangeBackColor = False
        Me.txtKanten2.ScrollBarControl = True
        Me.txtKanten2.ScrollBarMode = CType(1, GrapeCity.Win.Input.Interop.ScrollBarMode)
        Me.txtKanten2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtKanten2.ShowContextMenu = False
        Me.txtKanten2.Size = New System.Drawing.Size(228, 128)
        Me.txtKanten2.TabIndex = 10
        Me.txtKanten2.TagSave = False
        Me.txtKanten2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKanten2.WrapMode = CType(0, GrapeCity.Win.Input.Interop.WrapMode)
        '
        'txtLearning2
        '
        Me.txtLearning2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLearning2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLearning2.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtLearning2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLearning2.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtLearning2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLearning2.Location = New System.Drawing.Point(188, 154)
        Me.txtLearning2.Multiline = True
        Me.txtLearning2.Name = "txtLearning2"
        Me.txtLearning2.NoChangeBackColor = False
        Me.txtLearning2.ScrollBarControl = True
        Me.txtLearning2.ScrollBarMode = CType(1, GrapeCity.Win.Input.Interop.ScrollBarMode)
        Me.txtLearning2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLearning2.ShowContextMenu = False
        Me.txtLearning2.Size = New System.Drawing.Size(228, 128)
        Me.txtLearning2.TabIndex = 9
        Me.txtLearning2.TagSave = False
        Me.txtLearning2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtLearning2.WrapMode = CType(0, GrapeCity.Win.Input.Interop.WrapMode)
        '
        'txtKanten1
        '
        Me.txtKanten1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKanten1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKanten1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKanten1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKanten1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKanten1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKanten1.Location = New System.Drawing.Point(415, 27)
        Me.txtKanten1.Multiline = True
        Me.txtKanten1.Name = "txtKanten1"
        Me.txtKanten1.NoChangeBackColor = False
        Me.txtKanten1.ScrollBarControl = True
        Me.txtKanten1.ScrollBarMode = CType(1, GrapeCity.Win.Input.Interop.ScrollBarMode)
        Me.txtKanten1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtKanten1.ShowContextMenu = False
        Me.txtKanten1.Size = New System.Drawing.Size(228, 128)
        Me.txtKanten1.TabIndex = 6
        Me.txtKanten1.TagSave = False
        Me.txtKanten1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKanten1.WrapMode = CType(0, GrapeCity.Win.Input.Interop.WrapMode)
        '
        'txtLearning1
        '
        Me.txtLearning1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLearning1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLearning1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtLearning1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLearning1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtLearning1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLearning1.Location = New System.Drawing.Point(188, 27)
        Me.txtLearning1.Multiline = True
        Me.txtLearning1.Name = "txtLearning1"
        Me.txtLearning1.NoChangeBackColor = False
        Me.txtLearning1.ScrollBarControl = True
        Me.txtLearning1.ScrollBarMode = CType(1, GrapeCity.Win.Input.Interop.ScrollBarMode)
        Me.txtLearning1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLearning1.ShowContextMenu = False
        Me.txtLearning1.Size = New System.Drawing.Size(228, 128)
        Me.txtLearning1.TabIndex = 5
        Me.txtLearning1.TagSave = False
        Me.txtLearning1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtLearning1.WrapMode = CType(0, GrapeCity.Win.Input.Interop.WrapMode)
        '
        'lblGaki1
        '
        Me.lblGaki1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblGaki1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGaki1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGaki1.Location = New System.Drawing.Point(164, 27)
        Me.lblGaki1.Name = "lblGaki1"
        Me.lblGaki1.Size = New System.Drawing.Size(25, 128)
        Me.lblGaki1.TabIndex = 4
        Me.lblGaki1.Text = "１　学　期"
        Me.lblGaki1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki1.UseMnemonic = False
        '
        'lblGaki3
        '
        Me.lblGaki3.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblGaki3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGaki3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGaki3.Location = New System.Drawing.Point(164, 281)
        Me.lblGaki3.Name = "lblGaki3"
        Me.lblGaki3.Size = New System.Drawing.Size(25, 128)
        Me.lblGaki3.TabIndex = 12
        Me.lblGaki3.Text = "３学期"
        Me.lblGaki3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGaki2
        '
        Me.lblGaki2.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblGaki2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGaki2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGaki2.Location = New System.Drawing.Point(164, 154)
        Me.lblGaki2.Name = "lblGaki2"
        Me.lblGaki2.Size = New System.Drawing.Size(25, 128)
        Me.lblGaki2.TabIndex = 8
        Me.lblGaki2.Text = "２学期"
        Me.lblGaki2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(415, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "外国語への慣れ親しみ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(188, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(228, 23)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "関心・意欲・態度"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(164, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 23)
        Me.Label2.TabIndex = 0
        '
        'lstJido
        '
        Me.lstJido.Location = New System.Drawing.Point(2, 5)
        Me.lstJido.Margin = New System.Windows.Forms.Padding(10)
        Me.lstJido.Name = "lstJido"
        Me.lstJido.SelectedIndex = -1
        Me.lstJido.SelectedValue = ""
        Me.lstJido.Size = New System.Drawing.Size(160, 543)
        Me.lstJido.TabIndex = 3
        '
        'btnBunreiAllSave
        '
        Me.btnBunreiAllSave.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnBunreiAllSave.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiAllSave.CausesValidation = False
        Me.btnBunreiAllSave.ImageName = "文例集へ登録_全文"
        Me.btnBunreiAllSave.Location = New System.Drawing.Point(14, 0)
        Me.btnBunreiAllSave.Name = "btnBunreiAllSave"
        Me.btnBunreiAllSave.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiAllSave.TabIndex = 0
        '
        'btnBunreiSave
        '
        Me.btnBunreiSave.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnBunreiSave.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiSave.CausesValidation = False
        Me.btnBunreiSave.ImageName = "文例集へ登録_選択"
        Me.btnBunreiSave.Location = New System.Drawing.Point(14, 43)
        Me.btnBunreiSave.Name = "btnBunreiSave"
        Me.btnBunreiSave.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiSave.TabIndex = 1
        '
        'btnIchiranhyo
        '
        Me.btnIchiranhyo.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnIchiranhyo.BackColor = System.Drawing.Color.Transparent
        Me.btnIchiranhyo.ImageName = "B_一覧表入力"
        Me.btnIchiranhyo.Location = New System.Drawing.Point(14, 531)
        Me.btnIchiranhyo.Name = "btnIchiranhyo"
        Me.btnIchiranhyo.Size = New System.Drawing.Size(185, 33)
        Me.btnIchiranhyo.TabIndex = 4
        '
        'btnTsuuchihyoPaste
        '
        Me.btnTsuuchihyoPaste.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnTsuuchihyoPaste.BackColor = System.Drawing.Color.Transparent
        Me.btnTsuuchihyoPaste.ImageName = "通知表評価の貼り付け"
        Me.btnTsuuchihyoPaste.Location = New System.Drawing.Point(14, 129)
        Me.btnTsuuchihyoPaste.Name = "btnTsuuchihyoPaste"
        Me.btnTsuuchihyoPaste.Size = New System.Drawing.Size(185, 33)
        Me.btnTsuuchihyoPaste.TabIndex = 3
        '
        'btnBunreiSettei
        '
        Me.btnBunreiSettei.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnBunreiSettei.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiSettei.CausesValidation = False
        Me.btnBunreiSettei.ImageName = "文例集を開く"
        Me.btnBunreiSettei.Location = New System.Drawing.Point(14, 86)
        Me.btnBunreiSettei.Name = "btnBunreiSettei"
        Me.btnBunreiSettei.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiSettei.TabIndex = 2
        '
        'lblMsg5
        '
        Me.lblMsg5.AutoSize = True
        Me.lblMsg5.Location = New System.Drawing.Point(777, 541)
        Me.lblMsg5.Name = "lblMsg5"
        Me.lblMsg5.Size = New System.Drawing.Size(93, 12)
        Me.lblMsg5.TabIndex = 1511
        Me.lblMsg5.Text = "にリンクしています。"
        Me.lblMsg5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblMsg4
        '
        Me.lblMsg4.AutoSize = True
        Me.lblMsg4.ForeColor = System.Drawing.Color.Blue
        Me.lblMsg4.Location = New System.Drawing.Point(728, 541)
        Me.lblMsg4.Name = "lblMsg4"
        Me.lblMsg4.Size = New System.Drawing.Size(53, 12)
        Me.lblMsg4.TabIndex = 1509
        Me.lblMsg4.Text = "指導要録"
        Me.lblMsg4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblMsg3
        '
        Me.lblMsg3.AutoSize = True
        Me.lblMsg3.Location = New System.Drawing.Point(622, 541)
        Me.lblMsg3.Name = "lblMsg3"
        Me.lblMsg3.Size = New System.Drawing.Size(103, 12)
        Me.lblMsg3.TabIndex = 1512
        Me.lblMsg3.Text = "で貼り付けできます。"
        Me.lblMsg3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblMsg2
        '
        Me.lblMsg2.AutoSize = True
        Me.lblMsg2.ForeColor = System.Drawing.Color.Red
        Me.lblMsg2.Location = New System.Drawing.Point(584, 541)
        Me.lblMsg2.Name = "lblMsg2"
        Me.lblMsg2.Size = New System.Drawing.Size(41, 12)
        Me.lblMsg2.TabIndex = 1508
        Me.lblMsg2.Text = "通知表"
        Me.lblMsg2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblMsg1
        '
        Me.lblMsg1.AutoSize = True
        Me.lblMsg1.ForeColor = System.Drawing.Color.Black
        Me.lblMsg1.Location = New System.Drawing.Point(569, 541)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(17, 12)
        Me.lblMsg1.TabIndex = 1510
        Me.lblMsg1.Text = "※"
        Me.lblMsg1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'pnlFontControlMeya
        '
        Me.pnlFontControlMeya.ArrangeValue = 2
        Me.pnlFontControlMeya.BackColor = System.Drawing.Color.White
        Me.pnlFontControlMeya.Controls.Add(Me.lblMeyasu)
        Me.pnlFontControlMeya.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFontControlMeya.Location = New System.Drawing.Point(0, 265)
        Me.pnlFontControlMeya.Name = "pnlFontControlMeya"
        Me.pnlFontControlMeya.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFontControlMeya.Size = New System.Drawing.Size(212, 65)
        Me.pnlFontControlMeya.TabIndex = 13
        Me.pnlFontControlMeya.Title = "入力した文字数"
        '
        'lblMeyasu
        '
        Me.lblMeyasu.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMeyasu.Location = New System.Drawing.Point(17, 35)
        Me.lblMeyasu.Name = "lblMeyasu"
        Me.lblMeyasu.Size = New System.Drawing.Size(169, 20)
        Me.lblMeyasu.TabIndex = 1968
        Me.lblMeyasu.Text = "  150 ／ 150文字"
        Me.lblMeyasu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlKeisiki
        '
        Me.pnlKeisiki.ArrangeValue = 2
        Me.pnlKeisiki.BackColor = System.Drawing.Color.White
        Me.pnlKeisiki.Controls.Add(Me.rdbGaiInput2)
        Me.pnlKeisiki.Controls.Add(Me.rdbGaiInput1)
        Me.pnlKeisiki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKeisiki.Location = New System.Drawing.Point(0, 172)
        Me.pnlKeisiki.Name = "pnlKeisiki"
        Me.pnlKeisiki.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKeisiki.Size = New System.Drawing.Size(212, 84)
        Me.pnlKeisiki.TabIndex = 14
        Me.pnlKeisiki.Title = "形式の切替"
        '
        'rdbGaiInput2
        '
        Me.rdbGaiInput2.AutoSize = True
        Me.rdbGaiInput2.CausesValidation = False
        Me.rdbGaiInput2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbGaiInput2.Location = New System.Drawing.Point(20, 36)
        Me.rdbGaiInput2.Name = "rdbGaiInput2"
        Me.rdbGaiInput2.Size = New System.Drawing.Size(89, 19)
        Me.rdbGaiInput2.TabIndex = 1
        Me.rdbGaiInput2.Text = "所見形式"
        Me.rdbGaiInput2.UseVisualStyleBackColor = True
        '
        'rdbGaiInput1
        '
        Me.rdbGaiInput1.AutoSize = True
        Me.rdbGaiInput1.CausesValidation = False
        Me.rdbGaiInput1.Checked = True
        Me.rdbGaiInput1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbGaiInput1.Location = New System.Drawing.Point(20, 57)
        Me.rdbGaiInput1.Name = "rdbGaiInput1"
        Me.rdbGaiInput1.Size = New System.Drawing.Size(105, 19)
        Me.rdbGaiInput1.TabIndex = 2
        Me.rdbGaiInput1.TabStop = True
        Me.rdbGaiInput1.Text = "３観点形式"
        Me.rdbGaiInput1.UseVisualStyleBackColor = True
        '
        'F_English
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.EXCELボタン = False
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.Basic
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1156, 728)
        Me.MenuNo = CType(24, ComShare.CS.clsCst.メニューNO)
        Me.Name = "F_English"
        Me.Tag = ""
        Me.Title = "外国語活動の記録"
        Me.UNDOREDO使用 = True
        Me.UNDOREDO児童リスト = Me.lstJido
        Me.UseMaximumButton = False
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.PDF
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.選択なし
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.メニューに戻る
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.付属教科用
        Me.pnlRight.ResumeLayout(False)
        Me.pnlFill.ResumeLayout(False)
        Me.pnlFill.PerformLayout()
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
        CType(Me.txtHyoka9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHyoka3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHyoka2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHyoka1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKanten9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLearning9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKanten3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLearning3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKanten2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLearning2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKanten1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLearning1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFontControlMeya.ResumeLayout(False)
        Me.pnlKeisiki.ResumeLayout(False)
        Me.pnlKeisiki.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstJido As ComControl.ComListJido
    Friend WithEvents btnBunreiSave As ComControl.ComHimaButton
    Friend WithEvents btnBunreiAllSave As ComControl.ComHimaButton
    Friend WithEvents btnIchiranhyo As ComControl.ComHimaButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblGaki1 As System.Windows.Forms.Label
    Friend WithEvents lblGaki3 As System.Windows.Forms.Label
    Friend WithEvents lblGaki2 As System.Windows.Forms.Label
    Friend WithEvents txtLearning1 As ComControl.ComEdit
    Friend WithEvents txtKanten3 As ComControl.ComEdit
    Friend WithEvents txtLearning3 As ComControl.ComEdit
    Friend WithEvents txtKanten2 As ComControl.ComEdit
    Friend WithEvents txtLearning2 As ComControl.ComEdit
    Friend WithEvents txtKanten1 As ComControl.ComEdit
    Friend WithEvents lblGaki9 As System.Windows.Forms.Label
    Friend WithEvents txtLearning9 As ComControl.ComEdit
    Friend WithEvents txtKanten9 As ComControl.ComEdit
    Friend WithEvents txtHyoka1 As ComControl.ComEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtHyoka9 As ComControl.ComEdit
    Friend WithEvents txtHyoka3 As ComControl.ComEdit
    Friend WithEvents txtHyoka2 As ComControl.ComEdit
    Friend WithEvents btnBunreiSettei As ComControl.ComHimaButton
    Friend WithEvents btnTsuuchihyoPaste As ComControl.ComHimaButton
    Friend WithEvents lblMsg5 As System.Windows.Forms.Label
    Friend WithEvents lblMsg4 As System.Windows.Forms.Label
    Friend WithEvents lblMsg3 As System.Windows.Forms.Label
    Friend WithEvents lblMsg2 As System.Windows.Forms.Label
    Friend WithEvents lblMsg1 As System.Windows.Forms.Label
    Friend WithEvents pnlFontControlMeya As ComControl.ComHimaSubPanel
    Friend WithEvents lblMeyasu As System.Windows.Forms.Label
    Friend WithEvents pnlKeisiki As ComControl.ComHimaSubPanel
    Friend WithEvents rdbGaiInput2 As ComControl.ComRadioButton
    Friend WithEvents rdbGaiInput1 As ComControl.ComRadioButton
End Class
