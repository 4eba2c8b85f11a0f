Imports ComClass
Imports ComTangen
Imports System.IO

''' <summary>
''' 個別プレビュー：児童１人分のおすすめプリント（治療プリント）の詳細を表示する
''' </summary>
''' <remarks>F_PowerupPrint の［詳細］列から開く。</remarks>
Public Class F_KobetuPreview
    Inherits ComControl.ComHimaSubFormA

#Region "変数"
    ''' <summary>クラス名</summary>
    Public Property P_ClassNm As String = String.Empty
    ''' <summary>おすすめプリント</summary>
    Public Property P_Chiryo As FX_CHIRYO = Nothing
    ''' <summary>児童</summary>
    Public Property P_Jido As JD_BASE = Nothing
    ''' <summary>プリントのフォルダ</summary>
    Public Property P_Folder As String = String.Empty
#End Region

    ''' <summary>
    ''' ロード処理
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        ' The label joins class name, roster number and pupil name with full-width spaces.
        lblJido.Text = P_ClassNm & "　" & P_Jido.MeiboNo.ToString & "　" & P_Jido.Name
        lblChiryo.Text = P_Chiryo.ChiryoNm
        lblComment.Text = P_Chiryo.Comment

        ' F_PowerupPrint.Preview と同じく、List1 のファイル名の PNG を見本として表示する
        If P_Chiryo.List1 Is Nothing Then Exit Sub
        ' The picture shows the first List1 entry whose same-named PNG exists in P_Folder; for
        ' example, entry "x\print01.pdf" looks for P_Folder\print01.png. If none exists, the
        ' picture stays empty.
        For Each p As String In P_Chiryo.List1
            Dim sName As String = Path.Combine(P_Folder, Path.GetFileNameWithoutExtension(p)) & ".png"
            If File.Exists(sName) Then
                ' Image.FromFile keeps the file open until the image is disposed, and OnFormClosed
                ' does that.
                picImage.Image = Image.FromFile(sName)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' 閉じる時に見本画像を解放する
    ''' </summary>
    Protected Overrides Sub OnFormClosed(ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ' Disposing before clearing releases the PNG file handle, and setting Nothing leaves no
        ' reference to the disposed image.
        If Not picImage.Image Is Nothing Then
            picImage.Image.Dispose()
            picImage.Image = Nothing
        End If
        MyBase.OnFormClosed(e)
    End Sub

End Class
