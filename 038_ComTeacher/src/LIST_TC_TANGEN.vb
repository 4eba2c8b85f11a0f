Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の単元（M_TANGEN、今年度）。検索の -1 と空の単元コードはすべてに一致する。
    ''' PickupTangen は画面に出す単元（削除・保留を除き、学期・並び順の順）を返す。
    ''' </summary>
    Public Class LIST_TC_TANGEN
        Public Property LIST As List(Of TC_TANGEN) = Nothing
        ''' <summary>
        ''' ミニテストの評定を教科の評価に入れるとき True（InsertMiniTestTangen の単元は保存しない）
        ''' </summary>
        Public Property MiniTestMode As Boolean = False

        ''' <summary>
        ''' _DB, _TeacherId and _Nen are the scope for loading, for Reset, and for the delete in
        ''' updateM_TANGEN. _TeacherId and _Nen also fill new mini-test units.
        ''' </summary>
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1
        ''' <summary>
        ''' Fixed at construction, _HoryuGetFlg decides whether PickupTangen keeps units that are on
        ''' hold or have term 0.
        ''' </summary>
        Private _HoryuGetFlg As Boolean = False
        ''' <summary>
        ''' Holds the rows that InsertMiniTestTangen added, so updateM_TANGEN can leave them out of
        ''' the table. SelectList empties it together with replacing LIST.
        ''' </summary>
        Private _MiniTestTangen As New List(Of TC_TANGEN)

        ''' <summary>ミニテストの単元の単元コードの頭</summary>
        Friend Const C_ミニテスト単元 As String = "MINI"

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            ' Chains to the four-argument constructor with prmHoryuGetFlg False, so on-hold and
            ' term-0 units are hidden from PickupTangen.
            Me.New(prmDB, prmTeacherId, prmNen, False)
        End Sub

        ''' <param name="prmHoryuGetFlg">True なら PickupTangen に保留の単元も含める</param>
        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer, ByVal prmHoryuGetFlg As Boolean)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                _HoryuGetFlg = prmHoryuGetFlg
                Call SelectList()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Private Sub SelectList()
            ' Loads the teacher and grade scope of M_TANGEN and marks every row as neither added
            ' nor modified.
            LIST = TCDB.SelectList(Of TC_TANGEN)(_DB, "M_TANGEN", _TeacherId, _Nen, True, "Nen, SubjectCd, Gaki, Sort, TangenCd")
            For Each DAT As TC_TANGEN In LIST
                DAT.AddFlg = 0
                DAT.ModFlg = 0
            Next
            ' Cleared here because the mini-test rows belonged to the old LIST, so Reset drops
            ' them as well.
            _MiniTestTangen.Clear()
        End Sub

        ''' <summary>
        ''' 変更を捨てて読み直す
        ''' </summary>
        Public Sub Reset()
            ' The connection is closed in Finally only when TCDB.Open returned True, so a failed
            ' reload still releases a connection opened here.
            Dim Opened As Boolean = TCDB.Open(_DB)
            Try
                Call SelectList()
            Finally
                If Opened Then _DB.DisConnect(True)
            End Try
        End Sub

        ''' <param name="prmGaki">学期</param>
        Public Function FindList(ByVal prmGaki As Integer) As List(Of TC_TANGEN)
            ' Wraps the two-key overload with -1 for the subject, so every subject of the term is
            ' returned.
            Return FindList(prmGaki, -1)
        End Function

        ''' <param name="prmGaki">学期</param>
        ''' <param name="prmSubjectCd">教科コード</param>
        Public Function FindList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As List(Of TC_TANGEN)
            Dim ret As New List(Of TC_TANGEN)
            For Each DAT As TC_TANGEN In LIST
                ' -1 for the term or the subject turns that test off. Rows come out in LIST order.
                If (DAT.Gaki = prmGaki OrElse prmGaki = -1) AndAlso _
                   (DAT.SubjectCd = prmSubjectCd OrElse prmSubjectCd = -1) Then
                    ret.Add(DAT)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 先生・学年・学期・教科の単元
        ''' </summary>
        Public Function FindList(ByVal prmTeacherId As String, ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As List(Of TC_TANGEN)
            Dim ret As New List(Of TC_TANGEN)
            For Each DAT As TC_TANGEN In FindList(prmGaki, prmSubjectCd)
                ' Starts from the term and subject matches, then narrows by teacher and grade. An
                ' empty teacher id or a grade of -1 accepts any value.
                If (DAT.TeacherId = prmTeacherId OrElse String.IsNullOrEmpty(prmTeacherId)) AndAlso _
                   (DAT.Nen = prmNen OrElse prmNen = -1) Then
                    ret.Add(DAT)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 保留フラグでも絞る。blnSort が True なら学期順（学期 0 の保留の単元は最後）・並び順にする。
        ''' </summary>
        Public Function FindList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmHoryuFlg As Integer, ByVal blnSort As Boolean) As List(Of TC_TANGEN)
            Dim ret As New List(Of TC_TANGEN)
            For Each DAT As TC_TANGEN In FindList(prmGaki, prmSubjectCd)
                ' prmHoryuFlg -1 keeps every hold state.
                If DAT.HoryuFlg = prmHoryuFlg OrElse prmHoryuFlg = -1 Then
                    ret.Add(DAT)
                End If
            Next
            If blnSort Then
                ' Term 0 is sorted as 99 so it follows the real terms. For example, terms 0, 2, 1
                ' come out as 1, 2, 0, and rows within a term are ordered by Sort.
                ret = ret.OrderBy(Function(x) If(x.Gaki = 0, 99, x.Gaki)).ThenBy(Function(x) x.Sort).ToList()
            End If
            Return ret
        End Function

        ''' <summary>
        ''' 学期・教科・単元コードの単元。ないときはリストにない新しい TC_TANGEN（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As TC_TANGEN
            ' Takes the first row with the unit code among the term and subject matches. The
            ' fallback has an empty TeacherId, which InsertMiniTestTangen uses as its not-found
            ' test.
            For Each DAT As TC_TANGEN In FindList(prmGaki, prmSubjectCd)
                If DAT.TangenCd = prmTangenCd Then
                    Return DAT
                End If
            Next
            Return New TC_TANGEN
        End Function

        ''' <summary>
        ''' 先生・学年も指定した単元
        ''' </summary>
        Public Function FindData(ByVal prmTeacherId As String, ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As TC_TANGEN
            ' Same lookup as the three-key FindData, but teacher and grade also narrow the match,
            ' with empty or -1 as wildcards.
            For Each DAT As TC_TANGEN In FindList(prmTeacherId, prmNen, prmGaki, prmSubjectCd)
                If DAT.TangenCd = prmTangenCd Then
                    Return DAT
                End If
            Next
            Return New TC_TANGEN
        End Function

        ''' <summary>
        ''' 教科の全学期の画面に出す単元のうち、選択単元に選んだもの（M_SENTAKUTANGEN の SelectFlg 1）
        ''' </summary>
        Public Function PickupTangen(ByVal prmTCN As TCN, ByVal prmSubjectCd As Integer) As List(Of TC_TANGEN)
            ' Starts from all terms of the subject and keeps only units whose row in
            ' prmTCN.L_TC_SENTAKU_TANGEN has SelectFlg 1.
            Return PickupTangen(prmTCN, -1, prmSubjectCd).FindAll(Function(x) prmTCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, x.TangenCd).SelectFlg = 1)
        End Function

        ''' <summary>
        ''' 学期・教科の画面に出す単元（削除と、保留を含めない指定なら保留を除く）。学期 9 は全学期。
        ''' </summary>
        Public Function PickupTangen(ByVal prmTCN As TCN, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As List(Of TC_TANGEN)
            Dim ret As New List(Of TC_TANGEN)
            ' Term 9 is turned into -1 so that FindList matches every term.
            Dim Gaki As Integer = If(prmGaki = 9, -1, prmGaki)
            For Each DAT As TC_TANGEN In FindList(Gaki, prmSubjectCd)
                If DAT.DelFlg = 1 Then Continue For
                ' Unless the list was built with prmHoryuGetFlg True, units on hold and units with
                ' term 0 are both skipped.
                If Not _HoryuGetFlg AndAlso (DAT.HoryuFlg = 1 OrElse DAT.Gaki = 0) Then Continue For
                ret.Add(DAT)
            Next
            ' Sorted by term and then by Sort. Unlike the sorted FindList, term 0 is not moved to
            ' the end here, so when on-hold units are included they come first.
            Return ret.OrderBy(Function(x) x.Gaki).ThenBy(Function(x) x.Sort).ToList()
        End Function

        ''' <summary>
        ''' 観点（clsUtil.MatchKanten で比べる）をもつ画面に出す単元
        ''' </summary>
        Public Function PickupTangen(ByVal prmTCN As TCN, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As List(Of TC_TANGEN)
            Dim ret As New List(Of TC_TANGEN)
            For Each DAT As TC_TANGEN In PickupTangen(prmTCN, prmGaki, prmSubjectCd)
                ' Each unit checks the viewpoint against its own term rather than prmGaki, so a
                ' term-9 request tests each unit within its own term.
                If DAT.ExistKanten(prmTCN, DAT.Gaki, prmSubjectCd, prmKantenCd) Then
                    ret.Add(DAT)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' ミニテスト（国算プリント）を1つの単元として一覧に入れて返す（保存はしない）。
        ''' </summary>
        Public Function InsertMiniTestTangen(ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, ByVal prmSubjectCd As Integer) As TC_TANGEN
            ' Example: term 1, MiniKbn 2 and subject 3 give the unit code MINI2_3. Each mini-test
            ' kind and subject therefore get one unit per term.
            Dim TangenCd As String = C_ミニテスト単元 & prmMiniKbn.ToString & "_" & prmSubjectCd.ToString
            Dim DAT As TC_TANGEN = FindData(prmGaki, prmSubjectCd, TangenCd)
            ' An empty TeacherId means FindData found nothing and returned a new object. That
            ' object is filled in, added to LIST and remembered in _MiniTestTangen; an existing
            ' unit is returned as is.
            If String.IsNullOrEmpty(DAT.TeacherId) Then
                DAT.TeacherId = _TeacherId
                DAT.Nen = _Nen
                DAT.Gaki = prmGaki
                DAT.SubjectCd = prmSubjectCd
                DAT.TangenCd = TangenCd
                DAT.TangenNm = "国算プリント"
                DAT.TangenKbn = ComShare.CS.clsCst.単元区分.国算プリント
                ' Sort 999 places the mini-test unit after units of the same term that have a
                ' lower Sort, in the lookups that sort.
                DAT.Sort = 999
                DAT.DelFlg = 0
                LIST.Add(DAT)
                _MiniTestTangen.Add(DAT)
            End If
            Return DAT
        End Function

        ''' <summary>
        ''' 同じ先生・学年・教科・単元コードの行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_TANGEN)
            ' The key is TeacherId, Nen, SubjectCd and TangenCd, without Gaki. A row with the same
            ' unit code in another term is therefore the one replaced.
            For i As Integer = 0 To LIST.Count - 1
                If LIST(i).TeacherId = prmDAT.TeacherId AndAlso LIST(i).Nen = prmDAT.Nen AndAlso _
                   LIST(i).SubjectCd = prmDAT.SubjectCd AndAlso LIST(i).TangenCd = prmDAT.TangenCd Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 教科の、チェックした学期（gakiFlg(学期-1)）と保留の行に削除フラグを立てる。
        ''' </summary>
        Public Sub SetDeleteFlag(ByVal gakiFlg As Boolean(), ByVal prmSubjectCd As Integer)
            For Each DAT As TC_TANGEN In FindList(-1, prmSubjectCd)
                ' gakiFlg(0) stands for term 1. Terms below 1 or beyond the array are always
                ' flagged, and OrElse stops before indexing them. With {True, False, False}, terms
                ' 1, 0 and 4 are flagged, while terms 2 and 3 are not.
                If DAT.Gaki < 1 OrElse DAT.Gaki > gakiFlg.Length OrElse gakiFlg(DAT.Gaki - 1) Then
                    DAT.DelFlg = 1
                End If
            Next
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す（削除フラグ 1 の行とミニテストの単元は書かない）。
        ''' </summary>
        Public Sub updateM_TANGEN()
            ' Deletes the loaded scope, then drops DelFlg 1 rows backwards so RemoveAt does not
            ' disturb unvisited indices, then inserts the rest.
            TCDB.DeleteScope(_DB, "M_TANGEN", _TeacherId, _Nen, True)
            For index As Integer = LIST.Count - 1 To 0 Step -1
                If LIST(index).DelFlg = 1 Then
                    LIST.RemoveAt(index)
                End If
            Next
            For Each DAT As TC_TANGEN In LIST
                ' Mini-test units stay in LIST for display after saving but are never written to
                ' M_TANGEN.
                If _MiniTestTangen.Contains(DAT) Then Continue For
                TCDB.InsertRow(_DB, "M_TANGEN", DAT, TC_TANGEN.列)
                DAT.AddFlg = 0
                DAT.ModFlg = 0
            Next
        End Sub

    End Class

End Namespace
