Imports ComDB.DBGlobal
Imports ComTeacher
Imports ComClass
Imports ComShare
Imports ComShare.GL.clsGlobal

''' <summary>
''' 学級担任の先生の成績・週案データの読み込み。
''' 自分が書き出したデータ（全データ・週案のみ）は F_ReadSenka と同じ処理で読む。
''' 専科の先生から受け渡されたクラス（書き出したファイル、または［学級担任への成績受け渡し］で公開されたクラス）は、
''' 児童名の確認（F_JidoMatch）の後に、専科の先生が受け持つ教科の評価・評定を読み込む。
''' </summary>
Public Class F_Read
    Inherits F_ReadSenka

#Region "[実行(F5)]ボタン押下イベント処理"
    ''' <summary>
    ''' [実行(F5)]ボタン押下イベント
    ''' </summary>
    ''' <returns>True:正常/False:異常</returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean

        '自分が書き出したデータ
        If Not Me.rdbData3.Checked AndAlso Not Me.rdbData4.Checked Then
            ' Only the two handoff options take the path below; any other choice reads the
            ' teacher's own exported data through the F_ReadSenka logic.
            Return MyBase.OnOkButton()
        End If

        ' rdbData3 reads a handoff file chosen in a dialog; otherwise rdbData4 is checked, and the
        ' classes published in the shared database are read.
        If Me.rdbData3.Checked Then
            Dim strSDF As String = ComShare.clsUtil.SDFOpenDialog(Me, "読込むファイルを指定してください", False)
            If String.IsNullOrEmpty(strSDF) Then
                ' An empty path ends the import with False and no message.
                Return False
            End If

            '読み込みSDFの検証(受け渡し用のデータか)
            Dim ExportData As M_EXPORT = Me.CheckExportData(strSDF, False, False)
            ' CheckExportData yields Nothing when the file does not pass the handoff check, and
            ' the method then returns False without importing anything.
            If ExportData Is Nothing Then Return False

            Dim db As New ComLib.DB.clsDB
            ' The Finally closes the file's connection even when ImportSenkaData throws after
            ' rolling back.
            Try
                db.Connect(strSDF, False)
                If Not Me.ImportSenkaData(db, ExportData) Then Return False
            Finally
                db.DisConnect(True)
            End Try
        Else
            If Not Me.ImportPublicData() Then Return False
        End If

        ' This is reached only when the chosen import returned True, so the message never follows
        ' a cancelled or refused import.
        ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.インポートしました)

        Return True

    End Function
#End Region

