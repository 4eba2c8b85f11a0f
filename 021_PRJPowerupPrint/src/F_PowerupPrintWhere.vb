''' <summary>
''' Sub-form offering print choices. Callers set PrintTeacher before the form loads, because OnLoad
''' reads it only once to show or hide rdbPrint2. Afterwards they read PrintJido, which is just
''' whether rdbPrint1 is checked.
''' </summary>
Public Class F_PowerupPrintWhere
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>
    ''' 教師用プリントを印刷するか（デフォルト：True）
    ''' </summary>
    ''' <remarks>True：教師用を印刷、False：児童用のみ印刷</remarks>
    Public Property PrintTeacher As Boolean = True

    ''' <summary>
    ''' 児童用を印刷するか
    ''' </summary>
    Public ReadOnly Property PrintJido As Boolean
        Get
            Return Me.rdbPrint1.Checked
        End Get
    End Property

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        If Me.PrintTeacher Then
            Me.rdbPrint2.Visible = True
        Else
            Me.rdbPrint2.Visible = False
        End If
    End Sub

    Private Sub F_PowerupPrintWhere_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
