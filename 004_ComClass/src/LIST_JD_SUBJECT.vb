' Builds a per-child, per-term, per-subject score summary with ratios and A/B/C grades in LIST,
' taking its inputs from the CL object passed to the constructor. For each child in CL.L_JD_BASE,
' the constructor calls SetSubjectHyoka once for every term of the teacher's Gakisei and every
' subject, and then once more with term 9, which pools all terms. SetSubjectHyoka and
' SetSubjectGoukei walk the child's tests, skip the ones that must not count, weight the scores,
' and each append one new JD_SUBJECT. FindList and FindData search LIST through the shared
' _FindStructure, which the private Find predicate reads.
Imports ComShare
Imports ComShare.CS

Public Class LIST_JD_SUBJECT

    ''' <summary>
    ''' 科目の検索用構造体
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure FindStructure
        Public Gaki As Integer
        Public JidoId As String
        Public SubjectCd As Integer
    End Structure

    ''' <summary>
    ''' Filled only by appending, and nothing removes duplicates: calling SetSubjectHyoka or
    ''' SetSubjectGoukei again for the same child, term and subject adds a second row, and FindData
    ''' will return the first one.
    ''' </summary>
    Public Property LIST As List(Of JD_SUBJECT) = Nothing
    ''' <summary>
    ''' データベースコントロール
    ''' </summary>
    ''' <remarks></remarks>
    Private _DB As ComLib.DB.clsDB = Nothing
    '検索用構造体
    Private _FindStructure As FindStructure = Nothing

    ''' <summary>
    ''' 国語科目の観点コード
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum KantenCdKokugo
        ''' <summary>
        ''' These viewpoint codes are skipped for the 国語 subject in both calculation methods, so
        ''' tests with KantenCd 5 or 6 never reach the totals.
        ''' </summary>
        KANJI = 5
        KOTOBA = 6
    End Enum

#Region " 初期処理 "

    ''' <summary>
    ''' The CL object is used only while the constructor runs; the database object is kept, although
    ''' the code shown here never queries it.
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmCL As CL)

        Try

            _DB = prmDB

            SelectList(prmCL)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データを検索する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmCL As CL)


        Try

            '//インスタンス生成
            LIST = New List(Of JD_SUBJECT)

            ' Row count is children × (terms + 1) × subjects; for example, 30 children, 3 terms
            ' and 9 subjects give 30 × 4 × 9 = 1080 rows.
            For Each x As JD_BASE In prmCL.L_JD_BASE.LIST

                '//各学期の科目集計値を作成する
                For Each y As TaldeLix.SY_GAKI In prmCL.SY.L_SY_GAKI.FindList(prmCL.TC.D_TC_INFO.Gakisei)
                    ' Every subject in CL.SY is processed, even when the child has no tests for
                    ' it; such rows carry the -1 and empty-grade markers.
                    For Each z As TaldeLix.SY_SUBJECT In prmCL.SY.L_SY_SUBJECT.LIST

                        '//科目別評価と集計
                        Call SetSubjectHyoka(prmCL, y.Gaki, x.JidoId, z.SubjectCd)

                    Next
                Next

                '//学年末の科目評価
                For Each z As TaldeLix.SY_SUBJECT In prmCL.SY.L_SY_SUBJECT.LIST

                    '//科目別評価と集計
                    Call SetSubjectHyoka(prmCL, 9, x.JidoId, z.SubjectCd)

                Next

            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

