Imports ComShare
Imports ComShare.GL

''' <summary>
''' 年間指導計画版（機能制限 000000）のお知らせ。お知らせだけで、機能制限はそのまま。
''' </summary>
Public Class F_NenkanSidoAlert

    ''' <summary>
    ''' Closing is always allowed; with the box checked, "1" goes into G_AnnounceNenkanSido and is
    ''' saved under AnnounceNenkanSido first.
    ''' </summary>
    Protected Overrides Function OnCloseButton() As Boolean
        '今後表示しない
        If chkAnnounce.Checked Then
            clsGlobal.G_AnnounceNenkanSido = "1"
            clsUtil.SaveSystemInfo("AnnounceNenkanSido", clsGlobal.G_AnnounceNenkanSido)
        End If
        Return True
    End Function

End Class
