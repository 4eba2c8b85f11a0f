Imports ComShare.GL

''' <summary>起動時のスプラッシュ</summary>
Public Class F_StartSplash

    Private Sub F_StartSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The splash title is the constant title followed by clsGlobal.G_Nendo as text, set on
        ' load.
        lblTitle.Text = ComShare.CS.clsCst.C_Title & clsGlobal.G_Nendo.ToString
    End Sub

End Class
