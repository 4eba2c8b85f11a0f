Option Explicit On

Imports ComDB.DBGlobal
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComShare.clsUtil
Imports ComShare.MS
Imports ComShare.CS.InputCharTypeExtend
Imports ComShare.CS.clsCst
Imports ComTangen
Imports ComTeacher
Imports TaldeLix

''' <summary>
''' テストの設定（教科書・テスト・単元・重みの選択と保存）
''' </summary>
Partial Public Class F_Setteikyo
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Sets the layout constants for this form's sheet. The save, swap, insert and column-hiding
    ''' code all compute cell positions from these values, so they must match the designer sheet.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        MAX_TANGEN_NUM_2 = 75
        MAX_TANGEN_NUM_3 = 50

        ROW_COUNT = 153
        ' There are two header rows, 0 and 1. Every loop over units starts at ROW_Title2 + 1,
        ' which is row 2.
        ROW_Title1 = 0
        ROW_Title2 = 1

        ' 列の並びはデザイナーのシートと同じ（観点は 4 列ずつ 5 つ、観点コード以下は非表示）
        COL_HoryuFlg = 0
        ' COL_TangenNm is 2, and the five viewpoint groups follow it in columns 3 to 22.
        ' COL_OmomiRitsu is 23. Columns 24 to 28 (COL_OmomiRitsu + 1 to 5) hold each group's
        ' viewpoint code for textbook units, and the hidden bookkeeping columns start at 29.
        COL_GakiDisp = 1
        COL_TangenNm = 2
        COL_OmomiRitsu = 23
        COL_Gaki = 29
        COL_TangenCd = 30
        COL_TangenKbn = 31
        COL_JisakuFlg = 32
        COL_Nerai = 33
        COL_CopyFlg = 34
        COL_AddFlg = 35
        COL_GakiRowFlg = 36

        ' These are offsets inside a four-column group. The column for offset P in group f8 is
        ' COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + P + 1; for example, Haiten of group 2 is 2
        ' + 4 + 1 + 1 = 8.
        POS_KantenNm = 0
        POS_Haiten = 1
        POS_HyokaA = 2
        POS_HyokaB = 3

        SIZE_ROW = 20
        SIZE_HoryuFlg = 21
        SIZE_GakiDisp = 23
        SIZE_TangenNm = 176
        SIZE_OmomiRitsu = 28
        SIZE_KantenNm = 80
        SIZE_Haiten = 36
        SIZE_HyokaA = 31
        SIZE_HyokaB = 31
        ' ResetSpread hides unused viewpoint columns by giving them this width of 0.
        SIZE_Visible = 0

        CLR_Head = Color.Thistle
        CLR_Gaki1 = Color.Pink
        CLR_Gaki2 = Color.PeachPuff
        CLR_Gaki3 = Color.DarkSeaGreen
        CLR_Other = Color.Thistle
        CLR_IchiritsuFlg = Color.Lavender
        CLR_JisakuFlg = Color.PaleTurquoise
        CLR_OmomiRitsu = Color.Blue

        ' These are check-box captions; the 算 and 国 variants differ only in the item name shown.
        PTestHanFlg = "ﾌﾟﾚﾃｽﾄの得点を" & vbCrLf & "得点集計、成績分析に反映する"
        POmomiFlgText = "ﾌﾟﾚﾃｽﾄ"
        CTestHanFlg = "ﾁｪｯｸﾌﾟﾘﾝﾄの得点を" & vbCrLf & "得点集計、成績分析に反映する"
        COmomiFlgText = "ﾁｪｯｸﾌﾟﾘﾝﾄ"
        VTestHanFlg算 = "ﾁｬﾚﾝｼﾞの得点を" & vbCrLf & "得点集計、成績分析に反映する"
        VTestHanFlg国 = "深めようの得点を" & vbCrLf & "得点集計、成績分析に反映する"
        VOmomiFlgText = "ﾁｬﾚﾝｼﾞ"
        PVTestHanFlg算 = "ﾌﾟﾚﾃｽﾄﾁｬﾚﾝｼﾞの得点を" & vbCrLf & "得点集計、成績分析に反映する"
        PVTestHanFlg国 = "ﾌﾟﾚﾃｽﾄ深めようの得点を" & vbCrLf & "得点集計、成績分析に反映する"

    End Sub

#Region "初期化"
    ''' <summary>
    ''' Reads the fixed database once into C_FX, which the combo lists and btnOrderBack query later
    ''' without reconnecting. The Finally disconnects even if building FX throws.
    ''' </summary>
    Protected Overrides Sub ModuleInitialize()

        ' 固定DBのテスト・単元・観点は画面を開くときに一度だけ読む
        C_DB_FX = New ComLib.DB.clsDB
        Try
            C_DB_FX.Connect(Path.P_FixPass, False)
            C_FX = New FX(C_DB_FX, G_Nen, メニューNO.分編集)
        Finally
            C_DB_FX.DisConnect(True)
        End Try

        ' Only the term combo is built here; ProcSearch rebuilds the maker cascade on every call.
        CreateComboBox(コンボセット.学期)

    End Sub
#End Region

