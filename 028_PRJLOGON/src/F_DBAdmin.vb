' Moves this year's database file to a folder the user picks, along with the optional management
' database and the Image, Xml and AUTH folders, then points GL.Path at the new place and saves it;
' on a LAN database it handles the local copy mode setting instead. OnLoad shows the current
' folder and chooses which panel is visible, btnRef_Click fills txtPath, and OnOkButton validates,
' copies, deletes the sources, updates the paths and then stores the local copy mode. OnOkButton
' returns False at the first failed check or declined prompt and True otherwise.
Imports System.IO
Imports ComShare

Public Class F_DBAdmin
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' lblSetumei's text is used as a format string, so any {0} in it is replaced by G_Nendo.
        lblSetumei.Text = String.Format(lblSetumei.Text, GL.clsGlobal.G_Nendo.ToString)

        '現在の保存先
        lblNowPath.Text = Path.GetDirectoryName(GL.Path.P_DBPass)
        ' On a LAN database the target folder cannot be chosen here.
        If GL.Path.P_LanDBFlg Then
            txtPath.Enabled = False
            btnRef1.Enabled = False
        End If

        '↓↓2020/2/28 sql対応
        '' ラジオボタン非表示
        pnlDbType.Visible = False
        ' LAN databases show only the local copy checkbox, seeded from the saved mode; otherwise
        ' only the move panel is left. ArrangeValue is 1 in both branches.
        If GL.Path.P_LanDBFlg Then
            Me.chkLocalCopy.Checked = GL.clsGlobal.G_LocalCopyMode
            Me.pnlAdmin.Visible = False
            Me.ArrangeValue = 1
        Else
            Me.pnlLocalCopy.Visible = False
            Me.ArrangeValue = 1

        End If


    End Sub

    Private Sub btnRef_Click(sender As Object, e As EventArgs) Handles btnRef1.Click
        ' The dialog opens at the folder already typed, and Using disposes it once the choice is
        ' made.
        Using dlg As New FolderBrowserDialog
            dlg.Description = "ひまわり先生" + GL.clsGlobal.G_Nendo.ToString + "のデータを移動するフォルダを選択してください。"
            dlg.SelectedPath = txtPath.Text

            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtPath.Text = dlg.SelectedPath
            End If
        End Using
    End Sub

    Protected Overrides Function OnOkButton() As Boolean

        ' The whole move runs only for a non-empty path; an empty path goes straight to the local
        ' copy section.
        If Not String.IsNullOrEmpty(txtPath.Text) Then
            If Not Directory.Exists(txtPath.Text) Then
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.PRJ_LOGON_指定フォルダ存在しない)
                txtPath.Focus()
                Return False
            End If

            ' FullName is normalized, so for example "C:\Data\..\" becomes "C:\" and is caught by
            ' the root check below.
            Dim di As New DirectoryInfo(txtPath.Text)

            ''パスがC:\の場合、エラーメッセージを呼ぶ
            If di.FullName.ToUpper() = "C:\" Then
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.PRJ_LOGON_Cドライブを指定したときのエラーメッセージ)
                txtPath.Focus()
                Return False
            End If

            ''パスが現在の保存先と同じならば、エラーメッセージを呼ぶ
            If String.Equals(Path.GetFullPath(Path.GetDirectoryName(GL.Path.P_DBPass)).TrimEnd(Path.DirectorySeparatorChar), di.FullName.TrimEnd(Path.DirectorySeparatorChar), StringComparison.OrdinalIgnoreCase) Then
                ' Both sides lose any trailing separator and are compared case-insensitively, so
                ' "D:\Data\" and "d:\data" count as the same folder.
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.PRJ_LOGON_移動先が現在の保存先と同じ)
                txtPath.Focus()
                Return False
            End If

            '通知作成起動中か？
            If Process.GetProcessesByName("F_TsutiSakusei").Length > 0 Then
                ' The move is refused while any process named F_TsutiSakusei is running.
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.PRJ_LOGON_通知作成起動中)
                Return False
            End If

            ' The database keeps its file name and is placed directly in the chosen folder.
            Dim NewDbPass As String = Path.Combine(txtPath.Text, Path.GetFileName(GL.Path.P_DBPass))
            ''ファイルが存在する場合、上書きするか確認
            If File.Exists(NewDbPass) Then
                If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.PRJ_LOGON_ファイルが存在_上書き) = Windows.Forms.DialogResult.No Then
                    txtPath.Focus()
                    Return False
                End If
            End If

            If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.PRJ_LOGON_データ移動確認) = Windows.Forms.DialogResult.No Then
                Return False
            End If

            ' Every attribute check runs before anything is copied, so a False from
            ' fncFileAttributes stops the move with nothing changed.
            Try

                'ファイル属性をチェックする（DBファイル）
                If Not ComShare.clsUtil.fncFileAttributes(GL.Path.P_DBPass) Then
                    Return False
                End If
                'ファイル属性をチェックする（管理DBファイル）
                If System.IO.File.Exists(GL.Path.P_ManagementPass) Then
                    If Not ComShare.clsUtil.fncFileAttributes(GL.Path.P_ManagementPass) Then
                        Return False
                    End If
                End If
                'ファイル属性をチェックする（イメージファイル）
                For Each strBuff As String In Directory.GetFiles(GL.Path.P_ImagePass, "*", System.IO.SearchOption.AllDirectories)
                    If Not ComShare.clsUtil.fncFileAttributes(strBuff) Then
                        Return False
                    End If
                Next
                'ファイル属性をチェックする（XMLファイル）
                For Each strBuff As String In Directory.GetFiles(GL.Path.P_XmlPass, "*", System.IO.SearchOption.AllDirectories)
                    If Not ComShare.clsUtil.fncFileAttributes(strBuff) Then
                        Return False
                    End If
                Next

                'DBファイル、管理DBファイルファイルをコピー
                File.Copy(GL.Path.P_DBPass, NewDbPass, True)
                ' The original is deleted only after every copy below has finished, so a failed
                ' copy leaves the database where it was.

                Dim newManage As String = Path.Combine(txtPath.Text, Path.GetFileName(GL.Path.P_ManagementPass))
                ' The management database is optional. It is copied here and deleted later only if
                ' it exists.
                If File.Exists(GL.Path.P_ManagementPass) Then
                    File.Copy(GL.Path.P_ManagementPass, newManage, True)
                End If

                'イメージをコピー
                My.Computer.FileSystem.CopyDirectory(GL.Path.P_ImagePass, Path.Combine(txtPath.Text, "Image"), True)
                'XMLをコピー
                My.Computer.FileSystem.CopyDirectory(GL.Path.P_XmlPass, Path.Combine(txtPath.Text, "Xml"), True)
                'AUTHをコピー
                My.Computer.FileSystem.CopyDirectory(Path.Combine(Path.GetDirectoryName(GL.Path.P_ORIGINALDB), "AUTH"), Path.Combine(txtPath.Text, "AUTH"), True)

                ' Source files and folders are removed only after all three CopyDirectory calls have
                ' finished.
                File.Delete(GL.Path.P_DBPass)
                If File.Exists(GL.Path.P_ManagementPass) Then
                    File.Delete(GL.Path.P_ManagementPass)
                End If
                ' DeleteAllContents removes each folder with everything under it, which leaves the
                ' copies in the new folder as the only ones.
                My.Computer.FileSystem.DeleteDirectory(GL.Path.P_ImagePass, FileIO.DeleteDirectoryOption.DeleteAllContents)
                My.Computer.FileSystem.DeleteDirectory(GL.Path.P_XmlPass, FileIO.DeleteDirectoryOption.DeleteAllContents)
                My.Computer.FileSystem.DeleteDirectory(Path.Combine(Path.GetDirectoryName(GL.Path.P_ORIGINALDB), "AUTH"), FileIO.DeleteDirectoryOption.DeleteAllContents)

                '上書きしてパス情報を更新
                GL.Path.P_DBPass = NewDbPass

                ' Both the current and the original database paths now name the new file. Because
                ' the AUTH folder is located beside P_ORIGINALDB, it now resolves to the copied
                ' AUTH folder.
                GL.Path.P_CURRENTDB = NewDbPass
                GL.Path.P_ORIGINALDB = NewDbPass

                GL.Path.P_ManagementPass = newManage
                ' The Image and Xml paths match the folder names used by the copies above.
                GL.Path.P_ImagePass = Path.Combine(txtPath.Text, "Image")

                GL.Path.P_XmlPass = Path.Combine(txtPath.Text, "Xml")

                ''//物理パスを書き込む
                ComShare.clsUtil.SavePhysicalPath("ManagementPass", GL.Path.P_ManagementPass)
                ' Only ManagementPass and DbPass are persisted here. The Image and Xml paths are
                ' updated only in GL.Path.
                ComShare.clsUtil.SavePhysicalPath("DbPass", GL.Path.P_DBPass)

            Catch ue As System.UnauthorizedAccessException
                ' An UnauthorizedAccessException at any step is reported as a file in use, and
                ' steps already done are not undone. Other exception types are not caught here.
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.PRJ_LOGON_ファイルが使用中の為コピーできない)
                Return False
            End Try

            ' This message is reached only when every copy, delete and path update has finished.
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.PRJ_LOGON_パス変更終了)
        End If

        '20200107　start　ローカルコピーモードへ変更
        If GL.Path.P_LanDBFlg Then
            '前回と比較してローカルコピーモードがOFF→ONの時　通知表に関する注意メッセージを表示
            If GL.clsGlobal.G_LocalCopyMode <> chkLocalCopy.Checked AndAlso chkLocalCopy.Checked Then
                ' The warning appears only when the mode goes from off to on. For example, saved
                ' False with the box checked prompts, while True to False or no change saves
                ' without asking. Declining returns False before the mode is stored.
                If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.PRJ_LOGON_LocalCopy_注意) = Windows.Forms.DialogResult.No Then
                    Return False
                End If
            End If
            ' The mode is kept in G_LocalCopyMode and persisted as "1" or "0".
            GL.clsGlobal.G_LocalCopyMode = chkLocalCopy.Checked
            If GL.clsGlobal.G_LocalCopyMode Then
                clsUtil.SaveSystemInfo("LocalCopyMode", "1")
            Else
                clsUtil.SaveSystemInfo("LocalCopyMode", "0")
            End If

        End If
        '20200107　end

        Return True
    End Function

    ''' <summary>
    ''' This handler has an empty body, so clicking the current-path label does nothing.
    ''' </summary>
    Private Sub lblNowPath_Click(sender As Object, e As EventArgs) Handles lblNowPath.Click

    End Sub
End Class
