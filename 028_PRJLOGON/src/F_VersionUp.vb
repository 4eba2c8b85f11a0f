' A dialog that shows the current version, can check the server for a newer one, and stores
' whether the announcement checkbox is on. OnLoad chooses between a first-run layout and the
' normal layout. btnKakunin_Click calls CheckVersionNo from mdlLogin and acts on the result it
' returns. OK and Close both go through OnCloseButton, which saves the checkbox as the Announce
' setting.
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports ComShare.MS.clsMsg
Imports ComShare.clsUtil

Public Class F_VersionUp

    Public Property P_初回確認 As Boolean = False

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        ' P_初回確認 is read only here and in OnCloseButton, so it must be set before the form is
        ' shown.
        If P_初回確認 Then
            Me.pnlVersion.Visible = False
            Me.chkAnnounce.Checked = True
            Me.ArrangeControlEx(Me.pnlAnnounce, 5, Me.pnlBottom, 0)
        Else
            Me.pnlVersion.Title = "現在のバージョン：ひまわり先生" + GL.G_Nendo.ToString + "  Ver. " + GL.G_Version
            If GL.G_Announce = 1 Then
                Me.chkAnnounce.Checked = True
            Else
                Me.chkAnnounce.Checked = False
            End If
        End If

    End Sub

    Private Sub btnKakunin_Click(sender As Object, e As EventArgs) Handles btnKakunin.Click

        Dim VersionCheckResult As バージョン確認
        Dim NewVersionNo As String = String.Empty
        VersionCheckResult = CheckVersionNo(NewVersionNo)

        ' Only a connection error or an unparseable reply aborts. The check date is saved whenever
        ' a number was read, whether or not it was newer.
        If VersionCheckResult = バージョン確認.接続エラー Or VersionCheckResult = バージョン確認.取得失敗 Then
            ShowMessage(Me, 318)
            Exit Sub
        Else
            G_NewVersionCheckedDate = Now.ToString("yyyyMMdd")
            SaveSystemInfo("NewVersionCheckedDate", G_NewVersionCheckedDate)
        End If

        If VersionCheckResult = バージョン確認.取得成功_最新あり Then
            If ShowMessage(Me, 319, "ひまわり先生" + G_Nendo.ToString, NewVersionNo) = DialogResult.Yes Then
                Process.Start(G_UpdateUrl)
            End If
        Else
            ShowMessage(Me, 320, "ひまわり先生" + G_Nendo.ToString)
        End If
    End Sub

    ''' <summary>OK keeps the choice as [閉じる] does.</summary>
    Protected Overrides Function OnOkButton() As Boolean
        Return OnCloseButton()
    End Function

    Protected Overrides Function OnCloseButton() As Boolean

        ' The checkbox is stored as 1 or 0, and OnLoad compares the value with 1 to restore it.
        If Me.chkAnnounce.Checked = True Then
            G_Announce = 1
        Else
            G_Announce = 0
        End If
        SaveSystemInfo("Announce", G_Announce.ToString)
        ' The first-run form also records FirstAnnounce as 1.
        If P_初回確認 Then
            SaveSystemInfo("FirstAnnounce", "1")
        End If

        Return True
    End Function

End Class