#Region " 表示・保存処理 "
    ''' <summary>
    ''' 保存したテストがあればそれを、なければ選んだ教科書の単元を表示する。
    ''' </summary>
    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)
        ' _LoadFlag stays True for the whole reload, so the combo and weight handlers, which all
        ' return early on it, ignore values set while rebuilding. The Finally clears it even when
        ' loading throws.
        Try
            _LoadFlag = True

            CreateComboBox(コンボセット.メーカー)

            ' A term counts as saved when it has a TC_SAIYO that is not deleted and carries a test
            ' code. When GetTGaki returns -1, every term of the subject is checked.
            Dim blnSaiyo As Boolean = False
            For Each rcTC_SAIYO As TC_SAIYO In C_TCN.L_TC_SAIYO.FindList(GetTGaki(), G_SubjectCd)
                If rcTC_SAIYO.DelFlg <> 1 AndAlso Not String.IsNullOrEmpty(rcTC_SAIYO.TestCd) Then blnSaiyo = True
            Next

            ' Saved data opens in 既存 mode. Otherwise the state is reset to 初期化, so that
            ' cmbJunkyoCd_SelectedIndexChanged reloads even when the same textbook code as before
            ' is picked.
            If blnSaiyo Then
                ProcSearchEx(検索モード.既存)
            Else
                _PreSearchMode = 前回検索状況.初期化
                ProcSearchEx(検索モード.新規)
            End If

            ' A freshly loaded sheet has no unsaved edits.
            _ExecFlg = False

        Finally
            _LoadFlag = False
        End Try
    End Sub

    ''' <summary>
    ''' Saves before the subject changes and returns ProcExecute's result, so a failed input check
    ''' yields False.
    ''' </summary>
    Protected Overrides Function OnPreSubjectChanged() As Boolean
        Return ProcExecute()
    End Function

    ''' <summary>
    ''' Like the subject change, this saves first and returns whether saving went through.
    ''' </summary>
    Protected Overrides Function OnCloseButton() As Boolean
        Return ProcExecute()
    End Function

    ''' <summary>
    ''' 画面の採用（M_SAIYO）・単元（M_TANGEN）・観点（M_KANTEN）と、単元に付く補助簿の項目・診断観を保存する。
    ''' 入力に誤りがあれば False。
    ''' </summary>
    Private Function ProcExecute() As Boolean

        ' 単元を表示していなければ保存するものはない
        If _PreSearchMode <> 前回検索状況.未登録 AndAlso _PreSearchMode <> 前回検索状況.登録済 Then
            ' Returning True lets the caller continue with nothing written; any state other than
            ' 未登録 or 登録済 counts as nothing to save.
            Return True
        End If

        ' Commits the cell being edited, so the checks and the save read its final text.
        FpSpread1.DoValidatingEvent()

        '入力チェック
        For intRow As Integer = ROW_Title2 + 1 To FpSpread1_Sheet1.RowCount - 1
            ' Term rows and rows that have a unit name pass. A nameless row fails only when one of
            ' its groups' Haiten columns (4, 8, 12, 16 or 20) holds text.
            If FpSpread1_Sheet1.Cells(intRow, COL_GakiRowFlg).Text = "1" Then Continue For
            If Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intRow, COL_TangenNm).Text) Then Continue For
            For f8 As Integer = 1 To 5
                If Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intRow, COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_Haiten + 1).Text) Then
                    '単元名を入力して下さい。
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.Msg0001, "単元名")
                    FpSpread1.CustomSetActiveCell(intRow, COL_TangenNm)
                    Return False
                End If
            Next
        Next

        Dim intTGaki As Integer = GetTGaki()

        '★採用
        For Each syGaki As SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei, intTGaki)
            Dim strTestCd As String = String.Empty
            Dim chkPHan As CheckBox = Nothing
            Dim chkVHan As CheckBox = Nothing
            Select Case syGaki.Gaki
                Case 1
                    strTestCd = _TestCd1 : chkPHan = chkPHanFlg1 : chkVHan = chkVHanFlg1
                Case 2
                    strTestCd = _TestCd2 : chkPHan = chkPHanFlg2 : chkVHan = chkVHanFlg2
                Case 3
                    strTestCd = _TestCd3 : chkPHan = chkPHanFlg3 : chkVHan = chkVHanFlg3
            End Select
            If chkPHan Is Nothing Then Continue For

            Dim rcTC_SAIYO As TC_SAIYO = C_TCN.L_TC_SAIYO.FindData(syGaki.Gaki, G_SubjectCd)
            ' An empty TeacherId on the looked-up record means it was not found. Defaults are
            ' filled only for a new record, so an existing record keeps its stored values.
            If String.IsNullOrEmpty(rcTC_SAIYO.TeacherId) Then
                ' 新しい採用は評価基準・補助簿の設定と同じ既定（換算点 5・3・1、満点 100）で作る
                rcTC_SAIYO.NyuryokuKbn = 0
                rcTC_SAIYO.KanA = 5
                rcTC_SAIYO.KanB = 3
                rcTC_SAIYO.KanC = 1
                rcTC_SAIYO.Manten = 100
                rcTC_SAIYO.Omomi = 0
                rcTC_SAIYO.HojoboGengo = 1
            End If
            ' The weight check boxes and ratios are single controls, so every term written in this
            ' loop gets the same POmomi and VOmomi values. DelFlg 0 brings back a record that
            ' btnClear had marked deleted.
            rcTC_SAIYO.TeacherId = G_TeacherId
            rcTC_SAIYO.Nen = G_Nen
            rcTC_SAIYO.Gaki = syGaki.Gaki
            rcTC_SAIYO.SubjectCd = G_SubjectCd
            rcTC_SAIYO.TestCd = strTestCd
            rcTC_SAIYO.PHanFlg = If(chkPHan.Checked, 1, 0)
            rcTC_SAIYO.VHanFlg = If(chkVHan.Checked, 1, 0)
            rcTC_SAIYO.POmomiFlg = If(chkPOmomiFlg.Checked, 1, 0)
            rcTC_SAIYO.POmomiRitsu = CInt(txtPOmomiRitsu.Value)
            rcTC_SAIYO.VOmomiFlg = If(chkVOmomiFlg.Checked, 1, 0)
            rcTC_SAIYO.VOmomiRitsu = CInt(txtVOmomiRitsu.Value)
            rcTC_SAIYO.DelFlg = 0
            C_TCN.L_TC_SAIYO.SetData(rcTC_SAIYO)
        Next

        '★単元・観点（表示している学期の単元を画面の並びで書き直す）
        Dim lstOld As New List(Of String)
        ' First marks every live unit of the shown term, and its viewpoints, as deleted, and keeps
        ' the unit codes in lstOld. Each unit still on the sheet is written back with DelFlg 0
        ' below, so units removed from the sheet stay deleted.
        For Each rcTC_TANGEN As TC_TANGEN In C_TCN.L_TC_TANGEN.FindList(intTGaki, G_SubjectCd, -1, True)
            If rcTC_TANGEN.DelFlg = 1 Then Continue For
            lstOld.Add(rcTC_TANGEN.TangenCd)
            rcTC_TANGEN.DelFlg = 1
            For Each rcTC_KANTEN As TC_KANTEN In C_TCN.L_TC_KANTEN.FindList(rcTC_TANGEN.Gaki, G_SubjectCd, rcTC_TANGEN.TangenCd)
                rcTC_KANTEN.DelFlg = 1
            Next
        Next

        ' 学期行はその上の単元の学期を閉じる。最後の学期行より下の単元は学期 0（保留）
        Dim intGakiOfRow(FpSpread1_Sheet1.RowCount - 1) As Integer
        ' Walks the sheet bottom-up, carrying the term of the last term row seen. Example: with
        ' the term row for 1 at row 6 and for 2 at row 12, rows 13 and below get 0, rows 7 to 12
        ' get 2, and rows 2 to 6 get 1.
        Dim intCurGaki As Integer = 0
        For intRow As Integer = FpSpread1_Sheet1.RowCount - 1 To ROW_Title2 + 1 Step -1
            If FpSpread1_Sheet1.Cells(intRow, COL_GakiRowFlg).Text = "1" Then
                intCurGaki = CInt(FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Text)
            End If
            intGakiOfRow(intRow) = intCurGaki
        Next

        ' This form's TC_PRINT_DEFAULT record keeps the running counter for self-made unit codes
        ' in S01. A new record starts the counter at 0, and the advanced value is stored back
        ' after the loop.
        Dim chk_DefaultData As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        Dim chk_JisakuCnt As Integer = 0
        If String.IsNullOrEmpty(chk_DefaultData.TeacherId) Then
            chk_DefaultData.TeacherId = G_TeacherId
            chk_DefaultData.Title = Me.Name
            G_TC.L_TC_PRINT_DEFAULT.SetData(chk_DefaultData)
        Else
            chk_JisakuCnt = gfncNullDefInt(chk_DefaultData.S01)
        End If

        Dim lstNew As New List(Of String)
        Dim intSort As Integer = 1
        ' Sort restarts at 1 after every term row, so it is the position within a term. Rows
        ' without a unit name are skipped and write nothing.
        For intRow As Integer = ROW_Title2 + 1 To FpSpread1_Sheet1.RowCount - 1
            If FpSpread1_Sheet1.Cells(intRow, COL_GakiRowFlg).Text = "1" Then
                intSort = 1
                Continue For
            End If
            If String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intRow, COL_TangenNm).Text) Then Continue For

            Dim strTangenCd As String = FpSpread1_Sheet1.Cells(intRow, COL_TangenCd).Text
            Dim intJisaku As Integer = gfncNullDefInt(FpSpread1_Sheet1.Cells(intRow, COL_JisakuFlg).Text)

            ' 自作単元は最初の保存でコードを付ける（先生ID＋日時＋連番）
            If String.IsNullOrEmpty(strTangenCd) Then
                chk_JisakuCnt += 1
                ' The code is the teacher ID, then 14 digits of the current time, then the counter
                ' padded to 5 digits; the seventh code ends in 00007. The counter keeps codes made
                ' in the same second distinct. Code and flag are written back into the row, so a
                ' later save reuses them.
                strTangenCd = G_TeacherId & Now.ToString("yyyyMMddHHmmss") & chk_JisakuCnt.ToString().PadLeft(5, "0"c)
                FpSpread1_Sheet1.Cells(intRow, COL_TangenCd).Value = strTangenCd
                intJisaku = 1
                FpSpread1_Sheet1.Cells(intRow, COL_JisakuFlg).Value = "1"
            End If

            ' The term comes from the bottom-up walk above and is also put into the row's COL_Gaki
            ' cell.
            Dim intGaki As Integer = intGakiOfRow(intRow)
            FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Value = intGaki.ToString()

            ' Looks the unit up by code, passing -1 for the term (the value GetTGaki uses for all
            ' terms), so a unit moved under another term row updates its existing record. An empty
            ' TeacherId again means not found.
            Dim rcTC_TANGEN As TC_TANGEN = C_TCN.L_TC_TANGEN.FindData(-1, G_SubjectCd, strTangenCd)
            If String.IsNullOrEmpty(rcTC_TANGEN.TeacherId) Then
                rcTC_TANGEN = New TC_TANGEN
            End If
            rcTC_TANGEN.TeacherId = G_TeacherId
            rcTC_TANGEN.Nen = G_Nen
            rcTC_TANGEN.Gaki = intGaki
            rcTC_TANGEN.SubjectCd = G_SubjectCd
            rcTC_TANGEN.TangenCd = strTangenCd
            rcTC_TANGEN.TangenNm = FpSpread1_Sheet1.Cells(intRow, COL_TangenNm).Text
            rcTC_TANGEN.TangenKbn = gfncNullDefInt(FpSpread1_Sheet1.Cells(intRow, COL_TangenKbn).Text)
            rcTC_TANGEN.JisakuFlg = intJisaku
            ' Reads the check-box cell as a Boolean and stores 1 or 0. Each of the unit's
            ' TC_KANTEN copies the same value.
            rcTC_TANGEN.HoryuFlg = If(CType(FpSpread1_Sheet1.Cells(intRow, COL_HoryuFlg).Value, Boolean), 1, 0)
            ' An empty weight cell is saved as 100.
            rcTC_TANGEN.OmomiRitsu = If(String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intRow, COL_OmomiRitsu).Text), 100, gfncNullDefInt(FpSpread1_Sheet1.Cells(intRow, COL_OmomiRitsu).Text))
            rcTC_TANGEN.Nerai = FpSpread1_Sheet1.Cells(intRow, COL_Nerai).Text
            ' TaidoFlg lives in the Tag of the unit-name cell; SwapRow swaps tags along with
            ' values, so it moves with the unit.
            rcTC_TANGEN.TaidoFlg = gfncNullDefInt(Convert.ToString(FpSpread1_Sheet1.Cells(intRow, COL_TangenNm).Tag))
            rcTC_TANGEN.Sort = intSort
            rcTC_TANGEN.DelFlg = 0
            C_TCN.L_TC_TANGEN.SetData(rcTC_TANGEN)
            intSort += 1
            lstNew.Add(strTangenCd)

            ' Nyujun counts only the viewpoints actually saved, so gaps close up: if groups 1 and
            ' 3 have codes, they get Nyujun 1 and 2.
            Dim intNyujun As Integer = 1
            For f8 As Integer = 1 To 5
                ' For group f8, wC0 is COL_OmomiRitsu + f8 (columns 24 to 28), and wC1 to wC4 are
                ' the group's four visible columns. Group 1 is columns 3 to 6; group 5 is 19 to
                ' 22.
                Dim wC0 As Integer = COL_OmomiRitsu + f8
                Dim wC1 As Integer = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_KantenNm + 1
                Dim wC2 As Integer = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_Haiten + 1
                Dim wC3 As Integer = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_HyokaA + 1
                Dim wC4 As Integer = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_HyokaB + 1

                ' 自作単元は観点の列に観点コードを、そうでない単元は観点コードの列に持つ
                Dim strKantenCd As String = If(intJisaku = 1, Convert.ToString(FpSpread1_Sheet1.Cells(intRow, wC1).Value), FpSpread1_Sheet1.Cells(intRow, wC0).Text)
                ' A slot whose code is not above 0 writes no TC_KANTEN.
                If gfncNullDefInt(strKantenCd) <= 0 Then Continue For

                Dim rcTC_KANTEN As New TC_KANTEN
                rcTC_KANTEN.TeacherId = G_TeacherId
                rcTC_KANTEN.Nen = G_Nen
                rcTC_KANTEN.Gaki = intGaki
                rcTC_KANTEN.SubjectCd = G_SubjectCd
                rcTC_KANTEN.TangenCd = strTangenCd
                rcTC_KANTEN.TangenKbn = rcTC_TANGEN.TangenKbn
                rcTC_KANTEN.Nyujun = intNyujun
                rcTC_KANTEN.KantenCd = CInt(strKantenCd)
                rcTC_KANTEN.Haiten = gfncNullDefInt(FpSpread1_Sheet1.Cells(intRow, wC2).Text)
                rcTC_KANTEN.HyokaA = gfncNullDefInt(FpSpread1_Sheet1.Cells(intRow, wC3).Text)
                rcTC_KANTEN.HyokaB = gfncNullDefInt(FpSpread1_Sheet1.Cells(intRow, wC4).Text)
                rcTC_KANTEN.HoryuFlg = rcTC_TANGEN.HoryuFlg
                rcTC_KANTEN.DelFlg = 0
                C_TCN.L_TC_KANTEN.SetData(rcTC_KANTEN)
                intNyujun += 1
            Next
        Next

        ' Stores the advanced counter; updateM_PRINT_DEFAULT inside the transaction below writes
        ' it.
        chk_DefaultData.S01 = chk_JisakuCnt.ToString()

        ' 消えた単元（補助簿の項目を作らない）
        Dim lstDeleted As New List(Of String)
        ' Collects codes that were live before but are no longer on the sheet, and hands them to
        ' SetTC_TANGEN_HOJO.
        For Each strCd As String In lstOld
            If Not lstNew.Contains(strCd) Then lstDeleted.Add(strCd)
        Next

        ' All lists are written in one transaction. On any exception it is rolled back and
        ' rethrown, so _PreSearchMode and _ExecFlg below keep their values and the next save
        ' repeats the same work.
        Try
            G_DB.Connect()
            G_DB.BeginTransaction()

            SetTC_TANGEN_HOJO(lstDeleted)
            ' Runs only while the sheet is 未登録. The state becomes 登録済 after the commit, so this
            ' rebuild happens once per newly chosen test.
            If _PreSearchMode = 前回検索状況.未登録 Then
                ' テストが変わったので学級の診断を消し、診断観を作り直す
                SetTC_SINDAN_KAN()
                ' Without class data (C_CL is Nothing), the class diagnoses are left as they are.
                ' SetCL_SINDAN reads through G_DB, so it must run inside this open connection.
                If C_CL IsNot Nothing Then
                    SetCL_SINDAN()
                    SetJD_SINDAN_TAN()
                    C_CL.L_JD_SINDAN_TAN.updateD_SINDAN_TAN()
                End If
            End If

            ' Writes the lists changed above, all under the one transaction.
            G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()
            C_TCN.L_TC_SAIYO.updateM_SAIYO()
            C_TCN.L_TC_TANGEN.updateM_TANGEN()
            C_TCN.L_TC_KANTEN.updateM_KANTEN()
            C_TCN.L_TC_TANGEN_HOJO.updateM_TANGEN_HOJO()
            C_TCN.L_TC_SINDAN_KAN.updateM_SINDAN_KAN()

            G_DB.Commit()
        Catch ex As Exception
            G_DB.RollBack()
            Throw
        Finally
            G_DB.DisConnect(True)
        End Try

        ' Only after a successful commit does the sheet count as saved.
        _PreSearchMode = 前回検索状況.登録済
        _ExecFlg = False

        Return True

    End Function
