' Reads an SDF file produced by the export side and loads it into the local database, as either
' all data or only 週案 data depending on the radio buttons. OnOkButton asks for the file and
' dispatches to ImportAllData or ImportSyuuanData. Both first validate the file's single M_EXPORT
' row through CheckExportData and ask for confirmation with its write date. Deletion and import
' then run in one transaction on the shared G_DB connection, which is rolled back and rethrown on
' failure. Both connections are closed in Finally blocks.
Imports System.Text
Imports ComDB.clsDBModule
Imports ComDB.DBGlobal
Imports ComTeacher
Imports ComClass
Imports ComShare
Imports ComShare.GL.clsDefine
Imports ComShare.GL.clsGlobal
Imports ComLib
Imports ComShare.MS.clsMsg

Public Class F_ReadSenka
    Inherits ComControl.ComHimaSubFormA

#Region "M_EXPORTの定義"

    ''' <summary>
    ''' Holds the values of the first M_EXPORT row of the file; in this form it is created only by
    ''' CheckExportData, and only once every check has passed.
    ''' </summary>
    Public Class M_EXPORT
        Public Property ExportDate As String
        Public Property TeacherId As String
        Public Property TeacherNm As String
        Public Property ClassId As String
        Public Property Nen As Integer
        Public Property Kumi As String
        Public Property Password As String
    End Class

#End Region

#Region "インスタンス変数定義部"
    Dim C_TCN As TCN = Nothing
    Protected C_CL As CL = Nothing

    Protected E_TC As TC = Nothing
    Dim E_TCN As TCN = Nothing
    Protected E_CL As CL = Nothing

    Protected JidoIdMap As Hashtable = Nothing
#End Region

#Region "フォームLOADイベント処理"
    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        '2015.06.09 削除済みのデータが無い場合は、（自分が書き出したクラスのデータをすべて読み込む
        '                          選択できないようにする
        If G_TC.D_TC_INFO.DataDel = 1 Then
            ' While DataDel is 1 only the full-data option can be chosen; ImportAllData changes
            ' the flag from 1 to 2 after a successful full import.
            Me.rdbData2.Enabled = False
        End If

    End Sub

#End Region

#Region "[実行(F5)]ボタン押下イベント処理"
    ''' <summary>
    ''' [実行(F5)]ボタン押下イベント
    ''' </summary>
    ''' <returns>True:正常/False:異常</returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean

        Dim strSDF As String = ComShare.clsUtil.SDFOpenDialog(Me, "読込むファイルを指定してください", False)
        ' A cancelled dialog gives an empty path, so nothing is imported and no message is shown.
        If String.IsNullOrEmpty(strSDF) Then
            Return False
        End If

        ' rdbData1 selects the full import; any other state of the radio buttons imports 週案 data
        ' only.
        If Me.rdbData1.Checked Then
            If Not Me.ImportAllData(strSDF) Then Return False
        Else
            If Not Me.ImportSyuuanData(strSDF) Then Return False
        End If

        ' Reached only when the chosen import returned True; every failure path returns earlier
        ' and has already shown its own message.
        ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.インポートしました)

        Return True

    End Function

#End Region

