''' <summary>
''' 単元別結果（LIST_JD_TANGEN が児童・教科ごとに持つ）。-1 は未設定。
''' </summary>
Public Class JD_TANGEN
    Public Property JidoId As String = String.Empty         '児童ID
    Public Property Gaki As Integer = -1                    '学期
    Public Property SubjectCd As Integer = -1               '教科コード
    Public Property TangenCd As String = String.Empty       '単元コード
    Public Property TangenGoukei As Integer = -1            '単元合計
    Public Property TangenRitu As Integer = -1              '単元到達率
    Public Property TangenHyoka As String = String.Empty    '単元評価
End Class
