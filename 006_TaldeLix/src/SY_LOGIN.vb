''' <summary>
''' Holds teacher login data. ToString shows TeacherNm alone when TeacherId is empty; otherwise it
''' adds 先生, and when ShowClassName is true it also adds Nen and Kumi.
''' </summary>
Public Class SY_LOGIN

    Public Sub New()
    End Sub

    Public Property TeacherId() As String = String.Empty
    Public Property TeacherNm() As String = String.Empty
    Public Property TeacherKbn() As Integer = -1
    Public Property Nen() As Integer = -1
    Public Property Kumi() As String = String.Empty
    Public Property SubjectCd() As Integer = -1
    Public Property OpenFlg() As Integer = -1
    Public Property ShowClassName() As Boolean = False
    Public Property ClassId() As String = String.Empty

    Public Overrides Function ToString() As String
        If String.IsNullOrEmpty(Me.TeacherId) Then
            Return Me.TeacherNm
        Else
            ' With TeacherNm "A", Nen 3, Kumi "2" and ShowClassName true, the result is
            ' "A先生(3年2組)".
            Return If(Me.ShowClassName = False, Me.TeacherNm + "先生", _
                        Me.TeacherNm + "先生(" + Me.Nen.ToString() + "年" + Me.Kumi + "組)")
        End If

    End Function

End Class