#Region "データ読込処理(全データ)"

    ''' <summary>
    ''' データ読込処理(全データ)
    ''' </summary>
    ''' <param name="strSDF">書込処理で作成されたSDFファイルパス</param>
    ''' <returns>True:成功,False:失敗</returns>
    ''' <remarks></remarks>
    Private Function ImportAllData(strSDF As String) As Boolean

        '読み込みSDFの検証
        Dim ExportData As M_EXPORT = Me.CheckExportData(strSDF, True, True)
        ' CheckExportData is called with both checks on, so a file whose ExportType is "1" (週案
        ' only) or "2" is rejected here.
        If ExportData Is Nothing Then Return False
        ' Answering No stops before any database connection is opened.
        If ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.データインポート確認, ExportData.ExportDate) = Windows.Forms.DialogResult.No Then Return False

        Dim db As New ComLib.DB.clsDB

        Try
            ' The target is P_ORIGINALDB explicitly, whereas the 週案 import uses the default
            ' Connect().
            G_DB.Connect(GL.Path.P_ORIGINALDB, False) ''共通DBに接続(読込先は必ずアクセスが取れること)
            db.Connect(strSDF, False)
            '担任クラスのチェック
            If Not DataReadWrite.CheckClassDuplicate(db, G_DB, G_SY, G_TC, ExportData.TeacherId, Me, "読み込み") Then Return False

            'パスワードのチェック
            If Not DataReadWrite.CheckPassword(db, ExportData.TeacherId) Then Return False

            'SDFのクラスＩＤをローカルDB用にマッピングする
            Dim mapClassId As Hashtable = DataReadWrite.MakeClassIdMap(db, G_DB, ExportData.TeacherId)


            ' The inner Try owns the transaction; the outer Finally closes both connections,
            ' including after the early Return False of the class and password checks.
            Try
                ' Deleting and importing share one transaction, so a failure anywhere restores the
                ' previous data through RollBack.
                G_DB.BeginTransaction()

                '全データ削除モード
                'NOTE:先生を残すモードを行う場合、先にマスタ更新すると、担任クラスが消えるため、それを残すために先にデータ クリア

                DataReadWrite.DeleteAllData(G_DB, DataReadWrite.削除タイプ.先生を残す)
                ' mapClassId translates the SDF class IDs into local IDs; teacher rows are
                ' excluded because DeleteAllData kept them.
                DataReadWrite.ImportData(db, G_DB, mapClassId, ExportData.TeacherId, DataReadWrite.読み込みタイプ.先生以外)

                '初回読込でない場合
                If G_TC.D_TC_INFO.DataDel = 1 Then
                    'D_TC_INFO.DataDelを更新する
                    G_TC.D_TC_INFO.DataDel = 2
                    ' The flag update is written inside the same transaction, so it is committed
                    ' only together with the imported data.
                    G_TC.D_TC_INFO.updateM_SENSEI(G_DB)
                End If

                G_DB.Commit()
                ' Reload runs after Commit and before the Finally disconnect, so G_TC reflects the
                ' newly imported rows.
                G_TC.Reload(G_DB, G_TeacherId)
            Catch ex As Exception
                G_DB.RollBack()
                ' The exception propagates out of OnOkButton after the rollback, so the success
                ' message is not shown.
                Throw
            End Try
        Finally
            G_DB.DisConnect(True)
            db.DisConnect(True)
        End Try

        '★ローカルコピーモードなら新ローカルDBへコピーし直す
        If GL.Path.P_LanDBFlg AndAlso GL.clsGlobal.G_LocalCopyMode Then
            Dim landb As New ComLib.DB.clsDB()
            Dim localdb As New ComLib.DB.clsDB()
            ' A new local database is created first, then every table is copied from the LAN
            ' database inside one transaction.
            ComLib.DB.clsDB.CreateDataBase(GL.Path.P_LOCALDB)
            landb.Connect(GL.Path.P_LanDBPass, False)
            localdb.Connect(GL.Path.P_LOCALDB, False)
            localdb.BeginTransaction()
            ComLib.DB.clsDB.CopyTable(landb, localdb, True)
            localdb.Commit()
            landb.DisConnect(True)
            localdb.DisConnect(True)
        End If

        Return True

    End Function

#End Region

#Region "データ読込処理(週案データ)"

    ''' <summary>
    ''' データ読込処理(週案データ)
    ''' </summary>
    ''' <param name="strSDF">書込処理で作成されたSDFファイルパス</param>
    ''' <returns>True:成功,False:失敗</returns>
    ''' <remarks></remarks>
    Private Function ImportSyuuanData(strSDF As String) As Boolean

        '読み込みSDFの検証
        Dim ExportData As M_EXPORT = Me.CheckExportData(strSDF, True, False)
        ' With prmAllData False, a file with ExportType "1" is accepted, but "2" is still
        ' rejected.
        If ExportData Is Nothing Then Return False
        If ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.データインポート確認, ExportData.ExportDate) = Windows.Forms.DialogResult.No Then Return False

        Dim db As New ComLib.DB.clsDB

        Try
            G_DB.Connect()
            db.Connect(strSDF, False)

            'パスワードのチェック
            If Not DataReadWrite.CheckPassword(db, ExportData.TeacherId) Then Return False

            Try
                G_DB.BeginTransaction()

                ' Only 週案 data is deleted before the import, and no class ID map is passed, unlike
                ' the full import.
                DataReadWrite.DeleteSyuuan(G_DB, False)
                DataReadWrite.ImportData(db, G_DB, Nothing, ExportData.TeacherId, DataReadWrite.読み込みタイプ.週案のみ)

                G_DB.Commit()
            Catch ex As Exception
                G_DB.RollBack()
                Throw
            End Try

        Finally
            G_DB.DisConnect(True)
            db.DisConnect(True)
        End Try

        Return True

    End Function

