Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' 縦書きにする（１文字ずつ改行をはさむ）
    ''' </summary>
    Private Function SetCrLfString(ByVal prmValue As String) As String
        ' Line breaks go only between characters, so "AB" gives A, CrLf, B; empty input returns
        ' empty.
        Return String.Join(ControlChars.CrLf, prmValue.Select(Function(c) c.ToString()))
    End Function

End Class
