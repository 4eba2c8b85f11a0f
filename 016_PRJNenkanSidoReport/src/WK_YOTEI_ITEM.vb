' One schedule entry: its date and text, a holiday flag that WK_YOTEI treats as a red entry when
' it equals 1, and the font, line, height and text-box values used for layout.
Imports GrapeCity.ActiveReports.SectionReportModel

Public Class WK_YOTEI_ITEM

    Public Property [Date] As String = String.Empty
    Public Property Yotei As String = String.Empty
    Public Property KyujitsuFlg As Integer = 0
    Public Property Lines As Integer = 0
    Public Property Height As Single = 0.0
    Public Property PrintFont As Font
    Public Property PrintLines As Integer = 0
    Public Property PrintHeight As Single = 0.0
    Public Property HeightOver As Boolean = False
    Public Property Tx As TextBox
    Public Property TxT As List(Of TextBox)

End Class
