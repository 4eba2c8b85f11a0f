' Placeholder: stands for PRJ_Gyoujiyotei (行事予定表), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_Gyoujiyotei

    Public Class F_Gyoujiyotei
        Inherits Global.Placeholders.F_Placeholder

        Public Enum ExecModes
            UPDATE
        End Enum
        ''' <summary>
        ''' The menu writes F_Gyoujiyotei.ExecMode.UPDATE and sets FORM1.execMode, one name for the
        ''' kind and the value, which Visual Basic allows only for a Shared member.
        ''' </summary>
        Public Shared Property ExecMode As ExecModes
        Public Property P_NOW As String

        Public Sub New()
            MyBase.New("行事予定表", "PRJ_Gyoujiyotei")
        End Sub

    End Class

End Namespace
