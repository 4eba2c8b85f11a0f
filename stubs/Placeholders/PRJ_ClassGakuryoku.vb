' Placeholder: stands for PRJ_ClassGakuryoku (クラス別学力シート), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_ClassGakuryoku

    Public Class F_ClassGakuryoku
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("クラス別学力シート", "PRJ_ClassGakuryoku")
        End Sub

    End Class

End Namespace
