''' <summary>
''' Groups ValidationInfo items by sheet number. Add creates a sheet's list the first time that
''' number appears and appends to it afterwards, keeping insertion order.
''' </summary>
Public Class ValidationDic
    Inherits Dictionary(Of Integer, List(Of ValidationInfo))

    Public Sub Add(ByVal intSheetNo As Integer, ByVal info As ValidationInfo)
        Dim list As List(Of ValidationInfo) = Nothing
        If Me.ContainsKey(intSheetNo) = False Then
            list = New List(Of ValidationInfo)
            MyBase.Add(intSheetNo, list)
        Else
            list = Me.Item(intSheetNo)
        End If

        list.Add(info)
    End Sub

End Class
