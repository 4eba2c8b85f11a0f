' Stand-in for GrapeCity InputMan (GrapeCity.Win.Input.Interop ClassicComboBox, Mask, Date, List),
' written from this program's calls: ComClassicComboBox2, ComMask, ComDate and ComList in
' 017_ComControl inherit these and use the WinForms members of the boxes they stand on.
Namespace GrapeCity.Win.Input.Interop

    ''' <summary>
    ''' Combo box; ComClassicComboBox2 reads ReadOnly besides the ComboBox members.
    ''' </summary>
    Public Class ClassicComboBox
        Inherits System.Windows.Forms.ComboBox

        Public Property [ReadOnly] As Boolean = False
    End Class

    ''' <summary>
    ''' Masked entry box; Value is the entered text.
    ''' </summary>
    Public Class Mask
        Inherits System.Windows.Forms.TextBox

        Public ReadOnly Property Value As String
            Get
                Return Me.Text
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Date entry box; ComDate adds nothing to it.
    ''' </summary>
    Public Class [Date]
        Inherits System.Windows.Forms.DateTimePicker
    End Class

    ''' <summary>
    ''' List box; ComList adds nothing to it.
    ''' </summary>
    Public Class List
        Inherits System.Windows.Forms.ListBox
    End Class

End Namespace
