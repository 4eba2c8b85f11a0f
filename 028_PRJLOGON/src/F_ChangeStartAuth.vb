Imports ComControl
''' <summary>
''' Lets the user set or clear a startup password. On OK, CheckValue validates the two text boxes
''' unless chkPass is checked. UpdateStartAuth then scrambles the text with fncPassEncode, keeps it
''' in ComShare.GL.clsGlobal.G_KidoPassword and writes it to the system info under "KidoPassword".
''' When chkPass is checked the boxes are emptied, and the empty text passes through fncPassEncode
''' unchanged. Closing asks for confirmation and is refused when the user answers No.
''' </summary>
Public Class F_ChangeStartAuth
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '入力項目に文字数を設定
        txtPass1.MaxLength = 10
        ' The limit of 10 matches the upper bound that CheckValue enforces.
        txtPass2.MaxLength = 10

    End Sub
    ''' <summary>
    ''' Validation runs before saving, so nothing is written for invalid input. Message 191 is shown
    ''' only after a successful save.
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        If CheckValue() = False Then
            Return False
        End If

        'パスワードを更新
        If UpdateStartAuth() = False Then
            Return False
        End If

        'メッセージの表示
        ComShare.MS.clsMsg.ShowMessage(Me, 191)

        Return True
    End Function

    Protected Overrides Function OnCloseButton() As Boolean
        'メッセージの表示
        If ComShare.MS.clsMsg.ShowMessage(Me, 190) = System.Windows.Forms.DialogResult.No Then
            Return False
        End If

        Return True
    End Function

    Private Sub chkPass_CheckedChanged(sender As Object, e As EventArgs) Handles chkPass.CheckedChanged
        ' Clearing and disabling both boxes makes CheckValue skip its checks and leads to an empty
        ' password being saved. Unchecking re-enables the boxes but leaves them empty.
        If chkPass.Checked Then
            txtPass1.Text = ""
            txtPass2.Text = ""
            txtPass1.Enabled = False
            txtPass1.TabStop = False
            txtPass2.Enabled = False
            txtPass2.TabStop = False
            ' Unchecking here fires the show-password handler, which restores the "*" masking
            ' before the option is disabled.
            ComCheckBox_ShowPassword.Checked = False
            ComCheckBox_ShowPassword.Enabled = False
        Else
            txtPass1.Enabled = True
            txtPass1.TabStop = True
            txtPass2.Enabled = True
            txtPass2.TabStop = True
            ComCheckBox_ShowPassword.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Any exception raised while encoding or saving becomes False, so OnOkButton shows no success
    ''' message.
    ''' </summary>
    Private Function UpdateStartAuth() As Boolean
        Dim UpdateResult As Boolean = False
        Dim PassWord As String = Nothing

        Try

            'パスワードの暗号化
            PassWord = fncPassEncode(txtPass1.Text)

            '起動パスワードをグローバルに保持
            ComShare.GL.clsGlobal.G_KidoPassword = PassWord

            'システムファイル書込み
            ComShare.clsUtil.SaveSystemInfo("KidoPassword", ComShare.GL.clsGlobal.G_KidoPassword.ToString())

            UpdateResult = True
        Catch ex As Exception
            UpdateResult = False
        End Try
        Return UpdateResult
    End Function
    Private Function getRandom() As Integer
        Dim rand As Int32
        getRandom = 0 '初期化
        Dim byteArray(3) As Byte
        ' Four bytes from the cryptographic generator are read as a signed Int32.
        Using p As New System.Security.Cryptography.RNGCryptoServiceProvider()
            p.GetBytes(byteArray)
        End Using
        rand = BitConverter.ToInt32(byteArray, 0)
        '0-9の範囲で返す
        getRandom = System.Math.Abs(rand Mod 10)
    End Function

    ''' <summary>
    ''' Returns Nothing or empty input as is, and returns Nothing on any exception. Otherwise it
    ''' puts a random digit before each character and one at the end, e.g. "ab" → "3a7b1". Because
    ''' of this, the same password gives a different result on each call.
    ''' </summary>
    Private Function fncPassEncode(ByVal prmPassString As String) As String
        Dim byt() As Byte
        Dim deString As String = Nothing
        Dim passLen As Integer
        Dim i As Integer
        Dim mixString As String = ""
        Dim byteString As String = ""
        Dim j As Integer
        passLen = 0

        Dim retPassString As String = Nothing

        Try

            If String.IsNullOrEmpty(prmPassString) = True Then
                retPassString = prmPassString

                Return retPassString
            End If

            'パスワードのスクランブル
            deString = prmPassString 'パスワード平文
            passLen = prmPassString.Length
            mixString = ""
            For i = 1 To passLen
                mixString = mixString & getRandom().ToString & deString.Substring(i - 1, 1)
            Next
            mixString = mixString & getRandom.ToString
            '８ビットコード変換
            byt = System.Text.Encoding.UTF8.GetBytes(mixString)
            '８ビットコードをスペース付き文字列に変換
            byteString = ""
            For j = 1 To UBound(byt)
                byteString = byteString & " " & byt(j).ToString
            Next j


            'base64に変換
            retPassString = System.Convert.ToBase64String(byt)

        Catch ex As Exception
            retPassString = Nothing
        End Try


        Return retPassString

    End Function

    ''' <summary>
    ''' Handles both boxes. Cancelling keeps focus in the offending box until it is corrected; empty
    ''' text passes here and is caught by CheckValue.
    ''' </summary>
    Private Sub txtPass1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPass1.Validating, txtPass2.Validating
        Dim txt As ComControl.ComEdit = sender

        If String.IsNullOrEmpty(txt.Text) = False Then

            '全角文字→2byte,半角文字→1byte
            If ComShare.clsUtil.LenB(txt.Text) <> txt.Text.Length Then
                'バイトチェックで全角チェック
                ComShare.MS.clsMsg.ShowMessage(Me, 121)
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure: both boxes filled, length 4–10, letters
    ''' and digits only, then equality. Only txtPass1 is checked for length and characters, and the
    ''' final equality test makes txtPass2 meet the same rules.
    ''' </summary>
    Private Function CheckValue() As Boolean
        If chkPass.Checked = False Then
            If String.IsNullOrEmpty(txtPass1.Text) Then
                ComShare.MS.clsMsg.ShowMessage(Me, 177, "パスワード")
                txtPass1.Focus()
                Return False
            End If
            If txtPass2.Text = "" Then
                ComShare.MS.clsMsg.ShowMessage(Me, 177, "パスワード")
                txtPass2.Focus()
                Return False
            End If
            ' E.g. "abc" (3) fails and "abcd" passes.
            If txtPass1.TextLength < 4 OrElse txtPass1.TextLength > 10 Then
                ComShare.MS.clsMsg.ShowMessage(Me, 121)
                txtPass1.Focus()
                Return False
            End If
            '半角英数チェック
            Dim checkPass As String
            checkPass = txtPass1.Text
            If System.Text.RegularExpressions.Regex.IsMatch(checkPass, "^[a-zA-Z0-9]+$") = False Then
                ComShare.MS.clsMsg.ShowMessage(Me, 397)
                txtPass1.Focus()
                Return False
            End If
            If txtPass1.Text <> txtPass2.Text Then
                ComShare.MS.clsMsg.ShowMessage(Me, 3)
                txtPass1.Focus()
                Return False
            End If
        End If
        Return True

    End Function

    Private Sub ComCheckBox_ShowPassword_CheckedChanged(sender As Object, e As EventArgs) Handles ComCheckBox_ShowPassword.CheckedChanged
        If ComCheckBox_ShowPassword.Checked Then
            txtPass1.PasswordChar = ""
            txtPass2.PasswordChar = ""
        Else
            txtPass1.PasswordChar = "*"
            txtPass2.PasswordChar = "*"
        End If
        'FocusがPasswordCharプロパティ変更時にデフォルトに戻る注釈に基づき、押されたチェックボックスにフォーカスを当てず、PassWordTextBoxにフォーカスを当てる
        txtPass1.Focus()
    End Sub
End Class
