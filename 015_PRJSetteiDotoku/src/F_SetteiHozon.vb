' Moves a teacher's moral-education textbook settings for the current year in one of two
' directions. Export writes the logged-in teacher's adoption, unit, viewpoint and viewpoint-aim
' rows into a new standalone database file, plus a marker table. Import replaces the logged-in
' teacher's rows with rows from an exported file or from another teacher chosen in the combo box.
' Shown fills that combo and loads the default checkpoint list, and OnOkButton dispatches on the
' radio buttons. Every write runs inside a transaction that is rolled back and rethrown on error,
' and each connection is closed in a Finally block.
Option Explicit On
Option Infer On

Imports ComClass
Imports ComControl
Imports ComDB
Imports ComDB.DBGlobal
Imports ComLib.DB
Imports ComShare
Imports ComShare.MS.clsMsg
Imports TaldeLix
Imports ComTangen
Imports ComTeacher

''' <summary>
''' 道徳設定保存
''' </summary>
''' <remarks></remarks>
Public Class F_SetteiHozon
    Inherits ComControl.ComHimaSubFormA

#Region " Variavle "

    ''' <summary>
    ''' Format string for the file name suggested in the export save dialog: {0} receives G_Nen and
    ''' {1} the teacher name.
    ''' </summary>
    Private Const NEW_SDF_NAME As String = "{0}年{1}先生道徳教科書設定データ.db"

    ''' <summary>
    ''' Default checkpoint master rows, loaded in Shown from the fixed-path database. DataImport
    ''' copies them into the teacher's checkpoint list when that list is empty, so Shown must have
    ''' run before OK is pressed.
    ''' </summary>
    Private L_FX_DOTOKU_CHECKPOINT As LIST_FX_DOTOKU_CHECKPOINT = Nothing

#End Region

    ''' <summary>
    ''' TC_DOTOKU_N
    ''' </summary>
    ''' <remarks></remarks>
    Property C_TCN As TCN = Nothing
    ''' <summary>
    ''' CL_DOTOKU_N
    ''' </summary>
    ''' <remarks></remarks>
    Property C_CL As CL = Nothing
    ''' <summary>
    ''' 視点リスト
    ''' </summary>
    ''' <remarks></remarks>
    Property F_TEST As LIST_FX_TEST = Nothing
    ''' <summary>
    ''' 判定ID
    ''' </summary>
    ''' <remarks></remarks>
    Property F_ID As LIST_FX_SINDAN_KAN_ID = Nothing
    ''' <summary>
    ''' 判定コメント
    ''' </summary>
    ''' <remarks></remarks>
    Property F_COMMENT As LIST_FX_SINDAN_KAN_COMENT = Nothing

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shown
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub F_SetteiHozon_Shown( _
                ByVal sender As System.Object, _
                ByVal e As System.EventArgs _
              ) Handles Me.Shown

        ' Placeholder entry with an empty TeacherId. DataImport treats an empty TeacherId as "read
        ' from a file", so this item must be the only one whose id is empty.
        Dim Clss As New SY_LOGIN
        Clss.TeacherId = String.Empty
        Clss.TeacherNm = "書き出したファイルを読み込む"
        Me.cmbTeacherId.Items.Add(Clss)
        Try
            ' The connection is needed only while the teacher list is built, and the Finally block
            ' closes it even if loading throws.
            G_DB.Connect(GL.Path.P_ORIGINALDB)

            ' 最新データになるよう、再取得
            G_SY.L_SY_LOGIN.Reload()
            ' Other teachers are offered as import sources only if they are not the logged-in
            ' teacher, share G_Nen, and have at least one adoption row for that Nen.
            Dim Cls As SY_LOGIN
            For Each Cls In G_SY.L_SY_LOGIN.LIST_TAN

                '2010019 add start-------------
                '※ログイン中の教師は、処理対象から除外
                If GL.clsGlobal.G_TeacherId = Cls.TeacherId Then Continue For
                '2010019 add end---------------

                '※処理年度と年が一致しない場合、処理対象から除外
                If GL.clsGlobal.G_Nen <> Cls.Nen Then Continue For

                ' 教師番号で道徳教科書採用リスト取得
                Dim LDotokuSaiyo As New ComTeacher.LIST_TC_DOTOKU_SAIYO(G_DB, _
                                                                        Cls.TeacherId, _
                                                                        GL.clsGlobal.G_Nen, _
                                                                        0)

                ' Importing from a teacher with no adoption rows would only clear the current
                ' settings, because DataImport deletes the existing rows before it checks the
                ' source count.
                If LDotokuSaiyo.LIST.Count = 0 Then Continue For
                Me.cmbTeacherId.Items.Add(Cls)
            Next
        Finally
            G_DB.DisConnect()
        End Try
        ' The file placeholder is the default source.
        Me.cmbTeacherId.SelectedItem = Clss

        ' The read options stay disabled until the Read radio button is chosen.
        Me.pnlRead.Enabled = False

        ' CP用DB接続しておく
        Dim DB As Object = New clsDB
        Try
            ' The checkpoint list is built while connected, and the connection is closed right
            ' afterwards, even if building the list fails.
            DB.Connect(GL.Path.P_FixPass)
            Me.L_FX_DOTOKU_CHECKPOINT = New LIST_FX_DOTOKU_CHECKPOINT(DB)
        Finally
            DB.DisConnect()
        End Try
    End Sub

    ''' <summary>
    ''' OnRadioButtonCheckedChanged
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdbWriteRead_CheckedChanged( _
                    ByVal sender As System.Object, _
                    ByVal e As System.EventArgs _
                ) Handles rdbWrite.CheckedChanged, _
                          rdbRead.CheckedChanged

        ' Both radio buttons raise this handler, so the panel state is derived only from rdbWrite.
        If Me.rdbWrite.Checked Then
            Me.pnlRead.Enabled = False
        Else
            Me.pnlRead.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' OKボタンイベント
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean

        ' Any step that returns False leaves the dialog open. A completed export closes with
        ' Cancel and a completed import closes with OK, so only an import reports OK to the code
        ' that shows this form.
        If Me.rdbWrite.Checked Then
            ' 書き込み
            If Not Me.DataExport() Then Return False
            ' フォーム終了(キャンセル扱い)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            ' 読み込み
            If Not Me.CheckRead() Then Return False
            ' CheckRead runs first, so the overwrite confirmation comes before any file dialog or
            ' database work.
            If Not Me.DataImport() Then Return False
            ' フォーム終了
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

        Me.Close()

    End Function

    ''' <summary>
    ''' データ吐き出し
    ''' </summary>
    ''' <remarks></remarks>
    Private Function DataExport() As Boolean

        ' For example, G_Nen 3 and teacher name X give "3年X先生道徳教科書設定データ.db".
        Dim NewSdfNm As String = String.Format(NEW_SDF_NAME, GL.clsGlobal.G_Nen.ToString(), DBGlobal.G_TC.D_TC_INFO.TeacherNm)

        Dim SDFSavePath As String = ComShare.clsUtil.SDFSaveDialog(Me, NewSdfNm, "保存先を指定してください")
        ' An empty path means the save dialog was cancelled.
        If String.IsNullOrEmpty(SDFSavePath) Then Return False

        ' The target file must be created before it can be connected to below.
        If Not (clsDB.CreateDataBase(SDFSavePath)) Then
            ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.ファイルの作成ができませんでした_処理を中止します)
            Return False
        End If

        Dim NewDB As clsDB = New clsDB
        Try
            ' Both databases are opened. Only NewDB gets a transaction, because G_DB is only read
            ' during an export.
            DBGlobal.G_DB.Connect()
            NewDB.Connect(SDFSavePath)

            Try

                ' トランザクション開始
                NewDB.BeginTransaction()

                ' WHERE TeacherId = XXX01(xxxxは教師コード) AND Nendo = yyyy(yyyyは年度)
                Dim sql As String
                ' WHERE fragment passed to CopyTable. The teacher id goes through gfncNullCnvStr
                ' and the numbers are appended as they are. With Nen 3, for example, the fragment
                ' ends in "AND Nen = 3".
                sql = _
                    "TeacherId = " + ComShare.clsUtil.gfncNullCnvStr(GL.clsGlobal.G_TeacherId) + _
                    " AND " + _
                    "Nendo = " + (GL.clsGlobal.G_Nendo).ToString() + _
                    " AND " + _
                    "Nen = " + (GL.clsGlobal.G_Nen).ToString() + _
                    ""

                ' 道徳教科書採用テーブル
                DBGlobal.G_DB.CopyTable(NewDB, "M_DOTOKU_SAIYO", sql)

                ' 道徳単元設定テーブル
                DBGlobal.G_DB.CopyTable(NewDB, "M_DOTOKU_TANGEN", sql)

                ' 道徳観点設定テーブル
                DBGlobal.G_DB.CopyTable(NewDB, "M_DOTOKU_KANTEN", sql)

                ' 道徳観点設定ねらいテーブル
                DBGlobal.G_DB.CopyTable(NewDB, "M_DOTOKU_KANTEN_NERAI", sql)

                ' 道徳資料チェックポイントテーブル
                Me.CreateTableM_EXPORT_DOTOKU(NewDB)

                ' The marker table is written inside the same transaction as the copied tables. A
                ' failed export therefore leaves no M_EXPORT_DOTOKU table, and CheckImportDB
                ' rejects any file that lacks it.
                NewDB.Commit()

            Catch ex As Exception
                ' The exception is rethrown after the rollback, so the success message below is
                ' never shown for a failed export.
                NewDB.RollBack()
                Throw
            End Try

        Finally
            ' Both connections are closed whether or not the export succeeded.
            NewDB.DisConnect()
            DBGlobal.G_DB.DisConnect()
        End Try

        ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.処理が終了しました, "データの書き出し")

        Return True

    End Function

    ''' <summary>
    ''' データ取り込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Function DataImport() As Boolean

        Dim SDFOpenPath As String = String.Empty

        ' An empty TeacherId means the file placeholder was chosen. Any other value names the
        ' source teacher.
        Dim D_SY_Login As SY_LOGIN = Me.cmbTeacherId.SelectedItem

        If String.IsNullOrEmpty(D_SY_Login.TeacherId) Then

            ' データ取りこみ先が選択されている場合
            SDFOpenPath = ComShare.clsUtil.SDFOpenDialog(Me, "読込むファイルを指定してください", False)
            If String.IsNullOrEmpty(SDFOpenPath) Then Return False

            ' DB存在確認
            Dim Result As clsDB.チェック結果 = G_DB.CheckDB(SDFOpenPath)
            Select Case Result
                Case clsDB.チェック結果.異なる年度のデータベース, clsDB.チェック結果.古いバージョン
                    ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.年度の異なるファイルを読み込もうとしています_処理を中止します _
                    , GL.clsGlobal.G_Nendo.ToString(), GL.clsGlobal.G_Nendo.ToString())
                    Return False
                Case Else

            End Select

        End If

        ' Indexed by term minus one. Index 2 (term 3) is switched off unless the teacher's Gakisei
        ' matches one specific term-system constant, so units for that term are not copied. Terms
        ' 1, 2 and 4 are always copied.
        Dim Targets As Boolean() = {True, True, True, True}

        ' 2022/08/02 学期設定対応 ------------------------------------------------------------------------------------ST
        If DBGlobal.G_TC.D_TC_INFO.Gakisei <> CS.InputCharTypeExtend.ToID(CS.clsCst.学期制.学期前_ひまわり先生) Then
            ' 2022/08/02 学期設定対応 ------------------------------------------------------------------------------------ED
            Targets(2) = False
        End If

        Dim ImportDB As clsDB = Nothing
        Dim CopyTgtTcId As String = String.Empty
        ' For a file source, CheckImportDB overwrites this through ByRef with the Nendo read from
        ' the file.
        Dim CopyTgtNen As Integer = GL.clsGlobal.G_Nendo

        ' インポート元のデータベースを設定
        If String.IsNullOrEmpty(D_SY_Login.TeacherId) Then

            ImportDB = New clsDB()
            ImportDB.Connect(SDFOpenPath)
            ' CheckImportDB fills CopyTgtTcId with the exporting teacher's id, so the lists below
            ' read the file's rows for that id. On refusal the file connection is closed here,
            ' because the Try/Finally further down has not been entered yet.
            If Not Me.CheckImportDB(ImportDB, CopyTgtTcId _
                                            , CopyTgtNen) Then
                ImportDB.DisConnect()
                Return False
            End If
        Else

            ' For a teacher source, that teacher's rows are read directly.
            CopyTgtTcId = D_SY_Login.TeacherId
            ' ランDBのときは、インポート元はローカルのDBになる
            If GL.Path.P_LanDBFlg AndAlso _
               GL.clsGlobal.G_LocalCopyMode Then
                ' In every other case ImportDB is the same object as G_DB, so it reads through the
                ' connection opened below. The Finally block then skips closing it a second time.
                ImportDB = New clsDB
                ImportDB.Connect(GL.Path.P_ORIGINALDB)
            Else
                ImportDB = DBGlobal.G_DB
            End If
        End If

        Try

            ' トランザクション開始
            DBGlobal.G_DB.Connect()
            DBGlobal.G_DB.BeginTransaction()

            ' All four source lists are read for the copy target id and the current G_Nen before
            ' any existing row is touched.
            Dim LTangen As LIST_TC_DOTOKU_SAIYO = New LIST_TC_DOTOKU_SAIYO(ImportDB, _
                                                                        CopyTgtTcId, _
                                                                        GL.clsGlobal.G_Nen, _
                                                                        0)
            Dim LSindan As LIST_TC_DOTOKU_TANGEN = New LIST_TC_DOTOKU_TANGEN(ImportDB, _
                                                                        CopyTgtTcId, _
                                                                        GL.clsGlobal.G_Nen)
            Dim LKanten As LIST_TC_DOTOKU_KANTEN = New LIST_TC_DOTOKU_KANTEN(ImportDB, _
                                                                        CopyTgtTcId, _
                                                                        GL.clsGlobal.G_Nen)
            Dim LKantenNerai As LIST_TC_DOTOKU_KANTEN_NERAI = New LIST_TC_DOTOKU_KANTEN_NERAI(ImportDB, _
                                                                        CopyTgtTcId, _
                                                                        GL.clsGlobal.G_Nen)

            '別のDBから取り込む場合は、取り込み元の教師番号（TeacherId）に変更する
            Dim dTdSaiyo As TC_DOTOKU_SAIYO = Me.C_TCN.L_TC_DOTOKU_SAIYO.FindData()
            ' The current teacher's adoption, unit, viewpoint and aim rows are marked deleted and
            ' flushed. This happens even when the source turns out to have no adoption rows.
            dTdSaiyo.DelFlg = 1
            Me.C_TCN.L_TC_DOTOKU_TANGEN.SetAllDeleteFlag(9)
            Me.C_TCN.L_TC_DOTOKU_KANTEN.SetAllDeleteFlag()
            ' 2023/07/21 META開発の対応 ------------------------------------------START
            Me.C_TCN.L_TC_DOTOKU_KANTEN_NERAI.SetAllDeleteFlag()
            ' 2023/07/21 META開発の対応 ------------------------------------------END
            Me.C_TCN.L_TC_DOTOKU_SAIYO.updateM_DOTOKU_SAIYO()
            ' Every flush goes through G_DB, so it stays inside the open transaction and a
            ' rollback undoes it.
            Me.C_TCN.L_TC_DOTOKU_TANGEN.updateM_DOTOKU_TANGEN(DBGlobal.G_DB)
            Me.C_TCN.L_TC_DOTOKU_KANTEN.updateM_DOTOKU_KANTEN(DBGlobal.G_DB)
            Me.C_TCN.L_TC_DOTOKU_KANTEN_NERAI.updateM_DOTOKU_KANTEN_NERAI(DBGlobal.G_DB)

            ' Rows are copied only when the source has adoption data. Otherwise the import only
            ' clears the existing settings.
            If LTangen.LIST.Count > 0 Then

                ' まずは採用リストから取り込む
                dTdSaiyo = LTangen.FindData()
                ' Each copied row is reassigned to the logged-in teacher, so data from another
                ' teacher or file becomes the current teacher's own.
                dTdSaiyo.TeacherId = GL.clsGlobal.G_TeacherId
                Me.C_TCN.L_TC_DOTOKU_SAIYO.SetData(dTdSaiyo)

                ' 単元
                For Gaki As Integer = 1 To 4

                    'データ取り込みしない学期は処理スキップ
                    If Not Targets(Gaki - 1) Then Continue For

                    ' Units are picked term by term, and terms switched off in Targets are
                    ' skipped.
                    For Each dTdTangen As TC_DOTOKU_TANGEN In LSindan.PickupByGaki(Gaki)

                        dTdTangen.TeacherId = GL.clsGlobal.G_TeacherId
                        Me.C_TCN.L_TC_DOTOKU_TANGEN.SetData(dTdTangen)
                    Next
                Next
                ' 観点
                For Each dTdKanten As TC_DOTOKU_KANTEN In LKanten.LIST
                    dTdKanten.TeacherId = GL.clsGlobal.G_TeacherId
                    Me.C_TCN.L_TC_DOTOKU_KANTEN.SetData(dTdKanten)
                Next
                ' 観点ねらい
                For Each dTdKantenNerai As TC_DOTOKU_KANTEN_NERAI In LKantenNerai.LIST
                    dTdKantenNerai.TeacherId = GL.clsGlobal.G_TeacherId
                    Me.C_TCN.L_TC_DOTOKU_KANTEN_NERAI.SetData(dTdKantenNerai)
                Next

                ' Insert/Delete( テーブルに即時反映 )
                Me.C_TCN.L_TC_DOTOKU_SAIYO.updateM_DOTOKU_SAIYO()
                ' The second flush writes the copied rows, still within the same transaction.
                Me.C_TCN.L_TC_DOTOKU_TANGEN.updateM_DOTOKU_TANGEN(DBGlobal.G_DB)
                Me.C_TCN.L_TC_DOTOKU_KANTEN.updateM_DOTOKU_KANTEN(DBGlobal.G_DB)
                Me.C_TCN.L_TC_DOTOKU_KANTEN_NERAI.updateM_DOTOKU_KANTEN_NERAI(DBGlobal.G_DB)

                ' 道徳資料CHECKPOINTデータ(デフォルト値)
                If Me.C_TCN.L_TC_DOTOKU_CHECKPOINT.LIST.Count = 0 Then

                    ' Default checkpoints are added only when the teacher has none, so existing
                    ' checkpoints are never overwritten.
                    For Each dF2_docCP As FX_DOTOKU_CHECKPOINT In Me.L_FX_DOTOKU_CHECKPOINT.LIST
                        Me.C_TCN.L_TC_DOTOKU_CHECKPOINT.SetDefaltData(dF2_docCP.RenNo, _
                                                                        dF2_docCP.CPNm, _
                                                                        dF2_docCP.KeitouNo)
                    Next
                    Me.C_TCN.L_TC_DOTOKU_CHECKPOINT.updateM_DOTOKU_CHECKPOINT(DBGlobal.G_DB)
                End If

            End If

            ' Commit happens only after every flush has succeeded. Any exception rolls back the
            ' deletions together with the inserts.
            DBGlobal.G_DB.Commit()

        Catch ex As Exception
            DBGlobal.G_DB.RollBack()
            Throw
        Finally
            DBGlobal.G_DB.DisConnect()
            ' Prevents a second DisConnect on G_DB when G_DB was also the import source.
            If ImportDB IsNot DBGlobal.G_DB Then
                ImportDB.DisConnect()
            End If
        End Try

        ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.処理が終了しました, "データの読み込み")

        Return True

    End Function

    ''' <summary>
    ''' 道徳資料チェックポイントテーブル
    ''' </summary>
    ''' <param name="DB"></param>
    ''' <remarks></remarks>
    Public Sub CreateTableM_EXPORT_DOTOKU(DB As clsDB)

        ' Builds a one-row marker table that identifies the file as an export. CheckImportDB
        ' requires this table and reads its first row.
        Dim Sql As New System.Text.StringBuilder

        ' 生成
        Sql.AppendLine("CREATE TABLE M_EXPORT_DOTOKU (")
        Sql.AppendLine("     Nendo          smallint")
        Sql.AppendLine("    ,Nen            tinyint")
        Sql.AppendLine("    ,TeacherId      nvarchar(20)")
        Sql.AppendLine("    ,CreateDateTime nvarchar(30)")
        Sql.AppendLine(")")

        DB.Execute(Sql.ToString())

        ' データ追加
        Dim StrCpNm As String = Now.ToString("日付:MM/dd 時刻:HH:mm")

        ' The timestamp string uses the month/day and hour:minute format. CheckImportDB shows it
        ' in the import confirmation prompt.
        Sql = New System.Text.StringBuilder
        Sql.AppendLine("INSERT INTO M_EXPORT_DOTOKU (")
        Sql.AppendLine("     Nendo ")
        Sql.AppendLine("    ,Nen ")
        Sql.AppendLine("    ,TeacherId ")
        Sql.AppendLine("    ,CreateDateTime ")
        Sql.AppendLine(") VALUES (")
        ' The values are inlined through the gfncNullCnv helpers rather than passed as parameters.
        Sql.AppendLine("     " & ComShare.clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo))
        Sql.AppendLine("    ," & ComShare.clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nen))
        Sql.AppendLine("    ," & ComShare.clsUtil.gfncNullCnvStr(GL.clsGlobal.G_TeacherId))
        Sql.AppendLine("    ," & ComShare.clsUtil.gfncNullCnvStr(StrCpNm))
        Sql.AppendLine(")")

        ' Runs on the export connection, so the insert is part of the export transaction.
        DB.Execute(Sql.ToString())

    End Sub

    ''' <summary>
    ''' データ有り無し確認
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckRead() As Boolean

        ' 各学期に1件でも採用データあればデータ有り判定
        Dim Exist As Boolean = False

        ' Exist becomes True as soon as the adoption list returns any row, and the loop then
        ' exits.
        For Gakki = 1 To 3
            Dim Lst As List(Of TC_DOTOKU_SAIYO) = Me.C_TCN.L_TC_DOTOKU_SAIYO.FindList()

            If 0 < Lst.Count Then
                Exist = True
                Exit For
            End If
        Next

        ' 既存設定データ存在確認
        If Exist Then
            ' Answering No stops the import before any file dialog or database change.
            If ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.すでに道徳設定が存在しています_再計算してもよろしいですか_) = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' DBが取り込み可能なデータベースか確認
    ''' </summary>
    ''' <param name="DB"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckImportDB(ByVal DB As clsDB, ByRef outTeacherId As String, ByRef outNendo As Integer) As Boolean

        ' A database without the marker table was not produced by DataExport.
        If Not DB.IsExist("M_EXPORT_DOTOKU") Then
            ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.選択したデータはコピー用のデータではありません)
            Return False
        End If

        Dim Sql As New System.Text.StringBuilder
        Sql.AppendLine("SELECT ")
        Sql.AppendLine("      Nendo ")
        Sql.AppendLine("     ,Nen ")
        Sql.AppendLine("     ,TeacherId ")
        Sql.AppendLine("     ,CreateDateTime ")
        Sql.AppendLine("FROM ")
        Sql.AppendLine("     M_EXPORT_DOTOKU ")

        ' Only row 0 is read, so the table must hold at least one row, as
        ' CreateTableM_EXPORT_DOTOKU guarantees.
        Using Dt As DataTable = DB.Fill(Sql.ToString)
            '2018年度以降のバージョンでおこなわれていない場合
            If CInt(Dt.Rows(0)("Nendo").ToString()) <= 2017 Then
                ' Files whose Nendo is 2017 or earlier are refused as coming from an older
                ' version.
                ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.異なるバージョンのファイルを読み込もうとしています_処理を中止します, "ひまわり先生2018以降")
                Return False
            End If

            ' ログイン年度と異なる場合は読み込みしない
            If CInt(Dt.Rows(0)("Nendo").ToString()) <= 2017 OrElse CInt(Dt.Rows(0)("Nen").ToString()) <> GL.clsGlobal.G_Nen Then
                ' The file's Nen must equal G_Nen. For example, a file with Nen 3 is refused while
                ' G_Nen is 4.
                ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.年度が異なるファイルを読み込む事は出来ません)
                Return False
            End If

            ' 上書き確認
            If ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.データの読み込みを行いますか, _
                           Dt.Rows(0)("CreateDateTime").ToString()) = Windows.Forms.DialogResult.No Then
                ' The prompt shows the file's CreateDateTime so the user can identify the export
                ' before confirming.
                Return False
            End If
            ' The ByRef outputs are set only after every check and the confirmation have passed.
            outTeacherId = Dt.Rows(0)("TeacherId").ToString()
            outNendo = CInt(Dt.Rows(0)("Nendo").ToString())
        End Using

        Return True

    End Function

End Class
