' When OK is pressed, records that installation was chosen and exposes it through Installed for
' the caller to read afterward; a button opens the shared version-up URL.
Imports ComDB

Public Class F_PowerupInstall

    ''' <summary>
    ''' Stays False unless OnOkButton runs.
    ''' </summary>
    Private _Installed As Boolean = False

    Public ReadOnly Property Installed() As Boolean
        Get
            Return _Installed
        End Get
    End Property

    ''' <summary>
    ''' [OK]でROMからプリントをインストールする
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        _Installed = True
        Return True
    End Function

    Private Sub btnAccess_Click() Handles btnAccess.Click
        Try
            System.Diagnostics.Process.Start(ComShare.GL.clsGlobal.G_VersionUpUrl)
        Catch ex As Exception

        End Try
    End Sub

End Class
