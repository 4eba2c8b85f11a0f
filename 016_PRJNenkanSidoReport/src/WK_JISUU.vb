''' <summary>
''' Plain holder of one month's layout values (positions, widths, overflow flag, optional
''' REP_TANGEN) with defaults; JisuuUmu starts True, everything else zero, False or Nothing.
''' </summary>
Public Class WK_JISUU
    Public Property GAKI As Integer = 0
    Public Property MONTH As Integer = 0
    Public Property X As Integer = 0
    Public Property Width As Integer = 0
    Public Property JisuuUmu As Boolean = True
    Public Property TAN As REP_TANGEN = Nothing
    Public Property OverFlow As Boolean = False
    Public Property OutputPos As Integer = 0
    Public Property OutputWidth As Integer = 0
End Class
