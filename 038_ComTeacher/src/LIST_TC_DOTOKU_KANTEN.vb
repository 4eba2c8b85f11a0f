Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の道徳の基本観点（M_DOTOKU_KANTEN）。並び順の順。
    ''' </summary>
    Public Class LIST_TC_DOTOKU_KANTEN
        Public Property LIST As List(Of TC_DOTOKU_KANTEN) = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _TeacherId = prmTeacherId
                _Nen = prmNen
                ' Rows come ordered by SortNo then RenNo. AddFlg is set to 0 on each loaded row,
                ' while rows added later through SetData keep whatever AddFlg the caller gave
                ' them.
                LIST = TCDB.SelectList(Of TC_DOTOKU_KANTEN)(prmDB, "M_DOTOKU_KANTEN", _TeacherId, _Nen, False, "SortNo, RenNo")
                For Each DAT As TC_DOTOKU_KANTEN In LIST
                    DAT.AddFlg = 0
                Next
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' すべての観点に削除フラグを立てる
        ''' </summary>
        Public Sub SetAllDeleteFlag()
            ' This works with SetDefaltData. Rows that SetData replaces come back with DelFlg 0,
            ' while rows left unreplaced stay flagged and are dropped by updateM_DOTOKU_KANTEN.
            For Each DAT As TC_DOTOKU_KANTEN In LIST
                DAT.DelFlg = 1
            Next
        End Sub

        ''' <summary>
        ''' 教科書の基本観点（S_DOTOKU_KANTEN）を入れる
        ''' </summary>
        Public Sub SetDefaltData(ByVal prmL_FX_DOTOKU_KANTEN As ComTangen.LIST_FX_DOTOKU_KANTEN)
            For Each FX As ComTangen.FX_DOTOKU_KANTEN In prmL_FX_DOTOKU_KANTEN.LIST
                Dim DAT As New TC_DOTOKU_KANTEN
                DAT.TeacherId = _TeacherId
                DAT.Nen = _Nen
                DAT.RenNo = FX.RenNo
                ' SortNo starts out equal to RenNo, so the default rows keep the textbook
                ' numbering as their order.
                DAT.SortNo = FX.RenNo
                DAT.KantenNm = FX.KantenNm
                DAT.DelFlg = 0
                Call SetData(DAT)
            Next
        End Sub

        ''' <summary>
        ''' 先生・学年・連番の行を入れ替え、なければ追加する（学年はこの一覧の学年にする）。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_DOTOKU_KANTEN)
            ' With _Nen above 0, the incoming row is stamped first, so the key comparison uses
            ' this list's grade. For example, with _Nen 3, a row with Nen 0 and RenNo 2 replaces
            ' the grade 3, RenNo 2 row. With _Nen 0 or below, the caller's Nen stands.
            If _Nen > 0 Then prmDAT.Nen = _Nen
            For i As Integer = 0 To LIST.Count - 1
                If LIST(i).TeacherId = prmDAT.TeacherId AndAlso LIST(i).Nen = prmDAT.Nen AndAlso LIST(i).RenNo = prmDAT.RenNo Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて prmDB に書き直す（削除フラグ 1 の行は消す）。
        ''' </summary>
        Public Sub updateM_DOTOKU_KANTEN(ByVal prmDB As clsDB)
            ' DeleteScope is called first, with the same teacher and grade as the read. Then
            ' flagged rows leave LIST, and the rest are inserted and reset to AddFlg 0, so LIST
            ' matches what was written.
            TCDB.DeleteScope(prmDB, "M_DOTOKU_KANTEN", _TeacherId, _Nen, False)
            LIST.RemoveAll(Function(x) x.DelFlg = 1)
            For Each DAT As TC_DOTOKU_KANTEN In LIST
                TCDB.InsertRow(prmDB, "M_DOTOKU_KANTEN", DAT, TC_DOTOKU_KANTEN.列)
                DAT.AddFlg = 0
            Next
        End Sub

    End Class

End Namespace
