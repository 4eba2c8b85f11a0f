Imports ComLib.DB
Imports ComShare.CS

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生のミニテストの観点と配点（M_KANTEN_MINI、今年度）。学期・教科は単元（L_TC_TANGEN_MINI）で見る。
    ''' </summary>
    Public Class LIST_TC_KANTEN_MINI
        ''' <summary>
        ''' Loaded for one teacher in TangenCd, Nyujun, KantenCd, RyoikiCd order; the rows carry no
        ''' term or subject of their own.
        ''' </summary>
        Public Property LIST As List(Of TC_KANTEN_MINI) = Nothing
        ''' <summary>単元の一覧（学期・教科で絞るときに使う）</summary>
        Friend Property P_TANGEN_MINI As LIST_TC_TANGEN_MINI = Nothing

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            Try
                LIST = New List(Of TC_KANTEN_MINI)
                Using dt As DataTable = TCDB.SelectTable(prmDB, "M_KANTEN_MINI", prmTeacherId, -1, True, "TangenCd, Nyujun, KantenCd, RyoikiCd")
                    For Each dr As DataRow In dt.Rows
                        Dim DAT As New TC_KANTEN_MINI
                        clsDB.SetDataValue(DAT, dt, dr)
                        ' The parent and child codes are set separately, from the KantenCd and
                        ' RyoikiCd columns, after the generic copy.
                        DAT.PKantenCd = ComShare.clsUtil.gfncNullDefInt(dr("KantenCd").ToString)
                        DAT.CKantenCd = ComShare.clsUtil.gfncNullZeroInt(dr("RyoikiCd").ToString)
                        LIST.Add(DAT)
                    Next
                End Using
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <param name="prmMiniKbn">ミニテスト区分</param>
        ''' <param name="prmTangenCd">単元コード（空はすべて）</param>
        Public Function FindList(ByVal prmMiniKbn As Integer, ByVal prmTangenCd As String) As List(Of TC_KANTEN_MINI)
            Dim ret As New List(Of TC_KANTEN_MINI)
            For Each DAT As TC_KANTEN_MINI In LIST
                ' A MiniKbn of -1 and an empty unit code each accept any value.
                If (DAT.MiniKbn = prmMiniKbn OrElse prmMiniKbn = -1) AndAlso _
                   (DAT.TangenCd = prmTangenCd OrElse String.IsNullOrEmpty(prmTangenCd)) Then
                    ret.Add(DAT)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 単元の観点。ないときは新しい TC_KANTEN_MINI（PKantenCd は -1）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmMiniKbn As Integer, ByVal prmTangenCd As String, ByVal prmKantenCd As Integer) As TC_KANTEN_MINI
            For Each DAT As TC_KANTEN_MINI In FindList(prmMiniKbn, prmTangenCd)
                ' Returns the first row in load order whose KantenCd MatchKanten accepts.
                If ComShare.clsUtil.MatchKanten(prmKantenCd, DAT.KantenCd) Then
                    Return DAT
                End If
            Next
            Return New TC_KANTEN_MINI
        End Function

        ''' <summary>
        ''' 学期・教科（と単元）の観点。単元コードが空なら学期・教科の全単元。
        ''' </summary>
        Friend Function FindList(ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As List(Of TC_KANTEN_MINI)
            Dim ret As New List(Of TC_KANTEN_MINI)
            ' Terms and subjects are taken from the unit list, and the year is the global G_Nen
            ' rather than a parameter.
            For Each Tangen As TC_TANGEN_MINI In P_TANGEN_MINI.FindList(ComShare.GL.clsGlobal.G_Nen, prmGaki, prmMiniKbn, prmSubjectCd)
                ' When a unit code is given, only that unit's rows are collected; rows are grouped
                ' by unit in the order of the unit list.
                If Not String.IsNullOrEmpty(prmTangenCd) AndAlso Tangen.TangenCd <> prmTangenCd Then Continue For
                ret.AddRange(FindList(prmMiniKbn, Tangen.TangenCd))
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 観点を集計単位でまとめる（親観点なら親観点ごと、ほかは観点ごと）。配点は足し合わせる。
        ''' </summary>
        Public Function PickupKanten(ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, ByVal prmSubjectCd As Integer, _
                                     ByVal prmTangenCd As String, ByVal prmType As clsCst.Enum集計単位) As List(Of TC_KANTEN_MINI)
            Dim dic As New SortedDictionary(Of Integer, TC_KANTEN_MINI)
            For Each DAT As TC_KANTEN_MINI In FindList(prmGaki, prmMiniKbn, prmSubjectCd, prmTangenCd)
                ' The grouping is the same as in LIST_TC_KANTEN.PickupKanten: one total per parent
                ' group under 親観点, otherwise one per KantenCd, with the SortedDictionary giving
                ' ascending keys.
                Dim Key As Integer = If(prmType = clsCst.Enum集計単位.親観点, ComShare.clsUtil.GetKanten(DAT.PKantenCd, 0), DAT.KantenCd)
                If Not dic.ContainsKey(Key) Then
                    Dim Sum As New TC_KANTEN_MINI
                    Sum.TeacherId = DAT.TeacherId
                    Sum.MiniKbn = DAT.MiniKbn
                    ' The unit code is kept only when the caller asked for a single unit.
                    Sum.TangenCd = If(String.IsNullOrEmpty(prmTangenCd), String.Empty, DAT.TangenCd)
                    Sum.Nyujun = DAT.Nyujun
                    Sum.KantenCd = Key
                    dic.Add(Key, Sum)
                End If
                ' Only Haiten is summed; for example, 5 and 10 under one key give 15.
                dic(Key).Haiten += DAT.Haiten
            Next
            Return dic.Values.ToList()
        End Function

        ''' <summary>
        ''' 学期・教科（単元・観点）の配点の合計を prmBase と prmHyotei に返す。観点 -1 はすべて。
        ''' </summary>
        Public Sub GetHaitenTotal(ByVal prmTCN As TCN, ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, ByVal prmSubjectCd As Integer, _
                                  ByVal prmTangenCd As String, ByVal prmKantenCd As Integer, _
                                  ByRef prmBase As Integer, ByRef prmHyotei As Integer)
            ' prmBase is reset first, so any value passed in is ignored.
            prmBase = 0
            For Each DAT As TC_KANTEN_MINI In FindList(prmGaki, prmMiniKbn, prmSubjectCd, prmTangenCd)
                ' MatchKanten decides whether a row counts toward prmKantenCd.
                If ComShare.clsUtil.MatchKanten(prmKantenCd, DAT.KantenCd) Then
                    prmBase += DAT.Haiten
                End If
            Next
            ' prmHyotei always receives the same value as prmBase.
            prmHyotei = prmBase
        End Sub

    End Class

End Namespace
