' Placeholder: stands for PRJ_DataCreate (管理データの作成), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_DataCreate

    Public Class F_DataCreate
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("管理データの作成", "PRJ_DataCreate")
        End Sub

    End Class

End Namespace
