Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の単元のまとめの割り当て（M_TANGEN_FUKU）。
    ''' </summary>
    Public Class LIST_TC_TANGEN_FUKU
        ''' <summary>
        ''' Rows for one teacher and grade, loaded in Gaki, SyukeiCd, TangenCd order. FindData,
        ''' SetData and updateM_TANGEN_FUKU all read or replace this list, and it is what gets
        ''' written back on save.
        ''' </summary>
        Public Property LIST As List(Of TC_TANGEN_FUKU) = Nothing
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                Call SelectList()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Private Sub SelectList()
            ' Replaces LIST with a fresh read of M_TANGEN_FUKU, so unsaved SetData changes and
            ' DelFlg marks are dropped.
            LIST = TCDB.SelectList(Of TC_TANGEN_FUKU)(_DB, "M_TANGEN_FUKU", _TeacherId, _Nen, False, "Gaki, SyukeiCd, TangenCd")
        End Sub

        ''' <summary>
        ''' 変更を捨てて読み直す
        ''' </summary>
        Public Sub Reset()
            ' The connection is closed afterwards only when TCDB.Open returns True, so a
            ' connection the caller already holds is left as it was.
            Dim Opened As Boolean = TCDB.Open(_DB)
            Try
                Call SelectList()
            Finally
                If Opened Then _DB.DisConnect(True)
            End Try
        End Sub

        ''' <summary>
        ''' 学期・単元の割り当て。ないときはリストにない新しい TC_TANGEN_FUKU（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmTangenCd As String) As TC_TANGEN_FUKU
            ' Matches on Gaki and TangenCd only; the subject is not compared, and the first match
            ' in list order wins.
            For Each DAT As TC_TANGEN_FUKU In LIST
                If DAT.Gaki = prmGaki AndAlso DAT.TangenCd = prmTangenCd Then Return DAT
            Next
            Return New TC_TANGEN_FUKU
        End Function

        ''' <summary>
        ''' 学期・教科の画面に出す単元のうちまとめに割り当てたものを、まとめの番号の順に返す
        ''' </summary>
        Public Function PickupTangen(ByVal prmTCN As TCN, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As List(Of TC_TANGEN)
            Return PickupTangen(prmTCN, prmGaki, prmSubjectCd, -1)
        End Function

        ''' <summary>
        ''' まとめ（-1 はすべてのまとめ）に割り当てた単元
        ''' </summary>
        Public Function PickupTangen(ByVal prmTCN As TCN, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmSyukeiCd As Integer) As List(Of TC_TANGEN)
            Dim ret As New List(Of KeyValuePair(Of Integer, TC_TANGEN))
            For Each Tangen As TC_TANGEN In prmTCN.L_TC_TANGEN.PickupTangen(prmTCN, prmGaki, prmSubjectCd)
                Dim DAT As TC_TANGEN_FUKU = FindData(prmGaki, Tangen.TangenCd)
                ' A unit with no row gets the fresh object from FindData and is kept only if its
                ' SyukeiCd is 1 or more. Deleted rows and a SyukeiCd below 1 count as unassigned.
                If DAT.DelFlg = 1 OrElse DAT.SyukeiCd < 1 Then Continue For
                If DAT.SyukeiCd <> prmSyukeiCd AndAlso prmSyukeiCd <> -1 Then Continue For
                ret.Add(New KeyValuePair(Of Integer, TC_TANGEN)(DAT.SyukeiCd, Tangen))
            Next
            ' OrderBy is stable, so units that share a number keep the order PickupTangen gave
            ' them. For example, A with 2, B with 1 and C with 2 return B, A, C.
            Return ret.OrderBy(Function(x) x.Key).Select(Function(x) x.Value).ToList()
        End Function

        ''' <summary>
        ''' 学期・教科で使っているまとめの番号（昇順）
        ''' </summary>
        Public Function PickupSyukeiNo(ByVal prmTCN As TCN, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As List(Of Integer)
            Dim ret As New List(Of Integer)
            For Each Tangen As TC_TANGEN In prmTCN.L_TC_TANGEN.PickupTangen(prmTCN, prmGaki, prmSubjectCd)
                Dim DAT As TC_TANGEN_FUKU = FindData(prmGaki, Tangen.TangenCd)
                If DAT.DelFlg = 1 OrElse DAT.SyukeiCd < 1 Then Continue For
                ' Example: units assigned 3, 1 and 3 give [3, 1] here and [1, 3] after the sort.
                If Not ret.Contains(DAT.SyukeiCd) Then ret.Add(DAT.SyukeiCd)
            Next
            ret.Sort()
            Return ret
        End Function

        ''' <summary>
        ''' 同じ先生・学年・学期・単元の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_TANGEN_FUKU)
            For i As Integer = 0 To LIST.Count - 1
                ' TeacherId and Nen are part of the key, so an object from FindData must have them
                ' filled in, or it is appended as a new row.
                If LIST(i).TeacherId = prmDAT.TeacherId AndAlso LIST(i).Nen = prmDAT.Nen AndAlso _
                   LIST(i).Gaki = prmDAT.Gaki AndAlso LIST(i).TangenCd = prmDAT.TangenCd Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す（削除フラグ 1 の行は消す）。
        ''' </summary>
        Public Sub updateM_TANGEN_FUKU()
            ' Every row of this teacher and grade is deleted first, then LIST is inserted again.
            ' Rows marked DelFlg 1 are removed from LIST so they are not reinserted.
            TCDB.DeleteScope(_DB, "M_TANGEN_FUKU", _TeacherId, _Nen, False)
            LIST.RemoveAll(Function(x) x.DelFlg = 1)
            For Each DAT As TC_TANGEN_FUKU In LIST
                TCDB.InsertRow(_DB, "M_TANGEN_FUKU", DAT, TC_TANGEN_FUKU.列)
            Next
        End Sub

    End Class

End Namespace