#End Region

#Region "コンボ"
    Private Sub cmbTGaki_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTGaki.SelectedIndexChanged
        ' Ignored while the form loads or a combo is being refilled; otherwise the chosen term is
        ' reloaded.
        If _LoadFlag Then Exit Sub
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.学期選択)
    End Sub

    Private Sub cmbMakerCd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMakerCd.SelectedIndexChanged
        ' Each change refills the next combo down: maker, then term system, then test, then
        ' textbook.
        CreateComboBox(コンボセット.学期制)
    End Sub

    Private Sub cmbGakisei_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGakisei.SelectedIndexChanged
        CreateComboBox(コンボセット.テスト)
    End Sub

    Private Sub cmbTestCd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTestCd.SelectedIndexChanged
        CreateComboBox(コンボセット.教科書)
    End Sub

    ''' <summary>
    ''' 教科書を選ぶと、その教科書のテストの単元を表示する（保存済みのテストがあれば確認する）。
    ''' </summary>
    Private Sub cmbJunkyoCd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbJunkyoCd.SelectedIndexChanged
        If _LoadFlag Then Exit Sub
        If String.IsNullOrEmpty(GetJunkyoCd()) Then Exit Sub
        ' Re-picking the textbook already shown does nothing, unless ProcSearch has set 初期化, in
        ' which case it reloads.
        If GetJunkyoCd() = _JunkyoCd AndAlso _PreSearchMode <> 前回検索状況.初期化 Then Exit Sub

        If _PreSearchMode = 前回検索状況.登録済 Then
            'テストの設定を変更すると、これまで入力した得点データが失われます。
            If clsMsg.ShowMessage(Me, clsMsg.メッセージID.Msg0041) <> DialogResult.Yes Then
                ' On any answer but Yes, the previous textbook is restored under _LoadFlag, so
                ' this handler does not run again for that change, and nothing reloads.
                _LoadFlag = True
                cmbJunkyoCd.SelectedValue = _JunkyoCd
                _LoadFlag = False
                Exit Sub
            End If
        End If

        ' _JunkyoCd is recorded before loading, so the same-textbook check above works next time.
        _JunkyoCd = GetJunkyoCd()
        _LoadFlag = True
        Try
            ProcSearchEx(検索モード.新規)
        Finally
            _LoadFlag = False
        End Try
        ' Set after the load because the newly shown test is not saved yet.
        _ExecFlg = True
    End Sub

    ''' <summary>
    ''' コンボの中身を作る。前のコンボで選んだものに合うテストだけを並べる。
    ''' </summary>
    Private Sub CreateComboBox(ByVal prmSet As コンボセット)

        Dim dt As New DataTable
        dt.Columns.Add("Cd", GetType(String))
        dt.Columns.Add("Nm", GetType(String))

        ' The term case is a one-off. Every other case ends by rebuilding the next combo, so one
        ' メーカー call rebuilds maker, term system, test and textbook in turn.
        Select Case prmSet
            Case コンボセット.学期
                dt.Rows.Add("-1", "全学期")
                For Each syGaki As SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
                    dt.Rows.Add(syGaki.Gaki.ToString(), syGaki.NmGaki)
                Next
                SetCombo(cmbTGaki, dt)
                Exit Sub

            Case コンボセット.メーカー
                For Each rcFX As FX_TEST In C_FX.L_FX_TEST.FindList(G_Nendo, G_Nen, -1, String.Empty, G_SubjectCd)
                    ' FX_TEST has a row per test, so the same maker comes up many times, and the
                    ' DataTable Select keeps only the first. A missing maker name falls back to
                    ' the code.
                    If dt.Select("Cd = '" & rcFX.MakerCd & "'").Length > 0 Then Continue For
                    Dim strNm As String = G_SY.L_SY_MAKER.FindData(rcFX.MakerCd).MakerNm
                    dt.Rows.Add(rcFX.MakerCd, If(String.IsNullOrEmpty(strNm), rcFX.MakerCd, strNm))
                Next
                SetCombo(cmbMakerCd, dt)
                CreateComboBox(コンボセット.学期制)

            Case コンボセット.学期制
                For Each rcFX As FX_TEST In C_FX.L_FX_TEST.FindList(G_Nendo, G_Nen, -1, GetMakerCd(), G_SubjectCd)
                    ' With no maker selected, the loop stops at once, so this list and every later
                    ' one are built empty.
                    If String.IsNullOrEmpty(GetMakerCd()) Then Exit For
                    If dt.Select("Cd = '" & rcFX.Gakisei.ToString() & "'").Length > 0 Then Continue For
                    dt.Rows.Add(rcFX.Gakisei.ToString(), CType(rcFX.Gakisei, 学期制).ToString())
                Next
                SetCombo(cmbGakisei, dt)
                CreateComboBox(コンボセット.テスト)

            Case コンボセット.テスト
                ' GetGakisei returns -9 when no term system is selected, and that value is passed
                ' to FindList unchanged.
                For Each rcFX As FX_TEST In C_FX.L_FX_TEST.FindList(G_Nendo, G_Nen, -1, GetMakerCd(), G_SubjectCd, GetGakisei())
                    If String.IsNullOrEmpty(GetMakerCd()) Then Exit For
                    If dt.Select("Cd = '" & rcFX.SyubetsuCd & "'").Length > 0 Then Continue For
                    dt.Rows.Add(rcFX.SyubetsuCd, rcFX.TestNm)
                Next
                SetCombo(cmbTestCd, dt)
                CreateComboBox(コンボセット.教科書)

            Case コンボセット.教科書
                For Each rcFX As FX_TEST In C_FX.L_FX_TEST.FindList(G_Nendo, G_Nen, -1, GetMakerCd(), G_SubjectCd, GetGakisei(), GetSyubetsuCd(), String.Empty)
                    ' Textbooks are listed only once a test is chosen.
                    If String.IsNullOrEmpty(GetSyubetsuCd()) Then Exit For
                    If dt.Select("Cd = '" & rcFX.JunkyoCd & "'").Length > 0 Then Continue For
                    Dim strNm As String = G_SY.L_SY_JUNKYO.FindData(rcFX.JunkyoCd).JunkyoNm
                    dt.Rows.Add(rcFX.JunkyoCd, If(String.IsNullOrEmpty(strNm), rcFX.JunkyoCd, strNm))
                Next
                ' 教科書を選ぶまでは単元を出さない
                cmbJunkyoCd.FirstBrank = True
                SetCombo(cmbJunkyoCd, dt)
                ' With FirstBrank set, index 0 is the blank entry, so no textbook is chosen and no
                ' units load until the user picks one.
                cmbJunkyoCd.SelectedIndex = 0

        End Select

    End Sub

    Private Sub SetCombo(ByVal cmbObj As ComControl.ComClassicComboBox, ByVal dt As DataTable)
        ' Saves and restores _LoadFlag instead of clearing it. When called from ProcSearch, where
        ' it is already True, the flag stays True after the refill, and events raised during
        ' CreateList see True.
        Dim blnLoad As Boolean = _LoadFlag
        _LoadFlag = True
        cmbObj.DataSource = Nothing
        cmbObj.ValueMember = "Cd"
        cmbObj.DisplayMember = "Nm"
        cmbObj.CreateList(dt)
        _LoadFlag = blnLoad
    End Sub

    Private Function GetComboValue(ByVal cmbObj As ComControl.ComClassicComboBox) As String
        ' No selection gives an empty string, which each Get function below maps to its own
        ' default.
        If cmbObj.SelectedIndex = -1 Then Return String.Empty
        Return Convert.ToString(cmbObj.SelectedValue)
    End Function

    ''' <summary>表示する学期（-1 は全学期）</summary>
    Private Function GetTGaki() As Integer
        ' An empty selection becomes -1, the value of the 全学期 entry.
        If String.IsNullOrEmpty(GetComboValue(cmbTGaki)) Then Return -1
        Return CInt(GetComboValue(cmbTGaki))
    End Function

    Private Function GetMakerCd() As String
        Return GetComboValue(cmbMakerCd)
    End Function

    Private Function GetGakisei() As Integer
        If String.IsNullOrEmpty(GetComboValue(cmbGakisei)) Then Return -9
        Return CInt(GetComboValue(cmbGakisei))
    End Function

    Private Function GetSyubetsuCd() As String
        Return GetComboValue(cmbTestCd)
    End Function

    Private Function GetJunkyoCd() As String
        Return GetComboValue(cmbJunkyoCd)
    End Function
#End Region

#Region "重み"
    Private Sub chkPOmomiFlg_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPOmomiFlg.CheckedChanged
        ' Reacts to user changes only; each one reapplies the weight to the matching unit rows.
        If _LoadFlag Then Exit Sub
        ControlPOmomiFlg(True)
    End Sub

    Private Sub chkVOmomiFlg_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVOmomiFlg.CheckedChanged
        If _LoadFlag Then Exit Sub
        ControlVOmomiFlg(True)
    End Sub

    Private Sub txtPOmomiRitsu_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPOmomiRitsu.Validated
        If _LoadFlag Then Exit Sub
        ControlPOmomiFlg(True)
    End Sub

    Private Sub txtVOmomiRitsu_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVOmomiRitsu.Validated
        If _LoadFlag Then Exit Sub
        ControlVOmomiFlg(True)
    End Sub

    ''' <summary>
    ''' プレテストの重み。チェックのときだけ率を入力でき、prmSet のときはプレテストの単元の重みにする。
    ''' </summary>
    Private Sub ControlPOmomiFlg(ByVal prmSet As Boolean)
        ' With prmSet False, this only enables or disables the ratio box and leaves the sheet
        ' untouched.
        txtPOmomiRitsu.Enabled = chkPOmomiFlg.Checked
        If prmSet Then SetOmomiRitsu(ToID(単元区分.P), chkPOmomiFlg.Checked, CInt(txtPOmomiRitsu.Value))
    End Sub

    ''' <summary>
    ''' チャレンジ（深めよう）の重み。チェックのときだけ率を入力でき、prmSet のときはその単元の重みにする。
    ''' </summary>
    Private Sub ControlVOmomiFlg(ByVal prmSet As Boolean)
        txtVOmomiRitsu.Enabled = chkVOmomiFlg.Checked
        If prmSet Then SetOmomiRitsu(ToID(単元区分.V), chkVOmomiFlg.Checked, CInt(txtVOmomiRitsu.Value))
    End Sub

    ''' <summary>
    ''' Rewrites the weight cell of every row whose COL_TangenKbn text equals prmTangenKbn. Example:
    ''' checked with ratio 50, each such row gets "50" in CLR_OmomiRitsu; unchecked, it gets "100"
    ''' in black.
    ''' </summary>
    Private Sub SetOmomiRitsu(ByVal prmTangenKbn As String, ByVal prmFlg As Boolean, ByVal prmRitsu As Integer)
        For intRow As Integer = ROW_Title2 + 1 To FpSpread1_Sheet1.RowCount - 1
            If FpSpread1_Sheet1.Cells(intRow, COL_TangenKbn).Text <> prmTangenKbn Then Continue For
            FpSpread1_Sheet1.Cells(intRow, COL_OmomiRitsu).Value = If(prmFlg, prmRitsu, 100).ToString()
            FpSpread1_Sheet1.Cells(intRow, COL_OmomiRitsu).ForeColor = If(prmFlg, CLR_OmomiRitsu, Color.Black)
        Next
        _ExecFlg = True
    End Sub
