Partial Class F_Tokuten
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart17()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder37 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder38 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder39 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder40 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder41 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder42 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder43 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder44 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder45 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder46 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder47 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder48 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder49 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder50 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder51 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder52 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder53 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder54 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder55 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder56 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder57 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder58 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder59 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder60 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder61 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder62 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        TextCellType19.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(25, 5).CellType = TextCellType19
        Me.FpSpread1_Sheet1.Cells.Get(25, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(25, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(25, 5).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(25, 5).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(25, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(25, 6).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(25, 6).Border = ComplexBorder37
        TextCellType20.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(25, 6).CellType = TextCellType20
        Me.FpSpread1_Sheet1.Cells.Get(25, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(25, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(25, 6).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(25, 6).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(25, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(25, 7).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(25, 7).Border = ComplexBorder38
        TextCellType21.MaxLength = 4
        Me.FpSpread1_Sheet1.Cells.Get(25, 7).CellType = TextCellType21
        Me.FpSpread1_Sheet1.Cells.Get(25, 7).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(25, 7).ForeColor = System.Drawing.Color.Red
        Me.FpSpread1_Sheet1.Cells.Get(25, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(25, 7).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(25, 7).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(25, 7).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(25, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(25, 8).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(25, 8).Border = ComplexBorder39
        TextCellType22.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(25, 8).CellType = TextCellType22
        Me.FpSpread1_Sheet1.Cells.Get(25, 8).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(25, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(25, 8).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(25, 8).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(25, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(25, 9).Border = ComplexBorder40
        Me.FpSpread1_Sheet1.Cells.Get(25, 9).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(25, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(25, 9).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(25, 9).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(25, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(25, 10).Border = ComplexBorder41
        Me.FpSpread1_Sheet1.Cells.Get(25, 10).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(25, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(25, 10).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(25, 10).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(25, 10).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(25, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(25, 11).Border = ComplexBorder42
        Me.FpSpread1_Sheet1.Cells.Get(25, 11).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(25, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(25, 11).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(25, 11).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(25, 11).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(25, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(25, 12).Border = ComplexBorder43
        Me.FpSpread1_Sheet1.Cells.Get(25, 12).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(25, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(25, 12).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(25, 12).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(25, 12).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(25, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(25, 13).Border = ComplexBorder44
        Me.FpSpread1_Sheet1.Cells.Get(25, 13).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(25, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(25, 13).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(25, 13).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(25, 13).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(25, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(25, 14).Border = ComplexBorder45
        Me.FpSpread1_Sheet1.Cells.Get(25, 14).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(25, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(25, 14).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(25, 14).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(25, 14).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(25, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(25, 15).Border = ComplexBorder46
        Me.FpSpread1_Sheet1.Cells.Get(25, 15).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(25, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(25, 15).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(25, 15).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(25, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 0).Border = ComplexBorder47
        Me.FpSpread1_Sheet1.Cells.Get(26, 0).CellType = TextCellType23
        Me.FpSpread1_Sheet1.Cells.Get(26, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(26, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(26, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(26, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 1).Border = ComplexBorder48
        Me.FpSpread1_Sheet1.Cells.Get(26, 1).CellType = TextCellType24
        Me.FpSpread1_Sheet1.Cells.Get(26, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(26, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(26, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(26, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(26, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 2).Border = ComplexBorder49
        TextCellType25.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(26, 2).CellType = TextCellType25
        Me.FpSpread1_Sheet1.Cells.Get(26, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(26, 2).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 2).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(26, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 3).Border = ComplexBorder50
        TextCellType26.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(26, 3).CellType = TextCellType26
        Me.FpSpread1_Sheet1.Cells.Get(26, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(26, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 3).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(26, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 4).Border = ComplexBorder51
        TextCellType27.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(26, 4).CellType = TextCellType27
        Me.FpSpread1_Sheet1.Cells.Get(26, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(26, 4).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 4).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(26, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 5).Border = ComplexBorder52
        TextCellType28.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(26, 5).CellType = TextCellType28
        Me.FpSpread1_Sheet1.Cells.Get(26, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(26, 5).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 5).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(26, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 6).Border = ComplexBorder53
        TextCellType29.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(26, 6).CellType = TextCellType29
        Me.FpSpread1_Sheet1.Cells.Get(26, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(26, 6).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 6).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(26, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 7).Border = ComplexBorder54
        TextCellType30.MaxLength = 4
        Me.FpSpread1_Sheet1.Cells.Get(26, 7).CellType = TextCellType30
        Me.FpSpread1_Sheet1.Cells.Get(26, 7).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 7).ForeColor = System.Drawing.Color.Red
        Me.FpSpread1_Sheet1.Cells.Get(26, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(26, 7).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 7).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(26, 7).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(26, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 8).Border = ComplexBorder55
        TextCellType31.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(26, 8).CellType = TextCellType31
        Me.FpSpread1_Sheet1.Cells.Get(26, 8).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(26, 8).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 8).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(26, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 9).Border = ComplexBorder56
        Me.FpSpread1_Sheet1.Cells.Get(26, 9).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(26, 9).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 9).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(26, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 10).Border = ComplexBorder57
        Me.FpSpread1_Sheet1.Cells.Get(26, 10).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(26, 10).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 10).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(26, 10).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(26, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 11).Border = ComplexBorder58
        Me.FpSpread1_Sheet1.Cells.Get(26, 11).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(26, 11).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 11).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(26, 11).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(26, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 12).Border = ComplexBorder59
        Me.FpSpread1_Sheet1.Cells.Get(26, 12).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(26, 12).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 12).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(26, 12).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(26, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 13).Border = ComplexBorder60
        Me.FpSpread1_Sheet1.Cells.Get(26, 13).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(26, 13).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 13).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(26, 13).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(26, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 14).Border = ComplexBorder61
        Me.FpSpread1_Sheet1.Cells.Get(26, 14).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(26, 14).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 14).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(26, 14).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(26, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(26, 15).Border = ComplexBorder62
        Me.FpSpread1_Sheet1.Cells.Get(26, 15).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(26, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(26, 15).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(26, 15).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(26, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 30.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 130.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 44.0!
        Me.FpSpread1_Sheet1.Columns.Get(3).Width = 44.0!
        Me.FpSpread1_Sheet1.Columns.Get(4).Width = 44.0!
        Me.FpSpread1_Sheet1.Columns.Get(5).Width = 44.0!
        Me.FpSpread1_Sheet1.Columns.Get(6).Width = 44.0!
        Me.FpSpread1_Sheet1.Columns.Get(7).Width = 44.0!
        Me.FpSpread1_Sheet1.Columns.Get(8).Width = 44.0!
        Me.FpSpread1_Sheet1.Columns.Get(9).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(9).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(10).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(10).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(11).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(11).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(12).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(12).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(13).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(13).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(14).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(14).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(15).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(15).Width = 100.0!
        Me.FpSpread1_Sheet1.FrozenColumnCount = 2
        Me.FpSpread1_Sheet1.FrozenRowCount = 2
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.Rows.Get(0).Height = 78.0!
        Me.FpSpread1_Sheet1.Rows.Get(2).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(3).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(4).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(5).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(6).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(7).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(8).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(9).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(10).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(11).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(12).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(13).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(14).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(15).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(16).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(17).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(18).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(19).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(20).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(21).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(22).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(23).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(24).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(25).Height = 17.0!
        Me.FpSpread1_Sheet1.Rows.Get(26).Height = 17.0!
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'cmbTangenCd
        '
        Me.cmbTangenCd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTangenCd.FirstBrank = False
        Me.cmbTangenCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.cmbTangenCd.IntegralHeight = False
        Me.cmbTangenCd.Location = New System.Drawing.Point(55, 3)
        Me.cmbTangenCd.MoveType = ComControl.ComClassicComboBox.遷移タイプ.Dot
        Me.cmbTangenCd.Name = "cmbTangenCd"
        Me.cmbTangenCd.Size = New System.Drawing.Size(300, 24)
        Me.cmbTangenCd.TabIndex = 0
        Me.cmbTangenCd.Value = ""
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.ArrangeValue = 2
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel1.Controls.Add(Me.Label69)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label70)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(212, 74)
        Me.ComHimaSubPanel1.TabIndex = 6
        Me.ComHimaSubPanel1.Title = "入力方法の説明"
        Me.ComHimaSubPanel1.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.青
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label69.Location = New System.Drawing.Point(20, 51)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(161, 13)
        Me.Label69.TabIndex = 1
        Me.Label69.Text = "「満点」→スペースキー"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label70.Location = New System.Drawing.Point(20, 36)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(175, 13)
        Me.Label70.TabIndex = 0
        Me.Label70.Text = "「欠席」→ダブルクリック"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(440, 492)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(357, 13)
        Me.Label11.TabIndex = 1724
        Me.Label11.Text = "★が付いている単元は入力されている単元となります。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(440, 509)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(385, 13)
        Me.Label2.TabIndex = 1725
        Me.Label2.Text = "チェックを入れた観点のみ得点を入力することができます。"
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.CausesValidation = False
        Me.btnClear.ImageName = "クリア"
        Me.btnClear.Location = New System.Drawing.Point(14, 84)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(185, 33)
        Me.btnClear.TabIndex = 0
        '
        'ComHimaSubPanel2
        '
        Me.ComHimaSubPanel2.ArrangeType = ComControl.ComHimaSubPanel.整列.積み重ね
        Me.ComHimaSubPanel2.ArrangeValue = 2
        Me.ComHimaSubPanel2.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel2.Controls.Add(Me.rdbCursor2)
        Me.ComHimaSubPanel2.Controls.Add(Me.rdbCursor1)
        Me.ComHimaSubPanel2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel2.Location = New System.Drawing.Point(0, 127)
        Me.ComHimaSubPanel2.Name = "ComHimaSubPanel2"
        Me.ComHimaSubPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel2.Size = New System.Drawing.Size(212, 65)
        Me.ComHimaSubPanel2.TabIndex = 1
        Me.ComHimaSubPanel2.Title = "カーソルの方向"
        '
        'rdbCursor2
        '
        Me.rdbCursor2.AutoSize = True
        Me.rdbCursor2.CausesValidation = False
        Me.rdbCursor2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbCursor2.Location = New System.Drawing.Point(87, 36)
        Me.rdbCursor2.Name = "rdbCursor2"
        Me.rdbCursor2.Size = New System.Drawing.Size(57, 19)
        Me.rdbCursor2.TabIndex = 1
        Me.rdbCursor2.Text = "下↓"
        Me.rdbCursor2.UseVisualStyleBackColor = True
        '
        'rdbCursor1
        '
        Me.rdbCursor1.AutoSize = True
        Me.rdbCursor1.CausesValidation = False
        Me.rdbCursor1.Checked = True
        Me.rdbCursor1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbCursor1.Location = New System.Drawing.Point(20, 36)
        Me.rdbCursor1.Name = "rdbCursor1"
        Me.rdbCursor1.Size = New System.Drawing.Size(57, 19)
        Me.rdbCursor1.TabIndex = 0
        Me.rdbCursor1.TabStop = True
        Me.rdbCursor1.Text = "右→"
        Me.rdbCursor1.UseVisualStyleBackColor = True
        '
        'ComHimaSubPanel3
        '
        Me.ComHimaSubPanel3.ArrangeType = ComControl.ComHimaSubPanel.整列.積み重ね
        Me.ComHimaSubPanel3.ArrangeValue = 2
        Me.ComHimaSubPanel3.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel3.Controls.Add(Me.rdbOrder2)
        Me.ComHimaSubPanel3.Controls.Add(Me.rdbOrder1)
    End Sub

End Class
