' Sets the waiting form's title to the application name plus G_Nendo.
Imports ComShare

Public Class F_Waiting

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        Me.TitleString = "ひまわり先生" + GL.G_Nendo.ToString

    End Sub

End Class
