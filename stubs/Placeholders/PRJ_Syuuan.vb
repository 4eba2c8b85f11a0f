' Placeholder: stands for PRJ_Syuuan (週案), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; each form says which part it stands for.
Namespace PRJ_Syuuan

    ''' <summary>週案作成・全校週案設定の呼び出し口</summary>
    Public Class CLS_Syuuan

        Public Property ExecDate As DateTime

        Public Sub MenuExecute(ByVal prmOwner As Form, ByVal prmMenuNo As ComShare.CS.clsCst.メニューNO)
            Using frm As New Global.Placeholders.F_Placeholder(prmMenuNo.ToString, "PRJ_Syuuan")
                frm.ShowDialog(prmOwner)
            End Using
        End Sub

    End Class

    Public Class F_Syuuan2021
        Inherits Global.Placeholders.F_Placeholder

        Public Enum Enum起動モード
            全校
        End Enum

        Public Property P_EXECDATE As DateTime
        Public Property SyuuanMode As Enum起動モード
        Public Property IsSubDialog As Boolean

        Public Sub New()
            MyBase.New("全校週案", "PRJ_Syuuan")
        End Sub

    End Class

    Public Class F_SetteiOpen
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("授業予定表作成不可設定", "PRJ_Syuuan")
        End Sub

    End Class

    Public Class F_ZenkoReadWrite
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("全校週案の設定の書出読込", "PRJ_Syuuan")
        End Sub

    End Class

End Namespace
