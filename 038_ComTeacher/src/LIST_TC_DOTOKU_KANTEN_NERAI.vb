Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の教材ごとの基本観点のねらい（M_DOTOKU_KANTEN_NERAI）。
    ''' </summary>
    Public Class LIST_TC_DOTOKU_KANTEN_NERAI
        Public Property LIST As List(Of TC_DOTOKU_KANTEN_NERAI) = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _TeacherId = prmTeacherId
                _Nen = prmNen
                ' Rows come ordered by KyozaiCd then RenNo, and AddFlg is set to 0 on each loaded
                ' row.
                LIST = TCDB.SelectList(Of TC_DOTOKU_KANTEN_NERAI)(prmDB, "M_DOTOKU_KANTEN_NERAI", _TeacherId, _Nen, False, "KyozaiCd, RenNo")
                For Each DAT As TC_DOTOKU_KANTEN_NERAI In LIST
                    DAT.AddFlg = 0
                Next
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 教材・基本観点のねらい。ないときはリストにない新しい TC_DOTOKU_KANTEN_NERAI を返す。
        ''' </summary>
        Public Function Pickup(ByVal prmKyozaiCd As String, ByVal prmRenNo As Integer) As TC_DOTOKU_KANTEN_NERAI
            For Each DAT As TC_DOTOKU_KANTEN_NERAI In LIST
                ' Rows with DelFlg 1 are skipped, so after SetAllDeleteFlag nothing is found until
                ' SetData brings in rows with another flag. A miss returns a new object that stays
                ' out of LIST until it is passed to SetData.
                If DAT.KyozaiCd = prmKyozaiCd AndAlso DAT.RenNo = prmRenNo AndAlso DAT.DelFlg <> 1 Then
                    Return DAT
                End If
            Next
            Return New TC_DOTOKU_KANTEN_NERAI
        End Function

        ''' <summary>
        ''' すべてのねらいに削除フラグを立てる
        ''' </summary>
        Public Sub SetAllDeleteFlag()
            For Each DAT As TC_DOTOKU_KANTEN_NERAI In LIST
                ' Rows that SetData later replaces take the new row's DelFlg. The rest stay at 1
                ' and are dropped on update.
                DAT.DelFlg = 1
            Next
        End Sub

        ''' <summary>
        ''' 先生・学年・教材・連番の行を入れ替え、なければ追加する（学年はこの一覧の学年にする）。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_DOTOKU_KANTEN_NERAI)
            ' The key is teacher, grade, KyozaiCd and RenNo, and _Nen is stamped before the
            ' compare. For example, with _Nen 4, a row for KyozaiCd K and RenNo 1 replaces the
            ' grade 4 row for K and 1, whatever Nen it came in with.
            If _Nen > 0 Then prmDAT.Nen = _Nen
            For i As Integer = 0 To LIST.Count - 1
                If LIST(i).TeacherId = prmDAT.TeacherId AndAlso LIST(i).Nen = prmDAT.Nen AndAlso _
                   LIST(i).KyozaiCd = prmDAT.KyozaiCd AndAlso LIST(i).RenNo = prmDAT.RenNo Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて prmDB に書き直す（削除フラグ 1 の行は消す）。
        ''' </summary>
        Public Sub updateM_DOTOKU_KANTEN_NERAI(ByVal prmDB As clsDB)
            ' This follows the same order as the other lists here: DeleteScope on the read scope,
            ' then flagged rows leave LIST, then the remaining rows are inserted and reset to
            ' AddFlg 0.
            TCDB.DeleteScope(prmDB, "M_DOTOKU_KANTEN_NERAI", _TeacherId, _Nen, False)
            LIST.RemoveAll(Function(x) x.DelFlg = 1)
            For Each DAT As TC_DOTOKU_KANTEN_NERAI In LIST
                TCDB.InsertRow(prmDB, "M_DOTOKU_KANTEN_NERAI", DAT, TC_DOTOKU_KANTEN_NERAI.列)
                DAT.AddFlg = 0
            Next
        End Sub

    End Class

End Namespace
