' Dialog for turning size-limited and full backups on or off, choosing a size and choosing a
' target folder. OnLoad copies the shared flags, size and folder from clsGlobal and Path into the
' controls. The checkbox handler keeps the size list and the folder controls enabled to match the
' checkboxes. OnOkButton checks the folder when either backup is on, or asks for confirmation when
' both are off. It then writes the values back to the shared settings and saves them through
' clsUtil.
Imports ComShare.GL
Imports ComShare
Imports ComShare.MS

Public Class F_Backup

#Region " IF共通部 "

    '---------------------------------------------------------
    ' オンロード
    '---------------------------------------------------------
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        ' A flag value of 1 means on; any other value is treated as off.
        If clsGlobal.G_BackupFlag = 1 Then
            Me.chkBackup.Checked = True
            Me.cmbSize.Enabled = True
        Else
            Me.chkBackup.Checked = False
            Me.cmbSize.Enabled = False
        End If

        If clsGlobal.G_FullBackupFlag = 1 Then
            Me.chkFull.Checked = True
        Else
            Me.chkFull.Checked = False
        End If

        ' The folder is needed by either kind of backup, so it stays editable while either flag is
        ' on.
        If clsGlobal.G_BackupFlag = 1 OrElse clsGlobal.G_FullBackupFlag = 1 Then
            Me.txtFolder.Enabled = True
            Me.btnRef.Enabled = True
        Else
            Me.txtFolder.Enabled = False
            Me.btnRef.Enabled = False
        End If


        Select Case clsGlobal.G_BackupSize
            Case Is = 3
                Me.cmbSize.SelectedIndex = 0
            Case Is = 5
                Me.cmbSize.SelectedIndex = 1
            Case Else
                ' Sizes from 10 up map in steps of ten from index 2, so 10 gives 2, 20 gives 3 and
                ' 30 gives 4; a size that is not a multiple of ten is rounded by CInt, so 15 gives
                ' 2.5, which becomes 2.
                Me.cmbSize.SelectedIndex = CInt((clsGlobal.G_BackupSize - 10) / 10 + 2)
        End Select

        Me.txtFolder.Text = Path.P_BackupPass

    End Sub

    ''' <summary>
    ''' Both checkboxes share this handler, which applies the same enabling rules that OnLoad
    ''' applies to the stored flags.
    ''' </summary>
    Private Sub chkBackup_CheckedChanged(sender As Object, e As EventArgs) Handles chkBackup.CheckedChanged, chkFull.CheckedChanged
        If Me.chkBackup.Checked Then
            Me.cmbSize.Enabled = True
        Else
            Me.cmbSize.Enabled = False
        End If

        If Me.chkBackup.Checked OrElse Me.chkFull.Checked Then
            Me.txtFolder.Enabled = True
            Me.btnRef.Enabled = True
        Else
            Me.txtFolder.Enabled = False
            Me.btnRef.Enabled = False
        End If

    End Sub

    Private Sub btnRef_Click(sender As Object, e As EventArgs) Handles btnRef.Click
        '***************************************************************************************
        '*処 理 概 要/     フォルダ参照を行う               
        '*引 数 説 明/     なし                     
        '***************************************************************************************
        Using dlg As New FolderBrowserDialog()
            dlg.Description = "ひまわり先生" & clsGlobal.G_Nendo.ToString() & "のデータをバックアップするフォルダを選択してください。"
            ' Starting at the current text opens the dialog on the folder already chosen.
            dlg.SelectedPath = Me.txtFolder.Text


            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Me.txtFolder.Text = dlg.SelectedPath

            End If

        End Using
    End Sub

    '---------------------------------------------------------
    ' OnOkButton
    '---------------------------------------------------------
    Protected Overrides Function OnOkButton() As Boolean

        ' The folder is only validated when at least one backup is on; with both off the user must
        ' confirm, and No rejects the OK.
        If ((Me.chkBackup.Checked OrElse Me.chkFull.Checked)) Then
            If (String.IsNullOrEmpty(Me.txtFolder.Text)) Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.入力済み,  _
                             "バックアップ先のフォルダ")
                Me.txtFolder.Focus()
                Return (False)
            End If


            If Not System.IO.Directory.Exists(Me.txtFolder.Text) Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.フォルダがありません, Me.txtFolder.Text)
                Me.txtFolder.Focus()
                Return (False)
            End If

            ' FullName is compared upper-cased, so only the exact root of drive C is refused here.
            Dim dirInfo As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(Me.txtFolder.Text)
            'ルートドライブを対象外とする

            If dirInfo.FullName.ToUpper() = "C:\" Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.バックアップフォルダ_ドライブ)
                Me.txtFolder.Focus()
                Return (False)
            End If

            Try
                Dim fno As Integer
                fno = FreeFile()
                ' Writing and deleting a small test file proves the folder is writable; any
                ' failure, including on delete, lands in the Catch and rejects the OK.
                FileOpen(fno, System.IO.Path.Combine(Me.txtFolder.Text, "TEST.TXT"), OpenMode.Output, OpenAccess.Write)
                Print(fno, "TEST")
                FileClose(fno)
                System.IO.File.Delete(System.IO.Path.Combine(Me.txtFolder.Text, "TEST.TXT"))
            Catch ex As Exception
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.保存エラー)
                Me.txtFolder.Focus()

                Return False
            End Try

        Else
            If clsMsg.ShowMessage(Me, clsMsg.メッセージID.バックアップの設定) = Windows.Forms.DialogResult.No Then
                Return (False)
            End If
        End If


        Select Case Me.cmbSize.SelectedIndex
            Case Is = 0
                clsGlobal.G_BackupSize = 3
            Case Is = 1
                clsGlobal.G_BackupSize = 5
            Case Else
                ' This inverts the OnLoad mapping, so index 2 gives 10 and index 4 gives 30; the
                ' size is stored even when the list is disabled.
                clsGlobal.G_BackupSize = (Me.cmbSize.SelectedIndex - 2) * 10 + 10
        End Select

        If Me.chkBackup.Checked = True Then
            clsGlobal.G_BackupFlag = 1
        Else
            clsGlobal.G_BackupFlag = 0
        End If

        If Me.chkFull.Checked = True Then
            clsGlobal.G_FullBackupFlag = 1
        Else
            clsGlobal.G_FullBackupFlag = 0
        End If

        ' Path.P_BackupPass is the shared backup folder setting, distinct from System.IO.Path,
        ' which is always written out in full here.
        Path.P_BackupPass = Me.txtFolder.Text

        '-------------------------------------------------------------------------------------------

        clsUtil.SaveSystemInfo("BackupFlag", clsGlobal.G_BackupFlag.ToString)
        clsUtil.SaveSystemInfo("BackupSize", clsGlobal.G_BackupSize.ToString)
        clsUtil.SaveSystemInfo("FullBackup", clsGlobal.G_FullBackupFlag.ToString)

        Dim dirName As String = System.IO.Path.GetFileName(Path.P_BackupPass)

        ' A folder that sits directly in the parent of the current directory is saved in relative
        ' form. For example, with current directory D:\App\Bin and folder D:\App\Backup, the value
        ' saved is ..\Backup. Any other folder is saved as entered, and the comparison ignores
        ' case.
        If Path.P_BackupPass.ToLower() = System.IO.Path.Combine(System.IO.Path.GetFullPath("..\"), dirName).ToLower() Then
            clsUtil.SavePhysicalPath("BackupPass", System.IO.Path.Combine("..\", dirName))
        Else
            clsUtil.SavePhysicalPath("BackupPass", Path.P_BackupPass)
        End If

        ' Returning True happens only after every shared value and saved setting has been updated.
        Return True
    End Function

#End Region

End Class
