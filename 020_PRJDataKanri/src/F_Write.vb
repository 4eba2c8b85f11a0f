' Dialog form that writes the teacher's data to a new database file the user picks. Its load-time
' defaults come from print-default records, and OK saves them back. OnLoad compares G_TeacherKbn
' with 先生区分.クラス担任 to pick one of two control sets, and the CheckedChanged handlers keep those
' check boxes consistent. OnOkButton turns the control states into exporttype, senka and zennen,
' builds a folder name, then creates and checks the target database. It then updates G_DB and
' writes the export inside paired transactions, and when senka is set it backs up first and
' deletes local data afterwards.
Imports ComDB.DBGlobal
Imports ComLib.DB
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports ComTeacher

Public Class F_Write

    ''' <summary>
    ''' ロード時
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Dim printdefault As TC_PRINT_DEFAULT

        ' Defaults are keyed by the form's Name: S02 restores the second check box and S01 the
        ' third, matching what OnOkButton stores.
        printdefault = G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        If G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.クラス担任) Then
            ' OnOkButton stores TimeStamp 1 when the first option is left checked and 0 otherwise,
            ' so a non-zero value restores the check.
            If G_TC.D_TC_INFO.TimeStamp <> 0 Then
                chkOption1.Checked = True
            Else
                chkOption1.Checked = False
            End If
            ' S02 is applied before S01, so chkOption2_CheckedChanged has already cleared and
            ' disabled chkOption3 when S02 is "1".
            If printdefault.S02 = "1" Then
                chkOption2.Checked = True
            Else
                chkOption2.Checked = False
            End If
            pnlSenka.Visible = False
            If printdefault.S01 = "1" Then chkOption3.Checked = True
        Else
            If G_TC.D_TC_INFO.TimeStamp <> 0 Then
                chkSenka1.Checked = True
            Else
                chkSenka1.Checked = False
            End If
            If printdefault.S02 = "1" Then
                chkSenka2.Checked = True
            Else
                chkSenka2.Checked = False
            End If

            ' These start disabled, matching the state rdbAllData_CheckedChanged sets while
            ' rdbAllData is checked.
            cmbClass.Enabled = False
            txtPassword.Enabled = False
            pnlGakutan.Visible = False

            Dim targetclass As TC_CLASS
            cmbClass.Items.Clear()
            ' Only this teacher category's 担任クラス entries are listed; selecting index 0 raises
            ' cmbClass_SelectedIndexChanged, which loads the stored password for the first class.
            For Each targetclass In G_TC.L_TC_CLASS.FindList(G_TeacherKbn, CInt(CS.InputCharTypeExtend.ToID(CS.clsCst.クラス区分.担任クラス)))
                cmbClass.Items.Add(targetclass)
            Next
            cmbClass.SelectedIndex = 0

            If printdefault.S01 = "1" Then chkSenka3.Checked = True

        End If

    End Sub

    ''' <summary>
    ''' Keeps the second and third options exclusive: checking the second clears and locks the
    ''' third, so both are never saved as "1".
    ''' </summary>
    Private Sub chkOption2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOption2.CheckedChanged
        If chkOption2.Checked = True Then
            chkOption3.Checked = False
            chkOption3.Enabled = False
        Else
            chkOption3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same exclusion for the 専科 group, except the third box is re-enabled only while rdbAllData is
    ''' checked, because the class export path ignores it.
    ''' </summary>
    Private Sub chkSenka2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSenka2.CheckedChanged
        If chkSenka2.Checked = True Then
            chkSenka3.Checked = False
            chkSenka3.Enabled = False
        ElseIf rdbAllData.Checked = True Then
            chkSenka3.Enabled = True
        Else
            chkSenka3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Leaving all-data clears both options so neither carries into the class export, and unlocks
    ''' class choice and password entry.
    ''' </summary>
    Private Sub rdbAllData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAllData.CheckedChanged
        If rdbAllData.Checked = True Then
            chkSenka2.Enabled = True
            chkSenka3.Enabled = True
            cmbClass.Enabled = False
            txtPassword.Enabled = False
        Else
            chkSenka2.Enabled = False
            chkSenka3.Enabled = False
            chkSenka2.Checked = False
            chkSenka3.Checked = False
            cmbClass.Enabled = True
            txtPassword.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' クラス変更
    ''' </summary>
    Private Sub cmbClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbClass.SelectedIndexChanged

        Dim targetclass As TC_CLASS
        Dim printdefault As TC_PRINT_DEFAULT

        ' The per-class record is keyed by ClassId, and its S01 holds password text, unlike the
        ' form-keyed record where S01 is a "0"/"1" flag; OnOkButton writes it back after a class
        ' export.
        targetclass = DirectCast(cmbClass.SelectedItem, TC_CLASS)
        printdefault = G_TC.L_TC_PRINT_DEFAULT.FindData(targetclass.ClassId)

        txtPassword.Text = printdefault.S01

    End Sub

    ''' <summary>
    ''' OKボタンクリック時
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        Dim senka As Boolean
        Dim zennen As Boolean
        Dim senkateacher As TC_CLASS = Nothing
        Dim exporttype As Integer
        Dim savedir As String
        Dim DB_Export As clsDB
        Dim printdefault As TC_PRINT_DEFAULT
        Dim choose As Integer
        Dim exportdata As String = String.Empty

        ' Per the Select Case below, exporttype 0 exports everything, 1 only 週案のみ, and 2 the
        ' 専科受け渡し data of one class. senka adds a backup and local deletion, and zennen adds a time
        ' suffix and stores TimeStamp 0.
        exporttype = 0
        senka = False
        zennen = False

        If G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.クラス担任) Then
            If chkOption3.Checked = True Then exporttype = 1
            If chkOption1.Checked = False Then zennen = True
            If chkOption2.Checked = True Then senka = True
        Else
            If rdbSenkaData.Checked = True Then
                ' An empty password passes unless the user answers No to 警告21; a non-empty one
                ' must pass CheckPassword, and either refusal keeps the dialog open by returning
                ' False.
                If String.IsNullOrEmpty(txtPassword.Text) Then
                    If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.警告21) = DialogResult.No Then
                        Me.txtPassword.Focus()
                        Return False
                    End If
                ElseIf DataReadWrite.CheckPassword(txtPassword.Text) = False Then
                    ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.警告56)
                    Me.txtPassword.Focus()
                    Return False
                End If
                exportdata = txtPassword.Text
            End If
            If rdbAllData.Checked = True Then
                If chkSenka3.Checked = True Then exporttype = 1
                If chkSenka2.Checked = True Then senka = True
            Else
                ' Any choice other than all-data is the class export, which ignores chkSenka2 and
                ' chkSenka3, so senka stays False on this path.
                exporttype = 2
            End If
            If chkSenka1.Checked = False Then zennen = True
            ' The selected class names the folder and filters the 専科受け渡し export by its ClassId.
            senkateacher = DirectCast(cmbClass.SelectedItem, TC_CLASS)
        End If

        ' A クラス担任 teacher with exactly one class gets that class's year and group in the folder
        ' name.
        If G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.クラス担任) AndAlso G_TC.L_TC_CLASS.LIST.Count = 1 Then
            choose = 1
        Else
            choose = 0
        End If

        If choose Then
            If exporttype = 1 Then
                ' With Nen 3 and Kumi 2, the name is G_Wareki, then "_3年2組_", the teacher name,
                ' "先生" and "（週案のみ）".
                savedir = G_Wareki & "_" & (G_TC.L_TC_CLASS.LIST(0).Nen.ToString & "年" & G_TC.L_TC_CLASS.LIST(0).Kumi.ToString & "組") & "_" & G_TC.D_TC_INFO.TeacherNm & "先生（週案のみ）"
            Else
                savedir = G_Wareki & "_" & (G_TC.L_TC_CLASS.LIST(0).Nen.ToString & "年" & G_TC.L_TC_CLASS.LIST(0).Kumi.ToString & "組") & "_" & G_TC.D_TC_INFO.TeacherNm & "先生"
            End If
        Else
            If exporttype <> 2 Then
                If exporttype = 1 Then
                    savedir = G_Wareki & "_" & G_TC.D_TC_INFO.TeacherNm & "先生（週案のみ）"
                Else
                    savedir = G_Wareki & "_" & G_TC.D_TC_INFO.TeacherNm & "先生"
                End If
            Else
                savedir = G_Wareki & "_" & G_TC.D_TC_INFO.TeacherNm & "先生_" & senkateacher.Nen.ToString & "年" & senkateacher.Kumi & "組"
            End If
        End If
        ' MMddHHmm appends eight digits (month, day, hour, minute), so repeated exports with the
        ' first option unchecked get distinct names.
        If zennen Then savedir &= Now.ToString("MMddHHmm")

        savedir = clsUtil.SDFSaveDialog(Me, savedir, "保存先を指定してください")
        ' An empty result ends the method before any backup, database creation or write.
        If String.IsNullOrEmpty(savedir) Then Return False

        If senka Then
            ' The backup is taken before anything else is written, and well before DeleteAllData
            ' runs later in the transaction.
            DataReadWrite.BackupData(G_TC, Nothing)
        End If

        If clsDB.CreateDataBase(savedir) = False Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.警告75)
            Return False
        End If

        '印刷パラメータ登録
        printdefault = G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        ' TeacherId and Title are set before SetData, while S01 and S02 are set afterwards; all of
        ' them reach the database through updateM_PRINT_DEFAULT inside the transaction.
        printdefault.TeacherId = G_TeacherId
        printdefault.Title = Me.Name
        G_TC.L_TC_PRINT_DEFAULT.SetData(printdefault)
        If G_TC.D_TC_INFO.TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.クラス担任) Then
            If chkOption2.Checked = True Then
                printdefault.S02 = "1"
            Else
                printdefault.S02 = "0"
            End If
            If chkOption3.Checked = True Then
                printdefault.S01 = "1"
            Else
                printdefault.S01 = "0"
            End If
        Else
            If chkSenka2.Checked = True Then
                printdefault.S02 = "1"
            Else
                printdefault.S02 = "0"
            End If
            If chkSenka3.Checked = True Then
                printdefault.S01 = "1"
            Else
                printdefault.S01 = "0"
            End If
        End If

        DB_Export = New clsDB

        Try
            ' A file of another version or of no recognised format is rejected with 警告20, which
            ' receives G_Nendo twice.
            Select Case DB_Export.CheckDB(savedir)
                Case clsDB.チェック結果.違うバージョンのファイル形式, clsDB.チェック結果.ファイル形式で無い
                    ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.警告20, G_Nendo.ToString, G_Nendo.ToString)
                    Return False
            End Select

            G_DB.Connect()
            DB_Export.Connect(savedir, False)

            Try
                ' Both transactions open together, so print defaults, the D_TC_INFO flags, the
                ' export and any deletion succeed or roll back as one unit.
                G_DB.BeginTransaction()
                DB_Export.BeginTransaction()

                '印刷パラメータを更新
                printdefault.updateM_PRINT_DEFAULT(G_DB)

                ' TimeStamp is read back by OnLoad next time to preset the first option.
                If zennen = False Then
                    G_TC.D_TC_INFO.TimeStamp = 1
                Else
                    G_TC.D_TC_INFO.TimeStamp = 0
                End If
                If senka Then
                    G_TC.D_TC_INFO.DataDel = 1
                Else
                    G_TC.D_TC_INFO.DataDel = 0
                End If
                G_TC.D_TC_INFO.updateM_SENSEI(G_DB)

                ' The target's M_EXPORT table receives the export type, the selected class and the
                ' password text before the data is copied.
                DataReadWrite.CreateTableM_EXPORT(DB_Export, G_TC, exporttype, senkateacher, exportdata)

                Select Case exporttype
                    Case 0, 1
                        If exporttype = 0 Then
                            DataReadWrite.ExportData(G_DB, DB_Export, DataReadWrite.書き出しタイプ.全て, "", Nothing)
                        Else
                            DataReadWrite.ExportData(G_DB, DB_Export, DataReadWrite.書き出しタイプ.週案のみ, "", Nothing)
                        End If
                    Case 2
                        DataReadWrite.ExportData(G_DB, DB_Export, DataReadWrite.書き出しタイプ.専科受け渡し, senkateacher.ClassId, Nothing)
                End Select

                If senka Then
                    ' Runs only after ExportData succeeded in the same G_DB transaction, so a
                    ' later failure rolls the deletion back too.
                    DataReadWrite.DeleteAllData(G_DB, DataReadWrite.削除タイプ.先生学級専科を残す)
                End If

                ' After a class export by a 一般専科 teacher, the password is stored in the
                ' class-keyed record so cmbClass_SelectedIndexChanged offers it next time.
                If G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.一般専科) Then
                    If exporttype = 2 Then
                        printdefault = G_TC.L_TC_PRINT_DEFAULT.FindData(senkateacher.ClassId)
                        printdefault.TeacherId = G_TeacherId
                        printdefault.Title = senkateacher.ClassId
                        printdefault.S01 = txtPassword.Text
                        G_TC.L_TC_PRINT_DEFAULT.SetData(printdefault)
                        printdefault.updateM_PRINT_DEFAULT(G_DB)
                    End If
                End If

                ' The export file is committed first, then G_DB.
                DB_Export.Commit()
                G_DB.Commit()

            Catch ex As Exception
                ' Both sides roll back and the exception is rethrown, so the result messages below
                ' are skipped.
                DB_Export.RollBack()
                G_DB.RollBack()
                Throw
            End Try

        Finally
            ' Runs on every exit from the outer Try, including the early Return False after
            ' CheckDB.
            G_DB.DisConnect(True)
            DB_Export.DisConnect(True)
        End Try

        If senka Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.情報18, "ひまわり先生")
            ' The method still returns True, but DialogResult Abort lets a caller tell the
            ' deleting export from a plain one.
            Me.DialogResult = DialogResult.Abort
        Else
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.情報17)
        End If

        Return True
    End Function

End Class
