Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の機能設定（M_SENSEI_FNC）を学年ごとに持つ。
    ''' </summary>
    Public Class LIST_TC_FNC
        ''' <summary>
        ''' Holds this teacher's rows ordered by Nen; entries are replaced or appended by SetData
        ''' and are written back only by updateM_SENSEI_FNC.
        ''' </summary>
        Public Property LIST As List(Of TC_FNC) = Nothing
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                LIST = TCDB.SelectList(Of TC_FNC)(_DB, "M_SENSEI_FNC", _TeacherId, -1, False, "Nen")
                For Each DAT As TC_FNC In LIST
                    ' Rows that have just been read are marked as neither added nor modified, so a
                    ' later flag change reflects only edits made after loading.
                    DAT.AddFlg = 0
                    DAT.ModFlg = 0
                Next
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 先生・学年の設定。ないときはリストにない新しい TC_FNC（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmTeacherId As String, ByVal prmNen As Integer) As TC_FNC
            For Each DAT As TC_FNC In LIST
                If DAT.TeacherId = prmTeacherId AndAlso DAT.Nen = prmNen Then
                    Return DAT
                End If
            Next
            ' The returned object is not in LIST; changes to it are kept only after it is passed
            ' to SetData.
            Return New TC_FNC
        End Function

        ''' <summary>
        ''' 同じ先生・学年の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_FNC)
            For i As Integer = 0 To LIST.Count - 1
                ' The match key is TeacherId plus Nen, and the first match is replaced by
                ' reference, so the caller's object becomes the stored one.
                If LIST(i).TeacherId = prmDAT.TeacherId AndAlso LIST(i).Nen = prmDAT.Nen Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' この先生の行をすべて書き直す（削除フラグ 1 の行は消す）。
        ''' </summary>
        Public Sub updateM_SENSEI_FNC()
            ' The teacher's existing rows are deleted first and every remaining row is inserted
            ' again, so the table follows LIST as a whole rather than being updated row by row.
            TCDB.DeleteScope(_DB, "M_SENSEI_FNC", _TeacherId, -1, False)
            ' Walking backwards keeps RemoveAt from shifting rows that have not been checked yet;
            ' rows flagged for deletion leave memory and are simply not re-inserted.
            For index As Integer = LIST.Count - 1 To 0 Step -1
                If LIST(index).DelFlg = 1 Then
                    LIST.RemoveAt(index)
                End If
            Next
            For Each DAT As TC_FNC In LIST
                TCDB.InsertRow(_DB, "M_SENSEI_FNC", DAT, TC_FNC.列)
                DAT.AddFlg = 0
                DAT.ModFlg = 0
            Next
        End Sub

    End Class

End Namespace
