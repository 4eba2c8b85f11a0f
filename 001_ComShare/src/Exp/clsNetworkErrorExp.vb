Namespace Exp
    ''' <summary>
    ''' ネットワーク上のデータベースに届かないときの例外（clsCst.C_NetworkError）。フォームはこの例外をログに書かず、
    ''' メッセージを出して閉じる。
    ''' </summary>
    Public Class clsNetworkErrorExp
        Inherits Exception
    End Class
End Namespace
