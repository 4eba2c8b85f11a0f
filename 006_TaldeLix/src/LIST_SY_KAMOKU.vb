' Loads every S_KAMOKU row into the list itself when constructed, in Sort order. Subjects are then
' looked up by SubjectCd with a linear scan over that in-memory copy.
Imports ComLib
Imports ComLib.DB
Imports ComLib.DB.clsDB

Public Class LIST_SY_KAMOKU
    Inherits List(Of SY_KAMOKU)

    ''' <summary>
    ''' The connection is used only here and is not kept, so the list reflects the table as it was
    ''' at construction.
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB)
        Using dt As DataTable = SelectData(prmDB)
            For Each dr As DataRow In dt.Rows
                Dim clsInfo As New SY_KAMOKU
                SetDataValue(clsInfo, dt, dr)

                Add(clsInfo)
            Next dr
        End Using
    End Sub

    ''' <summary>
    ''' データ取得処理
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SelectData(ByVal prmDB As clsDB) As DataTable
        Dim sb As New ComLib.StringBuilderEx
        With sb
            .AppendLine("SELECT *")
            .AppendLine("FROM")
            .AppendLine("    S_KAMOKU")
            .AppendLine("ORDER BY")
            .AppendLine("    Sort")
        End With

        Return prmDB.Fill(sb.ToString)
    End Function

    ''' <summary>
    ''' 科目コードから科目データ検索処理
    ''' </summary>
    ''' <param name="prmSubjectCd">教科CD</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmSubjectCd As Integer) As SY_KAMOKU
        With Me
            ' Returns the first match in Sort order, so when a SubjectCd repeats, later rows are
            ' never reached. With no match, a new default SY_KAMOKU is returned instead of
            ' Nothing.
            For Each info As SY_KAMOKU In Me
                If info.SubjectCd = prmSubjectCd Then
                    Return info
                End If
            Next info
        End With

        Return New SY_KAMOKU
    End Function

End Class
