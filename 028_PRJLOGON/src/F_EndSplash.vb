Imports ComShare.GL

''' <summary>終了時のスプラッシュ</summary>
Public Class F_EndSplash

    Private Sub F_EndSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title is the shared constant followed by the year number currently held in the
        ' global.
        lblTitle.Text = ComShare.CS.clsCst.C_Title & clsGlobal.G_Nendo.ToString
    End Sub

End Class
