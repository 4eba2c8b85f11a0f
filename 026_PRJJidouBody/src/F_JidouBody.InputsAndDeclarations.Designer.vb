Partial Class F_JidouBody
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim Spin1 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin2 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin3 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin4 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin5 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin6 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin7 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin8 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin9 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Me.txtEarR.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'txtHight
        '
        Me.txtHight.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtHight.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.EmptyString
        Me.txtHight.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0.0", "", "", "-", "", "", "")
        Me.txtHight.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtHight.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtHight.Format = New GrapeCity.Win.Input.Interop.NumberFormat("###.#", "", "", "-", "", "", "")
        Me.txtHight.HighlightText = True
        Me.txtHight.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtHight.Location = New System.Drawing.Point(261, 104)
        Me.txtHight.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtHight.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtHight.MoveType = ComControl.ComNumber.遷移タイプ.数値
        Me.txtHight.Name = "txtHight"
        Me.txtHight.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHight.Size = New System.Drawing.Size(70, 30)
        Spin1.Enabled = False
        Me.txtHight.Spin = Spin1
        Me.txtHight.TabIndex = 1
        Me.txtHight.TagSave = False
        Me.txtHight.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtHight.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtHight.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHight.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtWeight
        '
        Me.txtWeight.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtWeight.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.EmptyString
        Me.txtWeight.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0.0", "", "", "-", "", "", "")
        Me.txtWeight.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtWeight.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtWeight.Format = New GrapeCity.Win.Input.Interop.NumberFormat("###.#", "", "", "-", "", "", "")
        Me.txtWeight.HighlightText = True
        Me.txtWeight.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtWeight.Location = New System.Drawing.Point(261, 141)
        Me.txtWeight.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtWeight.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtWeight.MoveType = ComControl.ComNumber.遷移タイプ.数値
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtWeight.Size = New System.Drawing.Size(70, 30)
        Spin2.Enabled = False
        Me.txtWeight.Spin = Spin2
        Me.txtWeight.TabIndex = 2
        Me.txtWeight.TagSave = False
        Me.txtWeight.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtWeight.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtWeight.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtWeight.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtZako
        '
        Me.txtZako.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtZako.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.EmptyString
        Me.txtZako.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0.0", "", "", "-", "", "", "")
        Me.txtZako.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtZako.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtZako.Format = New GrapeCity.Win.Input.Interop.NumberFormat("###.#", "", "", "-", "", "", "")
        Me.txtZako.HighlightText = True
        Me.txtZako.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtZako.Location = New System.Drawing.Point(261, 178)
        Me.txtZako.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtZako.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtZako.MoveType = ComControl.ComNumber.遷移タイプ.数値
        Me.txtZako.Name = "txtZako"
        Me.txtZako.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtZako.Size = New System.Drawing.Size(70, 30)
        Spin3.Enabled = False
        Me.txtZako.Spin = Spin3
        Me.txtZako.TabIndex = 3
        Me.txtZako.TagSave = False
        Me.txtZako.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtZako.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtZako.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtZako.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label107.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label107.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label107.Location = New System.Drawing.Point(9, 67)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(173, 30)
        Me.Label107.TabIndex = 1001
        Me.Label107.Text = "項目"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label114.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label114.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label114.Location = New System.Drawing.Point(182, 67)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(73, 30)
        Me.Label114.TabIndex = 1002
        Me.Label114.Text = ""
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label108.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label108.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label108.Location = New System.Drawing.Point(255, 67)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(82, 30)
        Me.Label108.TabIndex = 1003
        Me.Label108.Text = "測定値"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label113.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label113.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label113.Location = New System.Drawing.Point(337, 67)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(60, 30)
        Me.Label113.TabIndex = 1004
        Me.Label113.Text = "単位"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(9, 101)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(246, 36)
        Me.Label18.TabIndex = 1005
        Me.Label18.Text = "身長"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(9, 138)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(246, 36)
        Me.Label19.TabIndex = 1006
        Me.Label19.Text = "体重"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(9, 175)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(246, 36)
        Me.Label20.TabIndex = 1007
        Me.Label20.Text = "座高"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(9, 212)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(173, 111)
        Me.Label21.TabIndex = 1008
        Me.Label21.Text = "視力"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(9, 323)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(173, 111)
        Me.Label22.TabIndex = 1009
        Me.Label22.Text = "聴力"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label97
        '
        Me.Label97.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label97.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label97.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label97.Location = New System.Drawing.Point(182, 212)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(73, 37)
        Me.Label97.TabIndex = 1010
        Me.Label97.Text = "右"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label98.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label98.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label98.Location = New System.Drawing.Point(182, 249)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(73, 37)
        Me.Label98.TabIndex = 1011
        Me.Label98.Text = "左"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label99.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label99.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label99.Location = New System.Drawing.Point(182, 286)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(73, 37)
        Me.Label99.TabIndex = 1012
        Me.Label99.Text = "両"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label100.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label100.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label100.Location = New System.Drawing.Point(182, 323)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(73, 37)
        Me.Label100.TabIndex = 1013
        Me.Label100.Text = "右"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label101.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label101.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label101.Location = New System.Drawing.Point(182, 360)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(73, 37)
        Me.Label101.TabIndex = 1014
        Me.Label101.Text = "左"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label102
        '
        Me.Label102.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label102.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label102.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label102.Location = New System.Drawing.Point(182, 397)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(73, 37)
        Me.Label102.TabIndex = 1015
        Me.Label102.Text = "両"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(9, 448)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(167, 35)
        Me.Label23.TabIndex = 1016
        Me.Label23.Text = "身体メモ"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(255, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 37)
        Me.Label6.TabIndex = 1017
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(255, 138)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 37)
        Me.Label12.TabIndex = 1018
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(255, 175)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(82, 37)
        Me.Label24.TabIndex = 1019
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label40.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label40.Location = New System.Drawing.Point(255, 212)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(82, 37)
        Me.Label40.TabIndex = 1020
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label63
        '
        Me.Label63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label63.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label63.Location = New System.Drawing.Point(255, 249)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(82, 37)
        Me.Label63.TabIndex = 1021
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label65
        '
        Me.Label65.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label65.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label65.Location = New System.Drawing.Point(255, 286)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(82, 37)
        Me.Label65.TabIndex = 1022
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label66
        '
        Me.Label66.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label66.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label66.Location = New System.Drawing.Point(255, 323)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(82, 37)
        Me.Label66.TabIndex = 1023
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label67
        '
        Me.Label67.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label67.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label67.Location = New System.Drawing.Point(255, 360)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(82, 37)
        Me.Label67.TabIndex = 1024
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label111
        '
        Me.Label111.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label111.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label111.Location = New System.Drawing.Point(255, 397)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(82, 37)
        Me.Label111.TabIndex = 1025
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label112
        '
        Me.Label112.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label112.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label112.Location = New System.Drawing.Point(176, 448)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(340, 35)
        Me.Label112.TabIndex = 1026
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label103
        '
        Me.Label103.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label103.Location = New System.Drawing.Point(340, 104)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(40, 30)
        Me.Label103.TabIndex = 1027
        Me.Label103.Text = "ｃｍ"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label105
        '
        Me.Label105.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label105.Location = New System.Drawing.Point(340, 141)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(40, 30)
        Me.Label105.TabIndex = 1028
        Me.Label105.Text = "ｋｇ"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label106
        '
        Me.Label106.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label106.Location = New System.Drawing.Point(340, 178)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(40, 30)
        Me.Label106.TabIndex = 1029
        Me.Label106.Text = "ｃｍ"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label109
        '
        Me.Label109.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label109.Location = New System.Drawing.Point(340, 292)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(280, 25)
        Me.Label109.TabIndex = 1030
        Me.Label109.Text = "※視力は小数第１位まで入力"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label110
        '
        Me.Label110.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label110.Location = New System.Drawing.Point(340, 403)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(280, 25)
        Me.Label110.TabIndex = 1031
        Me.Label110.Text = "※聴力は「○」か「△」を入力"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(633, 520)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "体力情報"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel2.Controls.Add(Me.txtTai11R)
        Me.Panel2.Controls.Add(Me.txtTai12R)
        Me.Panel2.Controls.Add(Me.txtTai11L)
        Me.Panel2.Controls.Add(Me.txtTai12L)
        Me.Panel2.Controls.Add(Me.txtTai1)
        Me.Panel2.Controls.Add(Me.txtTai2)
        Me.Panel2.Controls.Add(Me.txtTai31)
        Me.Panel2.Controls.Add(Me.txtTai32)
        Me.Panel2.Controls.Add(Me.txtTai41)
        Me.Panel2.Controls.Add(Me.txtTai42)
        Me.Panel2.Controls.Add(Me.txtTai5)
        Me.Panel2.Controls.Add(Me.txtTai6)
        Me.Panel2.Controls.Add(Me.txtTai71)
        Me.Panel2.Controls.Add(Me.txtTai72)
        Me.Panel2.Controls.Add(Me.txtTai81)
        Me.Panel2.Controls.Add(Me.txtTai82)
        Me.Panel2.Controls.Add(Me.txtTai1RAvg)
        Me.Panel2.Controls.Add(Me.txtTai1LAvg)
        Me.Panel2.Controls.Add(Me.txtTai1Avg)
        Me.Panel2.Controls.Add(Me.txtTai2Avg)
        Me.Panel2.Controls.Add(Me.txtTai3Avg)
        Me.Panel2.Controls.Add(Me.txtTai4Avg)
        Me.Panel2.Controls.Add(Me.txtTai5Avg)
        Me.Panel2.Controls.Add(Me.txtTai6Avg)
        Me.Panel2.Controls.Add(Me.txtTai7Avg)
        Me.Panel2.Controls.Add(Me.txtTai8Avg)
        Me.Panel2.Controls.Add(Me.lblTai1Val)
        Me.Panel2.Controls.Add(Me.lblTai2Val)
        Me.Panel2.Controls.Add(Me.lblTai3Val)
        Me.Panel2.Controls.Add(Me.lblTai4Val)
        Me.Panel2.Controls.Add(Me.lblTai5Val)
        Me.Panel2.Controls.Add(Me.lblTai6Val)
        Me.Panel2.Controls.Add(Me.lblTai7Val)
        Me.Panel2.Controls.Add(Me.lblTai8Val)
        Me.Panel2.Controls.Add(Me.lblTaiVal)
        Me.Panel2.Controls.Add(Me.lblTaisou)
        Me.Panel2.Controls.Add(Me.Label71)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.Label43)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Controls.Add(Me.Label49)
        Me.Panel2.Controls.Add(Me.Label50)
        Me.Panel2.Controls.Add(Me.Label51)
        Me.Panel2.Controls.Add(Me.Label52)
        Me.Panel2.Controls.Add(Me.Label53)
        Me.Panel2.Controls.Add(Me.Label54)
        Me.Panel2.Controls.Add(Me.Label55)
        Me.Panel2.Controls.Add(Me.Label56)
        Me.Panel2.Controls.Add(Me.Label57)
        Me.Panel2.Controls.Add(Me.Label58)
        Me.Panel2.Controls.Add(Me.Label59)
        Me.Panel2.Controls.Add(Me.Label60)
        Me.Panel2.Controls.Add(Me.Label61)
        Me.Panel2.Controls.Add(Me.Label124)
        Me.Panel2.Controls.Add(Me.Label125)
        Me.Panel2.Controls.Add(Me.Label126)
        Me.Panel2.Controls.Add(Me.Label127)
        Me.Panel2.Controls.Add(Me.Label128)
        Me.Panel2.Controls.Add(Me.Label129)
        Me.Panel2.Controls.Add(Me.Label130)
        Me.Panel2.Controls.Add(Me.Label131)
        Me.Panel2.Controls.Add(Me.Label132)
        Me.Panel2.Controls.Add(Me.Label133)
        Me.Panel2.Controls.Add(Me.Label134)
        Me.Panel2.Controls.Add(Me.Label135)
        Me.Panel2.Controls.Add(Me.Label136)
        Me.Panel2.Controls.Add(Me.Label137)
        Me.Panel2.Controls.Add(Me.Label138)
        Me.Panel2.Controls.Add(Me.Label139)
        Me.Panel2.Controls.Add(Me.Label140)
        Me.Panel2.Controls.Add(Me.Label141)
        Me.Panel2.Controls.Add(Me.Label142)
        Me.Panel2.Controls.Add(Me.Label143)
        Me.Panel2.Controls.Add(Me.Label144)
        Me.Panel2.Controls.Add(Me.Label145)
        Me.Panel2.Controls.Add(Me.Label146)
        Me.Panel2.Controls.Add(Me.Label147)
        Me.Panel2.Controls.Add(Me.Label148)
        Me.Panel2.Controls.Add(Me.Label149)
        Me.Panel2.Controls.Add(Me.Label153)
        Me.Panel2.Controls.Add(Me.Label154)
        Me.Panel2.Controls.Add(Me.Label165)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.Label62)
        Me.Panel2.Controls.Add(Me.Label64)
        Me.Panel2.Controls.Add(Me.Label155)
        Me.Panel2.Controls.Add(Me.Label156)
        Me.Panel2.Controls.Add(Me.Label157)
        Me.Panel2.Controls.Add(Me.Label158)
        Me.Panel2.Controls.Add(Me.Label159)
        Me.Panel2.Controls.Add(Me.Label160)
        Me.Panel2.Controls.Add(Me.Label161)
        Me.Panel2.Controls.Add(Me.Label162)
        Me.Panel2.Controls.Add(Me.Label163)
        Me.Panel2.Controls.Add(Me.Label164)
        Me.Panel2.Controls.Add(Me.Label166)
        Me.Panel2.Controls.Add(Me.Label167)
        Me.Panel2.Controls.Add(Me.Label168)
        Me.Panel2.Controls.Add(Me.Label169)
        Me.Panel2.Controls.Add(Me.Label170)
        Me.Panel2.Controls.Add(Me.Label171)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(633, 520)
        Me.Panel2.TabIndex = 0
        '
        'txtTai8Avg
        '
        Me.txtTai8Avg.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTai8Avg.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.txtTai8Avg.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.NullReplace
        Me.txtTai8Avg.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.txtTai8Avg.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTai8Avg.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0.0", "", "", "-", "", "", "")
        Me.txtTai8Avg.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtTai8Avg.Enabled = False
        Me.txtTai8Avg.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtTai8Avg.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####.#", "", "", "-", "", "", "")
        Me.txtTai8Avg.HighlightText = True
        Me.txtTai8Avg.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTai8Avg.Location = New System.Drawing.Point(526, 408)
        Me.txtTai8Avg.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtTai8Avg.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai8Avg.MoveType = ComControl.ComNumber.遷移タイプ.enjo
        Me.txtTai8Avg.Name = "txtTai8Avg"
        Me.txtTai8Avg.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai8Avg.SingleBorderColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.txtTai8Avg.Size = New System.Drawing.Size(59, 25)
        Spin4.Enabled = False
        Me.txtTai8Avg.Spin = Spin4
        Me.txtTai8Avg.TabIndex = 1980
        Me.txtTai8Avg.TagSave = False
        Me.txtTai8Avg.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtTai8Avg.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTai8Avg.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTai8Avg.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtTai82
        '
        Me.txtTai82.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTai82.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.NullReplace
        Me.txtTai82.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtTai82.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtTai82.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtTai82.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtTai82.HighlightText = True
        Me.txtTai82.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTai82.Location = New System.Drawing.Point(429, 408)
        Me.txtTai82.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtTai82.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai82.MoveType = ComControl.ComNumber.遷移タイプ.enjo
        Me.txtTai82.Name = "txtTai82"
        Me.txtTai82.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai82.Size = New System.Drawing.Size(59, 25)
        Spin5.Enabled = False
        Me.txtTai82.Spin = Spin5
        Me.txtTai82.TabIndex = 16
        Me.txtTai82.TagSave = False
        Me.txtTai82.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtTai82.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTai82.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTai82.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtTai81
        '
        Me.txtTai81.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTai81.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.NullReplace
        Me.txtTai81.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtTai81.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtTai81.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtTai81.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtTai81.HighlightText = True
        Me.txtTai81.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTai81.Location = New System.Drawing.Point(271, 408)
        Me.txtTai81.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtTai81.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai81.MoveType = ComControl.ComNumber.遷移タイプ.enjo
        Me.txtTai81.Name = "txtTai81"
        Me.txtTai81.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai81.Size = New System.Drawing.Size(59, 25)
        Spin6.Enabled = False
        Me.txtTai81.Spin = Spin6
        Me.txtTai81.TabIndex = 15
        Me.txtTai81.TagSave = False
        Me.txtTai81.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtTai81.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTai81.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTai81.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtTai7Avg
        '
        Me.txtTai7Avg.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTai7Avg.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.txtTai7Avg.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.NullReplace
        Me.txtTai7Avg.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.txtTai7Avg.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTai7Avg.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtTai7Avg.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtTai7Avg.Enabled = False
        Me.txtTai7Avg.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtTai7Avg.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtTai7Avg.HighlightText = True
        Me.txtTai7Avg.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTai7Avg.Location = New System.Drawing.Point(526, 373)
        Me.txtTai7Avg.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtTai7Avg.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai7Avg.MoveType = ComControl.ComNumber.遷移タイプ.enjo
        Me.txtTai7Avg.Name = "txtTai7Avg"
        Me.txtTai7Avg.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai7Avg.SingleBorderColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.txtTai7Avg.Size = New System.Drawing.Size(59, 25)
        Spin7.Enabled = False
        Me.txtTai7Avg.Spin = Spin7
        Me.txtTai7Avg.TabIndex = 1979
        Me.txtTai7Avg.TagSave = False
        Me.txtTai7Avg.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtTai7Avg.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTai7Avg.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTai7Avg.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtTai72
        '
        Me.txtTai72.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTai72.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.NullReplace
        Me.txtTai72.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtTai72.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtTai72.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtTai72.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtTai72.HighlightText = True
        Me.txtTai72.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTai72.Location = New System.Drawing.Point(429, 373)
        Me.txtTai72.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtTai72.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai72.MoveType = ComControl.ComNumber.遷移タイプ.enjo
        Me.txtTai72.Name = "txtTai72"
        Me.txtTai72.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai72.Size = New System.Drawing.Size(59, 25)
        Spin8.Enabled = False
        Me.txtTai72.Spin = Spin8
        Me.txtTai72.TabIndex = 14
        Me.txtTai72.TagSave = False
        Me.txtTai72.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtTai72.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTai72.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTai72.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtTai71
        '
        Me.txtTai71.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTai71.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.NullReplace
        Me.txtTai71.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtTai71.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtTai71.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtTai71.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtTai71.HighlightText = True
        Me.txtTai71.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTai71.Location = New System.Drawing.Point(271, 373)
        Me.txtTai71.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtTai71.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai71.MoveType = ComControl.ComNumber.遷移タイプ.enjo
        Me.txtTai71.Name = "txtTai71"
        Me.txtTai71.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTai71.Size = New System.Drawing.Size(59, 25)
        Spin9.Enabled = False
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim Spin1 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin2 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin3 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin4 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin5 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin6 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        '
        'Label37
        '
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label37.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.Location = New System.Drawing.Point(265, 87)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(98, 36)
        Me.Label37.TabIndex = 1032
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label64
        '
        Me.Label64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label64.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label64.Location = New System.Drawing.Point(265, 157)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(98, 36)
        Me.Label64.TabIndex = 1033
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label38.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.Location = New System.Drawing.Point(265, 192)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(98, 36)
        Me.Label38.TabIndex = 1034
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label39.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.Location = New System.Drawing.Point(265, 297)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(98, 36)
        Me.Label39.TabIndex = 1035
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label62
        '
        Me.Label62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label62.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label62.Location = New System.Drawing.Point(265, 332)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(98, 36)
        Me.Label62.TabIndex = 1036
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label163
        '
        Me.Label163.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label163.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label163.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label163.Location = New System.Drawing.Point(9, 62)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(153, 26)
        Me.Label163.TabIndex = 1037
        Me.Label163.Text = "種目"
        Me.Label163.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label164
        '
        Me.Label164.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label164.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label164.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label164.Location = New System.Drawing.Point(161, 62)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(44, 26)
        Me.Label164.TabIndex = 1038
        Me.Label164.Text = "得点"
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label166
        '
        Me.Label166.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label166.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label166.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label166.Location = New System.Drawing.Point(204, 62)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(317, 26)
        Me.Label166.TabIndex = 1039
        Me.Label166.Text = "記録"
        Me.Label166.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label155
        '
        Me.Label155.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label155.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label155.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label155.Location = New System.Drawing.Point(9, 87)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(109, 106)
        Me.Label155.TabIndex = 1040
        Me.Label155.Text = "握力"
        Me.Label155.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label156
        '
        Me.Label156.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label156.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label156.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label156.Location = New System.Drawing.Point(117, 87)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(45, 36)
        Me.Label156.TabIndex = 1041
        Me.Label156.Text = "右"
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label157
        '
        Me.Label157.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label157.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label157.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label157.Location = New System.Drawing.Point(117, 122)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(45, 36)
        Me.Label157.TabIndex = 1042
        Me.Label157.Text = "左"
        Me.Label157.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label158
        '
        Me.Label158.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label158.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label158.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label158.Location = New System.Drawing.Point(9, 192)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(153, 36)
        Me.Label158.TabIndex = 1043
        Me.Label158.Text = "上体起こし"
        Me.Label158.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label159
        '
        Me.Label159.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label159.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label159.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label159.Location = New System.Drawing.Point(9, 227)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(153, 36)
        Me.Label159.TabIndex = 1044
        Me.Label159.Text = "長座体前屈"
        Me.Label159.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label160
        '
        Me.Label160.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label160.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label160.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label160.Location = New System.Drawing.Point(9, 262)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(153, 36)
        Me.Label160.TabIndex = 1045
        Me.Label160.Text = "反復横とび"
        Me.Label160.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label161
        '
        Me.Label161.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label161.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label161.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label161.Location = New System.Drawing.Point(9, 297)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(153, 36)
        Me.Label161.TabIndex = 1046
        Me.Label161.Text = "20mシャトルラン"
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label162
        '
        Me.Label162.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label162.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label162.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label162.Location = New System.Drawing.Point(9, 332)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(153, 36)
        Me.Label162.TabIndex = 1047
        Me.Label162.Text = "50m走"
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label167
        '
        Me.Label167.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label167.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label167.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label167.Location = New System.Drawing.Point(204, 87)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(62, 36)
        Me.Label167.TabIndex = 1048
        Me.Label167.Text = "１回目"
        Me.Label167.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label168
        '
        Me.Label168.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label168.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label168.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label168.Location = New System.Drawing.Point(362, 87)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(62, 36)
        Me.Label168.TabIndex = 1049
        Me.Label168.Text = "２回目"
        Me.Label168.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label169
        '
        Me.Label169.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label169.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label169.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label169.Location = New System.Drawing.Point(204, 122)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(62, 36)
        Me.Label169.TabIndex = 1050
        Me.Label169.Text = "１回目"
        Me.Label169.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label170
        '
        Me.Label170.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label170.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label170.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label170.Location = New System.Drawing.Point(362, 122)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(62, 36)
        Me.Label170.TabIndex = 1051
        Me.Label170.Text = "２回目"
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label171
        '
        Me.Label171.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label171.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label171.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label171.Location = New System.Drawing.Point(9, 475)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(153, 36)
        Me.Label171.TabIndex = 1052
        Me.Label171.Text = "得点合計"
        Me.Label171.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(420, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(80, 21)
        Me.Label25.TabIndex = 1053
        Me.Label25.Text = "測定日"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label72
        '
        Me.Label72.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label72.Location = New System.Drawing.Point(500, 10)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(70, 21)
        Me.Label72.TabIndex = 1054
        Me.Label72.Text = "（西暦）"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSinnen
        '
        Me.txtSinnen.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSinnen.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.EmptyString
        Me.txtSinnen.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtSinnen.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtSinnen.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSinnen.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtSinnen.HighlightText = True
        Me.txtSinnen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSinnen.Location = New System.Drawing.Point(580, 7)
        Me.txtSinnen.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtSinnen.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSinnen.MoveType = ComControl.ComNumber.遷移タイプ.数値
        Me.txtSinnen.Name = "txtSinnen"
        Me.txtSinnen.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSinnen.Size = New System.Drawing.Size(39, 26)
        Spin1.Enabled = False
        Me.txtSinnen.Spin = Spin1
        Me.txtSinnen.TabIndex = 1
        Me.txtSinnen.TagSave = False
        Me.txtSinnen.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtSinnen.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtSinnen.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtSinnen.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'Label152
        '
        Me.Label152.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label152.Location = New System.Drawing.Point(620, 8)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(24, 24)
        Me.Label152.TabIndex = 1055
        Me.Label152.Text = "年"
        Me.Label152.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSintuki
        '
        Me.txtSintuki.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSintuki.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.EmptyString
        Me.txtSintuki.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtSintuki.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtSintuki.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSintuki.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtSintuki.HighlightText = True
        Me.txtSintuki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSintuki.Location = New System.Drawing.Point(648, 7)
        Me.txtSintuki.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.txtSintuki.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSintuki.MoveType = ComControl.ComNumber.遷移タイプ.数値
        Me.txtSintuki.Name = "txtSintuki"
        Me.txtSintuki.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSintuki.Size = New System.Drawing.Size(30, 26)
        Spin2.Enabled = False
        Me.txtSintuki.Spin = Spin2
        Me.txtSintuki.TabIndex = 2
        Me.txtSintuki.TagSave = False
        Me.txtSintuki.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtSintuki.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtSintuki.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSintuki.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'Label151
        '
        Me.Label151.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label151.Location = New System.Drawing.Point(679, 8)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(24, 24)
        Me.Label151.TabIndex = 1056
        Me.Label151.Text = "月"
        Me.Label151.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSinhi
        '
        Me.txtSinhi.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSinhi.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.EmptyString
        Me.txtSinhi.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtSinhi.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtSinhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSinhi.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtSinhi.HighlightText = True
        Me.txtSinhi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSinhi.Location = New System.Drawing.Point(705, 7)
        Me.txtSinhi.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.txtSinhi.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSinhi.MoveType = ComControl.ComNumber.遷移タイプ.数値
        Me.txtSinhi.Name = "txtSinhi"
        Me.txtSinhi.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSinhi.Size = New System.Drawing.Size(30, 26)
        Spin3.Enabled = False
        Me.txtSinhi.Spin = Spin3
        Me.txtSinhi.TabIndex = 3
        Me.txtSinhi.TagSave = False
        Me.txtSinhi.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtSinhi.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtSinhi.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSinhi.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'Label150
        '
        Me.Label150.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label150.Location = New System.Drawing.Point(736, 8)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(24, 24)
        Me.Label150.TabIndex = 1057
        Me.Label150.Text = "日"
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTainen
        '
        Me.txtTainen.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTainen.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.EmptyString
        Me.txtTainen.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtTainen.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtTainen.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTainen.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtTainen.HighlightText = True
        Me.txtTainen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTainen.Location = New System.Drawing.Point(580, 7)
        Me.txtTainen.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtTainen.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTainen.MoveType = ComControl.ComNumber.遷移タイプ.数値
        Me.txtTainen.Name = "txtTainen"
        Me.txtTainen.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTainen.Size = New System.Drawing.Size(39, 26)
        Spin4.Enabled = False
        Me.txtTainen.Spin = Spin4
        Me.txtTainen.TabIndex = 4
        Me.txtTainen.TagSave = False
        Me.txtTainen.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtTainen.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTainen.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtTainen.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtTaituki
        '
        Me.txtTaituki.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTaituki.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.EmptyString
        Me.txtTaituki.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtTaituki.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtTaituki.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTaituki.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtTaituki.HighlightText = True
        Me.txtTaituki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTaituki.Location = New System.Drawing.Point(648, 7)
        Me.txtTaituki.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.txtTaituki.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTaituki.MoveType = ComControl.ComNumber.遷移タイプ.数値
        Me.txtTaituki.Name = "txtTaituki"
        Me.txtTaituki.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTaituki.Size = New System.Drawing.Size(30, 26)
        Spin5.Enabled = False
        Me.txtTaituki.Spin = Spin5
        Me.txtTaituki.TabIndex = 5
        Me.txtTaituki.TagSave = False
        Me.txtTaituki.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtTaituki.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTaituki.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTaituki.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtTaihi
        '
        Me.txtTaihi.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTaihi.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.EmptyString
        Me.txtTaihi.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtTaihi.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtTaihi.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTaihi.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtTaihi.HighlightText = True
        Me.txtTaihi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTaihi.Location = New System.Drawing.Point(705, 7)
        Me.txtTaihi.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.txtTaihi.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTaihi.MoveType = ComControl.ComNumber.遷移タイプ.数値
        Me.txtTaihi.Name = "txtTaihi"
        Me.txtTaihi.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTaihi.Size = New System.Drawing.Size(30, 26)
        Spin6.Enabled = False
        Me.txtTaihi.Spin = Spin6
        Me.txtTaihi.TabIndex = 6
        Me.txtTaihi.TagSave = False
        Me.txtTaihi.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtTaihi.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTaihi.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTaihi.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.ArrangeValue = 2
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel1.Controls.Add(Me.Label75)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label74)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label73)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label68)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label69)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label70)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(212, 163)
        Me.ComHimaSubPanel1.TabIndex = 9
        Me.ComHimaSubPanel1.Title = "聴力の入力方法の説明"
        Me.ComHimaSubPanel1.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.青
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label75.Location = New System.Drawing.Point(95, 141)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(105, 13)
        Me.Label75.TabIndex = 11
        Me.Label75.Text = "ごとに切り替え"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label74.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label74.Location = New System.Drawing.Point(20, 100)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(52, 21)
        Me.Label74.TabIndex = 10
        Me.Label74.Text = "マウス"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(20, 38)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(80, 21)
        Me.Label73.TabIndex = 9
        Me.Label73.Text = "キーボード"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label68.Location = New System.Drawing.Point(20, 125)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(182, 13)
        Me.Label68.TabIndex = 8
        Me.Label68.Text = "「○/△」→マウスクリック"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label69.Location = New System.Drawing.Point(20, 78)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(98, 13)
        Me.Label69.TabIndex = 7
        Me.Label69.Text = "「△」→Xキー"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label70.Location = New System.Drawing.Point(20, 63)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(98, 13)
        Me.Label70.TabIndex = 6
        Me.Label70.Text = "「○」→Zキー"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.ImageName = "クリア"
        Me.btnClear.Location = New System.Drawing.Point(14, 174)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(185, 33)
        Me.btnClear.TabIndex = 10
        '
        'btnAllInput
        '
        Me.btnAllInput.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInput.ImageName = "B_一括入力"
        Me.btnAllInput.Location = New System.Drawing.Point(14, 214)
        Me.btnAllInput.Name = "btnAllInput"
        Me.btnAllInput.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInput.TabIndex = 11
        '
        'btnHyokaFnc
        '
        Me.btnHyokaFnc.BackColor = System.Drawing.Color.Transparent
        Me.btnHyokaFnc.ImageName = "B_総合評価の設定"
        Me.btnHyokaFnc.Location = New System.Drawing.Point(14, 254)
        Me.btnHyokaFnc.Name = "btnHyokaFnc"
        Me.btnHyokaFnc.Size = New System.Drawing.Size(185, 33)
        Me.btnHyokaFnc.TabIndex = 12
        '
        'F_JidouBody
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.EXCELボタン = True
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.フォーム
        Me.MenuNo = ComShare.CS.clsCst.メニューNO._25_身体体力の記録
        Me.Name = "F_JidouBody"
        Me.Title = "身体＆体力の記録"
        Me.UNDOREDO使用 = True
        Me.UNDOREDO対象タブ = Me.TabControl1
        テンキー使用 = True
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.プレビュー
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.パネル
        Me.pnlRight.ResumeLayout(False)
        Me.pnlFill.ResumeLayout(False)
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
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlJidoInfo.ResumeLayout(False)
        CType(Me.txtSeihi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSeituki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSeinen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEyeB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEyeL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEyeR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEarB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEarL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEarR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtZako, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai8Avg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai82, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai81, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai7Avg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai72, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai6Avg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai5Avg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai4Avg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai3Avg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai2Avg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai1Avg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai1LAvg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai1RAvg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai12L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai12R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai11L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTai11R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSinhi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSintuki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSinnen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTaihi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTaituki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTainen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#Region "Windows フォーム デザイナーで必要です。"
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents Label155 As System.Windows.Forms.Label
    Friend WithEvents Label156 As System.Windows.Forms.Label
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents Label158 As System.Windows.Forms.Label
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents Label169 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents lblAge1 As System.Windows.Forms.Label
    Friend WithEvents lblAge2 As System.Windows.Forms.Label
    Friend WithEvents lblTai1Val As System.Windows.Forms.Label
    Friend WithEvents lblTai2Val As System.Windows.Forms.Label
    Friend WithEvents lblTai3Val As System.Windows.Forms.Label
    Friend WithEvents lblTai4Val As System.Windows.Forms.Label
    Friend WithEvents lblTai5Val As System.Windows.Forms.Label
    Friend WithEvents lblTai6Val As System.Windows.Forms.Label
    Friend WithEvents lblTai7Val As System.Windows.Forms.Label
    Friend WithEvents lblTai8Val As System.Windows.Forms.Label
    Friend WithEvents lblTaiVal As System.Windows.Forms.Label
    Friend WithEvents lblTaisou As System.Windows.Forms.Label
#End Region

End Class
