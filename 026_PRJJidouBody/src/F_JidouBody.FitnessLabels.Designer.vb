Partial Class F_JidouBody
    Inherits ComControl.ComHimaFormC

    'メモ : 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim Spin31 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin32 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin33 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin34 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        '
        'txtTai12L
        '
        Spin31.Enabled = False
        Me.txtTai12L.Spin = Spin31
        Me.txtTai12L.TabIndex = 4
        Me.txtTai12L.TagSave = False
        Me.txtTai12L.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtTai12L.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTai12L.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTai12L.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtTai12R
        '
        Me.txtTai12R.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTai12R.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.ClearValue
        Me.txtTai12R.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtTai12R.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtTai12R.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtTai12R.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtTai12R.HighlightText = True
        Me.txtTai12R.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTai12R.Location = New System.Drawing.Point(429, 93)
        Me.txtTai12R.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtTai12R.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai12R.MoveType = ComControl.ComNumber.遷移タイプ.自動遷移
        Me.txtTai12R.Name = "txtTai12R"
        Me.txtTai12R.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai12R.Size = New System.Drawing.Size(59, 25)
        Spin32.Enabled = False
        Me.txtTai12R.Spin = Spin32
        Me.txtTai12R.TabIndex = 2
        Me.txtTai12R.TagSave = False
        Me.txtTai12R.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtTai12R.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTai12R.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTai12R.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtTai11L
        '
        Me.txtTai11L.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTai11L.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.ClearValue
        Me.txtTai11L.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtTai11L.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtTai11L.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtTai11L.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtTai11L.HighlightText = True
        Me.txtTai11L.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTai11L.Location = New System.Drawing.Point(271, 128)
        Me.txtTai11L.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtTai11L.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai11L.MoveType = ComControl.ComNumber.遷移タイプ.自動遷移
        Me.txtTai11L.Name = "txtTai11L"
        Me.txtTai11L.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai11L.Size = New System.Drawing.Size(59, 25)
        Spin33.Enabled = False
        Me.txtTai11L.Spin = Spin33
        Me.txtTai11L.TabIndex = 3
        Me.txtTai11L.TagSave = False
        Me.txtTai11L.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtTai11L.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTai11L.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTai11L.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtTai11R
        '
        Me.txtTai11R.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTai11R.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.ClearValue
        Me.txtTai11R.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtTai11R.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtTai11R.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtTai11R.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtTai11R.HighlightText = True
        Me.txtTai11R.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTai11R.Location = New System.Drawing.Point(271, 93)
        Me.txtTai11R.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtTai11R.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai11R.MoveType = ComControl.ComNumber.遷移タイプ.自動遷移
        Me.txtTai11R.Name = "txtTai11R"
        Me.txtTai11R.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai11R.Size = New System.Drawing.Size(59, 25)
        Spin34.Enabled = False
        Me.txtTai11R.Spin = Spin34
        Me.txtTai11R.TabIndex = 1
        Me.txtTai11R.TagSave = False
        Me.txtTai11R.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtTai11R.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTai11R.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTai11R.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.Label71.Location = New System.Drawing.Point(12, 443)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(480, 16)
        Me.Label71.TabIndex = 1954
        Me.Label71.Text = "※2回記録する項目の平均は、良いほうの記録で算出しています。"
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label61.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label61.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label61.Location = New System.Drawing.Point(520, 62)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(98, 26)
        Me.Label61.TabIndex = 544
        Me.Label61.Text = "クラス平均"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label60.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label60.Location = New System.Drawing.Point(584, 410)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(30, 25)
        Me.Label60.TabIndex = 543
        Me.Label60.Text = "ｍ"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label59.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label59.Location = New System.Drawing.Point(584, 375)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(30, 25)
        Me.Label59.TabIndex = 542
        Me.Label59.Text = "ｃｍ"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label58.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label58.Location = New System.Drawing.Point(584, 340)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(30, 25)
        Me.Label58.TabIndex = 541
        Me.Label58.Text = "秒"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label57.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label57.Location = New System.Drawing.Point(584, 305)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(30, 25)
        Me.Label57.TabIndex = 540
        Me.Label57.Text = "回"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label56.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label56.Location = New System.Drawing.Point(584, 270)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(30, 25)
        Me.Label56.TabIndex = 539
        Me.Label56.Text = "点"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label55.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label55.Location = New System.Drawing.Point(584, 235)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(30, 25)
        Me.Label55.TabIndex = 538
        Me.Label55.Text = "ｃｍ"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label54.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label54.Location = New System.Drawing.Point(584, 200)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(30, 25)
        Me.Label54.TabIndex = 537
        Me.Label54.Text = "回"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label53.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label53.Location = New System.Drawing.Point(584, 165)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(30, 25)
        Me.Label53.TabIndex = 536
        Me.Label53.Text = "ｋｇ"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label52.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label52.Location = New System.Drawing.Point(520, 402)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(98, 36)
        Me.Label52.TabIndex = 535
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label51.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label51.Location = New System.Drawing.Point(520, 367)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(98, 36)
        Me.Label51.TabIndex = 534
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label50.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label50.Location = New System.Drawing.Point(520, 332)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(98, 36)
        Me.Label50.TabIndex = 533
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label49.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label49.Location = New System.Drawing.Point(520, 297)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(98, 36)
        Me.Label49.TabIndex = 532
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label48.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.Location = New System.Drawing.Point(520, 262)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(98, 36)
        Me.Label48.TabIndex = 531
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label47.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.Location = New System.Drawing.Point(520, 227)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(98, 36)
        Me.Label47.TabIndex = 530
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label46.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.Location = New System.Drawing.Point(520, 192)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(98, 36)
        Me.Label46.TabIndex = 529
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label45.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label45.Location = New System.Drawing.Point(520, 157)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(98, 36)
        Me.Label45.TabIndex = 528
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label43.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.Location = New System.Drawing.Point(584, 130)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(30, 25)
        Me.Label43.TabIndex = 527
        Me.Label43.Text = "ｋｇ"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label44.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label44.Location = New System.Drawing.Point(520, 122)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(98, 36)
        Me.Label44.TabIndex = 526
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label42.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label42.Location = New System.Drawing.Point(584, 95)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(30, 25)
        Me.Label42.TabIndex = 525
        Me.Label42.Text = "ｋｇ"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label41.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.Location = New System.Drawing.Point(520, 87)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(98, 36)
        Me.Label41.TabIndex = 524
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label165
        '
        Me.Label165.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label165.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label165.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label165.Location = New System.Drawing.Point(117, 157)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(45, 36)
        Me.Label165.TabIndex = 475
        Me.Label165.Text = "平均"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label133
        '
        Me.Label133.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label133.Location = New System.Drawing.Point(332, 305)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(30, 25)
        Me.Label133.TabIndex = 459
        Me.Label133.Text = "回"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label144
        '
        Me.Label144.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label144.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label144.Location = New System.Drawing.Point(331, 165)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(30, 25)
        Me.Label144.TabIndex = 458
        Me.Label144.Text = "ｋｇ"
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label132
        '
        Me.Label132.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label132.Location = New System.Drawing.Point(332, 340)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(30, 25)
        Me.Label132.TabIndex = 460
        Me.Label132.Text = "秒"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label142
        '
        Me.Label142.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label142.Location = New System.Drawing.Point(331, 200)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(30, 25)
        Me.Label142.TabIndex = 462
        Me.Label142.Text = "回"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label124
        '
        Me.Label124.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label124.Location = New System.Drawing.Point(490, 410)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(30, 25)
        Me.Label124.TabIndex = 461
        Me.Label124.Text = "ｍ"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label125
        '
        Me.Label125.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label125.Location = New System.Drawing.Point(490, 375)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(30, 25)
        Me.Label125.TabIndex = 454
        Me.Label125.Text = "ｃｍ"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label126
        '
        Me.Label126.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label126.Location = New System.Drawing.Point(332, 410)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(30, 25)
        Me.Label126.TabIndex = 464
        Me.Label126.Text = "ｍ"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label127
        '
        Me.Label127.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label127.Location = New System.Drawing.Point(332, 375)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(30, 25)
        Me.Label127.TabIndex = 453
        Me.Label127.Text = "ｃｍ"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label134
        '
        Me.Label134.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label134.Location = New System.Drawing.Point(490, 270)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(30, 25)
        Me.Label134.TabIndex = 455
        Me.Label134.Text = "点"
        Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label135
        '
        Me.Label135.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label135.Location = New System.Drawing.Point(490, 235)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(30, 25)
        Me.Label135.TabIndex = 457
        Me.Label135.Text = "ｃｍ"
        Me.Label135.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label34.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.Location = New System.Drawing.Point(423, 402)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(98, 36)
        Me.Label34.TabIndex = 519
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label35.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.Location = New System.Drawing.Point(423, 367)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(98, 36)
        Me.Label35.TabIndex = 518
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(265, 402)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(98, 36)
        Me.Label32.TabIndex = 517
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label33.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(265, 367)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(98, 36)
        Me.Label33.TabIndex = 516
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label136
        '
        Me.Label136.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label136.Location = New System.Drawing.Point(332, 270)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(30, 25)
        Me.Label136.TabIndex = 456
        Me.Label136.Text = "点"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label137
        '
        Me.Label137.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label137.Location = New System.Drawing.Point(332, 235)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(30, 25)
        Me.Label137.TabIndex = 463
        Me.Label137.Text = "ｃｍ"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(423, 262)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(98, 36)
        Me.Label30.TabIndex = 515
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label31.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(423, 227)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(98, 36)
        Me.Label31.TabIndex = 514
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(265, 262)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(98, 36)
        Me.Label28.TabIndex = 513
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(265, 227)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(98, 36)
        Me.Label29.TabIndex = 512
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label145
        '
        Me.Label145.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label145.Location = New System.Drawing.Point(490, 130)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(30, 25)
        Me.Label145.TabIndex = 468
        Me.Label145.Text = "ｋｇ"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label146
        '
        Me.Label146.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label146.Location = New System.Drawing.Point(490, 95)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(30, 25)
        Me.Label146.TabIndex = 467
        Me.Label146.Text = "ｋｇ"
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(423, 122)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(98, 36)
        Me.Label27.TabIndex = 511
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(423, 87)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(98, 36)
        Me.Label26.TabIndex = 510
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label147
        '
        Me.Label147.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label147.Location = New System.Drawing.Point(332, 130)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(30, 25)
        Me.Label147.TabIndex = 469
        Me.Label147.Text = "ｋｇ"
        Me.Label147.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label36.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.Location = New System.Drawing.Point(265, 122)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(98, 36)
        Me.Label36.TabIndex = 509
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label148
        '
        Me.Label148.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label148.Location = New System.Drawing.Point(332, 95)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(30, 25)
        Me.Label148.TabIndex = 466
        Me.Label148.Text = "ｋｇ"
        Me.Label148.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTaisou
        '
        Me.lblTaisou.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTaisou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTaisou.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTaisou.Location = New System.Drawing.Point(362, 475)
        Me.lblTaisou.Name = "lblTaisou"
        Me.lblTaisou.Size = New System.Drawing.Size(44, 36)
        Me.lblTaisou.TabIndex = 507
        Me.lblTaisou.Text = "Ａ"
        Me.lblTaisou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTaiVal
        '
        Me.lblTaiVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTaiVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTaiVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTaiVal.Location = New System.Drawing.Point(161, 475)
        Me.lblTaiVal.Name = "lblTaiVal"
        Me.lblTaiVal.Size = New System.Drawing.Size(44, 36)
        Me.lblTaiVal.TabIndex = 506
        Me.lblTaiVal.Text = "64"
        Me.lblTaiVal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTai8Val
        '
        Me.lblTai8Val.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTai8Val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTai8Val.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTai8Val.Location = New System.Drawing.Point(161, 402)
        Me.lblTai8Val.Name = "lblTai8Val"
        Me.lblTai8Val.Size = New System.Drawing.Size(44, 36)
        Me.lblTai8Val.TabIndex = 505
        Me.lblTai8Val.Text = "8"
        Me.lblTai8Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTai7Val
        '
        Me.lblTai7Val.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTai7Val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTai7Val.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTai7Val.Location = New System.Drawing.Point(161, 367)
        Me.lblTai7Val.Name = "lblTai7Val"
        Me.lblTai7Val.Size = New System.Drawing.Size(44, 36)
        Me.lblTai7Val.TabIndex = 504
        Me.lblTai7Val.Text = "8"
        Me.lblTai7Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTai6Val
        '
        Me.lblTai6Val.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTai6Val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTai6Val.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTai6Val.Location = New System.Drawing.Point(161, 332)
        Me.lblTai6Val.Name = "lblTai6Val"
        Me.lblTai6Val.Size = New System.Drawing.Size(44, 36)
        Me.lblTai6Val.TabIndex = 503
        Me.lblTai6Val.Text = "8"
        Me.lblTai6Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTai5Val
        '
        Me.lblTai5Val.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTai5Val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTai5Val.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTai5Val.Location = New System.Drawing.Point(161, 297)
        Me.lblTai5Val.Name = "lblTai5Val"
        Me.lblTai5Val.Size = New System.Drawing.Size(44, 36)
        Me.lblTai5Val.TabIndex = 502
        Me.lblTai5Val.Text = "8"
        Me.lblTai5Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTai4Val
        '
        Me.lblTai4Val.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTai4Val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTai4Val.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTai4Val.Location = New System.Drawing.Point(161, 262)
        Me.lblTai4Val.Name = "lblTai4Val"
        Me.lblTai4Val.Size = New System.Drawing.Size(44, 36)
        Me.lblTai4Val.TabIndex = 501
        Me.lblTai4Val.Text = "8"
        Me.lblTai4Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTai3Val
        '
        Me.lblTai3Val.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTai3Val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTai3Val.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTai3Val.Location = New System.Drawing.Point(161, 227)
        Me.lblTai3Val.Name = "lblTai3Val"
        Me.lblTai3Val.Size = New System.Drawing.Size(44, 36)
        Me.lblTai3Val.TabIndex = 500
        Me.lblTai3Val.Text = "8"
        Me.lblTai3Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTai2Val
        '
        Me.lblTai2Val.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTai2Val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTai2Val.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTai2Val.Location = New System.Drawing.Point(161, 192)
        Me.lblTai2Val.Name = "lblTai2Val"
        Me.lblTai2Val.Size = New System.Drawing.Size(44, 36)
        Me.lblTai2Val.TabIndex = 499
        Me.lblTai2Val.Text = "8"
        Me.lblTai2Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTai1Val
        '
        Me.lblTai1Val.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTai1Val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTai1Val.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTai1Val.Location = New System.Drawing.Point(161, 87)
        Me.lblTai1Val.Name = "lblTai1Val"
        Me.lblTai1Val.Size = New System.Drawing.Size(44, 106)
        Me.lblTai1Val.TabIndex = 498
        Me.lblTai1Val.Text = "8"
        Me.lblTai1Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label128
        '
        Me.Label128.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label128.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label128.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label128.Location = New System.Drawing.Point(362, 402)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(62, 36)
        Me.Label128.TabIndex = 497
        Me.Label128.Text = "２回目"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label129
        '
        Me.Label129.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label129.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label129.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label129.Location = New System.Drawing.Point(362, 367)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(62, 36)
        Me.Label129.TabIndex = 496
        Me.Label129.Text = "２回目"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label130
        '
        Me.Label130.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label130.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label130.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label130.Location = New System.Drawing.Point(204, 402)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(62, 36)
        Me.Label130.TabIndex = 495
        Me.Label130.Text = "１回目"
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label131
        '
        Me.Label131.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label131.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label131.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label131.Location = New System.Drawing.Point(204, 367)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(62, 36)
        Me.Label131.TabIndex = 494
        Me.Label131.Text = "１回目"
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label138
        '
        Me.Label138.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label138.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label138.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label138.Location = New System.Drawing.Point(362, 262)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(62, 36)
        Me.Label138.TabIndex = 493
        Me.Label138.Text = "２回目"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label139
        '
        Me.Label139.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label139.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label139.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label139.Location = New System.Drawing.Point(362, 227)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(62, 36)
        Me.Label139.TabIndex = 492
        Me.Label139.Text = "２回目"
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label140
        '
        Me.Label140.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label140.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label140.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label140.Location = New System.Drawing.Point(204, 262)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(62, 36)
        Me.Label140.TabIndex = 491
        Me.Label140.Text = "１回目"
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label141
        '
        Me.Label141.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label141.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label141.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label141.Location = New System.Drawing.Point(204, 227)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(62, 36)
        Me.Label141.TabIndex = 490
        Me.Label141.Text = "１回目"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label143
        '
        Me.Label143.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label143.Location = New System.Drawing.Point(369, 305)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(119, 26)
        Me.Label143.TabIndex = 485
        Me.Label143.Text = "（折り返し数)"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label149
        '
        Me.Label149.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label149.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label149.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label149.Location = New System.Drawing.Point(204, 475)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(159, 36)
        Me.Label149.TabIndex = 489
        Me.Label149.Text = "総合評価"
        Me.Label149.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label153
        '
        Me.Label153.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label153.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label153.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label153.Location = New System.Drawing.Point(9, 402)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(153, 36)
        Me.Label153.TabIndex = 488
        Me.Label153.Text = "ソフトボール投げ"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label154
        '
        Me.Label154.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label154.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label154.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label154.Location = New System.Drawing.Point(9, 367)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(153, 36)
        Me.Label154.TabIndex = 487
        Me.Label154.Text = "立ち幅とび"
        Me.Label154.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
    End Sub

End Class
