''' <summary>
''' Maps a grade, subject code, JunkyoCd and MondaiKbn to a folder string. The integer fields
''' default to -1.
''' </summary>
Public Class SY_FOLDER
    Public Property Nen() As Integer = -1
    Public Property SubjectCd() As Integer = -1
    Public Property JunkyoCd() As String = String.Empty
    Public Property MondaiKbn() As Integer = -1
    Public Property Folder() As String = String.Empty
End Class
