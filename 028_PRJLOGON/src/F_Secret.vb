Imports ComDB
Imports ComShare.MS

''' <summary>
''' 秘密の質問。パスワードを忘れた先生が、登録した秘密の質問に答えると、パスワードの変更画面に進む。
''' </summary>
Public Class F_Secret

    ''' <summary>パスワードを忘れた先生</summary>
    Public Property P_TC_INFO As ComTeacher.TC_INFO = Nothing

    ''' <summary>
    ''' P_TC_INFO must be set before the form loads; its SecretCd picks the question shown.
    ''' </summary>
    Private Sub F_Secret_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lblQuestion.Text = DBGlobal.G_SY.L_SY_SECRET.FindData(P_TC_INFO.SecretCd).SecretNm
    End Sub

    ''' <summary>[OK]時の処理：答えが合えばパスワードの変更画面</summary>
    Protected Overrides Function OnOkButton() As Boolean
        ' The answer must match the stored one as typed, with no trimming.
        If txtAnswer.Text <> P_TC_INFO.Answer Then
            '不正解
            clsMsg.ShowMessage(Me, 188)
            txtAnswer.Focus()
            Return False
        End If

        '正解です。パスワードの変更画面に移動します。
        clsMsg.ShowMessage(Me, 189)
        Using frm As New F_Change
            ' This form is hidden and F_Change is owned by this form's Owner, so the change screen
            ' takes its place; True is returned only after F_Change closes.
            Me.Hide()
            frm.P_TC_INFO = P_TC_INFO
            frm.ShowDialog(Me.Owner)
        End Using

        Return True
    End Function

End Class
