''' <summary>
''' Keeps an in-memory list of M_TAIRYOKU1 rows, keyed by Sex, Item and Rank and carrying a decimal
''' Upper value, and loads it from the database as soon as the object is built. Lookups and SetData
''' all go through the private Find predicate, which reads the criteria that the calling method has
''' just written into the shared _FindStructure field, so each search overwrites the previous
''' criteria. A value of -1 for Sex or Item, or an empty Rank, acts as a wildcard. SetData changes
''' only the list; updateM_TAIRYOKU1 then writes every entry back, inserting rows whose key is
''' absent and otherwise updating Upper.
''' </summary>
Public Class LIST_SY_TAIRYOKU1
#Region "Properties"
    Public Property LIST() As List(Of SY_TAIRYOKU1)
#End Region
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Holds the current search criteria for Find; every public search method sets all three fields
    ''' before calling FindAll.
    ''' </summary>
    Private _FindStructure As New FindStructure
#Region "Structures"
    Private Structure FindStructure
        Public Sex As Integer
        Public Item As Integer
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
            ' A fresh list is built on each load, so earlier in-memory edits are dropped.
            Me.LIST = New List(Of SY_TAIRYOKU1)
            Using tbl As DataTable = SelectData()
                For Each row As DataRow In tbl.Rows
                    Dim dat As New SY_TAIRYOKU1
                    dat.Sex = ComShare.clsUtil.gfncNullDefInt(row.Item("Sex").ToString)
                    dat.Item = ComShare.clsUtil.gfncNullDefInt(row.Item("Item").ToString)
                    dat.Rank = row.Item("Rank").ToString
                    dat.Upper = ComShare.clsUtil.gfncNullDefDec(row.Item("Upper").ToString)
                    Me.LIST.Add(dat)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Rows come back sorted by Sex, Item and Rank, which keeps FindList results and the first
    ''' match in FindData in that order.
    ''' </summary>
    Private Function SelectData() As DataTable
        Try
            Dim tbl As DataTable = Nothing
            Dim stb As New System.Text.StringBuilder
            stb.AppendLine(" SELECT ")
            stb.AppendLine("      Sex ")
            stb.AppendLine("     ,Item ")
            stb.AppendLine("     ,Rank ")
            stb.AppendLine("     ,Upper ")
            stb.AppendLine(" FROM ")
            stb.AppendLine("      M_TAIRYOKU1 ")
            stb.AppendLine(" ORDER BY ")
            stb.AppendLine("      Sex ")
            stb.AppendLine("     ,Item ")
            stb.AppendLine("     ,Rank ")
            tbl = _DB.Fill(stb.ToString)
            Return tbl
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindList(ByVal prmSex As Integer) As List(Of SY_TAIRYOKU1)
        Try
            ' An Item of -1 turns off the Item filter, so this returns every Item and Rank for the
            ' given Sex.
            Return FindList(prmSex, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindList(ByVal prmSex As Integer, ByVal prmItem As Integer) As List(Of SY_TAIRYOKU1)
        Try
            _FindStructure.Sex = prmSex
            _FindStructure.Item = prmItem
            ' An empty Rank turns off the Rank filter.
            _FindStructure.Rank = String.Empty
            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Overloads Function FindData(ByVal prmSex As Integer, ByVal prmItem As Integer, ByVal prmRank As String) As SY_TAIRYOKU1
        Try
            _FindStructure.Sex = prmSex
            _FindStructure.Item = prmItem
            _FindStructure.Rank = prmRank
            Dim lst As List(Of SY_TAIRYOKU1) = Me.LIST.FindAll(AddressOf Find)
            If lst.Count = 0 Then
                ' When nothing matches, an empty new instance is returned rather than Nothing, so
                ' callers never have to check for Nothing.
                Return New SY_TAIRYOKU1
            Else
                Return lst(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function Find(ByVal x As SY_TAIRYOKU1) As Boolean
        Try
            ' A row is rejected only when a criterion is set and differs from it. For example,
            ' with criteria Sex=1, Item=-1 and Rank="", a row with Sex=1, Item=3 and Rank="A"
            ' passes, while a row with Sex=2 fails on the first clause.
            If (x.Sex <> _FindStructure.Sex AndAlso _FindStructure.Sex <> -1) OrElse _
                (x.Item <> _FindStructure.Item AndAlso _FindStructure.Item <> -1) OrElse _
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
    ''' Adds prmDAT, or replaces the first entry with the same key. Because an empty Rank is a
    ''' wildcard, a prmDAT with Rank "" replaces the first entry of that Sex and Item, whatever its
    ''' Rank.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As SY_TAIRYOKU1)
        _FindStructure.Sex = prmDAT.Sex
        _FindStructure.Item = prmDAT.Item
        _FindStructure.Rank = prmDAT.Rank
        Dim lst As List(Of SY_TAIRYOKU1) = Me.LIST.FindAll(AddressOf Find)
        If lst.Count = 0 Then
            Me.LIST.Add(prmDAT)
        Else
            ' FindIndex reuses the criteria set above, so it locates the same first match that
            ' FindAll found.
            Me.LIST(Me.LIST.FindIndex(AddressOf Find)) = prmDAT
        End If
    End Sub

    Public Sub updateM_TAIRYOKU1()
        Try
            For Each dat As SY_TAIRYOKU1 In Me.LIST
                ' Each entry costs one SELECT and then one INSERT or UPDATE, run one after
                ' another.
                updateM_TAIRYOKU1(dat)
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub updateM_TAIRYOKU1(ByVal prmDAT As SY_TAIRYOKU1)
        Try
            If Not ExistData(prmDAT) Then
                Call InsertData(prmDAT)
            Else
                Call UpdateData(prmDAT)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Overloads Function ExistData(ByVal prmDAT As SY_TAIRYOKU1) As Boolean
        ExistData = False
        Try
            Dim stb As New System.Text.StringBuilder
            stb.AppendLine(" SELECT ")
            stb.AppendLine("      Sex ")
            stb.AppendLine(" FROM ")
            stb.AppendLine("     M_TAIRYOKU1 ")
            stb.AppendLine(" WHERE ")
            ' The always-true 0 = 0 lets every key condition begin with AND.
            stb.AppendLine("     0 = 0 ")
            stb.AppendLine(" AND ")
            stb.AppendLine("     Sex = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Sex.ToString))
            stb.AppendLine(" AND ")
            stb.AppendLine("     Item = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Item.ToString))
            stb.AppendLine(" AND ")
            stb.AppendLine("     Rank = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Rank))
            Using tbl As DataTable = _DB.Fill(stb.ToString)
                Return tbl.Rows.Count > 0
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Sub InsertData(ByVal prmDAT As SY_TAIRYOKU1)
        Try
            Dim stb As New System.Text.StringBuilder
            stb.AppendLine(" INSERT INTO M_TAIRYOKU1 ( ")
            stb.AppendLine("      Sex ")
            stb.AppendLine("     ,Item ")
            stb.AppendLine("     ,Rank ")
            stb.AppendLine("     ,Upper ")
            stb.AppendLine(" ) VALUES ( ")
            stb.AppendLine("      " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Sex.ToString))
            stb.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Item.ToString))
            stb.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Rank))
            ' InvariantCulture always writes a period as the decimal separator, whatever the
            ' machine's locale.
            stb.AppendLine("     ," & prmDAT.Upper.ToString(System.Globalization.CultureInfo.InvariantCulture))
            stb.AppendLine(" ) ")
            _DB.Execute(stb.ToString, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Only Upper changes; Sex, Item and Rank are the row's key and select the row to update.
    ''' </summary>
    Private Sub UpdateData(ByVal prmDAT As SY_TAIRYOKU1)
        Try
            Dim stb As New System.Text.StringBuilder
            stb.AppendLine(" UPDATE M_TAIRYOKU1 ")
            stb.AppendLine(" SET ")
            stb.AppendLine("      Upper = " & prmDAT.Upper.ToString(System.Globalization.CultureInfo.InvariantCulture))
            stb.AppendLine(" WHERE ")
            stb.AppendLine("     0 = 0 ")
            stb.AppendLine(" AND ")
            stb.AppendLine("     Sex = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Sex.ToString))
            stb.AppendLine(" AND ")
            stb.AppendLine("     Item = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Item.ToString))
            stb.AppendLine(" AND ")
            stb.AppendLine("     Rank = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Rank))
            _DB.Execute(stb.ToString, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
