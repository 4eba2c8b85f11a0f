<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComHimaFormB
    Inherits ComControl.ComHimaForm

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
        Me.pnlBase = New ComControl.ComHimaPanel()
        Me.btnSyoken = New ComControl.ComHimaButton()
        Me.cmbKumi = New ComControl.ComHimaKumiCombo()
        Me.cmbNen = New ComControl.ComHimaNenCombo()
        Me.cmbNendo = New ComControl.ComHimaNendoCombo()
        Me.cmbSubject = New ComControl.ComHimaSubjectCombo()
        Me.cmbGaki = New ComControl.ComHimaGakiCombo()
        Me.btnPrint = New ComControl.ComHimaButton()
        Me.btnExcel = New ComControl.ComHimaButton()
        Me.picSubject1 = New ComControl.ComHimaPicture()
        Me.picSubject2 = New ComControl.ComHimaPicture()
        Me.picSubject3 = New ComControl.ComHimaPicture()
        Me.pnlFill = New System.Windows.Forms.Panel()
        Me.picSubject7 = New ComControl.ComHimaPicture()
        Me.picSubject8 = New ComControl.ComHimaPicture()
        Me.picSubject6 = New ComControl.ComHimaPicture()
        Me.picSubject9 = New ComControl.ComHimaPicture()
        Me.picSubject5 = New ComControl.ComHimaPicture()
        Me.picSubject4 = New ComControl.ComHimaPicture()
        Me.btnRedo = New ComControl.ComHimaButton()
        Me.btnUndo = New ComControl.ComHimaButton()
        Me.cmbClass = New ComControl.ComHimaClassCombo()
        Me.btnCancel = New ComControl.ComHimaButton()
        Me.btnClose = New ComControl.ComHimaButton()
        Me.pnlUndoRedo = New System.Windows.Forms.Panel()
        Me.pnlBase.SuspendLayout()
        CType(Me.picSubject1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUndoRedo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.Transparent
        Me.pnlBase.Controls.Add(Me.btnSyoken)
        Me.pnlBase.Controls.Add(Me.cmbKumi)
        Me.pnlBase.Controls.Add(Me.cmbNen)
        Me.pnlBase.Controls.Add(Me.cmbNendo)
        Me.pnlBase.Controls.Add(Me.cmbSubject)
        Me.pnlBase.Controls.Add(Me.cmbGaki)
        Me.pnlBase.Controls.Add(Me.btnPrint)
        Me.pnlBase.Controls.Add(Me.btnExcel)
        Me.pnlBase.Controls.Add(Me.picSubject1)
        Me.pnlBase.Controls.Add(Me.picSubject2)
        Me.pnlBase.Controls.Add(Me.picSubject3)
        Me.pnlBase.Controls.Add(Me.pnlFill)
        Me.pnlBase.Controls.Add(Me.picSubject7)
        Me.pnlBase.Controls.Add(Me.picSubject8)
        Me.pnlBase.Controls.Add(Me.picSubject6)
        Me.pnlBase.Controls.Add(Me.picSubject9)
        Me.pnlBase.Controls.Add(Me.picSubject5)
        Me.pnlBase.Controls.Add(Me.picSubject4)
        Me.pnlBase.Location = New System.Drawing.Point(10, 63)
        Me.pnlBase.MinimumSize = New System.Drawing.Size(902, 620)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(902, 620)
        Me.pnlBase.TabIndex = 0
        '
        'btnSyoken
        '
        Me.btnSyoken.BackColor = System.Drawing.Color.Transparent
        Me.btnSyoken.CaptionPosition = ComControl.ComHimaButton.CaptionPositions.Right
        Me.btnSyoken.CausesValidation = False
        Me.btnSyoken.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSyoken.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSyoken.ImageName = "B_成績所見の一括出力"
        Me.btnSyoken.Location = New System.Drawing.Point(315, 14)
        Me.btnSyoken.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSyoken.Name = "btnSyoken"
        Me.btnSyoken.Size = New System.Drawing.Size(182, 33)
        Me.btnSyoken.TabIndex = 48
        Me.btnSyoken.Visible = False
        '
        'cmbKumi
        '
        Me.cmbKumi.BackColor = System.Drawing.Color.Transparent
        Me.cmbKumi.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.cmbKumi.BorderWidth = 2
        Me.cmbKumi.DisplayItems = 12
        Me.cmbKumi.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbKumi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmbKumi.Location = New System.Drawing.Point(489, 7)
        Me.cmbKumi.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cmbKumi.Name = "cmbKumi"
        Me.cmbKumi.Radius = 10
        Me.cmbKumi.SelectedIndex = -1
        Me.cmbKumi.SelectedItem = Nothing
        Me.cmbKumi.SelectedValue = ""
        Me.cmbKumi.Size = New System.Drawing.Size(151, 33)
        Me.cmbKumi.TabIndex = 2
        Me.cmbKumi.Visible = False
        '
        'cmbNen
        '
        Me.cmbNen.BackColor = System.Drawing.Color.Transparent
        Me.cmbNen.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.cmbNen.BorderWidth = 2
        Me.cmbNen.DisplayItems = 12
        Me.cmbNen.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbNen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmbNen.Location = New System.Drawing.Point(411, 7)
        Me.cmbNen.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cmbNen.Name = "cmbNen"
        Me.cmbNen.Radius = 10
        Me.cmbNen.SelectedIndex = -1
        Me.cmbNen.SelectedItem = Nothing
        Me.cmbNen.SelectedValue = -1
        Me.cmbNen.Size = New System.Drawing.Size(77, 33)
        Me.cmbNen.TabIndex = 1
        Me.cmbNen.TabStop = False
        Me.cmbNen.Visible = False
        '
        'cmbNendo
        '
        Me.cmbNendo.BackColor = System.Drawing.Color.Transparent
        Me.cmbNendo.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.cmbNendo.BorderWidth = 2
        Me.cmbNendo.DisplayItems = 12
        Me.cmbNendo.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbNendo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmbNendo.Location = New System.Drawing.Point(251, 7)
        Me.cmbNendo.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cmbNendo.Name = "cmbNendo"
        Me.cmbNendo.Radius = 10
        Me.cmbNendo.SelectedIndex = -1
        Me.cmbNendo.SelectedItem = Nothing
        Me.cmbNendo.SelectedValue = -1
        Me.cmbNendo.Size = New System.Drawing.Size(155, 33)
        Me.cmbNendo.TabIndex = 0
        Me.cmbNendo.TabStop = False
        Me.cmbNendo.Visible = False
        '
        'cmbSubject
        '
        Me.cmbSubject.BackColor = System.Drawing.Color.Transparent
        Me.cmbSubject.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.cmbSubject.BorderWidth = 2
        Me.cmbSubject.DisplayItems = 9
        Me.cmbSubject.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbSubject.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmbSubject.Location = New System.Drawing.Point(156, 7)
        Me.cmbSubject.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cmbSubject.Name = "cmbSubject"
        Me.cmbSubject.Radius = 10
        Me.cmbSubject.SelectedIndex = -1
        Me.cmbSubject.SelectedItem = Nothing
        Me.cmbSubject.SelectedValue = -1
        Me.cmbSubject.Size = New System.Drawing.Size(110, 33)
        Me.cmbSubject.TabIndex = 3
        Me.cmbSubject.TabStop = False
        Me.cmbSubject.外国語教科変換コード = CType(10, Short)
        '
        'cmbGaki
        '
        Me.cmbGaki.BackColor = System.Drawing.Color.Transparent
        Me.cmbGaki.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.cmbGaki.BorderWidth = 2
        Me.cmbGaki.DisplayItems = 6
        Me.cmbGaki.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbGaki.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmbGaki.Location = New System.Drawing.Point(32, 7)
        Me.cmbGaki.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cmbGaki.Name = "cmbGaki"
        Me.cmbGaki.Radius = 10
        Me.cmbGaki.SelectedIndex = -1
        Me.cmbGaki.SelectedItem = Nothing
        Me.cmbGaki.SelectedValue = -1
        Me.cmbGaki.Size = New System.Drawing.Size(116, 33)
        Me.cmbGaki.TabIndex = 2
        Me.cmbGaki.TabStop = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.ImageName = "印刷"
        Me.btnPrint.Location = New System.Drawing.Point(784, 7)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(83, 33)
        Me.btnPrint.TabIndex = 33
        Me.btnPrint.TabStop = False
        '
        'btnExcel
        '
        Me.btnExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnExcel.ImageName = "Excel出力"
        Me.btnExcel.Location = New System.Drawing.Point(641, 7)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(123, 33)
        Me.btnExcel.TabIndex = 32
        Me.btnExcel.TabStop = False
        '
        'picSubject1
        '
        Me.picSubject1.BackColor = System.Drawing.Color.Transparent
        Me.picSubject1.FontSize = 9.0!
        Me.picSubject1.ImageName = "表エリア背景_教科なし_1"
        Me.picSubject1.Location = New System.Drawing.Point(0, 0)
        Me.picSubject1.Name = "picSubject1"
        Me.picSubject1.Size = New System.Drawing.Size(33, 47)
        Me.picSubject1.TabIndex = 36
        Me.picSubject1.TabStop = False
        Me.picSubject1.イメージ固定 = False
        '
        'picSubject2
        '
        Me.picSubject2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSubject2.BackColor = System.Drawing.Color.Transparent
        Me.picSubject2.FontSize = 9.0!
        Me.picSubject2.ImageName = "表エリア背景_教科なし_2"
        Me.picSubject2.Location = New System.Drawing.Point(33, 0)
        Me.picSubject2.MinimumSize = New System.Drawing.Size(836, 47)
        Me.picSubject2.Name = "picSubject2"
        Me.picSubject2.Size = New System.Drawing.Size(836, 47)
        Me.picSubject2.TabIndex = 37
        Me.picSubject2.TabStop = False
        Me.picSubject2.イメージ固定 = False
        Me.picSubject2.タイル貼り = True
        '
        'picSubject3
        '
        Me.picSubject3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSubject3.BackColor = System.Drawing.Color.Transparent
        Me.picSubject3.FontSize = 9.0!
        Me.picSubject3.ImageName = "表エリア背景_教科なし_3"
        Me.picSubject3.Location = New System.Drawing.Point(869, 0)
        Me.picSubject3.MinimumLocation = New System.Drawing.Point(878, 0)
        Me.picSubject3.Name = "picSubject3"
        Me.picSubject3.Size = New System.Drawing.Size(33, 47)
        Me.picSubject3.TabIndex = 38
        Me.picSubject3.TabStop = False
        Me.picSubject3.イメージ固定 = False
        '
        'pnlFill
        '
        Me.pnlFill.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFill.BackColor = System.Drawing.Color.Transparent
        Me.pnlFill.Location = New System.Drawing.Point(12, 49)
        Me.pnlFill.Name = "pnlFill"
        Me.pnlFill.Size = New System.Drawing.Size(876, 560)
        Me.pnlFill.TabIndex = 0
        '
        'picSubject7
        '
        Me.picSubject7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSubject7.BackColor = System.Drawing.Color.Transparent
        Me.picSubject7.FontSize = 9.0!
        Me.picSubject7.ImageName = "表エリア背景_教科なし_7"
        Me.picSubject7.Location = New System.Drawing.Point(33, 573)
        Me.picSubject7.Name = "picSubject7"
        Me.picSubject7.Size = New System.Drawing.Size(836, 47)
        Me.picSubject7.TabIndex = 42
        Me.picSubject7.TabStop = False
        Me.picSubject7.イメージ固定 = False
        Me.picSubject7.タイル貼り = True
        '
        'picSubject8
        '
        Me.picSubject8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSubject8.BackColor = System.Drawing.Color.Transparent
        Me.picSubject8.FontSize = 9.0!
        Me.picSubject8.ImageName = "表エリア背景_教科なし_8"
        Me.picSubject8.Location = New System.Drawing.Point(869, 573)
        Me.picSubject8.Name = "picSubject8"
        Me.picSubject8.Size = New System.Drawing.Size(33, 47)
        Me.picSubject8.TabIndex = 43
        Me.picSubject8.TabStop = False
        Me.picSubject8.イメージ固定 = False
        '
        'picSubject6
        '
        Me.picSubject6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSubject6.BackColor = System.Drawing.Color.Transparent
        Me.picSubject6.FontSize = 9.0!
        Me.picSubject6.ImageName = "表エリア背景_教科なし_6"
        Me.picSubject6.Location = New System.Drawing.Point(0, 573)
        Me.picSubject6.Name = "picSubject6"
        Me.picSubject6.Size = New System.Drawing.Size(33, 47)
        Me.picSubject6.TabIndex = 41
        Me.picSubject6.TabStop = False
        Me.picSubject6.イメージ固定 = False
        '
        'picSubject9
        '
        Me.picSubject9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSubject9.BackColor = System.Drawing.Color.Transparent
        Me.picSubject9.FontSize = 9.0!
        Me.picSubject9.ImageName = "表エリア背景_共通"
        Me.picSubject9.Location = New System.Drawing.Point(33, 47)
        Me.picSubject9.Name = "picSubject9"
        Me.picSubject9.Size = New System.Drawing.Size(836, 526)
        Me.picSubject9.TabIndex = 44
        Me.picSubject9.TabStop = False
        Me.picSubject9.イメージ固定 = False
        Me.picSubject9.タイル貼り = True
        '
        'picSubject5
        '
        Me.picSubject5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSubject5.BackColor = System.Drawing.Color.Transparent
        Me.picSubject5.FontSize = 9.0!
        Me.picSubject5.ImageName = "表エリア背景_教科なし_5"
        Me.picSubject5.Location = New System.Drawing.Point(869, 47)
        Me.picSubject5.MinimumLocation = New System.Drawing.Point(878, 0)
        Me.picSubject5.MinimumSize = New System.Drawing.Size(33, 526)
        Me.picSubject5.Name = "picSubject5"
        Me.picSubject5.Size = New System.Drawing.Size(33, 526)
        Me.picSubject5.TabIndex = 40
        Me.picSubject5.TabStop = False
        Me.picSubject5.イメージ固定 = False
        Me.picSubject5.タイル貼り = True
        '
        'picSubject4
        '
        Me.picSubject4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSubject4.BackColor = System.Drawing.Color.Transparent
        Me.picSubject4.FontSize = 9.0!
        Me.picSubject4.ImageName = "表エリア背景_教科なし_4"
        Me.picSubject4.Location = New System.Drawing.Point(0, 47)
        Me.picSubject4.Name = "picSubject4"
        Me.picSubject4.Size = New System.Drawing.Size(33, 526)
        Me.picSubject4.TabIndex = 46
        Me.picSubject4.TabStop = False
        Me.picSubject4.イメージ固定 = False
        Me.picSubject4.タイル貼り = True
        '
        'btnRedo
        '
        Me.btnRedo.BackColor = System.Drawing.Color.Transparent
        Me.btnRedo.ImageName = "B_進む"
        Me.btnRedo.Location = New System.Drawing.Point(45, 0)
        Me.btnRedo.Name = "btnRedo"
        Me.btnRedo.Size = New System.Drawing.Size(43, 39)
        Me.btnRedo.TabIndex = 47
        '
        'btnUndo
        '
        Me.btnUndo.BackColor = System.Drawing.Color.Transparent
        Me.btnUndo.ImageName = "B_UNDO"
        Me.btnUndo.Location = New System.Drawing.Point(0, 1)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(43, 39)
        Me.btnUndo.TabIndex = 47
        '
        'cmbClass
        '
        Me.cmbClass.BackColor = System.Drawing.Color.Transparent
        Me.cmbClass.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.cmbClass.BorderWidth = 2
        Me.cmbClass.DisplayItems = 8
        Me.cmbClass.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbClass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmbClass.Location = New System.Drawing.Point(677, 12)
        Me.cmbClass.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.Radius = 10
        Me.cmbClass.SelectedIndex = -1
        Me.cmbClass.SelectedItem = Nothing
        Me.cmbClass.SelectedValue = ""
        Me.cmbClass.Size = New System.Drawing.Size(160, 33)
        Me.cmbClass.TabIndex = 3
        Me.cmbClass.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.ImageName = "キャンセル"
        Me.btnCancel.Location = New System.Drawing.Point(858, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(115, 33)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.TabStop = False
        Me.btnCancel.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.ImageName = "戻る"
        Me.btnClose.Location = New System.Drawing.Point(985, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(139, 33)
        Me.btnClose.TabIndex = 1
        Me.btnClose.TabStop = False
        '
        'pnlUndoRedo
        '
        Me.pnlUndoRedo.BackColor = System.Drawing.Color.Transparent
        Me.pnlUndoRedo.Controls.Add(Me.btnUndo)
        Me.pnlUndoRedo.Controls.Add(Me.btnRedo)
        Me.pnlUndoRedo.Location = New System.Drawing.Point(1044, 60)
        Me.pnlUndoRedo.Name = "pnlUndoRedo"
        Me.pnlUndoRedo.Size = New System.Drawing.Size(92, 42)
        Me.pnlUndoRedo.TabIndex = 48
        '
        'ComHimaFormB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.cmbClass)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.pnlUndoRedo)
        Me.ImageName = "メインメニュー背景"
        Me.Name = "ComHimaFormB"
        Me.Opacity = 1.0R
        Me.Text = "ひまわり先生"
        Me.タイトル = ComControl.ComHimaForm.タイトル種類.機能画面
        Me.pnlBase.ResumeLayout(False)
        CType(Me.picSubject1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUndoRedo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents btnClose As ComControl.ComHimaButton
    Public WithEvents btnCancel As ComControl.ComHimaButton
    Public WithEvents cmbClass As ComControl.ComHimaClassCombo
    Public WithEvents pnlFill As System.Windows.Forms.Panel
    Public WithEvents cmbSubject As ComControl.ComHimaSubjectCombo
    Public WithEvents cmbGaki As ComControl.ComHimaGakiCombo
    Public WithEvents pnlBase As ComControl.ComHimaPanel
    Public WithEvents picSubject6 As ComControl.ComHimaPicture
    Public WithEvents picSubject7 As ComControl.ComHimaPicture
    Public WithEvents picSubject8 As ComControl.ComHimaPicture
    Public WithEvents picSubject4 As ComControl.ComHimaPicture
    Public WithEvents btnExcel As ComControl.ComHimaButton
    Public WithEvents btnPrint As ComControl.ComHimaButton
    Public WithEvents cmbNen As ComControl.ComHimaNenCombo
    Public WithEvents cmbNendo As ComControl.ComHimaNendoCombo
    Public WithEvents picSubject9 As ComControl.ComHimaPicture
    Public WithEvents picSubject1 As ComControl.ComHimaPicture
    Public WithEvents picSubject2 As ComControl.ComHimaPicture
    Public WithEvents picSubject3 As ComControl.ComHimaPicture
    Public WithEvents picSubject5 As ComControl.ComHimaPicture
    Public WithEvents cmbKumi As ComControl.ComHimaKumiCombo
    Friend WithEvents btnRedo As ComControl.ComHimaButton
    Friend WithEvents btnUndo As ComControl.ComHimaButton
    Friend WithEvents btnSyoken As ComControl.ComHimaButton
    Protected WithEvents pnlUndoRedo As System.Windows.Forms.Panel
End Class
