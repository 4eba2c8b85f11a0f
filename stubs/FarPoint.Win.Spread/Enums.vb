' Stand-in for FarPoint Spread for Windows Forms (a plain grid), written from this program's calls.
' This file: the enumerations of FarPoint.Win.Spread, with the member names the program uses.

Namespace FarPoint.Win.Spread

    Public Enum CellHorizontalAlignment
        General = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum

    Public Enum CellVerticalAlignment
        General = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum OperationMode
        Normal = 0
        [ReadOnly] = 1
        RowMode = 2
        SingleSelect = 3
        MultiSelect = 4
        ExtendedSelect = 5
        None = 6
    End Enum

    Public Enum InputMapMode
        WhenFocused = 0
        WhenAncestorOfFocused = 1
    End Enum

    Public Enum SplitBoxPolicy
        AsNeeded = 0
        Always = 1
        Never = 2
        Disabled = 3
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded = 0
        Always = 1
        Never = 2
    End Enum

    Public Enum ScrollBarTrackPolicy
        Off = 0
        Vertical = 1
        Horizontal = 2
        Both = 3
    End Enum

    Public Enum BorderCollapse
        [Default] = 0
        Separate = 1
        Collapse = 2
        Simple = 3
    End Enum

    Public Enum SpreadPanningMode
        Both = 0
        Disabled = 1
        Off = 2
        Never = 3
        Panning = 4
        Vertical = 5
        Horizontal = 6
    End Enum

    Public Enum PrintOrientation
        Auto = 0
        Portrait = 1
        Landscape = 2
    End Enum

    Public Enum VerticalPosition
        Top = 0
        Center = 1
        Bottom = 2
        Nearest = 3
    End Enum

    Public Enum HorizontalPosition
        Left = 0
        Center = 1
        Right = 2
        Nearest = 3
    End Enum

    Public Enum TabStripPolicy
        AsNeeded = 0
        Always = 1
        Never = 2
    End Enum

    Public Enum TabStripButtonPolicy
        AsNeeded = 0
        Always = 1
        Never = 2
        ShowAtLeastOne = 3
    End Enum

    Public Enum NoteStyle
        Hidden = 0
        PopupNote = 1
        StickyNote = 2
    End Enum

    Public Enum GridLineType
        None = 0
        Flat = 1
        Raised = 2
        Lowered = 3
    End Enum

    Public Enum SelectionStyles
        None = 0
        SelectionColors = 1
        Both = 3
    End Enum

End Namespace

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>What a combo box cell keeps as its value: the index, the text or the ItemData entry.</summary>
    Public Enum EditorValue
        Index = 0
        [String] = 1
        ItemData = 2
    End Enum

    ''' <summary>Where the caret goes when the editor opens.</summary>
    Public Enum EditorFocusCursorPosition
        MouseCursor = 0
        FirstInputPosition = 1
        LastInputPosition = 2
        Start = 3
        [End] = 4
        Top = 5
        Bottom = 6
        UpperLeft = 7
        ToEnd = 8
        SelectAll = 9
    End Enum

End Namespace
