''' <summary>
''' 画面の共通区分（カーソル・移動方向）
''' </summary>
Public Class ComFunc

    ''' <summary>
    ''' カーソル移動方向（値は M_PRINT_DEFAULT.S01 と同じ 1・2）
    ''' </summary>
    Public Enum EnumCursor As Integer
        ''' <summary>行（右へ）</summary>
        Row = 1
        ''' <summary>セル（下へ）</summary>
        Cell = 2
    End Enum

    ''' <summary>
    ''' 児童の並び順（1:昇順、2:降順）
    ''' </summary>
    Public Enum EnumMoveCursor As Integer
        ''' <summary>昇順</summary>
        Right = 1
        ''' <summary>降順</summary>
        Down = 2
    End Enum

End Class
