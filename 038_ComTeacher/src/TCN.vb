Imports ComLib.DB
Imports ComShare.CS

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年・メニューごとのデータ。学年の指導計画（単元・観点・採用・補助簿・道徳・通知表の要素・
    ''' 週案の期間など）の一覧を持つ。一覧は New と ProcNew で、prmDB から読む。
    ''' </summary>
    Public Class TCN

        ''' <summary>校務支援の通知表の書式名（M_GAKUSYU_YOSU_SAVE・M_GAKUSYU_HYOTEI の SyoshikiMei）</summary>
        Public Const C_校務支援書式名 As String = "校務支援"

#Region "Property"
        ''' <summary>先生のデータ</summary>
        Public Property TC As TC = Nothing
        ''' <summary>メニュー番号</summary>
        Public Property MenuNo As clsCst.メニューNO
        ''' <summary>先生ID</summary>
        Public Property TeacherId As String = String.Empty
        ''' <summary>学年（-1 はすべての学年）</summary>
        Public Property Nen As Integer = -1

        ''' <summary>
        ''' ProcNew replaces every list in this region; each stays Nothing until ProcNew has run.
        ''' </summary>
        Public Property L_TC_TANGEN As LIST_TC_TANGEN = Nothing
        Public Property L_TC_KANTEN As LIST_TC_KANTEN = Nothing
        Public Property L_TC_SAIYO As LIST_TC_SAIYO = Nothing
        Public Property L_TC_SAIYOKANTEN As LIST_TC_SAIYOKANTEN = Nothing
        Public Property L_TC_SAIYO_MINI As LIST_TC_SAIYO_MINI = Nothing
        Public Property L_TC_TANGEN_HOJO As LIST_TC_TANGEN_HOJO = Nothing
        Public Property L_TC_SINDAN_KAN As LIST_TC_SINDAN_KAN = Nothing
        Public Property L_TC_SINDAN_BUNMATSU As LIST_TC_SINDAN_BUNMATSU = Nothing
        Public Property L_TC_SYOSETSU_GAKUTORE As LIST_TC_SYOSETSU_GAKUTORE = Nothing
        Public Property L_TC_SENTAKU_TANGEN As LIST_TC_SENTAKU_TANGEN = Nothing
        Public Property L_TC_TANGEN_FUKU As LIST_TC_TANGEN_FUKU = Nothing
        Public Property L_TC_FUKUNAME As LIST_TC_FUKUNAME = Nothing
        Public Property L_TC_TANGEN_HYOKA As LIST_TC_TANGEN_HYOKA = Nothing
        Public Property L_TC_TANGEN_SYO As LIST_TC_TANGEN_SYO = Nothing

        Public Property L_TC_DOTOKU_SAIYO As LIST_TC_DOTOKU_SAIYO = Nothing
        Public Property L_TC_DOTOKU_TANGEN As LIST_TC_DOTOKU_TANGEN = Nothing
        Public Property L_TC_DOTOKU_KANTEN As LIST_TC_DOTOKU_KANTEN = Nothing
        Public Property L_TC_DOTOKU_KANTEN_NERAI As LIST_TC_DOTOKU_KANTEN_NERAI = Nothing
        Public Property L_TC_DOTOKU_CHECKPOINT As LIST_TC_DOTOKU_CHECKPOINT = Nothing

        Public Property L_TC_AYUMI_HYOKANEN As LIST_TC_AYUMI_HYOKANEN = Nothing
        Public Property L_TC_AYUMI_HYOTEI As LIST_TC_AYUMI_HYOTEI = Nothing
        Public Property L_TC_AYUMI_YOBI As LIST_TC_AYUMI_YOBI = Nothing
        Public Property L_TC_SIDO_HYOTEI As LIST_TC_SIDO_HYOTEI = Nothing
        Public Property L_TC_GAKUSYU_YOSU_SAVE As LIST_TC_GAKUSYU_YOSU_SAVE = Nothing
        Public Property L_TC_GAKUSYU_HYOTEI As LIST_TC_GAKUSYU_HYOTEI = Nothing
        Public Property L_TC_SEIKATSU_YOSU_SAVE As LIST_TC_SEIKATSU_YOSU_SAVE = Nothing
        Public Property L_TC_TOKUGAKU_YOSU_SAVE As LIST_TC_TOKUGAKU_YOSU_SAVE = Nothing
        ''' <summary>校務支援の書式の学習の記録の要素</summary>
        Public Property L_TC_GAKUSYU_YOSU_KOUMU As LIST_TC_GAKUSYU_YOSU_SAVE = Nothing
        ''' <summary>校務支援の書式の評定の設定</summary>
        Public Property L_TC_GAKUSYU_HYOTEI_KOUMU As LIST_TC_GAKUSYU_HYOTEI = Nothing

        Public Property L_TC_PERIOD As LIST_TC_PERIOD = Nothing
        Public Property L_TC_PERIOD_WEEK As LIST_TC_PERIOD_WEEK = Nothing
        Public Property L_TC_BUNREI As LIST_TC_BUNREI = Nothing
        Public Property L_TC_BUNRUI_KOMOKU As LIST_TC_BUNRUI_KOMOKU = Nothing
        Public Property L_TC_KYOUKASHO_TANGEN As LIST_TC_KYOUKASHO_TANGEN = Nothing
        Public Property L_TC_KYOKASHO_BUNRUI_KOMOKU As LIST_TC_KYOKASHO_BUNRUI_KOMOKU = Nothing
        Public Property L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU As LIST_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU = Nothing

        ''' <summary>
        ''' 学期 → その学期の月（1〜12 の暦の月、4月から順）。先生情報の学期の開始月・終了月から作る。
        ''' </summary>
        Public Property MonthDictionary As Dictionary(Of Integer, List(Of Integer)) = New Dictionary(Of Integer, List(Of Integer))
#End Region

#Region "変数"
        ''' <summary>
        ''' Kept from ProcNew so that TangenYukoCheck can query M_TANGEN later. When it is Nothing,
        ''' that check decides from the list alone.
        ''' </summary>
        Private _DB As clsDB = Nothing
#End Region

#Region "構築"
        ''' <summary>
        ''' 先生・学年の一覧を読む
        ''' </summary>
        ''' <param name="prmMenuNo">メニュー番号</param>
        ''' <param name="prmDB">DB</param>
        ''' <param name="prmSY">システムの一覧</param>
        ''' <param name="prmTC">先生のデータ</param>
        ''' <param name="prmTeacherId">先生ID</param>
        ''' <param name="prmNen">学年（-1 はすべて）</param>
        ''' <param name="prmHoryuGetFlg">保留の単元も読むか</param>
        ''' <param name="prmAllGetFlg">画面用の呼び出しか（どちらでも一覧はすべて読む）</param>
        Public Sub New(ByVal prmMenuNo As clsCst.メニューNO, ByVal prmDB As clsDB, ByVal prmSY As TaldeLix.SY, ByVal prmTC As TC,
                       ByVal prmTeacherId As String, ByVal prmNen As Integer, ByVal prmHoryuGetFlg As Boolean, ByVal prmAllGetFlg As Boolean)
            Try
                Call ProcNew(prmMenuNo, prmDB, prmSY, prmTC, prmTeacherId, prmNen, prmHoryuGetFlg, prmAllGetFlg)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 一覧を読み直す（New と同じ引数）
        ''' </summary>
        Public Sub ProcNew(ByVal prmMenuNo As clsCst.メニューNO, ByVal prmDB As clsDB, ByVal prmSY As TaldeLix.SY, ByVal prmTC As TC,
                           ByVal prmTeacherId As String, ByVal prmNen As Integer, ByVal prmHoryuGetFlg As Boolean, ByVal prmAllGetFlg As Boolean)
            _DB = prmDB
            MenuNo = prmMenuNo
            TC = prmTC
            TeacherId = prmTeacherId
            Nen = prmNen

            ' Opens the connection only when it is closed, so all the list constructors below
            ' share one connection. The Finally closes it only if it was opened here.
            Dim Opened As Boolean = TCDB.Open(prmDB)
            Try
                ' Units are read before viewpoints because the loop below looks up each
                ' viewpoint's unit.
                L_TC_TANGEN = New LIST_TC_TANGEN(prmDB, prmTeacherId, prmNen, prmHoryuGetFlg)
                L_TC_KANTEN = New LIST_TC_KANTEN(prmDB, prmTeacherId, prmNen)
                '重みを掛けた配点・基準（単元の重み OmomiRitsu で。LIST_JD_TEST の到達率・評価が使う）
                For Each Kanten As TC_KANTEN In L_TC_KANTEN.LIST
                    Dim Tangen As TC_TANGEN = L_TC_TANGEN.FindData(Kanten.Gaki, Kanten.SubjectCd, Kanten.TangenCd)
                    Dim OmomiRitsu As Integer = Tangen.OmomiRitsu
                    ' OmomiRitsu is used as a percentage. For points 25 at weight 150: 25 × 150 =
                    ' 3750, and 3750 / 100 = 37.5 is passed to ToRoundDown with 0 digits. The A
                    ' and B levels are divided the same way but keep their fraction; for example,
                    ' B 9 at 150 gives 13.5.
                    Kanten.HaitenEx = CDec(ComShare.clsUtil.ToRoundDown(CInt(Kanten.Haiten * OmomiRitsu) / 100, 0))
                    Kanten.HyokaAEx = CDec(CInt(Kanten.HyokaA * OmomiRitsu) / 100)
                    Kanten.HyokaBEx = CDec(CInt(Kanten.HyokaB * OmomiRitsu) / 100)
                    '単元の配点合計（集計表の単元別配点）
                    If Not LIST_TC_KANTEN.GengoUse(Tangen, Kanten) Then Continue For
                    ' The totals add into the unit object that FindData returned, giving both the
                    ' weighted sum and the unweighted sum of points.
                    Tangen.HaitenGoukei += CInt(Kanten.HaitenEx)
                    Tangen.BaseHaitenGoukei += Kanten.Haiten
                Next
                L_TC_SAIYO = New LIST_TC_SAIYO(prmDB, prmTeacherId, prmNen)
                L_TC_SAIYOKANTEN = New LIST_TC_SAIYOKANTEN(prmDB, prmTeacherId, prmNen)
                L_TC_SAIYO_MINI = New LIST_TC_SAIYO_MINI(prmDB, prmTeacherId, prmNen)
                ' Receives this object while it is only partly filled: the lists assigned below it
                ' still hold the previous load or Nothing.
                L_TC_TANGEN_HOJO = New LIST_TC_TANGEN_HOJO(prmDB, Me, prmTeacherId, prmNen)
                L_TC_SINDAN_KAN = New LIST_TC_SINDAN_KAN(prmDB, prmTeacherId, prmNen)
                L_TC_SINDAN_BUNMATSU = New LIST_TC_SINDAN_BUNMATSU(prmDB, prmTeacherId, prmNen)
                L_TC_SYOSETSU_GAKUTORE = New LIST_TC_SYOSETSU_GAKUTORE(prmDB, prmTeacherId, prmNen)
                L_TC_SENTAKU_TANGEN = New LIST_TC_SENTAKU_TANGEN(prmDB, prmTeacherId, prmNen)
                L_TC_TANGEN_FUKU = New LIST_TC_TANGEN_FUKU(prmDB, prmTeacherId, prmNen)
                L_TC_FUKUNAME = New LIST_TC_FUKUNAME(prmDB, prmTeacherId, prmNen)
                L_TC_TANGEN_HYOKA = New LIST_TC_TANGEN_HYOKA(prmDB, prmTeacherId, prmNen)
                L_TC_TANGEN_SYO = New LIST_TC_TANGEN_SYO(prmDB, prmTeacherId, prmNen)

                L_TC_DOTOKU_SAIYO = New LIST_TC_DOTOKU_SAIYO(prmDB, prmTeacherId, prmNen, 0)
                L_TC_DOTOKU_TANGEN = New LIST_TC_DOTOKU_TANGEN(prmDB, prmTeacherId, prmNen)
                L_TC_DOTOKU_KANTEN = New LIST_TC_DOTOKU_KANTEN(prmDB, prmTeacherId, prmNen)
                L_TC_DOTOKU_KANTEN_NERAI = New LIST_TC_DOTOKU_KANTEN_NERAI(prmDB, prmTeacherId, prmNen)
                ' Read without a grade.
                L_TC_DOTOKU_CHECKPOINT = New LIST_TC_DOTOKU_CHECKPOINT(prmDB, prmTeacherId)

                L_TC_AYUMI_HYOKANEN = New LIST_TC_AYUMI_HYOKANEN(prmDB, prmTeacherId, prmNen)
                L_TC_AYUMI_HYOTEI = New LIST_TC_AYUMI_HYOTEI(prmDB, prmTeacherId, prmNen)
                L_TC_AYUMI_YOBI = New LIST_TC_AYUMI_YOBI(prmDB, prmTeacherId, prmNen)
                L_TC_SIDO_HYOTEI = New LIST_TC_SIDO_HYOTEI(prmDB, prmTeacherId, prmNen)

                '通知表の書式：先生の書式がなければ先生IDを書式名にする
                Dim SyoshikiMei As String = String.Empty
                ' The form name comes from the teacher's form list only when a TC with that list
                ' is given.
                If prmTC IsNot Nothing AndAlso prmTC.L_TC_SYOSIKI IsNot Nothing Then
                    SyoshikiMei = prmTC.L_TC_SYOSIKI.FindData(prmTeacherId).SyoshikiMei
                End If
                If String.IsNullOrEmpty(SyoshikiMei) Then
                    SyoshikiMei = prmTeacherId
                End If
                L_TC_GAKUSYU_YOSU_SAVE = New LIST_TC_GAKUSYU_YOSU_SAVE(prmDB, SyoshikiMei, prmNen)
                L_TC_GAKUSYU_HYOTEI = New LIST_TC_GAKUSYU_HYOTEI(prmDB, SyoshikiMei, prmNen)
                L_TC_SEIKATSU_YOSU_SAVE = New LIST_TC_SEIKATSU_YOSU_SAVE(prmDB, SyoshikiMei, prmNen)
                L_TC_TOKUGAKU_YOSU_SAVE = New LIST_TC_TOKUGAKU_YOSU_SAVE(prmDB, SyoshikiMei, prmNen)
                ' These two lists always use the fixed name C_校務支援書式名, whatever form the teacher
                ' uses.
                L_TC_GAKUSYU_YOSU_KOUMU = New LIST_TC_GAKUSYU_YOSU_SAVE(prmDB, C_校務支援書式名, prmNen)
                L_TC_GAKUSYU_HYOTEI_KOUMU = New LIST_TC_GAKUSYU_HYOTEI(prmDB, C_校務支援書式名, prmNen)

                ' The period lists are read without a grade.
                L_TC_PERIOD = New LIST_TC_PERIOD(prmDB, prmTeacherId)
                L_TC_PERIOD_WEEK = New LIST_TC_PERIOD_WEEK(prmDB, prmTeacherId)
                L_TC_BUNREI = New LIST_TC_BUNREI(prmDB, prmTeacherId, -1, prmNen, -1, String.Empty)
                L_TC_BUNRUI_KOMOKU = New LIST_TC_BUNRUI_KOMOKU(prmDB, prmTeacherId)
                L_TC_KYOUKASHO_TANGEN = New LIST_TC_KYOUKASHO_TANGEN(prmDB, prmTeacherId, String.Empty)
                L_TC_KYOKASHO_BUNRUI_KOMOKU = New LIST_TC_KYOKASHO_BUNRUI_KOMOKU(prmDB, prmTeacherId, prmNen)
                L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU = New LIST_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU(prmDB, prmTeacherId, prmNen)
            Finally
                If Opened Then prmDB.DisConnect(True)
            End Try

            ' SY is given to the TC only when it has none, so an SY already set there is kept.
            If prmSY IsNot Nothing AndAlso prmTC IsNot Nothing AndAlso prmTC.SY Is Nothing Then
                prmTC.SY = prmSY
            End If
            ' Built after SY may have been set on the TC, and outside the connection block because
            ' it needs no database.
            MonthDictionary = CreateMonthDictionary(prmTC, prmSY)
        End Sub

        ''' <summary>
        ''' 学期 → 暦の月の一覧を作る
        ''' </summary>
        Private Shared Function CreateMonthDictionary(ByVal prmTC As TC, ByVal prmSY As TaldeLix.SY) As Dictionary(Of Integer, List(Of Integer))
            Dim ret As New Dictionary(Of Integer, List(Of Integer))
            ' With no teacher or teacher information, the result is an empty dictionary.
            If prmTC Is Nothing OrElse prmTC.D_TC_INFO Is Nothing Then Return ret

            ' Collects the distinct terms of the teacher's term system.
            Dim Gakis As New List(Of Integer)
            If prmSY IsNot Nothing AndAlso prmSY.L_SY_GAKI IsNot Nothing Then
                For Each SyGaki As TaldeLix.SY_GAKI In prmSY.L_SY_GAKI.FindList(prmTC.D_TC_INFO.Gakisei)
                    If Not Gakis.Contains(SyGaki.Gaki) Then Gakis.Add(SyGaki.Gaki)
                Next
            End If
            ' Terms 1 to 3 are used when none are found, including when SY or its term list is
            ' missing.
            If Gakis.Count = 0 Then
                Gakis.AddRange({1, 2, 3})
            End If
            ' Term 9 is always included, after the others.
            If Not Gakis.Contains(9) Then Gakis.Add(9)

            For Each Gaki As Integer In Gakis
                Dim Months As New List(Of Integer)
                ' Walks the April-based month numbers from the term's start to its end, skipping
                ' numbers outside 1 to 12. For example, start 1 and end 4 give April through July.
                ' A start after the end gives an empty list.
                For MonthVal As Integer = prmTC.D_TC_INFO.StartMonth(Gaki) To prmTC.D_TC_INFO.EndMonth(Gaki)
                    If MonthVal < 1 OrElse MonthVal > 12 Then Continue For
                    Months.Add(ComShare.clsUtil.MonthValToMonth(MonthVal))
                Next
                ret(Gaki) = Months
            Next
            Return ret
        End Function
