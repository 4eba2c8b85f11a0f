' Loads S_SINDAN_TAN_ID rows joined to M_TANGEN in an attached database into an in-memory list,
' then answers lookups against that list. A constructor taking a clsDB runs SelectList, which
' calls SelectData for a DataTable and copies each row into an FX_SINDAN_TAN_ID. FindList,
' FindData and FindTaido only read LIST and issue no query. FindList and FindData write their
' criteria into the shared _FindStructure field before handing Find to List.FindAll, so Find reads
' the criteria of the latest call.
Imports ComLib
Imports ComLib.DB
Imports ComLib.Lang
Imports ComShare

Public Class LIST_FX_SINDAN_TAN_ID

    ''' <summary>
    ''' Filled by SelectList in the database constructors and left empty by the parameterless one;
    ''' lookups scan it in query order, by Nendo, TangenCd and Hyoka.
    ''' </summary>
    Public Property LIST() As List(Of FX_SINDAN_TAN_ID) = Nothing

    Private _DB As clsDB = Nothing

    ''' <summary>
    ''' Being a structure, it starts with Nendo 0 and Nothing strings until FindList or FindData
    ''' assigns it.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing

    Public Sub New(ByVal prmDB As clsDB)
        Try
            _DB = prmDB
            SelectList(Nothing)
        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Only prmTestCd(0) is read, so a non-Nothing array needs at least one element or SelectData
    ''' throws before the query runs.
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB, prmTestCd() As String)
        Try
            _DB = prmDB
            SelectList(prmTestCd)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' No database is kept here (_DB stays Nothing), so lookups on this instance return empty lists
    ''' or a new empty object.
    ''' </summary>
    Public Sub New()
        Try
            LIST = New List(Of FX_SINDAN_TAN_ID)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList(ByVal prmTestCd() As String)
        Try
            LIST = New List(Of FX_SINDAN_TAN_ID)
            Using dt As DataTable = SelectData(prmTestCd)

                ' String columns take ToString, so a database NULL becomes an empty string; only
                ' Nendo goes through gfncNullDefInt.
                For Each dr As DataRow In dt.Rows
                    Dim Data As New FX_SINDAN_TAN_ID
                    Data.Nendo = ComShare.clsUtil.gfncNullDefInt(dr.Item("Nendo").ToString)
                    Data.TangenCd = dr.Item("TangenCd").ToString
                    Data.Hyoka = dr.Item("Hyoka").ToString
                    Data.SindanId = dr.Item("SindanId").ToString
                    Data.TaidoFlg = dr.Item("TaidoFlg").ToString

                    LIST.Add(Data)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub


    Private Function SelectData(ByVal prmTestCd() As String) As DataTable
        Try

            Try
                Dim dt As DataTable = Nothing
                Dim iBuilder As New ComLib.StringBuilderEx

                ' The current database is attached as HIMA so the query can join HIMA.M_TANGEN;
                ' the Finally block detaches it even when the query fails, which lets the next
                ' call attach the same alias again.
                _DB.Execute("ATTACH """ & ComShare.GL.Path.P_CURRENTDB & """ AS HIMA", False)

                iBuilder.AppendLine(" SELECT ")
                iBuilder.AppendLine("      A.Nendo")
                iBuilder.AppendLine("     ,A.TangenCd")
                iBuilder.AppendLine("     ,A.Hyoka")
                iBuilder.AppendLine("     ,A.SindanId")
                iBuilder.AppendLine("     ,A.TaidoFlg")
                iBuilder.AppendLine(" FROM ")
                iBuilder.AppendLine("     S_SINDAN_TAN_ID A")
                iBuilder.AppendLine(" INNER JOIN")
                iBuilder.AppendLine("     HIMA.M_TANGEN T")
                iBuilder.AppendLine(" ON")
                iBuilder.AppendLine("     A.TangenCd = T.TangenCd")
                ' These conditions sit in the ON clause of an inner join, so only rows whose
                ' TangenCd has an M_TANGEN row of the global Nendo and Nen and one of the five
                ' subject codes survive, just as if they were in WHERE.
                iBuilder.AppendLine(" AND T.Nendo = {0}", ComShare.GL.clsGlobal.G_Nendo)
                ' Only the first element is used as the teacher; when prmTestCd is Nothing no
                ' teacher condition is added.
                If prmTestCd IsNot Nothing Then
                    iBuilder.AppendLine(" AND T.TeacherId = {0}", prmTestCd(0))
                End If
                iBuilder.AppendLine(" AND T.Nen = {0}", ComShare.GL.clsGlobal.G_Nen)
                iBuilder.AppendLine(" AND T.SubjectCd IN ({0},{1},{2},{3},{4})", _
                                    ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語), _
                                    ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会), _
                                    ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.数学), _
                                    ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科), _
                                    ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.英語))
                iBuilder.AppendLine(" WHERE ")
                ' Always true, so each following condition can start with AND.
                iBuilder.AppendLine("     0 = 0 ")
                iBuilder.AppendLine(" AND ")
                iBuilder.AppendLine("     A.Nendo = {0}", ComShare.GL.clsGlobal.G_Nendo)
                iBuilder.AppendLine(" ORDER BY ")
                iBuilder.AppendLine("      A.Nendo ")
                iBuilder.AppendLine("     ,A.TangenCd ")
                iBuilder.AppendLine("     ,A.Hyoka ")

                dt = _DB.Fill(iBuilder.ToString)

                Return dt

            Catch ex As Exception
                Throw
            End Try
        Finally
            _DB.Execute("DETACH HIMA", False)
        End Try

    End Function

    Public Function FindList(ByVal prmNendo As Integer) As List(Of FX_SINDAN_TAN_ID)
        Try
            Return FindList(prmNendo, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindList(ByVal prmNendo As Integer, ByVal prmTangenCd As String) As List(Of FX_SINDAN_TAN_ID)
        Try
            ' Find, passed as a Predicate, receives only the element, so criteria travel through
            ' the shared field; clearing Hyoka makes every Hyoka match.
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Hyoka = String.Empty

            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindData(ByVal prmNendo As Integer, ByVal prmTangenCd As String, ByVal prmHyoka As String) As FX_SINDAN_TAN_ID
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Hyoka = prmHyoka

            ' The first match in LIST order wins; with no match a new empty FX_SINDAN_TAN_ID is
            ' returned rather than Nothing.
            With LIST.FindAll(AddressOf Find)

                If .Count = 0 Then

                    Return New FX_SINDAN_TAN_ID
                Else
                    Return .Item(0)
                End If

            End With
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Nendo -1, empty TangenCd and empty Hyoka each match anything; rows with TaidoFlg "1" are
    ''' always rejected, so only FindTaido can return them.
    ''' </summary>
    Private Function Find(ByVal x As FX_SINDAN_TAN_ID) As Boolean
        Try
            If x.Nendo = _FindStructure.Nendo _
            OrElse _FindStructure.Nendo = -1 Then
                If x.TangenCd = _FindStructure.TangenCd _
                OrElse String.IsNullOrEmpty(_FindStructure.TangenCd) Then
                    If x.TaidoFlg <> "1" Then
                        If x.Hyoka = _FindStructure.Hyoka _
                        OrElse String.IsNullOrEmpty(_FindStructure.Hyoka) Then
                            Return True
                        End If
                    End If
                End If
            End If

            Return False

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Looks only at TaidoFlg "1" rows of the global Nendo with the given TangenCd, trying an exact
    ''' Hyoka first, a pattern second, and otherwise returning a new empty object.
    ''' </summary>
    Public Function FindTaido(ByVal prmTangenCd As String, ByVal prmHyoka As String) As FX_SINDAN_TAN_ID

        '同頻度版が存在する場合：同頻度版を返す

        For Each Data As FX_SINDAN_TAN_ID In LIST
            If Data.Nendo = ComShare.GL.clsGlobal.G_Nendo _
            AndAlso Data.TaidoFlg = "1" _
            AndAlso Data.TangenCd = prmTangenCd _
            AndAlso Data.Hyoka = prmHyoka Then
                Return Data
            End If
        Next


        '同頻度・*がある 場合＝条件を１つだけ変えて同頻度あり：同頻度版を返す
        For Each Data As FX_SINDAN_TAN_ID In LIST

            ' A Hyoka containing "*" and as long as prmHyoka matches when each non-"*" character
            ' equals prmHyoka's at the same index: "A*C" matches "ABC" but not "ABD", which
            ' differs at index 2; the first such row in list order wins.
            If Data.Nendo = ComShare.GL.clsGlobal.G_Nendo _
            AndAlso Data.TaidoFlg = "1" _
            AndAlso Data.TangenCd = prmTangenCd _
            AndAlso Data.Hyoka.IndexOf("*") <> -1 _
            AndAlso Data.Hyoka.Length = prmHyoka.Length _
            Then

                Dim bFind As Boolean = True
                For i As Integer = 0 To Data.Hyoka.Length - 1
                    If Data.Hyoka.Chars(i) = "*" Then Continue For
                    If Data.Hyoka.Chars(i) = prmHyoka.Chars(i) Then Continue For

                    bFind = False
                    Exit For
                Next

                If bFind Then
                    Return Data

                End If

            End If
        Next

        Return New FX_SINDAN_TAN_ID

    End Function

    Private Structure FindStructure
        Dim Nendo As Integer
        Dim TangenCd As String
        Dim Hyoka As String
    End Structure

End Class
