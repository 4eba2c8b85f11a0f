Imports ComDB.DBGlobal
Imports ComTeacher
Imports ComClass
Imports ComShare
Imports ComShare.GL.clsGlobal

''' <summary>
''' 学級担任の先生の成績・週案データの読み込み。
''' 自分が書き出したデータ（全データ・週案のみ）は F_ReadSenka と同じ処理で読み、
''' 専科の先生から受け渡されたクラスのデータは、児童名の確認（F_JidoMatch）の後に評価・評定を読み込む。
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
        If Not Me.rdbData3.Checked Then
            Return MyBase.OnOkButton()
        End If

        Dim strSDF As String = ComShare.clsUtil.SDFOpenDialog(Me, "読込むファイルを指定してください", False)
        If String.IsNullOrEmpty(strSDF) Then
            Return False
        End If

        If Not Me.ImportSenkaData(strSDF) Then Return False

        ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.インポートしました)

        Return True

    End Function
#End Region

#Region "データ読込処理(専科受け渡し)"

    ''' <summary>
    ''' データ読込処理(専科の先生から受け渡されたクラスの評価・評定)
    ''' </summary>
    ''' <param name="strSDF">専科の先生の書込処理で作成されたSDFファイルパス</param>
    ''' <returns>True:成功,False:失敗</returns>
    ''' <remarks></remarks>
    Private Function ImportSenkaData(strSDF As String) As Boolean

        '読み込みSDFの検証(受け渡し用のデータか)
        Dim ExportData As M_EXPORT = Me.CheckExportData(strSDF, False, False)
        If ExportData Is Nothing Then Return False

        '書き出したクラスと同じ学年・組の担任クラス
        Dim TargetClass As TC_CLASS = Nothing
        For Each itm As TC_CLASS In G_TC.L_TC_CLASS.LIST
            If itm.Nen = ExportData.Nen AndAlso itm.Kumi = ExportData.Kumi Then
                TargetClass = itm
                Exit For
            End If
        Next
        If TargetClass Is Nothing Then
            ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.学年度も一致しません, ExportData.Nen.ToString & "年" & ExportData.Kumi & "組")
            Return False
        End If

        '受け渡しのパスワードのチェック
        If Not String.IsNullOrEmpty(ExportData.Password) Then
            Using frm As New F_Password
                frm.strPassword = ExportData.Password
                If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Return False
                End If
            End Using
        End If

        If ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.Msg0650, ExportData.TeacherNm & "先生") = Windows.Forms.DialogResult.No Then Return False

        Dim db As New ComLib.DB.clsDB

        Try
            G_DB.Connect()
            db.Connect(strSDF, False)

            '専科の先生が受け持つ教科
            Dim lstSubject As List(Of Integer) = New LIST_TC_SENKA(db, ExportData.TeacherId, ExportData.Nen).TantoSubject(ExportData.Nen).ToList()
            If lstSubject.Count = 0 Then
                ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.全科目は教科選択できない)
                Return False
            End If

            '評価・評定データの有無
            If db.SelectCount("SELECT COUNT(*) FROM D_AYUMI_HYOKA") = 0 AndAlso db.SelectCount("SELECT COUNT(*) FROM D_AYUMI_HYOTEI") = 0 Then
                ComShare.MS.ShowMessage(Me, ComShare.MS.メッセージID.Msg0528)
                Return False
            End If

            '児童名の確認(専科側の児童ID→担任側の児童ID)
            E_TC = New TC(db, G_SY, ExportData.TeacherId)
            E_CL = New CL
            E_CL.L_JD_BASE = New LIST_JD_BASE(db, E_TC, ExportData.ClassId)
            C_CL = New CL
            C_CL.L_JD_BASE = New LIST_JD_BASE(G_DB, G_TC, TargetClass.ClassId)
            JidoIdMap = New Hashtable

            Using frm As New F_JidoMatch
                frm.C_TC = G_TC
                frm.E_TC = E_TC
                frm.C_CL = C_CL
                frm.E_CL = E_CL
                frm.P_Nen = ExportData.Nen
                frm.P_Kumi = ExportData.Kumi
                frm.P_JidoMap = JidoIdMap
                If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Return False
                End If
            End Using

            Try
                G_DB.BeginTransaction()

                DataReadWrite.ImportSenkaData(db, G_DB, JidoIdMap, lstSubject)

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

End Class
