''' <summary>
''' Carries one set of score figures keyed by teacher, class and subject fields. Each numeric
''' property starts at -1 and each text property starts empty until it is assigned.
''' </summary>
Public Class CL_AVERAGE_TANGEN
    Public Property TeacherID As String = String.Empty
    Public Property ClassId As String = String.Empty
    Public Property Gaki As Integer = -1
    Public Property SubjectCd As Integer = -1
    Public Property TangenCd As String = String.Empty
    Public Property PKantenCd As Integer = -1
    Public Property CKantenCd As Integer = -1
    Public Property KantenCd() As Integer
        Get
            ' The combined code is -1 whenever PKantenCd is -1, whatever CKantenCd holds.
            ' Otherwise clsUtil.GetKanten joins the two parts.
            If Me.PKantenCd = -1 Then
                Return -1
            Else
                Return ComShare.clsUtil.GetKanten(Me.PKantenCd, Me.CKantenCd)
            End If
        End Get
        Set(value As Integer)
            ' The value is split only when it differs from the current combination, so assigning
            ' the same combined code leaves both parts untouched.
            If value <> ComShare.clsUtil.GetKanten(Me.PKantenCd, Me.CKantenCd) Then
                Me.PKantenCd = ComShare.clsUtil.GetPKanten(value)
                Me.CKantenCd = ComShare.clsUtil.GetCKanten(value)
            End If
        End Set
    End Property
    Public Property Tokuten As Integer = -1
    Public Property Haiten As Integer = -1
    Public Property TokutenEx As Decimal = -1
    Public Property HaitenEx As Decimal = -1
    Public Property Nyujun As Integer = -1
    Public Property Count As Integer = -1
    Public Property Totatsu As Integer = -1
End Class