#End Region

#Region "エクスポートデータチェック"

    ''' <summary>
    ''' エクスポートデータチェック
    ''' </summary>
    ''' <param name="strSDF">書込処理で作成されたSDFファイルパス</param>
    ''' <param name="prmCheckTeacherNm">True:先生名をチェックする、False:先生名をチェックしない</param>
    ''' <param name="prmAllData">True:全データ読込チェック、False:週案のみ読込チェック</param>
    ''' <returns>チェックOK:M_EXPORTデータ、チェックNG:Nothing</returns>
    ''' <remarks></remarks>
    Protected Function CheckExportData(strSDF As String, _
                                     prmCheckTeacherNm As Boolean, _
                                     prmAllData As Boolean) As M_EXPORT
        ' data stays Nothing on every failed check; Exit Try skips Return data and, after Finally,
        ' the last line returns Nothing.
        Dim data As M_EXPORT = Nothing
        Dim db As New ComLib.DB.clsDB

        Try
            db.Connect(strSDF, False)

            Dim sql As New StringBuilder
            sql.AppendLine("SELECT")
            sql.AppendLine("     WriteDate")
            sql.AppendLine("    ,TeacherId")
            sql.AppendLine("    ,TeacherNm")
            sql.AppendLine("    ,ExportType")
            sql.AppendLine("    ,ClassId")
            sql.AppendLine("    ,Nen")
            sql.AppendLine("    ,Kumi")
            sql.AppendLine("    ,Password")

            ' Files without a Nendo column are given the fixed year 2016, so they pass the year
            ' check only when G_Nendo is 2016.
            If db.IsExistColumn("M_EXPORT", "Nendo") Then
                sql.AppendLine("    ,Nendo")
            Else
                sql.AppendLine("    ,2016 AS Nendo")
            End If
            sql.AppendLine("FROM")
            sql.AppendLine("     M_EXPORT")

            Using dt As DataTable = db.Fill(sql.ToString)

                ' Only the first row is read; an empty table counts as a bad file.
                If dt.Rows.Count = 0 Then
                    ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.読込ファイル異常, _
                                   "ひまわり先生" + G_Nendo.ToString)
                    Exit Try
                End If
                ' The year is compared as text, e.g. "2016" against G_Nendo 2016 converted with
                ' ToString.
                If dt.Rows(0)("Nendo").ToString <> G_Nendo.ToString Then
                    ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.読込ファイル異常, _
                                   "ひまわり先生" + G_Nendo.ToString)
                    Exit Try
                End If


                '先生名チェック
                If prmCheckTeacherNm Then

                    ' The exported teacher name must match the current teacher exactly, as a plain
                    ' string comparison.
                    If dt.Rows(0)("TeacherNm").ToString <> G_TC.D_TC_INFO.TeacherNm Then
                        ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.先生名異常)
                        Exit Try
                    End If

                    If prmAllData Then
                        'データタイプ
                        If dt.Rows(0)("ExportType").ToString = "1" Then
                            ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.週案のみ異常)
                            Exit Try
                        End If
                    End If

                    '読込処理前にデータ失敗処理のため削除
                    If dt.Rows(0)("ExportType").ToString = "2" Then
                        ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.読込処理異常終了)
                        Exit Try
                    End If
                Else
                    'データタイプ
                    If dt.Rows(0)("ExportType").ToString <> "2" Then
                        ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.全データ異常)
                        Exit Try
                    End If
                End If

                data = New M_EXPORT
                data.ExportDate = dt.Rows(0)("WriteDate").ToString
                data.TeacherId = dt.Rows(0)("TeacherId").ToString
                data.TeacherNm = dt.Rows(0)("TeacherNm").ToString
                data.ClassId = dt.Rows(0)("ClassId").ToString
                ' gfncNullDefInt is applied to the text form of Nen.
                data.Nen = ComShare.clsUtil.gfncNullDefInt(dt.Rows(0)("Nen").ToString)
                data.Kumi = dt.Rows(0)("Kumi").ToString
                data.Password = dt.Rows(0)("Password").ToString

            End Using

            Return data
        Catch ex As Exception
            ' Any exception, such as a missing M_EXPORT table or a failed connection, is reported
            ' as a bad file; the function then returns data, which at that point is normally
            ' Nothing.
            ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.読込ファイル異常, _
                           "ひまわり先生" + G_Nendo.ToString)

        Finally
            db.DisConnect(True)
        End Try

        Return data

    End Function

#End Region


End Class
