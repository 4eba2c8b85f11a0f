''' <summary>
''' Holds a subject code and name; ToString gives the name and SubjectNmEx gives a spaced form of
''' it.
''' </summary>
Public Class SY_SUBJECT

    Public Sub New()

    End Sub

    Public Property SubjectCd() As Integer = -1
    Public Property SubjectNm() As String = String.Empty

    ''' <summary>
    ''' 先頭科目に全角スペースをくっつける
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SubjectNmEx() As String
        Get

            ' 科目名文字列が2ヶのときのみ
            If Me.SubjectNm.Length = 2 Then

                Return Me.SubjectNm.Substring(0, 1) + "　" + Me.SubjectNm.Substring(1, 1)

            Else

                Return Me.SubjectNm

            End If
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return SubjectNm
    End Function

End Class
