' Main starts the application. It sets the working folder and the culture, then uses a named mutex
' so only one copy runs for each G_Nendo value. It then loads settings and the function
' restriction code, shows the start splash, and points the management DB at the folder of the LAN
' DB or the local DB (keeping its file name). Finally it runs the login dialog modally and
' releases the mutex when that dialog closes. CheckVersionNo compares a downloaded version number
' with G_Version, and GetClassName builds the teacher's class or subject label that SetClassName
' puts on a button.
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports ComShare.CS

Module mdlLogin

    Public _StartSplash As F_StartSplash = Nothing
    Public _EndSplash As F_EndSplash = Nothing

    Sub Main()

        ' The working folder is set to the executable's folder, so relative paths resolve there.
        System.IO.Directory.SetCurrentDirectory(System.Windows.Forms.Application.StartupPath + "\")

        Dim jpCI As New System.Globalization.CultureInfo("ja-JP")
        ' Pins the calendar to Gregorian, so dates formatted under this culture use western years.
        jpCI.DateTimeFormat.Calendar = New System.Globalization.GregorianCalendar()
        System.Windows.Forms.Application.CurrentCulture = jpCI

        'システム情報の設定から
        '処理を始める
        ComShare.clsUtil.SetSystemInfo()

        'プロセスの検索
        Dim MyProcess As New System.Threading.Mutex(False, "ひまわり先生" + GL.G_Nendo.ToString)

        ' WaitOne(0) returns at once. False means another process already holds the mutex with
        ' this name, so this instance shows a message and quits.
        If MyProcess.WaitOne(0, False) = False Then
            MessageBox.Show("ひまわり先生" + GL.G_Nendo.ToString + "は既に起動しています。",
                            "ひまわり先生" + GL.G_Nendo.ToString,
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            'パスの設定
            ComShare.clsUtil.SetPathInfo()
            'ローカルの設定
            ComShare.clsUtil.SetLocalInfo()
            'デバッグ情報の設定
            ComShare.clsUtil.SetDebugInfo()

            '機能制限解除
            Dim releaseFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "FunctionRestrictionRelease.db")

            ' If the release DB is present, the KaijoCode of its first row becomes G_機能制限. An
            ' empty table leaves the value unchanged, and a missing file sets "000000".
            If IO.File.Exists(releaseFile) = True Then
                Dim RELEASE As New ComLib.DB.clsDB()
                RELEASE.Connect(releaseFile, False)
                Dim SQL As New ComLib.StringBuilderEx
                With SQL
                    .AppendLine("SELECT")
                    .AppendLine("    *")
                    .AppendLine("FROM")
                    .AppendLine("    S_RELEASE")
                End With
                Using dt As DataTable = RELEASE.Fill(SQL.ToString)
                    If dt.Rows.Count > 0 Then
                        ComShare.GL.clsGlobal.G_機能制限 = dt.Rows(0).Item("KaijoCode").ToString()
                    End If
                End Using
                RELEASE.DisConnect(True)
            Else
                ComShare.GL.clsGlobal.G_機能制限 = "000000"
            End If

            'スタートアップのセッティング
            _StartSplash = New F_StartSplash()
            _StartSplash.Show()

            'ひまわり管理DB設定
            If ComShare.GL.Path.P_LanDBFlg = True Then
                '共有キャビネットフラグ:ON
                ComShare.GL.Path.P_ManagementPass = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(ComShare.GL.Path.P_LanDBPass), System.IO.Path.GetFileName(ComShare.GL.Path.P_ManagementPass))
            Else
                '共有キャビネットフラグ:OFF
                ComShare.GL.Path.P_ManagementPass = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(ComShare.GL.Path.P_DBPass), System.IO.Path.GetFileName(ComShare.GL.Path.P_ManagementPass))
            End If

            'ログインフォームの出力
            Using loginForm As New F_Login()
                ' ShowDialog blocks until login ends, so the mutex is held for the whole session.
                loginForm.ShowDialog()
            End Using

            MyProcess.ReleaseMutex()

            'スプラッシュの強制終了
            If _EndSplash IsNot Nothing Then
                ' _EndSplash is public so other code can assign it. It is closed and disposed here
                ' only if it was set.
                _EndSplash.Close()
                _EndSplash.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' There are two failure outcomes and two success outcomes. F_VersionUp treats 接続エラー and 取得失敗
    ''' as failure.
    ''' </summary>
    Public Enum バージョン確認
        接続エラー
        取得失敗
        取得成功_最新あり
        取得成功_最新なし
    End Enum

    Public Function CheckVersionNo(ByRef prmNewVersion As String) As バージョン確認

        Try
            ' The OR adds TLS 1.0, 1.1 and 1.2 to the protocols already enabled, without removing
            ' any.
            Net.ServicePointManager.SecurityProtocol = Net.ServicePointManager.SecurityProtocol Or Net.SecurityProtocolType.Tls Or Net.SecurityProtocolType.Tls11 Or Net.SecurityProtocolType.Tls12
            Using WebClient As New Net.WebClient()

            'Webクライアントのエンコード設定
            WebClient.Encoding = System.Text.Encoding.GetEncoding("shift_jis")

            'Webサーバーにアクセスしデータを取得する
            Dim VersionNoText As String = WebClient.DownloadString(GL.G_VersionNoUrl).Trim

            'Webクライアントの破棄
            WebClient.Dispose()

            'バージョンの比較
            Dim VersionNo As Double
            ' The reply is parsed under the current culture. For example, "2.15" against a
            ' G_Version of 2.1 returns 取得成功_最新あり.
            If Double.TryParse(VersionNoText, VersionNo) = True Then
                If G_Version < VersionNo Then
                    ' The out parameter is written only when a newer version exists. Otherwise it
                    ' keeps the caller's value.
                    prmNewVersion = VersionNoText
                    Return バージョン確認.取得成功_最新あり
                Else
                    Return バージョン確認.取得成功_最新なし
                End If
            Else
                Return バージョン確認.取得失敗
            End If
            End Using
        Catch ex As Exception
            ' Any exception, including a download failure, is reported as a connection error.
            Return バージョン確認.接続エラー
        End Try
    End Function

    Public Sub SetClassName(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTC_INFO As ComTeacher.TC_INFO, ByVal prmSY As TaldeLix.SY, ByVal btnTeacher As ComControl.ComHimaSensei, ByVal blnConnect As Boolean)
        btnTeacher.ClassName = GetClassName(prmDB, prmTC_INFO, prmSY, blnConnect)
    End Sub

    ''' <summary>
    ''' When blnConnect is True, this function opens P_ORIGINALDB itself and closes it at the end.
    ''' When it is False, the caller's open connection is used.
    ''' </summary>
    Public Function GetClassName(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTC_INFO As ComTeacher.TC_INFO, ByVal prmSY As TaldeLix.SY, ByVal blnConnect As Boolean) As String
        If blnConnect Then prmDB.Connect(GL.Path.P_ORIGINALDB, False)

        Dim RetStr As String = String.Empty

        Select Case prmTC_INFO.TeacherKbn.ToString
            Case InputCharTypeExtend.ToID(CS.clsCst.先生区分.クラス担任)
                'クラス取得
                Dim TC_CLASS As New ComTeacher.LIST_TC_CLASS(prmDB, prmTC_INFO.TeacherId)
                Dim NenList As New List(Of Integer)
                RetStr = String.Empty
                ' One class gives "N年K組". Several classes give their distinct grades joined by
                ' "・", so classes 1-1, 1-2 and 2-3 give "1年・2年". No classes give an empty string.
                If TC_CLASS.LIST.Count = 1 Then
                    RetStr = TC_CLASS.LIST(0).Nen.ToString + "年" + TC_CLASS.LIST(0).Kumi + "組"
                Else
                    For Each dr As ComTeacher.TC_CLASS In TC_CLASS.LIST
                        If NenList.Contains(dr.Nen) Then Continue For
                        If RetStr <> "" Then RetStr &= "・"
                        RetStr &= dr.Nen.ToString + "年"
                        NenList.Add(dr.Nen)
                    Next
                End If
            Case InputCharTypeExtend.ToID(CS.clsCst.先生区分.クラス副担任)
                Dim TC_SENKA As New ComTeacher.LIST_TC_SENKA(prmDB, prmTC_INFO.TeacherId, 0)
                Dim KamokuList As New List(Of Integer)
                RetStr = String.Empty
                ' Each distinct SubjectCd adds its subject name once, joined by "・", in list
                ' order.
                For Each dr As ComTeacher.TC_SENKA In TC_SENKA.LIST
                    If KamokuList.Contains(dr.SubjectCd) Then Continue For
                    Dim SY_SUBJECT = prmSY.L_SY_SUBJECT.FindData(dr.SubjectCd)
                    If RetStr <> "" Then RetStr &= "・"
                    RetStr &= SY_SUBJECT.SubjectNm
                    KamokuList.Add(dr.SubjectCd)
                Next
            ' Any other teacher type falls through and returns an empty string.
            Case InputCharTypeExtend.ToID(CS.clsCst.先生区分.全校管理者)
                RetStr = "全校管理"
        End Select

        If blnConnect Then prmDB.DisConnect(True)

        Return RetStr
    End Function

End Module
