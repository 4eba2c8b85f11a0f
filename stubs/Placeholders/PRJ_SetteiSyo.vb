' Placeholder: stands for PRJ_SetteiSyo (小設問の設定), a part of the larger program that is not in this code.
' Only the members its callers (the main menu, 002 F_Tokuten) use are here; the form says which part it stands for.
Namespace PRJ_SetteiSyo

    Public Class F_SETTEISYO
        Inherits Global.Placeholders.F_Placeholder

        Public Property P_FX_SYOSETSUMON As ComTangen.LIST_FX_SYOSETSUMON
        Public Property UpdMode As Boolean

        Public Sub New()
            MyBase.New("小設問の設定", "PRJ_SetteiSyo")
        End Sub

    End Class

End Namespace
