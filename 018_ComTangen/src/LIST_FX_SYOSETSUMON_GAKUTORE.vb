''' <summary>
''' Loads every row of S_SYOSETSUMON_GAKUTORE once, at construction, into LIST in Nendo, TangenCd,
''' RenNo order, and answers all later queries from that in-memory list without returning to the
''' database. FindList and FindData write their criteria into _FindStructure and pass the private
''' Find predicate to List.FindAll, so each search relies on that shared field being set immediately
''' before the FindAll call. PickupKanten collects distinct Kanten codes and GetHaiten sums Haiten.
''' Both work through FindList for the global G_Nendo, either for one TangenCd or for the TangenCd
''' values that a LIST_FX_TANGEN_GAKUTORE returns for four fixed 教科コード IDs.
''' </summary>
Public Class LIST_FX_SYOSETSUMON_GAKUTORE
    ''' <summary>マスタList</summary>
    Public Property LIST As List(Of FX_SYOSETSUMON_GAKUTORE) = Nothing

    ''' <summary>DB</summary>
    Private _DB As ComLib.DB.clsDB = Nothing

    ''' <summary>前回検索したデータ</summary>
    Private _FindStructure As FindStructure

    ''' <summary>前回検索したデータ格納型</summary>
    Private Structure FindStructure
        ''' <summary>
        ''' In Find, Nendo and RenNo use -1, and TangenCd uses null or empty, to mean that field
        ''' matches any value.
        ''' </summary>
        Dim Nendo As Integer
        Dim TangenCd As String
        Dim RenNo As Integer
    End Structure

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Replaces LIST with a new list built from every row SelectData returns, in the query's order;
    ''' earlier contents are discarded, not merged.
    ''' </summary>
    Private Sub SelectList()
        Dim dr As DataRow
        Dim S_TESTEntity As FX_SYOSETSUMON_GAKUTORE
        Try
            LIST = New List(Of FX_SYOSETSUMON_GAKUTORE)

            Using dt As DataTable = SelectData()

                For Each dr In dt.Rows
                    S_TESTEntity = New FX_SYOSETSUMON_GAKUTORE
                    S_TESTEntity.Nendo = ComShare.clsUtil.gfncNullDefInt(dr("Nendo").ToString)
                    S_TESTEntity.TangenCd = dr("TangenCd").ToString
                    S_TESTEntity.GakutoreCd = dr("GakutoreCd").ToString
                    S_TESTEntity.RenNo = ComShare.clsUtil.gfncNullDefInt(dr("RenNo").ToString)
                    ' The KantenCd column goes into PKantenCd and the RyoikiCd column into
                    ' CKantenCd; PickupKanten and GetHaiten test these two parts separately.
                    S_TESTEntity.PKantenCd = ComShare.clsUtil.gfncNullDefInt(dr("KantenCd").ToString)
                    S_TESTEntity.CKantenCd = ComShare.clsUtil.gfncNullDefInt(dr("RyoikiCd").ToString)
                    S_TESTEntity.Daisetsu = dr("Daisetsu").ToString
                    S_TESTEntity.Cyusetsu = dr("Cyusetsu").ToString
                    S_TESTEntity.Syosetsu = dr("Syosetsu").ToString
                    S_TESTEntity.Haiten = ComShare.clsUtil.gfncNullDefInt(dr("Haiten").ToString)
                    LIST.Add(S_TESTEntity)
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
            sql.AppendLine("     ,TangenCd")
            sql.AppendLine("     ,GakutoreCd")
            sql.AppendLine("     ,RenNo")
            sql.AppendLine("     ,KantenCd")
            sql.AppendLine("     ,RyoikiCd")
            sql.AppendLine("     ,Daisetsu")
            sql.AppendLine("     ,Cyusetsu")
            sql.AppendLine("     ,Syosetsu")
            sql.AppendLine("     ,Haiten")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     S_SYOSETSUMON_GAKUTORE ")
            sql.AppendLine(" WHERE ")
            ' 0 = 0 keeps the WHERE clause valid even though no condition follows it.
            sql.AppendLine("     0 = 0 ")
            ' FindAll keeps list order, so FindData's first hit is the first match in this Nendo,
            ' TangenCd, RenNo order.
            sql.AppendLine(" ORDER BY ")
            sql.AppendLine("      Nendo ")
            sql.AppendLine("     ,TangenCd ")
            sql.AppendLine("     ,RenNo ")

            dt = _DB.Fill(sql.ToString)

            Return dt
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Function
    ''' <summary>データ検索</summary>
    Public Function FindList(ByVal prmNendo As Integer) As List(Of FX_SYOSETSUMON_GAKUTORE)
        Try
            ' An empty TangenCd makes Find accept every TangenCd, so this returns all rows of the
            ' given Nendo.
            Return FindList(prmNendo, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>データ検索</summary>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmTangenCd As String) As List(Of FX_SYOSETSUMON_GAKUTORE)
        Dim L_FX_SYOSETSUMON_GAKUTORE As List(Of FX_SYOSETSUMON_GAKUTORE)
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            ' -1 turns off the RenNo test, so every RenNo under the Nendo and TangenCd matches; an
            ' empty prmTangenCd likewise matches every TangenCd.
            _FindStructure.RenNo = -1
            L_FX_SYOSETSUMON_GAKUTORE = LIST.FindAll(AddressOf Find)

            Return L_FX_SYOSETSUMON_GAKUTORE
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>データ検索</summary>
    Public Function FindData(ByVal prmNendo As Integer, ByVal prmTangenCd As String, ByVal prmRenNo As Integer) As FX_SYOSETSUMON_GAKUTORE
        Dim L_FX_SYOSETSUMON_GAKUTORE As List(Of FX_SYOSETSUMON_GAKUTORE)
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.RenNo = prmRenNo
            L_FX_SYOSETSUMON_GAKUTORE = LIST.FindAll(AddressOf Find)

            ' A miss returns a new default entity instead of Nothing, so callers must inspect its
            ' fields to detect that nothing matched.
            If L_FX_SYOSETSUMON_GAKUTORE.Count = 0 Then
                Return New FX_SYOSETSUMON_GAKUTORE()
            Else
                Return L_FX_SYOSETSUMON_GAKUTORE.Item(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>データ検索</summary>
    Private Function Find(ByVal x As FX_SYOSETSUMON_GAKUTORE) As Boolean
        Try
            ' Each criterion passes on an exact match or when it holds its wildcard: -1 for Nendo
            ' and RenNo, null or empty for TangenCd. For example, criteria of Nendo N, empty
            ' TangenCd and RenNo -1 accept every row whose Nendo is N.
            If x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1 Then
                If x.TangenCd = _FindStructure.TangenCd OrElse String.IsNullOrEmpty(_FindStructure.TangenCd) Then
                    If x.RenNo = _FindStructure.RenNo OrElse _FindStructure.RenNo = -1 Then
                        Return True
                    End If
                End If
            End If
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>観点を列挙</summary>
    Public Function PickupKanten(ByVal prmL_FX_TANGEN_GAKUTORE As LIST_FX_TANGEN_GAKUTORE) As List(Of Integer)
        ' SortedList drops duplicate keys through the ContainsKey test and yields its keys in
        ' ascending order, so the result is a sorted list of distinct codes.
        Dim hashOb As New SortedList(Of Integer, Integer)
        Dim L_KantenCd As List(Of Integer)
        Dim FX_TANGEN_GAKUTOREEntity As FX_TANGEN_GAKUTORE
        Dim kyoka_id As Integer
        Dim FX_SYOSETSUMON_GAKUTOREEntity As FX_SYOSETSUMON_GAKUTORE
        ' New Integer(3) makes four elements, one for each 教科コード ID listed.
        Dim L_Kyoka As Integer() = New Integer(3) {ComShare.CS.clsCst.教科コード.国語.ToID,
                                     ComShare.CS.clsCst.教科コード.数学.ToID,
                                     ComShare.CS.clsCst.教科コード.英語.ToID,
                                     ComShare.CS.clsCst.教科コード.理科.ToID}
        For Each kyoka_id In L_Kyoka
            ' Looks up the entry for the global G_Nendo and G_Nen with this 教科コード ID; a null or
            ' empty TangenCd means there is no entry, and that ID is skipped.
            FX_TANGEN_GAKUTOREEntity = prmL_FX_TANGEN_GAKUTORE.FindData(ComShare.GL.clsGlobal.G_Nendo, ComShare.GL.clsGlobal.G_Nen, kyoka_id)
            If String.IsNullOrEmpty(FX_TANGEN_GAKUTOREEntity.TangenCd) Then
            Else
                For Each FX_SYOSETSUMON_GAKUTOREEntity In FindList(ComShare.GL.clsGlobal.G_Nendo, FX_TANGEN_GAKUTOREEntity.TangenCd)
                    ' Only the PKantenCd part is passed to GetKanten here, with 0 as the second
                    ' part.
                    If hashOb.ContainsKey(ComShare.clsUtil.GetKanten(FX_SYOSETSUMON_GAKUTOREEntity.PKantenCd, 0)) Then
                    Else
                        hashOb.Add(ComShare.clsUtil.GetKanten(FX_SYOSETSUMON_GAKUTOREEntity.PKantenCd, 0), ComShare.clsUtil.GetKanten(FX_SYOSETSUMON_GAKUTOREEntity.PKantenCd, 0))
                    End If
                Next
            End If
        Next
        L_KantenCd = New List(Of Integer)
        L_KantenCd.AddRange(hashOb.Keys)
        Return L_KantenCd
    End Function
    ''' <summary>観点を列挙</summary>
    Public Function PickupKanten(ByVal prmTangenCd As String, ByVal prmType As ComShare.CS.clsCst.Enum集計単位) As List(Of Integer)
        Dim hashOb As New SortedList(Of Integer, Integer)
        Dim L_KantenCd As List(Of Integer)
        Dim FX_SYOSETSUMON_GAKUTOREEntity As FX_SYOSETSUMON_GAKUTORE
        For Each FX_SYOSETSUMON_GAKUTOREEntity In FindList(ComShare.GL.clsGlobal.G_Nendo, prmTangenCd)
            ' prmType chooses the key: GetKanten with PKantenCd alone, GetKanten with CKantenCd
            ' alone, or the full KantenCd for any other value.
            Select Case prmType
                Case ComShare.CS.clsCst.Enum集計単位.学力要素
                    If hashOb.ContainsKey(ComShare.clsUtil.GetKanten(FX_SYOSETSUMON_GAKUTOREEntity.PKantenCd, 0)) Then
                    Else
                        hashOb.Add(ComShare.clsUtil.GetKanten(FX_SYOSETSUMON_GAKUTOREEntity.PKantenCd, 0), ComShare.clsUtil.GetKanten(FX_SYOSETSUMON_GAKUTOREEntity.PKantenCd, 0))
                    End If
                Case ComShare.CS.clsCst.Enum集計単位.領域
                    If hashOb.ContainsKey(ComShare.clsUtil.GetKanten(0, FX_SYOSETSUMON_GAKUTOREEntity.CKantenCd)) Then
                    Else
                        hashOb.Add(ComShare.clsUtil.GetKanten(0, FX_SYOSETSUMON_GAKUTOREEntity.CKantenCd), ComShare.clsUtil.GetKanten(0, FX_SYOSETSUMON_GAKUTOREEntity.CKantenCd))
                    End If
                Case Else
                    If hashOb.ContainsKey(FX_SYOSETSUMON_GAKUTOREEntity.KantenCd) Then
                    Else
                        hashOb.Add(FX_SYOSETSUMON_GAKUTOREEntity.KantenCd, FX_SYOSETSUMON_GAKUTOREEntity.KantenCd)
                    End If
            End Select
        Next
        L_KantenCd = New List(Of Integer)
        L_KantenCd.AddRange(hashOb.Keys)
        Return L_KantenCd
    End Function
    ''' <summary>配点加算</summary>
    Public Function GetHaiten(ByVal prmL_FX_TANGEN_GAKUTORE As LIST_FX_TANGEN_GAKUTORE,
                              ByVal prmKantenCd As Integer) As Integer

        Dim FX_TANGEN_GAKUTOREEntity As FX_TANGEN_GAKUTORE
        Dim kyoka_id As Integer
        Dim FX_SYOSETSUMON_GAKUTOREEntity As FX_SYOSETSUMON_GAKUTORE
        ' Haiten accumulates across the TangenCd values of all four IDs, so a Kanten code that
        ' appears under several of them is summed over all of them.
        Dim theHaiten As Integer = 0
        Dim L_Kyoka As Integer() = New Integer(3) {ComShare.CS.clsCst.教科コード.国語.ToID,
                             ComShare.CS.clsCst.教科コード.数学.ToID,
                             ComShare.CS.clsCst.教科コード.英語.ToID,
                             ComShare.CS.clsCst.教科コード.理科.ToID}
        For Each kyoka_id In L_Kyoka
            FX_TANGEN_GAKUTOREEntity = prmL_FX_TANGEN_GAKUTORE.FindData(ComShare.GL.clsGlobal.G_Nendo, ComShare.GL.clsGlobal.G_Nen, kyoka_id)
            If String.IsNullOrEmpty(FX_TANGEN_GAKUTOREEntity.TangenCd) Then
            Else
                For Each FX_SYOSETSUMON_GAKUTOREEntity In FindList(ComShare.GL.clsGlobal.G_Nendo, FX_TANGEN_GAKUTOREEntity.TangenCd)
                    ' Whether a row counts is left to MatchKanten, given the requested code and
                    ' the row's KantenCd.
                    If ComShare.clsUtil.MatchKanten(prmKantenCd, FX_SYOSETSUMON_GAKUTOREEntity.KantenCd) Then
                        theHaiten += FX_SYOSETSUMON_GAKUTOREEntity.Haiten
                    End If
                Next
            End If
        Next
        Return theHaiten
    End Function
    ''' <summary>配点加算</summary>
    Public Function GetHaiten(ByVal prmTangenCd As String,
                              ByVal prmKantenCd As Integer) As Integer
        Dim FX_SYOSETSUMON_GAKUTOREEntity As FX_SYOSETSUMON_GAKUTORE
        Dim theHaiten As Integer = 0
        For Each FX_SYOSETSUMON_GAKUTOREEntity In FindList(ComShare.GL.clsGlobal.G_Nendo, prmTangenCd)
            ' The -1 test runs first, so -1 is never split by GetCKanten or GetPKanten; it sums
            ' every row of the TangenCd.
            If prmKantenCd = -1 Then
                theHaiten += FX_SYOSETSUMON_GAKUTOREEntity.Haiten
            ElseIf ComShare.clsUtil.GetCKanten(prmKantenCd) = 0 Then
                If FX_SYOSETSUMON_GAKUTOREEntity.PKantenCd = ComShare.clsUtil.GetPKanten(prmKantenCd) Then
                    theHaiten += FX_SYOSETSUMON_GAKUTOREEntity.Haiten
                End If
            ElseIf ComShare.clsUtil.GetPKanten(prmKantenCd) = 0 Then
                If FX_SYOSETSUMON_GAKUTOREEntity.CKantenCd = ComShare.clsUtil.GetCKanten(prmKantenCd) Then
                    theHaiten += FX_SYOSETSUMON_GAKUTOREEntity.Haiten
                End If
            Else
                If FX_SYOSETSUMON_GAKUTOREEntity.KantenCd = prmKantenCd Then
                    theHaiten += FX_SYOSETSUMON_GAKUTOREEntity.Haiten
                End If
            End If
        Next
        Return theHaiten
    End Function

End Class
