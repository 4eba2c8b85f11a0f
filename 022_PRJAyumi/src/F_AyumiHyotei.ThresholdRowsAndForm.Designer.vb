Partial Class F_AyumiHyotei
    Inherits ComControl.ComHimaSubFormA

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()

        Dim LineBorder212 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType33 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder213 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType34 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder214 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder215 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType35 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder216 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType36 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder217 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType37 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder218 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType38 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder219 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder220 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType39 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder221 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType40 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder222 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType41 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder169 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType42 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder170 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder171 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType43 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder172 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType44 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder173 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType45 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder174 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType46 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder175 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder176 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType47 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder177 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType48 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder178 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType49 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder93 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType50 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AyumiHyotei))
        Dim location1 As System.Drawing.Point
        Dim size1 As System.Drawing.Size
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 3).Border = LineBorder212
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 3).CellType = NumberCellType33
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 4).Border = LineBorder213
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 4).CellType = NumberCellType34
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 4).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 0).Border = LineBorder214
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 0).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 1).Border = LineBorder215
        NumberCellType35.DecimalPlaces = 1
        NumberCellType35.MaximumValue = 3.0R
        NumberCellType35.MinimumValue = 0.0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 1).CellType = NumberCellType35
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 1).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 2).Border = LineBorder216
        NumberCellType36.DecimalPlaces = 1
        NumberCellType36.MaximumValue = 3.0R
        NumberCellType36.MinimumValue = 0.0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 2).CellType = NumberCellType36
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 2).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 2).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 3).Border = LineBorder217
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 3).CellType = NumberCellType37
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 4).Border = LineBorder218
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 4).CellType = NumberCellType38
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 4).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(7, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 0).Border = LineBorder219
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 0).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 1).Border = LineBorder220
        NumberCellType39.DecimalPlaces = 1
        NumberCellType39.MaximumValue = 3.0R
        NumberCellType39.MinimumValue = 0.0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 1).CellType = NumberCellType39
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 1).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 2).Border = LineBorder221
        NumberCellType40.DecimalPlaces = 1
        NumberCellType40.MaximumValue = 3.0R
        NumberCellType40.MinimumValue = 0.0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 2).CellType = NumberCellType40
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 2).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 2).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 3).Border = LineBorder222
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 3).CellType = NumberCellType41
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 4).Border = LineBorder169
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 4).CellType = NumberCellType42
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 4).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(8, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 0).Border = LineBorder170
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 0).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 1).Border = LineBorder171
        NumberCellType43.DecimalPlaces = 1
        NumberCellType43.MaximumValue = 3.0R
        NumberCellType43.MinimumValue = 0.0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 1).CellType = NumberCellType43
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 1).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 2).Border = LineBorder172
        NumberCellType44.DecimalPlaces = 1
        NumberCellType44.MaximumValue = 3.0R
        NumberCellType44.MinimumValue = 0.0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 2).CellType = NumberCellType44
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 2).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 2).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 3).Border = LineBorder173
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 3).CellType = NumberCellType45
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 4).Border = LineBorder174
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 4).CellType = NumberCellType46
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 4).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(9, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 0).Border = LineBorder175
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 0).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 1).Border = LineBorder176
        NumberCellType47.DecimalPlaces = 1
        NumberCellType47.MaximumValue = 3.0R
        NumberCellType47.MinimumValue = 0.0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 1).CellType = NumberCellType47
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 1).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 2).Border = LineBorder177
        NumberCellType48.DecimalPlaces = 1
        NumberCellType48.MaximumValue = 3.0R
        NumberCellType48.MinimumValue = 0.0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 2).CellType = NumberCellType48
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 2).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 2).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 3).Border = LineBorder178
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 3).CellType = NumberCellType49
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 4).Border = LineBorder93
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 4).CellType = NumberCellType50
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 4).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(10, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadHyo_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadHyo_Sheet1.FrozenColumnCount = 1
        Me.FpSpreadHyo_Sheet1.FrozenRowCount = 1
        CType(Me.FpSpreadHyo_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.FpSpreadHyo_Sheet1.RowHeader.Visible = False
        Me.FpSpreadHyo_Sheet1.Rows.Get(0).Height = 25.0!
        Me.FpSpreadHyo_Sheet1.Rows.Get(1).Height = 25.0!
        Me.FpSpreadHyo_Sheet1.Rows.Get(2).Height = 25.0!
        Me.FpSpreadHyo_Sheet1.Rows.Get(3).Height = 25.0!
        Me.FpSpreadHyo_Sheet1.Rows.Get(4).Height = 25.0!
        Me.FpSpreadHyo_Sheet1.Rows.Get(5).Height = 25.0!
        Me.FpSpreadHyo_Sheet1.Rows.Get(6).Height = 25.0!
        Me.FpSpreadHyo_Sheet1.Rows.Get(7).Height = 25.0!
        Me.FpSpreadHyo_Sheet1.Rows.Get(8).Height = 25.0!
        Me.FpSpreadHyo_Sheet1.Rows.Get(9).Height = 25.0!
        Me.FpSpreadHyo_Sheet1.Rows.Get(10).Height = 25.0!
        Me.FpSpreadHyo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        location1 = New System.Drawing.Point(20, 69)
        Me.Label1.Location = location1
        Me.Label1.Name = "Label1"
        size1 = New System.Drawing.Size(546, 13)
        Me.Label1.Size = size1
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "（各観点の評価をA=3点,B=2点,C=1点に換算して、その平均点で評定を算出します。）"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdbHyotei2
        '
        Me.rdbHyotei2.AutoSize = True
        Me.rdbHyotei2.CausesValidation = False
        Me.rdbHyotei2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        location1 = New System.Drawing.Point(20, 41)
        Me.rdbHyotei2.Location = location1
        Me.rdbHyotei2.Name = "rdbHyotei2"
        size1 = New System.Drawing.Size(89, 19)
        Me.rdbHyotei2.Size = size1
        Me.rdbHyotei2.TabIndex = 1
        Me.rdbHyotei2.Text = "自動計算"
        Me.rdbHyotei2.UseVisualStyleBackColor = True
        '
        'rdbHyotei1
        '
        Me.rdbHyotei1.AutoSize = True
        Me.rdbHyotei1.CausesValidation = False
        Me.rdbHyotei1.Checked = True
        Me.rdbHyotei1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        location1 = New System.Drawing.Point(20, 13)
        Me.rdbHyotei1.Location = location1
        Me.rdbHyotei1.Name = "rdbHyotei1"
        size1 = New System.Drawing.Size(73, 19)
        Me.rdbHyotei1.Size = size1
        Me.rdbHyotei1.TabIndex = 0
        Me.rdbHyotei1.TabStop = True
        Me.rdbHyotei1.Text = "手入力"
        Me.rdbHyotei1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        location1 = New System.Drawing.Point(111, 16)
        Me.Label5.Location = location1
        Me.Label5.Name = "Label5"
        size1 = New System.Drawing.Size(175, 13)
        Me.Label5.Size = size1
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "（評定を直接入力します）"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMsg4
        '
        Me.lblMsg4.AutoSize = True
        Me.lblMsg4.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        location1 = New System.Drawing.Point(164, 458)
        Me.lblMsg4.Location = location1
        Me.lblMsg4.Name = "lblMsg4"
        size1 = New System.Drawing.Size(63, 13)
        Me.lblMsg4.Size = size1
        Me.lblMsg4.TabIndex = 2007
        Me.lblMsg4.Text = "(点以上)"
        Me.lblMsg4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMsg5
        '
        Me.lblMsg5.AutoSize = True
        Me.lblMsg5.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        location1 = New System.Drawing.Point(162, 483)
        Me.lblMsg5.Location = location1
        Me.lblMsg5.Name = "lblMsg5"
        size1 = New System.Drawing.Size(63, 13)
        Me.lblMsg5.Size = size1
        Me.lblMsg5.TabIndex = 2007
        Me.lblMsg5.Text = "(点以上)"
        Me.lblMsg5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F_AyumiHyotei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        size1 = New System.Drawing.Size(606, 621)
        Me.ClientSize = size1
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFnc)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_AyumiHyotei"
        Me.Text = "評定の設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.Gray
        Me.TitleString = "評定の設定"
        Me.Controls.SetChildIndex(Me.pnlFnc, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlFnc.ResumeLayout(False)
        Me.pnlFnc.PerformLayout()
        Me.TabCtl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.FpSpreadSub1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadSub1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.FpSpreadSub2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadSub2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.FpSpreadSub3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadSub3_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.FpSpreadSub4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadSub4_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.FpSpreadSub5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadSub5_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.FpSpreadSub6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadSub6_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        CType(Me.FpSpreadSub7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadSub7_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        CType(Me.FpSpreadSub8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadSub8_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        CType(Me.FpSpreadSub9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadSub9_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        CType(Me.FpSpreadSub10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadSub10_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadHyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadHyo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
