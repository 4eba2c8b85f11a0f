' Builds score records per child, subject, term and viewpoint from the CL data, then answers
' filtered lookups over them. The constructor calls SelectList, which creates one key entry per
' child and subject and fills that entry's record list through SetKantenHyoka, once per term and
' once for the combined term 9. SetKantenHyoka gathers the child's test rows, skips units with
' HoryuFlg 1 and P or V units whose TC_SAIYO flag is not 1, sums raw and weighted scores, and
' grades the weighted total against summed A and B thresholds. FindList and FindData first store
' their criteria in the shared _FindStructure, then filter keys with KeyFind and records with
' Find, where -1 or an empty child ID matches anything.
Imports ComShare.CS
Imports ComTeacher

Public Class LIST_JD_KANTEN

#Region "変数設定"

#Region "プロパティ設定"
    ''' <summary>
    ''' One entry per child and subject pair, ordered by child and then by subject; each entry owns
    ''' that pair's record list.
    ''' </summary>
    Public Property KEY As List(Of JD_KANTEN_KEY)
#End Region

    Private _DB As ComLib.DB.clsDB = Nothing
    
    ''' <summary>
    ''' Holds the criteria that KeyFind and Find read, because the predicates passed to FindAll
    ''' receive only the item. Being a Structure, Nothing leaves it at default values, and every
    ''' search assigns all four fields before filtering.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing
    
#End Region

#Region "New処理"
    ''' <summary>
    ''' KEY is built only here, so the object reflects the CL data as it stood at construction.
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmCL As CL)
        Try
            _DB = prmDB
            SelectList(prmCL)

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "メソッド"

