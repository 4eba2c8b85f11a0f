Imports ComClass
Imports ComDB
Imports ComShare

Partial Public Class F_JidouBody
    Inherits ComControl.ComHimaFormC

#Region "GET/SET"

    ''' <summary>
    ''' 画面の性別・生年月日を児童基本に書き戻す
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJD_BASE()

        ' With no child shown there is nothing to write back, so the method returns before
        ' touching L_JD_BASE.
        If String.IsNullOrEmpty(_JidoId) Then Exit Sub

        ' The entry is fetched, edited in place and handed back to SetData below. The ID is set
        ' again so the entry passed to SetData carries its key whatever FindData returned.
        Dim jd As JD_BASE = C_CL.L_JD_BASE.FindData(_JidoId)
        jd.JidoId = _JidoId                                                 '児童ID

        ' A SelectedIndex of -1 means no sex is chosen. The stored value is then left as it was
        ' rather than overwritten.
        If cmbSex.SelectedIndex >= 0 Then
            jd.Sex = CStr(cmbSex.SelectedValue)                             '性別
        End If
        ' ControlAge reads these same three text boxes, so the ages on screen and the stored birth
        ' parts come from one source.
        jd.Seinen = clsUtil.gfncNullDefInt(txtSeinen.Text)                  '生年
        jd.Seituki = clsUtil.gfncNullDefInt(txtSeituki.Text)                '生月
        jd.Seihi = clsUtil.gfncNullDefInt(txtSeihi.Text)                    '生日

        C_CL.L_JD_BASE.SetData(jd)

    End Sub

    ''' <summary>
    ''' 画面の身体・体力の記録を児童情報（表示中の学期）に書き戻す
    ''' </summary>
    ''' <param name="prmTairyoku">True:体力の記録のみ（得点の再計算用）</param>
    ''' <remarks></remarks>
    Private Sub SetJD_INFO(ByVal prmTairyoku As Boolean)

        ' Same guard as SetJD_BASE: with no displayed child nothing is written.
        If String.IsNullOrEmpty(_JidoId) Then Exit Sub

        ' Only the entry for the displayed term G_Gaki is read and written, and the other terms'
        ' entries are untouched. Term and ID are set again so the entry carries both keys.
        Dim jdi As JD_INFO = C_CL.L_JD_INFO.FindData(GL.clsGlobal.G_Gaki, _JidoId)
        jdi.JidoId = _JidoId                                                '児童ID
        jdi.Gaki = GL.clsGlobal.G_Gaki                                      '学期

        ' When prmTairyoku is True this whole block is skipped. Body values and both measurement
        ' dates then keep what the entry held, and only the fitness inputs below are copied, which
        ' is what the score recalculation needs.
        If Not prmTairyoku Then
            ' 身体の記録
            jdi.Sinnen = clsUtil.gfncNullDefInt(txtSinnen.Text)             '測定日(年)
            jdi.Sintuki = clsUtil.gfncNullDefInt(txtSintuki.Text)           '測定日(月)
            jdi.Sinhi = clsUtil.gfncNullDefInt(txtSinhi.Text)               '測定日(日)
            ' Body measurements are stored as the raw text, while the date parts above and below
            ' go through gfncNullDefInt.
            jdi.Hight = txtHight.Text                                       '身長
            jdi.Weight = txtWeight.Text                                     '体重
            jdi.Zako = txtZako.Text                                         '座高
            jdi.EyeR = txtEyeR.Text                                         '視力 右
            jdi.EyeL = txtEyeL.Text                                         '視力 左
            jdi.EyeB = txtEyeB.Text                                         '視力 両
            jdi.EarR = txtEarR.Text                                         '聴力 右
            jdi.EarL = txtEarL.Text                                         '聴力 左
            jdi.EarB = txtEarB.Text                                         '聴力 両
            jdi.SMemo = txtSMemo.Text                                       '身体メモ

            jdi.Tainen = clsUtil.gfncNullDefInt(txtTainen.Text)             '測定日(年)
            jdi.Taituki = clsUtil.gfncNullDefInt(txtTaituki.Text)           '測定日(月)
            jdi.Taihi = clsUtil.gfncNullDefInt(txtTaihi.Text)               '測定日(日)
        End If

        ' 体力の記録
        jdi.Tai11R = txtTai11R.Text                                         '握力 右1回目
        jdi.Tai12R = txtTai12R.Text                                         '握力 右2回目
        jdi.Tai11L = txtTai11L.Text                                         '握力 左1回目
        jdi.Tai12L = txtTai12L.Text                                         '握力 左2回目
        jdi.Tai2 = txtTai2.Text                                             '上体起こし
        jdi.Tai31 = txtTai31.Text                                           '長座体前屈
        jdi.Tai32 = txtTai32.Text
        jdi.Tai41 = txtTai41.Text                                           '反復横とび
        jdi.Tai42 = txtTai42.Text
        jdi.Tai5 = txtTai5.Text                                             '20mシャトルラン
        jdi.Tai6 = txtTai6.Text                                             '50m走
        jdi.Tai71 = txtTai71.Text                                           '立ち幅とび
        jdi.Tai72 = txtTai72.Text
        jdi.Tai81 = txtTai81.Text                                           'ソフトボール投げ
        jdi.Tai82 = txtTai82.Text

        ' Both modes end here, so the fitness fields are written whenever a child is displayed.
        C_CL.L_JD_INFO.SetData(jdi)

    End Sub

    ''' <summary>
    ''' 印刷条件の既定値（この画面の名前で保存）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTC_PRINT_DEFAULT()

        ' The saved defaults are tied to the current teacher and to this form's Name. S03, S05 and
        ' S06 of this same object choose the children in GetPrintDataKobetu.
        _TC_PRINT_DEFAULT.TeacherId = GL.clsGlobal.G_TeacherId
        _TC_PRINT_DEFAULT.Title = Me.Name

        'Insert/Update
        DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(_TC_PRINT_DEFAULT)

    End Sub

#End Region

#Region "画面制御"

    ''' <summary>
    ''' 体力の得点・総合評価・クラス平均を計算して表示する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlTai()

        ' Returns without recalculating when no child is shown.
        If String.IsNullOrEmpty(_JidoId) Then Exit Sub

        ' CalcTaiVal runs for the displayed term and this child, and the entry is fetched only
        ' afterwards, so the labels show the freshly computed scores, evaluation and class
        ' averages. The inputs it works on are those already in the entry, which SetJD_INFO(True)
        ' writes from the text boxes.
        C_CL.L_JD_INFO.CalcTaiVal(DBGlobal.G_SY, C_CL, GL.clsGlobal.G_Gaki, _JidoId)
        Dim jdi As JD_INFO = C_CL.L_JD_INFO.FindData(GL.clsGlobal.G_Gaki, _JidoId)

        txtTai1.Text = jdi.Tai1                                             '握力 平均

        lblTai1Val.Text = jdi.Tai1Val                                       '得点
        lblTai2Val.Text = jdi.Tai2Val
        lblTai3Val.Text = jdi.Tai3Val
        lblTai4Val.Text = jdi.Tai4Val
        lblTai5Val.Text = jdi.Tai5Val
        lblTai6Val.Text = jdi.Tai6Val
        lblTai7Val.Text = jdi.Tai7Val
        lblTai8Val.Text = jdi.Tai8Val
        lblTaiVal.Text = jdi.TaiVal                                         '合計
        lblTaisou.Text = jdi.TaisouHyoka                                    '総合評価

        txtTai1RAvg.Text = jdi.Tai1RAvg                                     'クラス平均
        txtTai1LAvg.Text = jdi.Tai1LAvg
        txtTai1Avg.Text = jdi.Tai1Avg
        txtTai2Avg.Text = jdi.Tai2Avg
        txtTai3Avg.Text = jdi.Tai3Avg
        txtTai4Avg.Text = jdi.Tai4Avg
        txtTai5Avg.Text = jdi.Tai5Avg
        txtTai6Avg.Text = jdi.Tai6Avg
        txtTai7Avg.Text = jdi.Tai7Avg
        txtTai8Avg.Text = jdi.Tai8Avg

    End Sub

    ''' <summary>
    ''' 生年月日から年齢（今日現在・4月1日現在）を表示する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlAge()

        ' Each part goes through gfncNullDefInt, and GetAge turns any part at or below zero into
        ' an empty label.
        Dim intSeinen As Integer = clsUtil.gfncNullDefInt(txtSeinen.Text)
        Dim intSeituki As Integer = clsUtil.gfncNullDefInt(txtSeituki.Text)
        Dim intSeihi As Integer = clsUtil.gfncNullDefInt(txtSeihi.Text)

        lblAge1.Text = GetAge(intSeinen, intSeituki, intSeihi, Date.Today)
        ' The second reference date is April 1 of G_Nendo, so that age stays fixed through the
        ' school year while the first follows today.
        lblAge2.Text = GetAge(intSeinen, intSeituki, intSeihi, New Date(GL.clsGlobal.G_Nendo, 4, 1))

    End Sub

    ''' <summary>
    ''' 基準日の満年齢（生年月日が揃わない・正しくない場合は空）
    ''' </summary>
    Private Function GetAge(ByVal prmSeinen As Integer, ByVal prmSeituki As Integer, ByVal prmSeihi As Integer, ByVal prmKijun As Date) As String

        ' A part at or below zero counts as not entered and yields an empty string rather than an
        ' age.
        If prmSeinen <= 0 OrElse prmSeituki <= 0 OrElse prmSeihi <= 0 Then Return String.Empty
        ' Parts that do not form a real date, such as month 2 with day 30, fail IsDate and also
        ' give an empty string.
        If Not IsDate(prmSeinen & "/" & prmSeituki & "/" & prmSeihi) Then Return String.Empty

        ' Example: birth month 6, day 10, with a reference of April 1 ten years after the birth
        ' year gives 10 − 1 = 9, because April comes before June. With a reference of June 10 the
        ' day is not less, so the age stays 10.
        Dim intAge As Integer = prmKijun.Year - prmSeinen
        ' 誕生日がまだ来ていなければ１つ引く
        If prmKijun.Month < prmSeituki OrElse (prmKijun.Month = prmSeituki AndAlso prmKijun.Day < prmSeihi) Then
            intAge -= 1
        End If
        ' A birth date after the reference date gives a negative age, which is shown as empty.
        If intAge < 0 Then Return String.Empty

        Return intAge.ToString

    End Function

    ''' <summary>
    ''' 数字と小数点（１つまで）だけか
    ''' </summary>
    Private Function IsDigit(ByVal prmValue As String) As Boolean

        ' An empty or Nothing value is not a number.
        If String.IsNullOrEmpty(prmValue) Then Return False
        ' Splitting on the dot gives more than two parts only when there are two or more dots;
        ' "1.2.3" gives three.
        If prmValue.Split("."c).Length > 2 Then Return False

        For Each c As Char In prmValue
            ' Signs, commas, spaces and full-width digits all fail this test, so "-1" returns
            ' False.
            If Not (c = "."c OrElse ("0"c <= c AndAlso c <= "9"c)) Then Return False
        Next

        ' A lone dot passes the loop but is rejected here; "5." and ".5" are both accepted.
        Return prmValue <> "."

    End Function

    ''' <summary>
    ''' "."のある値の整数部の先頭の0を削除する（"01.5" → "1.5"、"00.8" → "0.8"）
    ''' </summary>
    Private Function strDotoSerch(ByVal prmValue As String) As String

        ' Values without a dot come back unchanged, so "007" keeps its zeros.
        If prmValue.IndexOf("."c) < 0 Then Return prmValue

        ' Only the part before the first dot is trimmed. Everything from the dot on is kept as is.
        Dim strInt As String = prmValue.Substring(0, prmValue.IndexOf("."c)).TrimStart("0"c)
        ' When the integer part was all zeros or absent, a single zero is put back, so ".5"
        ' becomes "0.5".
        If strInt.Length = 0 Then strInt = "0"

        Return strInt & prmValue.Substring(prmValue.IndexOf("."c))

    End Function

