' Reports the chosen import file format from the form's radio buttons.
Imports ComControl

Public Class F_SidoImport

#Region "プロパティ"
    Public Enum ファイル形式
        CSV
        MDB
    End Enum

    Public ReadOnly Property 形式() As ファイル形式
        Get
            If rdbType1.Checked Then
                Return ファイル形式.CSV
            End If
            ' Unchecked rdbType1 always means MDB.
            Return ファイル形式.MDB
        End Get
    End Property
#End Region
End Class
