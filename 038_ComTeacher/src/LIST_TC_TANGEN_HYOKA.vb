Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の単元と通知表の観点の対応（M_TANGEN_HYOKA）。
    ''' </summary>
    Public Class LIST_TC_TANGEN_HYOKA
        ''' <summary>
        ''' Rows for one teacher and grade, loaded in Gaki, SubjectCd, TangenCd order.
        ''' updateM_TANGEN_HYOKA writes this list back as the full content of that scope.
        ''' </summary>
        Public Property LIST As List(Of TC_TANGEN_HYOKA) = Nothing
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
            ' Replaces LIST with a fresh read, dropping unsaved SetData changes and DelFlg marks.
            LIST = TCDB.SelectList(Of TC_TANGEN_HYOKA)(_DB, "M_TANGEN_HYOKA", _TeacherId, _Nen, False, "Gaki, SubjectCd, TangenCd")
        End Sub

        ''' <summary>
        ''' 変更を捨てて読み直す
        ''' </summary>
        Public Sub Reset()
            ' The connection is closed afterwards only when TCDB.Open returns True, so a
            ' connection the caller holds is left untouched.
            Dim Opened As Boolean = TCDB.Open(_DB)
            Try
                Call SelectList()
            Finally
                If Opened Then _DB.DisConnect(True)
            End Try
        End Sub

        ''' <summary>
        ''' 学期・教科・単元の対応。ないときはリストにない新しい TC_TANGEN_HYOKA（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As TC_TANGEN_HYOKA
            For Each DAT As TC_TANGEN_HYOKA In LIST
                ' Returns the first match in list order on term, subject and unit. TeacherId and
                ' Nen are not compared.
                If DAT.Gaki = prmGaki AndAlso DAT.SubjectCd = prmSubjectCd AndAlso DAT.TangenCd = prmTangenCd Then Return DAT
            Next
            Return New TC_TANGEN_HYOKA
        End Function

        ''' <summary>
        ''' 学期・教科の画面に出す単元のうち、観点の評価に使う単元
        ''' </summary>
        Public Function PickupTangen(ByVal prmTCN As TCN, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As List(Of TC_TANGEN)
            Dim ret As New List(Of TC_TANGEN)
            For Each Tangen As TC_TANGEN In prmTCN.L_TC_TANGEN.PickupTangen(prmTCN, prmGaki, prmSubjectCd)
                ' Each unit is looked up by its own Gaki. A unit with no row gets a fresh object,
                ' which is kept only if its KantenCd equals prmKantenCd.
                Dim DAT As TC_TANGEN_HYOKA = FindData(Tangen.Gaki, prmSubjectCd, Tangen.TangenCd)
                If DAT.DelFlg <> 1 AndAlso DAT.KantenCd = prmKantenCd Then
                    ret.Add(Tangen)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 同じ先生・学年・学期・教科・単元の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_TANGEN_HYOKA)
            For i As Integer = 0 To LIST.Count - 1
                Dim DAT As TC_TANGEN_HYOKA = LIST(i)
                ' TeacherId and Nen are part of the key, so an object from FindData must have them
                ' filled in before it can replace an existing row.
                If DAT.TeacherId = prmDAT.TeacherId AndAlso DAT.Nen = prmDAT.Nen AndAlso DAT.Gaki = prmDAT.Gaki AndAlso _
                   DAT.SubjectCd = prmDAT.SubjectCd AndAlso DAT.TangenCd = prmDAT.TangenCd Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す（削除フラグ 1 の行は消す）。
        ''' </summary>
        Public Sub updateM_TANGEN_HYOKA()
            ' Deletes every row of the scope, then reinserts what remains in LIST after DelFlg 1
            ' rows are removed.
            TCDB.DeleteScope(_DB, "M_TANGEN_HYOKA", _TeacherId, _Nen, False)
            LIST.RemoveAll(Function(x) x.DelFlg = 1)
            For Each DAT As TC_TANGEN_HYOKA In LIST
                TCDB.InsertRow(_DB, "M_TANGEN_HYOKA", DAT, TC_TANGEN_HYOKA.列)
            Next
        End Sub

    End Class

End Namespace
