''' <summary>
''' Record whose integer properties start at -1 until assigned, while Bunrei starts as an empty
''' string.
''' </summary>
Public Class FX_DBUNREI
    Public Property KomokuId As Integer = -1   ' 項目ＩＤ
    Public Property NEN As Integer = -1        ' 年
    Public Property Point As Integer = -1      ' ポイント
    Public Property Id As Integer = -1         ' No
    Public Property Bunrei As String = String.Empty    ' 分例

End Class
