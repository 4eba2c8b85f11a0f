' Lets the user switch LAN mode on or off and pick the shared folder that holds the database for
' the current year (G_Nendo). On load, the checkbox and folder box are filled from the shared Path
' settings, and a stored LAN path whose file is gone is cleared. On OK, the folder is checked in
' order: file present, CheckDB year result, M_MACHINE table via CheckHimawariDB, then the IMAGE,
' XML and XML\DEF folders. Only then are the flag and path saved and the database, image, XML and
' management paths in Path repointed.
Imports ComShare
Imports ComShare.MS
Imports ComShare.GL

Public Class F_Lan
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>
    ''' Must be set before the form loads; when False the stored LAN path is discarded so the box
    ''' starts empty, when True it is kept unless its file is missing.
    ''' </summary>
    Public Property P_INITIALCHECK As Boolean = True


    Private Sub frmLan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '設定ファイルよりデータベースパス読込

        '初期値設定
        Me.chkLan.Checked = Path.P_LanDBFlg
        Dim sDBFolderName As String = String.Empty
        ' The box shows only the folder part of the stored file path, e.g.
        ' X:\Share\{G_Nendo}data.db shows X:\Share; the empty case is skipped rather than passed
        ' to GetDirectoryName.
        If Not String.IsNullOrEmpty(Path.P_LanDBPass) Then
            sDBFolderName = System.IO.Path.GetDirectoryName(Path.P_LanDBPass)
        End If

        If Not P_INITIALCHECK Then
            Path.P_LanDBPass = String.Empty
            sDBFolderName = String.Empty
        End If

        ' The existence check runs only when LAN mode was stored as on and the initial check is
        ' enabled.
        If Path.P_LanDBFlg = True AndAlso P_INITIALCHECK Then
            Dim strPath As String = Path.P_LanDBPass
            If Not String.IsNullOrEmpty(strPath) Then
                If Not IO.File.Exists(strPath) Then
                    Path.P_LanDBPass = String.Empty
                    sDBFolderName = String.Empty
                End If
            End If
        End If
        Me.txtPath.Text = sDBFolderName
    End Sub


    'OKボタン押下処理
    Protected Overrides Function OnOkButton() As Boolean

        Dim sNewLanDBPath As String = ""
        Dim sLanFlg As String
        ' Kept so the path after validation can be compared with the one in force before OK.
        Dim sOrgLanDBPath As String = Path.P_LanDBPass
        If Me.chkLan.Checked = True Then
            If String.IsNullOrEmpty(Me.txtPath.Text) Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.EmptyCheck, "ひまわり先生データベース名")
                Me.txtPath.Focus()
                Return False
            End If

            ' The user picks a folder, not a file; the file name is the year followed by
            ' "data.db".
            sNewLanDBPath = Me.txtPath.Text & "\" & G_Nendo & "data.db"

            If Not IO.File.Exists(sNewLanDBPath) Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.データベースが存在しません)
                Me.txtPath.Focus()
                Return False
            End If

            Dim oDB As ComLib.DB.clsDB = New ComLib.DB.clsDB

            Try
                ' Results other than the three cases below fall through and validation continues.
                Select Case oDB.CheckDB(sNewLanDBPath, False)

                    Case ComLib.DB.clsDB.チェック結果.年度不備, ComLib.DB.clsDB.チェック結果.年度不一致
                        clsMsg.ShowMessage(Me, clsMsg.メッセージID.年度不備, G_Nendo.ToString, G_Nendo.ToString)
                        Me.txtPath.Focus()
                        Return False
                    Case ComLib.DB.clsDB.チェック結果.存在しない
                        clsMsg.ShowMessage(Me, clsMsg.メッセージID.ファイルが存在しません, sNewLanDBPath)
                        Me.txtPath.Focus()
                        Return False
                End Select
            Catch ex As Exception
                Throw
            End Try

            If CheckHimawariDB(sNewLanDBPath) = False Then
                Me.txtPath.Focus()
                Return False
            End If


            Dim sFolderPath As String = System.IO.Path.GetDirectoryName(sNewLanDBPath)
            ' The IMAGE and XML folder names come from the name part of the current paths, so
            ' those folders must sit beside the chosen database.
            Dim objImagePass = sFolderPath & "\" & System.IO.Path.GetFileName(Path.P_ImagePass)
            Dim objXmlPass = sFolderPath & "\" & System.IO.Path.GetFileName(Path.P_XmlPass)
            If Not IO.Directory.Exists(objImagePass) Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.フォルダが存在しません, "指定された場所に[IMAGE]フォルダー")
                Me.txtPath.Focus()
                Return False
            End If

            If Not IO.Directory.Exists(objXmlPass) Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.フォルダが存在しません, "指定された場所に[XML]フォルダー")
                Me.txtPath.Focus()
                Return False
            End If

            If Not IO.Directory.Exists(objXmlPass & "\DEF") Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.フォルダが存在しません, "指定されたXMLフォルダー内に[DEF]フォルダー")
                Me.txtPath.Focus()
                Return False
            End If

            'パス等設定に使用する変数にデータベースパス設定
            Path.P_LanDBPass = sNewLanDBPath
        End If

        If chkLan.Checked Then
            sLanFlg = "1"
        Else
            sLanFlg = "0"
        End If
        ' Evaluated before the flag is updated below, so it compares old and new states. OK means
        ' the flag changed, or LAN stays on with an empty or different original folder; otherwise
        ' Cancel, yet the settings are still saved and True returned.
        If Path.P_LanDBFlg <> Me.chkLan.Checked OrElse Path.P_LanDBFlg AndAlso (String.IsNullOrEmpty(sOrgLanDBPath) OrElse System.IO.Path.GetDirectoryName(Path.P_LanDBPass) <> System.IO.Path.GetDirectoryName(sOrgLanDBPath)) Then
            'データベース変更の場合またはフラグの変更の場合
            DialogResult = DialogResult.OK
        Else
            DialogResult = DialogResult.Cancel
        End If

        Path.P_LanDBFlg = Me.chkLan.Checked

        'データベースパスをアプリケーション設定ファイルに保存
        Call clsUtil.SavePhysicalPath("LanDbFlg", sLanFlg)
        ' When LAN mode is off, the existing LAN path is written back unchanged, including a path
        ' cleared at load.
        Call clsUtil.SavePhysicalPath("LanDbPass", Path.P_LanDBPass)

        ' Image and XML paths keep the folder names of their previous values but move under the
        ' chosen folder; with LAN off they go back to Image and Xml beside the local database.
        If chkLan.Checked Then
            'ＤＢパス
            Path.P_LanDBPass = Me.txtPath.Text & "\" & G_Nendo & "data.db"
            '画像格納パス - 取得IMAGEフォルダー
            Path.P_ImagePass = System.IO.Path.Combine(Me.txtPath.Text, System.IO.Path.GetFileName(Path.P_ImagePass))
            '取得XMLフォルダー
            Path.P_XmlPass = System.IO.Path.Combine(Me.txtPath.Text, System.IO.Path.GetFileName(Path.P_XmlPass))


            'バックアップ用データベースパス
            Path.P_ORIGINALDB = Path.P_LanDBPass

            '実行用データベースパス
            Path.P_CURRENTDB = Path.P_LanDBPass
        Else
            'バックアップ用データベースパス
            Path.P_ORIGINALDB = Path.P_DBPass
            '実行用データベースパス
            Path.P_CURRENTDB = Path.P_DBPass
            '画像格納パス - 取得IMAGEフォルダー
            Path.P_ImagePass = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Path.P_DBPass), "Image")
            '取得XMLフォルダー
            Path.P_XmlPass = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Path.P_DBPass), "Xml")
        End If

        'セットアップＸＹＺ　パス変更　4.0統合対応　----------------------------------------------------------------------------->
        If Path.P_LanDBFlg Then
            ' Uses the flag already updated above, so the management folder follows whichever
            ' database is now active.
            Path.P_ManagementPass = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Path.P_LanDBPass), System.IO.Path.GetFileName(Path.P_ManagementPass))
        Else
            Path.P_ManagementPass = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Path.P_DBPass), System.IO.Path.GetFileName(Path.P_ManagementPass))
        End If
        'セットアップＸＹＺ　パス変更　----------------------------------------------------------------------------------<

        Return True

    End Function

    ''' <summary>
    ''' 参照ボタン押下
    ''' </summary>
    Private Sub btnReference1_Click(sender As Object, e As EventArgs) Handles btnRef.Click

        Using folderBrowserDlg As New FolderBrowserDialog()
            'ダイアログの説明
            folderBrowserDlg.Description = "LANモードで使用するひまわり先生" & G_Nendo.ToString & "のDATAフォルダを指定してください"
            'デフォルトのフォルダ
            folderBrowserDlg.RootFolder = Environment.SpecialFolder.Desktop
            'デフォルトの選択フォルダ
            folderBrowserDlg.SelectedPath = txtPath.Text
            ' The folder must already exist; the dialog offers no way to create one.
            folderBrowserDlg.ShowNewFolderButton = False
            'ダイアログを表示する
            If folderBrowserDlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                txtPath.Text = folderBrowserDlg.SelectedPath
            End If
        End Using

    End Sub

    ''' <summary>
    ''' データベース判定:ひまわり先生DBかどうかチェックする
    ''' </summary>
    Private Function CheckHimawariDB(ByVal strPath As String) As Boolean

        Dim oDb As ComLib.DB.clsDB = New ComLib.DB.clsDB

        Try

            oDb.Connect(strPath, False)

            ' The M_MACHINE table is the marker that the file is the expected database.
            If Not oDb.IsExist("M_MACHINE") Then
                'ひまわり先生のデータベース名を選択してください。
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.その他エラーメッセージ, "ひまわり先生のデータベース")
                Return False
            End If

        Catch ex As Exception
            'ひまわり先生のデータベース名を選択してください。
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.その他エラーメッセージ, "ひまわり先生のデータベース")
            ' Any failure to connect or query is reported the same way as a missing table.
            Return False

        Finally
            ' Runs on every path, including the early returns, so the connection is always
            ' released.
            oDb.DisConnect(True)

        End Try

        Return True

    End Function
End Class