#End Region

#Region "ボタン"
    ''' <summary>
    ''' 選んだ単元を 1 行上か下の行と入れ替える（学期行を越えると学期が変わる）。
    ''' </summary>
    Private Sub btnUpDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click, btnDown.Click

        ' Only a named unit row can move; header rows, term rows and empty rows are ignored.
        Dim intFromRow As Integer = FpSpread1.GetSelectRow
        If intFromRow <= ROW_Title2 Then Exit Sub
        If FpSpread1_Sheet1.Cells(intFromRow, COL_GakiRowFlg).Text = "1" Then Exit Sub
        If String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intFromRow, COL_TangenNm).Text) Then Exit Sub

        ' The target may be a term row or an empty row. Terms are assigned from row positions at
        ' save time, so passing a term row moves the unit into the next term. Example: a unit at
        ' row 9 with the term row at 10, moved Down, goes to row 10 below the term row.
        Dim intToRow As Integer = If(sender Is btnUp, intFromRow - 1, intFromRow + 1)
        If intToRow <= ROW_Title2 OrElse intToRow > FpSpread1_Sheet1.RowCount - 1 Then
            FpSpread1.Focus()
            Exit Sub
        End If

        ' Commits any open edit before swapping, so the edit is not written into the wrong row.
        FpSpread1.DoValidatingEvent()
        SwapRow(intFromRow, intToRow)

        ' The selection follows the moved unit, so repeated clicks keep moving it.
        FpSpread1_Sheet1.SetActiveCell(intToRow, COL_TangenNm)
        FpSpread1_Sheet1.AddSelection(intToRow, 0, intToRow, FpSpread1_Sheet1.ColumnCount - 1)
        FpSpread1.Focus()
        _ExecFlg = True

    End Sub

    ''' <summary>
    ''' 単元の順番を教科書の順に戻す（保存してから並べ直して表示する）。
    ''' </summary>
    Private Sub btnOrderBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderBack.Click

        If clsMsg.ShowMessage(Me, clsMsg.メッセージID.Msg0577, "単元の順番") <> DialogResult.Yes Then
            FpSpread1.Focus()
            Exit Sub
        End If

        ' Saves first so that Sort is recomputed on saved TC_TANGEN; a failed input check stops
        ' here.
        If Not ProcExecute() Then Exit Sub

        For Each syGaki As SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei, GetTGaki())
            Dim strTestCd As String = C_TCN.L_TC_SAIYO.FindData(syGaki.Gaki, G_SubjectCd).TestCd
            Dim lstPage As List(Of FX_PAGE) = C_FX.L_FX_PAGE.FindList(G_Nendo, strTestCd)
            For Each rcTC_TANGEN As TC_TANGEN In C_TCN.L_TC_TANGEN.FindList(syGaki.Gaki, G_SubjectCd)
                ' The unit's index in its term's test page list gives the Sort: index 3 gives Sort
                ' 4. A self-made unit with Sort 2, absent from the list, gets 502, so it stays
                ' after the textbook units in its old relative order.
                Dim intIdx As Integer = lstPage.FindIndex(Function(x) x.TangenCd = rcTC_TANGEN.TangenCd)
                ' 自作単元は教科書の単元の後ろ
                rcTC_TANGEN.Sort = If(intIdx = -1, 500 + rcTC_TANGEN.Sort, intIdx + 1)
            Next
        Next

        ' Only updateM_TANGEN runs, with no transaction; the sheet is then reloaded in the new
        ' order.
        Try
            G_DB.Connect()
            C_TCN.L_TC_TANGEN.updateM_TANGEN()
        Finally
            G_DB.DisConnect(True)
        End Try

        ProcSearch(ComControl.ComHimaFormB.画面表示理由.その他)

    End Sub

    ''' <summary>
    ''' 表示している学期のテストの設定（採用・単元・観点）を消す。
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        If clsMsg.ShowMessage(Me, clsMsg.メッセージID.Msg0077, "テストの設定") <> DialogResult.Yes Then
            FpSpread1.Focus()
            Exit Sub
        End If

        ' Marks the TC_SAIYO, TC_TANGEN and TC_KANTEN of the shown term (all terms for -1) as
        ' deleted, then writes the three lists in one transaction.
        Dim intTGaki As Integer = GetTGaki()
        For Each rcTC_SAIYO As TC_SAIYO In C_TCN.L_TC_SAIYO.FindList(intTGaki, G_SubjectCd)
            rcTC_SAIYO.DelFlg = 1
        Next
        For Each rcTC_TANGEN As TC_TANGEN In C_TCN.L_TC_TANGEN.FindList(intTGaki, G_SubjectCd, -1, True)
            rcTC_TANGEN.DelFlg = 1
            For Each rcTC_KANTEN As TC_KANTEN In C_TCN.L_TC_KANTEN.FindList(rcTC_TANGEN.Gaki, G_SubjectCd, rcTC_TANGEN.TangenCd)
                rcTC_KANTEN.DelFlg = 1
            Next
        Next

        Try
            G_DB.Connect()
            G_DB.BeginTransaction()
            C_TCN.L_TC_SAIYO.updateM_SAIYO()
            C_TCN.L_TC_TANGEN.updateM_TANGEN()
            C_TCN.L_TC_KANTEN.updateM_KANTEN()
            G_DB.Commit()
        Catch ex As Exception
            G_DB.RollBack()
            Throw
        Finally
            G_DB.DisConnect(True)
        End Try

        ' Clearing _JunkyoCd lets a re-pick of the same textbook reload it.
        _JunkyoCd = String.Empty
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.データリセット)

    End Sub

    ''' <summary>
    ''' 評価基準の設定
    ''' </summary>
    Private Sub btnHyoka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHyoka.Click

        ' The dialog works on saved data, so the sheet is saved first. The dialog shares this
        ' form's C_TCN; on Cancel the sheet is not reloaded.
        If Not ProcExecute() Then Exit Sub

        Using frm As New ComDialog.ComSetteiritsu
            frm.IsSubDialog = True
            frm.C_TCN = Me.C_TCN
            frm.KidoMode = ComDialog.ComSetteiritsu.起動モード.テスト
            If frm.ShowDialog(Me) = DialogResult.Cancel Then Exit Sub
        End Using

        ProcSearch(ComControl.ComHimaFormB.画面表示理由.その他)

    End Sub

    ''' <summary>
    ''' 設定の書き出し・読み込み
    ''' </summary>
    Private Sub btnFncRW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFncRW.Click

        ' Saves, then loads the class's children and unit diagnoses into C_CL for the dialog,
        ' which gets the same C_TCN and C_CL. On OK the sheet is reloaded.
        If Not ProcExecute() Then Exit Sub

        ' 読み込みは学級の単元の診断を消す
        Try
            G_DB.Connect()
            SetCL_SINDAN()
        Finally
            G_DB.DisConnect(True)
        End Try

        Using frmchild As New F_SetteiHozon
            frmchild.C_TCN = Me.C_TCN
            frmchild.C_CL = Me.C_CL
            frmchild.F_TEST = C_FX.L_FX_TEST
            frmchild.F_ID = C_FX.L_FX_SINDAN_KAN_ID
            frmchild.F_COMMENT = C_FX.L_FX_SINDAN_KAN_COMENT
            If frmchild.ShowDialog(Me) = DialogResult.OK Then
                ProcSearch(ComControl.ComHimaFormB.画面表示理由.データセット取得)
            End If
        End Using

    End Sub
