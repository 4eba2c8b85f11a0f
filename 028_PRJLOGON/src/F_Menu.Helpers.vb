Option Strict Off
Option Explicit On

Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.CS.InputCharTypeExtend
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComShare.GL.Path
Imports ComShare.MS
Imports ComClass
Imports ComTeacher
Imports ComZenkou
Imports ComDB.DBGlobal

Partial Public Class F_Menu
    Inherits ComControl.ComHimaForm

    ''' <summary>全校管理データ（管理DB）の状態</summary>
    Public Enum 全校管理フラグ
        データなし
        前年度あり
        前年度なし
    End Enum

    '*****************************************************************************
    '*
    '*　機能      :機能メニュー（btnKomoku1～9）の設定
    '*　処理概要  :メニュー分類のメニューNOと画像名を、ボタンに順に割り当てる
    '*    
    '******************************************************************************
    Private Sub ControlMenuButton(ByVal prmMenuBunrui As String)
        ' CInt throws on text that is not a number. The stored category is what the Select below
        ' switches on.
        _MenuBunrui = CInt(prmMenuBunrui)

        ' メニューNO と画像名の組
        Dim menus As Object() = {}
        ' Each array lists pairs: the menu number at an even index, then its image name at the
        ' next index. A category not listed here leaves the array empty, which hides all nine
        ' buttons. No case has more than eight pairs, so btnKomoku9 ends up hidden by this method.
        Select Case _MenuBunrui
            Case メニュー分類.得点入力
                ' The caption comes from the menu number through GetMenuName. The image string
                ' only chooses the picture, so it does not have to match the menu name.
                menus = {メニューNO.単元テスト_単元別入力, "単元テスト_単元別入力",
                         メニューNO.単元テスト_集計表入力, "単元テスト_集計表入力",
                         メニューNO.補助簿入力, "補助簿",
                         メニューNO.道徳補助簿入力, "_4_外国語活動補助簿",
                         メニューNO.外国語補助簿入力, "_5_外国語活動補助簿",
                         メニューNO.学力定着確認シート, "学力定着確認シート",
                         メニューNO.学力調査トレーニング, "学力調査トレーニング",
                         メニューNO.学力テスト_ＣＲＴなど, "学力テスト_CRTなど"}
            Case メニュー分類.得点集計
                menus = {メニューNO.テスト得点集計表_観点別, "テスト得点集計表_観点別",
                         メニューNO.テスト得点集計表_単元別, "テスト得点集計表_単元別",
                         メニューNO.評価一覧表, "テスト評価一覧表",
                         メニューNO.成績分布表, "成績分布表",
                         メニューNO.小設問反応表_ＳＰ表, "小設問反応表SP表",
                         メニューNO.プレテスト得点集計表, "プレテスト得点集計表",
                         メニューNO.クラス別得点集計表_単元別, "クラス別得点集計表",
                         メニューNO.学年成績一覧表, "学年成績一覧表"}
            Case メニュー分類.成績分析
                menus = {メニューNO.成績診断シート_観点別, "成績診断シート_観点別",
                         メニューNO.成績診断シート_単元別, "成績診断シート_単元別",
                         メニューNO.成績診断シート_観点別単元別, "成績診断シート",
                         メニューNO.学習到達度シート, "学習到達度シート",
                         メニューNO.年間成績推移シート, "年間成績推移シート",
                         メニューNO.成績相関シート_プレテスト用, "成績相関シート_プレテスト用",
                         メニューNO.学習の記録, "学習の記録"}
            Case メニュー分類.児童情報
                menus = {メニューNO.出席簿出欠日別入力, "_1_出席簿出欠日別入力",
                         メニューNO.特活出欠行動の記録, "_2_特活出欠行動の記録",
                         メニューNO.総合的な学習の時間の記録, "_3_総合的な学習の時間の記録",
                         メニューNO.外国語活動の記録, "_4_外国語活動の記録",
                         メニューNO.身体体力の記録, "_5_身体体力の記録",
                         メニューNO.所見用記録ノート, "_6_日常の記録所見用",
                         メニューNO.家庭情報, "_7_家庭情報",
                         メニューNO.電話連絡網, "_8_電話連絡網"}
            Case メニュー分類.通知表_指導要録
                menus = {メニューNO.通知表の書式の取り込み, "通知表の書式の取込",
                         メニューNO.通知表の書式の選択, "通知表の書式の選択",
                         メニューNO.通知表の作成, "通知表の成績の入力",
                         メニューNO.クラウドデータ連携, "_4_ひまわり先生クラウドデータ連携",
                         メニューNO.指導要録資料の作成, "_5_指導要録用資料の作成",
                         メニューNO.道徳のあゆみ, "_3_成長の記録道徳"}
            Case メニュー分類.基本設定
                menus = {メニューNO.テストの設定, "テストの設定",
                         メニューNO.評価基準の設定, "評価基準の設定",
                         メニューNO.小設問の設定, "小設問の設定",
                         メニューNO.クラス情報の変更, "児童名簿学期制の変更",
                         メニューNO.学年情報の変更, "B_学期制学年組の変更",
                         メニューNO.少人数クラスの設定, "少人数クラスの設定",
                         メニューNO.座席表, "B_座席表の設定",
                         メニューNO.標準時数の設定, "時数一覧表_クラス別"}
            Case メニュー分類.全校基本設定
                menus = {メニューNO.管理データの作成, "全校成績データの作成更新",
                         メニューNO.前年度データ取り込み, "前年度全校成績データ",
                         メニューNO.前年度児童名簿書き出し, "前年度児童名データ",
                         メニューNO.評価基準設定, "全校評価基準の設定"}
            Case メニュー分類.個人別成績
                menus = {メニューNO.個人別成績一覧表, "個人別成績一覧表",
                         メニューNO.個人成績推移一覧表, "個人成績推移一覧表",
                         メニューNO.個人成績推移シート_教科別, "個人成績推移シート_教科別",
                         メニューNO.成績推移シート個人別, "_4_成績推移シート個人別"}
            Case メニュー分類.クラス別成績
                menus = {メニューNO.クラス別成績一覧表, "クラス別成績一覧表",
                         メニューNO.クラス別学力シート, "クラス別学力シート"}
            Case メニュー分類.学年別成績
                menus = {メニューNO.学年別成績一覧表, "学年別成績一覧表",
                         メニューNO.学年別成績シート, "学年別成績シート",
                         メニューNO.入学年度別学年成績推移シート, "入学年度別シート"}
            Case メニュー分類.週案_全校管理
                menus = {メニューNO.全校週案, "全校週案の設定",
                         メニューNO.全校週案設定, "全校週案設定の公開",
                         メニューNO.全校週案設定の書出読込, "全校週案設定の書出読込",
                         メニューNO._84_授業予定表作成不可設定について, "週案年間指導計画作成の公開20230726"}
            Case メニュー分類.行事予定_全校管理
                menus = {メニューNO.年間指導計画, "年間指導計画作成20230726",
                         メニューNO.行事予定表, "行事予定表"}
        End Select

        ' Button i takes pair i, that is menus(2i) and menus(2i+1). For クラス別成績 (four elements),
        ' i=0 and i=1 pass the test (0<4, 2<4), while i=2 fails (4<4), so buttons 3 to 9 are
        ' hidden.
        Dim buttons As ComControl.ComHimaButton() = {btnKomoku1, btnKomoku2, btnKomoku3, btnKomoku4, btnKomoku5, btnKomoku6, btnKomoku7, btnKomoku8, btnKomoku9}
        For i As Integer = 0 To buttons.Length - 1
            If i * 2 < menus.Length Then
                buttons(i).Tag = menus(i * 2)
                buttons(i).ImageName = menus(i * 2 + 1).ToString
                buttons(i).Caption = F_MenuOption.GetMenuName(menus(i * 2))
                buttons(i).Visible = True
            Else
                ' A Nothing Tag marks an unused slot, so MenuOnOff leaves the button hidden
                ' instead of showing it again.
                buttons(i).Tag = Nothing
                buttons(i).Visible = False
            End If
        Next

        '表示しない機能を隠す
        MenuOnOff()
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :機能メニューの表示ONOFF（M_MENUOPTION に表示しないメニューNOを持つ）
    '*    
    '******************************************************************************
    Private Sub MenuOnOff()
        ' Collects the menu numbers this teacher has switched off for the current year.
        Dim offList As New List(Of Integer)
        Try
            ' The Finally block disconnects even when the query throws. The exception still
            ' propagates, so the buttons keep the visibility ControlMenuButton gave them.
            G_DB.Connect(P_ORIGINALDB, False)
            Using dt As DataTable = G_DB.FillParams("SELECT MenuNo FROM M_MENUOPTION WHERE TeacherId = ? AND Nendo = ?", G_TeacherId, G_Nendo)
                For Each dr As DataRow In dt.Rows
                    offList.Add(CInt(dr("MenuNo")))
                Next
            End Using
        Finally
            G_DB.DisConnect(True)
        End Try

        For Each btn As ComControl.ComHimaButton In New ComControl.ComHimaButton() {btnKomoku1, btnKomoku2, btnKomoku3, btnKomoku4, btnKomoku5, btnKomoku6, btnKomoku7, btnKomoku8, btnKomoku9}
            If btn.Tag IsNot Nothing Then
                ' Only buttons holding a menu number are touched. Each one is shown exactly when
                ' its number is absent from the off list.
                btn.Visible = Not offList.Contains(CInt(btn.Tag))
            End If
        Next
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :機能を開く前の学級の確認
    '*　処理概要  :1 学級が登録されていること、2 さらに表示中の学級に児童が登録されていること
    '*    
    '******************************************************************************
    Private Function CheckClassJido(ByVal prmCheck As Integer) As Boolean
        ' Both check levels stop here when no class is loaded or no class is selected.
        If G_TC.L_TC_CLASS.LIST.Count = 0 OrElse String.IsNullOrEmpty(G_ClassId) Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.クラスデータが存在しません)
            Return False
        End If

        ' Only prmCheck = 2 adds the pupil check; any other value passes once a class exists.
        If prmCheck = 2 Then
            Dim rec As TC_CLASS = G_TC.L_TC_CLASS.FindData(String.Empty, G_ClassId)
            If rec.Ninzu = 0 Then
                ' The class label is built from the record, for example Nen 3 and Kumi "2" give
                ' "3年2組".
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.Msg0252, rec.Nen.ToString & "年" & rec.Kumi & "組")
                Return False
            End If
        End If

        Return True
    End Function

    '*****************************************************************************
    '*
    '*　機能      :担当教科とクラスの確認
    '*　処理概要  :学級が登録され、専科の先生は指定の教科のいずれかを担当していること
    '*    
    '******************************************************************************
    Private Function CheckSubjectAndClass(ByVal ParamArray prmSubject As clsCst.教科コード()) As Boolean
        ' Unlike CheckClassJido, this does not require a selected class id.
        If G_TC.L_TC_CLASS.LIST.Count = 0 Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.クラスデータが存在しません)
            Return False
        End If

        ' Only 専科 teachers are restricted. The first listed subject they teach in G_Nen returns
        ' True. If none matches, the message lists every subject joined by "・", for example two
        ' subjects give "A・B". An empty argument list gives an empty name and False.
        If G_TeacherKbn.ToString = ToID(先生区分.専科) Then
            Dim names As String = String.Empty
            For Each cd As clsCst.教科コード In prmSubject
                If G_TC.CheckSenkaSubject(G_Nen, CInt(cd)) Then Return True
                If names <> String.Empty Then names &= "・"
                names &= G_SY.L_SY_SUBJECT.FindData(CInt(cd)).SubjectNm
            Next
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.Msg0249, names)
            Return False
        End If

        Return True
    End Function

    '*****************************************************************************
    '*
    '*　機能      :表示中の情報（学期・クラス・学年、表示の切替、お知らせ）を保存する
    '*    
    '******************************************************************************
    Private Function SaveNowInfo() As Boolean
        ' S01 is "2" when btnYotei is checked, otherwise "1". S03 is "0" while the power-up notice
        ' is still wanted and "1" once it is turned off.
        Dim rec As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData(FormName)
        rec.S01 = If(btnYotei.Checked, "2", "1")
        rec.S02 = _MimamoriNo
        rec.S03 = If(_PowerupPrintCheck, "0", "1")
        ' The in-memory record and D_TC_INFO are updated first. The database writes below persist
        ' both of them.
        G_TC.L_TC_PRINT_DEFAULT.SetData(rec)

        G_TC.D_TC_INFO.NowClassId = G_ClassId
        G_TC.D_TC_INFO.NowNen = G_Nen
        G_TC.D_TC_INFO.NGaki = G_Gaki

        Try
            G_DB.Connect(P_ORIGINALDB, False)
            Try
                ' Both updates share one transaction, so they commit together or roll back
                ' together. The exception is then rethrown, so failure reaches the caller as an
                ' exception and never as False.
                G_DB.BeginTransaction()
                rec.updateM_PRINT_DEFAULT(G_DB)
                G_TC.D_TC_INFO.updateM_SENSEI(G_DB)
                G_DB.Commit()
            Catch ex As Exception
                G_DB.RollBack()
                Throw
            End Try
        Finally
            G_DB.DisConnect(True)
        End Try

        Return True
    End Function

    '*****************************************************************************
    '*
    '*　機能      :行事予定（1週間）の表示
    '*    
    '******************************************************************************
    Private Sub ShowGyojiYotei()
        ' Seven consecutive days from _YoteiDate fill lblDay1 to lblDay7 and lblGyoji1 to
        ' lblGyoji7, found by name through nested controls. Find(...)(0) throws if a label is
        ' absent.
        For i As Integer = 0 To 6
            Dim dt As DateTime = _YoteiDate.AddDays(i)
            Dim strDate As String = dt.ToString("yyyyMMdd")
            Dim lblDay As Label = CType(Me.Controls.Find("lblDay" & (i + 1).ToString, True)(0), Label)
            Dim lblGyoji As Label = CType(Me.Controls.Find("lblGyoji" & (i + 1).ToString, True)(0), Label)

            '先生の予定と全校の予定
            Dim yotei As String = String.Empty
            Dim kyujitsu As Boolean = False
            ' Entries are matched on the yyyyMMdd string. An entry with an empty ClassId applies
            ' to every class, otherwise only to the displayed class. Texts are joined with "・", so
            ' two entries "A" and "B" give "A・B".
            For Each rec As TC_YOTEI In G_TC.L_TC_YOTEI.LIST.FindAll(Function(x) x.datDate = strDate AndAlso (String.IsNullOrEmpty(x.ClassId) OrElse x.ClassId = G_ClassId))
                If Not String.IsNullOrEmpty(rec.Yotei) Then yotei &= If(yotei = String.Empty, String.Empty, "・") & rec.Yotei
                If rec.KyujitsuFlg = 1 Then kyujitsu = True
            Next
            ' The whole-school entry for the day, combined by 連結 for the current grade, is
            ' appended after the teacher's own entries.
            Dim zenko As TC_YOTEI = G_TC.L_TC_YOTEI.FIndZenko(dt).連結(G_Nen)
            If Not String.IsNullOrEmpty(zenko.Yotei) Then yotei &= If(yotei = String.Empty, String.Empty, "・") & zenko.Yotei
            If zenko.KyujitsuFlg = 1 Then kyujitsu = True

            ' Two lines, such as "5/13", then the day abbreviation of the current culture in
            ' parentheses.
            lblDay.Text = dt.ToString("M/d") & vbCrLf & "(" & dt.ToString("ddd") & ")"
            ' Red when any matched entry flags a holiday or the day is Sunday. Saturdays keep the
            ' dark gray.
            lblDay.ForeColor = If(kyujitsu OrElse dt.DayOfWeek = DayOfWeek.Sunday, Color.Red, Color.FromArgb(60, 60, 60))
            lblGyoji.Text = yotei
        Next
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :週案（1日分、1～7時間目）の表示
    '*    
    '******************************************************************************
    Private Sub ShowSyuan()
        ' Periods 1 to 7 of _SyuanDate are looked up by the yyyyMMdd string.
        lblDate.日付 = _SyuanDate

        For i As Integer = 1 To 7
            Dim syuan As JD_SYUUAN = L_JD_SYUAN.FindData(0, _SyuanDate.ToString("yyyyMMdd"), i)
            Dim kyouka As String = String.Empty
            Dim naiyou As String = String.Empty
            For Each jyugyou As JD_MODULE In syuan.Modules
                ' Modules with SubjectSeqNo 0 add nothing. Subject names are joined with "・"; unit
                ' names and comments are joined with line breaks, unit first.
                If jyugyou.SubjectSeqNo = 0 Then Continue For
                kyouka &= If(kyouka = String.Empty, String.Empty, "・") & G_SY.L_SY_SUBJECT.FindData(jyugyou.SubjectCd).SubjectNm
                If Not String.IsNullOrEmpty(jyugyou.TangenCd) Then naiyou &= If(naiyou = String.Empty, String.Empty, vbCrLf) & jyugyou.GetTangenName()
                If Not String.IsNullOrEmpty(jyugyou.Comment) Then naiyou &= If(naiyou = String.Empty, String.Empty, vbCrLf) & jyugyou.Comment
            Next
            ' Each period writes lblJisu and lblSyuan of the same number. A period with no modules
            ' clears both labels.
            Me.Controls.Find("lblJisu" & i.ToString, True)(0).Text = kyouka
            Me.Controls.Find("lblSyuan" & i.ToString, True)(0).Text = naiyou
        Next
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :メニューの吹き出し（今日の S_COMMENT のうち、今の時間に当たるものから一つ）
    '*　処理概要  :時間の 99 はいつでも
    '*    
    '******************************************************************************
    Private Sub SetTalkingComment()
        ' A comment qualifies when both hours are 99 or the current hour lies in the inclusive
        ' range. For example, Hour1 8 and Hour2 11 at 10:30 match, since Hour is 10.
        Dim list As List(Of TaldeLix.SY_COMMENT) = G_SY.L_SY_COMMENT.LIST.FindAll(
            Function(x) (x.Hour1 = 99 AndAlso x.Hour2 = 99) OrElse (x.Hour1 <= Now.Hour AndAlso Now.Hour <= x.Hour2))

        '表示していないものから選ぶ（すべて表示したら最初から）
        If list.TrueForAll(Function(x) x.Displayed) Then list.ForEach(Sub(x) x.Displayed = False)
        ' Displayed lives on the shared SY_COMMENT objects, so the rotation carries across calls.
        ' Once every qualifying comment has been shown, all flags reset and the cycle restarts.
        list = list.FindAll(Function(x) Not x.Displayed)

        ' Reached only when nothing qualifies. TrueForAll is True on an empty list and ForEach
        ' does nothing, so the list stays empty.
        If list.Count = 0 Then
            lblTalk1.Text = String.Empty
            lblTalk2.Text = String.Empty
        Else
            ' Random.Next(Count) picks an index from 0 to Count-1. Marking the comment excludes it
            ' until the cycle resets.
            Dim rec As TaldeLix.SY_COMMENT = list(_Random.Next(list.Count))
            rec.Displayed = True
            lblTalk1.Text = rec.Comment1
            lblTalk2.Text = rec.Comment2
        End If
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :みまもりノートの新しい投稿があれば、ボタンに通知を出す
    '*    
    '******************************************************************************
    Private Sub CheckDispCount()
        ' For the principal, the button image is left as it is.
        If G_TeacherKbn.ToString = ToID(先生区分.校長) Then Exit Sub

        ' _MimamoriNo is the same value SaveNowInfo writes to S02. Any positive count switches to
        ' the notice image.
        If L_JD_MIMAMORI.GetKensuu(True, _MimamoriNo) > 0 Then
            btnSubMenu1.ImageName = "I_みまもり_通知あり"
        Else
            btnSubMenu1.ImageName = "みまもり"
        End If
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :全校管理の利用手順の表示（選択中のメニュー分類の手順）
    '*    
    '******************************************************************************
    Private Sub ShowZenkoTejun()
        ' The procedure texts are not in this code (GL.Path.P_ZenkoTejun1～6 are never set): the 成績
        ' tabs show the title and header the designer gives 成績管理, the other tabs none, and no steps.
        Static title As String = lblTejun1.Text, header As String = lblTejun2.Text
        ' btnMenu1, 5 and 6 get an empty title and header. The other tabs get the label texts
        ' captured by the Static variables on the first call in this instance; later label changes
        ' do not alter them.
        If btnMenu1.Checked OrElse btnMenu5.Checked OrElse btnMenu6.Checked Then
            _ZenkoTejunList.SetContents(String.Empty, String.Empty)
        Else
            _ZenkoTejunList.SetContents(title, header)
        End If

        ' The arrow buttons are set only after the contents are replaced, so they reflect the new
        ' list.
        btnPrevTejun.Visible = _ZenkoTejunList.CheckPrevButton()
        btnNextTejun.Visible = _ZenkoTejunList.CheckNextButton()
        pnlZenkoHaikei.OverrapPicture()
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :タイトル（年度・クラス・先生名）の設定
    '*    
    '******************************************************************************
    Private Sub SetTitleText()
        ' The title is C_Title, the year, a space, then the class, "-", and the teacher name with
        ' "先生". When GetClassName returns nothing, the class and dash are dropped.
        Dim ClsName As String = GetClassName(G_DB, G_TC.D_TC_INFO, G_SY, True)

        If Not String.IsNullOrEmpty(ClsName) Then
            Me.Text = C_Title & G_Nendo.ToString & " " & ClsName & "-" & G_TC.D_TC_INFO.TeacherNm & "先生"
        Else
            Me.Text = C_Title & G_Nendo.ToString & " " & G_TC.D_TC_INFO.TeacherNm & "先生"
        End If
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :先生・クラスの再読み込み（学年コンボは prmNen のとき作り直す）
    '*    
    '******************************************************************************
    Private Sub ReloadSenseiClass(ByVal prmNen As Boolean)
        ' Both flags are raised while the combos are rebuilt. In Finally, _LoadFlag gets its
        ' earlier value back and _LoadFlg is forced to False, even when Reload throws.
        Dim blnLoad As Boolean = _LoadFlag
        Try
            G_DB.Connect()
            G_TC.Reload(G_DB, G_TeacherId)

            _LoadFlg = True
            _LoadFlag = True
            If prmNen Then SetNenCombo()
            ' SetClassKbn must run before the fallback below, because GetClassID reads G_ClassKbn.
            SetClassKbn()
            '表示クラスがなくなっていたら、既定のクラス
            If String.IsNullOrEmpty(G_TC.L_TC_CLASS.FindData(G_TeacherId, G_ClassId).ClassId) Then
                G_ClassId = G_TC.L_TC_CLASS.GetClassID(G_ClassKbn)
            End If
            ' Built last, so the combo sees the final G_ClassId.
            SetClassCombo()
        Finally
            _LoadFlg = False
            _LoadFlag = blnLoad
            G_DB.DisConnect(True)
        End Try
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :クラス区分の設定（専科の先生は単式・単複式のチェックで切り替える）
    '*    
    '******************************************************************************
    Private Sub SetClassKbn()
        ' The class kind for a 専科 teacher follows chkSenka: checked gives 専科クラス, unchecked gives
        ' 専科. All other teachers get 担任.
        If G_TeacherKbn.ToString = ToID(先生区分.専科) Then
            G_ClassKbn = If(chkSenka.Checked, ToID(クラス区分.専科クラス), ToID(クラス区分.専科))
        Else
            G_ClassKbn = ToID(クラス区分.担任)
        End If
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :単元データのバージョンアップのお知らせ
    '*    
    '******************************************************************************
    Private Sub TangenVerUp()
        ' The Using block disposes the modal announcement once it closes.
        Using frm As New F_AnnounceTangen
            frm.ShowDialog()
        End Using
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :学年・クラスのコンボ
    '*    
    '******************************************************************************
    Private Sub SetNenCombo()
        ' Only the grade combo is built from G_TC; SetClassCombo rebuilds the class and schedule
        ' combos.
        cmbNen.Initialize(G_TC)
    End Sub

    Private Sub SetClassCombo()
        cmbClass.Initialize(G_TC, G_DB)
        cmbYotei.Initialize(G_TC)
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :個別パワーアッププリント
    '*　処理概要  :プリントが入っていなければ、ボタンからインストールする（Tag "0"）。
    '*　　　　　　 prmCheck のとき（得点入力の後）、出力できるお知らせを出す
    '*    
    '******************************************************************************
    Private Sub CheckPowerupPrint(ByVal prmCheck As Boolean)
        ' The prints count as installed when the folder for the grade exists under P_PdfPass, for
        ' example grade 3 gives "3NEN". Tag "1" means installed and "0" means not installed.
        If System.IO.Directory.Exists(System.IO.Path.Combine(P_PdfPass, G_Nen.ToString & "NEN")) Then
            btnSubMenu2.Tag = "1"
        Else
            btnSubMenu2.Tag = "0"
        End If

        ' The notice appears only after score entry (prmCheck), while not opted out, and when the
        ' prints are installed. Clearing _PowerupPrintCheck makes SaveNowInfo store S03 as "1".
        If prmCheck AndAlso _PowerupPrintCheck AndAlso btnSubMenu2.Tag = "1" Then
            Using frm As New F_PowerupPrintCheck
                frm.ShowDialog(Me)
                '今後表示しない（終了時に保存する）
                If frm.NoAnnounce Then _PowerupPrintCheck = False
            End Using
        End If
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :全校管理データ（管理DB）の有無
    '*　処理概要  :前年度のクラスがあれば前年度あり、今年度のクラスだけなら前年度なし
    '*    
    '******************************************************************************
    Private Sub CheckZenkoDatabase()
        ' Rows with Nen 9 are ignored. Any earlier year sets 前年度あり, which is never lowered. The
        ' current year only raises データなし to 前年度なし. For example, a current-year row followed by a
        ' previous-year row ends as 前年度あり. Rows only for later years leave データなし.
        _ZenkoFlag = 全校管理フラグ.データなし
        ' Without the management file the flag stays データなし.
        If System.IO.File.Exists(P_ManagementPass) Then
            Dim cDB As New ComLib.DB.clsDB
            Try
                cDB.Connect(P_ManagementPass, False)
                For Each DATA As ZN_CLASS In New LIST_ZN_CLASS(cDB).LIST
                    If DATA.Nen = 9 Then Continue For
                    If DATA.Nendo < G_Nendo Then
                        _ZenkoFlag = 全校管理フラグ.前年度あり
                    ElseIf DATA.Nendo = G_Nendo AndAlso _ZenkoFlag = 全校管理フラグ.データなし Then
                        _ZenkoFlag = 全校管理フラグ.前年度なし
                    End If
                Next
            Finally
                cDB.DisConnect(True)
            End Try
        End If

        '先生は、全校のデータがあれば全校管理の表示を出す
        If G_TeacherKbn.ToString <> ToID(先生区分.校長) AndAlso _ZenkoFlag <> 全校管理フラグ.データなし Then
            ' This method only ever shows picZenko and never hides it.
            picZenko.Visible = True
        End If
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :日付の表示文字列（例 5月13日(月)）
    '*    
    '******************************************************************************
    Private Function GetDateString(ByVal prmDate As DateTime) As String
        ' The month and day have no leading zeros. The day abbreviation comes from the current
        ' culture.
        Return prmDate.ToString("M月d日") & "(" & prmDate.ToString("ddd") & ")"
    End Function

End Class
