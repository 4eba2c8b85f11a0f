' Lists backup database files and restores the one the user selects. With C_TC set, a single
' teacher's data is restored: the backup is searched for a teacher of the same name, that teacher
' is checked for class duplicates and a password, then the current database's data is deleted and
' re-imported from the backup in one transaction. With C_TC Nothing, the chosen file is validated
' and copied over the database file. _L_Files and the list box are filled together, so a selected
' row index picks the matching file.
Imports ComDB.DBGlobal
Imports ComLib.DB
Imports ComShare.GL
Imports ComShare.MS
Imports ComTeacher


Public Class F_Restore
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>
    ''' Nothing selects full-restore mode, where the radio buttons and notice are hidden and only
    ''' the "FullBackup" folder is listed.
    ''' </summary>
    Public Property C_TC As TC = Nothing

    '作業ファイル
    Dim _L_Files As List(Of System.IO.FileInfo)

    ''' <summary>
    ''' 起動時処理
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        SetBackupFileList()
        If C_TC Is Nothing Then
            rdbType1.Visible = False
            rdbType2.Visible = False
            lblNotice.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' バックアップファイルのリストボックスセット処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetBackupFileList()

        ' In custom formats "/" and ":" are culture separators, so en-US keeps the list's
        ' separators the same on every locale.
        Dim _enus = New Globalization.CultureInfo("en-US")
        Dim _FolderName As String
        ' Only a checked rdbType1 in teacher mode uses the teacher's folder; otherwise, including
        ' rdbType2 checked, the full-backup folder is used.
        If C_TC IsNot Nothing AndAlso rdbType1.Checked = True Then
            _FolderName = DataReadWrite.GetBackupFileName(C_TC, 0)
        Else
            _FolderName = "FullBackup"
        End If
        _L_Files = DataReadWrite.GetBackupFiles(_FolderName)

        Me.lstData.Items.Clear()
        Dim _cnt As Integer = 1
        For Each _FileInfo As System.IO.FileInfo In _L_Files

            ' Right-aligns the row number to three characters, e.g. 7 becomes "  7" and 12 becomes
            ' " 12".
            Dim _line As String = _cnt.ToString.PadLeft(3, " "c)
            _line = _line & " : "
            _line = _line & _FileInfo.CreationTime.ToString("yyyy/MM/dd   HH:mm:ss", _enus)
            Me.lstData.Items.Add(_line)
            _cnt = _cnt + 1

        Next

    End Sub

    ''' <summary>
    ''' 先生選択ボタンを変更した際にデータリストを更新するイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdbType1_CheckedChanged(sender As Object, e As EventArgs) Handles rdbType1.CheckedChanged
        ' Runs when rdbType1 is checked and when it is unchecked, so switching between the two
        ' options rebuilds the list from the other folder.
        SetBackupFileList()
    End Sub

    ''' <summary>
    ''' OKボタンクリック時処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean

        If Me.lstData.SelectedIndex = -1 Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.選択してください_, "バックアップデータ")
            Return False
        End If

        Dim _FileInfo As System.IO.FileInfo = _L_Files.Item(lstData.SelectedIndex)
        ' Uses the current culture, unlike the list rows.
        Dim _Message As String = "日付:" & _FileInfo.CreationTime.ToString("MM/dd") & " 時刻:" & _FileInfo.CreationTime.ToString("HH:mm")
        If C_TC IsNot Nothing Then
            If clsMsg.ShowMessage(Me, clsMsg.メッセージID.復元処理_, _Message) = Windows.Forms.DialogResult.No Then
                Return False
            End If
        Else
            If clsMsg.ShowMessage(Me, clsMsg.メッセージID.フルリストア処理_, _Message) = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If

        '先生の場合
        If C_TC IsNot Nothing Then
            Dim _clsDB As New clsDB()
            Try
                ' The Finally below disconnects both databases, even on the early Return False
                ' paths.
                G_DB.Connect(P_ORIGINALDB, False)
                _clsDB.Connect(_FileInfo.FullName, False)

                Try
                    Dim _LIST_TC_INFO As New LIST_TC_INFO(_clsDB)
                    Dim _TC_INFO As TC_INFO = Nothing
                    ' Matches by name, not id; with duplicate names the first match wins.
                    For Each _TCINFO As TC_INFO In _LIST_TC_INFO.LIST
                        If _TCINFO.TeacherNm = C_TC.D_TC_INFO.TeacherNm Then
                            _TC_INFO = _TCINFO
                            Exit For
                        End If
                    Next

                    If _TC_INFO Is Nothing Then
                        clsMsg.ShowMessage(Me, clsMsg.メッセージID.指定された名前は存在しません_, C_TC.D_TC_INFO.TeacherNm)
                        Return False
                    End If

                    If DataReadWrite.CheckClassDuplicate(_clsDB, G_DB, G_SY, C_TC, _TC_INFO.TeacherId, Me, "復元") = False Then
                        Return False
                    End If

                    If DataReadWrite.CheckPassword(_clsDB, _TC_INFO.TeacherId) = False Then
                        Return False
                    End If

                    ' Every check and the class-id map come before BeginTransaction, so rejecting
                    ' returns need no rollback.
                    Dim _Map As Hashtable = DataReadWrite.MakeClassIdMap(_clsDB, G_DB, _TC_INFO.TeacherId)
                    G_DB.BeginTransaction()

                    ' The delete and import share one transaction; any exception rolls both back
                    ' and is rethrown to the caller.
                    DataReadWrite.DeleteAllData(G_DB, DataReadWrite.削除タイプ.全削除)

                    '一時的に完全削除した先生のデータが更新されるよう、先生のコピー元を自分のデータだけではなく全データとする。
                    DataReadWrite.ImportData(_clsDB, G_DB, _Map, _TC_INFO.TeacherId, DataReadWrite.読み込みタイプ.全て)
                    G_DB.Commit()
                    ' Reloads G_TC only after a successful commit, so it reflects the restored
                    ' data.
                    G_TC.Reload(G_DB, G_TeacherId)

                Catch _ex As Exception
                    G_DB.RollBack()
                    Throw
                End Try
            Finally
                G_DB.DisConnect(True)
                _clsDB.DisConnect(True)
            End Try

            ' In LAN mode with local copying, P_LOCALDB is recreated and all tables are copied
            ' from the LAN database so the local copy matches the restore.
            If P_LanDBFlg = True AndAlso G_LocalCopyMode = True Then
                Dim _RemoteDB As New clsDB
                Dim _LocalDB As New clsDB
                clsDB.CreateDataBase(P_LOCALDB)
                _RemoteDB.Connect(P_LanDBPass, False)
                _LocalDB.Connect(P_LOCALDB, False)
                _LocalDB.BeginTransaction()
                clsDB.CopyTable(_RemoteDB, _LocalDB, True)
                _LocalDB.Commit()
                _RemoteDB.DisConnect(True)
                _LocalDB.DisConnect(True)
            End If

        Else
            ' Only the listed results reject the file; any other result proceeds to the copy.
            Select Case G_DB.CheckDB(_FileInfo.FullName)
                Case clsDB.チェック結果.CosminexusDB, clsDB.チェック結果.その他de無い
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.適正なDBファイルでは無いため_)
                    Return False
                Case clsDB.チェック結果.業者Ver
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.業者Ver以降の更新プログラムでバックアップされたデータのため_)
                    Return False
            End Select

            ' The backup overwrites the LAN or the local database file, creating its folder first
            ' if missing.
            If Path.P_LanDBFlg = True Then
                If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Path.P_LanDBPass)) = False Then
                    System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(Path.P_LanDBPass))
                End If
                System.IO.File.Copy(_FileInfo.FullName, Path.P_LanDBPass, True)
            Else
                If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Path.P_DBPass)) = False Then
                    System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(Path.P_DBPass))
                End If
                System.IO.File.Copy(_FileInfo.FullName, Path.P_DBPass, True)
            End If
        End If

        If C_TC IsNot Nothing Then
            ' Teacher and full restores show different completion messages; both return True.
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.復元完了_3CLASS再起動_)
        Else
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.リストア完了_3CLASS再起動_)
        End If

        Return True

    End Function
End Class
