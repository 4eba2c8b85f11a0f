''' <summary>
''' Groups one SY_KANTEN with its TC_KANTEN and TC_TANGEN; each starts as Nothing.
''' </summary>
Public Class KantenInfoEx
    Public Property SY_KANTEN As TaldeLix.SY_KANTEN = Nothing
    Public Property TC_KANTEN As ComTeacher.TC_KANTEN = Nothing
    Public Property TC_TANGEN As ComTeacher.TC_TANGEN = Nothing

End Class
