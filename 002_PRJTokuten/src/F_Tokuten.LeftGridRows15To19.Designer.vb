Partial Class F_Tokuten
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart14()

        Dim ComplexBorder74 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder75 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder76 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType86 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder77 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType87 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder78 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType88 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder79 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType89 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder80 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType90 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder81 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType91 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder82 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType92 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder83 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType93 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder84 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType94 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder85 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder86 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder87 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder88 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder89 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder90 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder91 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder92 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType95 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder93 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType96 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder94 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType97 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder95 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType98 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder96 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType99 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder97 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType100 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder98 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType101 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder99 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType102 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder100 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType103 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder101 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder102 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder103 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder104 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder105 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder106 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder107 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder108 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType104 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder109 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType105 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder110 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType106 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder111 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType107 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder112 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType108 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder113 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType109 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder114 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType110 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder115 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType111 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder116 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType112 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder117 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder118 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder119 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder120 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder121 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder122 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder123 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim ComplexBorder124 As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black, 0))
        Dim TextCellType113 As New FarPoint.Win.Spread.CellType.TextCellType()
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Cells.Get(15, 13).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(15, 13).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(15, 13).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(15, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(15, 14).Border = ComplexBorder74
        Me.FpSpread1_Sheet1.Cells.Get(15, 14).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(15, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(15, 14).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(15, 14).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(15, 14).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(15, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(15, 15).Border = ComplexBorder75
        Me.FpSpread1_Sheet1.Cells.Get(15, 15).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(15, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(15, 15).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(15, 15).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(15, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 0).Border = ComplexBorder76
        Me.FpSpread1_Sheet1.Cells.Get(16, 0).CellType = TextCellType86
        Me.FpSpread1_Sheet1.Cells.Get(16, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(16, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(16, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(16, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 1).Border = ComplexBorder77
        Me.FpSpread1_Sheet1.Cells.Get(16, 1).CellType = TextCellType87
        Me.FpSpread1_Sheet1.Cells.Get(16, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(16, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(16, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(16, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(16, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 2).Border = ComplexBorder78
        TextCellType88.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(16, 2).CellType = TextCellType88
        Me.FpSpread1_Sheet1.Cells.Get(16, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(16, 2).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 2).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(16, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 3).Border = ComplexBorder79
        TextCellType89.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(16, 3).CellType = TextCellType89
        Me.FpSpread1_Sheet1.Cells.Get(16, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(16, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 3).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(16, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 4).Border = ComplexBorder80
        TextCellType90.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(16, 4).CellType = TextCellType90
        Me.FpSpread1_Sheet1.Cells.Get(16, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(16, 4).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 4).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(16, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 5).Border = ComplexBorder81
        TextCellType91.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(16, 5).CellType = TextCellType91
        Me.FpSpread1_Sheet1.Cells.Get(16, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(16, 5).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 5).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(16, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 6).Border = ComplexBorder82
        TextCellType92.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(16, 6).CellType = TextCellType92
        Me.FpSpread1_Sheet1.Cells.Get(16, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(16, 6).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 6).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(16, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 7).Border = ComplexBorder83
        TextCellType93.MaxLength = 4
        Me.FpSpread1_Sheet1.Cells.Get(16, 7).CellType = TextCellType93
        Me.FpSpread1_Sheet1.Cells.Get(16, 7).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 7).ForeColor = System.Drawing.Color.Red
        Me.FpSpread1_Sheet1.Cells.Get(16, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(16, 7).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 7).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(16, 7).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(16, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 8).Border = ComplexBorder84
        TextCellType94.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(16, 8).CellType = TextCellType94
        Me.FpSpread1_Sheet1.Cells.Get(16, 8).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(16, 8).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 8).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(16, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 9).Border = ComplexBorder85
        Me.FpSpread1_Sheet1.Cells.Get(16, 9).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(16, 9).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 9).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(16, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 10).Border = ComplexBorder86
        Me.FpSpread1_Sheet1.Cells.Get(16, 10).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(16, 10).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 10).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(16, 10).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(16, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 11).Border = ComplexBorder87
        Me.FpSpread1_Sheet1.Cells.Get(16, 11).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(16, 11).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 11).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(16, 11).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(16, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 12).Border = ComplexBorder88
        Me.FpSpread1_Sheet1.Cells.Get(16, 12).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(16, 12).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 12).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(16, 12).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(16, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 13).Border = ComplexBorder89
        Me.FpSpread1_Sheet1.Cells.Get(16, 13).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(16, 13).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 13).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(16, 13).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(16, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 14).Border = ComplexBorder90
        Me.FpSpread1_Sheet1.Cells.Get(16, 14).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(16, 14).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 14).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(16, 14).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(16, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(16, 15).Border = ComplexBorder91
        Me.FpSpread1_Sheet1.Cells.Get(16, 15).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(16, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(16, 15).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(16, 15).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(16, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(17, 0).Border = ComplexBorder92
        Me.FpSpread1_Sheet1.Cells.Get(17, 0).CellType = TextCellType95
        Me.FpSpread1_Sheet1.Cells.Get(17, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(17, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(17, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(17, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(17, 1).Border = ComplexBorder93
        Me.FpSpread1_Sheet1.Cells.Get(17, 1).CellType = TextCellType96
        Me.FpSpread1_Sheet1.Cells.Get(17, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(17, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(17, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(17, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(17, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(17, 2).Border = ComplexBorder94
        TextCellType97.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(17, 2).CellType = TextCellType97
        Me.FpSpread1_Sheet1.Cells.Get(17, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(17, 2).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 2).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(17, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(17, 3).Border = ComplexBorder95
        TextCellType98.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(17, 3).CellType = TextCellType98
        Me.FpSpread1_Sheet1.Cells.Get(17, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(17, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 3).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(17, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(17, 4).Border = ComplexBorder96
        TextCellType99.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(17, 4).CellType = TextCellType99
        Me.FpSpread1_Sheet1.Cells.Get(17, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(17, 4).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 4).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(17, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(17, 5).Border = ComplexBorder97
        TextCellType100.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(17, 5).CellType = TextCellType100
        Me.FpSpread1_Sheet1.Cells.Get(17, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(17, 5).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 5).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(17, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 6).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(17, 6).Border = ComplexBorder98
        TextCellType101.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(17, 6).CellType = TextCellType101
        Me.FpSpread1_Sheet1.Cells.Get(17, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(17, 6).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 6).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(17, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 7).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(17, 7).Border = ComplexBorder99
        TextCellType102.MaxLength = 4
        Me.FpSpread1_Sheet1.Cells.Get(17, 7).CellType = TextCellType102
        Me.FpSpread1_Sheet1.Cells.Get(17, 7).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 7).ForeColor = System.Drawing.Color.Red
        Me.FpSpread1_Sheet1.Cells.Get(17, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(17, 7).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 7).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(17, 7).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(17, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 8).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(17, 8).Border = ComplexBorder100
        TextCellType103.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(17, 8).CellType = TextCellType103
        Me.FpSpread1_Sheet1.Cells.Get(17, 8).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(17, 8).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 8).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(17, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 9).Border = ComplexBorder101
        Me.FpSpread1_Sheet1.Cells.Get(17, 9).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(17, 9).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 9).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(17, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 10).Border = ComplexBorder102
        Me.FpSpread1_Sheet1.Cells.Get(17, 10).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(17, 10).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 10).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(17, 10).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(17, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 11).Border = ComplexBorder103
        Me.FpSpread1_Sheet1.Cells.Get(17, 11).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(17, 11).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 11).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(17, 11).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(17, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 12).Border = ComplexBorder104
        Me.FpSpread1_Sheet1.Cells.Get(17, 12).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(17, 12).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 12).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(17, 12).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(17, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 13).Border = ComplexBorder105
        Me.FpSpread1_Sheet1.Cells.Get(17, 13).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(17, 13).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 13).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(17, 13).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(17, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 14).Border = ComplexBorder106
        Me.FpSpread1_Sheet1.Cells.Get(17, 14).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(17, 14).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 14).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(17, 14).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(17, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(17, 15).Border = ComplexBorder107
        Me.FpSpread1_Sheet1.Cells.Get(17, 15).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(17, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(17, 15).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(17, 15).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(17, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).Border = ComplexBorder108
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).CellType = TextCellType104
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(18, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 1).Border = ComplexBorder109
        Me.FpSpread1_Sheet1.Cells.Get(18, 1).CellType = TextCellType105
        Me.FpSpread1_Sheet1.Cells.Get(18, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(18, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(18, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(18, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 2).Border = ComplexBorder110
        TextCellType106.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(18, 2).CellType = TextCellType106
        Me.FpSpread1_Sheet1.Cells.Get(18, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(18, 2).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 2).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 3).Border = ComplexBorder111
        TextCellType107.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(18, 3).CellType = TextCellType107
        Me.FpSpread1_Sheet1.Cells.Get(18, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(18, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 3).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 4).Border = ComplexBorder112
        TextCellType108.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(18, 4).CellType = TextCellType108
        Me.FpSpread1_Sheet1.Cells.Get(18, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(18, 4).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 4).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 5).Border = ComplexBorder113
        TextCellType109.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(18, 5).CellType = TextCellType109
        Me.FpSpread1_Sheet1.Cells.Get(18, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(18, 5).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 5).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 6).Border = ComplexBorder114
        TextCellType110.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(18, 6).CellType = TextCellType110
        Me.FpSpread1_Sheet1.Cells.Get(18, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(18, 6).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 6).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).Border = ComplexBorder115
        TextCellType111.MaxLength = 4
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).CellType = TextCellType111
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).ForeColor = System.Drawing.Color.Red
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(18, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 8).Border = ComplexBorder116
        TextCellType112.MaxLength = 3
        Me.FpSpread1_Sheet1.Cells.Get(18, 8).CellType = TextCellType112
        Me.FpSpread1_Sheet1.Cells.Get(18, 8).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(18, 8).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 8).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 9).Border = ComplexBorder117
        Me.FpSpread1_Sheet1.Cells.Get(18, 9).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(18, 9).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 9).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(18, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 10).Border = ComplexBorder118
        Me.FpSpread1_Sheet1.Cells.Get(18, 10).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(18, 10).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 10).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 10).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(18, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 11).Border = ComplexBorder119
        Me.FpSpread1_Sheet1.Cells.Get(18, 11).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(18, 11).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 11).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 11).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(18, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 12).Border = ComplexBorder120
        Me.FpSpread1_Sheet1.Cells.Get(18, 12).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(18, 12).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 12).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 12).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(18, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 13).Border = ComplexBorder121
        Me.FpSpread1_Sheet1.Cells.Get(18, 13).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(18, 13).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 13).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 13).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(18, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 14).Border = ComplexBorder122
        Me.FpSpread1_Sheet1.Cells.Get(18, 14).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(18, 14).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 14).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(18, 14).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(18, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(18, 15).Border = ComplexBorder123
        Me.FpSpread1_Sheet1.Cells.Get(18, 15).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(18, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(18, 15).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(18, 15).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(18, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(19, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(19, 0).Border = ComplexBorder124
        Me.FpSpread1_Sheet1.Cells.Get(19, 0).CellType = TextCellType113
        Me.FpSpread1_Sheet1.Cells.Get(19, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
    End Sub

End Class