#Region "SelectList(データリスト全Select)"
    Private Sub SelectList(ByVal prmCL As CL)
        Try
            '全データ
            KEY = New List(Of JD_KANTEN_KEY)
            Dim L_KJD_KANTEN_KEY As JD_KANTEN_KEY = Nothing
            Dim L_JD_KANTEN As List(Of JD_KANTEN) = Nothing
            For Each rowJidoId In prmCL.L_JD_BASE.LIST  '児童
                For Each rowSubject In prmCL.SY.L_SY_SUBJECT.LIST  '教科
                    L_JD_KANTEN = New List(Of JD_KANTEN)
                    L_KJD_KANTEN_KEY = New JD_KANTEN_KEY
                    L_KJD_KANTEN_KEY.JidoId = rowJidoId.JidoId
                    L_KJD_KANTEN_KEY.SubjectCd = rowSubject.SubjectCd
                    ' The list is attached before it is filled; the records that SetKantenHyoka
                    ' adds below appear in this key because it holds the same List object.
                    L_KJD_KANTEN_KEY.L_JD_KANTEN = L_JD_KANTEN
                    KEY.Add(L_KJD_KANTEN_KEY)

                    '各学期毎の観点
                    For Each rowGaki In prmCL.SY.L_SY_GAKI.FindList(prmCL.TC.D_TC_INFO.Gakisei)
                        For Each rowKanten In prmCL.SY.L_SY_KANTEN.FindList(rowSubject.SubjectCd)
                            SetKantenHyoka(prmCL, rowGaki.Gaki, rowJidoId.JidoId, rowSubject.SubjectCd, rowKanten.KantenCd, L_JD_KANTEN)
                        Next
                    Next

                    '学期合計
                    For Each rowKanten In prmCL.SY.L_SY_KANTEN.FindList(rowSubject.SubjectCd)
                        ' Term 9 makes SetKantenHyoka take in every term of the term list.
                        ' Example: 3 terms and 4 viewpoints give 12 per-term records plus 4
                        ' combined records per key.
                        SetKantenHyoka(prmCL, 9, rowJidoId.JidoId, rowSubject.SubjectCd, rowKanten.KantenCd, L_JD_KANTEN)
                    Next
                Next
            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "FindList"
    ''' <summary>
    ''' 検索結果をLISTで返す
    ''' </summary>
    ''' <param name="prmGaki">学期 指定なしの場合は-1を設定する</param>
    ''' <returns>検索結果</returns>
    Public Function FindList(ByVal prmGaki As Integer) As List(Of JD_KANTEN)
        Try
            ' The three-argument overload always resets KantenCd to -1, so every viewpoint is
            ' returned.
            Return FindList(prmGaki, String.Empty, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 検索結果をLISTで返す
    ''' </summary>
    ''' <param name="prmGaki">学期 指定なしの場合は-1を設定する</param>
    ''' <param name="prmJidoId">児童ID 指定なしの場合はString.Emptyを設定する</param>
    ''' <returns>検索結果</returns>
    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String) As List(Of JD_KANTEN)
        Try
            Return FindList(prmGaki, prmJidoId, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 検索結果をLISTで返す
    ''' </summary>
    ''' <param name="prmGaki">学期 指定なしの場合は-1を設定する</param>
    ''' <param name="prmJidoId">児童ID 指定なしの場合はString.Emptyを設定する</param>
    ''' <param name="prmSubjectCd">教科コード 指定なしの場合は-1を設定する</param> 
    ''' <returns>検索結果</returns>
    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As List(Of JD_KANTEN)
        Try
            Dim lstKey As List(Of JD_KANTEN_KEY)
            Dim tmpList As New List(Of JD_KANTEN)
            ' These fields must be set before the FindAll calls below, since KeyFind and Find read
            ' them during filtering.
            Me._FindStructure.Gaki = prmGaki
            Me._FindStructure.JidoId = prmJidoId
            Me._FindStructure.SubjectCd = prmSubjectCd
            Me._FindStructure.KantenCd = -1

            ' With Gaki -1, the results include the combined term 9 records alongside the per-term
            ' ones.
            lstKey = KEY.FindAll(AddressOf KeyFind)
            For Each row In lstKey
                For Each rowA In row.L_JD_KANTEN.FindAll(AddressOf Find)
                    tmpList.Add(rowA)
                Next
            Next
            Return tmpList
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "FindData"
    ''' <summary>
    ''' 1レコードを返す
    ''' </summary>
    ''' <param name="prmGaki">学期 指定なしの場合は-1を設定する</param>
    ''' <param name="prmJidoId">児童ID 指定なしの場合はString.Emptyを設定する</param>
    ''' <param name="prmSubjectCd">教科コード 指定なしの場合は-1を設定する</param> 
    ''' <param name="prmKantenCd">観点コード 指定なしの場合は-1を設定する</param> 
    ''' <returns>検索結果</returns>
    Public Function FindData(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As JD_KANTEN
        Try
            ' When nothing matches, a new empty record is returned, so callers never receive
            ' Nothing and must check its fields instead.
            Dim ret As New JD_KANTEN
            Dim lstKey As List(Of JD_KANTEN_KEY)
            Dim tmpList As List(Of JD_KANTEN)
            Me._FindStructure.Gaki = prmGaki
            Me._FindStructure.JidoId = prmJidoId
            Me._FindStructure.SubjectCd = prmSubjectCd
            Me._FindStructure.KantenCd = prmKantenCd

            lstKey = KEY.FindAll(AddressOf KeyFind)
            If lstKey.Count > 0 Then
                ' Only the first matching key's list is searched. When a child and a subject are
                ' both given, SelectList produced one key for that pair, unless the CL lists
                ' repeat a child or a subject.
                tmpList = lstKey(0).L_JD_KANTEN.FindAll(AddressOf Find)
                If tmpList.Count > 0 Then
                    ret = tmpList(0)
                End If
            End If
            Return ret
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "KeyFind"
    Private Function KeyFind(ByVal x As JD_KANTEN_KEY) As Boolean
        Try
            ' Example: an empty JidoId with SubjectCd 3 matches the key of every child for subject
            ' 3.
            If _
                    (x.JidoId = _FindStructure.JidoId _
                         OrElse String.IsNullOrEmpty(_FindStructure.JidoId)) _
                AndAlso _
                    (x.SubjectCd = _FindStructure.SubjectCd _
                         OrElse _FindStructure.SubjectCd = -1) _
                Then
                Return True
            End If

            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "Find"
    Private Function Find(ByVal x As JD_KANTEN) As Boolean
        Try
            ' Example: Gaki 2 with KantenCd -1 matches every viewpoint record of term 2, but not
            ' the term 9 records.
            If _
                (x.Gaki = _FindStructure.Gaki _
                     OrElse _FindStructure.Gaki = -1) _
                AndAlso _
                (x.KantenCd = _FindStructure.KantenCd _
                     OrElse _FindStructure.KantenCd = -1) _
                Then
                Return True
            End If

            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "SetKantenGoukei"
    ''' <summary>
    ''' Does the same unit filtering and score summing as SetKantenHyoka, but records only the raw
    ''' and weighted totals, with an empty evaluation.
    ''' </summary>
    Public Sub SetKantenGoukei(ByVal prmCL As CL, ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer, ByRef LIST As List(Of JD_KANTEN))
        Try
            Dim dat As JD_KANTEN = Nothing
            Dim lTokutenGoukei As Integer = 0
            Dim lTokutenTotalEx As Decimal = 0
            Dim lTokuten As Double = 0
            Dim lSet As Boolean = False
            For Each rowGaki In prmCL.SY.L_SY_GAKI.FindList(prmCL.TC.D_TC_INFO.Gakisei)
                ' Term 9 takes in every term of the list; any other value takes only the matching
                ' term, and a value not in the list leaves the totals at -1.
                If prmGaki = 9 OrElse prmGaki = rowGaki.Gaki Then
                    Dim rtecSaiyo As TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(rowGaki.Gaki, prmSubjectCd)
                    For Each row In prmCL.L_JD_TEST.FindList(rowGaki.Gaki, prmJidoId, prmSubjectCd, String.Empty, -1, -1, prmKantenCd)
                        '削除フラグ＆隠し参観点は除く
                        Dim tangen As TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(rowGaki.Gaki, prmSubjectCd, row.TangenCd)
                        ' Rows from units with HoryuFlg 1 are never counted.
                        If tangen.HoryuFlg = 1 Then
                            Continue For
                        End If

                        '参観点日付を除く
                        Select Case tangen.TangenKbn
                            Case CInt(ComShare.CS.clsCst.単元区分.P.ToID)
                                If Not rtecSaiyo.PHanFlg = 1 Then Continue For
                            Case CInt(ComShare.CS.clsCst.単元区分.V.ToID)
                                If Not rtecSaiyo.VHanFlg = 1 Then Continue For
                            Case Else
                        End Select

                        ' Rows scored -1 or with Ketsu 1 are skipped, and only rows whose Syosetsu
                        ' equals the unit's Status count.
                        If row.Tokuten <> -1 AndAlso row.Ketsu <> 1 Then
                            If row.Syosetsu = tangen.Status Then
                                lTokutenGoukei += row.Tokuten
                                ' Example: a score of 45 with OmomiRitsu 50 gives 22.5, rounded
                                ' down to 22 for the weighted total, while the raw total gains the
                                ' full 45.
                                lTokuten = ComShare.clsUtil.ToRoundDown((CDec(row.Tokuten) * tangen.OmomiRitsu / 100), 0)
                                lTokutenTotalEx += CDec(lTokuten)
                                lSet = True
                            End If
                        End If
                    Next
                End If
            Next
            ' -1 marks that no row was counted, which keeps it apart from a real total of 0.
            If Not lSet Then
                lTokutenGoukei = -1
                lTokutenTotalEx = -1
            End If

            dat = New JD_KANTEN
            dat.JidoId = prmJidoId
            dat.Gaki = prmGaki
            dat.SubjectCd = prmSubjectCd
            dat.KantenCd = prmKantenCd
            dat.KantenGoukei = lTokutenGoukei
            dat.KantenGoukeiEx = lTokutenTotalEx
            dat.KantenHyoka = String.Empty
            LIST.Add(dat)
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "SetKantenHyoka"
    ''' <summary>
    ''' Adds one record holding the raw and weighted totals, the rate and the A, B or C evaluation
    ''' for a single child, subject, viewpoint and term (9 for all terms).
    ''' </summary>
    Public Sub SetKantenHyoka(ByVal prmCL As CL, ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer, ByRef LIST As List(Of JD_KANTEN))
        Try
            Dim dat As JD_KANTEN = Nothing
            Dim lTokutenGoukei As Integer = 0
            Dim lTokutenTotalEx As Decimal = 0
            Dim lTokutenEx As Decimal = 0
            Dim lTokuten As Double = 0
            Dim lSet As Boolean = False
            Dim lHyoka As Boolean = False
            Dim lTotalHaiten As Decimal = 0
            Dim lTotalHyokaA As Decimal = 0
            Dim lTotalHyokaB As Decimal = 0
            Dim lCnt As Integer = 0
            Dim lKantenRitu As Integer = 0
            Dim lKantenRituEx As Decimal = 0
            Dim lKantenHyoka As String = String.Empty
            Dim lHyokaA As Integer = 0
            For Each rowGaki In prmCL.SY.L_SY_GAKI.FindList(prmCL.TC.D_TC_INFO.Gakisei)
                If prmGaki = 9 OrElse prmGaki = rowGaki.Gaki Then
                    Dim rtecSaiyo As TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(rowGaki.Gaki, prmSubjectCd)
                    ' This is looked up with prmGaki, so in the combined pass it uses term 9,
                    ' while TC_SAIYO above uses each term in turn.
                    Dim rtecSaiyoKanten As TC_SAIYOKANTEN = prmCL.TCN.L_TC_SAIYOKANTEN.FindData(prmGaki, prmSubjectCd, 1, prmKantenCd)
                    For Each row In prmCL.L_JD_TEST.FindList(rowGaki.Gaki, prmJidoId, prmSubjectCd, String.Empty, -1, -1, prmKantenCd)
                        '削除フラグ＆隠し参観点は除く
                        Dim tangen As TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(rowGaki.Gaki, prmSubjectCd, row.TangenCd)
                        If tangen.HoryuFlg = 1 Then
                            Continue For
                        End If

                        '参観点日付を除く
                        Select Case tangen.TangenKbn
                            Case CInt(ComShare.CS.clsCst.単元区分.P.ToID)
                                If Not rtecSaiyo.PHanFlg = 1 Then Continue For
                            Case CInt(ComShare.CS.clsCst.単元区分.V.ToID)
                                If Not rtecSaiyo.VHanFlg = 1 Then Continue For
                            Case Else
                        End Select

                        If row.Tokuten <> -1 AndAlso row.Ketsu <> 1 Then
                            If row.Syosetsu = tangen.Status Then
                                lTokutenGoukei += row.Tokuten
                                lTokuten = ComShare.clsUtil.ToRoundDown((CDec(row.Tokuten) * tangen.OmomiRitsu / 100), 0)
                                lTokutenTotalEx += CDec(lTokuten)
                                ' lHyoka is set by any counted row, while lSet further down is set
                                ' only by rows whose item has a TeacherId, so the totals can be
                                ' filled even when there is no rate or evaluation.
                                lHyoka = True

                                Dim kanten As TC_KANTEN = prmCL.TCN.L_TC_KANTEN.FindData(rowGaki.Gaki, prmSubjectCd, row.TangenCd, row.Nyujun)
                                ' Only items with a TeacherId add to the maximum and threshold
                                ' totals, and only their scores count toward lTokutenEx.
                                If Not String.IsNullOrEmpty(kanten.TeacherId) Then
                                    lTokutenEx += CDec(lTokuten)
                                    Dim lHaiten As Integer = 0
                                    Dim lHyokaEx1 As Decimal = 0
                                    Dim lHyokaEx2 As Decimal = 0
                                    ' The maximum and both thresholds get the same weighting and
                                    ' rounding down as the score. Example: Haiten 50 with
                                    ' OmomiRitsu 80 gives 40.
                                    lHaiten = CInt(ComShare.clsUtil.ToRoundDown((CDec(kanten.Haiten) * tangen.OmomiRitsu / 100), 0))
                                    lHyokaEx1 = CInt(ComShare.clsUtil.ToRoundDown((CDec(kanten.HyokaA) * tangen.OmomiRitsu / 100), 0))
                                    lHyokaEx2 = CInt(ComShare.clsUtil.ToRoundDown((CDec(kanten.HyokaB) * tangen.OmomiRitsu / 100), 0))

                                    ' When IchiritsuFlg is 1, the item thresholds come from the
                                    ' weighted maximum instead. Example: a maximum of 40 with
                                    ' RitsuA 80 and RitsuB 60 gives 32 and 24, and these are not
                                    ' rounded here.
                                    If rtecSaiyo.IchiritsuFlg = 1 Then
                                        lHyokaEx1 = (CDec(lHaiten) * rtecSaiyoKanten.RitsuA) / 100
                                        lHyokaEx2 = (CDec(lHaiten) * rtecSaiyoKanten.RitsuB) / 100
                                    End If

                                    lTotalHaiten += lHaiten
                                    lTotalHyokaA += lHyokaEx1
                                    lTotalHyokaB += lHyokaEx2
                                    lCnt += 1
                                    lSet = True
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            ' -1 remains whenever no item with a TeacherId was counted.
            lHyokaA = -1
            ' Rounding the summed thresholds up means that a total threshold of 31.2 needs a score
            ' of 32.
            lTotalHyokaA = ComShare.clsUtil.ToRoundUp(lTotalHyokaA, 0)
            lTotalHyokaB = ComShare.clsUtil.ToRoundUp(lTotalHyokaB, 0)
            If Not lHyoka Then
                lTokutenGoukei = -1
                lTokutenTotalEx = -1
            End If
            ' The rate and the evaluation need both a counted row and at least one item with a
            ' TeacherId; otherwise the rate is -1 and the evaluation is empty.
            If lHyoka AndAlso lSet Then
                If lTotalHaiten <> 0 Then
                    ' The rate uses the weighted scores and maximums of items with a TeacherId.
                    ' Example: a weighted total of 43 against a weighted maximum
                    ' of 50 gives 86, and 86.0 to one decimal. A zero maximum gives -1 instead of
                    ' dividing by zero.
                    lKantenRitu = CInt(ComShare.clsUtil.ToRoundDown(lTokutenEx / lTotalHaiten * 100, 0))
                    lKantenRituEx = ComShare.clsUtil.ToRoundDown(lTokutenEx / lTotalHaiten * 100, 1)
                Else
                    lKantenRitu = -1
                    lKantenRituEx = -1
                End If

                ' Example: thresholds A 64 and B 48 with a weighted score of 55 give "B"; a score
                ' of 64 would give "A".
                If lTokutenEx >= lTotalHyokaA Then
                    lKantenHyoka = "A"
                ElseIf lTokutenEx >= lTotalHyokaB Then
                    lKantenHyoka = "B"
                Else
                    lKantenHyoka = "C"
                End If
                ' lCnt is at least 1 whenever lSet is true, so this division is defined. Example:
                ' a total A threshold of 81 over 2 items gives 40.5, rounded down to 40.
                lHyokaA = CInt(ComShare.clsUtil.ToRoundDown(lTotalHyokaA / lCnt, 0))
            Else
                lKantenRitu = -1
                lKantenRituEx = -1
                lKantenHyoka = String.Empty
            End If

            ' Each call appends exactly one record to the given list, even when no rows were
            ' counted.
            dat = New JD_KANTEN
            dat.JidoId = prmJidoId
            dat.Gaki = prmGaki
            dat.SubjectCd = prmSubjectCd
            dat.KantenCd = prmKantenCd
            dat.KantenGoukei = lTokutenGoukei
            dat.KantenGoukeiEx = lTokutenTotalEx
            dat.KantenRitu = lKantenRitu
            dat.KantenRituDec = lKantenRituEx
            dat.KantenHyoka = lKantenHyoka
            dat.KantenHyokaA = lHyokaA
            LIST.Add(dat)
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region
#End Region

#Region "FindStructure"
    ''' <summary>
    ''' FindFunction用　検索条件構造体
    ''' </summary>
    Private Structure FindStructure
        ''' <summary>学期　条件指定なしの場合-1を設定する</summary>
        Dim Gaki As Integer
        ''' <summary>児童ID　条件指定なしの場合は空をを設定する</summary>
        Dim JidoId As String
        ''' <summary>教科コード　条件指定なしの場合は-1を設定する</summary>
        Dim SubjectCd As Integer
        ''' <summary>観点コード　条件指定なしの場合は-1を設定する</summary>
        Dim KantenCd As Integer
    End Structure
#End Region

End Class
