''' <summary>
''' Describes one sheet column: its kind, position and span, plus the subject and KantenCd it
''' belongs to.
''' </summary>
Public Class GaksyuInfo

    ''' <summary>
    ''' This is a separate type from IExcel.学習のようす even though it has the same members.
    ''' </summary>
    Public Enum Enum学習のようす
        観点
        評定
        合計

        '呼び出し側が使う名前（同じ値）
        評価 = 観点
        学習内容 = 観点
        空 = 合計
        個人内評価 = 合計
    End Enum


    ''' <summary>
    ''' 列種別
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ColType As Enum学習のようす = Enum学習のようす.観点

    ''' <summary>
    ''' 列番号
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ColIndex As Integer = 0

    ''' <summary>
    ''' 列幅
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ColSpan As Integer = 0

    Public Property SubjectCd As Integer = 0
    Public Property SubjectNm As String = String.Empty
    Public Property KantenCd As Integer = 0
    Public Property KantenNm As String = String.Empty
    Public Property StartCol As Boolean = False
    Public Property LastCol As Boolean = False
End Class