#End Region

#Region "印刷データ"

    ''' <summary>
    ''' 個別（１人１枚）の印刷・Excel用データ：S03 が "1" なら表示中の児童、"2" なら出席番号 S05～S06。
    ''' 表示中の学期の列と、学期ごと（_1～_3）の列を持つ。
    ''' </summary>
    Private Function GetPrintDataKobetu() As DataTable

        ' The table has 12 fixed per-child columns, then 48 term columns for each of four
        ' suffixes, 12 + 4 × 48 = 204 String columns in all.
        Dim dt As New DataTable
        For Each col As String In New String() {"JidoId", "MeiboNo", "Name", "Nen", "Kumi", "Syuseki", "Seinen", "Seituki", "Seihi", "Sex", "Age1", "Age2"}
            dt.Columns.Add(col, GetType(String))
        Next
        ' The empty suffix holds the displayed term G_Gaki, and _1 to _3 hold terms 1 to 3. The
        ' per-term report binds the unsuffixed set and the yearly report binds the suffixed ones.
        For Each suffix As String In New String() {"", "_1", "_2", "_3"}
            For Each col As String In KOBETU_COLUMNS
                dt.Columns.Add(col & suffix, GetType(String))
            Next
        Next

        ' 学期ごとに得点・クラス平均を計算しておく
        For gaki As Integer = 1 To 3
            ' Scores and class averages for terms 1 to 3 are computed before any row is filled, so
            ' SetKobetuRow reads computed values. Unlike ControlTai, an empty ID is passed.
            C_CL.L_JD_INFO.CalcTaiVal(DBGlobal.G_SY, C_CL, gaki, String.Empty)
        Next

        For Each jd As JD_BASE In C_CL.L_JD_BASE.LIST
            ' S03 "2" selects a range. Any other value, including "1" or empty, keeps only the
            ' child on screen.
            Select Case _TC_PRINT_DEFAULT.S03
                Case "2"
                    ' The range is inclusive and compared with MeiboNo, while the printed Syuseki
                    ' column comes from SyusekiNo. For example, S05 "3" and S06 "7" keep MeiboNo 3
                    ' to 7. If S05 converts larger than S06, no child passes and the table is
                    ' empty.
                    If jd.MeiboNo < clsUtil.gfncNullZeroInt(_TC_PRINT_DEFAULT.S05) OrElse clsUtil.gfncNullZeroInt(_TC_PRINT_DEFAULT.S06) < jd.MeiboNo Then Continue For
                Case Else
                    If jd.JidoId <> _JidoId Then Continue For
            End Select

            Dim dr As DataRow = dt.NewRow
            dr("JidoId") = jd.JidoId
            dr("MeiboNo") = jd.MeiboNo.ToString
            dr("Name") = jd.Name
            ' Year and class come from the class info, so every row carries the same Nen and Kumi,
            ' which the individual reports show in their group header.
            dr("Nen") = C_CL.D_CL_INFO.Nen.ToString
            dr("Kumi") = C_CL.D_CL_INFO.Kumi
            dr("Syuseki") = clsUtil.gfncEmptyCnvInt(jd.SyusekiNo)
            dr("Seinen") = clsUtil.gfncEmptyCnvInt(jd.Seinen)
            dr("Seituki") = clsUtil.gfncEmptyCnvInt(jd.Seituki)
            dr("Seihi") = clsUtil.gfncEmptyCnvInt(jd.Seihi)
            dr("Sex") = clsUtil.GetSexName(jd.Sex)
            ' Ages come from the stored base entry, not the text boxes, so birth date edits appear
            ' only after SetJD_BASE has written them.
            dr("Age1") = GetAge(jd.Seinen, jd.Seituki, jd.Seihi, Date.Today)
            dr("Age2") = GetAge(jd.Seinen, jd.Seituki, jd.Seihi, New Date(GL.clsGlobal.G_Nendo, 4, 1))

            ' The unsuffixed columns take the displayed term's entry, and the loop below fills _1
            ' to _3 from each term's entry.
            SetKobetuRow(dr, String.Empty, C_CL.L_JD_INFO.FindData(GL.clsGlobal.G_Gaki, jd.JidoId))
            For gaki As Integer = 1 To 3
                SetKobetuRow(dr, "_" & gaki.ToString, C_CL.L_JD_INFO.FindData(gaki, jd.JidoId))
            Next
            dt.Rows.Add(dr)
        Next

        Return dt

    End Function

    ''' <summary>個別の印刷データの学期ごとの列</summary>
    Private Shared ReadOnly KOBETU_COLUMNS As String() = {"SinSokuteiDay", "Hight", "Weight", "Zako", "EyeR", "EyeL", "EyeB", "EarR", "EarL", "EarB", "SMemo",
        "TaiSokuteiDay", "Tai11R", "Tai12R", "Tai11L", "Tai12L", "Tai1A", "Tai2", "Tai31", "Tai32", "Tai41", "Tai42", "Tai5", "Tai6", "Tai71", "Tai72", "Tai81", "Tai82", "TaiSou",
        "Scr1", "Scr2", "Scr3", "Scr4", "Scr5", "Scr6", "Scr7", "Scr8", "ScrSum",
        "CAve1R", "CAve1L", "CAve1A", "CAve2", "CAve3", "CAve4", "CAve5", "CAve6", "CAve7", "CAve8"}

    ''' <summary>
    ''' Writes one term's 48 values into dr under the KOBETU_COLUMNS names plus prmSuffix. The
    ''' values array below is positional, so its order must match KOBETU_COLUMNS index by index
    ''' (both hold 48) or values land in the wrong columns.
    ''' </summary>
    Private Sub SetKobetuRow(ByVal dr As DataRow, ByVal prmSuffix As String, ByVal jdi As JD_INFO)

        ' Tai1 goes to Tai1A, TaisouHyoka to TaiSou, TaiNVal to ScrN, TaiVal to ScrSum and the
        ' class averages to the CAve columns. Measurement dates are formatted by GetDay.
        Dim values As String() = {GetDay(jdi.Sinnen, jdi.Sintuki, jdi.Sinhi), jdi.Hight, jdi.Weight, jdi.Zako, jdi.EyeR, jdi.EyeL, jdi.EyeB, jdi.EarR, jdi.EarL, jdi.EarB, jdi.SMemo,
            GetDay(jdi.Tainen, jdi.Taituki, jdi.Taihi), jdi.Tai11R, jdi.Tai12R, jdi.Tai11L, jdi.Tai12L, jdi.Tai1, jdi.Tai2, jdi.Tai31, jdi.Tai32, jdi.Tai41, jdi.Tai42, jdi.Tai5, jdi.Tai6, jdi.Tai71, jdi.Tai72, jdi.Tai81, jdi.Tai82, jdi.TaisouHyoka,
            jdi.Tai1Val, jdi.Tai2Val, jdi.Tai3Val, jdi.Tai4Val, jdi.Tai5Val, jdi.Tai6Val, jdi.Tai7Val, jdi.Tai8Val, jdi.TaiVal,
            jdi.Tai1RAvg, jdi.Tai1LAvg, jdi.Tai1Avg, jdi.Tai2Avg, jdi.Tai3Avg, jdi.Tai4Avg, jdi.Tai5Avg, jdi.Tai6Avg, jdi.Tai7Avg, jdi.Tai8Avg}

        ' 測定のない学期は空
        If String.IsNullOrEmpty(jdi.JidoId) Then values = Enumerable.Repeat(String.Empty, KOBETU_COLUMNS.Length).ToArray()

        For i As Integer = 0 To KOBETU_COLUMNS.Length - 1
            ' For example, i = 1 with suffix "_2" writes Hight_2. A name missing from the table
            ' makes the DataRow indexer throw, so the table must have been built with the same
            ' suffixes.
            dr(KOBETU_COLUMNS(i) & prmSuffix) = values(i)
        Next

    End Sub

    ''' <summary>
    ''' 全員の身体の記録（学期ごとに身長・体重・座高・視力・聴力・メモ）
    ''' </summary>
    Private Function GetPrintDataAllSin() As DataTable
        ' Passes this form's class data to the shared builder.
        Return GetPrintDataAllSin(C_CL)
    End Function

    ''' <summary>
    ''' 全員の身体の記録（一括入力の印刷でも使う）
    ''' </summary>
    Friend Shared Function GetPrintDataAllSin(ByVal C_CL As CL) As DataTable

        ' Columns are built by name pattern: Height1..3, Weight1..3 and Zako1..3, then Eye and Ear
        ' per term and side (for example Eye2L), then Biko1..3. R_JidouBodyShintai1 and Shintai2
        ' bind to these exact names.
        Dim dt As New DataTable
        For Each col As String In New String() {"ClassName", "OutputDate", "GakkiName1", "GakkiName2", "GakkiName3", "Syuseki", "SeitoName", "Seinen", "Seituki", "Seihi"}
            dt.Columns.Add(col, GetType(String))
        Next
        For Each col As String In New String() {"Height", "Weight", "Zako"}
            For gaki As Integer = 1 To 3
                dt.Columns.Add(col & gaki.ToString, GetType(String))
            Next
        Next
        For Each col As String In New String() {"Eye", "Ear"}
            For gaki As Integer = 1 To 3
                For Each side As String In New String() {"R", "L", "B"}
                    dt.Columns.Add(col & gaki.ToString & side, GetType(String))
                Next
            Next
        Next
        For gaki As Integer = 1 To 3
            dt.Columns.Add("Biko" & gaki.ToString, GetType(String))
        Next

        ' Every child in the list gets a row with no range filter, and no score calculation runs
        ' because only body fields are copied.
        For Each jd As JD_BASE In C_CL.L_JD_BASE.LIST
            Dim dr As DataRow = dt.NewRow
            SetClassColumns(dr, C_CL)
            dr("Syuseki") = clsUtil.gfncEmptyCnvInt(jd.SyusekiNo)
            dr("SeitoName") = jd.Name
            dr("Seinen") = clsUtil.gfncEmptyCnvInt(jd.Seinen)
            dr("Seituki") = clsUtil.gfncEmptyCnvInt(jd.Seituki)
            dr("Seihi") = clsUtil.gfncEmptyCnvInt(jd.Seihi)
            For gaki As Integer = 1 To 3
                ' Each term's entry is copied as FindData returns it, with no check on its JidoId.
                Dim jdi As JD_INFO = C_CL.L_JD_INFO.FindData(gaki, jd.JidoId)
                Dim g As String = gaki.ToString
                dr("Height" & g) = jdi.Hight
                dr("Weight" & g) = jdi.Weight
                dr("Zako" & g) = jdi.Zako
                dr("Eye" & g & "R") = jdi.EyeR
                dr("Eye" & g & "L") = jdi.EyeL
                dr("Eye" & g & "B") = jdi.EyeB
                dr("Ear" & g & "R") = jdi.EarR
                dr("Ear" & g & "L") = jdi.EarL
                dr("Ear" & g & "B") = jdi.EarB
                ' The body memo SMemo is printed under Biko.
                dr("Biko" & g) = jdi.SMemo
            Next
            dt.Rows.Add(dr)
        Next

        Return dt

    End Function

    ''' <summary>
    ''' 全員の体力の記録（表示中の学期）
    ''' </summary>
    Private Function GetPrintDataAllTai() As DataTable
        Return GetPrintDataAllTai(C_CL)
    End Function

    ''' <summary>
    ''' 全員の体力の記録（一括入力の印刷でも使う）
    ''' </summary>
    Friend Shared Function GetPrintDataAllTai(ByVal C_CL As CL) As DataTable

        ' GakkiName holds the displayed term's name, and GakkiName1..3 are filled by
        ' SetClassColumns.
        Dim dt As New DataTable
        For Each col As String In New String() {"ClassName", "OutputDate", "GakkiName", "GakkiName1", "GakkiName2", "GakkiName3", "Syuseki", "SeitoName",
                                                "Akuryoku1R", "Akuryoku2R", "Akuryoku1L", "Akuryoku2L", "AkuryokuAvg", "Jyotai", "Zenkutsu1", "Zenkutsu2",
                                                "Hanpuku1", "Hanpuku2", "Run20M", "Run50M", "Habatobi1", "Habatobi2", "SoftBall1", "SoftBall2", "Gokei", "Hyoka"}
            dt.Columns.Add(col, GetType(String))
        Next

        ' Scores, grip average, totals and evaluations for the displayed term are computed once
        ' before the loop reads them.
        C_CL.L_JD_INFO.CalcTaiVal(DBGlobal.G_SY, C_CL, GL.clsGlobal.G_Gaki, String.Empty)

        For Each jd As JD_BASE In C_CL.L_JD_BASE.LIST
            Dim jdi As JD_INFO = C_CL.L_JD_INFO.FindData(GL.clsGlobal.G_Gaki, jd.JidoId)
            Dim dr As DataRow = dt.NewRow
            SetClassColumns(dr, C_CL)
            ' This must follow SetClassColumns, which fills the GakkiName1..3 it copies from. A
            ' G_Gaki outside 1 to 3 names a column that does not exist, and the indexer throws.
            dr("GakkiName") = dr("GakkiName" & GL.clsGlobal.G_Gaki.ToString)
            dr("Syuseki") = clsUtil.gfncEmptyCnvInt(jd.SyusekiNo)
            dr("SeitoName") = jd.Name
            dr("Akuryoku1R") = jdi.Tai11R
            dr("Akuryoku2R") = jdi.Tai12R
            dr("Akuryoku1L") = jdi.Tai11L
            dr("Akuryoku2L") = jdi.Tai12L
            dr("AkuryokuAvg") = jdi.Tai1
            dr("Jyotai") = jdi.Tai2
            dr("Zenkutsu1") = jdi.Tai31
            dr("Zenkutsu2") = jdi.Tai32
            dr("Hanpuku1") = jdi.Tai41
            dr("Hanpuku2") = jdi.Tai42
            dr("Run20M") = jdi.Tai5
            dr("Run50M") = jdi.Tai6
            dr("Habatobi1") = jdi.Tai71
            dr("Habatobi2") = jdi.Tai72
            dr("SoftBall1") = jdi.Tai81
            dr("SoftBall2") = jdi.Tai82
            dr("Gokei") = jdi.TaiVal
            ' Only the evaluation is blanked for an entry without a JidoId. The other fields are
            ' copied as returned.
            dr("Hyoka") = If(String.IsNullOrEmpty(jdi.JidoId), String.Empty, jdi.TaisouHyoka)
            dt.Rows.Add(dr)
        Next

        Return dt

    End Function

    ''' <summary>クラス名・出力日・学期名</summary>
    Private Shared Sub SetClassColumns(ByVal dr As DataRow, ByVal C_CL As CL)
        ' For example, Nen 3 and Kumi "2" give "3年2組". Both all-children tables use this.
        dr("ClassName") = C_CL.D_CL_INFO.Nen.ToString & "年" & C_CL.D_CL_INFO.Kumi & "組"
        ' Month and day are written without leading zeros.
        dr("OutputDate") = Date.Today.ToString("yyyy年M月d日")
        For gaki As Integer = 1 To 3
            ' Term names come from the global term table, keyed by the teacher's Gakisei and the
            ' term number, not from the CL passed in.
            dr("GakkiName" & gaki.ToString) = DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, gaki).NmGaki
        Next
    End Sub

    ''' <summary>測定日（年月日が揃わない場合は空）</summary>
    Private Function GetDay(ByVal prmNen As Integer, ByVal prmTuki As Integer, ByVal prmHi As Integer) As String
        ' Any part at or below zero gives empty. Unlike GetAge there is no calendar check, so
        ' parts are printed as given; (N, 5, 20) becomes N年5月20日.
        If prmNen <= 0 OrElse prmTuki <= 0 OrElse prmHi <= 0 Then Return String.Empty
        Return prmNen.ToString & "年" & prmTuki.ToString & "月" & prmHi.ToString & "日"
    End Function

#End Region

End Class
