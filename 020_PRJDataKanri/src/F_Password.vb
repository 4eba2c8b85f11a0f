' Prompts for a password and accepts the dialog only when the typed text equals the expected
' password that the caller puts in strPassword. The Enter key in the text box and the OK button
' override both go through OnOkButton, which delegates to CheckValue. CheckValue runs three checks
' in order: the entry must not be empty, must be 4 to 10 characters long, and must match. The
' first failing check shows its message, returns focus to the text box and stops the rest.
Imports ComShare.MS
Imports ComShare.VL
Imports ComShare.GL
Imports ComDB
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports GrapeCity.Win.Input
Imports ComControl.ComHimaButton
Imports ComControl.ComHimaEdit
Imports ComControl.ComHimaLabel
Imports System.Runtime.InteropServices
''' <summary>
''' 「パスワード入力」フォーム
''' </summary>
''' <remarks>
''' </remarks>
Partial Public Class F_Password
    Inherits ComControl.ComHimaSubFormA

    '========================================================================================
    ' クラス内変数宣言
    '========================================================================================
#Region "クラス内変数宣言"

    ''' <summary>
    ''' Holds the expected password, set by the caller before the form is shown. Entries shorter
    ''' than 4 or longer than 10 characters are rejected before the comparison, so only an expected
    ''' value of 4 to 10 characters can ever be matched.
    ''' </summary>
    Public Property strPassword As String = String.Empty

#End Region

    '========================================================================================
    ' プロパティ
    '========================================================================================

#Region "プロパティ"


#End Region

    '========================================================================================
    ' イベントの定義
    '========================================================================================

#Region "イベント"

    ''' <summary>
    ''' EnterKey押下イベント
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント変数</param>
    ''' <remarks></remarks>
    Private Sub txtPassword_PressEnterKey(sender As Object, e As EventArgs) Handles txtPassword.PressEnterKey
        ' Resets the result first, so a failed check leaves the dialog open with no result instead
        ' of keeping an earlier value.
        Me.DialogResult = Windows.Forms.DialogResult.None
        ' Reuses the OK-button validation, so pressing Enter and clicking OK apply the same
        ' checks.
        If OnOkButton() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub


#End Region

    '========================================================================================
    ' オーバーライド
    '========================================================================================

#Region "オーバーライド"

    ''' <summary>
    ''' OKボタンの押下処理
    ''' </summary>
    ''' <returns>True:正常 False:異常</returns>
    ''' <remarks>
    ''' </remarks>
    Protected Overrides Function OnOkButton() As Boolean

        ' Any check failure returns False here; the dialog then stays open for another attempt.
        If CheckValue() = False Then
            '入力項目をチェックする
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Closeボタンの押下処理
    ''' </summary>
    ''' <returns>True:正常 False:異常</returns>
    ''' <remarks>
    ''' </remarks>
    Protected Overrides Function OnCloseButton() As Boolean

        ' Closing is never blocked by validation, so the dialog can always be cancelled.
        Return True

    End Function

#End Region

    '========================================================================================
    ' メソッド
    '========================================================================================

#Region "メソッド"

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns>True:正常 False:異常</returns>
    ''' <remarks></remarks>
    Private Function CheckValue() As Boolean
        'パスワードの必須チェック
        If String.IsNullOrEmpty(txtPassword.TextValue) Then
            ' An empty entry fails here, before the length and match checks run.
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.メッセージ177, "パスワード")
            txtPassword.Focus()
            Return False
        End If

        'パスワードのレングスチェック
        If txtPassword.TextValue.Length < 4 OrElse _
           txtPassword.TextValue.Length > 10 Then
            ' For example, a 3-character entry or an 11-character entry fails here; the typed text
            ' is kept so it can be corrected.
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.メッセージ121)
            txtPassword.Focus()
            Return False
        End If

        'パスワード一致チェック
        If txtPassword.TextValue = Me.strPassword Then
            ' The comparison is an exact, case-sensitive string equality.
            Return True
        Else
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.メッセージ174)
            ' Only a wrong password clears the box; the other failures keep the typed text.
            txtPassword.TextValue = String.Empty
            txtPassword.Focus()
            Return False
        End If
    End Function

#End Region

End Class
