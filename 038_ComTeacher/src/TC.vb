Imports ComLib.DB
Imports ComShare.CS

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生ごとのデータ。先生情報（M_SENSEI）と、学年によらない先生の一覧（クラス・担当教科・機能設定・
    ''' 既定値・予定など）を持つ。一覧は New と LoadData で、接続済みの prmDB から読む。
    ''' </summary>
    Public Class TC

#Region "Property"
        ''' <summary>先生情報</summary>
        Public Property D_TC_INFO As TC_INFO = Nothing
        ''' <summary>システムの一覧</summary>
        Public Property SY As TaldeLix.SY = Nothing

        ''' <summary>
        ''' Each list below is replaced as a whole by LoadData and stays Nothing until a constructor
        ''' has run.
        ''' </summary>
        Public Property L_TC_PRINT_DEFAULT As LIST_TC_PRINT_DEFAULT = Nothing
        Public Property L_TC_SENKA As LIST_TC_SENKA = Nothing
        Public Property L_TC_FNC As LIST_TC_FNC = Nothing
        Public Property L_TC_CLASS As LIST_TC_CLASS = Nothing
        Public Property L_TC_NEN As LIST_TC_NEN = Nothing
        Public Property L_TC_YOTEI As LIST_TC_YOTEI = Nothing
        Public Property L_TC_PERIOD As LIST_TC_PERIOD = Nothing
        Public Property L_TC_KOMOKU As LIST_TC_KOMOKU = Nothing
        Public Property L_TC_SYOSIKI As LIST_TC_SYOSIKI = Nothing
        Public Property L_TC_KANTEN_MINI As LIST_TC_KANTEN_MINI = Nothing
        Public Property L_TC_TANGEN_MINI As LIST_TC_TANGEN_MINI = Nothing
        Public Property L_TC_SAIYOKANTEN As LIST_TC_SAIYOKANTEN = Nothing
        Public Property L_TC_SINDAN_BUNMATSU As LIST_TC_SINDAN_BUNMATSU = Nothing
        Public Property L_TC_SYOSETSU_GAKUTORE As LIST_TC_SYOSETSU_GAKUTORE = Nothing
#End Region

#Region "構築"
        ''' <summary>
        ''' 先生IDの先生を読む。M_SENSEI にない先生（新規登録中）は先生IDだけの先生情報にする。
        ''' </summary>
        Public Sub New(ByVal prmDB As clsDB, ByVal prmSY As TaldeLix.SY, ByVal prmTeacherId As String)
            Try
                ' SY is stored before Reload because LoadData reads it when it sets the item
                ' defaults.
                SY = prmSY
                Call Reload(prmDB, prmTeacherId)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 読み込み済みの先生情報の先生を読む
        ''' </summary>
        Public Sub New(ByVal prmDB As clsDB, ByVal prmSY As TaldeLix.SY, ByVal prmTC_INFO As TC_INFO)
            Try
                SY = prmSY
                ' The given teacher information is used as it is; M_SENSEI is not read again for
                ' it.
                D_TC_INFO = prmTC_INFO
                Call LoadData(prmDB)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 先生情報と一覧を読み直す
        ''' </summary>
        Public Sub Reload(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            ' The lookup list is read only to find this one teacher. When no row exists, the found
            ' item has an empty TeacherId, and the ID is filled in below so that LoadData can
            ' still read the lists by ID.
            D_TC_INFO = New LIST_TC_INFO(prmDB, prmTeacherId).FindData(prmTeacherId)
            If String.IsNullOrEmpty(D_TC_INFO.TeacherId) Then
                D_TC_INFO.TeacherId = prmTeacherId
            End If
            Call LoadData(prmDB)
        End Sub

        ''' <summary>
        ''' 先生情報の先生の一覧を読み直す
        ''' </summary>
        Public Sub LoadData(ByVal prmDB As clsDB)
            ' Every list is keyed by the ID in D_TC_INFO, so D_TC_INFO must be set before this is
            ' called.
            Dim TeacherId As String = D_TC_INFO.TeacherId

            L_TC_PRINT_DEFAULT = New LIST_TC_PRINT_DEFAULT(prmDB, TeacherId)
            L_TC_SENKA = New LIST_TC_SENKA(prmDB, TeacherId, 0)
            L_TC_FNC = New LIST_TC_FNC(prmDB, TeacherId)
            L_TC_CLASS = New LIST_TC_CLASS(prmDB, TeacherId)
            L_TC_NEN = New LIST_TC_NEN(prmDB, TeacherId)
            L_TC_YOTEI = New LIST_TC_YOTEI(prmDB, TeacherId)
            L_TC_PERIOD = New LIST_TC_PERIOD(prmDB, TeacherId)
            L_TC_KOMOKU = New LIST_TC_KOMOKU(prmDB, TeacherId)
            ' Skipped when SY is Nothing, so a TC can be built without it; the item list then gets
            ' no defaults from it.
            If SY IsNot Nothing Then
                L_TC_KOMOKU.SetDefault(SY.L_SY_DEFAULT_KOMOKU)
            End If
            L_TC_SYOSIKI = New LIST_TC_SYOSIKI(prmDB, TeacherId)
            L_TC_TANGEN_MINI = New LIST_TC_TANGEN_MINI(prmDB, TeacherId)
            L_TC_KANTEN_MINI = New LIST_TC_KANTEN_MINI(prmDB, TeacherId)
            ' The unit and viewpoint lists refer to each other, so both are built before either
            ' link is set.
            L_TC_TANGEN_MINI.P_KANTEN_MINI = L_TC_KANTEN_MINI
            L_TC_KANTEN_MINI.P_TANGEN_MINI = L_TC_TANGEN_MINI
            L_TC_SAIYOKANTEN = New LIST_TC_SAIYOKANTEN(prmDB, TeacherId, -1)
            L_TC_SINDAN_BUNMATSU = New LIST_TC_SINDAN_BUNMATSU(prmDB, TeacherId, -1)
            L_TC_SYOSETSU_GAKUTORE = New LIST_TC_SYOSETSU_GAKUTORE(prmDB, TeacherId, -1)
        End Sub
