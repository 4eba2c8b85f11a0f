Imports ComLib.DB
Imports ComShare.CS

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の単元の観点と配点（M_KANTEN、今年度）。検索の -1 と空の単元コードはすべてに一致し、
    ''' 観点コードは clsUtil.MatchKanten で比べる。
    ''' </summary>
    Public Class LIST_TC_KANTEN
        ''' <summary>
        ''' Holds the rows of one teacher and year, read in Nen, Gaki, SubjectCd, TangenCd, Nyujun,
        ''' KantenCd, RyoikiCd order; FindList and FindData return rows in this order.
        ''' </summary>
        Public Property LIST As List(Of TC_KANTEN) = Nothing
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        ''' <summary>全単元を表す単元コード</summary>
        Private Const C_全単元 As String = "9999999999"

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                LIST = New List(Of TC_KANTEN)
                Using dt As DataTable = TCDB.SelectTable(_DB, "M_KANTEN", _TeacherId, _Nen, True, "Nen, Gaki, SubjectCd, TangenCd, Nyujun, KantenCd, RyoikiCd")
                    For Each dr As DataRow In dt.Rows
                        ' Each row is built by TC_KANTEN.FromRow rather than by the generic copy
                        ' that the other lists use.
                        LIST.Add(TC_KANTEN.FromRow(dt, dr))
                    Next
                End Using
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Function FindList(ByVal prmGaki As Integer) As List(Of TC_KANTEN)
            ' The shorter overloads pass -1 and an empty unit code, which FindList treats as
            ' "any".
            Return FindList(prmGaki, -1, String.Empty, -1)
        End Function

        Public Function FindList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As List(Of TC_KANTEN)
            Return FindList(prmGaki, prmSubjectCd, String.Empty, -1)
        End Function

        Public Function FindList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As List(Of TC_KANTEN)
            Return FindList(prmGaki, prmSubjectCd, prmTangenCd, -1)
        End Function

        ''' <param name="prmGaki">学期</param>
        ''' <param name="prmSubjectCd">教科コード</param>
        ''' <param name="prmTangenCd">単元コード</param>
        ''' <param name="prmKantenCd">観点コード</param>
        Public Function FindList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmKantenCd As Integer) As List(Of TC_KANTEN)
            Dim ret As New List(Of TC_KANTEN)
            For Each DAT As TC_KANTEN In LIST
                ' Each condition is switched off by its wildcard: -1 for term and subject, and an
                ' empty or Nothing unit code; the viewpoint comparison is left entirely to
                ' MatchKanten.
                If (DAT.Gaki = prmGaki OrElse prmGaki = -1) AndAlso _
                   (DAT.SubjectCd = prmSubjectCd OrElse prmSubjectCd = -1) AndAlso _
                   (DAT.TangenCd = prmTangenCd OrElse String.IsNullOrEmpty(prmTangenCd)) AndAlso _
                   ComShare.clsUtil.MatchKanten(prmKantenCd, DAT.KantenCd) Then
                    ret.Add(DAT)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 先生・学年も指定した単元の観点
        ''' </summary>
        Public Function FindList(ByVal prmTeacherId As String, ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As List(Of TC_KANTEN)
            Dim ret As New List(Of TC_KANTEN)
            ' Teacher and year are checked after the other filters, and an empty teacher ID or a
            ' year of -1 accepts any value.
            For Each DAT As TC_KANTEN In FindList(prmGaki, prmSubjectCd, prmTangenCd, -1)
                If (DAT.TeacherId = prmTeacherId OrElse String.IsNullOrEmpty(prmTeacherId)) AndAlso _
                   (DAT.Nen = prmNen OrElse prmNen = -1) Then
                    ret.Add(DAT)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 親観点で絞った単元の観点
        ''' </summary>
        Public Function FindListP(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmPKantenCd As Integer) As IEnumerable(Of TC_KANTEN)
            ' A parent code of -1 keeps every row.
            Return FindList(prmGaki, prmSubjectCd, prmTangenCd, -1).Where(Function(x) x.PKantenCd = prmPKantenCd OrElse prmPKantenCd = -1).ToList()
        End Function

        ''' <summary>
        ''' 導入順の観点。ないときはリストにない新しい TC_KANTEN（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmNyujun As Integer) As TC_KANTEN
            ' The first row in load order with that Nyujun is returned; no viewpoint filter is
            ' applied.
            For Each DAT As TC_KANTEN In FindList(prmGaki, prmSubjectCd, prmTangenCd, -1)
                If DAT.Nyujun = prmNyujun Then
                    Return DAT
                End If
            Next
            Return New TC_KANTEN
        End Function

        ''' <summary>
        ''' 親観点・子観点の観点。ないときはリストにない新しい TC_KANTEN を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmPKantenCd As Integer, ByVal prmCKantenCd As Integer) As TC_KANTEN
            For Each DAT As TC_KANTEN In FindList(prmGaki, prmSubjectCd, prmTangenCd, -1)
                ' Both the parent code and the child code must match, and -1 is not a wildcard
                ' here.
                If DAT.PKantenCd = prmPKantenCd AndAlso DAT.CKantenCd = prmCKantenCd Then
                    Return DAT
                End If
            Next
            Return New TC_KANTEN
        End Function

        ''' <summary>
        ''' 単元の観点（削除・保留を除き導入順）。単元コード 9999999999 は全単元。
        ''' </summary>
        Public Function PickupKanten(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As List(Of TC_KANTEN)
            ' For example, prmTangenCd "9999999999" becomes "", so every unit of that term and
            ' subject is included.
            Dim TangenCd As String = If(prmTangenCd = C_全単元, String.Empty, prmTangenCd)
            Return FindList(prmGaki, prmSubjectCd, TangenCd, -1) _
                .Where(Function(x) x.DelFlg <> 1 AndAlso x.HoryuFlg <> 1) _
                .OrderBy(Function(x) x.Nyujun).ToList()
        End Function

        ''' <summary>
        ''' 単元の配点に数える観点か。国語の単元は知識・技能を Gengo で一つに決める（1: 漢字・言葉、ほか: 知識・技能）。
        ''' </summary>
        Public Shared Function GengoUse(ByVal prmTC_TANGEN As TC_TANGEN, ByVal prmDAT As TC_KANTEN) As Boolean
            ' Every subject other than 国語 counts all viewpoints; the subject code is compared as
            ' text against the ID form of the enum value.
            If prmTC_TANGEN.SubjectCd.ToString <> clsCst.教科コード.国語.ToID Then Return True
            ' For 国語, the combined viewpoint C_知技知技 and the split pair C_知技漢字 / C_知技言葉 exclude
            ' each other: the combined one counts unless Gengo is ペア区分.後, and the pair counts only
            ' when it is; other viewpoints always count.
            If prmDAT.KantenCd = clsCst.C_知技知技 Then Return prmTC_TANGEN.Gengo <> clsCst.ペア区分.後
            If prmDAT.KantenCd = clsCst.C_知技漢字 OrElse prmDAT.KantenCd = clsCst.C_知技言葉 Then Return prmTC_TANGEN.Gengo = clsCst.ペア区分.後
            Return True
        End Function

        ''' <summary>
        ''' 単元の観点を集計単位でまとめる（親観点なら親観点ごと、ほかは観点ごと）。配点・基準は足し合わせる。
        ''' </summary>
        Public Function PickupKanten(ByVal prmTC_TANGEN As TC_TANGEN, ByVal prmType As clsCst.Enum集計単位) As List(Of TC_KANTEN)
            Return PickupKanten(New List(Of TC_TANGEN) From {prmTC_TANGEN}, prmType)
        End Function

        ''' <summary>
        ''' 複数の単元の観点を集計単位でまとめる
        ''' </summary>
        Public Function PickupKanten(ByVal prmTC_TANGEN As List(Of TC_TANGEN), ByVal prmType As clsCst.Enum集計単位) As List(Of TC_KANTEN)
            ' A SortedDictionary keyed by the grouping code returns the totals in ascending key
            ' order, whatever the order of the units.
            Dim dic As New SortedDictionary(Of Integer, TC_KANTEN)
            For Each Tangen As TC_TANGEN In prmTC_TANGEN
                For Each DAT As TC_KANTEN In PickupKanten(Tangen.Gaki, Tangen.SubjectCd, Tangen.TangenCd)
                    If Not GengoUse(Tangen, DAT) Then Continue For
                    ' Under 親観点, the key is derived from PKantenCd through GetKanten, so child
                    ' viewpoints sharing a parent fall into one total; otherwise each KantenCd is
                    ' a total of its own.
                    Dim Key As Integer = If(prmType = clsCst.Enum集計単位.親観点, ComShare.clsUtil.GetKanten(DAT.PKantenCd, 0), DAT.KantenCd)
                    If Not dic.ContainsKey(Key) Then
                        Dim Sum As New TC_KANTEN
                        Sum.TeacherId = DAT.TeacherId
                        Sum.Nen = DAT.Nen
                        Sum.Gaki = DAT.Gaki
                        Sum.SubjectCd = DAT.SubjectCd
                        ' The unit code is kept only when a single unit was given, so a total
                        ' spanning several units carries an empty unit code; the other descriptive
                        ' fields are copied from the first row that produced the key.
                        Sum.TangenCd = If(prmTC_TANGEN.Count = 1, DAT.TangenCd, String.Empty)
                        Sum.TangenKbn = DAT.TangenKbn
                        Sum.Nyujun = DAT.Nyujun
                        Sum.KantenCd = Key
                        dic.Add(Key, Sum)
                    End If
                    ' All six score fields accumulate; for example, Haiten 10 and 15 from two
                    ' units under the same key give 25.
                    dic(Key).Haiten += DAT.Haiten
                    dic(Key).HyokaA += DAT.HyokaA
                    dic(Key).HyokaB += DAT.HyokaB
                    dic(Key).HaitenEx += DAT.HaitenEx
                    dic(Key).HyokaAEx += DAT.HyokaAEx
                    dic(Key).HyokaBEx += DAT.HyokaBEx
                Next
            Next
            Return dic.Values.ToList()
        End Function

        ''' <summary>
        ''' 単元ごとに、観点に当たる行の配点をまとめた観点（画面に出す単元の順）
        ''' </summary>
        Public Function PickupTangen(ByVal prmTCN As TCN, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As List(Of TC_KANTEN)
            Dim ret As New List(Of TC_KANTEN)
            ' Units come from L_TC_TANGEN.PickupTangen for the given viewpoint, so the result
            ' follows that unit order.
            For Each Tangen As TC_TANGEN In prmTCN.L_TC_TANGEN.PickupTangen(prmTCN, prmGaki, prmSubjectCd, prmKantenCd)
                Dim Sum As TC_KANTEN = Nothing
                For Each DAT As TC_KANTEN In FindList(Tangen.Gaki, prmSubjectCd, Tangen.TangenCd, prmKantenCd)
                    ' The exclusions match PickupKanten: deleted rows, rows on hold and rows that
                    ' GengoUse rejects.
                    If DAT.DelFlg = 1 OrElse DAT.HoryuFlg = 1 OrElse Not GengoUse(Tangen, DAT) Then Continue For
                    If Sum Is Nothing Then
                        Sum = New TC_KANTEN
                        Sum.TeacherId = DAT.TeacherId
                        Sum.Nen = DAT.Nen
                        Sum.Gaki = DAT.Gaki
                        Sum.SubjectCd = DAT.SubjectCd
                        Sum.TangenCd = DAT.TangenCd
                        Sum.TangenKbn = DAT.TangenKbn
                        Sum.Nyujun = DAT.Nyujun
                        Sum.KantenCd = DAT.KantenCd
                    End If
                    ' Only Haiten, HyokaA and HyokaB are summed here; the Ex fields are not added.
                    Sum.Haiten += DAT.Haiten
                    Sum.HyokaA += DAT.HyokaA
                    Sum.HyokaB += DAT.HyokaB
                Next
                ' A unit with no qualifying row adds nothing, so the result can be shorter than
                ' the unit list.
                If Sum IsNot Nothing Then ret.Add(Sum)
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 単元の観点の配点の合計に単元の重要度(%)を掛けたもの（切り捨て）
        ''' </summary>
        Public Function HaitenTotalEx(ByVal prmTC_TANGEN As TC_TANGEN, ByVal prmKantenCd As Integer) As Integer
            Dim Haiten As Integer = 0
            For Each DAT As TC_KANTEN In FindList(prmTC_TANGEN.Gaki, prmTC_TANGEN.SubjectCd, prmTC_TANGEN.TangenCd, prmKantenCd)
                If DAT.DelFlg = 1 OrElse DAT.HoryuFlg = 1 OrElse Not GengoUse(prmTC_TANGEN, DAT) Then Continue For
                Haiten += DAT.Haiten
            Next
            ' The division is floating point and is rounded down afterwards; for example, Haiten
            ' 45 with OmomiRitsu 50 gives 22.5, returned as 22.
            Return CInt(ComShare.clsUtil.ToRoundDown(Haiten * prmTC_TANGEN.OmomiRitsu / 100, 0))
        End Function

        ''' <summary>
        ''' 学期・教科の画面に出す単元について HaitenTotalEx を足したもの
        ''' </summary>
        Public Function HaitenTotalEx(ByVal prmTCN As TCN, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As Integer
            Dim ret As Integer = 0
            ' The unit list here is not narrowed by viewpoint, so units without matching rows add
            ' 0; rounding happens per unit, so two units of 45 points at 50% give 22 + 22 = 44,
            ' not 45.
            For Each Tangen As TC_TANGEN In prmTCN.L_TC_TANGEN.PickupTangen(prmTCN, prmGaki, prmSubjectCd)
                ret += HaitenTotalEx(Tangen, prmKantenCd)
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 学期・教科の画面に出す単元の、観点の配点の合計（重要度は掛けない）
        ''' </summary>
        Public Function HaitenKantenTotal(ByVal prmTCN As TCN, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As Integer
            Dim ret As Integer = 0
            ' Uses the same units and exclusions as PickupTangen, without the weighting that
            ' HaitenTotalEx applies.
            For Each Sum As TC_KANTEN In PickupTangen(prmTCN, prmGaki, prmSubjectCd, prmKantenCd)
                ret += Sum.Haiten
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 同じキー（先生・学年・学期・教科・単元・導入順・観点）の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_KANTEN)
            For i As Integer = 0 To LIST.Count - 1
                Dim DAT As TC_KANTEN = LIST(i)
                ' The key has seven fields and leaves out PKantenCd and RyoikiCd, so two rows that
                ' differ only there are treated as the same row.
                If DAT.TeacherId = prmDAT.TeacherId AndAlso DAT.Nen = prmDAT.Nen AndAlso DAT.Gaki = prmDAT.Gaki AndAlso _
                   DAT.SubjectCd = prmDAT.SubjectCd AndAlso DAT.TangenCd = prmDAT.TangenCd AndAlso _
                   DAT.Nyujun = prmDAT.Nyujun AndAlso DAT.KantenCd = prmDAT.KantenCd Then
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
            ' Every term of the subject is examined.
            For Each DAT As TC_KANTEN In FindList(-1, prmSubjectCd)
                ' A row is flagged when its term lies outside 1..gakiFlg.Length or when that
                ' term's box is checked; with gakiFlg {True, False, False}, Gaki 1 and Gaki 0 are
                ' flagged and Gaki 2 is not, and OrElse skips the array lookup for terms out of
                ' range.
                If DAT.Gaki < 1 OrElse DAT.Gaki > gakiFlg.Length OrElse gakiFlg(DAT.Gaki - 1) Then
                    DAT.DelFlg = 1
                End If
            Next
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す（削除フラグ 1 の行は消し、ミニテストの単元の観点は書かない）。
        ''' </summary>
        Public Sub updateM_KANTEN()
            ' The whole teacher and year scope is deleted and LIST is then rewritten, so LIST must
            ' hold everything that should remain.
            TCDB.DeleteScope(_DB, "M_KANTEN", _TeacherId, _Nen, True)
            ' The loop runs backwards so that RemoveAt does not skip rows.
            For index As Integer = LIST.Count - 1 To 0 Step -1
                If LIST(index).DelFlg = 1 Then
                    LIST.RemoveAt(index)
                End If
            Next
            For Each DAT As TC_KANTEN In LIST
                ' Rows of mini-test units stay in LIST but are not inserted, and their flags are
                ' left as they were.
                If DAT.TangenCd.StartsWith(LIST_TC_TANGEN.C_ミニテスト単元) Then Continue For
                TCDB.InsertRow(_DB, "M_KANTEN", DAT, TC_KANTEN.列)
                DAT.AddFlg = 0
                DAT.ModFlg = 0
            Next
        End Sub

    End Class

End Namespace
