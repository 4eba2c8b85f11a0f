Partial Class F_CLASS
    Inherits ComControl.ComHimaSubFormA

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()

        Dim CheckBoxCellType106 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder135 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder136 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType95 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder137 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim CheckBoxCellType107 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder138 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder139 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType96 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder140 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim CheckBoxCellType108 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder141 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder142 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim TextCellType97 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder143 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder144 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim CheckBoxCellType109 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder145 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder146 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType98 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder147 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim CheckBoxCellType110 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder148 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder149 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType99 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder150 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim CheckBoxCellType111 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder151 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder152 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType100 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder153 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim CheckBoxCellType112 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder154 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder155 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType101 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder156 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim CheckBoxCellType113 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder157 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder158 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType102 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder159 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim CheckBoxCellType114 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder160 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder161 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim TextCellType103 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder162 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder163 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim CheckBoxCellType115 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder164 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder165 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType104 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder166 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim CheckBoxCellType116 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder167 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder168 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType105 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder169 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim CheckBoxCellType117 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder170 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder171 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType106 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder172 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim CheckBoxCellType118 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder173 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder174 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType107 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder175 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim CheckBoxCellType119 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder176 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder177 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType108 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder178 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim CheckBoxCellType120 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComplexBorder179 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder180 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim TextCellType109 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_CLASS))
        Me.FpSpread1_Sheet1.Cells.Get(17, 10).CellType = CheckBoxCellType106
        Me.FpSpread1_Sheet1.Cells.Get(17, 10).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(17, 10).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 11).Border = ComplexBorder135
        Me.FpSpread1_Sheet1.Cells.Get(17, 11).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 12).Border = ComplexBorder136
        Me.FpSpread1_Sheet1.Cells.Get(17, 12).CellType = TextCellType95
        Me.FpSpread1_Sheet1.Cells.Get(17, 12).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 12).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 13).Border = ComplexBorder137
        Me.FpSpread1_Sheet1.Cells.Get(17, 13).CellType = CheckBoxCellType107
        Me.FpSpread1_Sheet1.Cells.Get(17, 13).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(17, 13).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 14).Border = ComplexBorder138
        Me.FpSpread1_Sheet1.Cells.Get(17, 14).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 15).Border = ComplexBorder139
        Me.FpSpread1_Sheet1.Cells.Get(17, 15).CellType = TextCellType96
        Me.FpSpread1_Sheet1.Cells.Get(17, 15).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 15).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 16).Border = ComplexBorder140
        Me.FpSpread1_Sheet1.Cells.Get(17, 16).CellType = CheckBoxCellType108
        Me.FpSpread1_Sheet1.Cells.Get(17, 16).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(17, 16).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 17).Border = ComplexBorder141
        Me.FpSpread1_Sheet1.Cells.Get(17, 17).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 18).Border = ComplexBorder142
        Me.FpSpread1_Sheet1.Cells.Get(17, 18).CellType = TextCellType97
        Me.FpSpread1_Sheet1.Cells.Get(17, 18).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 18).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).Border = ComplexBorder143
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).Value = "体育"
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 1).Border = ComplexBorder144
        Me.FpSpread1_Sheet1.Cells.Get(18, 1).CellType = CheckBoxCellType109
        Me.FpSpread1_Sheet1.Cells.Get(18, 1).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(18, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 2).Border = ComplexBorder145
        Me.FpSpread1_Sheet1.Cells.Get(18, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 3).Border = ComplexBorder146
        Me.FpSpread1_Sheet1.Cells.Get(18, 3).CellType = TextCellType98
        Me.FpSpread1_Sheet1.Cells.Get(18, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 4).Border = ComplexBorder147
        Me.FpSpread1_Sheet1.Cells.Get(18, 4).CellType = CheckBoxCellType110
        Me.FpSpread1_Sheet1.Cells.Get(18, 4).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(18, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 5).Border = ComplexBorder148
        Me.FpSpread1_Sheet1.Cells.Get(18, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 6).Border = ComplexBorder149
        Me.FpSpread1_Sheet1.Cells.Get(18, 6).CellType = TextCellType99
        Me.FpSpread1_Sheet1.Cells.Get(18, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 6).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).Border = ComplexBorder150
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).CellType = CheckBoxCellType111
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 8).Border = ComplexBorder151
        Me.FpSpread1_Sheet1.Cells.Get(18, 8).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 9).Border = ComplexBorder152
        Me.FpSpread1_Sheet1.Cells.Get(18, 9).CellType = TextCellType100
        Me.FpSpread1_Sheet1.Cells.Get(18, 9).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 9).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 10).Border = ComplexBorder153
        Me.FpSpread1_Sheet1.Cells.Get(18, 10).CellType = CheckBoxCellType112
        Me.FpSpread1_Sheet1.Cells.Get(18, 10).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(18, 10).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 11).Border = ComplexBorder154
        Me.FpSpread1_Sheet1.Cells.Get(18, 11).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 12).Border = ComplexBorder155
        Me.FpSpread1_Sheet1.Cells.Get(18, 12).CellType = TextCellType101
        Me.FpSpread1_Sheet1.Cells.Get(18, 12).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 12).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 13).Border = ComplexBorder156
        Me.FpSpread1_Sheet1.Cells.Get(18, 13).CellType = CheckBoxCellType113
        Me.FpSpread1_Sheet1.Cells.Get(18, 13).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(18, 13).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 14).Border = ComplexBorder157
        Me.FpSpread1_Sheet1.Cells.Get(18, 14).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 15).Border = ComplexBorder158
        Me.FpSpread1_Sheet1.Cells.Get(18, 15).CellType = TextCellType102
        Me.FpSpread1_Sheet1.Cells.Get(18, 15).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 15).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 16).Border = ComplexBorder159
        Me.FpSpread1_Sheet1.Cells.Get(18, 16).CellType = CheckBoxCellType114
        Me.FpSpread1_Sheet1.Cells.Get(18, 16).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(18, 16).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 17).Border = ComplexBorder160
        Me.FpSpread1_Sheet1.Cells.Get(18, 17).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 18).Border = ComplexBorder161
        Me.FpSpread1_Sheet1.Cells.Get(18, 18).CellType = TextCellType103
        Me.FpSpread1_Sheet1.Cells.Get(18, 18).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 18).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(19, 0).Border = ComplexBorder162
        Me.FpSpread1_Sheet1.Cells.Get(19, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpread1_Sheet1.Cells.Get(19, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(19, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(19, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(19, 0).Value = "外国語"
        Me.FpSpread1_Sheet1.Cells.Get(19, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 1).Border = ComplexBorder163
        Me.FpSpread1_Sheet1.Cells.Get(19, 1).CellType = CheckBoxCellType115
        Me.FpSpread1_Sheet1.Cells.Get(19, 1).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(19, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 2).Border = ComplexBorder164
        Me.FpSpread1_Sheet1.Cells.Get(19, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 3).Border = ComplexBorder165
        Me.FpSpread1_Sheet1.Cells.Get(19, 3).CellType = TextCellType104
        Me.FpSpread1_Sheet1.Cells.Get(19, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(19, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 4).Border = ComplexBorder166
        Me.FpSpread1_Sheet1.Cells.Get(19, 4).CellType = CheckBoxCellType116
        Me.FpSpread1_Sheet1.Cells.Get(19, 4).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(19, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 5).Border = ComplexBorder167
        Me.FpSpread1_Sheet1.Cells.Get(19, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 6).Border = ComplexBorder168
        Me.FpSpread1_Sheet1.Cells.Get(19, 6).CellType = TextCellType105
        Me.FpSpread1_Sheet1.Cells.Get(19, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 6).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(19, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 7).Border = ComplexBorder169
        Me.FpSpread1_Sheet1.Cells.Get(19, 7).CellType = CheckBoxCellType117
        Me.FpSpread1_Sheet1.Cells.Get(19, 7).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(19, 7).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 8).Border = ComplexBorder170
        Me.FpSpread1_Sheet1.Cells.Get(19, 8).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 9).Border = ComplexBorder171
        Me.FpSpread1_Sheet1.Cells.Get(19, 9).CellType = TextCellType106
        Me.FpSpread1_Sheet1.Cells.Get(19, 9).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 9).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(19, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 10).Border = ComplexBorder172
        Me.FpSpread1_Sheet1.Cells.Get(19, 10).CellType = CheckBoxCellType118
        Me.FpSpread1_Sheet1.Cells.Get(19, 10).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(19, 10).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 11).Border = ComplexBorder173
        Me.FpSpread1_Sheet1.Cells.Get(19, 11).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 12).Border = ComplexBorder174
        Me.FpSpread1_Sheet1.Cells.Get(19, 12).CellType = TextCellType107
        Me.FpSpread1_Sheet1.Cells.Get(19, 12).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 12).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(19, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 13).Border = ComplexBorder175
        Me.FpSpread1_Sheet1.Cells.Get(19, 13).CellType = CheckBoxCellType119
        Me.FpSpread1_Sheet1.Cells.Get(19, 13).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(19, 13).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 14).Border = ComplexBorder176
        Me.FpSpread1_Sheet1.Cells.Get(19, 14).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 15).Border = ComplexBorder177
        Me.FpSpread1_Sheet1.Cells.Get(19, 15).CellType = TextCellType108
        Me.FpSpread1_Sheet1.Cells.Get(19, 15).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 15).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(19, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 16).Border = ComplexBorder178
        Me.FpSpread1_Sheet1.Cells.Get(19, 16).CellType = CheckBoxCellType120
        Me.FpSpread1_Sheet1.Cells.Get(19, 16).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(19, 16).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 17).Border = ComplexBorder179
        Me.FpSpread1_Sheet1.Cells.Get(19, 17).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 18).Border = ComplexBorder180
        Me.FpSpread1_Sheet1.Cells.Get(19, 18).CellType = TextCellType109
        Me.FpSpread1_Sheet1.Cells.Get(19, 18).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(19, 18).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(19, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 66.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 24.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 130.0!
        Me.FpSpread1_Sheet1.Columns.Get(3).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(4).Width = 24.0!
        Me.FpSpread1_Sheet1.Columns.Get(5).Width = 130.0!
        Me.FpSpread1_Sheet1.Columns.Get(6).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(7).Width = 24.0!
        Me.FpSpread1_Sheet1.Columns.Get(8).Width = 130.0!
        Me.FpSpread1_Sheet1.Columns.Get(9).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(10).Width = 24.0!
        Me.FpSpread1_Sheet1.Columns.Get(11).Width = 130.0!
        Me.FpSpread1_Sheet1.Columns.Get(12).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(13).Width = 24.0!
        Me.FpSpread1_Sheet1.Columns.Get(14).Width = 130.0!
        Me.FpSpread1_Sheet1.Columns.Get(15).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(16).Width = 24.0!
        Me.FpSpread1_Sheet1.Columns.Get(17).Width = 130.0!
        Me.FpSpread1_Sheet1.Columns.Get(18).Visible = False
        Me.FpSpread1_Sheet1.FrozenColumnCount = 1
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblMsg2
        '
        Me.lblMsg2.AutoSize = True
        Me.lblMsg2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsg2.Location = New System.Drawing.Point(19, 100)
        Me.lblMsg2.Name = "lblMsg2"
        Me.lblMsg2.Size = New System.Drawing.Size(311, 15)
        Me.lblMsg2.TabIndex = 3
        Me.lblMsg2.Text = "③クラス名と教科の選択をしてください。"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkNen6)
        Me.Panel2.Controls.Add(Me.chkNen5)
        Me.Panel2.Controls.Add(Me.chkNen4)
        Me.Panel2.Controls.Add(Me.chkNen3)
        Me.Panel2.Controls.Add(Me.chkNen2)
        Me.Panel2.Controls.Add(Me.chkNen1)
        Me.Panel2.Location = New System.Drawing.Point(42, 43)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(443, 39)
        Me.Panel2.TabIndex = 0
        '
        'chkNen6
        '
        Me.chkNen6.AutoSize = True
        Me.chkNen6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNen6.Location = New System.Drawing.Point(372, 10)
        Me.chkNen6.MoveType = ComControl.ComCheckBox.遷移タイプ.Enter
        Me.chkNen6.Name = "chkNen6"
        Me.chkNen6.Size = New System.Drawing.Size(54, 17)
        Me.chkNen6.TabIndex = 5
        Me.chkNen6.Text = "６年"
        Me.chkNen6.UseVisualStyleBackColor = True
        '
        'chkNen5
        '
        Me.chkNen5.AutoSize = True
        Me.chkNen5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNen5.Location = New System.Drawing.Point(302, 10)
        Me.chkNen5.MoveType = ComControl.ComCheckBox.遷移タイプ.Enter
        Me.chkNen5.Name = "chkNen5"
        Me.chkNen5.Size = New System.Drawing.Size(54, 17)
        Me.chkNen5.TabIndex = 4
        Me.chkNen5.Text = "５年"
        Me.chkNen5.UseVisualStyleBackColor = True
        '
        'chkNen4
        '
        Me.chkNen4.AutoSize = True
        Me.chkNen4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNen4.Location = New System.Drawing.Point(232, 10)
        Me.chkNen4.MoveType = ComControl.ComCheckBox.遷移タイプ.Enter
        Me.chkNen4.Name = "chkNen4"
        Me.chkNen4.Size = New System.Drawing.Size(54, 17)
        Me.chkNen4.TabIndex = 3
        Me.chkNen4.Text = "４年"
        Me.chkNen4.UseVisualStyleBackColor = True
        '
        'chkNen3
        '
        Me.chkNen3.AutoSize = True
        Me.chkNen3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNen3.Location = New System.Drawing.Point(162, 10)
        Me.chkNen3.MoveType = ComControl.ComCheckBox.遷移タイプ.Enter
        Me.chkNen3.Name = "chkNen3"
        Me.chkNen3.Size = New System.Drawing.Size(54, 17)
        Me.chkNen3.TabIndex = 2
        Me.chkNen3.Text = "３年"
        Me.chkNen3.UseVisualStyleBackColor = True
        '
        'chkNen2
        '
        Me.chkNen2.AutoSize = True
        Me.chkNen2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNen2.Location = New System.Drawing.Point(92, 10)
        Me.chkNen2.MoveType = ComControl.ComCheckBox.遷移タイプ.Enter
        Me.chkNen2.Name = "chkNen2"
        Me.chkNen2.Size = New System.Drawing.Size(54, 17)
        Me.chkNen2.TabIndex = 1
        Me.chkNen2.Text = "２年"
        Me.chkNen2.UseVisualStyleBackColor = True
        '
        'chkNen1
        '
        Me.chkNen1.AutoSize = True
        Me.chkNen1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNen1.Location = New System.Drawing.Point(22, 10)
        Me.chkNen1.MoveType = ComControl.ComCheckBox.遷移タイプ.Enter
        Me.chkNen1.Name = "chkNen1"
        Me.chkNen1.Size = New System.Drawing.Size(54, 17)
        Me.chkNen1.TabIndex = 0
        Me.chkNen1.Text = "１年"
        Me.chkNen1.UseVisualStyleBackColor = True
        '
        'lblMsg1
        '
        Me.lblMsg1.AutoSize = True
        Me.lblMsg1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsg1.Location = New System.Drawing.Point(19, 13)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(279, 15)
        Me.lblMsg1.TabIndex = 1
        Me.lblMsg1.Text = "②登録する学年を選択してください。"
        '
        'pnlGakisei
        '
        Me.pnlGakisei.BackColor = System.Drawing.Color.Transparent
        Me.pnlGakisei.Controls.Add(Me.pan2)
        Me.pnlGakisei.Controls.Add(Me.Label12)
        Me.pnlGakisei.Controls.Add(Me.Label7)
        Me.pnlGakisei.Location = New System.Drawing.Point(5, 93)
        Me.pnlGakisei.Name = "pnlGakisei"
        Me.pnlGakisei.Size = New System.Drawing.Size(572, 87)
        Me.pnlGakisei.TabIndex = 1
        '
        'pan2
        '
        Me.pan2.BackColor = System.Drawing.Color.White
        Me.pan2.Controls.Add(Me.rdbGakisei3)
        Me.pan2.Controls.Add(Me.rdbGakisei2)
        Me.pan2.Controls.Add(Me.rdbGakisei1)
        Me.pan2.ForeColor = System.Drawing.Color.Black
        Me.pan2.Location = New System.Drawing.Point(22, 37)
        Me.pan2.Name = "pan2"
        Me.pan2.Size = New System.Drawing.Size(529, 36)
        Me.pan2.TabIndex = 0
        '
        'rdbGakisei3
        '
        Me.rdbGakisei3.AutoSize = True
        Me.rdbGakisei3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbGakisei3.ForeColor = System.Drawing.Color.Black
        Me.rdbGakisei3.Location = New System.Drawing.Point(285, 7)
        Me.rdbGakisei3.Name = "rdbGakisei3"
        Me.rdbGakisei3.Size = New System.Drawing.Size(185, 19)
        Me.rdbGakisei3.TabIndex = 2
        Me.rdbGakisei3.Text = "２学期制(１・２学期)"
        Me.rdbGakisei3.UseVisualStyleBackColor = True
        '
        'rdbGakisei2
        '
        Me.rdbGakisei2.AutoSize = True
        Me.rdbGakisei2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbGakisei2.ForeColor = System.Drawing.Color.Black
        Me.rdbGakisei2.Location = New System.Drawing.Point(110, 7)
        Me.rdbGakisei2.Name = "rdbGakisei2"
        Me.rdbGakisei2.Size = New System.Drawing.Size(169, 19)
        Me.rdbGakisei2.TabIndex = 1
        Me.rdbGakisei2.Text = "２学期制(前・後期)"
        Me.rdbGakisei2.UseVisualStyleBackColor = True
        '
        'rdbGakisei1
        '
        Me.rdbGakisei1.AutoSize = True
        Me.rdbGakisei1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbGakisei1.ForeColor = System.Drawing.Color.Black
        Me.rdbGakisei1.Location = New System.Drawing.Point(15, 7)
        Me.rdbGakisei1.Name = "rdbGakisei1"
        Me.rdbGakisei1.Size = New System.Drawing.Size(89, 19)
        Me.rdbGakisei1.TabIndex = 0
        Me.rdbGakisei1.Text = "３学期制"
        Me.rdbGakisei1.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(21, 36)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(531, 38)
        Me.Label12.TabIndex = 1861
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(231, 15)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "①学期制を選択してください。"
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlTop.Controls.Add(Me.pnlClassNum)
        Me.pnlTop.Location = New System.Drawing.Point(5, 39)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(572, 54)
        Me.pnlTop.TabIndex = 0
        '
        'F_CLASS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(582, 808)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlGakisei)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlSingle)
        Me.Controls.Add(Me.pnlMulti)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_CLASS"
        Me.Tag = ""
        Me.Text = "クラスの登録"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.赤
        Me.TitleString = "クラスの登録"
        Me.Controls.SetChildIndex(Me.pnlMulti, 0)
        Me.Controls.SetChildIndex(Me.pnlSingle, 0)
        Me.Controls.SetChildIndex(Me.pnlTop, 0)
        Me.Controls.SetChildIndex(Me.pnlGakisei, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlClassNum.ResumeLayout(False)
        Me.pnlClassNum.PerformLayout()
        Me.pnlSingle.ResumeLayout(False)
        Me.pnlSingle.PerformLayout()
        CType(Me.txtKumi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMulti.ResumeLayout(False)
        Me.pnlMulti.PerformLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlGakisei.ResumeLayout(False)
        Me.pnlGakisei.PerformLayout()
        Me.pan2.ResumeLayout(False)
        Me.pan2.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
