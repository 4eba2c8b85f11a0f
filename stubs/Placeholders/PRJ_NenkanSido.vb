' Placeholder: stands for PRJ_NenkanSido (年間指導計画), a part of the larger program that is not in
' this code (016 PRJ_NenkanSidoReport is only its report library). Only the member the main menu
' uses is here.
Namespace PRJ_NenkanSido

    ''' <summary>年間指導計画作成の呼び出し口</summary>
    Public Class CLS_NenkanSido

        Public Sub MenuExecute(ByVal prmOwner As Form, ByVal prmMenuNo As ComShare.CS.clsCst.メニューNO)
            Using frm As New Global.Placeholders.F_Placeholder("年間指導計画作成", "PRJ_NenkanSido")
                frm.ShowDialog(prmOwner)
            End Using
        End Sub

    End Class

End Namespace
