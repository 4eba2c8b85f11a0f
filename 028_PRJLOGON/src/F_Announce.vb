' Dialog announcing a new version. OnLoad fills the label's format template with G_Nendo and
' P_NewVersion, OK opens G_UpdateUrl, and both OK and Close save the Announce setting.
Imports ComShare
Imports ComShare.clsUtil
Imports ComShare.GL.clsGlobal

Public Class F_Announce
    Inherits ComControl.ComHimaSubFormA

    Public Property P_NewVersion As String

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        Me.lblNow.Text = String.Format(Me.lblNow.Text, G_Nendo, P_NewVersion)

    End Sub

    Protected Overrides Function OnOkButton() As Boolean
        Call System.Diagnostics.Process.Start(G_UpdateUrl)

        ' Checked stores 0 and unchecked stores 1 in G_Announce, which is saved as text under
        ' "Announce".
        If Me.chkTuchi.Checked Then
            G_Announce = 0
        Else
            G_Announce = 1
        End If
        Call clsUtil.SaveSystemInfo("Announce", G_Announce.ToString())

        Return True
    End Function

    Protected Overrides Function OnCloseButton() As Boolean
        If Me.chkTuchi.Checked Then
            G_Announce = 0
        Else
            G_Announce = 1
        End If
        Call clsUtil.SaveSystemInfo("Announce", G_Announce.ToString())

        Return True
    End Function

End Class
