''' <summary>
''' Keeps an in-memory list of M_TAIRYOKU2 rows, keyed by Nen and Rank with an Upper value, and
''' loads it as soon as the object is built. Searches set the shared _FindStructure and then run the
''' private Find predicate, where a Nen of -1 or an empty Rank means "any". SetData merges changes
''' into the list, and updateM_TAIRYOKU2 hands each entry the shared database object so that the
''' entry saves itself.
''' </summary>
Public Class LIST_SY_TAIRYOKU2
#Region "Properties"
    Public Property LIST() As List(Of SY_TAIRYOKU2)
#End Region
    Private _DB As ComLib.DB.clsDB = Nothing
    Private _FindStructure As New FindStructure
#Region "Structures"
    Private Structure FindStructure
        Public Nen As Integer
        Public Rank As String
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
            Me.LIST = New List(Of SY_TAIRYOKU2)
            Using tbl As DataTable = SelectData()
                For Each row As DataRow In tbl.Rows
                    Dim dat As New SY_TAIRYOKU2
                    dat.Nen = ComShare.clsUtil.gfncNullDefInt(row.Item("Nen").ToString)
                    dat.Rank = row.Item("Rank").ToString
                    dat.Upper = ComShare.clsUtil.gfncNullDefDec(row.Item("Upper").ToString)
                    ' Entries loaded from the table start with both flags at 0.
                    dat.AddFlg = 0
                    dat.ModFlg = 0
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
            stb.AppendLine("      Nen ")
            stb.AppendLine("     ,Rank ")
            stb.AppendLine("     ,Upper ")
            stb.AppendLine(" FROM ")
            stb.AppendLine("      M_TAIRYOKU2 ")
            stb.AppendLine(" ORDER BY ")
            stb.AppendLine("      Nen ")
            stb.AppendLine("     ,Rank ")
            tbl = _DB.Fill(stb.ToString)
            Return tbl
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' An empty Rank removes the Rank filter, so all ranks for the given Nen are returned; passing
    ''' -1 for Nen returns every entry.
    ''' </summary>
    Public Function FindList(ByVal prmNen As Integer) As List(Of SY_TAIRYOKU2)
        Try
            _FindStructure.Nen = prmNen
            _FindStructure.Rank = String.Empty
            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Overloads Function FindData(ByVal prmNen As Integer, ByVal prmRank As String) As SY_TAIRYOKU2
        Try
            _FindStructure.Nen = prmNen
            _FindStructure.Rank = prmRank
            Dim lst As List(Of SY_TAIRYOKU2) = Me.LIST.FindAll(AddressOf Find)
            If lst.Count = 0 Then
                ' A new empty instance is returned when nothing matches, so callers never get
                ' Nothing.
                Return New SY_TAIRYOKU2
            Else
                Return lst(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function Find(ByVal x As SY_TAIRYOKU2) As Boolean
        Try
            ' The same wildcard rule applies here: a criterion of -1 or an empty string never
            ' rejects a row.
            If (x.Nen <> _FindStructure.Nen AndAlso _FindStructure.Nen <> -1) OrElse _
           (x.Rank <> _FindStructure.Rank AndAlso _FindStructure.Rank <> String.Empty) Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' If prmDAT's Rank is empty, it matches the first entry for that Nen, whatever its Rank.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As SY_TAIRYOKU2)
        _FindStructure.Nen = prmDAT.Nen
        _FindStructure.Rank = prmDAT.Rank
        Dim lst As List(Of SY_TAIRYOKU2) = Me.LIST.FindAll(AddressOf Find)
        If lst.Count = 0 Then
            Me.LIST.Add(prmDAT)
        Else
            ' Calls CopyProperty on the existing entry with prmDAT, so the list keeps the same
            ' object instead of holding prmDAT itself.
            lst(0).CopyProperty(prmDAT)
        End If
    End Sub

    Public Sub updateM_TAIRYOKU2()
        Try
            For Each dat As SY_TAIRYOKU2 In Me.LIST
                ' Persistence is left to each entry's own updateM_TAIRYOKU2, which is given the
                ' shared _DB.
                dat.updateM_TAIRYOKU2(_DB)
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