#End Region

#Region "取得"
        ''' <summary>
        ''' 校務支援の指導要録の要素（教科コード → 表示する要素）。どの学期かによらず、教科・観点ごとに1つにまとめる。
        ''' </summary>
        Public Function GetKoumuSidoKanten() As Dictionary(Of Integer, List(Of TC_GAKUSYU_YOSU_SAVE))
            Dim ret As New Dictionary(Of Integer, List(Of TC_GAKUSYU_YOSU_SAVE))
            ' Passes -1 as the term and keeps only rows whose HyojiFlg is 1.
            Dim Items As List(Of TC_GAKUSYU_YOSU_SAVE) = L_TC_GAKUSYU_YOSU_KOUMU.FindList(-1).FindAll(Function(x) x.HyojiFlg = 1)
            ' Sorts by subject, then viewpoint, then term, so the first row kept for each
            ' viewpoint comes from its earliest term.
            Items.Sort(Function(a, b)
                           If a.SubjectCd <> b.SubjectCd Then Return a.SubjectCd.CompareTo(b.SubjectCd)
                           If a.KantenCd <> b.KantenCd Then Return a.KantenCd.CompareTo(b.KantenCd)
                           Return a.Gaki.CompareTo(b.Gaki)
                       End Function)
            For Each DAT As TC_GAKUSYU_YOSU_SAVE In Items
                If Not ret.ContainsKey(DAT.SubjectCd) Then
                    ret.Add(DAT.SubjectCd, New List(Of TC_GAKUSYU_YOSU_SAVE))
                End If
                ' For example, subject 1 viewpoint 2 in terms 1 and 2 keeps only the term 1 row.
                If ret(DAT.SubjectCd).Exists(Function(x) x.KantenCd = DAT.KantenCd) Then Continue For
                ret(DAT.SubjectCd).Add(DAT)
            Next
            Return ret
        End Function
#End Region

#Region "チェック"
        ''' <summary>
        ''' 単元の小問の設定ができているか。自作の単元は M_TANGEN_SYO の小問が1つ以上あり、どれも観点が
        ''' 決まっていれば True。自作でない単元は固定DBの小問（prmFX_SYOSETSUMON、単元コードで読んだもの）が
        ''' あれば True。
        ''' </summary>
        Public Function SyosetsuSetCheck(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String,
                                         ByVal prmJisakuFlg As Integer, ByVal prmFX_SYOSETSUMON As ComTangen.LIST_FX_SYOSETSUMON) As Boolean
            If prmJisakuFlg = 1 Then
                ' Only items of self-made units not marked deleted count. A KantenCd above 0 means
                ' a viewpoint is set.
                Dim Syos As List(Of TC_TANGEN_SYO) = L_TC_TANGEN_SYO.FindList(prmGaki, prmSubjectCd, prmTangenCd).FindAll(Function(x) x.DelFlg <> 1)
                If Syos.Count = 0 Then Return False
                Return Syos.TrueForAll(Function(x) x.KantenCd > 0)
            End If
            ' Only checks that the fixed list is non-empty. Term, subject and unit code are not
            ' used on this path.
            If prmFX_SYOSETSUMON Is Nothing OrElse prmFX_SYOSETSUMON.LIST Is Nothing Then Return False
            Return prmFX_SYOSETSUMON.LIST.Count > 0
        End Function

        ''' <summary>
        ''' 選んでいる単元がまだあるか（一覧にあって削除されておらず、ミニテスト以外は M_TANGEN にもある）。
        ''' 単元を選んでいないときは True。
        ''' </summary>
        Public Function TangenYukoCheck(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As Object) As Boolean
            ' Nothing, DBNull and an empty code all mean no unit is chosen.
            If prmTangenCd Is Nothing OrElse IsDBNull(prmTangenCd) Then Return True
            Dim TangenCd As String = prmTangenCd.ToString
            If String.IsNullOrEmpty(TangenCd) Then Return True

            Dim Tangen As TC_TANGEN = L_TC_TANGEN.FindData(prmGaki, prmSubjectCd, TangenCd)
            ' An empty TeacherId means the list has no such unit.
            If String.IsNullOrEmpty(Tangen.TeacherId) OrElse Tangen.DelFlg = 1 Then Return False
            '保存前の単元・ミニテストの単元は一覧だけで決める
            If Tangen.AddFlg = 1 OrElse TangenCd.StartsWith(LIST_TC_TANGEN.C_ミニテスト単元) OrElse _DB Is Nothing Then Return True

            ' _DB may be closed at this point, so it is opened only for this query and closed
            ' again only if it was opened here.
            Dim Opened As Boolean = TCDB.Open(_DB)
            Try
                Dim SQL As String = "SELECT COUNT(*) FROM M_TANGEN WHERE TeacherId = ? AND Nendo = ? AND Nen = ? AND Gaki = ? AND SubjectCd = ? AND TangenCd = ?"
                ' Values follow the placeholder order. The fiscal year and grade come from the
                ' unit; the term and subject come from the arguments.
                Using dt As DataTable = _DB.FillParams(SQL, Tangen.TeacherId, Tangen.Nendo, Tangen.Nen, prmGaki, prmSubjectCd, TangenCd)
                    ' COUNT(*) always returns one row, so row 0 is present.
                    Return CInt(dt.Rows(0)(0)) > 0
                End Using
            Finally
                If Opened Then _DB.DisConnect(True)
            End Try
        End Function

        ''' <summary>
        ''' 単元のテスト入力方法。(0) 言語を1つの観点で入力する単元(Gengo=1)があるか、(1) 話す・書くに分けて入力する単元(Gengo=0)があるか。
        ''' </summary>
        Public Shared Function テスト入力方法チェック(ByVal prmTangens As List(Of TC_TANGEN)) As Boolean()
            Dim ret As Boolean() = {False, False}
            If prmTangens Is Nothing Then Return ret
            ' Any Gengo other than 1 sets index 1. Units with Gengo 1 and 0 give {True, True};
            ' Nothing or an empty list gives {False, False}.
            For Each Tangen As TC_TANGEN In prmTangens
                If Tangen.Gengo = 1 Then
                    ret(0) = True
                Else
                    ret(1) = True
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 日付(yyyyMMdd)が休日か：土日か、先生の予定(G_TC.L_TC_YOTEI)で休日になっている日
        ''' </summary>
        Public Shared Function GetKyujitsuFlgEx(ByVal prmDate As String) As Boolean
            Dim dt As DateTime
            ' A string that does not parse as yyyyMMdd is treated as not a holiday.
            If Not DateTime.TryParseExact(prmDate, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dt) Then
                Return False
            End If
            ' Saturdays and Sundays are holidays whatever the schedule says.
            If dt.DayOfWeek = DayOfWeek.Saturday OrElse dt.DayOfWeek = DayOfWeek.Sunday Then
                Return True
            End If
            ' Only the global teacher's own schedule is checked, not the whole-school rows. A
            ' found item with an empty TeacherId means the date has no schedule row.
            Dim GTC As TC = ComDB.DBGlobal.G_TC
            If GTC IsNot Nothing AndAlso GTC.L_TC_YOTEI IsNot Nothing Then
                Dim Yotei As TC_YOTEI = GTC.L_TC_YOTEI.FindData(prmDate)
                If Not String.IsNullOrEmpty(Yotei.TeacherId) AndAlso Yotei.KyujitsuFlg = 1 Then
                    Return True
                End If
            End If
            Return False
        End Function

        ''' <summary>
        ''' 日付(yyyyMMdd)の学期。週案の学期の期間(G_TC.L_TC_PERIOD)で決まればその学期、決まらなければ
        ''' 先生情報の学期の月から決める。どちらにも入らないときは 1。
        ''' </summary>
        Public Shared Function GetGakiEx(ByVal prmDate As String) As Integer
            ' With no global teacher, every date is term 1.
            Dim GTC As TC = ComDB.DBGlobal.G_TC
            If GTC Is Nothing Then Return 1

            If GTC.L_TC_PERIOD IsNot Nothing Then
                Dim Period As TC_PERIOD = GTC.L_TC_PERIOD.FindData()
                Dim Froms As String() = {Period.Period1F, Period.Period2F, Period.Period3F, Period.Period4F}
                Dim Tos As String() = {Period.Period1T, Period.Period2T, Period.Period3T, Period.Period4T}
                For i As Integer = 0 To 3
                    If String.IsNullOrEmpty(Froms(i)) OrElse String.IsNullOrEmpty(Tos(i)) Then Continue For
                    ' Plain ordinal comparison orders yyyyMMdd strings the same way as the dates.
                    ' Both ends are inclusive, and the first of the four periods that contains the
                    ' date wins. Periods with an empty start or end are skipped.
                    If String.CompareOrdinal(Froms(i), prmDate) <= 0 AndAlso String.CompareOrdinal(prmDate, Tos(i)) <= 0 Then
                        Return i + 1
                    End If
                Next
            End If

            Dim dt As DateTime
            If GTC.D_TC_INFO IsNot Nothing AndAlso
                DateTime.TryParseExact(prmDate, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dt) Then
                ' Only terms 1 to 3 are checked here, using the April-based month number of the
                ' date.
                Dim MonthVal As Integer = ComShare.clsUtil.GetMonthVal(dt.Month)
                For Gaki As Integer = 1 To 3
                    If GTC.D_TC_INFO.StartMonth(Gaki) <= MonthVal AndAlso MonthVal <= GTC.D_TC_INFO.EndMonth(Gaki) Then
                        Return Gaki
                    End If
                Next
            End If
            ' Also reached when the date cannot be parsed or fits no term.
            Return 1
        End Function