#Region "データ読込処理(公開されたクラス)"

    ''' <summary>
    ''' 専科の先生が公開した（M_CLASS.PublicFlg = 1）担任クラスと同じ学年・組のクラスを、確認しながら読み込む
    ''' </summary>
    ''' <returns>True:１クラス以上読み込んだ,False:読み込まなかった</returns>
    ''' <remarks></remarks>
    Private Function ImportPublicData() As Boolean

        ' Each class another teacher has flagged PublicFlg = 1 becomes one M_EXPORT with the
        ' teacher, class, year, class number and handoff password, so ImportSenkaData can treat it
        ' like a file's export data.
        Dim lstPublic As New List(Of M_EXPORT)
        Try
            G_DB.Connect()
            Dim L_TC_INFO As New LIST_TC_INFO(G_DB)
            For Each itm As CL_INFO In New LIST_CL_INFO(G_DB, True).LIST
                ' Classes of the logged-in teacher are skipped even when they are published.
                If itm.PublicFlg <> 1 OrElse itm.TeacherId = G_TeacherId Then Continue For
                Dim data As New M_EXPORT
                data.TeacherId = itm.TeacherId
                data.TeacherNm = L_TC_INFO.FindData(itm.TeacherId).TeacherNm
                data.ClassId = itm.ClassId
                data.Nen = itm.Nen
                data.Kumi = itm.Kumi
                data.Password = itm.PassWord
                lstPublic.Add(data)
            Next
        Finally
            ' The connection is closed before any dialog appears, and ImportSenkaData connects
            ' G_DB again for each class.
            G_DB.DisConnect(True)
        End Try

        ' blnRead becomes True once any class imports; with two public classes where the first is
        ' declined and the second succeeds, the result is True.
        Dim blnRead As Boolean = False
        For Each data As M_EXPORT In lstPublic
            '担任クラスと同じ学年・組のクラスだけ
            If G_TC.L_TC_CLASS.LIST.Find(Function(x) x.Nen = data.Nen AndAlso x.Kumi = data.Kumi) Is Nothing Then Continue For
            ' Each matching class asks for confirmation, and answering No skips it without
            ' counting as a failure.
            If ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.Msg0348, data.Nen.ToString & "年" & data.Kumi & "組（" & data.TeacherNm & "先生）") = Windows.Forms.DialogResult.No Then Continue For

            ' G_DB is the source here because the published classes were listed from the same
            ' database that ImportSenkaData writes to.
            If Me.ImportSenkaData(G_DB, data) Then blnRead = True
        Next

        If Not blnRead Then
            ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.Msg0416)
        End If
        Return blnRead

    End Function

#End Region

#Region "データ読込処理(専科受け渡し)"

    ''' <summary>
    ''' データ読込処理(専科の先生から受け渡されたクラスの評価・評定)
    ''' </summary>
    ''' <param name="db">専科の先生のデータ(書き出したファイル、または公開したクラスのあるDB)</param>
    ''' <param name="ExportData">受け渡すクラスと専科の先生、パスワード</param>
    ''' <returns>True:成功,False:失敗</returns>
    ''' <remarks></remarks>
    Private Function ImportSenkaData(db As ComLib.DB.clsDB, ExportData As M_EXPORT) As Boolean

        '受け渡すクラスと同じ学年・組の担任クラス
        Dim TargetClass As TC_CLASS = G_TC.L_TC_CLASS.LIST.Find(Function(x) x.Nen = ExportData.Nen AndAlso x.Kumi = ExportData.Kumi)
        ' Without a homeroom class of the same year and class number, for example data for 3年2組
        ' when the teacher has only 3年1組, the import stops with a message naming the class.
        If TargetClass Is Nothing Then
            ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.Msg0350, ExportData.Nen.ToString & "年" & ExportData.Kumi & "組")
            Return False
        End If

        '受け渡しのパスワードのチェック
        If Not String.IsNullOrEmpty(ExportData.Password) Then
            ' The dialog gets the expected password, and any result but OK stops the import before
            ' any database work.
            Using frm As New F_Password
                frm.strPassword = ExportData.Password
                If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Return False
                End If
            End Using
        End If

        If ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.Msg0650, ExportData.TeacherNm & "先生") = Windows.Forms.DialogResult.No Then Return False

        Try
            ' Every Return inside this Try still runs the Finally that disconnects G_DB.
            G_DB.Connect()

            '専科の先生が受け持つ教科
            Dim lstSubject As List(Of Integer) = New LIST_TC_SENKA(db, ExportData.TeacherId, ExportData.Nen).TantoSubject(ExportData.Nen).ToList()
            ' The list holds the subject teacher's assigned subjects for the exported year; when
            ' it is empty there is nothing to copy, so the import ends.
            If lstSubject.Count = 0 Then
                ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.全科目は教科選択できない)
                Return False
            End If

            '評価・評定データの有無
            Dim sql As String = " WHERE JidoId IN (SELECT JidoId FROM D_JIDO_CLASS WHERE ClassIdJido = ?)"
            ' At least one of the two tables must hold rows for pupils of the exported class;
            ' because of AndAlso, the second query runs only when the first finds none.
            If db.FillParams("SELECT JidoId FROM D_AYUMI_HYOKA" & sql, ExportData.ClassId).Rows.Count = 0 AndAlso
               db.FillParams("SELECT JidoId FROM D_AYUMI_HYOTEI" & sql, ExportData.ClassId).Rows.Count = 0 Then
                ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.Msg0528)
                Return False
            End If

            '児童名の確認(専科側の児童ID→担任側の児童ID)
            '専科の先生の情報は専科の先生のデータから（書き出したファイルに無い先生の一覧は担任の先生のDBから読む）
            E_TC = New TC(G_DB, G_SY, New LIST_TC_INFO(db, ExportData.TeacherId).FindData(ExportData.TeacherId))
            ' E_ objects describe the source side and C_ objects the own side, holding the pupil
            ' lists of the exported class and of TargetClass that F_JidoMatch pairs.
            E_CL = New CL
            E_CL.L_JD_BASE = New LIST_JD_BASE(db, E_TC, ExportData.ClassId)
            C_CL = New CL
            C_CL.L_JD_BASE = New LIST_JD_BASE(G_DB, G_TC, TargetClass.ClassId)
            ' JidoIdMap starts empty, and the same Hashtable instance goes to F_JidoMatch and then
            ' to DataReadWrite.ImportSenkaData, so the import uses the pairs held after the dialog
            ' closes.
            JidoIdMap = New Hashtable

            Using frm As New F_JidoMatch
                frm.C_TC = G_TC
                frm.E_TC = E_TC
                frm.C_CL = C_CL
                frm.E_CL = E_CL
                frm.P_Nen = ExportData.Nen
                frm.P_Kumi = ExportData.Kumi
                frm.P_JidoMap = JidoIdMap
                ' Closing the match dialog without OK returns False before the transaction starts.
                If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Return False
                End If
            End Using

            Try
                ' All subject data is written in one transaction, so a failure rolls back every
                ' row written.
                G_DB.BeginTransaction()

                DataReadWrite.ImportSenkaData(db, G_DB, JidoIdMap, lstSubject)

                G_DB.Commit()
            Catch ex As Exception
                G_DB.RollBack()
                ' Rethrowing passes the error on to the caller, and the outer Finally still
                ' disconnects.
                Throw
            End Try
        Finally
            G_DB.DisConnect(True)
        End Try

        Return True

    End Function

#End Region

End Class