#End Region

#Region "チェック"
        ''' <summary>
        ''' 今の学年(G_Nen)で教科を受け持つか（M_SENKA_TANTO に行があるか）
        ''' </summary>
        Public Function CheckSenkaSubject(ByVal prmSubjectCd As Integer) As Boolean
            ' Uses the global current grade G_Nen.
            Return CheckSenkaSubject(ComShare.GL.clsGlobal.G_Nen, prmSubjectCd)
        End Function

        ''' <summary>
        ''' 学年で教科を受け持つか（M_SENKA_TANTO に行があるか）
        ''' </summary>
        Public Function CheckSenkaSubject(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer) As Boolean
            ' The found item has an empty TeacherId when no row matches, so a non-empty ID means
            ' the teacher teaches the subject in that grade.
            Return Not String.IsNullOrEmpty(L_TC_SENKA.FindData(prmNen, prmSubjectCd).TeacherId)
        End Function

        ''' <summary>
        ''' どれかの学年で教科を受け持つか
        ''' </summary>
        Public Function CheckSenkaSubjectEx(ByVal prmSubjectCd As Integer) As Boolean
            ' Passes -1 as the grade and counts every matching row.
            Return L_TC_SENKA.FindList(-1, prmSubjectCd).Count > 0
        End Function

        ''' <summary>
        ''' 出欠の月（4月を1とする月番号）が、先生の学期制のどれかの学期の期間に入るか
        ''' </summary>
        Public Function SyuketsuMonthYuko(ByVal prmMonth As Integer) As Boolean
            ' Checks every term of the teacher's term system and stops at the first term whose
            ' start to end month range contains the month. For example, start 1 and end 4 contain
            ' month 3. With no terms the result is False.
            For Each SyGaki As TaldeLix.SY_GAKI In SY.L_SY_GAKI.FindList(D_TC_INFO.Gakisei)
                If D_TC_INFO.StartMonth(SyGaki.Gaki) <= prmMonth AndAlso prmMonth <= D_TC_INFO.EndMonth(SyGaki.Gaki) Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' テストの機能の認証が済んでいるか
        ''' </summary>
        Public Function CheckAuthenticationTest() As Boolean
            ' Reads only the first element of the global authentication flags.
            Return ComShare.GL.clsGlobal.G_Authentication(0)
        End Function

        ''' <summary>
        ''' 今年度の同じ学年に同じ組名のクラスがほかの先生にあるか（クラス区分 prmClassKbn は除く）
        ''' </summary>
        Public Shared Function ExistKumi(ByVal prmDB As clsDB, ByVal prmNen As Integer, ByVal prmKumi As String, _
                                         ByVal prmSubjectCd As Integer, ByVal prmClassKbn As Integer) As Boolean
            ' Excludes the logged-in teacher G_TeacherId, so the teacher's own classes never count
            ' as a clash.
            Return CountKumi(prmDB, prmNen, prmKumi, prmSubjectCd, prmClassKbn, ComShare.GL.clsGlobal.G_TeacherId) > 0
        End Function

        ''' <summary>
        ''' 今年度の同じ学年に同じ組名のクラスがあるか（新規登録用。クラス区分 prmClassKbn は除く）
        ''' </summary>
        Public Shared Function ExistKumiSinki(ByVal prmDB As clsDB, ByVal prmNen As Integer, ByVal prmKumi As String, _
                                              ByVal prmSubjectCd As Integer, ByVal prmClassKbn As Integer) As Boolean
            ' An empty exclusion ID adds no teacher condition, so classes of every teacher count,
            ' including the current one.
            Return CountKumi(prmDB, prmNen, prmKumi, prmSubjectCd, prmClassKbn, String.Empty) > 0
        End Function

        ''' <summary>
        ''' Counts M_CLASS rows of the current fiscal year with the same grade and group name and a
        ''' different class kind. A subject code of -1 drops the subject condition, and an empty ID
        ''' drops the teacher condition. For example, grade 2, group "1", kind 3 and subject -1
        ''' counts grade 2 group "1" rows whose ClassKbn is not 3.
        ''' </summary>
        Private Shared Function CountKumi(ByVal prmDB As clsDB, ByVal prmNen As Integer, ByVal prmKumi As String, _
                                          ByVal prmSubjectCd As Integer, ByVal prmClassKbn As Integer, ByVal prmExceptTeacherId As String) As Integer
            Dim SQL As New System.Text.StringBuilder
            Dim Values As New List(Of Object)
            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("     ClassId ")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     M_CLASS ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     Nendo = ? ")
            ' The ? placeholders are positional, so each value is added right after its own
            ' condition to keep the two in the same order.
            Values.Add(ComShare.GL.clsGlobal.G_Nendo)
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nen = ? ")
            Values.Add(prmNen)
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Kumi = ? ")
            Values.Add(prmKumi)
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     ClassKbn <> ? ")
            Values.Add(prmClassKbn)
            If prmSubjectCd <> -1 Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     SubjectCd = ? ")
                Values.Add(prmSubjectCd)
            End If
            If Not String.IsNullOrEmpty(prmExceptTeacherId) Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     TeacherId <> ? ")
                Values.Add(prmExceptTeacherId)
            End If
            Using dt As DataTable = prmDB.FillParams(SQL.ToString, Values.ToArray)
                Return dt.Rows.Count
            End Using
        End Function
#End Region

#Region "コンボボックス"
        ''' <summary>
        ''' [学年]コンボボックスに先生の受け持つ学年を入れる
        ''' </summary>
        Public Sub SetNenCombo(ByRef cmbObj As ComControl.ComClassicComboBox)
            Dim dt As New DataTable
            ' The grade number is used as both the value and the shown text.
            dt.Columns.Add("Nen", Type.GetType("System.String"))
            dt.Columns.Add("NenNm", Type.GetType("System.String"))
            For Each DAT As TC_NEN In L_TC_NEN.LIST
                Dim dr As DataRow = dt.NewRow
                dr("Nen") = DAT.Nen.ToString
                dr("NenNm") = DAT.Nen.ToString
                dt.Rows.Add(dr)
            Next
            cmbObj.CreateList(dt)
            cmbObj.ValueMember = "Nen"
            cmbObj.DisplayMember = "NenNm"
        End Sub

        ''' <summary>
        ''' [組]コンボボックスに学年・クラス区分のクラスを入れる（値はクラスID、表示は組）
        ''' </summary>
        Public Sub SetKumiCombo(ByVal prmClassKbn As String, ByVal prmNen As String, ByRef cmbObj As ComControl.ComClassicComboBox)
            Dim dt As New DataTable
            dt.Columns.Add("ClassId", Type.GetType("System.String"))
            dt.Columns.Add("Kumi", Type.GetType("System.String"))
            ' Kind and grade arrive as strings and are converted with gfncNullDefInt; -1 is passed
            ' as the first filter. The FindAll keeps only items that List.Contains finds in
            ' L_TC_CLASS.LIST itself.
            For Each DAT As TC_CLASS In L_TC_CLASS.FindList(-1, ComShare.clsUtil.gfncNullDefInt(prmClassKbn), ComShare.clsUtil.gfncNullDefInt(prmNen)).FindAll(AddressOf L_TC_CLASS.LIST.Contains)
                Dim dr As DataRow = dt.NewRow
                dr("ClassId") = DAT.ClassId
                dr("Kumi") = DAT.Kumi
                dt.Rows.Add(dr)
            Next
            cmbObj.CreateList(dt)
            cmbObj.ValueMember = "ClassId"
            cmbObj.DisplayMember = "Kumi"
        End Sub

        ''' <summary>
        ''' [教科]コンボボックスに国語・算数を入れる
        ''' </summary>
        Public Sub Set2SubjectCombo(ByRef cmbObj As ComControl.ComClassicComboBox)
            ' The array order sets the order of the entries in the combo box.
            Call SetSubjectCombo(cmbObj, {clsCst.教科コード.国語, clsCst.教科コード.算数})
        End Sub

        ''' <summary>
        ''' [教科]コンボボックスに国語・社会・算数・理科を入れる
        ''' </summary>
        Public Sub Set4SubjectCombo(ByRef cmbObj As ComControl.ComClassicComboBox)
            Call SetSubjectCombo(cmbObj, {clsCst.教科コード.国語, clsCst.教科コード.社会, clsCst.教科コード.算数, clsCst.教科コード.理科})
        End Sub

        Private Sub SetSubjectCombo(ByVal cmbObj As ComControl.ComClassicComboBox, ByVal prmSubject As clsCst.教科コード())
            Dim dt As New DataTable
            dt.Columns.Add("SubjectCd", Type.GetType("System.String"))
            dt.Columns.Add("SubjectNm", Type.GetType("System.String"))
            For Each Subject As clsCst.教科コード In prmSubject
                ' The code string from ToID is the combo box value. It is converted back with CInt
                ' to look up the name, so SY must be set.
                Dim SubjectCd As String = ComShare.CS.InputCharTypeExtend.ToID(Subject)
                Dim dr As DataRow = dt.NewRow
                dr("SubjectCd") = SubjectCd
                dr("SubjectNm") = SY.L_SY_SUBJECT.FindData(CInt(SubjectCd)).SubjectNm
                dt.Rows.Add(dr)
            Next
            cmbObj.CreateList(dt)
            cmbObj.ValueMember = "SubjectCd"
            cmbObj.DisplayMember = "SubjectNm"
        End Sub

        ''' <summary>
        ''' [学級活動]コンボボックス。入力された値が選択肢になければ選択肢に加え、選択肢を入れ直す。
        ''' </summary>
        Public Sub SetGkatsuCombo(ByVal cmbObj As ComboBox, ByVal prmValue As String)
            Call SetKomokuCombo(cmbObj, prmValue, "Gkatsu")
        End Sub

        ''' <summary>
        ''' [児童会活動]コンボボックス
        ''' </summary>
        Public Sub SetJkatsuCombo(ByVal cmbObj As ComboBox, ByVal prmValue As String)
            Call SetKomokuCombo(cmbObj, prmValue, "Jkatsu")
        End Sub

        ''' <summary>
        ''' [クラブ活動]コンボボックス
        ''' </summary>
        Public Sub SetCkatsuCombo(ByVal cmbObj As ComboBox, ByVal prmValue As String)
            Call SetKomokuCombo(cmbObj, prmValue, "Ckatsu")
        End Sub

        ''' <summary>
        ''' [学校行事]コンボボックス
        ''' </summary>
        Public Sub SetGyojiCombo(ByVal cmbObj As ComboBox, ByVal prmValue As String)
            Call SetKomokuCombo(cmbObj, prmValue, "Gyoji")
        End Sub

        Private Sub SetKomokuCombo(ByVal cmbObj As ComboBox, ByVal prmValue As String, ByVal prmKomoku As String)
            ' The entered value is added before the items are read, so it can appear among the
            ' choices.
            L_TC_KOMOKU.AddItem(prmKomoku, prmValue)
            ' The items are cleared and refilled on each call. Text is set last so the entered
            ' value stays shown after the refill.
            cmbObj.Items.Clear()
            For Each Value As String In L_TC_KOMOKU.GetItems(prmKomoku)
                cmbObj.Items.Add(Value)
            Next
            cmbObj.Text = prmValue
        End Sub
#End Region

#Region "テストデータの自動作成"
        ''' <summary>
        ''' 採用したテスト（TCN の L_TC_SAIYO）の単元のうち、先生の単元にないものを教科書の単元（固定DB）から作り、
        ''' 観点と配点も写して保存する。prmDB は接続済みであること。
        ''' </summary>
        Public Sub AutoCreateTestData(ByVal prmDB As clsDB, ByVal prmSY As TaldeLix.SY, ByVal prmTCN As TCN)
            ' A separate connection to the fixed database reads all three lists. The Finally
            ' closes it even when a read fails, before anything is written through prmDB.
            Dim FixDB As New clsDB
            Dim L_FX_PAGE As ComTangen.LIST_FX_PAGE
            Dim L_FX_TANGEN As ComTangen.LIST_FX_TANGEN
            Dim L_FX_KANTEN As ComTangen.LIST_FX_KANTEN
            FixDB.Connect(ComShare.GL.Path.P_FixPass, False)
            Try
                L_FX_PAGE = New ComTangen.LIST_FX_PAGE(FixDB)
                L_FX_TANGEN = New ComTangen.LIST_FX_TANGEN(FixDB)
                L_FX_KANTEN = New ComTangen.LIST_FX_KANTEN(FixDB)
            Finally
                FixDB.DisConnect(True)
            End Try

            ' The current fiscal year selects both the fixed pages and the fixed units.
            Dim Nendo As Integer = ComShare.GL.clsGlobal.G_Nendo
            For Each Saiyo As TC_SAIYO In prmTCN.L_TC_SAIYO.LIST
                ' Adopted tests with no test code, or marked deleted, add nothing.
                If String.IsNullOrEmpty(Saiyo.TestCd) OrElse Saiyo.DelFlg = 1 Then Continue For
                ' Each page of the test in this year names one unit code.
                For Each Page As ComTangen.FX_PAGE In L_FX_PAGE.FindList(Nendo, Saiyo.TestCd)
                    ' Skips the unit when the teacher's unit list, searched with -1 as the term,
                    ' already returns a row with a teacher ID for this subject and unit code. The
                    ' teacher's own units are therefore never overwritten.
                    If Not String.IsNullOrEmpty(prmTCN.L_TC_TANGEN.FindData(-1, Saiyo.SubjectCd, Page.TangenCd).TeacherId) Then Continue For
                    Dim FxTangen As ComTangen.FX_TANGEN = L_FX_TANGEN.FindData(Nendo, Page.TangenCd)
                    ' An empty TangenCd means the fixed database has no such unit, so nothing can
                    ' be copied.
                    If String.IsNullOrEmpty(FxTangen.TangenCd) Then Continue For

                    ' Grade, term, subject and teacher come from the adopted test; the name, kind,
                    ' aim and attitude flag come from the fixed unit. The page's RenNo becomes the
                    ' sort order, and JisakuFlg 0 marks the unit as not self-made.
                    Dim Tangen As New TC_TANGEN
                    Tangen.TeacherId = Saiyo.TeacherId
                    Tangen.Nen = Saiyo.Nen
                    Tangen.Gaki = Saiyo.Gaki
                    Tangen.SubjectCd = Saiyo.SubjectCd
                    Tangen.TangenCd = FxTangen.TangenCd
                    Tangen.TangenNm = FxTangen.TangenNm
                    Tangen.TangenKbn = FxTangen.TangenKbn
                    Tangen.JisakuFlg = 0
                    Tangen.Nerai = FxTangen.Nerai
                    Tangen.TaidoFlg = FxTangen.TaidoFlg
                    Tangen.Sort = Page.RenNo
                    ' Only the in-memory list changes here. Nothing reaches the database until the
                    ' transaction below.
                    prmTCN.L_TC_TANGEN.SetData(Tangen)

                    ' Copies every viewpoint of the fixed unit with its order, codes, points and
                    ' A/B levels. Its keys come from the new unit.
                    For Each FxKanten As ComTangen.FX_KANTEN In L_FX_KANTEN.FindList(Nendo, FxTangen.TangenCd)
                        Dim Kanten As New TC_KANTEN
                        Kanten.TeacherId = Tangen.TeacherId
                        Kanten.Nen = Tangen.Nen
                        Kanten.Gaki = Tangen.Gaki
                        Kanten.SubjectCd = Tangen.SubjectCd
                        Kanten.TangenCd = Tangen.TangenCd
                        Kanten.TangenKbn = Tangen.TangenKbn
                        Kanten.Nyujun = FxKanten.Nyujun
                        Kanten.PKantenCd = FxKanten.PKantenCd
                        Kanten.CKantenCd = FxKanten.CKantenCd
                        Kanten.Haiten = FxKanten.Haiten
                        Kanten.HyokaA = FxKanten.HyokaA
                        Kanten.HyokaB = FxKanten.HyokaB
                        prmTCN.L_TC_KANTEN.SetData(Kanten)
                    Next
                Next
            Next

            ' The unit and viewpoint tables are saved in one transaction. On any error both are
            ' rolled back and the exception is rethrown.
            prmDB.BeginTransaction()
            Try
                prmTCN.L_TC_TANGEN.updateM_TANGEN()
                prmTCN.L_TC_KANTEN.updateM_KANTEN()
                prmDB.Commit()
            Catch ex As Exception
                prmDB.RollBack()
                Throw
            End Try
        End Sub
#End Region

    End Class

End Namespace
