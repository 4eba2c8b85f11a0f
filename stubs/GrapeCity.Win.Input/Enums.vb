' Stand-in for GrapeCity InputMan (GrapeCity.Win.Input.Interop): the enumerations its callers name,
' written from this program's calls (the InputMan-derived boxes in 017_ComControl and the designer
' files). Members are the names the code uses. Where a designer file casts a number instead
' (CType(1, ScrollBarMode)), the number is kept as it is.
Namespace GrapeCity.Win.Input.Interop

    ''' <summary>
    ''' Horizontal text alignment (Number.TextHAlign, ComEdit.TextHAlign).
    ''' </summary>
    Public Enum AlignHorizontal
        NotSet
        Left
        Center
        Right
        Near
        Far
    End Enum

    ''' <summary>
    ''' Vertical text alignment (Number.TextVAlign, ComEdit.TextVAlign).
    ''' </summary>
    Public Enum AlignVertical
        NotSet
        Top
        Middle
        Center
        Bottom
    End Enum

    ''' <summary>
    ''' Where the drop-down button sits (DropDown constructor).
    ''' </summary>
    Public Enum ButtonPosition
        Right
        Left
        Inside
        Outside
    End Enum

    ''' <summary>
    ''' When a spin or drop-down button is shown.
    ''' </summary>
    Public Enum Visibility
        NotShown
        Shown
        ShowAlways
        Hidden
        [Auto]
    End Enum

    ''' <summary>
    ''' Signs a Number accepts.
    ''' </summary>
    Public Enum ValueSign
        None
        Positive
        Plus
        Plus_Minus
    End Enum

    ''' <summary>
    ''' What clearing a Number leaves behind; kept for the callers, not acted on here.
    ''' </summary>
    Public Enum ClearAction
        NullReplace
        ClearValue
        ClearAll
        AllText
        EmptyString
        DefaultValue
        Minimum
        SpinToMin
    End Enum

    ''' <summary>
    ''' Style of the grid line ComEdit keeps (Line constructor).
    ''' </summary>
    Public Enum LineStyle
        None
        Empty
    End Enum

    ''' <summary>
    ''' Wrapping setting ComEdit keeps.
    ''' </summary>
    Public Enum WrapMode
        None
        NoWrap
        [Char]
        CharWrap
    End Enum

    ''' <summary>
    ''' Ellipsis setting ComEdit keeps.
    ''' </summary>
    Public Enum EllipsisMode
        None
        Normal
    End Enum

    ''' <summary>
    ''' Scroll-bar setting ComEdit keeps.
    ''' </summary>
    Public Enum ScrollBarMode
        Fixed
    End Enum

    ''' <summary>
    ''' Which of the Left/Right keys leave ComEdit at the text's edge.
    ''' </summary>
    Public Enum ExitOnLeftRightKey
        None
        Left
        Right
        Both
    End Enum

End Namespace
