' Lets the user either write the current teacher's textbook and unit settings into a new
' standalone database file, or read such settings into the lists held by C_TCN and C_CL from an
' exported file or from another teacher's records in the original database. F_SetteiHozon_Shown
' fills the term checkboxes, the subject combo and the source-teacher combo. OnOkButton runs
' DataExport, or CheckRead followed by DataImport. For file sources, CheckImportDB relies on the
' M_EXPORT_TEST table that CreateTableM_EXPORT_TEST writes during export. Export and import both
' read C_TCN, and import also reads C_CL and F_TEST/F_ID/F_COMMENT, so the caller sets these
' before OK is pressed.
Imports ComDB
Imports ComLib
Imports ComShare
Imports ComShare.clsUtil
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.GL
Imports ComShare.MS
Imports ComDB.Common
Imports ComLib.DB
Imports ComTeacher
Imports ComTeacher.Common
Imports TaldeLix
Imports ComClass
Imports ComTangen

Public Class F_SetteiHozon
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>
    ''' 書き出しファイル名(テスト)
    ''' </summary>
    Private Const NEW_SDF_NAME As String = "{0}年{1}先生教科書設定データ.db"

    ''' <summary>
    ''' Source of every setting list written by DataExport, and the target that DataImport marks for
    ''' deletion, refills and saves.
    ''' </summary>
    Public Property C_TCN As TCN = Nothing
    ''' <summary>
    ''' Used by DataImport only, for its L_JD_SINDAN_TAN list, which gets deletions per checked term
    ''' and is saved in the import transaction.
    ''' </summary>
    Public Property C_CL As CL = Nothing
    ''' <summary>
    ''' F_TEST, F_ID and F_COMMENT are never read here except to be passed unchanged to
    ''' L_TC_SINDAN_KAN.SetDefault during import.
    ''' </summary>
    Public Property F_TEST As LIST_FX_TEST = Nothing
    Public Property F_ID As LIST_FX_SINDAN_KAN_ID = Nothing
    Public Property F_COMMENT As LIST_FX_SINDAN_KAN_COMENT = Nothing

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub


    ''' <summary>
    ''' Runs on each showing. It builds all three selectors from global state and opens the original
    ''' database only while it lists the candidate source teachers.
    ''' </summary>
    Private Sub F_SetteiHozon_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' All three term boxes start hidden, and only the terms returned for the current Gakisei
        ' are shown and pre-checked, so a two-term setup leaves chkGaki3 hidden and unchecked.
        Me.chkGaki1.Visible = False
        Me.chkGaki2.Visible = False
        Me.chkGaki3.Visible = False
        For Each sdGaki As SY_GAKI In DBGlobal.G_SY.L_SY_GAKI.FindList(DBGlobal.G_TC.D_TC_INFO.Gakisei)

            Select Case sdGaki.Gaki

                Case 1
                    Me.chkGaki1.Visible = True
                    Me.chkGaki1.Text = sdGaki.NmGaki
                    Me.chkGaki1.Checked = True

                Case 2
                    Me.chkGaki2.Visible = True
                    Me.chkGaki2.Text = sdGaki.NmGaki
                    Me.chkGaki2.Checked = True

                Case 3
                    Me.chkGaki3.Visible = True
                    Me.chkGaki3.Text = sdGaki.NmGaki
                    Me.chkGaki3.Checked = True

            End Select

        Next

        ' Teachers not of the 専科 kind get a pseudo subject with SubjectCd -1 as the first entry.
        ' CheckRead and DataImport treat -1 as "all subjects", so 専科 teachers can only pick single
        ' subjects.
        If clsGlobal.G_TeacherKbn.ToString <> CS.ToID(先生区分.専科) Then
            Dim sdSubject As New SY_SUBJECT
            sdSubject.SubjectCd = -1
            sdSubject.SubjectNm = "全教科"
            Me.cmbSubjectCd.Items.Add(sdSubject)
        End If




        For Each sdSubject As SY_SUBJECT In DBGlobal.G_SY.L_SY_SUBJECT.LIST

            ' A subject code above 9 is listed only when it equals the 特活 ID. Every other code
            ' above 9 is dropped.
            If sdSubject.SubjectCd > 9 Then
                If sdSubject.SubjectCd.ToString <> CS.ToID(教科コード.特活) Then
                    Continue For
                End If
            End If

            ' Subjects not in use for the current Nen are skipped here, and the same check guards
            ' every subject loop in export and import.
            If clsUtil.CheckUseSubject(GL.clsGlobal.G_Nen, sdSubject.SubjectCd) = False Then
                Continue For
            End If

            '専科の場合
            If clsGlobal.G_TeacherKbn.ToString = CS.ToID(先生区分.専科) Then
                ' A 専科 teacher sees only the subjects that CheckSenkaSubject accepts for the
                ' current Nen.
                If DBGlobal.G_TC.CheckSenkaSubject(clsGlobal.G_Nen, sdSubject.SubjectCd) = False Then
                    Continue For
                End If
            End If

            'コンボボックスに設定
            Me.cmbSubjectCd.Items.Add(sdSubject)

        Next
        ' Selects the first entry, which is the -1 all-subjects item whenever the teacher is not
        ' 専科.
        Me.cmbSubjectCd.SelectedIndex = 0

        ' Sentinel source entry whose TeacherId is empty. CheckRead, DataImport and CheckImportDB
        ' all branch on an empty TeacherId to mean "read from an exported file".
        Dim loginTan1 As New TaldeLix.SY_LOGIN
        loginTan1.TeacherId = String.Empty
        loginTan1.TeacherNm = "書き出したファイルを読み込む"
        Me.cmbTeacherId.Items.Add(loginTan1)
        Try
            ' The teacher list is read from P_ORIGINALDB rather than the default connection. The
            ' Finally block disconnects even if a reload or query throws.
            DBGlobal.G_DB.Connect(GL.Path.P_ORIGINALDB, False)

            '担当情報を取得する
            DBGlobal.G_SY.L_SY_LOGIN.Reload()

            ' A 担当 teacher is offered only if it is not the current teacher, has the current Nen,
            ' and has at least one adopted record in some in-use subject with a code of 9 or less.
            For Each sdLoginTan As SY_LOGIN In DBGlobal.G_SY.L_SY_LOGIN.LIST_TAN
                If GL.clsGlobal.G_TeacherId = sdLoginTan.TeacherId Then
                    '自端末の先生なら次へ
                    Continue For
                End If
                If GL.clsGlobal.G_Nen <> sdLoginTan.Nen Then
                    '現在の年とは異なる場合は次へ
                    Continue For
                End If

                Dim useFlg As Boolean = False
                For Each sdSubject As SY_SUBJECT In DBGlobal.G_SY.L_SY_SUBJECT.LIST
                    If sdSubject.SubjectCd > 9 Then
                        Continue For
                    End If

                    If clsUtil.CheckUseSubject(GL.clsGlobal.G_Nen, sdSubject.SubjectCd) = False Then
                        Continue For
                    End If

                    ' A new LIST_TC_SAIYO is built per subject, inside the loop. The -1 sits where
                    ' CheckRead passes a term number 1 to 3. The loop stops at the first subject
                    ' with rows.
                    Dim saiyo As New LIST_TC_SAIYO(DBGlobal.G_DB, sdLoginTan.TeacherId, GL.clsGlobal.G_Nen)
                    If saiyo.FindList(-1, sdSubject.SubjectCd).Count > 0 Then
                        useFlg = True
                        Exit For
                    End If
                Next
                If useFlg = False Then
                    Continue For
                End If

                Me.cmbTeacherId.Items.Add(sdLoginTan)

            Next

            '各クラス先生を取得する
            For Each sdLoginClass As SY_LOGIN In DBGlobal.G_SY.L_SY_LOGIN.LIST_SENKA
                If GL.clsGlobal.G_TeacherId = sdLoginClass.TeacherId Then
                    '自端末の先生なら次へ
                    Continue For
                End If
                Dim lstClass As LIST_TC_CLASS
                lstClass = New LIST_TC_CLASS(DBGlobal.G_DB, sdLoginClass.TeacherId)
                ' A zero count from this class-record lookup excludes the teacher.
                If lstClass.FindList(CS.ToID(先生区分.専科), CS.ToID(クラス区分.クラス), GL.clsGlobal.G_Nen).Count = 0 Then
                    '先生区分がクラスでない場合は次へ
                    Continue For
                End If
                Dim useFlg As Boolean = False
                For Each sdSubject As SY_SUBJECT In DBGlobal.G_SY.L_SY_SUBJECT.LIST
                    If sdSubject.SubjectCd > 9 Then
                        Continue For
                    End If

                    If clsUtil.CheckUseSubject(GL.clsGlobal.G_Nen, sdSubject.SubjectCd) = False Then
                        Continue For
                    End If

                    ' The subject filter uses DBGlobal.G_TC, the current teacher's data, not the
                    ' candidate's, so only subjects shared with the current teacher's 専科
                    ' assignment count.
                    If DBGlobal.G_TC.CheckSenkaSubject(clsGlobal.G_Nen, sdSubject.SubjectCd) = False Then
                        Continue For
                    End If

                    Dim saiyo As New LIST_TC_SAIYO(DBGlobal.G_DB, sdLoginClass.TeacherId, GL.clsGlobal.G_Nen)
                    If saiyo.FindList(-1, sdSubject.SubjectCd).Count > 0 Then
                        useFlg = True
                        Exit For
                    End If
                Next
                If useFlg = False Then
                    Continue For
                End If
                '追加済みの場合は次へ
                Dim existFlg As Boolean = False
                ' A teacher can appear in both login lists, so TeacherId is compared against every
                ' combo item before adding. The cast holds because only SY_LOGIN objects are ever
                ' added.
                For Each sdItem As Object In Me.cmbTeacherId.Items
                    If CType(sdItem, SY_LOGIN).TeacherId = sdLoginClass.TeacherId Then
                        existFlg = True
                        Exit For
                    End If
                Next
                If existFlg = True Then
                    Continue For
                End If
                'クラス先生を追加する
                Me.cmbTeacherId.Items.Add(sdLoginClass)

            Next

        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try
        ' The file sentinel is preselected, so reading defaults to an exported file until another
        ' teacher is chosen.
        Me.cmbTeacherId.SelectedItem = loginTan1

        ' The read options stay disabled until the read radio button is chosen through
        ' rdbWriteRead_CheckedChanged.
        Me.pnlRead.Enabled = False

    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. The panel state is derived from rdbWrite alone, so it
    ''' is the same whichever button raised the event.
    ''' </summary>
    Private Sub rdbWriteRead_CheckedChanged(sender As Object, e As EventArgs) Handles rdbWrite.CheckedChanged, rdbRead.CheckedChanged
        If Me.rdbWrite.Checked = True Then
            Me.pnlRead.Enabled = False
        Else
            Me.pnlRead.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False keeps the dialog open after a failed check, a cancelled file dialog or a
    ''' declined confirmation. Export closes with Cancel and import with OK, so the caller can tell
    ''' when its in-memory settings were replaced.
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        If Me.rdbWrite.Checked = True Then

            If DataExport() = False Then
                Return False
            End If

            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else

            ' CheckRead runs before any file is chosen or source opened, so term, subject and
            ' overwrite problems are reported first.
            If CheckRead() = False Then
                Return False
            End If

            If DataImport() = False Then
                Return False
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Function

    ''' <summary>
    ''' データの書き出し
    ''' </summary>
    Private Function DataExport() As Boolean

        'データファイル作成時、ファイル名の初期値を設定する
        Dim newFile As String = String.Format(NEW_SDF_NAME, GL.clsGlobal.G_Nen.ToString, DBGlobal.G_TC.D_TC_INFO.TeacherNm)

        'フォルダ参照ダイアログ
        Dim directory As String = clsUtil.SDFSaveDialog(Me, newFile, "保存先を指定してください")

        ' An empty path ends export with False before any database is created.
        If String.IsNullOrEmpty(directory) = True Then
            Return False
        End If

        'DBをコピー
        If clsDB.CreateDataBase(directory) = False Then
            'メッセージ表示
            clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.データ書き出しエラー)
            ' A failed CreateDataBase shows the write error and returns before any connection is
            ' opened.
            Return False
        End If


        ' The target file gets its own clsDB instance. G_DB stays the source, and both are
        ' connected at once.
        Dim saveDBExport As New clsDB
        Try
            DBGlobal.G_DB.Connect()

            'コピー先を開く
            saveDBExport.Connect(directory, False)

            ' The transaction covers only the target file. On any error it is rolled back and the
            ' exception rethrown, and the outer Finally still disconnects both databases.
            Try

                saveDBExport.BeginTransaction()
                ' The marker table is written first and inside the transaction, so a failed export
                ' cannot leave a file that CheckImportDB would accept.
                Me.CreateTableM_EXPORT_TEST(saveDBExport)

                'テーブル作成
                clsDB.CreateTable(DBGlobal.G_DB, saveDBExport, "M_SENSEI")
                ' Each named table is created in saveDBExport with G_DB passed as the first
                ' argument. These calls must precede the update calls below that write into those
                ' tables.
                clsDB.CreateTable(DBGlobal.G_DB, saveDBExport, "M_SENKA_TANTO")
                clsDB.CreateTable(DBGlobal.G_DB, saveDBExport, "M_SAIYO")
                clsDB.CreateTable(DBGlobal.G_DB, saveDBExport, "M_SAIYO_KANTEN")
                clsDB.CreateTable(DBGlobal.G_DB, saveDBExport, "M_TANGEN")
                clsDB.CreateTable(DBGlobal.G_DB, saveDBExport, "M_TANGEN_SYO")
                clsDB.CreateTable(DBGlobal.G_DB, saveDBExport, "M_KANTEN")
                clsDB.CreateTable(DBGlobal.G_DB, saveDBExport, "M_TANGEN_HOJO")

                ' AddFlg is set to 1 before every update call aimed at saveDBExport, here and in
                ' each loop below.
                DBGlobal.G_TC.D_TC_INFO.AddFlg = 1
                DBGlobal.G_TC.D_TC_INFO.updateM_SENSEI(saveDBExport)


                ' All current 専科 assignments, fetched with -1 for both filters, are copied into a
                ' fresh list bound to the target connection, so updateM_SENKA_TANTO writes them
                ' there.
                Dim senkaList As List(Of TC_SENKA) = DBGlobal.G_TC.L_TC_SENKA.FindList(-1, -1)


                Dim updSenkaList As New LIST_TC_SENKA(saveDBExport, GL.clsGlobal.G_TeacherId, 0)

                For Each senka In senkaList
                    updSenkaList.LIST.Add(senka)
                Next

                updSenkaList.updateM_SENKA_TANTO()


                '採用教科
                Dim saiyoList As List(Of TC_SAIYO) = Me.C_TCN.L_TC_SAIYO.FindList(-1)
                ' Adopted subjects, adopted viewpoints, units and judgement viewpoints skip
                ' subjects not in use for the current Nen and rows with DelFlg 1.
                For Each dat As TC_SAIYO In saiyoList
                    If clsUtil.CheckUseSubject(GL.clsGlobal.G_Nen, dat.SubjectCd) = False Then
                        Continue For
                    End If
                    If dat.DelFlg = 1 Then
                        Continue For
                    End If
                    dat.AddFlg = 1
                    dat.updateM_SAIYO(saveDBExport)
                Next

                '採用観点
                Dim saiyoKantenList As List(Of TC_SAIYOKANTEN) = Me.C_TCN.L_TC_SAIYOKANTEN.FindList(-1, -1)
                For Each dat As TC_SAIYOKANTEN In saiyoKantenList
                    If clsUtil.CheckUseSubject(GL.clsGlobal.G_Nen, dat.SubjectCd) = False Then
                        Continue For
                    End If
                    If dat.DelFlg = 1 Then
                        Continue For
                    End If
                    dat.AddFlg = 1
                    dat.updateM_SAIYO_KANTEN(saveDBExport)
                Next

                '単元
                Dim tangenList As List(Of TC_TANGEN) = Me.C_TCN.L_TC_TANGEN.FindList(-1)
                For Each dat As TC_TANGEN In tangenList
                    If clsUtil.CheckUseSubject(GL.clsGlobal.G_Nen, dat.SubjectCd) = False Then
                        Continue For
                    End If
                    If dat.DelFlg = 1 Then
                        Continue For
                    End If
                    dat.AddFlg = 1
                    dat.updateM_TANGEN(saveDBExport)
                Next

                '判断観点
                Dim sindanKanList As List(Of TC_KANTEN) = Me.C_TCN.L_TC_KANTEN.FindList(-1)
                For Each dat As TC_KANTEN In sindanKanList
                    If clsUtil.CheckUseSubject(GL.clsGlobal.G_Nen, dat.SubjectCd) = False Then
                        Continue For
                    End If
                    If dat.DelFlg = 1 Then
                        Continue For
                    End If
                    dat.AddFlg = 1
                    dat.updateM_KANTEN(saveDBExport)
                Next

                '小単元
                Dim tangenSyoList As List(Of TC_TANGEN_SYO) = Me.C_TCN.L_TC_TANGEN_SYO.FindList(-1)
                ' Unlike the four loops above, small units and unit aids check only subject use,
                ' not DelFlg, before being written.
                For Each dat As TC_TANGEN_SYO In tangenSyoList
                    If clsUtil.CheckUseSubject(GL.clsGlobal.G_Nen, dat.SubjectCd) = False Then
                        Continue For
                    End If
                    dat.AddFlg = 1
                    dat.updateM_TANGEN_SYO(saveDBExport)
                Next

                '単元補助
                Dim tangenHojoList As List(Of TC_TANGEN_HOJO) = Me.C_TCN.L_TC_TANGEN_HOJO.FindList(-1)
                For Each dat As TC_TANGEN_HOJO In tangenHojoList
                    If clsUtil.CheckUseSubject(GL.clsGlobal.G_Nen, dat.SubjectCd) = False Then
                        Continue For
                    End If
                    dat.AddFlg = 1
                    dat.updateM_TANGEN_HOJO(saveDBExport)
                Next


                ' Commit runs only after every table has been written without an exception.
                saveDBExport.Commit()

            Catch ex As Exception
                saveDBExport.RollBack()
                Throw
            End Try

        Finally
            ' Both connections are closed whether export succeeded or threw.
            saveDBExport.DisConnect(True)
            DBGlobal.G_DB.DisConnect(True)
        End Try


        ' The success message appears only after both connections are closed.
        clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.オペレーション結果, "データの書き出し")

        Return True
    End Function

    ''' <summary>
    ''' データの読み込み
    ''' </summary>
    Private Function DataImport() As Boolean
        ' Bounds the term loops below. Term k is read from gakiFlg(k - 1), so term 1 maps to
        ' chkGaki1.
        Const GAKI_COUNT As Integer = 3
        Dim gakiFlg As Boolean() = {Me.chkGaki1.Checked, Me.chkGaki2.Checked, Me.chkGaki3.Checked}
        Dim strFile As String = String.Empty
        Dim sdSubject As SY_SUBJECT = Me.cmbSubjectCd.SelectedItem
        ' An empty TeacherId means the file sentinel was chosen, which triggers the open dialog
        ' and the file-only checks.
        Dim sdLogin As SY_LOGIN = Me.cmbTeacherId.SelectedItem

        If String.IsNullOrEmpty(sdLogin.TeacherId) Then

            'ファイルを選択
            strFile = clsUtil.SDFOpenDialog(Me, "読込むファイルを指定してください", False)

            If String.IsNullOrEmpty(strFile) = True Then
                Return False
            End If

        End If

        'DBをチェックする
        If String.IsNullOrEmpty(sdLogin.TeacherId) Then
            ' CheckDB compares the chosen file with the current database. Either "newer" result
            ' rejects the file as belonging to another year.
            Dim checkDBValue As clsDB.チェック結果 = DBGlobal.G_DB.CheckDB(strFile)

            Select Case checkDBValue
                Case clsDB.チェック結果.左が新しい, clsDB.チェック結果.右が新しい
                    '年度が異なる場合
                    clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.年度の異なるDB, GL.clsGlobal.G_Nendo.ToString, GL.clsGlobal.G_Nendo.ToString)
                    Return False
            End Select
        End If

        ' Without 三学期, term 3 is forced off even if chkGaki3 was checked, so no index-2 data is
        ' touched.
        If DBGlobal.G_TC.D_TC_INFO.Gakisei <> CS.ToID(学期制.三学期) Then
            gakiFlg(2) = False
        End If

        Dim saveDBImport As clsDB
        ' There are three possible sources. A file gets its own connection and is validated first.
        ' Another teacher under LAN DB with local copy mode gets a separate connection to
        ' P_ORIGINALDB. Otherwise G_DB itself serves as the source.
        If String.IsNullOrEmpty(sdLogin.TeacherId) Then
            saveDBImport = New clsDB
            saveDBImport.Connect(strFile, False)
            If CheckImportDB(saveDBImport) = False Then
                ' The file connection is closed here because the Try/Finally below has not yet
                ' started.
                saveDBImport.DisConnect(True)
                Return False
            End If

        Else

            If GL.Path.P_LanDBFlg = True AndAlso GL.clsGlobal.G_LocalCopyMode = True Then

                saveDBImport = New clsDB
                saveDBImport.Connect(GL.Path.P_ORIGINALDB, False)

            Else

                ' When the source is G_DB, the lists below read through the connection opened just
                ' after this. The Finally compares references so that G_DB is not disconnected
                ' twice.
                saveDBImport = DBGlobal.G_DB

            End If
        End If


        ' Set when any unit-aid import returns True. It switches the final message to
        ' 補助単元対象学期成績あり.
        Dim Amsg_flg As Boolean = False ' メッセージﾌﾗｸﾞ
        Try
            'DBに接続
            DBGlobal.G_DB.Connect()

            '教科毎に読み込む
            Dim lstSaiyo As New LIST_TC_SAIYO(saveDBImport, sdLogin.TeacherId, GL.clsGlobal.G_Nen)
            ' All source lists are filtered by sdLogin.TeacherId, which is empty for a file
            ' source, and by the current Nen. They are built after G_DB.Connect.
            Dim lstSaiyoKanten As New LIST_TC_SAIYOKANTEN(saveDBImport, sdLogin.TeacherId, GL.clsGlobal.G_Nen)
            Dim lstTangen As New LIST_TC_TANGEN(saveDBImport, sdLogin.TeacherId, GL.clsGlobal.G_Nen, True)
            Dim lstSindanKan As New LIST_TC_KANTEN(saveDBImport, sdLogin.TeacherId, GL.clsGlobal.G_Nen)
            Dim lstTangenSyo As New LIST_TC_TANGEN_SYO(saveDBImport, sdLogin.TeacherId, GL.clsGlobal.G_Nen)
            Dim lstTangenHojo As New LIST_TC_TANGEN_HOJO(saveDBImport, Me.C_TCN, sdLogin.TeacherId, GL.clsGlobal.G_Nen)

            ' First pass: the current settings of every chosen subject are flagged for deletion in
            ' the checked terms before any source data is merged in the second pass.
            For Each subject As SY_SUBJECT In DBGlobal.G_SY.L_SY_SUBJECT.LIST

                If clsUtil.CheckUseSubject(GL.clsGlobal.G_Nen, subject.SubjectCd) = False Then
                    Continue For
                End If

                '教科選択で選択できるのはその教科と全科目のみ
                If subject.SubjectCd <> sdSubject.SubjectCd Then
                    ' With -1 selected, every in-use subject passes. With code 2 selected, subject
                    ' 1 fails because 1 is not 2 and the selection is not -1.
                    If sdSubject.SubjectCd <> -1 Then
                        Continue For
                    End If
                End If

                If clsGlobal.G_TeacherKbn.ToString = CS.ToID(先生区分.専科) Then
                    ' The 専科 restriction matches the subject combo, so an all-subjects import by a
                    ' 専科 teacher cannot reach other subjects.
                    If DBGlobal.G_TC.CheckSenkaSubject(clsGlobal.G_Nen, subject.SubjectCd) = False Then
                        Continue For
                    End If
                End If

                '設定取込先の担当の設定を削除する。
                '採用教科削除
                Me.C_TCN.L_TC_SAIYO.SetDeleteFlag(gakiFlg, subject.SubjectCd)
                '採用観点削除
                Me.C_TCN.L_TC_SAIYOKANTEN.SetDeleteFlag(gakiFlg, subject.SubjectCd)
                '単元削除
                Me.C_TCN.L_TC_TANGEN.SetDeleteFlag(gakiFlg, subject.SubjectCd)
                '判断観点削除
                Me.C_TCN.L_TC_KANTEN.SetDeleteFlag(gakiFlg, subject.SubjectCd)
                '小単元削除
                Me.C_TCN.L_TC_TANGEN_SYO.SetDeleteFlag(gakiFlg, subject.SubjectCd)
            Next

            '複写元の先生から採用教科情報を読み込み
            For Each subject As SY_SUBJECT In DBGlobal.G_SY.L_SY_SUBJECT.LIST

                If clsUtil.CheckUseSubject(GL.clsGlobal.G_Nen, subject.SubjectCd) = False Then
                    Continue For
                End If

                ' This filter must match the first pass exactly, so that data is refilled only for
                ' the subjects whose settings were flagged.
                If subject.SubjectCd <> sdSubject.SubjectCd Then
                    If sdSubject.SubjectCd <> -1 Then
                        Continue For
                    End If
                End If

                If clsGlobal.G_TeacherKbn.ToString = CS.ToID(先生区分.専科) Then
                    If DBGlobal.G_TC.CheckSenkaSubject(clsGlobal.G_Nen, subject.SubjectCd) = False Then
                        Continue For
                    End If
                End If

                '採用教科
                For Each data As TC_SAIYO In lstSaiyo.FindList(-1, subject.SubjectCd)
                    ' A row from an unchecked term is skipped. For example, Gaki 2 with chkGaki2
                    ' unchecked reads gakiFlg(1) as False. Kept rows are reassigned to the current
                    ' teacher before SetData.
                    If gakiFlg(data.Gaki - 1) = False Then
                        Continue For
                    End If
                    '先生ID変更
                    data.TeacherId = GL.clsGlobal.G_TeacherId
                    Me.C_TCN.L_TC_SAIYO.SetData(data)
                Next
                '採用観点
                Me.C_TCN.L_TC_SAIYOKANTEN.SetDefault(DBGlobal.G_SY, gakiFlg, subject.SubjectCd)
                ' SetDefault runs before the source viewpoints are copied. Rows whose Gaki is 9
                ' bypass the term filter and are always copied.
                For Each data As TC_SAIYOKANTEN In lstSaiyoKanten.FindList(-1, subject.SubjectCd)
                    '先生ID変更
                    If data.Gaki <> 9 Then
                        If gakiFlg(data.Gaki - 1) = False Then
                            Continue For
                        End If
                    End If
                    data.TeacherId = GL.clsGlobal.G_TeacherId
                    Me.C_TCN.L_TC_SAIYOKANTEN.SetData(data)
                Next
                '単元
                For Each data As TC_TANGEN In lstTangen.FindList(-1, subject.SubjectCd)
                    '先生ID変更
                    If data.Gaki <> 0 Then
                        ' Unit rows whose Gaki is 0 bypass the term filter. All other rows follow
                        ' the checked terms.
                        If gakiFlg(data.Gaki - 1) = False Then
                            Continue For
                        End If
                    End If
                    data.TeacherId = GL.clsGlobal.G_TeacherId
                    Me.C_TCN.L_TC_TANGEN.SetData(data)
                Next
                '判断観点
                For Each data As TC_KANTEN In lstSindanKan.FindList(-1, subject.SubjectCd)
                    ' As with units, judgement viewpoints with Gaki 0 are copied regardless of the
                    ' term boxes.
                    If data.Gaki <> 0 Then
                        If gakiFlg(data.Gaki - 1) = False Then
                            Continue For
                        End If
                    End If
                    data.TeacherId = GL.clsGlobal.G_TeacherId
                    Me.C_TCN.L_TC_KANTEN.SetData(data)
                Next
                '小単元
                For Each data As TC_TANGEN_SYO In lstTangenSyo.FindList(-1, subject.SubjectCd)
                    ' Small units have no Gaki bypass: every row is filtered by its term.
                    If gakiFlg(data.Gaki - 1) = False Then
                        Continue For
                    End If
                    '先生ID変更
                    data.TeacherId = GL.clsGlobal.G_TeacherId
                    Me.C_TCN.L_TC_TANGEN_SYO.SetData(data)
                Next

                ' Counter shared by the three per-term loops that follow.
                Dim gaki As Integer
                '単元補助追加
                For gaki = 1 To GAKI_COUNT
                    If gakiFlg(gaki - 1) = False Then
                        Continue For
                    End If

                    ' Unit aids are imported per checked term from lstTangenHojo, with G_DB passed
                    ' in. Any True return sets Amsg_flg.
                    If Me.C_TCN.L_TC_TANGEN_HOJO.Import(DBGlobal.G_DB, Me.C_TCN, lstTangenHojo, gaki, subject.SubjectCd) = True Then
                        Amsg_flg = True
                    End If
                Next

                ' 判断観点を追加する。
                For gaki = 1 To GAKI_COUNT
                    If gakiFlg(gaki - 1) = False Then
                        Continue For
                    End If

                    ' Defaults are set once per checked term, then the overload without a term
                    ' runs once per subject no matter which terms are checked.
                    Me.C_TCN.L_TC_SINDAN_KAN.SetDefault(Me.C_TCN, Me.F_TEST, Me.F_ID, Me.F_COMMENT, gaki, subject.SubjectCd)

                Next
                Me.C_TCN.L_TC_SINDAN_KAN.SetDefault(Me.C_TCN, Me.F_TEST, Me.F_ID, Me.F_COMMENT, subject.SubjectCd)

                For gaki = 1 To GAKI_COUNT
                    If gakiFlg(gaki - 1) = False Then
                        Continue For
                    End If
                    ' The L_JD_SINDAN_TAN Delete runs for each checked term of this subject before
                    ' the final save.
                    Me.C_CL.L_JD_SINDAN_TAN.Delete(DBGlobal.G_TC, Me.C_TCN, Me.C_CL, gaki, subject.SubjectCd)

                Next

            Next


            ' The transaction opens only after all in-memory changes are done. The eight update
            ' calls below share one transaction on G_DB.
            DBGlobal.G_DB.BeginTransaction()

            Me.C_TCN.L_TC_SAIYO.updateM_SAIYO()
            Me.C_TCN.L_TC_SAIYOKANTEN.updateM_SAIYO_KANTEN()
            Me.C_TCN.L_TC_TANGEN.updateM_TANGEN()
            Me.C_TCN.L_TC_KANTEN.updateM_KANTEN()
            Me.C_TCN.L_TC_TANGEN_SYO.updateM_TANGEN_SYO()
            Me.C_TCN.L_TC_TANGEN_HOJO.updateM_TANGEN_HOJO()
            Me.C_TCN.L_TC_SINDAN_KAN.updateM_SINDAN_KAN()
            Me.C_CL.L_JD_SINDAN_TAN.updateD_SINDAN_TAN()


            DBGlobal.G_DB.Commit()

        Catch ex As Exception
            ' Any failure rolls back the G_DB transaction and rethrows, so no message is shown and
            ' the dialog stays open.
            DBGlobal.G_DB.RollBack()
            Throw
        Finally
            DBGlobal.G_DB.DisConnect(True)
            ' The separate source connection is closed only when it is not G_DB itself.
            If saveDBImport IsNot DBGlobal.G_DB Then
                saveDBImport.DisConnect(True)
            End If
        End Try

        ' The unit-aid warning replaces the normal success message when any Import call reported
        ' True.
        If Amsg_flg = True Then
            clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.補助単元対象学期成績あり)
        Else
            clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.オペレーション結果, "データの読み込み")
        End If

        Return True
    End Function

    ''' <summary>
    ''' Adds the marker table and one row holding the current Nendo, Nen and export time to the
    ''' given database. DataExport calls it inside its transaction, so a rollback removes the marker
    ''' too.
    ''' </summary>
    Public Sub CreateTableM_EXPORT_TEST(DB As clsDB)
        Dim sql As New System.Text.StringBuilder
        sql.AppendLine("CREATE TABLE M_EXPORT_TEST (")
        sql.AppendLine("     Nendo          smallint")
        sql.AppendLine("    ,Nen            tinyint")
        sql.AppendLine("    ,CreateDateTime nvarchar(30)")
        sql.AppendLine(")")

        DB.Execute(sql.ToString(), False)

        Dim sqlInsert As New System.Text.StringBuilder


        ' Only month, day, hour and minute are stored, as text. CheckImportDB shows this text back
        ' in its overwrite confirmation.
        Dim createDateTime As String = Now.ToString("日付:MM/dd 時刻:HH:mm")
        sqlInsert.AppendLine("INSERT INTO M_EXPORT_TEST (")
        sqlInsert.AppendLine("     Nendo ")
        sqlInsert.AppendLine("    ,Nen ")
        sqlInsert.AppendLine("    ,CreateDateTime ")
        sqlInsert.AppendLine(") VALUES (")
        ' The values are concatenated into the SQL text through the conversion helpers rather than
        ' passed as parameters.
        sqlInsert.AppendLine("     " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo))
        sqlInsert.AppendLine("    ," & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nen))
        sqlInsert.AppendLine("    ," & clsUtil.gfncNullCnvStr(createDateTime))
        sqlInsert.AppendLine(")")

        DB.Execute(sqlInsert.ToString(), False)
    End Sub

    ''' <summary>
    ''' 読込時チェック
    ''' </summary>
    Private Function CheckRead() As Boolean
        ' At least one term must be checked. Focus moves to the first term box when none is.
        If Me.chkGaki1.Checked = False AndAlso Me.chkGaki2.Checked = False AndAlso Me.chkGaki3.Checked = False Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.未チェック, "学期")
            Me.chkGaki1.Focus()
            Return False
        End If

        Dim sdSubject As SY_SUBJECT = Me.cmbSubjectCd.SelectedItem
        Dim sdLogin As SY_LOGIN = Me.cmbTeacherId.SelectedItem

        Dim senka As LIST_TC_SENKA = Nothing
        Try
            ' The source teacher's 専科 list is loaded from P_ORIGINALDB. For the file sentinel the
            ' empty TeacherId is passed, and CheckImportDB repeats this check against the file.
            DBGlobal.G_DB.Connect(GL.Path.P_ORIGINALDB, False)
            senka = New LIST_TC_SENKA(DBGlobal.G_DB, sdLogin.TeacherId, 0)
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try

        ' With a single subject and a 専科 source teacher, the subject must appear among that
        ' teacher's 専科 rows for the current Nen. The loop runs to the end, but one match is
        ' enough.
        If sdSubject.SubjectCd <> -1 Then
            '全科目でない場合

            If String.IsNullOrEmpty(sdLogin.TeacherId) = False Then
                '書き出しファイルからでない場合、選択した教科の全科目からのコピーの場合はその担当のクラス先生含む教科と選択した教科が同じか
                If sdLogin.TeacherKbn = CS.ToID(先生区分.専科) Then
                    Dim existFlg As Boolean = False
                    For Each data As TC_SENKA In senka.FindList(GL.clsGlobal.G_Nen, -1)
                        If sdSubject.SubjectCd = data.SubjectCd Then
                            existFlg = True
                        End If
                    Next
                    If existFlg = False Then
                        'メッセージを表示
                        clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.コピー元の担当に選択中の教科の情報がない)
                        Return False
                    End If
                End If

            End If

        Else
            ' An all-subjects import from a 専科 source teacher is rejected.
            If String.IsNullOrEmpty(sdLogin.TeacherId) = False Then
                '書き出しファイルからでない場合、選択した教科の全科目からのコピーの場合はその担当がクラスでない
                If sdLogin.TeacherKbn = CS.ToID(先生区分.専科) Then
                    'メッセージを表示
                    clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.全科目は教科選択できない)
                    Return False
                End If
            End If

        End If

        ' The current teacher's adopted data is checked for the selected subject in each checked
        ' term. Any hit asks before overwriting, and No cancels the import. With -1 selected, -1
        ' is passed as the subject filter.
        Dim existDataFlg As Boolean = False
        If Me.chkGaki1.Checked = True Then
            Dim list As List(Of TC_SAIYO) = Me.C_TCN.L_TC_SAIYO.FindList(1, sdSubject.SubjectCd)
            If list.Count > 0 Then
                existDataFlg = True
            End If
        End If
        If Me.chkGaki2.Checked = True Then
            Dim list As List(Of TC_SAIYO) = Me.C_TCN.L_TC_SAIYO.FindList(2, sdSubject.SubjectCd)
            If list.Count > 0 Then
                existDataFlg = True
            End If
        End If
        If Me.chkGaki3.Checked = True Then
            Dim list As List(Of TC_SAIYO) = Me.C_TCN.L_TC_SAIYO.FindList(3, sdSubject.SubjectCd)
            If list.Count > 0 Then
                existDataFlg = True
            End If
        End If


        If existDataFlg = True Then
            '存在するのに上書きしないを選択した場合
            If clsMsg.ShowMessage(Me, clsMsg.メッセージID.選択した学期にデータが存在しています) = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Accepts an opened export file only if the M_EXPORT_TEST marker is present, its year and Nen
    ''' match, and the user confirms the overwrite. The same 専科 subject rules as CheckRead are then
    ''' applied to the teacher found in the file. The caller closes the file on False.
    ''' </summary>
    Private Function CheckImportDB(DB As clsDB) As Boolean

        If DB.IsExist("M_EXPORT_TEST") = False Then
            clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.読込不可)
            Return False
        End If

        Dim sbSql As New System.Text.StringBuilder

        sbSql.AppendLine("SELECT ")
        sbSql.AppendLine("      Nendo ")
        sbSql.AppendLine("     ,Nen ")
        sbSql.AppendLine("     ,CreateDateTime ")
        sbSql.AppendLine("FROM ")
        sbSql.AppendLine("     M_EXPORT_TEST ")

        ' Only the first row of the marker table is read for the year, Nen and export time checks.
        Using dt As DataTable = DB.Fill(sbSql.ToString())


            '年度チェック
            If CType(dt.Rows(0)("Nendo").ToString, Integer) <> GL.clsGlobal.G_Nendo Then

                '違う年度で書き出したデータです【(年度)】の年度
                clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.違う年度で書き出したデータ, "ひまわり先生" + GL.clsGlobal.G_Nendo.ToString)
                ' A year mismatch is rejected before the Nen is compared.
                Return False
            End If

            '学年チェック
            If CType(dt.Rows(0)("Nen").ToString, Integer) <> GL.clsGlobal.G_Nen Then

                '現在使用中のデータベースの作成にご利用になれません
                clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.学年度も一致しません)
                ' The Nen must match as well, even when the year agrees.
                Return False
            End If


            '上書きする
            If clsMsg.ShowMessage(Me, clsMsg.メッセージID.すでに存在するデータの上書き, dt.Rows(0)("CreateDateTime").ToString) = Windows.Forms.DialogResult.No Then
                ' Answering No to the overwrite prompt, which shows the export time, ends the
                ' read.
                Return False
            End If
        End Using

        Dim sdSubject As SY_SUBJECT = Me.cmbSubjectCd.SelectedItem
        Dim sdLogin As SY_LOGIN = Me.cmbTeacherId.SelectedItem

        ' The file's teacher is the TeacherId of the first TC_INFO row. If there are no rows,
        ' strTeacherId stays empty.
        Dim lstInfo As LIST_TC_INFO = New LIST_TC_INFO(DB, String.Empty)

        Dim strTeacherId As String = String.Empty
        For Each tc_inf As TC_INFO In lstInfo.LIST
            '先生ID
            strTeacherId = tc_inf.TeacherId
            Exit For
        Next

        Dim lstSenka As LIST_TC_SENKA = New LIST_TC_SENKA(DB, strTeacherId, 0)


        ' CheckImportDB runs only for the file sentinel, so the empty-TeacherId branches below are
        ' always the ones taken.
        If sdSubject.SubjectCd <> -1 Then
            '全科目でない場合

            If String.IsNullOrEmpty(sdLogin.TeacherId) = True Then
                '書き出しファイルからの場合、選択した教科の全科目からのコピーの場合はその担当のクラス先生含む教科と選択した教科が同じか
                If lstInfo.FindData(strTeacherId).TeacherKbn = CS.ToID(先生区分.専科) Then
                    Dim existFlg As Boolean = False
                    For Each data As TC_SENKA In lstSenka.FindList(GL.clsGlobal.G_Nen, -1)
                        If sdSubject.SubjectCd = data.SubjectCd Then
                            existFlg = True
                        End If
                    Next
                    If existFlg = False Then
                        'メッセージを表示
                        clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.コピー元の担当に選択中の教科の情報がない)
                        Return False
                    End If
                End If

            End If

        Else
            ' An all-subjects selection is refused when the file's teacher is of the 専科 kind.
            If String.IsNullOrEmpty(sdLogin.TeacherId) = True Then
                '書き出しファイルからの場合、選択した教科の全科目からのコピーの場合はその担当がクラスでない
                If lstInfo.FindData(strTeacherId).TeacherKbn = CS.ToID(先生区分.専科) Then
                    'メッセージを表示
                    clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.全科目は教科選択できない)
                    Return False
                End If
            End If

        End If

        ' All file checks passed, so DataImport goes on to read the data.
        Return True
    End Function

    ''' <summary>
    ''' Returns True as soon as one 国語 unit of the kind 文法事項 or 文章読解 has score data according to
    ''' HasTokutenData on G_DB. Otherwise it returns False, including when the unit list is empty.
    ''' </summary>
    Private Function CheckKokugoTokuten() As Boolean

        Dim tangenList As List(Of TC_TANGEN) = Me.C_TCN.L_TC_TANGEN.PickupTangen(Me.C_TCN, -1, CS.ToID(教科コード.国語))
        Dim existFlg As Boolean = False
        For Each tangen As TC_TANGEN In tangenList
            Select Case tangen.TangenKbn.ToString
                ' This empty Case lets the two unit kinds fall through to the score check, while
                ' Case Else skips every other kind.
                Case CS.ToID(単元区分.文法事項), CS.ToID(単元区分.文章読解)
                Case Else
                    Continue For
            End Select
            If LIST_JD_TOKUTEN_HOJO.HasTokutenData(DBGlobal.G_DB, CS.ToID(教科コード.国語), tangen.TangenCd) = True Then
                existFlg = True
                Exit For
            End If
        Next

        Return existFlg
    End Function

End Class