#End Region

    ''' <summary>
    ''' この画面の学級データは学級の情報だけなので、診断の消去に使う児童と単元の診断を読む
    ''' </summary>
    Private Sub SetCL_SINDAN()
        ' Both lists read through G_DB, so callers keep the connection open around this call.
        C_CL.L_JD_BASE = New ComClass.LIST_JD_BASE(G_DB, G_TC, G_ClassId)
        C_CL.L_JD_SINDAN_TAN = New ComClass.LIST_JD_SINDAN_TAN(G_DB, G_ClassId)
    End Sub

#Region "スプレッド"
    Private Sub FpSpread1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FpSpread1.CellClick
        ' Header rows are ignored; _ClickRow and _ClickCol keep the last cell clicked.
        If e.Row <= ROW_Title2 Then Exit Sub
        _ClickRow = e.Row
        _ClickCol = e.Column
        ' 右クリックは行を選ぶ（右クリックメニューと矢印ボタンはその行に効く）
        If e.Button = MouseButtons.Right Then
            ' _RightRow and _RightCol keep the right-clicked cell, and the whole row is selected.
            _RightRow = e.Row
            _RightCol = e.Column
            FpSpread1_Sheet1.SetActiveCell(e.Row, e.Column)
            FpSpread1_Sheet1.AddSelection(e.Row, 0, e.Row, FpSpread1_Sheet1.ColumnCount - 1)
        End If
    End Sub

    Private Sub FpSpread1_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles FpSpread1.Change
        _ExecFlg = True
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim intRow As Integer = FpSpread1.GetSelectRow
        ' No menu opens on header rows. Delete is enabled only for self-made unit rows, never for
        ' term rows.
        If intRow <= ROW_Title2 Then
            e.Cancel = True
            Exit Sub
        End If
        ' 削除は自作単元だけ
        tsmTDelete.Enabled = FpSpread1_Sheet1.Cells(intRow, COL_JisakuFlg).Text = "1" AndAlso FpSpread1_Sheet1.Cells(intRow, COL_GakiRowFlg).Text <> "1"
    End Sub

    ''' <summary>
    ''' Holds the row marked by the copy item; -1 means nothing is copied, and it is reset after a
    ''' paste.
    ''' </summary>
    Private _CopyRow As Integer = -1

    Private Sub tsmTCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTCopy.Click
        Dim intRow As Integer = FpSpread1.GetSelectRow
        ' Only a row with a unit name can be copied.
        If intRow <= ROW_Title2 OrElse String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intRow, COL_TangenNm).Text) Then
            '単元名を設定して下さい。
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.Msg0001, "単元名")
            Exit Sub
        End If
        _CopyRow = intRow
        ' Marks the source row in the hidden COL_CopyFlg column.
        FpSpread1_Sheet1.Cells(intRow, COL_CopyFlg).Value = "1"
    End Sub

    ''' <summary>
    ''' コピーした単元を自作単元として選んだ行の上に入れる。
    ''' </summary>
    Private Sub tsmTCopyInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTCopyInsert.Click
        If _CopyRow = -1 Then Exit Sub
        Dim intRow As Integer = InsertRow()
        If intRow = -1 Then Exit Sub
        ' InsertRow pushes the selected row and all rows below it down one, so a source at or
        ' below the insert row has moved. Example: copying row 8 and inserting at row 5 leaves the
        ' source at row 9.
        Dim intFrom As Integer = If(_CopyRow >= intRow, _CopyRow + 1, _CopyRow)
        ' Copies from the name column to the last column, so the new row keeps its own HoryuFlg
        ' and GakiDisp cells.
        For intCol As Integer = COL_TangenNm To FpSpread1_Sheet1.ColumnCount - 1
            FpSpread1_Sheet1.Cells(intRow, intCol).Value = FpSpread1_Sheet1.Cells(intFrom, intCol).Value
        Next
        ' 教科書の単元は観点コードの列に、自作単元は観点の列に観点コードを持つ
        If FpSpread1_Sheet1.Cells(intFrom, COL_JisakuFlg).Text <> "1" Then
            ' A textbook unit keeps its codes in columns 24 to 28, but self-made rows are saved
            ' from the visible group columns 3, 7, 11, 15 and 19. The codes are moved there and
            ' the hidden ones cleared.
            For f8 As Integer = 1 To 5
                FpSpread1_Sheet1.Cells(intRow, COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_KantenNm + 1).Value = FpSpread1_Sheet1.Cells(intFrom, COL_OmomiRitsu + f8).Text
                FpSpread1_Sheet1.Cells(intRow, COL_OmomiRitsu + f8).Value = String.Empty
            Next
        End If
        ' An empty TangenCd makes the next save give the copy its own code; otherwise both rows
        ' would share the source unit's record.
        FpSpread1_Sheet1.Cells(intRow, COL_TangenCd).Value = String.Empty
        FpSpread1_Sheet1.Cells(intRow, COL_JisakuFlg).Value = "1"
        FpSpread1_Sheet1.Cells(intRow, COL_CopyFlg).Value = "0"
        FpSpread1_Sheet1.Cells(intRow, COL_AddFlg).Value = "1"
        _CopyRow = -1
        _ExecFlg = True
    End Sub

    Private Sub tsmTInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTInsert.Click
        ' _ExecFlg is set only when a row was actually added.
        If InsertRow() <> -1 Then _ExecFlg = True
    End Sub

    Private Sub tsmTDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTDelete.Click
        Dim intRow As Integer = FpSpread1.GetSelectRow
        If intRow <= ROW_Title2 Then Exit Sub
        ' Only self-made units can be deleted, matching the menu state.
        If FpSpread1_Sheet1.Cells(intRow, COL_JisakuFlg).Text <> "1" Then Exit Sub

        '単元を削除します。よろしいですか？
        If clsMsg.ShowMessage(Me, clsMsg.メッセージID.Msg0077, "【" & FpSpread1_Sheet1.Cells(intRow, COL_TangenNm).Text & "】") <> DialogResult.Yes Then
            Exit Sub
        End If

        ' 行数は変えない（下に空き行を足す）
        FpSpread1_Sheet1.Rows.Remove(intRow, 1)
        ' Keeps the row count fixed by adding a blank self-made row with term 0 at the bottom. The
        ' deleted unit's code is gone from the sheet, so the next save leaves its record deleted.
        FpSpread1_Sheet1.Rows.Add(FpSpread1_Sheet1.RowCount, 1)
        Dim wKantenCd() As String = Nothing
        Dim wKantenNm() As String = Nothing
        SetKantenCombo(wKantenCd, wKantenNm)
        SetOtherRow(FpSpread1_Sheet1.RowCount - 1, 0, GetIchiritsuFlg(), wKantenCd, wKantenNm)
        _ExecFlg = True
    End Sub

    ''' <summary>
    ''' 選んだ行の上に空の自作単元の行を入れる（最下行の空き行を使う）。入れた行、入らなければ -1。
    ''' </summary>
    Private Function InsertRow() As Integer
        Dim intRow As Integer = FpSpread1.GetSelectRow
        ' Fails on header rows, and when the last row holds a unit name, because the last row is
        ' given up to keep the row count.
        If intRow <= ROW_Title2 Then Return -1
        Dim intLast As Integer = FpSpread1_Sheet1.RowCount - 1
        If Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intLast, COL_TangenNm).Text) Then Return -1

        FpSpread1.DoValidatingEvent()
        ' Removes the blank last row and inserts a row at the selection, pushing the selected row
        ' and those below it down one.
        FpSpread1_Sheet1.Rows.Remove(intLast, 1)
        FpSpread1_Sheet1.Rows.Add(intRow, 1)

        Dim wKantenCd() As String = Nothing
        Dim wKantenNm() As String = Nothing
        SetKantenCombo(wKantenCd, wKantenNm)
        ' The new row is drawn with term 0; its real term is set at save from the term row below
        ' it.
        SetNormalRow(intRow, 0, "1", ToID(単元区分.自作), GetIchiritsuFlg(), wKantenCd, wKantenNm)
        FpSpread1_Sheet1.Cells(intRow, COL_HoryuFlg).Value = False
        FpSpread1_Sheet1.Cells(intRow, COL_OmomiRitsu).Value = "100"
        FpSpread1_Sheet1.Cells(intRow, COL_TangenKbn).Value = ToID(単元区分.自作)
        FpSpread1_Sheet1.Cells(intRow, COL_JisakuFlg).Value = "1"
        FpSpread1_Sheet1.Cells(intRow, COL_CopyFlg).Value = "0"
        FpSpread1_Sheet1.Cells(intRow, COL_AddFlg).Value = "1"
        FpSpread1_Sheet1.Cells(intRow, COL_GakiRowFlg).Value = "0"
        FpSpread1.CustomSetActiveCell(intRow, COL_TangenNm)
        Return intRow
    End Function

    ''' <summary>
    ''' 2 つの行の中身（値・タグ・セル型・色）を入れ替える。
    ''' </summary>
    Private Sub SwapRow(ByVal intRow1 As Integer, ByVal intRow2 As Integer)
        ' Swaps value, tag, cell type, back color and lock for each column, so editable self-made
        ' rows and locked textbook rows keep their behaviour after moving.
        For intCol As Integer = 0 To FpSpread1_Sheet1.ColumnCount - 1
            Dim c1 As FarPoint.Win.Spread.Cell = FpSpread1_Sheet1.Cells(intRow1, intCol)
            Dim c2 As FarPoint.Win.Spread.Cell = FpSpread1_Sheet1.Cells(intRow2, intCol)
            Dim objValue As Object = c1.Value : c1.Value = c2.Value : c2.Value = objValue
            Dim objTag As Object = c1.Tag : c1.Tag = c2.Tag : c2.Tag = objTag
            Dim objType As FarPoint.Win.Spread.CellType.ICellType = c1.CellType : c1.CellType = c2.CellType : c2.CellType = objType
            Dim clrBack As Color = c1.BackColor : c1.BackColor = c2.BackColor : c2.BackColor = clrBack
            Dim blnLocked As Boolean = c1.Locked : c1.Locked = c2.Locked : c2.Locked = blnLocked
        Next
        ' Called for both rows after their colors have changed.
        FpSpread1.CustomSaveBackColorRow(intRow1)
        FpSpread1.CustomSaveBackColorRow(intRow2)
    End Sub
