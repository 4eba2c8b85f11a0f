' Stand-in for GrapeCity ActiveReports (section reports): the sections of a section report in
' GrapeCity.ActiveReports.SectionReportModel (ReportHeader/Footer, PageHeader/Footer,
' GroupHeader/Footer, Detail, their collection, NewPage) and the data fields (Field,
' FieldCollection). Written from the callers in this code only.

Namespace GrapeCity.ActiveReports.SectionReportModel

    Public Enum NewPage
        None
        Before
        After
        BeforeAfter
    End Enum

    ''' <summary>
    ''' A band of the report. Format is raised after the bound controls got the current record.
    ''' </summary>
    Public MustInherit Class Section
        Public Property Name As String = String.Empty
        Public Property Height As Single
        Public Property Visible As Boolean = True
        Public Property CanGrow As Boolean = True
        Public Property NewPage As NewPage = NewPage.None
        Public ReadOnly Property Controls As New ControlCollection

        Public Event Format As EventHandler

        Friend Sub OnFormat()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ReportHeader
        Inherits Section
    End Class

    Public Class ReportFooter
        Inherits Section
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    Public Class Detail
        Inherits Section
    End Class

    ''' <summary>Printed when the value of DataField changes (and before the first record).</summary>
    Public Class GroupHeader
        Inherits Section
        Public Property DataField As String = String.Empty
    End Class

    ''' <summary>Closes the group header at the same depth (the first footer closes the last header).</summary>
    Public Class GroupFooter
        Inherits Section
    End Class

    Public Class SectionCollection
        Inherits System.Collections.ObjectModel.Collection(Of Section)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Section
            Get
                For Each s As Section In Me
                    If s.Name = name Then Return s
                Next
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>A data field: a column of the data source or one added by the report.</summary>
    Public Class Field
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class FieldCollection
        Inherits System.Collections.ObjectModel.Collection(Of Field)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Field
            Get
                For Each f As Field In Me
                    If String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase) Then Return f
                Next
                Return Nothing
            End Get
        End Property

        Public Overloads Function Add(ByVal name As String) As Field
            Dim f As Field = Me(name)
            If f Is Nothing Then
                f = New Field With {.Name = name}
                Add(f)
            End If
            Return f
        End Function
    End Class

End Namespace
