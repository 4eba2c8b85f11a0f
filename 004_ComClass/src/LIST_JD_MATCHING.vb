''' <summary>
''' Declares a public class that has no members and defines no behaviour.
''' </summary>
Public Class LIST_JD_MATCHING

End Class
