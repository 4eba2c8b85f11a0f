Imports PRJ_TsutiSakusei

''' <summary>
''' 通知表の印刷の共通処理
''' </summary>
Public Class ClsPrint

    ''' <summary>
    ''' 文字縮小処理（先生の設定で文字を縮小する欄を、通知表作成に渡す）
    ''' </summary>
    Public Shared Sub SetAutoFontControl()
        mdlInterface.SetAutoFontControl()
    End Sub

End Class
