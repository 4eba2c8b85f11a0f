' Builds per-unit score results for each JidoId and SubjectCd pair when the object is constructed,
' and then answers queries against them. The constructor walks every JD_BASE and SY_SUBJECT row,
' adds one JD_TANGEN_KEY per pair, and fills that key's list through SetTangenHyoka, which sums
' JD_TEST scores and derives a rate and an A/B/C grade from TC_* settings. FindList and FindData
' load their criteria into the shared _FindStructure field, and then let KeyFind filter keys and
' Find filter the rows inside them. Because the criteria live in an instance field, overlapping
' searches on one instance would overwrite each other's filter.
Option Strict On
Option Explicit On
Option Infer Off

Imports ComLib.DB
Imports TaldeLix
Imports ComTeacher

Public Class LIST_JD_TANGEN
    ''' <summary>
    ''' One entry per JidoId/SubjectCd pair, in JD_BASE order and then SY_SUBJECT order. SelectList
    ''' replaces the whole list on every build.
    ''' </summary>
    Public Property KEY As List(Of JD_TANGEN_KEY) = Nothing
    Dim _DB As clsDB = Nothing

    ''' <summary>
    ''' Holds the current search criteria, because the List.FindAll predicates KeyFind and Find
    ''' receive only the element. -1 in an Integer field and an empty string in a String field act
    ''' as "match anything".
    ''' </summary>
    Private Structure FindStructure
        Public Gaki As Integer
        Public JidoId As String
        Public SubjectCd As Integer
        Public TangenCd As String
    End Structure
    Private _FindStructure As FindStructure = Nothing

    ''' <summary>
    ''' 漢字・言葉検定 科目コード
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum KantenKokugoCd
        ''' <summary>
        ''' JD_TEST rows with these KantenCd values are left out of totals and grades when the
        ''' subject is 国語, in both SetTangenGoukei and SetTangenHyoka.
        ''' </summary>
        KANJI = 5
        KOTOBA = 6
    End Enum

    ''' <summary>
    ''' All computation happens here, so prmCL must already hold the JD_BASE, SY, TC and TCN lists.
    ''' Any failure is rethrown unchanged and leaves the object unbuilt.
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB, ByVal prmCL As CL)
        Try
            _DB = prmDB
            Call SelectList(prmCL)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub SelectList(ByVal prmCL As CL)
        Try
            Me.KEY = New List(Of JD_TANGEN_KEY)
            For Each rowJD_BASE As JD_BASE In prmCL.L_JD_BASE.LIST

                For Each rowSY_SUBJECT As SY_SUBJECT In prmCL.SY.L_SY_SUBJECT.LIST

                    ' The key is added before its list is filled. The list is shared by reference,
                    ' so rows that SetTangenHyoka adds later appear under the key. A pair with no
                    ' matching SY_GAKI or TC_TANGEN rows keeps an empty list.
                    Dim _L_JD_TANGEN As New List(Of JD_TANGEN)
                    Dim WK_KEY As New JD_TANGEN_KEY
                    WK_KEY.JidoId = rowJD_BASE.JidoId
                    WK_KEY.SubjectCd = rowSY_SUBJECT.SubjectCd
                    WK_KEY.L_JD_TANGEN = _L_JD_TANGEN
                    KEY.Add(WK_KEY)

                    ' Only Gaki values that L_SY_GAKI returns for the teacher info's Gakisei
                    ' produce rows. Each of those is crossed with every TC_TANGEN of that Gaki and
                    ' subject.
                    For Each rowKAKI As SY_GAKI In prmCL.SY.L_SY_GAKI.FindList(prmCL.TC.D_TC_INFO.Gakisei)

                        For Each rowTC_TANGEN As TC_TANGEN In prmCL.TCN.L_TC_TANGEN.FindList(rowKAKI.Gaki, rowSY_SUBJECT.SubjectCd)
                            Call SetTangenHyoka(prmCL, rowKAKI.Gaki, rowJD_BASE.JidoId, rowTC_TANGEN.SubjectCd, rowTC_TANGEN.TangenCd, _L_JD_TANGEN)
                        Next

                    Next

                Next

            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' An empty JidoId and a SubjectCd of -1 make KeyFind accept every key, so this returns all
    ''' rows for the Gaki across all pupils and subjects.
    ''' </summary>
    Public Overloads Function FindList(ByVal prmGaki As Integer) As List(Of JD_TANGEN)
        Try
            Return Me.FindList(prmGaki, String.Empty, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    Public Overloads Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String) As List(Of JD_TANGEN)
        Try
            Return Me.FindList(prmGaki, prmJidoId, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Collects matches from every accepted key into a new list. TangenCd is reset to empty so that
    ''' Find ignores the unit, and a prmGaki of -1 matches every Gaki.
    ''' </summary>
    Public Overloads Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As List(Of JD_TANGEN)
        Try
            Dim rowLIST As New List(Of JD_TANGEN)

            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = String.Empty
            Dim WK_LIST As List(Of JD_TANGEN_KEY) = Me.KEY.FindAll(AddressOf KeyFind)

            For Each row As JD_TANGEN_KEY In WK_LIST
                For Each rowItem As JD_TANGEN In row.L_JD_TANGEN.FindAll(AddressOf Find)
                    rowLIST.Add(rowItem)
                Next
            Next

            Return rowLIST
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Returns a new, empty JD_TANGEN rather than Nothing when nothing matches. Only the first
    ''' accepted key and its first matching row are used, so wildcard JidoId or SubjectCd values
    ''' resolve to whichever key comes first in KEY.
    ''' </summary>
    Public Overloads Function FindData(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As JD_TANGEN
        Try
            Dim rowLIST As New JD_TANGEN

            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            Dim WK_LIST As List(Of JD_TANGEN_KEY) = Me.KEY.FindAll(AddressOf KeyFind)

            If WK_LIST.Count > 0 Then
                Dim WK_LIST2 As List(Of JD_TANGEN) = WK_LIST(0).L_JD_TANGEN.FindAll(AddressOf Find)
                If WK_LIST2.Count > 0 Then
                    rowLIST = CType(WK_LIST2(0), JD_TANGEN)
                End If
            End If

            Return rowLIST
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Checks JidoId and SubjectCd only. For example, criteria of JidoId "" and SubjectCd 3 accept
    ''' every key whose SubjectCd is 3.
    ''' </summary>
    Private Function KeyFind(ByVal x As JD_TANGEN_KEY) As Boolean
        Try
            If ((x.JidoId = _FindStructure.JidoId) OrElse (String.IsNullOrEmpty(_FindStructure.JidoId))) AndAlso _
                ((x.SubjectCd = _FindStructure.SubjectCd) OrElse (_FindStructure.SubjectCd = -1)) Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Checks Gaki and TangenCd only, because the key level has already filtered JidoId and
    ''' SubjectCd.
    ''' </summary>
    Private Function Find(ByVal x As JD_TANGEN) As Boolean
        Try
            If ((x.Gaki = _FindStructure.Gaki) OrElse (_FindStructure.Gaki = -1)) AndAlso _
                ((x.TangenCd = _FindStructure.TangenCd) OrElse (String.IsNullOrEmpty(_FindStructure.TangenCd))) Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function

#Region "領域合計"
    ''' <summary>
    ''' 領域合計の処理です。
    ''' </summary>
    ''' <param name="prmCL">各クラス</param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <param name="prmTangenCd">単元コード</param>
    ''' <param name="LIST">各DBリスト</param>
    ''' <remarks></remarks>
    Public Sub SetTangenGoukei(ByVal prmCL As CL, ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByRef LIST As List(Of JD_TANGEN))
        ' Computes only the score total. TangenRitu is left at its default and TangenHyoka is
        ' empty, and one row is appended to the caller's LIST.
        Try
            Dim rowDATA As JD_TANGEN
            Dim intTangenGoukei As Integer = 0

            Dim rowTC_TANGEN As TC_TANGEN

            rowTC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(prmGaki, prmSubjectCd, prmTangenCd)

            Dim flg_Tokuten As Boolean = False

            '*************************
            ' 単元別　合計得点
            '*************************
            For Each rowRES_TEST As JD_TEST In prmCL.L_JD_TEST.FindList(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, rowTC_TANGEN.Status)
                ' The 国語 code is converted through ToID so it can be compared with the Integer
                ' prmSubjectCd.
                If (prmSubjectCd = CType(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語), Integer)) AndAlso _
                    ((rowRES_TEST.KantenCd = CType(KantenKokugoCd.KANJI, Integer)) OrElse _
                     (rowRES_TEST.KantenCd = CType(KantenKokugoCd.KOTOBA, Integer))) Then
                    Continue For
                End If

                ' A row counts only when it has a score (not -1), is not flagged with Ketsu 1, and
                ' its Syosetsu equals the unit's Status.
                If (rowRES_TEST.Tokuten <> -1) AndAlso _
                    (rowRES_TEST.Ketsu <> 1) Then   '除外区分の判断
                    If rowRES_TEST.Syosetsu = rowTC_TANGEN.Status Then
                        intTangenGoukei = intTangenGoukei + rowRES_TEST.Tokuten
                        flg_Tokuten = True
                    End If
                End If
            Next

            ' -1 marks "no countable score", which keeps it distinct from a real total of 0.
            If Not (flg_Tokuten) Then
                intTangenGoukei = -1
            End If
            ' 単元データの追加
            rowDATA = New JD_TANGEN
            rowDATA.JidoId = prmJidoId
            rowDATA.Gaki = prmGaki
            rowDATA.SubjectCd = prmSubjectCd
            rowDATA.TangenCd = prmTangenCd
            rowDATA.TangenGoukei = intTangenGoukei
            rowDATA.TangenHyoka = String.Empty

            LIST.Add(rowDATA)
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "領域評価"
    ''' <summary>
    ''' 領域評価の処理です。
    ''' </summary>
    ''' <param name="prmCL">各クラス</param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <param name="prmTangenCd">単元コード</param>
    ''' <param name="LIST">各DBリスト</param>
    ''' <remarks></remarks>
    Public Sub SetTangenHyoka(ByVal prmCL As CL, ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByRef LIST As List(Of JD_TANGEN))
        Try
            Dim rowDATA As JD_TANGEN
            Dim intTangenGoukei As Integer = 0
            Dim decJudgeGoukei As Decimal = 0
            Dim flg_Tokuten As Boolean = False
            Dim flg_judge As Boolean = False
            Dim decHaiten As Decimal = 0
            Dim decHyokaA As Decimal = 0
            Dim decHyokaB As Decimal = 0
            Dim intTangenRitu As Integer = 0
            Dim strTangenHyoka As String = String.Empty

            Dim rowTC_SAIYO As TC_SAIYO
            ' rowTC_SAIYO supplies IchiritsuFlg, which decides how the A/B thresholds are derived
            ' below.
            rowTC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)
            Dim rowTC_TANGEN As TC_TANGEN
            rowTC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(prmGaki, prmSubjectCd, prmTangenCd)

            '*************************
            ' 単元別　得点
            '*************************
            For Each rowRES_TEST As JD_TEST In prmCL.L_JD_TEST.FindList(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, rowTC_TANGEN.Status)
                If (prmSubjectCd = CType(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語), Integer)) AndAlso _
                    ((rowRES_TEST.KantenCd = CType(KantenKokugoCd.KANJI, Integer)) OrElse _
                     (rowRES_TEST.KantenCd = CType(KantenKokugoCd.KOTOBA, Integer))) Then
                    Continue For
                End If

                ' Uses the same inclusion rules as SetTangenGoukei, with the Status check folded
                ' into one condition.
                If (rowRES_TEST.Syosetsu = rowTC_TANGEN.Status) AndAlso _
                    (rowRES_TEST.Tokuten <> -1) AndAlso _
                    (rowRES_TEST.Ketsu <> 1) Then   '除外区分の判断
                    intTangenGoukei = intTangenGoukei + rowRES_TEST.Tokuten
                    ' The weighted score feeds the rate and the grade. For example, a Tokuten of
                    ' 40 with an OmomiRitsu of 50 adds 20.
                    decJudgeGoukei = decJudgeGoukei + ((CDec(rowRES_TEST.Tokuten) * rowTC_TANGEN.OmomiRitsu) / 100)
                    flg_Tokuten = True

                    Dim rowTC_KANTEN As TC_KANTEN
                    ' The kanten is matched by the test's Nyujun. Its Haiten and thresholds are
                    ' added only when TeacherId is non-empty, so a row can raise the score without
                    ' raising the Haiten.
                    rowTC_KANTEN = prmCL.TCN.L_TC_KANTEN.FindData(prmGaki, prmSubjectCd, prmTangenCd, rowRES_TEST.Nyujun)
                    If Not (String.IsNullOrEmpty(rowTC_KANTEN.TeacherId)) Then
                        Dim decHaitenYoso As Decimal = 0         '配点要素
                        Dim decHyokaAYoso As Decimal = 0         '評価Ａ要素
                        Dim decHyokaBYoso As Decimal = 0         '評価Ｂ要素
                        Dim rowTC_SAIYOKANTEN As TC_SAIYOKANTEN
                        'TC_SAIYOKANTEN
                        rowTC_SAIYOKANTEN = prmCL.TCN.L_TC_SAIYOKANTEN.FindData(prmGaki, prmSubjectCd, 1, rowTC_KANTEN.KantenCd)
                        '配点要素計算
                        decHaitenYoso = ((CDec(rowTC_KANTEN.Haiten) * rowTC_TANGEN.OmomiRitsu) / 100)
                        ' The A and B thresholds are weighted by OmomiRitsu in the same way as
                        ' Haiten, so they stay comparable with decJudgeGoukei.
                        decHyokaAYoso = ((CDec(rowTC_KANTEN.HyokaA) * rowTC_TANGEN.OmomiRitsu) / 100)
                        decHyokaBYoso = ((CDec(rowTC_KANTEN.HyokaB) * rowTC_TANGEN.OmomiRitsu) / 100)

                        If (rowTC_SAIYO.IchiritsuFlg = 1) Then     '領域別評価の処理　割合をＡ・Ｂのみで行う場合
                            ' Replaces the kanten's own thresholds with percentages of the
                            ' weighted Haiten. For example, a Haiten of 50 at OmomiRitsu 100 with
                            ' a RitsuA of 80 gives an A threshold of 40.
                            decHyokaAYoso = ((decHaitenYoso * rowTC_SAIYOKANTEN.RitsuA) / 100)
                            decHyokaBYoso = ((decHaitenYoso * rowTC_SAIYOKANTEN.RitsuB) / 100)
                        End If
                        decHaiten = decHaiten + decHaitenYoso
                        decHyokaA = decHyokaA + decHyokaAYoso
                        decHyokaB = decHyokaB + decHyokaBYoso

                        ' The grade is computed only if at least one counted row found a kanten
                        ' with a TeacherId.
                        flg_judge = True
                    End If
                End If
            Next

            If Not (flg_Tokuten) Then
                intTangenGoukei = -1
            End If

            '評価率計算
            If (flg_Tokuten) AndAlso _
                (flg_judge) Then
                If decHaiten <> 0 Then
                    ' The rate is the weighted score over the weighted Haiten, truncated to 0
                    ' places. For example, 37 / 50 * 100 gives 74. A Haiten of 0 gives -1 to avoid
                    ' dividing by zero.
                    intTangenRitu = CType(ComShare.clsUtil.ToRoundDown(((decJudgeGoukei / decHaiten) * 100), 0), Integer)
                Else
                    intTangenRitu = -1
                End If

                '領域別評価の計算
                If (decJudgeGoukei >= decHyokaA) Then
                    strTangenHyoka = "A"
                ElseIf (decJudgeGoukei >= decHyokaB) Then
                    strTangenHyoka = "B"
                Else
                    strTangenHyoka = "C"
                End If
            Else
                ' With no counted score or no kanten match there is no rate or grade, though
                ' intTangenGoukei may still hold a real total.
                intTangenRitu = -1
                strTangenHyoka = String.Empty
            End If

            ' 単元データの追加
            rowDATA = New JD_TANGEN
            rowDATA.JidoId = prmJidoId
            rowDATA.Gaki = prmGaki
            rowDATA.SubjectCd = prmSubjectCd
            rowDATA.TangenCd = prmTangenCd
            rowDATA.TangenGoukei = intTangenGoukei
            rowDATA.TangenRitu = intTangenRitu
            rowDATA.TangenHyoka = strTangenHyoka

            ' Each call appends exactly one row, so SelectList produces one row per TC_TANGEN, per
            ' Gaki, per key.
            LIST.Add(rowDATA)
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

End Class
