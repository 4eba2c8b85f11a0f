Partial Class F_Setteikyo
    Inherits ComControl.ComHimaFormC

#Region " Windows フォーム デザイナーで生成されたコード "

    '''<summary>
    '''デザイナ サポートに必要なメソッドです。このメソッドの内容を
    '''コード エディタで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim CultureInfo1 As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP", False)
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim Spin1 As GrapeCity.Win.Input.Interop.Spin
        Dim Spin2 As GrapeCity.Win.Input.Interop.Spin
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType45 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType46 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType47 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType48 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType49 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType50 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType51 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType52 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType53 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType54 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType55 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType56 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType57 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType58 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType59 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType60 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType61 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder5 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder6 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder7 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder8 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder9 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder10 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder11 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder12 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder13 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder14 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder15 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder16 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder17 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder18 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder19 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder20 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder21 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder22 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder23 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder24 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder25 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder26 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder27 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder28 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder29 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder30 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder31 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder32 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder33 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder34 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder35 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder36 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder37 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder38 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder39 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        TextCellType39 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder40 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        TextCellType40 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder41 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType41 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder42 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType42 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder43 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType43 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder44 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType44 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder45 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType45 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder46 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType46 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder47 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType47 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder48 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType48 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder49 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType49 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder50 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType50 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder51 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType51 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder52 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType52 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder53 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType53 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder54 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType54 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder55 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType55 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder56 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType56 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder57 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType57 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder58 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType58 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder59 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType59 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder60 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType60 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder61 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        TextCellType61 = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder62 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder63 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder64 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder65 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder66 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder67 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder68 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder69 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder70 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder71 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder72 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder73 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder74 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Spin2 = New GrapeCity.Win.Input.Interop.Spin()
        Spin1 = New GrapeCity.Win.Input.Interop.Spin()
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComBtn1 = New ComControl.ComButton()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmTCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTCopyInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmTDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbJunkyoCd = New ComControl.ComClassicComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbTestCd = New ComControl.ComClassicComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbGakisei = New ComControl.ComClassicComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbMakerCd = New ComControl.ComClassicComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbTGaki = New ComControl.ComClassicComboBox()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.ComHimaSubPanel2 = New ComControl.ComHimaSubPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComHimaSubPanel3 = New ComControl.ComHimaSubPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComHimaSubPanel4 = New ComControl.ComHimaSubPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnOrderBack = New ComControl.ComHimaButton()
        Me.btnClear = New ComControl.ComHimaButton()
        Me.pnlPTestFlg1 = New ComControl.ComHimaSubPanel()
        Me.lblVHan = New System.Windows.Forms.Label()
        Me.chkVHanFlg3 = New ComControl.ComCheckBox()
        Me.chkVHanFlg2 = New ComControl.ComCheckBox()
        Me.chkVHanFlg1 = New ComControl.ComCheckBox()
        Me.lblPHan = New System.Windows.Forms.Label()
        Me.chkPHanFlg3 = New ComControl.ComCheckBox()
        Me.chkPHanFlg2 = New ComControl.ComCheckBox()
        Me.chkPHanFlg1 = New ComControl.ComCheckBox()
        Me.lblPHanFlg = New System.Windows.Forms.Label()
        Me.pnlPTestFlg2 = New ComControl.ComHimaSubPanel()
        Me.lblVOmomiRitsu = New System.Windows.Forms.Label()
        Me.txtVOmomiRitsu = New ComControl.ComNumber()
        Me.chkVOmomiFlg = New ComControl.ComCheckBox()
        Me.lblPOmomiRitsu = New System.Windows.Forms.Label()
        Me.txtPOmomiRitsu = New ComControl.ComNumber()
        Me.chkPOmomiFlg = New ComControl.ComCheckBox()
        Me.btnHyoka = New ComControl.ComHimaButton()
        Me.btnFncRW = New ComControl.ComHimaButton()
        Me.btnDown = New ComControl.ComButton()
        Me.btnUp = New ComControl.ComButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblVersionUp = New System.Windows.Forms.Label()
        InputMap2 = New FarPoint.Win.Spread.InputMap()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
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
        Me.cmsMenu.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComHimaSubPanel2.SuspendLayout()
        Me.ComHimaSubPanel3.SuspendLayout()
        Me.ComHimaSubPanel4.SuspendLayout()
        Me.pnlPTestFlg1.SuspendLayout()
        Me.pnlPTestFlg2.SuspendLayout()
        CType(Me.txtVOmomiRitsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPOmomiRitsu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.pnlPTestFlg1)
        Me.pnlRight.Controls.Add(Me.pnlPTestFlg2)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel1)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel2)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel3)
        Me.pnlRight.Controls.Add(Me.btnHyoka)
        Me.pnlRight.Controls.Add(Me.btnFncRW)
        Me.pnlRight.Controls.Add(Me.btnClear)
        Me.pnlRight.Controls.Add(Me.btnOrderBack)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel4)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "メニューに戻る"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(850, 12)
        '
        'cmbClass
        '
        Me.cmbClass.Visible = False
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.Label13)
        Me.pnlFill.Controls.Add(Me.btnDown)
        Me.pnlFill.Controls.Add(Me.btnUp)
        Me.pnlFill.Controls.Add(Me.FpSpread1)
        Me.pnlFill.Controls.Add(Me.cmbJunkyoCd)
        Me.pnlFill.Controls.Add(Me.Label8)
        Me.pnlFill.Controls.Add(Me.Label9)
        Me.pnlFill.Controls.Add(Me.cmbTestCd)
        Me.pnlFill.Controls.Add(Me.Label6)
        Me.pnlFill.Controls.Add(Me.Label7)
        Me.pnlFill.Controls.Add(Me.cmbGakisei)
        Me.pnlFill.Controls.Add(Me.Label5)
        Me.pnlFill.Controls.Add(Me.Label4)
        Me.pnlFill.Controls.Add(Me.cmbMakerCd)
        Me.pnlFill.Controls.Add(Me.Label3)
        Me.pnlFill.Controls.Add(Me.cmbTGaki)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(32, 7)
        '
        'cmbGaki
        '
        Me.cmbGaki.Visible = False
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.Label14)
        Me.pnlBase.Controls.Add(Me.lblVersionUp)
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
        Me.pnlBase.Controls.SetChildIndex(Me.lblVersionUp, 0)
        Me.pnlBase.Controls.SetChildIndex(Me.Label14, 0)
        '
        'picSubject2
        '
        Me.picSubject2.Visible = True
        '
        'pnlUndoRedo
        '
        Me.pnlUndoRedo.Location = New System.Drawing.Point(932, 65)
        '
        'cmsMenu
        '
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCut, Me.tsmCopy, Me.tsmPaste, Me.tsmClear})
        Me.cmsMenu.Name = "cmsSyuuan"
        Me.cmsMenu.Size = New System.Drawing.Size(116, 92)
        '
        'tsmCut
        '
        Me.tsmCut.Name = "tsmCut"
        Me.tsmCut.Size = New System.Drawing.Size(115, 22)
        Me.tsmCut.Text = "切り取り"
        '
        'tsmCopy
        '
        Me.tsmCopy.Name = "tsmCopy"
        Me.tsmCopy.Size = New System.Drawing.Size(115, 22)
        Me.tsmCopy.Text = "コピー"
        '
        'tsmPaste
        '
        Me.tsmPaste.Name = "tsmPaste"
        Me.tsmPaste.Size = New System.Drawing.Size(115, 22)
        Me.tsmPaste.Text = "貼り付け"
        '
        'tsmClear
        '
        Me.tsmClear.Name = "tsmClear"
        Me.tsmClear.Size = New System.Drawing.Size(115, 22)
        Me.tsmClear.Text = "クリア"
        '
        'ComBtn1
        '
        Me.ComBtn1.BackColor = System.Drawing.SystemColors.Control
        Me.ComBtn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComBtn1.ForeColor = System.Drawing.Color.Black
        Me.ComBtn1.Location = New System.Drawing.Point(168, 12)
        Me.ComBtn1.Name = "ComBtn1"
        Me.ComBtn1.Size = New System.Drawing.Size(120, 36)
        Me.ComBtn1.TabIndex = 0
        Me.ComBtn1.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmTCopy, Me.tsmTCopyInsert, Me.tsmTInsert, Me.ToolStripSeparator1, Me.tsmTDelete})
        Me.ContextMenuStrip1.Name = "cmsSyuuan"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(175, 98)
        '
        'tsmTCopy
        '
        Me.tsmTCopy.Name = "tsmTCopy"
        Me.tsmTCopy.Size = New System.Drawing.Size(174, 22)
        Me.tsmTCopy.Text = "単元のコピー"
        '
        'tsmTCopyInsert
        '
        Me.tsmTCopyInsert.Name = "tsmTCopyInsert"
        Me.tsmTCopyInsert.Size = New System.Drawing.Size(174, 22)
        Me.tsmTCopyInsert.Text = "コピーした単元の挿入"
        '
        'tsmTInsert
        '
        Me.tsmTInsert.Name = "tsmTInsert"
        Me.tsmTInsert.Size = New System.Drawing.Size(174, 22)
        Me.tsmTInsert.Text = "新規単元の挿入"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(171, 6)
        '
        'tsmTDelete
        '
        Me.tsmTDelete.Name = "tsmTDelete"
        Me.tsmTDelete.Size = New System.Drawing.Size(174, 22)
        Me.tsmTDelete.Text = "自作単元の削除"
        '
        'cmbJunkyoCd
        '
        Me.cmbJunkyoCd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJunkyoCd.FirstBrank = False
        Me.cmbJunkyoCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.cmbJunkyoCd.IntegralHeight = False
        Me.cmbJunkyoCd.Location = New System.Drawing.Point(741, 6)
        Me.cmbJunkyoCd.MoveType = ComControl.ComClassicComboBox.遷移タイプ.スプレッドへ
        Me.cmbJunkyoCd.Name = "cmbJunkyoCd"
        Me.cmbJunkyoCd.Size = New System.Drawing.Size(83, 20)
        Me.cmbJunkyoCd.TabIndex = 4
        Me.cmbJunkyoCd.Value = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(686, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 1721
        Me.Label8.Text = "教科書"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(659, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 13)
        Me.Label9.TabIndex = 1720
        Me.Label9.Text = "→"
        '
        'cmbTestCd
        '
        Me.cmbTestCd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestCd.FirstBrank = False
        Me.cmbTestCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.cmbTestCd.IntegralHeight = False
        Me.cmbTestCd.Location = New System.Drawing.Point(520, 6)
        Me.cmbTestCd.MoveType = ComControl.ComClassicComboBox.遷移タイプ.スプレッドへ
        Me.cmbTestCd.Name = "cmbTestCd"
        Me.cmbTestCd.Size = New System.Drawing.Size(130, 20)
        Me.cmbTestCd.TabIndex = 3
        Me.cmbTestCd.Value = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(465, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 1719
        Me.Label6.Text = "テスト"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(438, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 13)
        Me.Label7.TabIndex = 1718
        Me.Label7.Text = "→"
        '
        'cmbGakisei
        '
        Me.cmbGakisei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGakisei.FirstBrank = False
        Me.cmbGakisei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.cmbGakisei.IntegralHeight = False
        Me.cmbGakisei.Location = New System.Drawing.Point(349, 6)
        Me.cmbGakisei.MoveType = ComControl.ComClassicComboBox.遷移タイプ.スプレッドへ
        Me.cmbGakisei.Name = "cmbGakisei"
        Me.cmbGakisei.Size = New System.Drawing.Size(83, 20)
        Me.cmbGakisei.TabIndex = 2
        Me.cmbGakisei.Value = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(294, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 1717
        Me.Label5.Text = "学期制"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(267, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 1716
        Me.Label4.Text = "→"
        '
        'cmbMakerCd
        '
        Me.cmbMakerCd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMakerCd.FirstBrank = False
        Me.cmbMakerCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.cmbMakerCd.IntegralHeight = False
        Me.cmbMakerCd.Location = New System.Drawing.Point(151, 6)
        Me.cmbMakerCd.MoveType = ComControl.ComClassicComboBox.遷移タイプ.スプレッドへ
        Me.cmbMakerCd.Name = "cmbMakerCd"
        Me.cmbMakerCd.Size = New System.Drawing.Size(110, 20)
        Me.cmbMakerCd.TabIndex = 1
        Me.cmbMakerCd.Value = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(110, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 1715
        Me.Label3.Text = "発行"
        '
        'cmbTGaki
        '
        Me.cmbTGaki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTGaki.FirstBrank = False
        Me.cmbTGaki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.cmbTGaki.IntegralHeight = False
        Me.cmbTGaki.Location = New System.Drawing.Point(9, 6)
        Me.cmbTGaki.MoveType = ComControl.ComClassicComboBox.遷移タイプ.スプレッドへ
        Me.cmbTGaki.Name = "cmbTGaki"
        Me.cmbTGaki.Size = New System.Drawing.Size(95, 20)
        Me.cmbTGaki.TabIndex = 0
        Me.cmbTGaki.Value = ""
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 保留"
        Me.FpSpread1.AllowUserToTouchZoom = False
        Me.FpSpread1.AllowUserZoom = False
        Me.FpSpread1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FpSpread1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.CellModified = False
        Me.FpSpread1.ClipboardPasteFlg = True
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EditModePermanent = True
        Me.FpSpread1.EditModeReplace = True
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.左端
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.左端
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.右端
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.右端
        Me.FpSpread1.Location = New System.Drawing.Point(9, 32)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.次の列
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread1.PasteFromExcel = False
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = False
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(801, 507)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 5
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpread1.VerticalScrollBar.TabIndex = 5
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        Me.FpSpread1.SetViewportLeftColumn(0, 0, 3)
        Me.FpSpread1.SetViewportTopRow(0, 0, 2)
        Me.FpSpread1.SetActiveViewport(0, -1, -1)
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 37
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.RowCount = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Border = ComplexBorder1
        TextCellType1.TextOrientation = FarPoint.Win.TextOrientation.TextTopDownEastAsia
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).CellType = TextCellType1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Value = "保留"
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Border = ComplexBorder2
        TextCellType2.TextOrientation = FarPoint.Win.TextOrientation.TextTopDownEastAsia
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).CellType = TextCellType2
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "学期"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Border = ComplexBorder3
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).CellType = TextCellType3
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Value = "単　元"
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Border = ComplexBorder4
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).CellType = TextCellType4
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).ColumnSpan = 4
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Value = "観点１"
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Border = ComplexBorder5
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).CellType = TextCellType5
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Border = ComplexBorder6
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).CellType = TextCellType6
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Border = ComplexBorder7
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).CellType = TextCellType7
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Border = ComplexBorder8
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).CellType = TextCellType8
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).ColumnSpan = 4
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Value = "観点２"
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).Border = ComplexBorder9
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).CellType = TextCellType9
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).Border = ComplexBorder10
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).CellType = TextCellType10
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).Border = ComplexBorder11
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).CellType = TextCellType11
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).Border = ComplexBorder12
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).CellType = TextCellType12
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).ColumnSpan = 4
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).Value = "観点３"
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 12).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 12).Border = ComplexBorder13
        Me.FpSpread1_Sheet1.Cells.Get(0, 12).CellType = TextCellType13
        Me.FpSpread1_Sheet1.Cells.Get(0, 12).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 12).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 12).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 12).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 12).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 13).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 13).Border = ComplexBorder14
        Me.FpSpread1_Sheet1.Cells.Get(0, 13).CellType = TextCellType14
        Me.FpSpread1_Sheet1.Cells.Get(0, 13).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 13).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 13).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 13).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 13).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 14).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 14).Border = ComplexBorder15
        Me.FpSpread1_Sheet1.Cells.Get(0, 14).CellType = TextCellType15
        Me.FpSpread1_Sheet1.Cells.Get(0, 14).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 14).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 14).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 14).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 14).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 15).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 15).Border = ComplexBorder16
        Me.FpSpread1_Sheet1.Cells.Get(0, 15).CellType = TextCellType16
        Me.FpSpread1_Sheet1.Cells.Get(0, 15).ColumnSpan = 4
        Me.FpSpread1_Sheet1.Cells.Get(0, 15).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 15).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 15).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 15).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 15).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 15).Value = "観点４"
        Me.FpSpread1_Sheet1.Cells.Get(0, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 16).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 16).Border = ComplexBorder17
        Me.FpSpread1_Sheet1.Cells.Get(0, 16).CellType = TextCellType17
        Me.FpSpread1_Sheet1.Cells.Get(0, 16).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 16).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 16).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 16).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 16).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 17).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 17).Border = ComplexBorder18
        Me.FpSpread1_Sheet1.Cells.Get(0, 17).CellType = TextCellType18
        Me.FpSpread1_Sheet1.Cells.Get(0, 17).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 17).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 17).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 17).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 17).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 18).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 18).Border = ComplexBorder19
        Me.FpSpread1_Sheet1.Cells.Get(0, 18).CellType = TextCellType19
        Me.FpSpread1_Sheet1.Cells.Get(0, 18).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 18).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 18).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 18).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 18).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 19).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 19).Border = ComplexBorder20
        Me.FpSpread1_Sheet1.Cells.Get(0, 19).CellType = TextCellType20
        Me.FpSpread1_Sheet1.Cells.Get(0, 19).ColumnSpan = 4
        Me.FpSpread1_Sheet1.Cells.Get(0, 19).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 19).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 19).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 19).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 19).Value = "観点５"
        Me.FpSpread1_Sheet1.Cells.Get(0, 19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 20).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 20).Border = ComplexBorder21
        Me.FpSpread1_Sheet1.Cells.Get(0, 20).CellType = TextCellType21
        Me.FpSpread1_Sheet1.Cells.Get(0, 20).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 20).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 20).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 20).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 21).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 21).Border = ComplexBorder22
        Me.FpSpread1_Sheet1.Cells.Get(0, 21).CellType = TextCellType22
        Me.FpSpread1_Sheet1.Cells.Get(0, 21).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 21).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 21).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 21).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 22).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 22).Border = ComplexBorder23
        Me.FpSpread1_Sheet1.Cells.Get(0, 22).CellType = TextCellType23
        Me.FpSpread1_Sheet1.Cells.Get(0, 22).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 22).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 22).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 22).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 23).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 23).Border = ComplexBorder24
        TextCellType24.TextOrientation = FarPoint.Win.TextOrientation.TextTopDownEastAsia
        Me.FpSpread1_Sheet1.Cells.Get(0, 23).CellType = TextCellType24
        Me.FpSpread1_Sheet1.Cells.Get(0, 23).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 23).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 23).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 23).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 23).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 23).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 23).Value = "重み"
        Me.FpSpread1_Sheet1.Cells.Get(0, 23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 24).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 24).Border = ComplexBorder25
        Me.FpSpread1_Sheet1.Cells.Get(0, 24).CellType = TextCellType25
        Me.FpSpread1_Sheet1.Cells.Get(0, 24).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 24).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 24).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 24).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 24).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 24).Value = "観点コード１"
        Me.FpSpread1_Sheet1.Cells.Get(0, 24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 25).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 25).Border = ComplexBorder26
        Me.FpSpread1_Sheet1.Cells.Get(0, 25).CellType = TextCellType26
        Me.FpSpread1_Sheet1.Cells.Get(0, 25).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 25).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 25).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 25).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 25).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 25).Value = "観点コード２"
        Me.FpSpread1_Sheet1.Cells.Get(0, 25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 26).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 26).Border = ComplexBorder27
        Me.FpSpread1_Sheet1.Cells.Get(0, 26).CellType = TextCellType27
        Me.FpSpread1_Sheet1.Cells.Get(0, 26).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 26).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 26).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 26).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 26).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 26).Value = "観点コード３"
        Me.FpSpread1_Sheet1.Cells.Get(0, 26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 27).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 27).Border = ComplexBorder28
        Me.FpSpread1_Sheet1.Cells.Get(0, 27).CellType = TextCellType28
        Me.FpSpread1_Sheet1.Cells.Get(0, 27).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 27).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 27).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 27).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 27).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 27).Value = "観点コード４"
        Me.FpSpread1_Sheet1.Cells.Get(0, 27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 28).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 28).Border = ComplexBorder29
        Me.FpSpread1_Sheet1.Cells.Get(0, 28).CellType = TextCellType29
        Me.FpSpread1_Sheet1.Cells.Get(0, 28).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 28).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 28).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 28).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 28).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 28).Value = "観点コード５"
        Me.FpSpread1_Sheet1.Cells.Get(0, 28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 29).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 29).Border = ComplexBorder30
        Me.FpSpread1_Sheet1.Cells.Get(0, 29).CellType = TextCellType30
        Me.FpSpread1_Sheet1.Cells.Get(0, 29).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 29).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 29).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 29).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 29).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 29).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 29).Value = "学期"
        Me.FpSpread1_Sheet1.Cells.Get(0, 29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 30).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 30).Border = ComplexBorder31
        Me.FpSpread1_Sheet1.Cells.Get(0, 30).CellType = TextCellType31
        Me.FpSpread1_Sheet1.Cells.Get(0, 30).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 30).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 30).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 30).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 30).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 30).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 30).Value = "単元コード"
        Me.FpSpread1_Sheet1.Cells.Get(0, 30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 31).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 31).Border = ComplexBorder32
        Me.FpSpread1_Sheet1.Cells.Get(0, 31).CellType = TextCellType32
        Me.FpSpread1_Sheet1.Cells.Get(0, 31).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 31).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 31).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 31).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 31).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 31).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 31).Value = "単元区分"
        Me.FpSpread1_Sheet1.Cells.Get(0, 31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 32).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 32).Border = ComplexBorder33
        Me.FpSpread1_Sheet1.Cells.Get(0, 32).CellType = TextCellType33
        Me.FpSpread1_Sheet1.Cells.Get(0, 32).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 32).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 32).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 32).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 32).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 32).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 32).Value = "自作フラグ"
        Me.FpSpread1_Sheet1.Cells.Get(0, 32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 33).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 33).Border = ComplexBorder34
        Me.FpSpread1_Sheet1.Cells.Get(0, 33).CellType = TextCellType34
        Me.FpSpread1_Sheet1.Cells.Get(0, 33).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 33).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 33).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 33).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 33).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 33).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 33).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 33).Value = "学習の目標"
        Me.FpSpread1_Sheet1.Cells.Get(0, 33).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 34).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 34).Border = ComplexBorder35
        Me.FpSpread1_Sheet1.Cells.Get(0, 34).CellType = TextCellType35
        Me.FpSpread1_Sheet1.Cells.Get(0, 34).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 34).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 34).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 34).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 34).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 34).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 34).Value = "コピーフラグ"
        Me.FpSpread1_Sheet1.Cells.Get(0, 34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 35).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 35).Border = ComplexBorder36
        Me.FpSpread1_Sheet1.Cells.Get(0, 35).CellType = TextCellType36
        Me.FpSpread1_Sheet1.Cells.Get(0, 35).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 35).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 35).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 35).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 35).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 35).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 35).Value = "追加フラグ"
        Me.FpSpread1_Sheet1.Cells.Get(0, 35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 36).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 36).Border = ComplexBorder37
        Me.FpSpread1_Sheet1.Cells.Get(0, 36).CellType = TextCellType37
        Me.FpSpread1_Sheet1.Cells.Get(0, 36).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 36).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 36).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 36).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 36).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 36).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 36).Value = "学期行フラグ"
        Me.FpSpread1_Sheet1.Cells.Get(0, 36).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Border = ComplexBorder38
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).CellType = TextCellType38
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(CultureInfo1.NumberFormat.Clone(), System.Globalization.NumberFormatInfo)
        CType(Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Border = ComplexBorder39
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).CellType = TextCellType39
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Border = ComplexBorder40
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).CellType = TextCellType40
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).Border = ComplexBorder41
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).CellType = TextCellType41
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).Value = "観点"
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Border = ComplexBorder42
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).CellType = TextCellType42
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Value = "配点"
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Border = ComplexBorder43
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).CellType = TextCellType43
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Value = "A"
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).Border = ComplexBorder44
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).CellType = TextCellType44
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).Value = "B"
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).Border = ComplexBorder45
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).CellType = TextCellType45
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).Value = "観点"
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).Border = ComplexBorder46
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).CellType = TextCellType46
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).Value = "配点"
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).Border = ComplexBorder47
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).CellType = TextCellType47
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).Value = "A"
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).Border = ComplexBorder48
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).CellType = TextCellType48
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).Value = "B"
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).Border = ComplexBorder49
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).CellType = TextCellType49
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).Value = "観点"
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 12).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 12).Border = ComplexBorder50
        Me.FpSpread1_Sheet1.Cells.Get(1, 12).CellType = TextCellType50
        Me.FpSpread1_Sheet1.Cells.Get(1, 12).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 12).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 12).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 12).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 12).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 12).Value = "配点"
        Me.FpSpread1_Sheet1.Cells.Get(1, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 13).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 13).Border = ComplexBorder51
        Me.FpSpread1_Sheet1.Cells.Get(1, 13).CellType = TextCellType51
        Me.FpSpread1_Sheet1.Cells.Get(1, 13).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 13).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 13).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 13).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 13).Value = "A"
        Me.FpSpread1_Sheet1.Cells.Get(1, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 14).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 14).Border = ComplexBorder52
        Me.FpSpread1_Sheet1.Cells.Get(1, 14).CellType = TextCellType52
        Me.FpSpread1_Sheet1.Cells.Get(1, 14).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 14).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 14).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 14).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 14).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 14).Value = "B"
        Me.FpSpread1_Sheet1.Cells.Get(1, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 15).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 15).Border = ComplexBorder53
        Me.FpSpread1_Sheet1.Cells.Get(1, 15).CellType = TextCellType53
        Me.FpSpread1_Sheet1.Cells.Get(1, 15).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 15).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 15).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 15).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 15).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 15).Value = "観点"
        Me.FpSpread1_Sheet1.Cells.Get(1, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 16).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 16).Border = ComplexBorder54
        Me.FpSpread1_Sheet1.Cells.Get(1, 16).CellType = TextCellType54
        Me.FpSpread1_Sheet1.Cells.Get(1, 16).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 16).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 16).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 16).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 16).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 16).Value = "配点"
        Me.FpSpread1_Sheet1.Cells.Get(1, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 17).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 17).Border = ComplexBorder55
        Me.FpSpread1_Sheet1.Cells.Get(1, 17).CellType = TextCellType55
        Me.FpSpread1_Sheet1.Cells.Get(1, 17).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 17).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 17).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 17).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 17).Value = "A"
        Me.FpSpread1_Sheet1.Cells.Get(1, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 18).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 18).Border = ComplexBorder56
        Me.FpSpread1_Sheet1.Cells.Get(1, 18).CellType = TextCellType56
        Me.FpSpread1_Sheet1.Cells.Get(1, 18).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 18).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 18).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 18).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 18).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 18).Value = "B"
        Me.FpSpread1_Sheet1.Cells.Get(1, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 19).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 19).Border = ComplexBorder57
        Me.FpSpread1_Sheet1.Cells.Get(1, 19).CellType = TextCellType57
        Me.FpSpread1_Sheet1.Cells.Get(1, 19).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 19).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 19).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 19).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 19).Value = "観点"
        Me.FpSpread1_Sheet1.Cells.Get(1, 19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 20).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 20).Border = ComplexBorder58
        Me.FpSpread1_Sheet1.Cells.Get(1, 20).CellType = TextCellType58
        Me.FpSpread1_Sheet1.Cells.Get(1, 20).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 20).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 20).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 20).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 20).Value = "配点"
        Me.FpSpread1_Sheet1.Cells.Get(1, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 21).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 21).Border = ComplexBorder59
        Me.FpSpread1_Sheet1.Cells.Get(1, 21).CellType = TextCellType59
        Me.FpSpread1_Sheet1.Cells.Get(1, 21).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 21).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 21).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 21).Value = "A"
        Me.FpSpread1_Sheet1.Cells.Get(1, 21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 22).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 22).Border = ComplexBorder60
        Me.FpSpread1_Sheet1.Cells.Get(1, 22).CellType = TextCellType60
        Me.FpSpread1_Sheet1.Cells.Get(1, 22).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 22).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 22).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 22).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 22).Value = "B"
        Me.FpSpread1_Sheet1.Cells.Get(1, 22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 23).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 23).Border = ComplexBorder61
        Me.FpSpread1_Sheet1.Cells.Get(1, 23).CellType = TextCellType61
        Me.FpSpread1_Sheet1.Cells.Get(1, 23).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 23).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 23).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 23).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 23).ParseFormatInfo = CType(CultureInfo1.NumberFormat.Clone(), System.Globalization.NumberFormatInfo)
        CType(Me.FpSpread1_Sheet1.Cells.Get(1, 23).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpread1_Sheet1.Cells.Get(1, 23).ParseFormatString = "n"
        Me.FpSpread1_Sheet1.Cells.Get(1, 23).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 24).Border = ComplexBorder62
        Me.FpSpread1_Sheet1.Cells.Get(1, 25).Border = ComplexBorder63
        Me.FpSpread1_Sheet1.Cells.Get(1, 26).Border = ComplexBorder64
        Me.FpSpread1_Sheet1.Cells.Get(1, 27).Border = ComplexBorder65
        Me.FpSpread1_Sheet1.Cells.Get(1, 28).Border = ComplexBorder66
        Me.FpSpread1_Sheet1.Cells.Get(1, 29).Border = ComplexBorder67
        Me.FpSpread1_Sheet1.Cells.Get(1, 30).Border = ComplexBorder68
        Me.FpSpread1_Sheet1.Cells.Get(1, 31).Border = ComplexBorder69
        Me.FpSpread1_Sheet1.Cells.Get(1, 32).Border = ComplexBorder70
        Me.FpSpread1_Sheet1.Cells.Get(1, 33).Border = ComplexBorder71
        Me.FpSpread1_Sheet1.Cells.Get(1, 34).Border = ComplexBorder72
        Me.FpSpread1_Sheet1.Cells.Get(1, 35).Border = ComplexBorder73
        Me.FpSpread1_Sheet1.Cells.Get(1, 36).Border = ComplexBorder74
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 21.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 23.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 176.0!
        Me.FpSpread1_Sheet1.Columns.Get(3).Width = 80.0!
        Me.FpSpread1_Sheet1.Columns.Get(4).Width = 36.0!
        Me.FpSpread1_Sheet1.Columns.Get(5).Width = 31.0!
        Me.FpSpread1_Sheet1.Columns.Get(6).Width = 31.0!
        Me.FpSpread1_Sheet1.Columns.Get(7).Width = 80.0!
        Me.FpSpread1_Sheet1.Columns.Get(8).Width = 36.0!
        Me.FpSpread1_Sheet1.Columns.Get(9).Width = 31.0!
        Me.FpSpread1_Sheet1.Columns.Get(10).Width = 31.0!
        Me.FpSpread1_Sheet1.Columns.Get(11).Width = 80.0!
        Me.FpSpread1_Sheet1.Columns.Get(12).Width = 36.0!
        Me.FpSpread1_Sheet1.Columns.Get(13).Width = 31.0!
        Me.FpSpread1_Sheet1.Columns.Get(14).Width = 31.0!
        Me.FpSpread1_Sheet1.Columns.Get(15).Width = 80.0!
        Me.FpSpread1_Sheet1.Columns.Get(16).Width = 36.0!
        Me.FpSpread1_Sheet1.Columns.Get(17).Width = 31.0!
        Me.FpSpread1_Sheet1.Columns.Get(18).Width = 31.0!
        Me.FpSpread1_Sheet1.Columns.Get(19).Width = 80.0!
        Me.FpSpread1_Sheet1.Columns.Get(20).Width = 36.0!
        Me.FpSpread1_Sheet1.Columns.Get(21).Width = 31.0!
        Me.FpSpread1_Sheet1.Columns.Get(22).Width = 31.0!
        Me.FpSpread1_Sheet1.Columns.Get(23).Width = 28.0!
        Me.FpSpread1_Sheet1.Columns.Get(24).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(24).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(25).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(25).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(26).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(26).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(27).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(27).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(28).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(28).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(29).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(29).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(30).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(30).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(31).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(31).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(32).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(32).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(33).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(33).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(34).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(34).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(35).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(35).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(36).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(36).Width = 100.0!
        Me.FpSpread1_Sheet1.FrozenColumnCount = 3
        Me.FpSpread1_Sheet1.FrozenRowCount = 2
        Me.FpSpread1_Sheet1.FrozenTrailingColumnCount = 14
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.ArrangeValue = 2
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(212, 35)
        Me.ComHimaSubPanel1.TabIndex = 6
        Me.ComHimaSubPanel1.Title = "入力方法の説明"
        Me.ComHimaSubPanel1.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.青
        '
        'ComHimaSubPanel2
        '
        Me.ComHimaSubPanel2.ArrangeValue = 1
        Me.ComHimaSubPanel2.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel2.Controls.Add(Me.Label1)
        Me.ComHimaSubPanel2.Controls.Add(Me.Label2)
        Me.ComHimaSubPanel2.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel2.Location = New System.Drawing.Point(0, 26)
        Me.ComHimaSubPanel2.Name = "ComHimaSubPanel2"
        Me.ComHimaSubPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel2.Size = New System.Drawing.Size(212, 64)
        Me.ComHimaSubPanel2.TabIndex = 7
        Me.ComHimaSubPanel2.Title = "単元の追加"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(11, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "は右クリックで作成し移動します。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(11, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "追加する単元を最下行で作成、また"
        '
        'ComHimaSubPanel3
        '
        Me.ComHimaSubPanel3.ArrangeValue = 1
        Me.ComHimaSubPanel3.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel3.Controls.Add(Me.Label11)
        Me.ComHimaSubPanel3.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel3.Location = New System.Drawing.Point(0, 82)
        Me.ComHimaSubPanel3.Name = "ComHimaSubPanel3"
        Me.ComHimaSubPanel3.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel3.Size = New System.Drawing.Size(212, 50)
        Me.ComHimaSubPanel3.TabIndex = 8
        Me.ComHimaSubPanel3.Title = "単元の保留"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.Label11.Location = New System.Drawing.Point(11, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(197, 12)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "保留する単元にチェックをします。"
        '
        'ComHimaSubPanel4
        '
        Me.ComHimaSubPanel4.ArrangeValue = 1
        Me.ComHimaSubPanel4.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel4.Controls.Add(Me.Label10)
        Me.ComHimaSubPanel4.Controls.Add(Me.Label12)
        Me.ComHimaSubPanel4.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel4.Location = New System.Drawing.Point(0, 123)
        Me.ComHimaSubPanel4.Name = "ComHimaSubPanel4"
        Me.ComHimaSubPanel4.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel4.Size = New System.Drawing.Size(212, 64)
        Me.ComHimaSubPanel4.TabIndex = 9
        Me.ComHimaSubPanel4.Title = "単元の移動"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.Label10.Location = New System.Drawing.Point(11, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 12)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "で移動します。"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.Label12.Location = New System.Drawing.Point(11, 31)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(197, 12)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "移動する単元を選択し、矢印ボタン"
        '
        'btnOrderBack
        '
        Me.btnOrderBack.BackColor = System.Drawing.Color.Transparent
        Me.btnOrderBack.ImageName = "B_単元順を初期値に戻す"
        Me.btnOrderBack.Location = New System.Drawing.Point(14, 192)
        Me.btnOrderBack.Name = "btnOrderBack"
        Me.btnOrderBack.Size = New System.Drawing.Size(185, 33)
        Me.btnOrderBack.TabIndex = 0
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.ImageName = "設定のクリア"
        Me.btnClear.Location = New System.Drawing.Point(14, 232)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(185, 33)
        Me.btnClear.TabIndex = 1
        '
        'pnlPTestFlg1
        '
        Me.pnlPTestFlg1.ArrangeValue = 1
        Me.pnlPTestFlg1.BackColor = System.Drawing.Color.White
        Me.pnlPTestFlg1.Controls.Add(Me.lblVHan)
        Me.pnlPTestFlg1.Controls.Add(Me.chkVHanFlg3)
        Me.pnlPTestFlg1.Controls.Add(Me.chkVHanFlg2)
        Me.pnlPTestFlg1.Controls.Add(Me.chkVHanFlg1)
        Me.pnlPTestFlg1.Controls.Add(Me.lblPHan)
        Me.pnlPTestFlg1.Controls.Add(Me.chkPHanFlg3)
        Me.pnlPTestFlg1.Controls.Add(Me.chkPHanFlg2)
        Me.pnlPTestFlg1.Controls.Add(Me.chkPHanFlg1)
        Me.pnlPTestFlg1.Controls.Add(Me.lblPHanFlg)
        Me.pnlPTestFlg1.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pnlPTestFlg1.Location = New System.Drawing.Point(0, 270)
        Me.pnlPTestFlg1.Name = "pnlPTestFlg1"
        Me.pnlPTestFlg1.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlPTestFlg1.Size = New System.Drawing.Size(212, 146)
        Me.pnlPTestFlg1.TabIndex = 2
        Me.pnlPTestFlg1.Title = "得点反映の設定"
        '
        'lblVHan
        '
        Me.lblVHan.AutoSize = True
        Me.lblVHan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVHan.Location = New System.Drawing.Point(103, 64)
        Me.lblVHan.Name = "lblVHan"
        Me.lblVHan.Size = New System.Drawing.Size(41, 12)
        Me.lblVHan.TabIndex = 109
        Me.lblVHan.Text = "ﾁｬﾚﾝｼﾞ"
        '
        'chkVHanFlg3
        '
        Me.chkVHanFlg3.AutoSize = True
        Me.chkVHanFlg3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chkVHanFlg3.Location = New System.Drawing.Point(114, 125)
        Me.chkVHanFlg3.MoveType = ComControl.ComCheckBox.遷移タイプ.自動遷移
        Me.chkVHanFlg3.Name = "chkVHanFlg3"
        Me.chkVHanFlg3.Size = New System.Drawing.Size(60, 16)
        Me.chkVHanFlg3.TabIndex = 5
        Me.chkVHanFlg3.Text = "３学期"
        Me.chkVHanFlg3.UseVisualStyleBackColor = True
        '
        'chkVHanFlg2
        '
        Me.chkVHanFlg2.AutoSize = True
        Me.chkVHanFlg2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chkVHanFlg2.Location = New System.Drawing.Point(114, 103)
        Me.chkVHanFlg2.MoveType = ComControl.ComCheckBox.遷移タイプ.自動遷移
        Me.chkVHanFlg2.Name = "chkVHanFlg2"
        Me.chkVHanFlg2.Size = New System.Drawing.Size(60, 16)
        Me.chkVHanFlg2.TabIndex = 4
        Me.chkVHanFlg2.Text = "２学期"
        Me.chkVHanFlg2.UseVisualStyleBackColor = True
        '
        'chkVHanFlg1
        '
        Me.chkVHanFlg1.AutoSize = True
        Me.chkVHanFlg1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chkVHanFlg1.Location = New System.Drawing.Point(114, 81)
        Me.chkVHanFlg1.MoveType = ComControl.ComCheckBox.遷移タイプ.自動遷移
        Me.chkVHanFlg1.Name = "chkVHanFlg1"
        Me.chkVHanFlg1.Size = New System.Drawing.Size(60, 16)
        Me.chkVHanFlg1.TabIndex = 3
        Me.chkVHanFlg1.Text = "１学期"
        Me.chkVHanFlg1.UseVisualStyleBackColor = True
        '
        'lblPHan
        '
        Me.lblPHan.AutoSize = True
        Me.lblPHan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPHan.Location = New System.Drawing.Point(13, 64)
        Me.lblPHan.Name = "lblPHan"
        Me.lblPHan.Size = New System.Drawing.Size(41, 12)
        Me.lblPHan.TabIndex = 105
        Me.lblPHan.Text = "ﾌﾟﾚﾃｽﾄ"
        '
        'chkPHanFlg3
        '
        Me.chkPHanFlg3.AutoSize = True
        Me.chkPHanFlg3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chkPHanFlg3.Location = New System.Drawing.Point(24, 125)
        Me.chkPHanFlg3.MoveType = ComControl.ComCheckBox.遷移タイプ.自動遷移
        Me.chkPHanFlg3.Name = "chkPHanFlg3"
        Me.chkPHanFlg3.Size = New System.Drawing.Size(60, 16)
        Me.chkPHanFlg3.TabIndex = 2
        Me.chkPHanFlg3.Text = "３学期"
        Me.chkPHanFlg3.UseVisualStyleBackColor = True
        '
        'chkPHanFlg2
        '
        Me.chkPHanFlg2.AutoSize = True
        Me.chkPHanFlg2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chkPHanFlg2.Location = New System.Drawing.Point(24, 103)
        Me.chkPHanFlg2.MoveType = ComControl.ComCheckBox.遷移タイプ.自動遷移
        Me.chkPHanFlg2.Name = "chkPHanFlg2"
        Me.chkPHanFlg2.Size = New System.Drawing.Size(60, 16)
        Me.chkPHanFlg2.TabIndex = 1
        Me.chkPHanFlg2.Text = "２学期"
        Me.chkPHanFlg2.UseVisualStyleBackColor = True
        '
        'chkPHanFlg1
        '
        Me.chkPHanFlg1.AutoSize = True
        Me.chkPHanFlg1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chkPHanFlg1.Location = New System.Drawing.Point(24, 81)
        Me.chkPHanFlg1.MoveType = ComControl.ComCheckBox.遷移タイプ.自動遷移
        Me.chkPHanFlg1.Name = "chkPHanFlg1"
        Me.chkPHanFlg1.Size = New System.Drawing.Size(60, 16)
        Me.chkPHanFlg1.TabIndex = 0
        Me.chkPHanFlg1.Text = "１学期"
        Me.chkPHanFlg1.UseVisualStyleBackColor = True
        '
        'lblPHanFlg
        '
        Me.lblPHanFlg.AutoSize = True
        Me.lblPHanFlg.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPHanFlg.Location = New System.Drawing.Point(11, 31)
        Me.lblPHanFlg.Name = "lblPHanFlg"
        Me.lblPHanFlg.Size = New System.Drawing.Size(173, 24)
        Me.lblPHanFlg.TabIndex = 104
        Me.lblPHanFlg.Text = "ﾌﾟﾚﾃｽﾄﾁｬﾚﾝｼﾞの得点を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "得点集計、成績分析に反映する"
        '
        'pnlPTestFlg2
        '
        Me.pnlPTestFlg2.ArrangeValue = 1
        Me.pnlPTestFlg2.BackColor = System.Drawing.Color.White
        Me.pnlPTestFlg2.Controls.Add(Me.lblVOmomiRitsu)
        Me.pnlPTestFlg2.Controls.Add(Me.txtVOmomiRitsu)
        Me.pnlPTestFlg2.Controls.Add(Me.chkVOmomiFlg)
        Me.pnlPTestFlg2.Controls.Add(Me.lblPOmomiRitsu)
        Me.pnlPTestFlg2.Controls.Add(Me.txtPOmomiRitsu)
        Me.pnlPTestFlg2.Controls.Add(Me.chkPOmomiFlg)
        Me.pnlPTestFlg2.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pnlPTestFlg2.Location = New System.Drawing.Point(0, 407)
        Me.pnlPTestFlg2.Name = "pnlPTestFlg2"
        Me.pnlPTestFlg2.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlPTestFlg2.Size = New System.Drawing.Size(212, 81)
        Me.pnlPTestFlg2.TabIndex = 3
        Me.pnlPTestFlg2.Title = "重みの一律設定"
        '
        'lblVOmomiRitsu
        '
        Me.lblVOmomiRitsu.AutoSize = True
        Me.lblVOmomiRitsu.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVOmomiRitsu.Location = New System.Drawing.Point(156, 59)
        Me.lblVOmomiRitsu.Name = "lblVOmomiRitsu"
        Me.lblVOmomiRitsu.Size = New System.Drawing.Size(17, 12)
        Me.lblVOmomiRitsu.TabIndex = 1718
        Me.lblVOmomiRitsu.Text = "％"
        '
        'txtVOmomiRitsu
        '
        Me.txtVOmomiRitsu.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtVOmomiRitsu.ContextMenuStrip = Me.cmsMenu
        Me.txtVOmomiRitsu.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("###", "", "", "-", "", "", "")
        Me.txtVOmomiRitsu.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Inside, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtVOmomiRitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtVOmomiRitsu.ForeColor = System.Drawing.Color.Blue
        Me.txtVOmomiRitsu.Format = New GrapeCity.Win.Input.Interop.NumberFormat("###", "", "", "-", "", "", "")
        Me.txtVOmomiRitsu.HighlightText = True
        Me.txtVOmomiRitsu.Location = New System.Drawing.Point(115, 55)
        Me.txtVOmomiRitsu.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtVOmomiRitsu.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtVOmomiRitsu.MoveType = ComControl.ComNumber.遷移タイプ.スプレッドへ
        Me.txtVOmomiRitsu.Name = "txtVOmomiRitsu"
        Me.txtVOmomiRitsu.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtVOmomiRitsu.Separator = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtVOmomiRitsu.Size = New System.Drawing.Size(35, 19)
        Spin2.Enabled = False
        Me.txtVOmomiRitsu.Spin = Spin2
        Me.txtVOmomiRitsu.TabIndex = 3
        Me.txtVOmomiRitsu.TagSave = False
        Me.txtVOmomiRitsu.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtVOmomiRitsu.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'chkVOmomiFlg
        '
        Me.chkVOmomiFlg.AutoSize = True
        Me.chkVOmomiFlg.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chkVOmomiFlg.Location = New System.Drawing.Point(103, 33)
        Me.chkVOmomiFlg.MoveType = ComControl.ComCheckBox.遷移タイプ.自動遷移
        Me.chkVOmomiFlg.Name = "chkVOmomiFlg"
        Me.chkVOmomiFlg.Size = New System.Drawing.Size(60, 16)
        Me.chkVOmomiFlg.TabIndex = 2
        Me.chkVOmomiFlg.Text = "ﾁｬﾚﾝｼﾞ"
        Me.chkVOmomiFlg.UseVisualStyleBackColor = True
        '
        'lblPOmomiRitsu
        '
        Me.lblPOmomiRitsu.AutoSize = True
        Me.lblPOmomiRitsu.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPOmomiRitsu.Location = New System.Drawing.Point(66, 59)
        Me.lblPOmomiRitsu.Name = "lblPOmomiRitsu"
        Me.lblPOmomiRitsu.Size = New System.Drawing.Size(17, 12)
        Me.lblPOmomiRitsu.TabIndex = 1715
        Me.lblPOmomiRitsu.Text = "％"
        '
        'txtPOmomiRitsu
        '
        Me.txtPOmomiRitsu.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPOmomiRitsu.ContextMenuStrip = Me.cmsMenu
        Me.txtPOmomiRitsu.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("###", "", "", "-", "", "", "")
        Me.txtPOmomiRitsu.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Inside, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtPOmomiRitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPOmomiRitsu.ForeColor = System.Drawing.Color.Blue
        Me.txtPOmomiRitsu.Format = New GrapeCity.Win.Input.Interop.NumberFormat("###", "", "", "-", "", "", "")
        Me.txtPOmomiRitsu.HighlightText = True
        Me.txtPOmomiRitsu.Location = New System.Drawing.Point(25, 55)
        Me.txtPOmomiRitsu.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtPOmomiRitsu.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtPOmomiRitsu.MoveType = ComControl.ComNumber.遷移タイプ.スプレッドへ
        Me.txtPOmomiRitsu.Name = "txtPOmomiRitsu"
        Me.txtPOmomiRitsu.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPOmomiRitsu.Separator = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtPOmomiRitsu.Size = New System.Drawing.Size(35, 19)
        Spin1.Enabled = False
        Me.txtPOmomiRitsu.Spin = Spin1
        Me.txtPOmomiRitsu.TabIndex = 1
        Me.txtPOmomiRitsu.TagSave = False
        Me.txtPOmomiRitsu.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtPOmomiRitsu.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'chkPOmomiFlg
        '
        Me.chkPOmomiFlg.AutoSize = True
        Me.chkPOmomiFlg.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chkPOmomiFlg.Location = New System.Drawing.Point(13, 33)
        Me.chkPOmomiFlg.MoveType = ComControl.ComCheckBox.遷移タイプ.自動遷移
        Me.chkPOmomiFlg.Name = "chkPOmomiFlg"
        Me.chkPOmomiFlg.Size = New System.Drawing.Size(60, 16)
        Me.chkPOmomiFlg.TabIndex = 0
        Me.chkPOmomiFlg.Text = "ﾌﾟﾚﾃｽﾄ"
        Me.chkPOmomiFlg.UseVisualStyleBackColor = True
        '
        'btnHyoka
        '
        Me.btnHyoka.BackColor = System.Drawing.Color.Transparent
        Me.btnHyoka.ImageName = "画面評価基準の設定"
        Me.btnHyoka.Location = New System.Drawing.Point(14, 534)
        Me.btnHyoka.Name = "btnHyoka"
        Me.btnHyoka.Size = New System.Drawing.Size(185, 33)
        Me.btnHyoka.TabIndex = 5
        '
        'btnFncRW
        '
        Me.btnFncRW.BackColor = System.Drawing.Color.Transparent
        Me.btnFncRW.ImageName = "設定の書出_読込"
        Me.btnFncRW.Location = New System.Drawing.Point(14, 494)
        Me.btnFncRW.Name = "btnFncRW"
        Me.btnFncRW.Size = New System.Drawing.Size(185, 33)
        Me.btnFncRW.TabIndex = 4
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDown.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown.ForeColor = System.Drawing.Color.Black
        Me.btnDown.Location = New System.Drawing.Point(815, 287)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(25, 82)
        Me.btnDown.TabIndex = 7
        Me.btnDown.Text = "↓"
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp.ForeColor = System.Drawing.Color.Black
        Me.btnUp.Location = New System.Drawing.Point(815, 199)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(25, 82)
        Me.btnUp.TabIndex = 6
        Me.btnUp.Text = "↑"
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(136, 542)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(673, 14)
        Me.Label13.TabIndex = 1722
        Me.Label13.Text = " P ＋単元名 ・・・プレテストの単元"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(593, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(262, 13)
        Me.Label14.TabIndex = 52
        Me.Label14.Text = "（国語・社会・算数・理科・外国語）"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersionUp
        '
        Me.lblVersionUp.AutoSize = True
        Me.lblVersionUp.BackColor = System.Drawing.Color.Transparent
        Me.lblVersionUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVersionUp.ForeColor = System.Drawing.Color.White
        Me.lblVersionUp.Location = New System.Drawing.Point(305, 7)
        Me.lblVersionUp.Name = "lblVersionUp"
        Me.lblVersionUp.Size = New System.Drawing.Size(602, 13)
        Me.lblVersionUp.TabIndex = 53
        Me.lblVersionUp.Text = "2学期/後期以降の単元は、バージョンアップ（8月予定）で追加することができます。  "
        Me.lblVersionUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F_Setteikyo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 689)
        Me.EXCELボタン = False
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.ティーチャー
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.Setteikyo
        Me.Name = "F_Setteikyo"
        Me.SubMenuNo = ComShare.CS.clsCst.メニューNO.Setteikyo
        Me.Tag = ""
        Me.Title = "テストの設定"
        Me.保留単元取得 = True
        Me.全校年度コンボ使用 = False
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.Excel
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.使用しない
        Me.学級コンボ使用 = False
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.メニューに戻る
        Me.Controls.SetChildIndex(Me.pnlOther, 0)
        Me.Controls.SetChildIndex(Me.btnTenkey, 0)
        Me.Controls.SetChildIndex(Me.pnlUndoRedo, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.cmbClass, 0)
        Me.Controls.SetChildIndex(Me.pnlBase, 0)
        Me.Controls.SetChildIndex(Me.pnlRight, 0)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlFill.ResumeLayout(False)
        Me.pnlFill.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        CType(Me.picSubject6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsMenu.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComHimaSubPanel2.ResumeLayout(False)
        Me.ComHimaSubPanel2.PerformLayout()
        Me.ComHimaSubPanel3.ResumeLayout(False)
        Me.ComHimaSubPanel3.PerformLayout()
        Me.ComHimaSubPanel4.ResumeLayout(False)
        Me.ComHimaSubPanel4.PerformLayout()
        Me.pnlPTestFlg1.ResumeLayout(False)
        Me.pnlPTestFlg1.PerformLayout()
        Me.pnlPTestFlg2.ResumeLayout(False)
        Me.pnlPTestFlg2.PerformLayout()
        CType(Me.txtVOmomiRitsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPOmomiRitsu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
