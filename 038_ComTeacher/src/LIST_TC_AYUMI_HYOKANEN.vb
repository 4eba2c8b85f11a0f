Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の年間の評価の換算表（M_AYUMI_HYOKANEN）。
    ''' </summary>
    Public Class LIST_TC_AYUMI_HYOKANEN
        ''' <summary>
        ''' Rows are loaded in the constructor, changed through SetData, and written back by
        ''' updateM_AYUMI_HYOKANEN.
        ''' </summary>
        Public Property LIST As List(Of TC_AYUMI_HYOKANEN) = Nothing
        ''' <summary>
        ''' The database, teacher and year are kept so the update can delete exactly the rows that
        ''' were loaded.
        ''' </summary>
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                ' Rows for this teacher and year are loaded ordered by GSKbn, Gakisei and RenNo.
                LIST = TCDB.SelectList(Of TC_AYUMI_HYOKANEN)(_DB, "M_AYUMI_HYOKANEN", _TeacherId, _Nen, False, "GSKbn, Gakisei, RenNo")
            Catch ex As Exception
                ' Rethrowing passes a load failure to the caller, so no half-built list is
                ' returned.
                Throw
            End Try
        End Sub

        ''' <param name="prmGSKbn">学習・生活の区分</param>
        ''' <param name="prmGakisei">学期制</param>
        Public Function FindList(ByVal prmGSKbn As Integer, ByVal prmGakisei As Integer) As List(Of TC_AYUMI_HYOKANEN)
            ' Returns a new list of the same row objects, empty when none match. Adding to that
            ' list does not change LIST, but editing its rows does.
            Return LIST.FindAll(Function(x) x.GSKbn = prmGSKbn AndAlso x.Gakisei = prmGakisei)
        End Function

        ''' <summary>
        ''' 連番の行。ないときはリストにない新しい TC_AYUMI_HYOKANEN を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGSKbn As Integer, ByVal prmGakisei As Integer, ByVal prmRenNo As Integer) As TC_AYUMI_HYOKANEN
            ' If RenNo is repeated, the first matching row in LIST wins.
            For Each DAT As TC_AYUMI_HYOKANEN In FindList(prmGSKbn, prmGakisei)
                If DAT.RenNo = prmRenNo Then Return DAT
            Next
            ' The new row is not added to LIST; it is kept only after SetData.
            Return New TC_AYUMI_HYOKANEN
        End Function

        ''' <summary>
        ''' 1・2学期の評価の組み合わせの行（2学期制）。ないときは新しい行（Hyoka9 は空）。
        ''' </summary>
        Public Function FindDataGaki2(ByVal prmGSKbn As Integer, ByVal prmGakisei As Integer, ByVal prmHyoka1 As String, ByVal prmHyoka2 As String) As TC_AYUMI_HYOKANEN
            For Each DAT As TC_AYUMI_HYOKANEN In FindList(prmGSKbn, prmGakisei)
                ' The first row with both symbols equal is returned.
                If DAT.Hyoka1 = prmHyoka1 AndAlso DAT.Hyoka2 = prmHyoka2 Then Return DAT
            Next
            Return New TC_AYUMI_HYOKANEN
        End Function

        ''' <summary>
        ''' 1・2・3学期の評価の組み合わせの行。ないときは新しい行（Hyoka9 は空）。
        ''' </summary>
        Public Function FindDataGaki3(ByVal prmGSKbn As Integer, ByVal prmGakisei As Integer, ByVal prmHyoka1 As String, ByVal prmHyoka2 As String, ByVal prmHyoka3 As String) As TC_AYUMI_HYOKANEN
            For Each DAT As TC_AYUMI_HYOKANEN In FindList(prmGSKbn, prmGakisei)
                ' All three symbols must match; the first such row is returned.
                If DAT.Hyoka1 = prmHyoka1 AndAlso DAT.Hyoka2 = prmHyoka2 AndAlso DAT.Hyoka3 = prmHyoka3 Then Return DAT
            Next
            Return New TC_AYUMI_HYOKANEN
        End Function

        ''' <summary>
        ''' 同じ先生・学年・区分・学期制・連番の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_AYUMI_HYOKANEN)
            ' TeacherId and Nen are part of the match, so a row whose keys differ from the loaded
            ' teacher and year is appended rather than replacing one.
            For i As Integer = 0 To LIST.Count - 1
                Dim DAT As TC_AYUMI_HYOKANEN = LIST(i)
                If DAT.TeacherId = prmDAT.TeacherId AndAlso DAT.Nen = prmDAT.Nen AndAlso DAT.GSKbn = prmDAT.GSKbn AndAlso _
                   DAT.Gakisei = prmDAT.Gakisei AndAlso DAT.RenNo = prmDAT.RenNo Then
                    ' The old object is replaced, so any reference a caller still holds to it is
                    ' no longer in LIST.
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            ' New rows go at the end, not in the load order.
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す。
        ''' </summary>
        Public Sub updateM_AYUMI_HYOKANEN()
            ' Every row of this teacher and year is deleted first, then LIST is inserted in its
            ' current order.
            TCDB.DeleteScope(_DB, "M_AYUMI_HYOKANEN", _TeacherId, _Nen, False)
            For Each DAT As TC_AYUMI_HYOKANEN In LIST
                ' TC_AYUMI_HYOKANEN.列 is the column list used for each insert.
                TCDB.InsertRow(_DB, "M_AYUMI_HYOKANEN", DAT, TC_AYUMI_HYOKANEN.列)
            Next
        End Sub

    End Class

End Namespace
