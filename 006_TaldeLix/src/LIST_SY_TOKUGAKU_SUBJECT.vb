''' <summary>
''' Loads Nen, Gaki and Yobi1 from S_TOKUGAKU_YOSU_SUBJECT_DEFAULT into a list when the object is
''' built, keeping only rows with Sido above 0. FindList filters that list through the private Find
''' predicate, using criteria placed in the shared _FindStructure field. A criterion of -1 means
''' "any".
''' </summary>
Public Class LIST_SY_TOKUGAKU_SUBJECT
#Region "Properties"
    Public Property LIST() As List(Of SY_TOKUGAKU_SUBJECT)
#End Region
    Private _DB As ComLib.DB.clsDB = Nothing
    Private _FindStructure As New FindStructure
#Region "Structures"
    Private Structure FindStructure
        Public Nen As Integer
        Public Gaki As Integer
        Public SubjectCd As Integer
    End Structure
#End Region

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            _DB = prmDB
            Call SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList()
        Try
            Me.LIST = New List(Of SY_TOKUGAKU_SUBJECT)
            Using tbl As DataTable = SelectData()
                For Each row As DataRow In tbl.Rows
                    ' SubjectCd is not read from the table here, which is why FindList passes -1
                    ' for it.
                    Dim dat As New SY_TOKUGAKU_SUBJECT
                    dat.Nen = ComShare.clsUtil.gfncNullDefInt(row.Item("Nen").ToString)
                    dat.Gaki = ComShare.clsUtil.gfncNullDefInt(row.Item("Gaki").ToString)
                    dat.Yobi1 = row.Item("Yobi1").ToString
                    Me.LIST.Add(dat)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData() As DataTable
        Try
            Dim tbl As DataTable = Nothing
            Dim stb As New System.Text.StringBuilder
            stb.AppendLine(" SELECT ")
            stb.AppendLine("       Nen ")
            stb.AppendLine("      ,Gaki ")
            stb.AppendLine("      ,Yobi1 ")
            stb.AppendLine(" FROM ")
            stb.AppendLine("      S_TOKUGAKU_YOSU_SUBJECT_DEFAULT ")
            stb.AppendLine(" WHERE")
            stb.AppendLine("     0 = 0")
            stb.AppendLine(" AND")
            ' Sido is used to filter and sort the rows but is not loaded into the entries, so the
            ' list order is the only trace of it.
            stb.AppendLine("     Sido > 0")
            stb.AppendLine(" ORDER BY ")
            stb.AppendLine("      Nen ")
            stb.AppendLine("     ,Gaki ")
            stb.AppendLine("     ,Sido ")
            tbl = _DB.Fill(stb.ToString)
            Return tbl
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindList(ByVal prmNen As Integer) As List(Of SY_TOKUGAKU_SUBJECT)
        Try
            _FindStructure.Nen = prmNen
            ' Gaki is fixed at 1, so only entries with Gaki 1 are ever returned for the given Nen.
            _FindStructure.Gaki = 1
            _FindStructure.SubjectCd = -1
            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function Find(ByVal x As SY_TOKUGAKU_SUBJECT) As Boolean
        Try
            ' Each clause rejects a row only when its criterion is not -1 and the row's value
            ' differs. For example, criteria Nen=2, Gaki=1 and SubjectCd=-1 accept a row with
            ' Nen=2 and Gaki=1, and reject one with Gaki=2.
            If (x.Nen <> _FindStructure.Nen AndAlso _FindStructure.Nen <> -1) OrElse _
           (x.Gaki <> _FindStructure.Gaki AndAlso _FindStructure.Gaki <> -1) OrElse _
           (x.SubjectCd <> _FindStructure.SubjectCd AndAlso _FindStructure.SubjectCd <> -1) Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
