' Builds a string of random decimal digits, one per cryptographic random byte mapped into the
' digit set by remainder.
Imports System.Security.Cryptography
Public Class clsRandom
    Public Shared Function RandomGetChars(intLength As Integer) As String
        Dim bBuffer(1) As Byte
        Dim i As Integer
        Dim iRandom As Integer
        Dim sAllowedChars As String = "0123456789"
        Dim oRRG As RandomNumberGenerator ' little apis for generate secure random
        Dim sResult As String = ""

        oRRG = RandomNumberGenerator.Create()
        ' A length of zero or less skips the loop and returns an empty string.
        For i = 1 To intLength
            oRRG.GetBytes(bBuffer) ' each bytes have 256 possibility
            ' For example, byte 237 mod 10 gives 7, and because Mid is 1-based the +1 selects the
            ' character "7".
            iRandom = bBuffer(0) Mod sAllowedChars.Length
            sResult += Mid(sAllowedChars, iRandom + 1, 1)
        Next

        Return sResult
    End Function
End Class
