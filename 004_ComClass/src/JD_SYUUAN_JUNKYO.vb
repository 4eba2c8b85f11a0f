''' <summary>
''' Holds one teacher's setting per year and subject, and copies it by reflection. Every public
''' property is duplicated except AddFlg and ModFlg.
''' </summary>
Public Class JD_SYUUAN_JUNKYO

    Public Property TeacherId As String     '教師ID
    Public Property Nen As Integer          '年
    Public Property SubjectCd As Integer    '教科
    Public Property JunkyoCd As String      '準拠コード
    Public Property ChiikiFlg As Integer = 0    '地域
    Public Property TestNm As String = String.Empty    '教科書名
    Public Property SyubetsuCd As String = String.Empty    '種別
    Public Property AddFlg As Integer = 0    '個人単元
    Public Property ModFlg As Integer = 0    '変更フラグ

    ' '''<summary>このオブジェクトのディープコピーを作成します</summary>
    Public Function Copy() As JD_SYUUAN_JUNKYO
        ' The new object keeps AddFlg and ModFlg at their default of 0, because PropertyCopy skips
        ' them.
        Dim pobj As New JD_SYUUAN_JUNKYO
        pobj.PropertyCopy(Me)
        Return pobj
    End Function
    '''<summary>別のJD_SYUUAN_JUNKYOオブジェクトの内容でディープコピーします</summary>
    Public Sub PropertyCopy(ByVal SRC As JD_SYUUAN_JUNKYO)
        ' Properties are read and written by name on the same type, so any property added to the
        ' class is copied without changing this loop.
        For Each PI As System.Reflection.PropertyInfo In Me.GetType.GetProperties()
            If PI.Name = "AddFlg" OrElse PI.Name = "ModFlg" Then
                '対象外
            Else
                PI.SetValue(Me, PI.GetValue(SRC))
            End If
        Next
    End Sub

End Class
