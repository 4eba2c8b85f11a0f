''' <summary>
''' Shows a version-up notice dialog. P_小設問 must be set before the dialog loads, because OnLoad uses
''' it to choose the title and whether the header label is shown.
''' </summary>
Public Class F_VersionUp

    Public Property P_小設問 As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        If P_小設問 Then
            Me.TitleString = "小設問入力について"
            lblHead.Visible = False
        Else
            Me.TitleString = "クリップ採点支援システム出力データの読込について"
            lblHead.Visible = True
        End If
    End Sub

    Private Sub btnAccess_Click() Handles btnAccess.Click
        Try
            ' Any failure to open the URL is swallowed, so the dialog stays open without a
            ' message.
            System.Diagnostics.Process.Start(ComShare.GL.clsGlobal.G_VersionUpUrl)
        Catch ex As Exception
        End Try
    End Sub

End Class
