' Placeholder: stands for PRJ_Label (賞状・カード（名前シール）), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_Label

    Public Class F_Label
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("賞状・カード", "PRJ_Label")
        End Sub

    End Class

End Namespace
