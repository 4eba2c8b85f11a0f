' Lets the user choose an icon image for the current teacher, then stores it in the icon folder
' and in the teacher record. When the form is shown, the image for the stored icon file name is
' loaded. The picture can then be replaced from a file dialog or reset to the default image. On
' OK, the chosen file is copied into P_IconPass, its bare file name is written to
' G_TC.D_TC_INFO.Icon, and updateM_SENSEI saves it inside a transaction on G_DB.
Imports System.IO
Imports ComDB.DBGlobal

''' <summary>
''' 先生情報設定のアイコンセットイベントを継承
''' </summary>
''' <remarks></remarks>
Public Class F_IconSettei

    ''' <summary>
    ''' フォームが表示された後に発生します。
    ''' </summary>
    ''' <param name="e"></param>
    Private Sub F_IconSettei_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' An empty stored name leaves the picture as designed. A name whose file is gone from
        ' P_IconPass falls back to the default avatar image.
        If Not String.IsNullOrEmpty(G_TC.D_TC_INFO.Icon) Then
            If File.Exists(Path.Combine(ComShare.GL.Path.P_IconPass, G_TC.D_TC_INFO.Icon)) Then
                picIcon.ImageFile = Path.Combine(ComShare.GL.Path.P_IconPass, G_TC.D_TC_INFO.Icon)
            Else
                picIcon.ImageName = "I_アバターデフォルト"
            End If
        End If
    End Sub
    ''' <summary>
    ''' アイコンのイメージファイルを選択します。
    ''' </summary>
    Private Sub picIcon_Click(sender As Object, e As EventArgs) Handles picIcon.Click

        Using dialog = New OpenFileDialog()
        dialog.InitialDirectory = ComShare.GL.Path.P_IconPass
        dialog.CheckFileExists = True
        dialog.Filter = "イメージファイル(*.gif;*.jpeg;*.jpg;*.bmp;*.png)|*.gif;*.jpeg;*.jpg;*.bmp;*.png"
        dialog.FilterIndex = 0
        ' Cancelling the dialog keeps the picture that is currently shown.
        If dialog.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        Me.picIcon.ImageFile = dialog.FileName
        End Using
    End Sub

    ''' <summary>
    ''' アイコンクリア
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Me.picIcon.ImageName = "I_アバターデフォルト"

    End Sub

    ''' <summary>
    ''' アイコンファイルコピーと教師テーブル更新
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean
        Dim sts As Boolean = False                     '戻り値状態

        'コピー方針
        'アイコンフォルダの同名ファイルを削除して対象のアイコンをコピー
        If Not String.IsNullOrEmpty(picIcon.ImageFile) Then
            ' The target keeps the source's file name. For example, a picked file named a.png
            ' elsewhere becomes P_IconPass\a.png, replacing any existing file of that name.
            Dim strIconFile = IO.Path.Combine(ComShare.GL.Path.P_IconPass, IO.Path.GetFileName(Me.picIcon.ImageFile))
            ' The comparison ignores case. When the picked file is already that same path in the
            ' icon folder, nothing is deleted or copied.
            If strIconFile.ToLower <> Me.picIcon.ImageFile.ToLower Then
                If File.Exists(strIconFile) Then
                    File.Delete(strIconFile)
                End If
                File.Copy(Me.picIcon.ImageFile, strIconFile)
            End If
            ' Only the file name is stored, and the Shown handler joins it with P_IconPass again.
            G_TC.D_TC_INFO.Icon = IO.Path.GetFileName(strIconFile)
        Else
            ' With no image file chosen, the stored icon name is cleared.
            G_TC.D_TC_INFO.Icon = String.Empty
        End If

        ' The file copy and the in-memory Icon change have already happened before the database is
        ' touched.
        Try
            G_DB.Connect()

            ' A failure rolls back and is rethrown, and the outer Finally disconnects in every
            ' case. Reaching Return therefore means the commit succeeded and sts is True.
            Try
                G_DB.BeginTransaction()
                G_TC.D_TC_INFO.updateM_SENSEI(G_DB)
                G_DB.Commit()

                sts = True
            Catch ex As Exception
                G_DB.RollBack()
                Throw
            End Try

        Finally
            G_DB.DisConnect(True)
        End Try

        Return sts
    End Function
End Class
