' A dialog asks for an authentication code for one of two feature areas, chosen by AuthKbn (0 or
' 1). On load it sets the title and instructions for that area. If the authentication file is
' missing, it leaves only a close button. It also decides whether to show the note about skipping
' entry. The OK button and the Enter key both run CheckValue. A matching code is saved to the
' authentication file in a transaction and marks G_Authentication(AuthKbn). Closing clears
' G_AuthenticationFlag for area 0.
Imports ComControl
Imports ComDB
Imports ComLib.DB
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComShare.MS
Imports ComShare.clsUtil
Public Class ComAuthentication

#Region "Property"

    ''' <summary>
    ''' 新教師モードの場合、True
    ''' </summary>
    ''' <remarks></remarks>
    Public Property NewTeacherMode As Boolean = False

    ''' <summary>
    ''' 認証区分
    ''' <para>０ － テスト付録</para>
    ''' <para>１ － 形成プリント付録</para>
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>

    Public Property AuthKbn As Integer = 0

#End Region

#Region " フォーム処理 "

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '
        '// 画面タイトル等の設定
        '
        Select Case AuthKbn
            ' Only 0 and 1 are handled; any other AuthKbn keeps the designer's title and labels.
            Case 0
                Me.Text = "テスト付録機能の認証"
                Me.TitleString = Me.Text
                Label1.Text = "テストに関連するすべての機能のご利用には" & ControlChars.CrLf & _
                              "テスト用「認証コード」の入力が必要です。"
                Label3.Text = "「認証コード」は光文書院 テスト教師用ふろく「ひまわりROM」の" & ControlChars.CrLf & _
                              "ディスクまたは台紙に記載されています。"
            Case 1
                Me.Text = "形成プリント付録機能の認証"
                Me.TitleString = Me.Text
                Label1.Text = "形成プリントに関連するすべての機能のご利用には" & ControlChars.CrLf & _
                              "プリント用「認証コード」の入力が必要です。"
                Label3.Text = "「認証コード」は光文書院 形成プリント教師用に添付の" & ControlChars.CrLf & _
                              "説明書に記載されています。"
        End Select
        '
        '// 認証ファイルが存在しない場合
        '
        If Not System.IO.File.Exists(clsUtil.GetAuthenticationPath) Then

            ' Without the authentication file there is nowhere to save a code, so entry and OK are
            ' hidden and only closing remains.
            Panel1.Visible = False
            btnOK.Visible = False

            ' The old width is kept because the formula below uses both the old and the new width.
            Dim dOldBtnCloseWidth As Integer = btnClose.Width
            btnClose.ImageName = "ポップアップ閉じる"

            ' This centres the new close button on the span from OK's left edge to the old close
            ' button's right edge. Example: OK.Left 100, Close.Left 300, old width 100, new width
            ' 120 gives (100+300+100-120)/2 = 190.
            btnClose.Left = CInt((btnOK.Left + btnClose.Left + dOldBtnCloseWidth - btnClose.Width) / 2)

        End If
        '
        '// 形成プリントの場合、「保健のみの場合は認証コードを入力せずにOKを押してください。」を非表示
        '
        If AuthKbn = 1 Then
            ' For the print area (AuthKbn 1) the skip-entry note is never shown.
            lblHoken.Visible = False
            Return
        End If
        ' The 専科 teacher class always sees the note, without the subject check below.
        If G_TeacherKbn.ToString = CS.clsCst.先生区分.専科.ToID Then
            lblHoken.Visible = True
            Return
        End If
        '
        '// 専科の場合
        ' 
        If DBGlobal.G_TC.CheckSenkaSubjectEx(CS.clsCst.教科コード.保健体育.ToID) Then
            lblHoken.Visible = True
            Return
        End If
        lblHoken.Visible = False
    End Sub

#End Region

#Region "コントロールイベント"
    Private Sub txtPassword_PressEnterKey(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.PressEnterKey
        ' The result is reset first, so a failed check leaves the dialog open.
        Me.DialogResult = System.Windows.Forms.DialogResult.None
        If Me.OnOkButton Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

#End Region


#Region "ボタン押下処理"

    ''' <summary>
    ''' OKボタン押下処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>削除の場合はこのメソッドをオーバーライドする必要有り</remarks>
    Protected Overrides Function OnOkButton() As Boolean

        If Not CheckValue() Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Closeボタン押下処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnCloseButton() As Boolean

        '
        '// テスト作成機能
        '
        If AuthKbn = 0 Then
            '
            '// 認証OFF（重複チェック等で必要なため設定を戻す）
            '
            G_AuthenticationFlag = False
        End If

        Return True
    End Function

#End Region

#Region "入力チェック"

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckValue() As Boolean

        '
        '// 入力チェック
        '

        If String.IsNullOrEmpty(txtPassword.TextValue) Then
            ' An empty code is rejected when AuthKbn is 1. It is also rejected when the teacher
            ' class is 新教師Ｂ and the health subject check fails. Otherwise it passes to the step
            ' below.
            If Not (AuthKbn <> 1 AndAlso (G_TeacherKbn.ToString <> CS.clsCst.先生区分.新教師Ｂ.ToID OrElse DBGlobal.G_TC.CheckSenkaSubjectEx(CS.clsCst.教科コード.保健体育.ToID))) Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.入力必須, "認証コード")
                txtPassword.Focus()
                Return False
            End If
        End If
        '
        '// 認証コードの設定
        '
        If String.IsNullOrEmpty(txtPassword.TextValue) Then
            ' An accepted empty code only sets G_AuthenticationFlag. It saves nothing and leaves
            ' G_Authentication unchanged.
            G_AuthenticationFlag = True
            Return True
        End If

        '
        '// 認証コードチェック
        '
        If txtPassword.TextValue = G_AuthenticationCode(AuthKbn) Then
            '
            '// 認証コード保存
            '
            Dim db As New clsDB
            Try
                db.Connect(GetAuthenticationPath, False)
                db.BeginTransaction()

                '保存
                clsUtil.SaveAuthenticationCode(db, Me.AuthKbn, Me.txtPassword.TextValue)

                db.Commit()
            Catch ex As Exception
                ' On failure the save is rolled back and the exception rethrown, so
                ' G_Authentication is not set and no message is shown. The Finally block still
                ' disconnects.
                db.RollBack()
                Throw
            Finally
                db.DisConnect(True)
            End Try


            ' This is reached only after the commit succeeded.
            G_Authentication(AuthKbn) = True
            If Me.NewTeacherMode Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.新モード_認証用パス通過)
            Else
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.保存完了, "認証")
            End If
            Return True
        Else
            ' A wrong code keeps the dialog open with focus back on the input.
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.新モード起動_本体テストNG)
            txtPassword.Focus()
            Return False
        End If

    End Function

#End Region

End Class
