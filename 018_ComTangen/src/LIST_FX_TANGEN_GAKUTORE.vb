''' <summary>
''' Unit-level ability test master loaded from S_TANGEN_GAKUTORE once at construction. All lookups
''' filter the in-memory list.
''' </summary>
Public Class LIST_FX_TANGEN_GAKUTORE
    ''' <summary>マスタList</summary>
    Public Property LIST As List(Of FX_TANGEN_GAKUTORE) = Nothing

    ''' <summary>DB</summary>
    Private _DB As ComLib.DB.clsDB = Nothing

    ''' <summary>前回検索したデータ</summary>
    Private _FindStructure As FindStructure

    ''' <summary>前回検索したデータ格納型</summary>
    Private Structure FindStructure
        ''' <summary>
        ''' A value of -1 in any field matches every value. The fields are set just before each
        ''' FindAll.
        ''' </summary>
        Dim Nendo As Integer
        Dim Nen As Integer
        Dim SubjectCd As Integer
    End Structure

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        ' The whole table is read here, so the object holds data only after the query succeeds.
        ' Any database or conversion error goes back to the caller and no instance is created.
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' This rebuilds LIST from scratch and adds one entity per row in the order the query returns
    ''' them. FindList and FindData depend on that order.
    ''' </summary>
    Private Sub SelectList()
        Dim dr As DataRow
        Dim FX_TANGEN_GAKUTOREEntity As FX_TANGEN_GAKUTORE
        Try
            LIST = New List(Of FX_TANGEN_GAKUTORE)

            ' The Using block disposes the table once its values are copied. The entities keep
            ' only plain values, not the rows.
            Using dt As DataTable = SelectData()

                For Each dr In dt.Rows
                    FX_TANGEN_GAKUTOREEntity = New FX_TANGEN_GAKUTORE
                    FX_TANGEN_GAKUTOREEntity.Nendo = ComShare.clsUtil.gfncNullDefInt(dr("Nendo").ToString)
                    FX_TANGEN_GAKUTOREEntity.Nen = ComShare.clsUtil.gfncNullDefInt(dr("Nen").ToString)
                    FX_TANGEN_GAKUTOREEntity.SubjectCd = ComShare.clsUtil.gfncNullDefInt(dr("SubjectCd").ToString)
                    ' The text columns are kept as strings. A database null becomes an empty
                    ' string through DBNull.ToString, and FindData's callers treat that empty
                    ' TangenCd as no match.
                    FX_TANGEN_GAKUTOREEntity.TangenCd = dr("TangenCd").ToString
                    FX_TANGEN_GAKUTOREEntity.TangenNm = dr("TangenNm").ToString
                    FX_TANGEN_GAKUTOREEntity.AvgAall = ComShare.clsUtil.gfncNullDefInt(dr("AvgAall").ToString)
                    FX_TANGEN_GAKUTOREEntity.AvgBall = ComShare.clsUtil.gfncNullDefInt(dr("AvgBall").ToString)
                    LIST.Add(FX_TANGEN_GAKUTOREEntity)
                Next
            End Using
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub
    Private Function SelectData() As DataTable
        Try
            Dim dt As DataTable = Nothing
            Dim sql As New System.Text.StringBuilder

            sql.AppendLine(" SELECT ")
            sql.AppendLine("      Nendo")
            sql.AppendLine("     ,Nen")
            sql.AppendLine("     ,SubjectCd")
            sql.AppendLine("     ,TangenCd")
            sql.AppendLine("     ,TangenNm")
            sql.AppendLine("     ,AvgAall")
            sql.AppendLine("     ,AvgBall")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     S_TANGEN_GAKUTORE ")
            sql.AppendLine(" WHERE ")
            ' This condition is always true, so every row of the table is loaded and all filtering
            ' happens in memory.
            sql.AppendLine("     0 = 0 ")
            ' This order decides what FindData picks: among several units with the same year,
            ' grade and subject, the first by TangenCd is returned.
            sql.AppendLine(" ORDER BY ")
            sql.AppendLine("      Nendo ")
            sql.AppendLine("     ,TangenCd ")

            ' The returned table is whatever _DB.Fill produces for this query. SelectList disposes
            ' it after copying.
            dt = _DB.Fill(sql.ToString)

            Return dt
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Function
    ''' <summary>データ検索</summary>
    Public Function FindList(ByVal prmNendo As Integer) As List(Of FX_TANGEN_GAKUTORE)
        ' Rethrowing keeps the original exception for the caller. No filtering happens in this
        ' overload.
        Try
            ' A grade and subject of -1 return every row of the year.
            Return FindList(prmNendo, -1, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>データ検索</summary>
    Public Function FindList(ByVal prmNendo As Integer, _
                             ByVal prmNen As Integer) As List(Of FX_TANGEN_GAKUTORE)
        Try
            ' Only the subject is left open, so each subject of the given year and grade is
            ' returned.
            Return FindList(prmNendo, prmNen, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>データ検索</summary>
    Public Function FindList(ByVal prmNendo As Integer, _
                             ByVal prmNen As Integer, _
                             ByVal prmSubjectCd As Integer) As List(Of FX_TANGEN_GAKUTORE)
        Dim L_FX_TANGEN_GAKUTORE As List(Of FX_TANGEN_GAKUTORE)
        Try
            ' Find receives only the candidate entity, so the criteria travel through this shared
            ' field. All three values must be set before FindAll runs, or Find would use criteria
            ' left over from an earlier call.
            _FindStructure.Nendo = prmNendo
            _FindStructure.Nen = prmNen
            _FindStructure.SubjectCd = prmSubjectCd
            ' FindAll returns a new list, which is empty rather than Nothing when no entity
            ' matches. For example, FindList(2020, 3) keeps an entity with year 2020, grade 3 and
            ' any subject, and drops one with grade 2.
            L_FX_TANGEN_GAKUTORE = LIST.FindAll(AddressOf Find)

            Return L_FX_TANGEN_GAKUTORE
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>データ検索</summary>
    Public Function FindData(ByVal prmNendo As Integer, _
                             ByVal prmNen As Integer, _
                             ByVal prmSubjectCd As Integer) As FX_TANGEN_GAKUTORE
        Dim L_FX_TANGEN_GAKUTORE As List(Of FX_TANGEN_GAKUTORE)
        Try
            ' This sets the same three criteria as FindList, but none of them defaults to -1 here;
            ' a caller can still pass -1 to leave a field open.
            _FindStructure.Nendo = prmNendo
            _FindStructure.Nen = prmNen
            _FindStructure.SubjectCd = prmSubjectCd
            L_FX_TANGEN_GAKUTORE = LIST.FindAll(AddressOf Find)

            ' When nothing matches, this returns a blank entity. PickupKanten and GetHaiten rely
            ' on an empty TangenCd to skip the subject.
            If L_FX_TANGEN_GAKUTORE.Count = 0 Then
                Return New FX_TANGEN_GAKUTORE()
            Else
                ' FindAll keeps LIST order, so this is the earliest matching row in query order.
                Return L_FX_TANGEN_GAKUTORE.Item(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>データ検索</summary>
    Private Function Find(ByVal x As FX_TANGEN_GAKUTORE) As Boolean
        Try
            ' The three nested tests work as a logical AND, and each level passes when the values
            ' are equal or the criterion is -1. For example, criteria (-1, 2, -1) select every
            ' grade-2 entity in any year and subject.
            If x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1 Then
                If x.Nen = _FindStructure.Nen OrElse _FindStructure.Nen = -1 Then
                    If x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1 Then
                        Return True
                    End If
                End If
            End If
            ' This is reached whenever any one of the three tests fails.
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function
End Class
