Imports System.IO
Imports ComShare
Imports ComShare.GL
Public Class F_Help
    Inherits ComHimaSubFormW

    ''' <summary>
    ''' The designer's fixed FAQ path is replaced by P_FAQ at load. When that file is missing, the
    ''' browser is cleared so no page shows.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        'FAQファイルがあればブラウザ部品で表示
        If System.IO.File.Exists(ComShare.GL.Path.P_FAQ) Then
            ' If P_FAQ cannot form a Uri, the browser keeps the designer's page.
            Try
                WebBrowser1.Url = New Uri(ComShare.GL.Path.P_FAQ)
            Catch ex As Exception

            End Try
        Else
            WebBrowser1.Url = Nothing
        End If
    End Sub

    Private Sub btnSupport_Click(sender As Object, e As System.EventArgs) Handles btnSupport.Click
        '*** 20160424 CD・ROMを検索するように対応 START ***
        Dim DriveId As IO.DriveInfo = Nothing
        ' Repeats until a CD drive is ready and carries the G_ROM label, or the user
        ' cancels a prompt.
        While True
            ' DriveInfoのインスタンス作成はループ内で行う
            Dim FindFlg As Boolean = False
            ' Codes 65 to 90 are the drive letters A to Z. The first CD-ROM drive that is ready and
            ' carries the G_ROM label is taken; when none does, the first CD-ROM drive is checked.
            For iKey As Integer = 65 To 90
                Dim d As New System.IO.DriveInfo(Chr(iKey))
                If d.DriveType = System.IO.DriveType.CDRom Then
                    If FindFlg = False OrElse (d.IsReady AndAlso d.VolumeLabel = G_ROM) Then DriveId = d
                    FindFlg = True
                    If DriveId.IsReady AndAlso DriveId.VolumeLabel = G_ROM Then Exit For
                    ' CDドライブの検索終了
                End If
            Next
            If FindFlg = False Then
                '「ヒマワリROM」が存在しない場合はここでメッセージを表示
                ComShare.MS.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.MSG297)
                Exit Sub
            Else

                If DriveId.IsReady = False Then
                    ' ドライブが準備できない場合の処理
                    If ComShare.MS.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.MSG354) = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If

                    ' Gives the drive time to become ready before the next check.
                    Threading.Thread.Sleep(500)
                Else
                    If (DriveId.VolumeLabel = G_ROM) = False Then

                        If ComShare.MS.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.MSG299) = Windows.Forms.DialogResult.Cancel Then
                            Exit Sub
                        End If

                    Else
                        Exit While
                    End If
                End If
            End If
        End While
        '*** 20160424 CD・ROMを検索するように対応 E N D ***

        'ビデオパス
        Dim path As String = IO.Path.Combine(DriveId.Name, "himawarisensei\himawari_MV")
        If IO.Directory.Exists(path) = False Then
            'メッセージを表示
            ComShare.MS.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.MSG394)
            Exit Sub
        End If

        'パスを実行
        Process.Start(path)

    End Sub

    Private Sub btnWeb_Click() Handles btnWeb.Click

        Process.Start(G_MovieUrl)

    End Sub
End Class
