''' <summary>
''' 時間割クラス
''' </summary>
''' <remarks></remarks>
Public Class JD_JIKANWARI

    ''' <summary>教員ＩＤ</summary>
    Public Property TeacherId() As String = String.Empty
    ''' <summary>年度</summary>
    Public Property Nendo() As Integer = -1
    ''' <summary>年</summary>
    Public Property Nen() As Integer = -1
    ''' <summary>クラスＩＤ</summary>
    Public Property ClassId() As String = String.Empty
    ''' <summary>児童ID</summary>
    Public Property JidoId() As String = String.Empty
    ''' <summary>連番（連番単位）</summary>
    Public Property RenNo() As Integer = -1
    ''' <summary>曜日（１:月・２:火・・・・・６:土）</summary>
    Public Property Weekday() As Integer = -1
    ''' <summary>時限</summary>
    Public Property Time() As Integer = -1
    ''' <summary>副連番</summary>
    Public Property SubRenNo() As Integer = -1
    ''' <summary>教科順番</summary>
    Public Property SubjectSeqNo() As Integer = -1
    ''' <summary>時間（分）</summary>
    Public Property Minutes() As Integer = 0
    ''' <summary>科目モジュールリスト</summary>
    Public Property Modules() As New LIST_JD_MODULE

End Class
