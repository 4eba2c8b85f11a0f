' Lets the user set, change or clear the password, secret question and answer on the teacher
' record held in P_TC_INFO. Form_Load fills the question combo from the secret list, and
' UpdateSensei later uses the combo's selected index to pick the entry from that same list, so
' both must keep the same order. On OK, CheckValue runs first, and only a passing check reaches
' UpdateSensei, which writes the fields and saves them in one transaction. Both CheckValue and
' UpdateSensei branch on the no-password checkbox, which also clears and disables every input.
Imports ComDB
Imports ComShare
Imports ComShare.MS
Imports ComControl
Imports ComTeacher
Imports TaldeLix

Public Class F_Change
    Inherits ComHimaSubFormA

    ''' <summary>
    ''' T_INFO
    ''' </summary>
    Public Property P_TC_INFO As TC_INFO = Nothing

    ''' <summary>
    ''' Form_Load
    ''' </summary>
    ''' <param name="sender">
    ''' イベントメソッド化後に値設定
    ''' </param>
    ''' <param name="e">
    ''' イベントメソッド化後に値設定
    ''' </param>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        'コンボボックス設定
        Me.cmbSecret.Items.Clear()
        For Each secret As SY_SECRET In DBGlobal.G_SY.L_SY_SECRET.LIST
            Me.cmbSecret.Items.Add(secret.SecretNm)
        Next
        Me.cmbSecret.SelectedIndex = 0

        ' This 10-character limit matches the upper bound that CheckValue enforces.
        txtPass1.MaxLength = 10
        txtPass2.MaxLength = 10

    End Sub

    ''' <summary>
    ''' <para>Name: OnOKButton</para>
    ''' <para>Note: [OK]ボタン押下時処理</para>
    ''' <para>Return: Boolean</para>
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean

        ' CheckValue leaves through Exit Function on any failure, which returns the Boolean
        ' default of False, so nothing is saved and the form stays open.
        If Not Me.CheckValue Then Return False

        '先生テーブル更新処理
        If Not Me.UpdateSensei() Then Return False

        ' This message appears only after a commit. An exception from UpdateSensei is rethrown and
        ' passes out of this method, so the message is skipped.
        Call clsMsg.ShowMessage(Me, clsMsg.メッセージID.Normal_Info_Save)
        Return True

    End Function

    ''' <summary>
    ''' <para>Name: OnCloseButton</para>
    ''' <para>Note: [CLOSE]ボタン押下時処理</para>
    ''' <para>Return: Boolean</para>
    ''' </summary>
    Protected Overrides Function OnCloseButton() As Boolean

        '終了確認メッセージ
        If clsMsg.ShowMessage(Me, clsMsg.メッセージID.Normal_Question_Close) = Windows.Forms.DialogResult.No Then Return False
        Return True

    End Function

    ''' <summary>
    ''' パスワードを設定しないチェックボックス
    ''' </summary>
    Private Sub chkPass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPass.CheckedChanged
        ' Checking the box wipes both password boxes and resets the question to the first entry.
        ' Unchecking only re-enables the controls and does not restore earlier values.
        If chkPass.Checked Then
            txtPass1.Text = ""
            txtPass2.Text = ""
            txtPass1.Enabled = False
            txtPass1.TabStop = False
            txtPass2.Enabled = False
            txtPass2.TabStop = False

            cmbSecret.Enabled = False
            cmbSecret.SelectedIndex = 0
            cmbSecret.TabStop = False
            txtAnswer.Enabled = False
            txtAnswer.TabStop = False

            Me.txtPass1.Enabled = False
            ' Unchecking this fires its own handler, which sets the mask back to "*".
            Me.ComCheckBox_Showpassword.Checked = False
            Me.ComCheckBox_Showpassword.Enabled = False
        Else
            txtPass1.Enabled = True
            txtPass1.TabStop = True
            txtPass2.Enabled = True
            txtPass2.TabStop = True

            cmbSecret.Enabled = True
            cmbSecret.TabStop = True
            txtAnswer.Enabled = True
            txtAnswer.TabStop = True

            Me.ComCheckBox_Showpassword.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' <para>Name: UpdateSensei</para>
    ''' <para>Note: 先生テーブルの更新処理</para>
    ''' <para>Return: Boolean</para>
    ''' </summary>
    Private Function UpdateSensei() As Boolean
        Try
            DBGlobal.G_DB.Connect()
            Try
                DBGlobal.G_DB.BeginTransaction()

                ' In this branch the combo and text boxes are ignored. The record gets empty
                ' password and answer strings and the code -1.
                If chkPass.Checked Then
                    P_TC_INFO.Password = String.Empty
                    P_TC_INFO.SecretCd = -1
                    P_TC_INFO.Answer = String.Empty
                Else
                    ' The combo index maps directly into LIST, which relies on Form_Load having
                    ' added the names in list order.
                    Dim secretInfo As SY_SECRET = DBGlobal.G_SY.L_SY_SECRET.LIST(cmbSecret.SelectedIndex)
                    P_TC_INFO.Password = txtPass1.Text
                    P_TC_INFO.SecretCd = secretInfo.SecretCd
                    P_TC_INFO.Answer = txtAnswer.Text
                End If

                P_TC_INFO.updateM_SENSEI(DBGlobal.G_DB)

                DBGlobal.G_DB.Commit()

                Return True

            Catch ex As Exception
                ' Rolling back before rethrowing keeps a partial update from being saved. The
                ' outer Finally disconnects on every path, including after Return True.
                DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try
    End Function

    ''' <summary>
    ''' テキストボックスに入力した値をチェックする
    ''' </summary>
    Private Sub txtPass1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPass1.Validating
        Dim txt As ComEditEx = CType(sender, ComEditEx)
        If String.IsNullOrEmpty(txt.Text) Then
            Return
        End If

        '[全角が含まれる場合]
        If clsUtil.LenB(txtPass1.Text) <> txtPass1.Text.Length Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.Error_Fixed_Value_HalfSize)
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub txtAnswer_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtAnswer.Validating
        Dim byteNum As Integer = clsUtil.LenB(txtAnswer.Text)
        ' A value whose LenB is 21 or more is rejected, for example 11 characters that each count
        ' as 2.
        If byteNum > 20 Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.Error_Input_Now_Less_ENG, "全角１０")
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The checks run in order, and the first one that fails shows its message and focuses its box.
    ''' When chkPass is checked, every check is skipped and the method returns True.
    ''' </summary>
    Private Function CheckValue() As Boolean
        If chkPass.Checked = False Then
            If String.IsNullOrEmpty(txtPass1.Text) Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.Error_Input_Enter_NoOmission, "パスワード")
                txtPass1.Focus()
                Exit Function
            End If
            If txtPass2.Text = "" Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.Error_Input_Enter_NoOmission, "パスワード")
                txtPass2.Focus()
                Exit Function
            End If
            ' Length counts characters, so "abc" fails and "abcd" passes. txtPass2 is not measured
            ' separately, because the next check requires it to equal txtPass1.
            If txtPass1.Text.Length < 4 OrElse txtPass1.Text.Length > 10 Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.Error_Fixed_Value_HalfSize)
                txtPass1.Focus()
                Exit Function
            End If
            If txtPass1.Text <> txtPass2.Text Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.Error_Form_NoMatched)
                txtPass1.Focus()
                Exit Function
            End If

            If String.IsNullOrEmpty(txtAnswer.Text) Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.Error_Input_Enter_NoOmission, "秘密の質問")
                txtAnswer.Focus()
                Exit Function
            End If
        End If
        Return True
    End Function

    Private Sub ComCheckBox_Showpassword_CheckedChanged(sender As Object, e As EventArgs) Handles ComCheckBox_Showpassword.CheckedChanged
        Select Case Me.ComCheckBox_Showpassword.Checked
            Case True
                ' Clearing the mask character shows the typed text as plain characters.
                Me.txtPass1.PasswordChar = ""
                Me.txtPass2.PasswordChar = ""
            Case Else
                Me.txtPass1.PasswordChar = "*"
                Me.txtPass2.PasswordChar = "*"
        End Select

        Me.txtPass1.Focus()
    End Sub

End Class
