Partial Class F_TangenHyoka
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.edtName1 = New ComControl.ComEdit()
        Me.lblSyukei1 = New System.Windows.Forms.Label()
        Me.edtName2 = New ComControl.ComEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edtName3 = New ComControl.ComEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.edtName4 = New ComControl.ComEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.edtName5 = New ComControl.ComEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnClear = New ComControl.ComHimaButton()
        Me.edtName6 = New ComControl.ComEdit()
        Me.edtName7 = New ComControl.ComEdit()
        Me.edtName8 = New ComControl.ComEdit()
        Me.edtName9 = New ComControl.ComEdit()
        Me.edtName10 = New ComControl.ComEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.FpSpread0 = New ComSpread.ComSpread()
        Me.FpSpread0_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread2 = New ComSpread.ComSpread()
        Me.FpSpread2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread3 = New ComSpread.ComSpread()
        Me.FpSpread3_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread4 = New ComSpread.ComSpread()
        Me.FpSpread4_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread5 = New ComSpread.ComSpread()
        Me.FpSpread5_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread6 = New ComSpread.ComSpread()
        Me.FpSpread6_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread7 = New ComSpread.ComSpread()
        Me.FpSpread7_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread8 = New ComSpread.ComSpread()
        Me.FpSpread8_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread9 = New ComSpread.ComSpread()
        Me.FpSpread9_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread10 = New ComSpread.ComSpread()
        Me.FpSpread10_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.edtName16 = New ComControl.ComEdit()
        Me.edtName11 = New ComControl.ComEdit()
        Me.FpSpread20 = New ComSpread.ComSpread()
        Me.FpSpread20_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread15 = New ComSpread.ComSpread()
        Me.FpSpread15_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.edtName17 = New ComControl.ComEdit()
        Me.edtName12 = New ComControl.ComEdit()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.FpSpread19 = New ComSpread.ComSpread()
        Me.FpSpread19_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread14 = New ComSpread.ComSpread()
        Me.FpSpread14_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.edtName20 = New ComControl.ComEdit()
        Me.edtName15 = New ComControl.ComEdit()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.FpSpread18 = New ComSpread.ComSpread()
        Me.FpSpread18_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread13 = New ComSpread.ComSpread()
        Me.FpSpread13_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.edtName19 = New ComControl.ComEdit()
        Me.edtName14 = New ComControl.ComEdit()
        Me.FpSpread16 = New ComSpread.ComSpread()
        Me.FpSpread16_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread11 = New ComSpread.ComSpread()
        Me.FpSpread11_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread17 = New ComSpread.ComSpread()
        Me.FpSpread17_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread12 = New ComSpread.ComSpread()
        Me.FpSpread12_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.edtName18 = New ComControl.ComEdit()
        Me.edtName13 = New ComControl.ComEdit()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Dim InputMap11 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap2 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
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
        CType(Me.edtName1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread0_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread3_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread4_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread5_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread6_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread7_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread8_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread9_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread10_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.edtName16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread20_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread15_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread19_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread14_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread18_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread13_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread16_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread11_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread17_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread12_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel1)
        Me.pnlRight.Controls.Add(Me.btnClear)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "登録して戻る"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(850, 12)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.FpSpread0)
        Me.pnlFill.Controls.Add(Me.Label3)
        Me.pnlFill.Controls.Add(Me.Label1)
        Me.pnlFill.Controls.Add(Me.Panel1)
        Me.pnlFill.Size = New System.Drawing.Size(908, 555)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(168, 7)
        '
        'cmbGaki
        '
        Me.cmbGaki.Enabled = False
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.HScrollBar1)
        Me.pnlBase.Controls.SetChildIndex(Me.picSubject4, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.picSubject5, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.picSubject9, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.picSubject6, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.picSubject8, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.picSubject7, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.pnlFill, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.picSubject3, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.picSubject2, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.picSubject1, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.btnExcel, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.btnPrint, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.cmbGaki, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.cmbSubject, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.cmbNendo, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.cmbNen, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.cmbKumi, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.HScrollBar1, 0)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(837, 51)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "光文テストや自作テストなど，複数のテストをひとつの単元として設定し，まとめて集計・評価します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "①左の単元名を選択します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "②１～２０の単元グループ欄にドラッグ＆ドロップします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(207, 25)
        Me.Label3.TabIndex = 123
        Me.Label3.Text = "　　     単元名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edtName1
        '
        Me.edtName1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName1.Location = New System.Drawing.Point(0, 0)
        Me.edtName1.MaxLength = 50
        Me.edtName1.Name = "edtName1"
        Me.edtName1.NoChangeBackColor = True
        Me.edtName1.ScrollBarControl = True
        Me.edtName1.ShowContextMenu = False
        Me.edtName1.Size = New System.Drawing.Size(297, 23)
        Me.edtName1.TabIndex = 1
        Me.edtName1.TagSave = False
        Me.edtName1.Text = "ComEdit1"
        Me.edtName1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName1.WordWrap = False
        Me.edtName1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'lblSyukei1
        '
        Me.lblSyukei1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblSyukei1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSyukei1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyukei1.ForeColor = System.Drawing.Color.Black
        Me.lblSyukei1.Location = New System.Drawing.Point(0, 25)
        Me.lblSyukei1.Name = "lblSyukei1"
        Me.lblSyukei1.Size = New System.Drawing.Size(42, 62)
        Me.lblSyukei1.TabIndex = 135
        Me.lblSyukei1.Text = "1"
        Me.lblSyukei1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edtName2
        '
        Me.edtName2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName2.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName2.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName2.Location = New System.Drawing.Point(0, 93)
        Me.edtName2.MaxLength = 50
        Me.edtName2.Name = "edtName2"
        Me.edtName2.NoChangeBackColor = True
        Me.edtName2.ScrollBarControl = True
        Me.edtName2.ShowContextMenu = False
        Me.edtName2.Size = New System.Drawing.Size(297, 23)
        Me.edtName2.TabIndex = 2
        Me.edtName2.TagSave = False
        Me.edtName2.Text = "ComEdit1"
        Me.edtName2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName2.WordWrap = False
        Me.edtName2.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 62)
        Me.Label2.TabIndex = 135
        Me.Label2.Text = "2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edtName3
        '
        Me.edtName3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName3.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName3.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName3.Location = New System.Drawing.Point(0, 186)
        Me.edtName3.MaxLength = 50
        Me.edtName3.Name = "edtName3"
        Me.edtName3.NoChangeBackColor = True
        Me.edtName3.ScrollBarControl = True
        Me.edtName3.ShowContextMenu = False
        Me.edtName3.Size = New System.Drawing.Size(297, 23)
        Me.edtName3.TabIndex = 3
        Me.edtName3.TagSave = False
        Me.edtName3.Text = "ComEdit1"
        Me.edtName3.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName3.WordWrap = False
        Me.edtName3.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 211)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 62)
        Me.Label4.TabIndex = 135
        Me.Label4.Text = "3"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edtName4
        '
        Me.edtName4.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName4.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName4.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName4.Location = New System.Drawing.Point(0, 279)
        Me.edtName4.MaxLength = 50
        Me.edtName4.Name = "edtName4"
        Me.edtName4.NoChangeBackColor = True
        Me.edtName4.ScrollBarControl = True
        Me.edtName4.ShowContextMenu = False
        Me.edtName4.Size = New System.Drawing.Size(297, 23)
        Me.edtName4.TabIndex = 4
        Me.edtName4.TagSave = False
        Me.edtName4.Text = "ComEdit1"
        Me.edtName4.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName4.WordWrap = False
        Me.edtName4.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(0, 304)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 62)
        Me.Label5.TabIndex = 135
        Me.Label5.Text = "4"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edtName5
        '
        Me.edtName5.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName5.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName5.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName5.Location = New System.Drawing.Point(0, 372)
        Me.edtName5.MaxLength = 50
        Me.edtName5.Name = "edtName5"
        Me.edtName5.NoChangeBackColor = True
        Me.edtName5.ScrollBarControl = True
        Me.edtName5.ShowContextMenu = False
        Me.edtName5.Size = New System.Drawing.Size(297, 23)
        Me.edtName5.TabIndex = 5
        Me.edtName5.TagSave = False
        Me.edtName5.Text = "ComEdit1"
        Me.edtName5.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName5.WordWrap = False
        Me.edtName5.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(0, 397)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 62)
        Me.Label6.TabIndex = 135
        Me.Label6.Text = "5"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClear
        '
        Me.btnClear.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.ImageName = "未設定に戻す"
        Me.btnClear.Location = New System.Drawing.Point(14, 128)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(185, 33)
        Me.btnClear.TabIndex = 1
        '
        'edtName6
        '
        Me.edtName6.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName6.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName6.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName6.Location = New System.Drawing.Point(316, 0)
        Me.edtName6.MaxLength = 50
        Me.edtName6.Name = "edtName6"
        Me.edtName6.NoChangeBackColor = True
        Me.edtName6.ScrollBarControl = True
        Me.edtName6.ShowContextMenu = False
        Me.edtName6.Size = New System.Drawing.Size(297, 23)
        Me.edtName6.TabIndex = 5
        Me.edtName6.TagSave = False
        Me.edtName6.Text = "ComEdit1"
        Me.edtName6.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName6.WordWrap = False
        Me.edtName6.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'edtName7
        '
        Me.edtName7.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName7.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName7.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName7.Location = New System.Drawing.Point(316, 93)
        Me.edtName7.MaxLength = 50
        Me.edtName7.Name = "edtName7"
        Me.edtName7.NoChangeBackColor = False
        Me.edtName7.ScrollBarControl = True
        Me.edtName7.ShowContextMenu = False
        Me.edtName7.Size = New System.Drawing.Size(297, 23)
        Me.edtName7.TabIndex = 6
        Me.edtName7.TagSave = False
        Me.edtName7.Text = "ComEdit1"
        Me.edtName7.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName7.WordWrap = False
        Me.edtName7.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'edtName8
        '
        Me.edtName8.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName8.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName8.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName8.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName8.Location = New System.Drawing.Point(316, 186)
        Me.edtName8.MaxLength = 50
        Me.edtName8.Name = "edtName8"
        Me.edtName8.NoChangeBackColor = True
        Me.edtName8.ScrollBarControl = True
        Me.edtName8.ShowContextMenu = False
        Me.edtName8.Size = New System.Drawing.Size(297, 23)
        Me.edtName8.TabIndex = 7
        Me.edtName8.TagSave = False
        Me.edtName8.Text = "ComEdit1"
        Me.edtName8.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName8.WordWrap = False
        Me.edtName8.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'edtName9
        '
        Me.edtName9.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName9.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName9.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName9.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName9.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName9.Location = New System.Drawing.Point(316, 279)
        Me.edtName9.MaxLength = 50
        Me.edtName9.Name = "edtName9"
        Me.edtName9.NoChangeBackColor = True
        Me.edtName9.ScrollBarControl = True
        Me.edtName9.ShowContextMenu = False
        Me.edtName9.Size = New System.Drawing.Size(297, 23)
        Me.edtName9.TabIndex = 8
        Me.edtName9.TagSave = False
        Me.edtName9.Text = "ComEdit1"
        Me.edtName9.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName9.WordWrap = False
        Me.edtName9.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'edtName10
        '
        Me.edtName10.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName10.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName10.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName10.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName10.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName10.Location = New System.Drawing.Point(316, 372)
        Me.edtName10.MaxLength = 50
        Me.edtName10.Name = "edtName10"
        Me.edtName10.NoChangeBackColor = True
        Me.edtName10.ScrollBarControl = True
        Me.edtName10.ShowContextMenu = False
        Me.edtName10.Size = New System.Drawing.Size(297, 23)
        Me.edtName10.TabIndex = 9
        Me.edtName10.TagSave = False
        Me.edtName10.Text = "ComEdit1"
        Me.edtName10.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName10.WordWrap = False
        Me.edtName10.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(316, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 62)
        Me.Label7.TabIndex = 135
        Me.Label7.Text = "6"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(316, 118)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 62)
        Me.Label8.TabIndex = 135
        Me.Label8.Text = "7"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(316, 211)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 62)
        Me.Label9.TabIndex = 135
        Me.Label9.Text = "8"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(316, 304)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 62)
        Me.Label10.TabIndex = 135
        Me.Label10.Text = "9"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(316, 397)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 62)
        Me.Label11.TabIndex = 135
        Me.Label11.Text = "10"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FpSpread0
        '
        Me.FpSpread0.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread0.AllowDrop = True
        Me.FpSpread0.AllowUserToTouchZoom = False
        Me.FpSpread0.AllowUserZoom = False
        Me.FpSpread0.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread0.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread0.CellModified = False
        Me.FpSpread0.ClipboardPasteFlg = True
        Me.FpSpread0.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread0.EditCell = Nothing
        Me.FpSpread0.EnterMove = True
        Me.FpSpread0.ExcelPaste = False
        Me.FpSpread0.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpread0.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpread0.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread0.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread0.HorizontalScrollBar.Name = ""
        Me.FpSpread0.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpread0.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread0.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread0.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread0.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread0.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread0.Location = New System.Drawing.Point(12, 95)
        Me.FpSpread0.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.FpSpread0.Name = "FpSpread0"
        Me.FpSpread0.PairSpread = Nothing
        Me.FpSpread0.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread0.PasteFromExcel = False
        Me.FpSpread0.PasteNextSpread = Nothing
        Me.FpSpread0.RetainSelectionBlock = False
        Me.FpSpread0.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread0.ScrollBarControl = True
        Me.FpSpread0.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread0.SetContextMenu = True
        Me.FpSpread0.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread0_Sheet1})
        Me.FpSpread0.ShowGrippersInEditingStatus = False
        Me.FpSpread0.Size = New System.Drawing.Size(207, 437)
        Me.FpSpread0.SubjectWordWrapEndRow = Nothing
        Me.FpSpread0.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread0.SubjectWordWrapStaRow = Nothing
        Me.FpSpread0.TabIndex = 10
        Me.FpSpread0.TangenWordWrapEndColumn = Nothing
        Me.FpSpread0.TangenWordWrapStaColumn = Nothing
        Me.FpSpread0.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread0.VerticalScrollBar.Name = ""
        Me.FpSpread0.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpread0.VerticalScrollBar.TabIndex = 1
        InputMap11.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread0.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap11)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread0.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        '
        'FpSpread0_Sheet1
        '
        Me.FpSpread0_Sheet1.Reset()
        Me.FpSpread0_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpread0_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread0_Sheet1.ColumnCount = 1
        Me.FpSpread0_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread0_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread0_Sheet1.RowCount = 0
        Me.FpSpread0_Sheet1.RowHeader.ColumnCount = 0
        Me.FpSpread0_Sheet1.ActiveColumnIndex = -1
        Me.FpSpread0_Sheet1.ActiveRowIndex = -1
        Me.FpSpread0_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread0_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread0_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread0_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread0_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread0_Sheet1.RowHeader.Visible = False
        Me.FpSpread0_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpread0_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        '  Set the reference style type
        Me.FpSpread0_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread1.AllowDrop = True
        Me.FpSpread1.AllowUserToTouchZoom = False
        Me.FpSpread1.AllowUserZoom = False
        Me.FpSpread1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.CellModified = False
        Me.FpSpread1.ClipboardPasteFlg = True
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread1.Location = New System.Drawing.Point(41, 25)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread1.PasteFromExcel = False
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = True
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 1
        Me.FpSpread1.TabStop = False
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()

    End Sub


End Class