#End Region

#Region "反映"
        ''' <summary>
        ''' 週案の学期の期間を出欠簿（日ごと、D_SYUSSEKI_D）に反映する。クラスの児童の日ごとの行の学期を、
        ''' その日の学期(GetGakiEx)に付け替える。DB の行も付け替え、リストの行は UpdFlg=1 にする
        ''' （値の保存は呼び出し側の updateD_SYUSSEKI_D）。月・学期の集計は呼び出し側の CalcSyusekiVal で作り直す。
        ''' </summary>
        ''' <param name="prmClassId">クラスID</param>
        ''' <param name="prmJD_BASE">ComClass.LIST_JD_BASE（クラスの児童）</param>
        ''' <param name="prmJD_INFO">ComClass.LIST_JD_INFO（使わない）</param>
        ''' <param name="prmJD_SYUSSEKI_D">ComClass.LIST_JD_SYUSSEKI_D</param>
        ''' <param name="prmJD_SYUSSEKI_M">ComClass.LIST_JD_SYUSSEKI_M（使わない）</param>
        ''' <param name="prmJD_SYUSSEKI_S">ComClass.LIST_JD_SYUSSEKI_S（使わない）</param>
        Public Shared Sub HanneiGakkiToSyussekiBo(ByVal prmClassId As String, ByVal prmJD_BASE As Object, ByVal prmJD_INFO As Object,
                                                  ByVal prmJD_SYUSSEKI_D As Object, ByVal prmJD_SYUSSEKI_M As Object, ByVal prmJD_SYUSSEKI_S As Object)
            Dim DB As clsDB = ComDB.DBGlobal.G_DB
            Dim Nendo As Integer = ComShare.GL.clsGlobal.G_Nendo
            Dim Opened As Boolean = TCDB.Open(DB)
            Try
                ' The list arguments are typed Object and used by late binding. prmClassId and the
                ' information, month and term arguments are never read.
                For Each Jido As Object In prmJD_BASE.LIST
                    Dim JidoId As String = CStr(Jido.JidoId)
                    For Each Rec As Object In prmJD_SYUSSEKI_D.FindList(JidoId)
                        ' SyussekiDate returns an empty string for an impossible day. GetGakiEx
                        ' then finds no period and cannot parse it, so such rows get term 1.
                        Dim NewGaki As Integer = GetGakiEx(SyussekiDate(Nendo, CInt(Rec.Month), CInt(Rec.Day)))
                        Dim OldGaki As Integer = CInt(Rec.Gaki)
                        ' Rows already in the right term are skipped and are neither updated nor
                        ' flagged.
                        If NewGaki = OldGaki Then Continue For
                        ' The WHERE clause needs the old term because Gaki is part of the row's
                        ' key, so this runs before Rec.Gaki is changed.
                        DB.ExecuteParams("UPDATE D_SYUSSEKI_D SET Gaki = ? WHERE JidoId = ? AND Nendo = ? AND Gaki = ? AND Month = ? AND Day = ?",
                                         NewGaki, JidoId, Nendo, OldGaki, CInt(Rec.Month), CInt(Rec.Day))
                        Rec.Gaki = NewGaki
                        Rec.UpdFlg = 1
                    Next
                Next
            Finally
                If Opened Then DB.DisConnect(True)
            End Try
        End Sub

        ''' <summary>
        ''' 行事予定の休日を出欠簿（日ごと）に反映する。クラスの児童の日ごとの行のうち休日(GetKyujitsuFlgEx)の日は、
        ''' 授業日数などをすべて 0 にして UpdFlg=1 にする（保存は呼び出し側）。
        ''' </summary>
        ''' <param name="prmClassId">クラスID</param>
        ''' <param name="prmJD_BASE">ComClass.LIST_JD_BASE（クラスの児童）</param>
        ''' <param name="prmJD_INFO">ComClass.LIST_JD_INFO（使わない）</param>
        ''' <param name="prmJD_SYUSSEKI_D">ComClass.LIST_JD_SYUSSEKI_D</param>
        ''' <param name="prmJD_SYUSSEKI_M">ComClass.LIST_JD_SYUSSEKI_M（使わない）</param>
        ''' <param name="prmJD_SYUSSEKI_S">ComClass.LIST_JD_SYUSSEKI_S（使わない）</param>
        Public Shared Sub HanneiGyoujiyoteiToSyussekiBo(ByVal prmClassId As String, ByVal prmJD_BASE As Object, ByVal prmJD_INFO As Object,
                                                        ByVal prmJD_SYUSSEKI_D As Object, ByVal prmJD_SYUSSEKI_M As Object, ByVal prmJD_SYUSSEKI_S As Object)
            ' No database access happens here; only the in-memory rows change.
            Dim Nendo As Integer = ComShare.GL.clsGlobal.G_Nendo
            For Each Jido As Object In prmJD_BASE.LIST
                Dim JidoId As String = CStr(Jido.JidoId)
                For Each Rec As Object In prmJD_SYUSSEKI_D.FindList(JidoId)
                    If Not GetKyujitsuFlgEx(SyussekiDate(Nendo, CInt(Rec.Month), CInt(Rec.Day))) Then Continue For
                    ' Rows whose school-day count is already 0 are left alone and not flagged.
                    If CInt(Rec.Jnichi) = 0 Then Continue For
                    Rec.Jnichi = 0
                    Rec.Syuseki = 0
                    Rec.YouSyuseki = 0
                    Rec.Teishi = 0
                    Rec.Kibiki = 0
                    Rec.Byouki = 0
                    Rec.Jiko = 0
                    Rec.Chikoku = 0
                    Rec.Soutai = 0
                    Rec.UpdFlg = 1
                Next
            Next
        End Sub

        ''' <summary>
        ''' 週案の学期の期間(prmTC.L_TC_PERIOD)を先生情報の学期の開始月・終了月(F1〜T3、4月=1)に写す。
        ''' 保存は呼び出し側（updateM_SENSEI）。
        ''' </summary>
        Public Shared Sub HanneiGakkiToTcInfo(ByVal prmTC As TC)
            ' Does nothing when the TC, its period list or its teacher information is missing.
            If prmTC Is Nothing OrElse prmTC.L_TC_PERIOD Is Nothing OrElse prmTC.D_TC_INFO Is Nothing Then Exit Sub
            Dim Period As TC_PERIOD = prmTC.L_TC_PERIOD.FindData()
            Dim Info As TC_INFO = prmTC.D_TC_INFO

            Dim F As Integer
            Dim T As Integer
            ' Each of the first three periods is copied only when both of its dates parse.
            ' Otherwise that term keeps its old months.
            If PeriodMonth(Period.Period1F, Period.Period1T, F, T) Then
                Info.F1 = F
                Info.T1 = T
            End If
            If PeriodMonth(Period.Period2F, Period.Period2T, F, T) Then
                Info.F2 = F
                Info.T2 = T
            End If
            If PeriodMonth(Period.Period3F, Period.Period3T, F, T) Then
                Info.F3 = F
                Info.T3 = T
            End If
            ' ModFlg is set even when no period was copied.
            Info.ModFlg = 1
        End Sub

        ''' <summary>
        ''' 期間の開始日・終了日(yyyyMMdd)の月番号（4月=1）
        ''' </summary>
        Private Shared Function PeriodMonth(ByVal prmFrom As String, ByVal prmTo As String, ByRef prmF As Integer, ByRef prmT As Integer) As Boolean
            Dim dtF As DateTime
            Dim dtT As DateTime
            If Not DateTime.TryParseExact(prmFrom, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtF) Then Return False
            If Not DateTime.TryParseExact(prmTo, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtT) Then Return False
            ' Only the months are kept; the year and day of each date are dropped.
            prmF = ComShare.clsUtil.GetMonthVal(dtF.Month)
            prmT = ComShare.clsUtil.GetMonthVal(dtT.Month)
            Return True
        End Function

        ''' <summary>
        ''' 出欠簿の月番号（4月=1）・日の日付(yyyyMMdd)
        ''' </summary>
        Private Shared Function SyussekiDate(ByVal prmNendo As Integer, ByVal prmMonthVal As Integer, ByVal prmDay As Integer) As String
            Dim Month As Integer = ComShare.clsUtil.MonthValToMonth(prmMonthVal)
            ' Calendar months April to December fall in the fiscal year itself, and January to
            ' March in the following calendar year. For example, month number 10 is January of
            ' fiscal year N + 1.
            Dim Year As Integer = If(Month >= 4, prmNendo, prmNendo + 1)
            ' Impossible days give an empty string. For example, day 31 with month number 3 (June,
            ' 30 days) fails. February uses the real calendar year, so leap years are handled.
            If Month < 1 OrElse Month > 12 OrElse prmDay < 1 OrElse prmDay > DateTime.DaysInMonth(Year, Month) Then
                Return String.Empty
            End If
            Return New DateTime(Year, Month, prmDay).ToString("yyyyMMdd")
        End Function
#End Region

    End Class

End Namespace
