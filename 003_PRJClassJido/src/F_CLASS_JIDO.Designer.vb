<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_CLASS_JIDO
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
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.lblNen = New System.Windows.Forms.Label()
        Me.cmbNenEx = New ComControl.ComClassicComboBox()
        Me.lblKumi = New System.Windows.Forms.Label()
        Me.cmbKumiEx = New ComControl.ComClassicComboBox()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlNew = New System.Windows.Forms.Panel()
        Me.chkNiniHanei1 = New ComControl.ComCheckBox()
        Me.lblVersion1 = New System.Windows.Forms.Label()
        Me.pnlHenko = New System.Windows.Forms.Panel()
        Me.chkNiniHanei2 = New ComControl.ComCheckBox()
        Me.lblVersion2 = New System.Windows.Forms.Label()
        Me.tabCtrl = New System.Windows.Forms.TabControl()
        Me.tabMeibo = New System.Windows.Forms.TabPage()
        Me.pnlNendo = New System.Windows.Forms.Panel()
        Me.rdbNendoNow = New System.Windows.Forms.RadioButton()
        Me.rdbNendoZen = New System.Windows.Forms.RadioButton()
        Me.pnlListType = New System.Windows.Forms.Panel()
        Me.rdbClass = New System.Windows.Forms.RadioButton()
        Me.rdbGaku = New System.Windows.Forms.RadioButton()
        Me.rdbZen = New System.Windows.Forms.RadioButton()
        Me.btnSansyo = New ComControl.ComHimaButton()
        Me.cmbMeibo = New ComControl.ComClassicComboBox()
        Me.btnRead = New ComControl.ComHimaButton()
        Me.tabSido = New System.Windows.Forms.TabPage()
        Me.btnReadSido = New ComControl.ComHimaButton()
        Me.lnlYoroku = New System.Windows.Forms.LinkLabel()
        Me.lblMask1 = New System.Windows.Forms.Label()
        Me.chkMaskFlg = New ComControl.ComCheckBox()
        Me.lblMask2 = New System.Windows.Forms.Label()
        Me.btnClassHen = New ComControl.ComHimaButton()
        Me.btnFName = New ComControl.ComHimaButton()
        Me.btnUp = New ComControl.ComHimaButton()
        Me.btnDown = New ComControl.ComHimaButton()
        Me.btnClear = New ComControl.ComHimaButton()
        Me.btnManagement1 = New ComControl.ComHimaButton()
        Me.pnlRight.SuspendLayout()
        Me.pnlFill.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNew.SuspendLayout()
        Me.pnlHenko.SuspendLayout()
        Me.tabCtrl.SuspendLayout()
        Me.tabMeibo.SuspendLayout()
        Me.pnlNendo.SuspendLayout()
        Me.pnlListType.SuspendLayout()
        Me.tabSido.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.btnClassHen)
        Me.pnlRight.Controls.Add(Me.btnFName)
        Me.pnlRight.Controls.Add(Me.btnUp)
        Me.pnlRight.Controls.Add(Me.btnDown)
        Me.pnlRight.Controls.Add(Me.btnClear)
        Me.pnlRight.Controls.Add(Me.btnManagement1)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.lblNen)
        Me.pnlFill.Controls.Add(Me.cmbNenEx)
        Me.pnlFill.Controls.Add(Me.lblKumi)
        Me.pnlFill.Controls.Add(Me.cmbKumiEx)
        Me.pnlFill.Controls.Add(Me.FpSpread1)
        Me.pnlFill.Controls.Add(Me.pnlNew)
        Me.pnlFill.Controls.Add(Me.pnlHenko)
        Me.pnlFill.Controls.Add(Me.tabCtrl)
        Me.pnlFill.Controls.Add(Me.lblMask1)
        Me.pnlFill.Controls.Add(Me.chkMaskFlg)
        Me.pnlFill.Controls.Add(Me.lblMask2)
        '
        'XlsCreator1
        '
        Me.XlsCreator1.AppParams = Nothing
        Me.XlsCreator1.ChangeNameAddressMode = False
        Me.XlsCreator1.ChangeRefSheetAddressMode = False
        Me.XlsCreator1.TemporaryPath = ""
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'lblNen
        '
        Me.lblNen.AutoSize = True
        Me.lblNen.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblNen.Location = New System.Drawing.Point(10, 12)
        Me.lblNen.Name = "lblNen"
        Me.lblNen.Size = New System.Drawing.Size(39, 15)
        Me.lblNen.TabIndex = 0
        Me.lblNen.Text = "学年"
        '
        'cmbNenEx
        '
        Me.cmbNenEx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNenEx.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.cmbNenEx.Location = New System.Drawing.Point(55, 8)
        Me.cmbNenEx.Name = "cmbNenEx"
        Me.cmbNenEx.Size = New System.Drawing.Size(60, 23)
        Me.cmbNenEx.TabIndex = 1
        '
        'lblKumi
        '
        Me.lblKumi.AutoSize = True
        Me.lblKumi.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblKumi.Location = New System.Drawing.Point(130, 12)
        Me.lblKumi.Name = "lblKumi"
        Me.lblKumi.Size = New System.Drawing.Size(23, 15)
        Me.lblKumi.TabIndex = 2
        Me.lblKumi.Text = "組"
        '
        'cmbKumiEx
        '
        Me.cmbKumiEx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKumiEx.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.cmbKumiEx.Location = New System.Drawing.Point(160, 8)
        Me.cmbKumiEx.Name = "cmbKumiEx"
        Me.cmbKumiEx.Size = New System.Drawing.Size(100, 23)
        Me.cmbKumiEx.TabIndex = 3
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.FpSpread1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.Location = New System.Drawing.Point(10, 40)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.Size = New System.Drawing.Size(545, 515)
        Me.FpSpread1.TabIndex = 4
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ColumnCount = 7
        Me.FpSpread1_Sheet1.RowCount = 46
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.FrozenRowCount = 1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Value = "名簿順"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "任意番号"
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Value = "児童名"
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Value = "ふりがな"
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Value = "性別"
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Value = "転出"
        Me.FpSpread1_Sheet1.Columns.Get(0).Locked = True
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 48.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 48.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 168.0!
        Me.FpSpread1_Sheet1.Columns.Get(3).Width = 168.0!
        Me.FpSpread1_Sheet1.Columns.Get(4).Width = 40.0!
        Me.FpSpread1_Sheet1.Columns.Get(5).Width = 40.0!
        Me.FpSpread1_Sheet1.Columns.Get(6).Visible = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 5, 45, 5).CellType = CheckBoxCellType1
        Me.FpSpread1_Sheet1.Rows.Get(0).Locked = True
        Me.FpSpread1_Sheet1.Rows.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Rows.Get(0).BackColor = System.Drawing.Color.Gainsboro
        '
        'pnlNew
        '
        Me.pnlNew.Controls.Add(Me.chkNiniHanei1)
        Me.pnlNew.Controls.Add(Me.lblVersion1)
        Me.pnlNew.Location = New System.Drawing.Point(565, 8)
        Me.pnlNew.Name = "pnlNew"
        Me.pnlNew.Size = New System.Drawing.Size(305, 55)
        Me.pnlNew.TabIndex = 5
        '
        'chkNiniHanei1
        '
        Me.chkNiniHanei1.AutoSize = True
        Me.chkNiniHanei1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkNiniHanei1.Location = New System.Drawing.Point(3, 3)
        Me.chkNiniHanei1.Name = "chkNiniHanei1"
        Me.chkNiniHanei1.Size = New System.Drawing.Size(170, 19)
        Me.chkNiniHanei1.TabIndex = 0
        Me.chkNiniHanei1.Text = "任意番号を使用する"
        Me.chkNiniHanei1.UseVisualStyleBackColor = True
        '
        'lblVersion1
        '
        Me.lblVersion1.AutoSize = True
        Me.lblVersion1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblVersion1.Location = New System.Drawing.Point(3, 33)
        Me.lblVersion1.Name = "lblVersion1"
        Me.lblVersion1.Size = New System.Drawing.Size(0, 15)
        Me.lblVersion1.TabIndex = 1
        '
        'pnlHenko
        '
        Me.pnlHenko.Controls.Add(Me.chkNiniHanei2)
        Me.pnlHenko.Controls.Add(Me.lblVersion2)
        Me.pnlHenko.Location = New System.Drawing.Point(565, 8)
        Me.pnlHenko.Name = "pnlHenko"
        Me.pnlHenko.Size = New System.Drawing.Size(305, 55)
        Me.pnlHenko.TabIndex = 6
        '
        'chkNiniHanei2
        '
        Me.chkNiniHanei2.AutoSize = True
        Me.chkNiniHanei2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkNiniHanei2.Location = New System.Drawing.Point(3, 3)
        Me.chkNiniHanei2.Name = "chkNiniHanei2"
        Me.chkNiniHanei2.Size = New System.Drawing.Size(170, 19)
        Me.chkNiniHanei2.TabIndex = 0
        Me.chkNiniHanei2.Text = "任意番号を使用する"
        Me.chkNiniHanei2.UseVisualStyleBackColor = True
        '
        'lblVersion2
        '
        Me.lblVersion2.AutoSize = True
        Me.lblVersion2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblVersion2.Location = New System.Drawing.Point(3, 33)
        Me.lblVersion2.Name = "lblVersion2"
        Me.lblVersion2.Size = New System.Drawing.Size(0, 15)
        Me.lblVersion2.TabIndex = 1
        '
        'tabCtrl
        '
        Me.tabCtrl.Controls.Add(Me.tabMeibo)
        Me.tabCtrl.Controls.Add(Me.tabSido)
        Me.tabCtrl.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.tabCtrl.Location = New System.Drawing.Point(565, 68)
        Me.tabCtrl.Name = "tabCtrl"
        Me.tabCtrl.SelectedIndex = 0
        Me.tabCtrl.Size = New System.Drawing.Size(305, 180)
        Me.tabCtrl.TabIndex = 7
        '
        'tabMeibo
        '
        Me.tabMeibo.Controls.Add(Me.pnlNendo)
        Me.tabMeibo.Controls.Add(Me.pnlListType)
        Me.tabMeibo.Controls.Add(Me.btnSansyo)
        Me.tabMeibo.Controls.Add(Me.cmbMeibo)
        Me.tabMeibo.Controls.Add(Me.btnRead)
        Me.tabMeibo.Location = New System.Drawing.Point(4, 25)
        Me.tabMeibo.Name = "tabMeibo"
        Me.tabMeibo.Size = New System.Drawing.Size(297, 151)
        Me.tabMeibo.TabIndex = 0
        Me.tabMeibo.Text = "名簿の読み込み"
        '
        'pnlNendo
        '
        Me.pnlNendo.Controls.Add(Me.rdbNendoNow)
        Me.pnlNendo.Controls.Add(Me.rdbNendoZen)
        Me.pnlNendo.Location = New System.Drawing.Point(3, 3)
        Me.pnlNendo.Name = "pnlNendo"
        Me.pnlNendo.Size = New System.Drawing.Size(291, 26)
        Me.pnlNendo.TabIndex = 0
        '
        'rdbNendoNow
        '
        Me.rdbNendoNow.AutoSize = True
        Me.rdbNendoNow.Checked = True
        Me.rdbNendoNow.Location = New System.Drawing.Point(3, 3)
        Me.rdbNendoNow.Name = "rdbNendoNow"
        Me.rdbNendoNow.Size = New System.Drawing.Size(90, 19)
        Me.rdbNendoNow.TabIndex = 0
        Me.rdbNendoNow.TabStop = True
        Me.rdbNendoNow.Text = "今年度"
        Me.rdbNendoNow.UseVisualStyleBackColor = True
        '
        'rdbNendoZen
        '
        Me.rdbNendoZen.AutoSize = True
        Me.rdbNendoZen.Location = New System.Drawing.Point(110, 3)
        Me.rdbNendoZen.Name = "rdbNendoZen"
        Me.rdbNendoZen.Size = New System.Drawing.Size(90, 19)
        Me.rdbNendoZen.TabIndex = 1
        Me.rdbNendoZen.Text = "前年度"
        Me.rdbNendoZen.UseVisualStyleBackColor = True
        '
        'pnlListType
        '
        Me.pnlListType.Controls.Add(Me.rdbClass)
        Me.pnlListType.Controls.Add(Me.rdbGaku)
        Me.pnlListType.Controls.Add(Me.rdbZen)
        Me.pnlListType.Location = New System.Drawing.Point(3, 32)
        Me.pnlListType.Name = "pnlListType"
        Me.pnlListType.Size = New System.Drawing.Size(291, 26)
        Me.pnlListType.TabIndex = 1
        '
        'rdbClass
        '
        Me.rdbClass.AutoSize = True
        Me.rdbClass.Checked = True
        Me.rdbClass.Location = New System.Drawing.Point(3, 3)
        Me.rdbClass.Name = "rdbClass"
        Me.rdbClass.Size = New System.Drawing.Size(70, 19)
        Me.rdbClass.TabIndex = 0
        Me.rdbClass.TabStop = True
        Me.rdbClass.Text = "クラス"
        Me.rdbClass.UseVisualStyleBackColor = True
        '
        'rdbGaku
        '
        Me.rdbGaku.AutoSize = True
        Me.rdbGaku.Location = New System.Drawing.Point(85, 3)
        Me.rdbGaku.Name = "rdbGaku"
        Me.rdbGaku.Size = New System.Drawing.Size(60, 19)
        Me.rdbGaku.TabIndex = 1
        Me.rdbGaku.Text = "学年"
        Me.rdbGaku.UseVisualStyleBackColor = True
        '
        'rdbZen
        '
        Me.rdbZen.AutoSize = True
        Me.rdbZen.Location = New System.Drawing.Point(160, 3)
        Me.rdbZen.Name = "rdbZen"
        Me.rdbZen.Size = New System.Drawing.Size(90, 19)
        Me.rdbZen.TabIndex = 2
        Me.rdbZen.Text = "全校管理"
        Me.rdbZen.UseVisualStyleBackColor = True
        '
        'btnSansyo
        '
        Me.btnSansyo.BackColor = System.Drawing.Color.Transparent
        Me.btnSansyo.CausesValidation = False
        Me.btnSansyo.Size = New System.Drawing.Size(90, 33)
        Me.btnSansyo.ImageName = "B_参照"
        Me.btnSansyo.Caption = "参照"
        Me.btnSansyo.Location = New System.Drawing.Point(6, 64)
        Me.btnSansyo.Name = "btnSansyo"
        Me.btnSansyo.TabIndex = 2
        '
        'cmbMeibo
        '
        Me.cmbMeibo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMeibo.Location = New System.Drawing.Point(6, 104)
        Me.cmbMeibo.Name = "cmbMeibo"
        Me.cmbMeibo.Size = New System.Drawing.Size(190, 23)
        Me.cmbMeibo.TabIndex = 3
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.Color.Transparent
        Me.btnRead.CausesValidation = False
        Me.btnRead.Size = New System.Drawing.Size(90, 33)
        Me.btnRead.ImageName = "B_呼込"
        Me.btnRead.Caption = "呼込"
        Me.btnRead.Location = New System.Drawing.Point(202, 99)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.TabIndex = 4
        '
        'tabSido
        '
        Me.tabSido.Controls.Add(Me.btnReadSido)
        Me.tabSido.Controls.Add(Me.lnlYoroku)
        Me.tabSido.Location = New System.Drawing.Point(4, 25)
        Me.tabSido.Name = "tabSido"
        Me.tabSido.Size = New System.Drawing.Size(297, 151)
        Me.tabSido.TabIndex = 1
        Me.tabSido.Text = "指導要録"
        '
        'btnReadSido
        '
        Me.btnReadSido.BackColor = System.Drawing.Color.Transparent
        Me.btnReadSido.CausesValidation = False
        Me.btnReadSido.Size = New System.Drawing.Size(185, 33)
        Me.btnReadSido.ImageName = "B_要録読込"
        Me.btnReadSido.Caption = "要録読込"
        Me.btnReadSido.Location = New System.Drawing.Point(6, 10)
        Me.btnReadSido.Name = "btnReadSido"
        Me.btnReadSido.TabIndex = 0
        '
        'lnlYoroku
        '
        Me.lnlYoroku.AutoSize = True
        Me.lnlYoroku.Location = New System.Drawing.Point(6, 60)
        Me.lnlYoroku.Name = "lnlYoroku"
        Me.lnlYoroku.Size = New System.Drawing.Size(200, 15)
        Me.lnlYoroku.TabIndex = 1
        Me.lnlYoroku.TabStop = True
        Me.lnlYoroku.Text = "指導要録との連携について"
        '
        'lblMask1
        '
        Me.lblMask1.AutoSize = True
        Me.lblMask1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblMask1.Location = New System.Drawing.Point(562, 464)
        Me.lblMask1.Name = "lblMask1"
        Me.lblMask1.Size = New System.Drawing.Size(263, 15)
        Me.lblMask1.TabIndex = 8
        Me.lblMask1.Text = "全校集計で児童名を表示しない場合は"
        '
        'chkMaskFlg
        '
        Me.chkMaskFlg.AutoSize = True
        Me.chkMaskFlg.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkMaskFlg.Location = New System.Drawing.Point(585, 486)
        Me.chkMaskFlg.Name = "chkMaskFlg"
        Me.chkMaskFlg.Size = New System.Drawing.Size(210, 19)
        Me.chkMaskFlg.TabIndex = 9
        Me.chkMaskFlg.Text = "児童名をマスクする"
        Me.chkMaskFlg.UseVisualStyleBackColor = True
        '
        'lblMask2
        '
        Me.lblMask2.AutoSize = True
        Me.lblMask2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lblMask2.Location = New System.Drawing.Point(583, 510)
        Me.lblMask2.Name = "lblMask2"
        Me.lblMask2.Size = New System.Drawing.Size(240, 12)
        Me.lblMask2.TabIndex = 10
        Me.lblMask2.Text = "（チェックを入れてください）"
        '
        'btnClassHen
        '
        Me.btnClassHen.BackColor = System.Drawing.Color.Transparent
        Me.btnClassHen.CausesValidation = False
        Me.btnClassHen.Size = New System.Drawing.Size(185, 33)
        Me.btnClassHen.ImageName = "B_クラス編成"
        Me.btnClassHen.Caption = "クラス編成"
        Me.btnClassHen.Location = New System.Drawing.Point(14, 10)
        Me.btnClassHen.Name = "btnClassHen"
        Me.btnClassHen.TabIndex = 0
        '
        'btnFName
        '
        Me.btnFName.BackColor = System.Drawing.Color.Transparent
        Me.btnFName.CausesValidation = False
        Me.btnFName.ImageName = "B_自動ふりがなOFF"
        Me.btnFName.Location = New System.Drawing.Point(14, 53)
        Me.btnFName.Name = "btnFName"
        Me.btnFName.Size = New System.Drawing.Size(185, 33)
        Me.btnFName.TabIndex = 1
        '
        'btnUp
        '
        Me.btnUp.BackColor = System.Drawing.Color.Transparent
        Me.btnUp.CausesValidation = False
        Me.btnUp.Size = New System.Drawing.Size(90, 33)
        Me.btnUp.ImageName = "B_上へ"
        Me.btnUp.Caption = "上へ"
        Me.btnUp.Location = New System.Drawing.Point(14, 96)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.TabIndex = 2
        '
        'btnDown
        '
        Me.btnDown.BackColor = System.Drawing.Color.Transparent
        Me.btnDown.CausesValidation = False
        Me.btnDown.Size = New System.Drawing.Size(90, 33)
        Me.btnDown.ImageName = "B_下へ"
        Me.btnDown.Caption = "下へ"
        Me.btnDown.Location = New System.Drawing.Point(109, 96)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.TabIndex = 3
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.CausesValidation = False
        Me.btnClear.Size = New System.Drawing.Size(185, 33)
        Me.btnClear.ImageName = "B_空行クリア"
        Me.btnClear.Caption = "空行クリア"
        Me.btnClear.Location = New System.Drawing.Point(14, 139)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.TabIndex = 4
        '
        'btnManagement1
        '
        Me.btnManagement1.BackColor = System.Drawing.Color.Transparent
        Me.btnManagement1.CausesValidation = False
        Me.btnManagement1.Size = New System.Drawing.Size(185, 33)
        Me.btnManagement1.ImageName = "B_全校管理番号"
        Me.btnManagement1.Caption = "全校管理番号"
        Me.btnManagement1.Location = New System.Drawing.Point(14, 182)
        Me.btnManagement1.Name = "btnManagement1"
        Me.btnManagement1.TabIndex = 5
        '
        'F_CLASS_JIDO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.児童情報
        Me.MaximizeBox = False
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.名簿マスタメンテナンス
        Me.Name = "F_CLASS_JIDO"
        Me.Title = "児童名簿"
        Me.UseMaximumButton = False
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.なし
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.なし
        Me.学級コンボ使用 = False
        Me.学級情報使用 = False
        Me.教科コンボ使用 = False
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.登録して戻る
        Me.pnlRight.ResumeLayout(False)
        Me.pnlFill.ResumeLayout(False)
        Me.pnlFill.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNew.ResumeLayout(False)
        Me.pnlNew.PerformLayout()
        Me.pnlHenko.ResumeLayout(False)
        Me.pnlHenko.PerformLayout()
        Me.tabCtrl.ResumeLayout(False)
        Me.tabMeibo.ResumeLayout(False)
        Me.pnlNendo.ResumeLayout(False)
        Me.pnlNendo.PerformLayout()
        Me.pnlListType.ResumeLayout(False)
        Me.pnlListType.PerformLayout()
        Me.tabSido.ResumeLayout(False)
        Me.tabSido.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblNen As System.Windows.Forms.Label
    Friend WithEvents lblKumi As System.Windows.Forms.Label
    Friend WithEvents tabMeibo As System.Windows.Forms.TabPage
    Friend WithEvents tabSido As System.Windows.Forms.TabPage
    Friend WithEvents pnlNendo As System.Windows.Forms.Panel
    Friend WithEvents pnlListType As System.Windows.Forms.Panel
    Friend WithEvents rdbClass As System.Windows.Forms.RadioButton
    Friend WithEvents rdbGaku As System.Windows.Forms.RadioButton
    Friend WithEvents rdbZen As System.Windows.Forms.RadioButton
    Friend WithEvents btnSansyo As ComControl.ComHimaButton
    Friend WithEvents cmbMeibo As ComControl.ComClassicComboBox
    Friend WithEvents btnRead As ComControl.ComHimaButton
    Friend WithEvents btnReadSido As ComControl.ComHimaButton
    Friend WithEvents lnlYoroku As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClassHen As ComControl.ComHimaButton
    Friend WithEvents btnUp As ComControl.ComHimaButton
    Friend WithEvents btnDown As ComControl.ComHimaButton
End Class
