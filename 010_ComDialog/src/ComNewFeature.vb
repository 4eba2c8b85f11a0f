''' <summary>
''' Saves the checkbox choice on close, setting the global NotShowNewFeature flag and storing "1" or
''' "0" in system info, then returns True.
''' </summary>
Public Class ComNewFeature
    Inherits ComControl.ComHimaSubFormA

    Protected Overrides Function OnCloseButton() As Boolean
        If chkAnnounce.Checked = True Then
            ComShare.GL.clsGlobal.G_NotShowNewFeature = True
            ComShare.clsUtil.SaveSystemInfo("NotShowNewFeature", "1")
        Else
            ComShare.GL.clsGlobal.G_NotShowNewFeature = False
            ComShare.clsUtil.SaveSystemInfo("NotShowNewFeature", "0")
        End If

        Return True
    End Function

End Class