#End Region

#Region "スプレッドの行"
    ''' <summary>
    ''' 単元の行を消して見出しだけにする。
    ''' </summary>
    Private Sub ResetSpread()

        FpSpread1.EditModePermanent = True
        ' Leaves only the two header rows; freezing keeps them, and the columns up to the unit
        ' name, in view.
        FpSpread1_Sheet1.RowCount = ROW_Title2 + 1
        FpSpread1_Sheet1.FrozenRowCount = ROW_Title2 + 1
        FpSpread1_Sheet1.FrozenColumnCount = COL_TangenNm + 1

        ' 使わない観点の列は隠す
        Dim intKanten As Integer = G_SY.L_SY_KANTEN.FindTestKanten(G_SubjectCd).Count
        For f8 As Integer = 1 To 5
            ' Shows max(count, 1) groups, so at least one. Example: three test viewpoints show
            ' groups 1 to 3 and give groups 4 and 5 width 0.
            Dim blnVisible As Boolean = f8 <= Math.Max(intKanten, 1)
            FpSpread1_Sheet1.Columns(COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_KantenNm + 1).Width = If(blnVisible, SIZE_KantenNm, SIZE_Visible)
            FpSpread1_Sheet1.Columns(COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_Haiten + 1).Width = If(blnVisible, SIZE_Haiten, SIZE_Visible)
            FpSpread1_Sheet1.Columns(COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_HyokaA + 1).Width = If(blnVisible, SIZE_HyokaA, SIZE_Visible)
            FpSpread1_Sheet1.Columns(COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_HyokaB + 1).Width = If(blnVisible, SIZE_HyokaB, SIZE_Visible)
        Next

    End Sub

    ''' <summary>
    ''' 教科の観点（テストの観点）のコードと名前。先頭は空き。
    ''' </summary>
    Private Sub SetKantenCombo(ByRef wKantenCd() As String, ByRef wKantenNm() As String)
        ' Entry 0 is empty in both arrays so that a combo can be left blank; the two arrays stay
        ' index-aligned.
        Dim lstCd As New List(Of String) From {String.Empty}
        Dim lstNm As New List(Of String) From {String.Empty}
        For Each syKanten As SY_KANTEN In G_SY.L_SY_KANTEN.FindTestKanten(G_SubjectCd)
            lstCd.Add(syKanten.KantenCd.ToString())
            lstNm.Add(syKanten.KantenNm)
        Next
        wKantenCd = lstCd.ToArray()
        wKantenNm = lstNm.ToArray()
    End Sub

    ''' <summary>
    ''' 教科のテストの観点なら True（0 は空の観点）
    ''' </summary>
    Private Function KantenYuko(ByVal KantenCd As Integer) As Boolean
        ' 0 is never valid; any other code is valid only if it is one of the subject's test
        ' viewpoints.
        If KantenCd = 0 Then Return False
        For Each syKanten As SY_KANTEN In G_SY.L_SY_KANTEN.FindTestKanten(G_SubjectCd)
            If syKanten.KantenCd = KantenCd Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' 学期行（その上の単元の学期を閉じる行）
    ''' </summary>
    Private Sub SetGakiRow(ByVal intRow As Integer, ByVal intGaki As Integer, ByVal rcIchi As Integer, ByVal wKantenCd() As String, ByVal wKantenNm() As String)
        ' Every cell is cleared and given the term's color, so COL_GakiRowFlg and COL_Gaki must be
        ' set after this call. The name column then gets ▲ and the term name.
        For intCol As Integer = 0 To FpSpread1_Sheet1.ColumnCount - 1
            FpSpread1.CustomCellSetText(intRow, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
            FpSpread1_Sheet1.Cells(intRow, intCol).Value = String.Empty
            FpSpread1_Sheet1.Cells(intRow, intCol).BackColor = GetGakiColor(intGaki)
        Next
        FpSpread1_Sheet1.Cells(intRow, COL_TangenNm).Value = "▲" & G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, intGaki).NmGaki
    End Sub

    ''' <summary>
    ''' 単元の行。自作単元は名前と観点を入力でき、一律の基準（rcIchi 1）では A・B は入力しない。
    ''' </summary>
    Private Sub SetNormalRow(ByVal intRow As Integer, ByVal intGaki As Integer, ByVal strJisakuFlg As String, ByVal strTangenKbn As String, ByVal rcIchi As Integer, ByVal wKantenCd() As String, ByVal wKantenNm() As String)

        ' Only self-made rows get the editable name cell, the viewpoint combo and the Haiten cells
        ' in CLR_JisakuFlg. Textbook rows get plain text cells in the non-editable color.
        Dim blnJisaku As Boolean = (strJisakuFlg = "1")

        FpSpread1.CustomCellSetCheck(intRow, COL_HoryuFlg, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, False, True)
        FpSpread1_Sheet1.Cells(intRow, COL_HoryuFlg).BackColor = GetGakiColor(intGaki)
        FpSpread1.CustomCellSetText(intRow, COL_GakiDisp, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpread1_Sheet1.Cells(intRow, COL_GakiDisp).BackColor = GetGakiColor(intGaki)

        FpSpread1.CustomCellSetText(intRow, COL_TangenNm, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Hiragana, Not blnJisaku, blnJisaku, 60)
        FpSpread1_Sheet1.Cells(intRow, COL_TangenNm).BackColor = If(blnJisaku, CLR_JisakuFlg, ComShare.CS.clsCst.Color_編集不可)

        For f8 As Integer = 1 To 5
            Dim wC1 As Integer = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_KantenNm + 1
            Dim wC2 As Integer = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_Haiten + 1
            Dim wC3 As Integer = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_HyokaA + 1
            Dim wC4 As Integer = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_HyokaB + 1

            If blnJisaku Then
                FpSpread1.CustomCellSetCombo(intRow, wC1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, wKantenNm, wKantenCd, FarPoint.Win.Spread.CellType.EditorValue.ItemData, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, False, True)
            Else
                FpSpread1.CustomCellSetText(intRow, wC1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
            End If
            FpSpread1_Sheet1.Cells(intRow, wC1).BackColor = If(blnJisaku, CLR_JisakuFlg, ComShare.CS.clsCst.Color_編集不可)

            FpSpread1.CustomCellSetNumber(intRow, wC2, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, 0, 999, 0, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, Not blnJisaku, blnJisaku)
            FpSpread1_Sheet1.Cells(intRow, wC2).BackColor = If(blnJisaku, CLR_JisakuFlg, ComShare.CS.clsCst.Color_編集不可)

            ' When rcIchi is 1, the A and B cells take CLR_IchiritsuFlg and the opposite last
            ' flags; otherwise they have no back color.
            FpSpread1.CustomCellSetNumber(intRow, wC3, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, 0, 999, 0, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, rcIchi = 1, rcIchi <> 1)
            FpSpread1.CustomCellSetNumber(intRow, wC4, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, 0, 999, 0, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, rcIchi = 1, rcIchi <> 1)
            FpSpread1_Sheet1.Cells(intRow, wC3).BackColor = If(rcIchi = 1, CLR_IchiritsuFlg, Color.Empty)
            FpSpread1_Sheet1.Cells(intRow, wC4).BackColor = If(rcIchi = 1, CLR_IchiritsuFlg, Color.Empty)
        Next

        ' The weight cell is set up the same way on every unit row. The border spans HoryuFlg
        ' through the weight column.
        FpSpread1.CustomCellSetNumber(intRow, COL_OmomiRitsu, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, 0, 999, 0, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, False, True)

        FpSpread1.CustomCellSetLineOnly(intRow, COL_HoryuFlg, intRow, COL_OmomiRitsu, Color.Black, 1, True, True, True, True)

    End Sub

    ''' <summary>
    ''' 最下部の空き行（自作単元を入力できる）
    ''' </summary>
    Private Sub SetOtherRow(ByVal intRow As Integer, ByVal intGaki As Integer, ByVal rcIchi As Integer, ByVal wKantenCd() As String, ByVal wKantenNm() As String)
        ' Draws a self-made row, then clears its values from COL_GakiDisp on, leaving only the
        ' unit kind and a weight of 100 for the save.
        SetNormalRow(intRow, intGaki, "1", ToID(単元区分.自作), rcIchi, wKantenCd, wKantenNm)
        For intCol As Integer = COL_GakiDisp To FpSpread1_Sheet1.ColumnCount - 1
            FpSpread1_Sheet1.Cells(intRow, intCol).Value = String.Empty
        Next
        FpSpread1_Sheet1.Cells(intRow, COL_TangenKbn).Value = ToID(単元区分.自作)
        FpSpread1_Sheet1.Cells(intRow, COL_OmomiRitsu).Value = "100"
    End Sub

    ''' <summary>
    ''' Terms 1 to 3 have their own colors; 0 and any other value get CLR_Other.
    ''' </summary>
    Private Function GetGakiColor(ByVal Gaki As Integer) As Color
        Select Case Gaki
            Case 1
                Return CLR_Gaki1
            Case 2
                Return CLR_Gaki2
            Case 3
                Return CLR_Gaki3
            Case Else
                Return CLR_Other
        End Select
    End Function

    ''' <summary>
    ''' 学期制にない学期は 0
    ''' </summary>
    Private Function GetGakiseiGaki(ByVal Gaki As Integer) As Integer
        Dim NewGaki As Integer = Gaki
        ' A term missing from the term system comes back with Gaki -1 and is mapped to 0.
        If G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, Gaki).Gaki = -1 Then
            NewGaki = 0
        End If
        Return NewGaki
    End Function
