' Placeholder: stands for PRJ_MimamoriNote (みまもりノート), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_MimamoriNote

    Public Class F_MimamoriNote
        Inherits Global.Placeholders.F_Placeholder

        Public Property P_TC_INFO As ComTeacher.TC_INFO
        Public Property P_LAST_NO As String

        Public Sub New()
            MyBase.New("みまもりノート", "PRJ_MimamoriNote")
        End Sub

    End Class

End Namespace
