''' <summary>
''' Fills itself from every S_DEFAULT_JISUU row, sorted by Nen, Gakisei and SubjectCd, and copies
''' each row into a new SY_JISUU through clsDB.SetDataValue. The three finders scan that list in
''' order with exact comparisons and no wildcard values, so -1 matches only rows that actually store
''' -1.
''' </summary>
Public Class LIST_SY_JISUU : Inherits List(Of SY_JISUU)

    Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Dim oStrBldrEx As ComLib.StringBuilderEx = New ComLib.StringBuilderEx
        With oStrBldrEx
            .AppendLine("SELECT *")
            .AppendLine("FROM")
            .AppendLine("    S_DEFAULT_JISUU")
            .AppendLine("ORDER BY")
            .AppendLine("    Nen")
            .AppendLine("   ,Gakisei")
            .AppendLine("   ,SubjectCd")
        End With

        Dim dt As DataTable = prmDB.Fill(oStrBldrEx.ToString)
        Using dt
            For Each row As DataRow In dt.Rows
                Dim obj As New SY_JISUU
                ComLib.DB.clsDB.SetDataValue(obj, dt, row)
                Add(obj)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Returns the first exact match in load order, or Nothing when none exists. Callers must
    ''' therefore check for Nothing, unlike with the FindData methods of the other list classes.
    ''' </summary>
    Public Function FindData(
    ByVal prmNen As Integer _
    , ByVal prmGakisei As Integer _
    , ByVal prmSubjectCd As Integer _
    ) As SY_JISUU
        With Me
            For Each obj As SY_JISUU In Me
                If obj.Nen = prmNen _
                    AndAlso obj.Gakisei = prmGakisei _
                    AndAlso obj.SubjectCd = prmSubjectCd _
                Then
                    Return obj
                End If
            Next
        End With
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a new list that keeps the SubjectCd order, and is empty when no row has both the
    ''' given Nen and Gakisei.
    ''' </summary>
    Public Function FindList(ByVal prmNen As Integer, ByVal prmGakisei As Integer) As List(Of SY_JISUU)
        Dim ret As New List(Of SY_JISUU)
        With Me
            For Each obj As SY_JISUU In Me
                If obj.Nen = prmNen _
                    AndAlso obj.Gakisei = prmGakisei _
                Then
                    ret.Add(obj)
                End If
            Next
        End With
        Return ret
    End Function

    ''' <summary>
    ''' Works like FindList but filters on SubjectCd instead of Nen, so the results come in
    ''' ascending Nen order for the given subject and Gakisei.
    ''' </summary>
    Public Function FindSenka(ByVal prmSubjectCd As Integer, ByVal prmGakisei As Integer) As List(Of SY_JISUU)
        Dim ret As New List(Of SY_JISUU)
        With Me
            For Each obj As SY_JISUU In Me
                If obj.SubjectCd = prmSubjectCd _
                    AndAlso obj.Gakisei = prmGakisei _
                Then
                    ret.Add(obj)
                End If
            Next
        End With
        Return ret
    End Function

End Class
