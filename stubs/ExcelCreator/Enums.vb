' Stand-in for AdvanceSoftware ExcelCreator (the XlsCreator / XlsxCreator components): the
' enumerations its callers name. Written from the callers in this code. The workbooks themselves
' are read and written by the NuGet package ClosedXML 0.95.4 (see Book.vb).
'
' Several callers spell one value in different ways (Thin, BorderThin, xlThin, Style01 ...); each
' spelling is a member of its own with the same value. Callers also cast the old numeric values
' (16777216 = &H1000000 for a thin line, &H70000008 for black); Book.vb reads those too.
Namespace AdvanceSoftware.ExcelCreator

    ''' <summary>
    ''' Line style of a border. The number is the style's place in Excel's list (1 thin, 2 medium,
    ''' 3 dashed, 4 dotted, 5 thick, 6 double, 7 hair); the same number shifted 24 bits left is read
    ''' alike.
    ''' </summary>
    Public Enum BorderStyle As Integer
        None = 0
        Thin = 1
        BorderThin = 1
        xlThin = 1
        Style01 = 1
        MediumBorder = 2
        BorderDash = 3
        BorderDotted = 4
        DOTTED_L = 4
        ThickBorder = 5
        [Double] = 6
        ダブル線 = 6
        下二重 = 6
        Hair = 7
        xlHair = 7
        Style02 = 7
    End Enum

    ''' <summary>
    ''' Colour. The named members are Excel palette entries (&amp;H70000000 plus the palette index,
    ''' 8 = black); any value below &amp;H1000000 is an RGB colour as made by RGB(r, g, b), so
    ''' clsUtil.ExlColorChg(c) is CType(RGB(c.R, c.G, c.B), xlColor).
    ''' </summary>
    Public Enum xlColor As Integer
        Black = &H70000008
        xlColor_Black = &H70000008
        xlColorBlack = &H70000008
        White = &H70000009
        Blue = &H7000000C
        Yellow = &H7000000D
        Green = &H70000011
        LightGray = &H70000016
        LightGreen = &H7000002A
        xlColorGrayE5 = &HE5E5E5
        Automatic = &H70000040
        Auto = &H70000040
    End Enum

    Public Enum HorizontalAlignment As Integer
        General = 0
        Left = 1
        xlHAlignLeft = 1
        Alignment_Left = 1
        Center = 2
        xlHAlignCenter = 2
        Alignment_HCenter = 2
        HorizontalAlignment_Center = 2
        Right = 3
        xlHAlignRight = 3
        Alignment_Right = 3
        HorizontalAlignment_Right = 3
        rightEx = 3
        Justify = 5
        centering = 6
    End Enum

    Public Enum VerticalAlignment As Integer
        Top = 0
        Center = 1
        Middle = 1
        xlVAlignCenter = 1
        Bottom = 2
        Justify = 3
        VerticalAlignment_Distributed = 4
    End Enum

    ''' <summary>
    ''' Which edges Attr.Box draws: the outline (Box, around), the outline and every inner line
    ''' (Ltc), or one edge of the range.
    ''' </summary>
    Public Enum BoxType As Integer
        Box = 0
        around = 0
        Ltc = 1
        Left = 2
        Right = 3
        Top = 4
        Over = 4
        Bottom = 5
        Under = 5
    End Enum

    ''' <summary>
    ''' Text direction: Vertical stacks the characters, xlOrientUpward turns the text 90 degrees.
    ''' </summary>
    Public Enum Orientation As Integer
        Horizontal = 0
        Vertical = 1
        VerticalFarEast = 1
        Orientation_上下逆 = 1
        xlOrientUpward = 2
    End Enum

    ''' <summary>
    ''' Same numbers as System.Drawing.FontStyle, which callers pass in as well (Font.Style).
    ''' </summary>
    Public Enum FontStyle As Integer
        Standard = 0
        Bold = 1
    End Enum

End Namespace
