'**********************************************************
' 処  理  名 : ひまわり先生の設定form
'**********************************************************
Imports System.IO
Imports ComDB
Imports ComLib
Imports ComLib.DB
Imports ComLib.LB
Imports ComShare
Imports ComShare.DL
Imports ComShare.MS

''' <summary>
''' ひまわり先生の設定
''' </summary>
''' <remarks></remarks>
Public Class F_HimawariMenu

    ''' <summary>戻るボタン押下時にモジュールを終了するかを設定します。</summary>
    Public Property ExitApplication As Boolean = False

    ''' <summary>
    ''' フォームが表示された後に発生します。
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

    End Sub
    ''' <summary>
    ''' Lan設定フォーム表示
    ''' </summary>
    Private Sub btnLan_Click(sender As Object, e As EventArgs) Handles btnLan.Click
        ' Each button follows the same pattern: the menu hides itself, shows the child form
        ' modally with this form as owner, and reappears once the child closes. Using disposes the
        ' child afterwards. Of the child forms here, only the LAN form changes state on this menu:
        ' an OK result sets ExitApplication, which stays True for the life of this form.
        Using F = New F_Lan()
            Me.Hide()
            Dim flg = F.ShowDialog(Me)
            If flg = DialogResult.OK Then
                ExitApplication = True
            End If
            Me.Show()
        End Using
    End Sub
    ''' <summary>
    ''' バックアップ設定フォーム
    ''' </summary>
    Private Sub btnBakcup_Click(sender As Object, e As EventArgs) Handles btnBakcup.Click
        Using F = New F_Backup()
            Me.Hide()
            ' Of all the child forms opened from this menu, only the backup form is given this
            ' menu's icon.
            F.Icon = Me.Icon
            Dim flg = F.ShowDialog(Me)
            Me.Show()
        End Using
    End Sub
    ''' <summary>
    ''' バージョンアップフォーム設定
    ''' </summary>
    Private Sub btnVersionUp_Click(sender As Object, e As EventArgs) Handles btnVersionUp.Click
        Using F = New F_VersionUp()
            Me.Hide()
            Dim flg = F.ShowDialog(Me)
            Me.Show()
        End Using
    End Sub
    ''' <summary>
    ''' データベース管理
    ''' </summary>
    Private Sub btnDataBase_Click(sender As Object, e As EventArgs) Handles btnDataBase.Click
        Using F = New F_DBAdmin()
            Me.Hide()
            Dim flg = F.ShowDialog(Me)
            Me.Show()
        End Using
    End Sub
    ''' <summary>
    ''' ログ書き出し
    ''' </summary>
    Private Sub btnWriteLog_Click(sender As Object, e As EventArgs) Handles btnWriteLog.Click
        Using F = New F_OuputLog()
            Me.Hide()
            Dim flg = F.ShowDialog(Me)
            Me.Show()
        End Using
    End Sub
    ''' <summary>
    ''' 単元データの更新
    ''' </summary>
    Private Sub btnTangenUpdate_Click(sender As Object, e As EventArgs) Handles btnTangenUpdate.Click
        ' Message 313 is shown as a Yes/No question. Answering No stops here, and any other answer
        ' opens G_TangenUrl through the shell with Process.Start.
        If ComShare.MS.clsMsg.ShowMessage(Me, 313) = DialogResult.No Then
            Exit Sub
        End If
        System.Diagnostics.Process.Start(GL.clsGlobal.G_TangenUrl)

    End Sub
    ''' <summary>
    ''' ＳＤＦ最適化
    ''' </summary>
    Private Sub btnSDF_Click(sender As Object, e As EventArgs) Handles btnSDF.Click
        ' P_LanDBFlg decides which confirmation is shown: message 314 or message 315. Cancel on
        ' either one leaves before any database work is done.
        If GL.Path.P_LanDBFlg = True Then  '../data/Lan_Dataはダウンロードできない
            If ComShare.MS.clsMsg.ShowMessage(Me, 314) = DialogResult.Cancel Then
                Exit Sub
            End If
        Else
            If ComShare.MS.clsMsg.ShowMessage(Me, 315) = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        Dim objDB = New clsDB  'データベースクラス
        ' Only a Compact Edition file is locked around Compact. The lock is released on both the
        ' success and the failure branch, so no return path leaves it held.
        If clsUtil.FileIsCE(GL.Path.P_ORIGINALDB) = True Then      '起動しようとしたデータベースファイルがSDF Ver2.0（CE:Compact Edition）形式なら
            objDB.Lock(GL.Path.P_ORIGINALDB)                      '１プロセス起動中にデータベースをOpenさせないようデータベースをロック
            Dim blnRet = clsDB.Compact(GL.Path.P_ORIGINALDB)      '該当データベースのSDFの最適化（コンパクト化）実行＆成否取得
            If blnRet = False Then
                objDB.Unlock()                                    '該当データベースのSDFの最適化（コンパクト化）に失敗した場合にデータベースを普通のSDF形式に戻す
                ' Message 317 reports a failed compaction and ends the handler, so the success
                ' message 316 is never shown in that case.
                ComShare.MS.clsMsg.ShowMessage(Me, 317)
                Exit Sub
            Else
                objDB.Unlock()                                    '該当データベースのSDFの最適化（コンパクト化）に成功した場合にデータベースを普通のSDF形式に戻す
            End If
        Else
            ' A file that is not in Compact Edition format is compacted directly, without taking
            ' the lock.
            Dim blnRet = clsDB.Compact(GL.Path.P_ORIGINALDB)      '該当データベースのSDFの最適化（コンパクト化）実行＆成否取得
            If blnRet = False Then
                ComShare.MS.clsMsg.ShowMessage(Me, 317)
                Exit Sub
            End If
        End If
        ' This point is reached only after Compact returned True on whichever branch ran.
        ComShare.MS.clsMsg.ShowMessage(Me, 316)
        Exit Sub
    End Sub
    ''' <summary>
    ''' 起動パスワード設定
    ''' </summary>
    Private Sub btnChangeStartAuth_Click(sender As Object, e As EventArgs) Handles btnChangeStartAuth.Click
        Using F = New F_ChangeStartAuth()
            Me.Hide()
            Dim flg = F.ShowDialog(Me)
            Me.Show()
        End Using
    End Sub

End Class