#End Region

#Region "一律の評価基準"
    ''' <summary>
    ''' 教科の評価基準を一律（配点×率）で出すなら 1
    ''' </summary>
    Private Function GetIchiritsuFlg() As Integer
        ' Returns 1 if any live TC_SAIYO of the subject, in any term (-1), has IchiritsuFlg 1.
        For Each rcTC_SAIYO As TC_SAIYO In C_TCN.L_TC_SAIYO.FindList(-1, G_SubjectCd)
            If rcTC_SAIYO.DelFlg <> 1 AndAlso rcTC_SAIYO.IchiritsuFlg = 1 Then Return 1
        Next
        Return 0
    End Function

    ''' <summary>
    ''' 学期・観点のテストの A の率
    ''' </summary>
    Private Function GetRitsuA(ByVal Gaki As Integer, ByVal KantenCd As Integer) As Integer
        ' Reads RitsuA of the matching TC_SAIYOKANTEN, after passing the viewpoint through
        ' GetPKanten.
        Return C_TCN.L_TC_SAIYOKANTEN.FindData(Gaki, G_SubjectCd, 1, GetPKanten(KantenCd)).RitsuA
    End Function

    ''' <summary>
    ''' 学期・観点のテストの B の率
    ''' </summary>
    Private Function GetRitsuB(ByVal Gaki As Integer, ByVal KantenCd As Integer) As Integer
        Return C_TCN.L_TC_SAIYOKANTEN.FindData(Gaki, G_SubjectCd, 1, GetPKanten(KantenCd)).RitsuB
    End Function
#End Region

End Class
