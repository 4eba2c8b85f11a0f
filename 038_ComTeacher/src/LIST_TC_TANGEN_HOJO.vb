Imports ComLib.DB
Imports ComShare.CS

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の単元の補助簿の項目（M_TANGEN_HOJO、今年度）。教科・単元・観点で引く（-1 と空はすべて）。
    ''' </summary>
    Public Class LIST_TC_TANGEN_HOJO
        ''' <summary>
        ''' Items for one teacher and grade, loaded ordered by SubjectCd, TangenCd, Sort, RenNo.
        ''' SetData appends new items at the end, so that order holds only until the first addition.
        ''' </summary>
        Public Property LIST As List(Of TC_TANGEN_HOJO) = Nothing
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        ''' <param name="prmTCN">単元の一覧を持つ TCN（なくてもよい）</param>
        Public Sub New(ByVal prmDB As clsDB, ByVal prmTCN As TCN, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                LIST = New List(Of TC_TANGEN_HOJO)
                Using dt As DataTable = TCDB.SelectTable(_DB, "M_TANGEN_HOJO", _TeacherId, _Nen, True, "SubjectCd, TangenCd, Sort, RenNo")
                    For Each dr As DataRow In dt.Rows
                        LIST.Add(TC_TANGEN_HOJO.FromRow(dt, dr))
                    Next
                End Using
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Function FindList(ByVal prmSubjectCd As Integer) As List(Of TC_TANGEN_HOJO)
            ' -1 and an empty unit code select every subject and unit. A kanten value of -1 is
            ' handed to clsUtil.MatchKanten, which decides what it matches.
            Return FindList(prmSubjectCd, String.Empty, -1)
        End Function

        Public Function FindList(ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As List(Of TC_TANGEN_HOJO)
            Return FindList(prmSubjectCd, prmTangenCd, -1)
        End Function

        ''' <param name="prmSubjectCd">教科コード</param>
        ''' <param name="prmTangenCd">単元コード</param>
        ''' <param name="prmKantenCd">観点コード（clsUtil.MatchKanten で比べる）</param>
        Public Function FindList(ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmKantenCd As Integer) As List(Of TC_TANGEN_HOJO)
            ' Items marked deleted are still returned. Callers that need only live items, such as
            ' FindUseTest and PickupKanten, check DelFlg themselves.
            Return LIST.FindAll(Function(x) (x.SubjectCd = prmSubjectCd OrElse prmSubjectCd = -1) AndAlso _
                                            (x.TangenCd = prmTangenCd OrElse String.IsNullOrEmpty(prmTangenCd)) AndAlso _
                                            ComShare.clsUtil.MatchKanten(prmKantenCd, x.KantenCd))
        End Function

        ''' <summary>
        ''' 教科・単元・観点・連番の項目。ないときはリストにない新しい TC_TANGEN_HOJO（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmKantenCd As Integer, ByVal prmRenNo As Integer) As TC_TANGEN_HOJO
            ' Only items that pass FindList are searched, so RenNo is looked up within the
            ' subject, unit and kanten match, and the first such item wins.
            For Each DAT As TC_TANGEN_HOJO In FindList(prmSubjectCd, prmTangenCd, prmKantenCd)
                If DAT.RenNo = prmRenNo Then Return DAT
            Next
            Return New TC_TANGEN_HOJO
        End Function

        ''' <summary>
        ''' 単元のテストの評価を使う項目（UseTest 1）。ないときは Nothing。
        ''' </summary>
        Public Function FindUseTest(ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As TC_TANGEN_HOJO
            For Each DAT As TC_TANGEN_HOJO In FindList(prmSubjectCd, prmTangenCd)
                ' Only the first non-deleted item with UseTest set to yes is returned, even when
                ' several items of the unit have it.
                If DAT.UseTest = clsCst.使用区分._1_はい_ AndAlso DAT.DelFlg <> 1 Then Return DAT
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' 単元の次の連番（最大の連番 + 1）
        ''' </summary>
        Public Function GetMaxRenNo(ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As Integer
            Dim lst As List(Of TC_TANGEN_HOJO) = FindList(prmSubjectCd, prmTangenCd)
            ' Example: RenNos 1, 2 and 5 give 6, and no items give 1. Items marked deleted still
            ' count, so their numbers are not reused before a save.
            If lst.Count = 0 Then Return 1
            Return lst.Max(Function(x) x.RenNo) + 1
        End Function

        ''' <summary>
        ''' 単元の項目の観点コード（重複なし・コード順）
        ''' </summary>
        Public Function PickupKanten(ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As List(Of Integer)
            ' Example: kanten 3, 1 and 3 among live items give [1, 3].
            Return FindList(prmSubjectCd, prmTangenCd).Where(Function(x) x.DelFlg <> 1) _
                       .Select(Function(x) x.KantenCd).Distinct().OrderBy(Function(x) x).ToList()
        End Function

        ''' <summary>
        ''' 単元の項目を観点ごと（親観点なら親観点ごと）に1つずつ返す
        ''' </summary>
        Public Function PickupKanten(ByVal prmTC_TANGEN As TC_TANGEN, ByVal prmType As clsCst.Enum集計単位) As List(Of TC_TANGEN_HOJO)
            Dim dic As New SortedDictionary(Of Integer, TC_TANGEN_HOJO)
            For Each DAT As TC_TANGEN_HOJO In FindList(prmTC_TANGEN.SubjectCd, prmTC_TANGEN.TangenCd)
                If DAT.DelFlg = 1 Then Continue For
                ' For the parent unit, items are grouped by the code GetKanten derives from
                ' PKantenCd; otherwise they are grouped by KantenCd itself.
                Dim Key As Integer = If(prmType = clsCst.Enum集計単位.親観点, ComShare.clsUtil.GetKanten(DAT.PKantenCd, 0), DAT.KantenCd)
                ' The first live item for each key, in list order, is kept. SortedDictionary then
                ' returns the items in ascending key order.
                If Not dic.ContainsKey(Key) Then dic.Add(Key, DAT)
            Next
            Return dic.Values.ToList()
        End Function

        ''' <summary>
        ''' 複数の単元の項目を、単元ごとに観点ごと（親観点なら親観点ごと）に1つずつ返す
        ''' </summary>
        Public Function PickupKanten(ByVal prmTC_TANGEN As List(Of TC_TANGEN), ByVal prmType As clsCst.Enum集計単位) As List(Of TC_TANGEN_HOJO)
            Dim ret As New List(Of TC_TANGEN_HOJO)
            For Each Tangen As TC_TANGEN In prmTC_TANGEN
                ret.AddRange(PickupKanten(Tangen, prmType))
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 補助簿の既定の項目（固定DBの S_KANTEN_HOJO）で単元の項目を作り直して保存する。
        ''' </summary>
        Public Sub DefaultSet(ByVal prmL_FX_KANTEN_HOJO As ComTangen.LIST_FX_KANTEN_HOJO, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String)
            ' The in-memory items are rebuilt first, then the whole teacher-grade scope is
            ' written, so any other pending changes in LIST are saved too.
            Call SetDefaultTangen(prmL_FX_KANTEN_HOJO, prmSubjectCd, prmTangenCd)
            Call updateM_TANGEN_HOJO()
        End Sub

        ''' <summary>
        ''' 学期・教科の単元（TCN の単元のうちこの学期のもの）すべてを既定の項目で作り直して保存する。
        ''' </summary>
        Public Sub DefaultSet(ByVal prmL_FX_KANTEN_HOJO As ComTangen.LIST_FX_KANTEN_HOJO, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer)
            Dim TangenCd As New List(Of String)
            ' Unit codes are read straight from M_TANGEN in Sort order and filtered here by Gaki
            ' and SubjectCd.
            Using dt As DataTable = TCDB.SelectTable(_DB, "M_TANGEN", _TeacherId, _Nen, True, "Sort")
                For Each dr As DataRow In dt.Rows
                    If ComShare.clsUtil.gfncNullDefInt(dr("Gaki").ToString) = prmGaki AndAlso _
                       ComShare.clsUtil.gfncNullDefInt(dr("SubjectCd").ToString) = prmSubjectCd Then
                        TangenCd.Add(dr("TangenCd").ToString)
                    End If
                Next
            End Using
            For Each Cd As String In TangenCd
                Call SetDefaultTangen(prmL_FX_KANTEN_HOJO, prmSubjectCd, Cd)
            Next
            Call updateM_TANGEN_HOJO()
        End Sub

        ''' <summary>
        ''' 単元の項目を消して保存する。単元コードが空のときは学期・教科の単元すべての項目を消す。
        ''' </summary>
        Public Sub TangenHojoClear(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String)
            Dim TangenCd As New List(Of String)
            ' An empty code means every unit of the term and subject, read from M_TANGEN the same
            ' way as in DefaultSet.
            If String.IsNullOrEmpty(prmTangenCd) Then
                Using dt As DataTable = TCDB.SelectTable(_DB, "M_TANGEN", _TeacherId, _Nen, True, "Sort")
                    For Each dr As DataRow In dt.Rows
                        If ComShare.clsUtil.gfncNullDefInt(dr("Gaki").ToString) = prmGaki AndAlso _
                           ComShare.clsUtil.gfncNullDefInt(dr("SubjectCd").ToString) = prmSubjectCd Then
                            TangenCd.Add(dr("TangenCd").ToString)
                        End If
                    Next
                End Using
            Else
                TangenCd.Add(prmTangenCd)
            End If
            For Each Cd As String In TangenCd
                For Each DAT As TC_TANGEN_HOJO In FindList(prmSubjectCd, Cd)
                    ' Items are only marked here. updateM_TANGEN_HOJO removes them from LIST, and
                    ' because it deletes the whole scope first, they are also gone from the table.
                    DAT.DelFlg = 1
                Next
            Next
            Call updateM_TANGEN_HOJO()
        End Sub

        Private Sub SetDefaultTangen(ByVal prmL_FX_KANTEN_HOJO As ComTangen.LIST_FX_KANTEN_HOJO, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String)
            ' Every current item of the unit is marked deleted. A default with the same RenNo
            ' replaces its item through SetData with DelFlg 0; the rest stay marked and disappear
            ' on the next save.
            For Each DAT As TC_TANGEN_HOJO In FindList(prmSubjectCd, prmTangenCd)
                DAT.DelFlg = 1
            Next
            Dim Sort As Integer = 1
            ' Defaults are taken for the current Nendo and this unit code. Sort is renumbered from
            ' 1 in the order FindList returns them.
            For Each FX As ComTangen.FX_KANTEN_HOJO In prmL_FX_KANTEN_HOJO.FindList(ComShare.GL.clsGlobal.G_Nendo, prmTangenCd)
                Dim DAT As New TC_TANGEN_HOJO
                DAT.TeacherId = _TeacherId
                DAT.Nen = _Nen
                DAT.SubjectCd = prmSubjectCd
                DAT.TangenCd = prmTangenCd
                DAT.RenNo = FX.RenNo
                DAT.PKantenCd = FX.PKantenCd
                DAT.CKantenCd = FX.CKantenCd
                DAT.Komoku = FX.Komoku
                DAT.UseTest = FX.UseTest
                DAT.Sort = Sort
                DAT.DelFlg = 0
                ' SetData matches on TeacherId, Nen, SubjectCd, TangenCd and RenNo, so the new
                ' item takes the place of an old one with the same RenNo; otherwise it is
                ' appended.
                Call SetData(DAT)
                Sort += 1
            Next
        End Sub

        ''' <summary>
        ''' ほかの先生（prmSource）の学期・教科の単元の項目を取り込む（同じ単元の項目は入れ替える）。
        ''' 取り込んだ単元にこの先生の児童の補助簿の得点があれば True。
        ''' </summary>
        Public Function Import(ByVal prmDB As clsDB, ByVal prmTCN As TCN, ByVal prmSource As LIST_TC_TANGEN_HOJO, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As Boolean
            Dim TangenCd As New List(Of String)
            ' Only non-deleted units of the term and subject for which the source has at least one
            ' item are imported. Units the source lacks keep this teacher's items.
            For Each Tangen As TC_TANGEN In prmTCN.L_TC_TANGEN.FindList(prmGaki, prmSubjectCd)
                If Tangen.DelFlg = 1 Then Continue For
                Dim lst As List(Of TC_TANGEN_HOJO) = prmSource.FindList(prmSubjectCd, Tangen.TangenCd)
                If lst.Count = 0 Then Continue For
                For Each DAT As TC_TANGEN_HOJO In FindList(prmSubjectCd, Tangen.TangenCd)
                    ' Existing items of the unit are marked deleted first, so any item whose RenNo
                    ' is not among the source items is dropped on the next save.
                    DAT.DelFlg = 1
                Next
                For Each DAT As TC_TANGEN_HOJO In lst
                    ' Source items are rewritten with this teacher and grade before SetData, which
                    ' places the imported rows inside this list's save scope.
                    DAT.TeacherId = _TeacherId
                    DAT.Nen = _Nen
                    DAT.DelFlg = 0
                    Call SetData(DAT)
                Next
                TangenCd.Add(Tangen.TangenCd)
            Next
            ' Returning here also keeps the IN list below from being built with no placeholders.
            If TangenCd.Count = 0 Then Return False

            Dim SQL As New System.Text.StringBuilder
            Dim Values As New List(Of Object)
            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("     JidoId ")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     D_TOKUTEN_HOJO ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     Nendo = ? ")
            Values.Add(ComShare.GL.clsGlobal.G_Nendo)
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     SubjectCd = ? ")
            Values.Add(prmSubjectCd)
            SQL.AppendLine(" AND ")
            ' There is one ? for each imported unit code. Values is filled in the same order as
            ' the placeholders: Nendo, SubjectCd, then the codes.
            SQL.AppendLine("     TangenCd IN (" & String.Join(", ", Enumerable.Repeat("?", TangenCd.Count)) & ") ")
            Values.AddRange(TangenCd)
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     JidoId IN (" & clsDB.JidoIdSqlEx(_TeacherId) & ") ")
            Using dt As DataTable = prmDB.FillParams(SQL.ToString, Values.ToArray)
                ' Any matching score row makes the result True. The import itself is not saved
                ' here; it stays in LIST until updateM_TANGEN_HOJO.
                Return dt.Rows.Count > 0
            End Using
        End Function

        ''' <summary>
        ''' 先生・学年・教科・単元・連番の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_TANGEN_HOJO)
            For i As Integer = 0 To LIST.Count - 1
                Dim DAT As TC_TANGEN_HOJO = LIST(i)
                ' KantenCd is not part of the key, so two items with the same RenNo that differ
                ' only in kanten replace each other.
                If DAT.TeacherId = prmDAT.TeacherId AndAlso DAT.Nen = prmDAT.Nen AndAlso DAT.SubjectCd = prmDAT.SubjectCd AndAlso _
                   DAT.TangenCd = prmDAT.TangenCd AndAlso DAT.RenNo = prmDAT.RenNo Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す（削除フラグ 1 の行は消す）。
        ''' </summary>
        Public Sub updateM_TANGEN_HOJO()
            ' The whole teacher-grade scope is deleted, then every item left after DelFlg 1 rows
            ' are removed is inserted, and AddFlg is cleared on each as it is written.
            TCDB.DeleteScope(_DB, "M_TANGEN_HOJO", _TeacherId, _Nen, True)
            LIST.RemoveAll(Function(x) x.DelFlg = 1)
            For Each DAT As TC_TANGEN_HOJO In LIST
                TCDB.InsertRow(_DB, "M_TANGEN_HOJO", DAT, TC_TANGEN_HOJO.列)
                DAT.AddFlg = 0
            Next
        End Sub

    End Class

End Namespace
