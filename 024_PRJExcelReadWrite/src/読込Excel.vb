' Base for import workbooks: ReadJido matches the first column of a sheet against CL pupil
' records, and GetCellValue returns cell text with lone line feeds widened to CR LF.
Imports ComDB

Public Class 読込Excel
    Inherits ComControl.ComExcelEx

#Region "ReadJido"
    ''' <summary>
    ''' 児童一覧を取得する
    ''' </summary>
    ''' <param name="CL">ComClass</param>
    ''' <param name="info">ヘッダー情報</param>
    Public Function ReadJido(ByVal f As Form, ByVal xls As ComControl.ComExcelEx, ByVal CL As ComClass.CL, ByVal info As HeaderBaseInfo) As List(Of JidoInfo)

        Dim lst As List(Of JidoInfo) = New List(Of JidoInfo)

        With xls
            ' The range JidoRow to LastRow is inclusive, and it is read from xls rather than Me. A
            ' row whose id finds a JD_BASE with an empty JidoId is skipped, and each kept entry
            ' records its sheet row.
            For i As Integer = info.JidoRow To info.LastRow
                Dim JidoId As String = CStr(.CellEx(i, 1))
                Dim DAT As ComClass.JD_BASE = CL.L_JD_BASE.FindData(JidoId)

                If Not String.IsNullOrEmpty(DAT.JidoId) Then
                    Dim col As New JidoInfo
                    col.DAT = DAT
                    col.Row = i
                    lst.Add(col)
                End If

            Next
        End With
        ' The 警告保留640 message is shown but the empty list is still returned.
        If lst.Count = 0 Then
            ComShare.MS.clsMsg.ShowMessage(f, ComShare.MS.clsMsg.メッセージID.警告保留640)
        End If

        Return lst
    End Function
#End Region

    Public Overloads Function GetCellValue(ByVal intRow As Integer, ByVal intCol As Integer) As String
        If CellEx(intRow, intCol) Is Nothing Then Return String.Empty
        Dim strText As String = CellEx(intRow, intCol).ToString()
        Dim strResult As String = String.Empty
        ' Example: "a" LF "b" becomes "a" CR LF "b", while an existing CR LF pair is kept as is.
        For i As Integer = 0 To strText.Length - 1
            If strText(i) = vbLf Then
                If i <> 0 AndAlso strText(i - 1) = vbCr Then
                    strResult &= strText(i)
                Else
                    strResult &= ControlChars.CrLf
                End If
            Else
                strResult &= strText(i)
            End If
        Next
        Return strResult
    End Function

End Class
