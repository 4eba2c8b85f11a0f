''' <summary>
''' Holds the settings for one column: its linked TC_TANGEN, TC_TANGEN_HOJO, TC_KANTEN and SY_KANTEN
''' records, its Enum列種類 kind, its span (default 1) and zero-based index positions, and its break
''' and right-line flags, both False unless set.
''' </summary>
Public Class ColInfo

#Region " プロパティ定義 "
    Public Property TC_TANGEN As ComTeacher.TC_TANGEN
    Public Property TC_HOJOBO As ComTeacher.TC_TANGEN_HOJO
    Public Property TC_KANTEN As ComTeacher.TC_KANTEN
    Public Property SY_KANTEN As TaldeLix.SY_KANTEN
    Public Property ColType As Enum列種類
    Public Property [Break] As Boolean = False
    Public Property ColSpan As Integer = 1
    Public Property ColIndex As Integer = 0
    Public Property StartIndex As Integer = 0
    Public Property RightLine As Boolean = False
#End Region

    Public Enum Enum列種類
        単元観点
        態度
        合計
        到達率
        評価
    End Enum

End Class
