Partial Class F_Ikkatsu
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.txtSinnen = New ComControl.ComNumber()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.txtSintuki = New ComControl.ComNumber()
        Me.txtSinhi = New ComControl.ComNumber()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.FpSpread2 = New ComSpread.ComSpread()
        Me.FpSpread2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTaihi = New ComControl.ComNumber()
        Me.txtTaituki = New ComControl.ComNumber()
        Me.txtTainen = New ComControl.ComNumber()
        Me.ComHimaSubPanel2 = New ComControl.ComHimaSubPanel()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.rdbCursor2 = New ComControl.ComRadioButton()
        Me.rdbCursor1 = New ComControl.ComRadioButton()
        Me.btnHyokaFnc = New ComControl.ComHimaButton()
        Me.lblTab = New System.Windows.Forms.Label()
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
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSinnen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSintuki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSinhi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTaihi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTaituki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTainen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComHimaSubPanel2.SuspendLayout()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.btnHyokaFnc)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel1)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel2)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.TabControl1)
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(859, 520)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "体力情報"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel2.Controls.Add(Me.FpSpread2)
        Me.Panel2.Controls.Add(Me.Label71)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtTaihi)
        Me.Panel2.Controls.Add(Me.txtTaituki)
        Me.Panel2.Controls.Add(Me.txtTainen)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(853, 514)
        Me.Panel2.TabIndex = 0
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label71.Location = New System.Drawing.Point(8, 14)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(400, 13)
        Me.Label71.TabIndex = 1370
        Me.Label71.Text = "※2回記録する項目の平均は、良いほうの記録で算出しています。"
        '
        'FpSpread2
        '
        Me.FpSpread2.AccessibleDescription = "FpSpread2, Sheet1, Row 0, Column 0, "
        Me.FpSpread2.AllowUserToTouchZoom = False
        Me.FpSpread2.AllowUserZoom = False
        Me.FpSpread2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FpSpread2.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread2.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Separate
        Me.FpSpread2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread2.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread2.DownKeyAction = ComSpread.ComSpread.移動方向.下へ移動
        Me.FpSpread2.EditModePermanent = True
        Me.FpSpread2.EditModeReplace = True
        Me.FpSpread2.EnterKeyAction = ComSpread.ComSpread.移動方向.右へ移動
        Me.FpSpread2.EnterMove = True
        Me.FpSpread2.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.指定しない
        Me.FpSpread2.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.指定しない
        Me.FpSpread2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread2.HilightColumns = 2
        Me.FpSpread2.HilightRows = 3
        Me.FpSpread2.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpread2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread2.LastExecActionH = ComSpread.ComSpread.最終セルアクション.指定しない
        Me.FpSpread2.LastExecActionV = ComSpread.ComSpread.最終セルアクション.指定しない
        Me.FpSpread2.Location = New System.Drawing.Point(8, 43)
        Me.FpSpread2.MoveCellAction = ComSpread.ComSpread.カーソル方向.アクティブセル移動なし
        Me.FpSpread2.Name = "FpSpread2"
        Me.FpSpread2.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread2.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.前の列へ移動
        Me.FpSpread2.Size = New System.Drawing.Size(830, 461)
        Me.FpSpread2.TabIndex = 3
        Me.FpSpread2.TabKeyAction = ComSpread.ComSpread.移動方向.次の列へ移動
        Me.FpSpread2.UpKeyAction = ComSpread.ComSpread.移動方向.上へ移動
        Me.FpSpread2.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpread2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread2_Sheet1})
        '
        'FpSpread2_Sheet1
        '
        Me.FpSpread2_Sheet1.Reset()
        Me.FpSpread2_Sheet1.SheetName = "Sheet1"
        Me.FpSpread2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread2_Sheet1.ColumnCount = 20
        Me.FpSpread2_Sheet1.RowCount = 3
        InitializeComponentPart2()
        InitializeComponentPart3()
    End Sub

End Class
