' Placeholder: stands for PRJ_Seat (座席表), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_Seat

    Public Class F_Seat
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("座席表", "PRJ_Seat")
        End Sub

    End Class

End Namespace