#Region " 検索 "
    ''' <summary>
    ''' 学期の科目を検索する
    ''' </summary>
    ''' <param name="prmGaki">学期</param>
    ''' <returns>学期の科目データ</returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmGaki As Integer) As List(Of JD_SUBJECT)
        Try
            ' An empty child ID acts as a wildcard in Find, so this overload returns the rows of
            ' every child for the term.
            Return FindList(prmGaki, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 児童の指定学期の科目を検索する
    ''' </summary>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <returns>学期の科目データ</returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String) As List(Of JD_SUBJECT)

        Try
            ' These fields are shared state that Find reads, so each search overwrites the
            ' previous criteria, and Find gives meaningful results only right after they are set.
            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            ' A value of -1 makes Find match every subject code.
            _FindStructure.SubjectCd = -1
            FindList = Me.LIST.FindAll(AddressOf Find)
            Return FindList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 指定科目のデータを検索する
    ''' </summary>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <returns>科目データ</returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As JD_SUBJECT

        Try
            Dim resultList As List(Of JD_SUBJECT)
            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            resultList = Me.LIST.FindAll(AddressOf Find)

            ' Returns a new, unfilled JD_SUBJECT when nothing matches, so callers always get an
            ' object and never Nothing.
            If resultList.Count = 0 Then
                Return New JD_SUBJECT
            End If

            Return resultList(0)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件を設定する
    ''' </summary>
    ''' <param name="x">任意の児童観点データ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As JD_SUBJECT) As Boolean

        Try

            ' Each criterion passes when it equals the row's value or is a wildcard: -1 for the
            ' term or subject, an empty or null string for the child.
            If (x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1) AndAlso _
                (x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId)) AndAlso _
                (x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1) Then

                Return True

            End If

            Return False

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "処理概要 新しい科目データの作成 "

    ''' <summary>
    ''' 科目データを集計データでセットする
    ''' </summary>
    ''' <param name="prmCL"></param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmSubjectCd">科目CD</param>
    ''' <remarks></remarks>
    Public Sub SetSubjectGoukei(ByVal prmCL As CL, ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer)

        ' Repeats the total calculation of SetSubjectHyoka but leaves the ratio, grade and
        ' thresholds at their unset markers.
        Try

            Dim specSubjectData As JD_SUBJECT
            Const CONST_DEFAULTVALUE As Integer = 0
            Dim SubjectGokoeiTu As Integer = CONST_DEFAULTVALUE
            Dim SubjectGokoeiEx As Decimal = CONST_DEFAULTVALUE
            Dim ritu As Double = 0
            Dim isCalicCompleted As Boolean = False
            For Each x As TaldeLix.SY_GAKI In prmCL.SY.L_SY_GAKI.FindList(prmCL.TC.D_TC_INFO.Gakisei)

                ' Term 9 accepts every term of the teacher's Gakisei, so the year-end row sums all
                ' of them; any other value matches only that one term.
                If prmGaki = 9 OrElse prmGaki = x.Gaki Then

                    For Each z As JD_TEST In prmCL.L_JD_TEST.FindList(x.Gaki, prmJidoId, prmSubjectCd)

                        '国語・知識・言語事項の場合は、スルー
                        If CStr(prmSubjectCd) = clsCst.教科コード.国語.ToID() AndAlso _
                          (z.KantenCd = CInt(KantenCdKokugo.KANJI) OrElse z.KantenCd = CInt(KantenCdKokugo.KOTOBA)) Then
                            Continue For
                        End If
                        ' The adoption and unit settings for the test's term, subject and unit
                        ' decide below whether the test counts.
                        Dim SaiyoData As ComTeacher.TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(x.Gaki, prmSubjectCd)
                        Dim tangenData As ComTeacher.TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(x.Gaki, prmSubjectCd, z.TangenCd)

                        '単元が保留なら、スルー
                        If tangenData.HoryuFlg = 1 Then
                            Continue For
                        End If

                        '採用なし、または、入力ボタン→単元区分[0：観点別]→PHanFlg=0ならスルー
                        '採用なし、または、入力ボタン→単元区分[1：ページ]→VHanFlg=0ならスルー
                        Select Case tangenData.TangenKbn
                            ' A per-viewpoint unit counts only when PHanFlg is 1, a page unit only
                            ' when VHanFlg is 1, and any other unit type is not filtered here.
                            Case CInt(clsCst.単元区分.観点別.ToID())
                                If SaiyoData.PHanFlg <> 1 Then Continue For
                            Case CInt(clsCst.単元区分.ページ.ToID())
                                If SaiyoData.VHanFlg <> 1 Then Continue For
                            Case Else

                        End Select

                        '得点がない場合、もしくは欠席の場合はスルー
                        If z.Tokuten <> -1D AndAlso z.Ketsu <> 1 Then
                            If z.Syosetsu = tangenData.Status Then
                                '重要率をかけて端数処理
                                SubjectGokoeiTu += z.Tokuten
                                ' The weighted score is rounded down to a whole number before it
                                ' is added; for example, a score of 85 with OmomiRitsu 50 gives
                                ' 42.5, which becomes 42.
                                ritu = clsUtil.ToRoundDown((CDec(z.Tokuten) * CDec(tangenData.OmomiRitsu)) / 100, 0)
                                SubjectGokoeiEx += CDec(ritu)

                                ' Becomes True once any test has been counted, and it then stays
                                ' True.
                                isCalicCompleted = isCalicCompleted OrElse True
                            End If
                        End If
                    Next

                End If
            Next

            '     値がセットされていない場合(-1のまま)は、-1
            If Not isCalicCompleted Then
                ' When no test was counted, both totals are set to -1, so "no data" differs from a
                ' real total of 0.
                SubjectGokoeiTu = -1
                SubjectGokoeiEx = -1
            End If
            specSubjectData = New JD_SUBJECT()
            specSubjectData.JidoId = prmJidoId
            specSubjectData.Gaki = prmGaki
            specSubjectData.SubjectCd = prmSubjectCd
            specSubjectData.SubjectGoukei = SubjectGokoeiTu      '現仕様では、これが正（2013/2/20）
            specSubjectData.SubjectGoukeiEx = SubjectGokoeiEx

            ' These fields are set to their unset markers, -1 or an empty grade, because this
            ' method works out only the totals.
            specSubjectData.SubjectRitu = -1
            specSubjectData.SubjectHyoka = String.Empty
            '"-1"は無設定
            specSubjectData.SubjectBaseA = -1
            specSubjectData.SubjectBaseB = -1

            LIST.Add(specSubjectData)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 科目データの評価をセットする
    ''' </summary>
    ''' <param name="prmCL"></param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmSubjectCd">科目CD</param>
    ''' <remarks></remarks>
    Public Sub SetSubjectHyoka(ByVal prmCL As CL, ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer)

        ' Computes the raw and weighted totals, and, from tests that have a viewpoint row, the
        ' percentage of the weighted maximum and an A/B/C grade, then appends the result as one
        ' JD_SUBJECT.
        Try
            Dim SpecSubjectData As JD_SUBJECT

            Const DEFAULTVALUE As Int32 = 0

            Dim SubjectGokoeiTu As Integer = DEFAULTVALUE
            Dim SubjectGokeiEx As Decimal = DEFAULTVALUE
            Dim SubjectCntTu As Decimal = DEFAULTVALUE

            Dim SubjectRitu As Integer = DEFAULTVALUE
            Dim SubjectRituEx As Decimal
            SubjectRituEx = DEFAULTVALUE
            Dim SubjectARituEx_ As Decimal
            SubjectARituEx_ = DEFAULTVALUE
            Dim SubjectBRituEx_ As Decimal
            SubjectBRituEx_ = DEFAULTVALUE
            Dim SubjectARitu As Integer = DEFAULTVALUE

            Dim SubjectHyoka As String = String.Empty
            Dim subjectKijunEx As Decimal = DEFAULTVALUE

            Dim SubjectRituEx_ As Double = 0.0
            Dim ARituEx_ As Decimal = 0
            Dim BRituEx_ As Decimal = 0
            Dim A_ As Int32 = 0
            Dim B_ As Int32 = 0

            Dim isCalicCompleted As Boolean = False
            Dim isKantenCompleted As Boolean = False
            ' Every local accumulates over all tests of the selected term or, for term 9, over all
            ' terms, and rounding of the thresholds waits until after the loop.
            For Each x As TaldeLix.SY_GAKI In prmCL.SY.L_SY_GAKI.FindList(prmCL.TC.D_TC_INFO.Gakisei)

                If prmGaki = 9 OrElse prmGaki = x.Gaki Then

                    ' The adoption settings are looked up once per term and used by every test of
                    ' that term.
                    Dim SaiyoData = prmCL.TCN.L_TC_SAIYO.FindData(x.Gaki, prmSubjectCd)

                    For Each y As JD_TEST In prmCL.L_JD_TEST.FindList(x.Gaki, prmJidoId, prmSubjectCd)

                        '国語・知識・言語事項の場合は、スルー
                        If CStr(prmSubjectCd) = clsCst.教科コード.国語.ToID() AndAlso _
                            (y.KantenCd = CInt(KantenCdKokugo.KANJI) OrElse y.KantenCd = CInt(KantenCdKokugo.KOTOBA)) Then
                            Continue For
                        End If

                        Dim tangenData As ComTeacher.TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(x.Gaki, prmSubjectCd, y.TangenCd)

                        '単元が保留なら、スルー
                        If tangenData.HoryuFlg = 1 Then
                            Continue For
                        End If

                        '採用なし、または、入力ボタン→単元区分[0：観点別]→PHanFlg=0ならスルー
                        '採用なし、または、入力ボタン→単元区分[1：ページ]→VHanFlg=0ならスルー
                        Select Case tangenData.TangenKbn
                            Case CInt(clsCst.単元区分.観点別.ToID())
                                If SaiyoData.PHanFlg <> 1 Then Continue For
                            Case CInt(clsCst.単元区分.ページ.ToID())
                                If SaiyoData.VHanFlg <> 1 Then Continue For
                            Case Else

                        End Select

                        '得点がない場合、もしくは欠席の場合はスルー
                        If y.Tokuten <> -1D AndAlso y.Ketsu <> 1 Then
                            If y.Syosetsu = tangenData.Status Then
                                SubjectGokoeiTu += y.Tokuten
                                ' This one rounded-down weighted score feeds both the weighted
                                ' total and, when a viewpoint row exists, SubjectCntTu.
                                SubjectRituEx_ = clsUtil.ToRoundDown((CDec(y.Tokuten) * CDec(tangenData.OmomiRitsu)) / 100, 0)
                                SubjectGokeiEx += CDec(SubjectRituEx_)
                                isCalicCompleted = isCalicCompleted OrElse True

                                Dim TC_Kanten As ComTeacher.TC_KANTEN
                                TC_Kanten = prmCL.TCN.L_TC_KANTEN.FindData(x.Gaki, prmSubjectCd, y.TangenCd, y.Nyujun)

                                ' A test with no viewpoint row still counts in the totals, but
                                ' adds nothing to the maximum, the A/B thresholds or the weighted
                                ' score (SubjectCntTu) that the ratio and grade are based on.
                                If Not String.IsNullOrEmpty(TC_Kanten.TeacherId) Then
                                    ' SubjectCntTu is the weighted score that the ratio and grade
                                    ' compare against the weighted maximum and thresholds.
                                    SubjectCntTu += CDec(SubjectRituEx_)
                                    Dim HaitenEx_ As Int32 = 0
                                    Dim HyokaAEx_ As Decimal = 0
                                    Dim HyokaBEx_ As Decimal = 0
                                    ' This lookup uses prmGaki rather than the loop's term, so for
                                    ' term 9 it searches with 9.
                                    Dim HyokaEx As ComTeacher.TC_SAIYOKANTEN = prmCL.TCN.L_TC_SAIYOKANTEN.FindData(prmGaki, prmSubjectCd, 1, y.KantenCd)

                                    ' The maximum and the A/B thresholds are weighted and rounded
                                    ' down like the score; for example, Haiten 100 with OmomiRitsu
                                    ' 50 gives a maximum of 50.
                                    HaitenEx_ = CInt(clsUtil.ToRoundDown((CDec(TC_Kanten.Haiten) * CDec(tangenData.OmomiRitsu)) / 100, 0))
                                    HyokaAEx_ = CDec(CInt(clsUtil.ToRoundDown((CDec(TC_Kanten.HyokaA) * CDec(tangenData.OmomiRitsu)) / 100, 0)))
                                    HyokaBEx_ = CDec(CInt(clsUtil.ToRoundDown((CDec(TC_Kanten.HyokaB) * CDec(tangenData.OmomiRitsu)) / 100, 0)))

                                    '１率に採点基準を掛ける:1度目
                                    If SaiyoData.IchiritsuFlg = 1 Then
                                        ' With IchiritsuFlg set to 1, the thresholds are rebuilt
                                        ' as percentages of the weighted maximum, without rounding
                                        ' yet; for example, 50 × RitsuA 80 / 100 gives 40.
                                        HyokaAEx_ = (CDec(HaitenEx_) * CDec(HyokaEx.RitsuA)) / 100
                                        HyokaBEx_ = (CDec(HaitenEx_) * CDec(HyokaEx.RitsuB)) / 100
                                    End If
                                    ' The unweighted A_ and B_ add up the teacher's raw
                                    ' thresholds, while the other sums add up the weighted ones.
                                    subjectKijunEx += HaitenEx_
                                    SubjectARituEx_ += HyokaAEx_
                                    SubjectBRituEx_ += HyokaBEx_
                                    A_ += TC_Kanten.HyokaA
                                    B_ += TC_Kanten.HyokaB
                                    ARituEx_ += HyokaAEx_
                                    BRituEx_ += HyokaBEx_
                                    isKantenCompleted = True
                                End If

                            End If
                        End If

                    Next

                End If
            Next
            'A列B列は最後に端数処理
            SubjectARituEx_ = ComShare.clsUtil.ToRoundUp(SubjectARituEx_, 0)
            ' The thresholds are rounded up only once, after all tests are summed, so fractions
            ' from each test add up first; for example, 39.2 + 0.5 = 39.7 becomes 40.
            SubjectBRituEx_ = ComShare.clsUtil.ToRoundUp(SubjectBRituEx_, 0)
            A_ = ComShare.clsUtil.ToRoundUp(A_, 0)
            B_ = ComShare.clsUtil.ToRoundUp(B_, 0)
            ARituEx_ = ComShare.clsUtil.ToRoundUp(ARituEx_, 0)
            BRituEx_ = ComShare.clsUtil.ToRoundUp(BRituEx_, 0)

            '     値がセットされていない場合(-1のまま)は、-1
            If Not isCalicCompleted Then
                SubjectGokoeiTu = -1
                SubjectGokeiEx = -1
            End If
            ' A ratio and grade are produced only when some test counted and at least one of those
            ' tests had a viewpoint row; otherwise the ratio is -1 and the grade is empty.
            If isCalicCompleted AndAlso isKantenCompleted Then
                If subjectKijunEx <> 0 Then
                    ' The ratio is the weighted score over the weighted maximum, kept both as a
                    ' whole percent and with one decimal; for example, 42 / 50 gives 84 and 84.0.
                    SubjectRitu = CInt(clsUtil.ToRoundDown((SubjectCntTu / subjectKijunEx) * 100, 0))
                    SubjectRituEx = CDec(clsUtil.ToRoundDown((SubjectCntTu / subjectKijunEx) * 100, 1))
                Else
                    SubjectRitu = -1
                    SubjectRituEx = -1
                End If

                ' A score equal to a threshold earns that grade; for example, 42 against A 40
                ' gives "A", and 35 against A 40 and B 30 gives "B".
                If SubjectCntTu >= ARituEx_ Then
                    SubjectHyoka = "A"
                Else
                    If SubjectCntTu >= BRituEx_ Then
                        SubjectHyoka = "B"
                    Else
                        SubjectHyoka = "C"
                    End If
                End If

                ' SubjectARitu is the rounded A threshold expressed as a percent of the weighted
                ' maximum, and it is -1 when that maximum is 0.
                If subjectKijunEx <> 0 Then
                    SubjectARitu = CInt(clsUtil.ToRoundDown((SubjectARituEx_ / subjectKijunEx) * 100, 0))
                Else
                    SubjectARitu = -1
                End If
            Else
                ' SubjectARitu stays at 0 on this path, while the ratio fields become -1.
                SubjectRitu = -1
                SubjectRituEx = -1
                SubjectHyoka = String.Empty
            End If

            ' The thresholds are stored even when no grade was given, so they can be 0 while the
            ' ratio is -1.
            SpecSubjectData = New JD_SUBJECT()
            SpecSubjectData.JidoId = prmJidoId
            SpecSubjectData.Gaki = prmGaki
            SpecSubjectData.SubjectCd = prmSubjectCd
            SpecSubjectData.SubjectGoukei = SubjectGokoeiTu      '現仕様では、これが正（2013/2/20）
            SpecSubjectData.SubjectGoukeiEx = SubjectGokeiEx
            '重要率をかけて集計する場合は、以下で計算し直す
            SpecSubjectData.SubjectRitu = SubjectRitu
            SpecSubjectData.SubjectRituDec = SubjectRituEx
            SpecSubjectData.SubjectHyoka = SubjectHyoka
            SpecSubjectData.SubjectBaseA = A_
            SpecSubjectData.SubjectBaseB = B_
            SpecSubjectData.SubjectBaseAEx = ARituEx_
            SpecSubjectData.SubjectBaseBEx = BRituEx_
            SpecSubjectData.SubjectARitu = SubjectARitu

            ' The row is appended rather than merged, so the order of calls in the constructor
            ' decides the order of LIST.
            LIST.Add(SpecSubjectData)
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

End Class
