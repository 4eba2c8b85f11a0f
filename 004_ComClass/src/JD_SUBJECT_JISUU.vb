''' <summary>
''' Holds one per-subject record as plain auto-properties with no behaviour or shared state. Each
''' numeric property starts at -1 and each string at String.Empty, so callers can tell an unassigned
''' field from a real value as long as -1 is never a valid entry. The three Default values and the
''' twelve numbered Tuki values are separate Decimal properties, not a collection.
''' </summary>
Public Class JD_SUBJECT_JISUU
    Public Property TeacherId As String = String.Empty
    Public Property Nendo As Integer = -1
    Public Property ClassId As String = String.Empty
    Public property JidoId as string = string.Empty
	Public Property SubjectSeqNo As Integer = -1
	Public Property Nen As Integer = -1
	Public Property SubjectCd As Integer = -1
	Public Property SubjectNm As String = String.Empty
	Public Property PrintSubNm As String = String.Empty
	Public Property ChangeFlg As Decimal = -1
	Public Property Sort As Integer = -1
	Public Property KeiHyojiFlg As Decimal=-1
    Public Property KeiKbn As String = String.Empty
    Public property SenkaNen as integer = -1
    Public Property Default1 As Decimal=-1
    Public Property Default2 As Decimal=-1
    Public Property Default3 As Decimal=-1
    Public Property Tuki1 As Decimal=-1
    Public Property Tuki2 As Decimal=-1
    Public Property Tuki3 As Decimal=-1
    Public Property Tuki4 As Decimal=-1
    Public Property Tuki5 As Decimal=-1
    Public Property Tuki6 As Decimal=-1
    Public Property Tuki7 As Decimal=-1
    Public Property Tuki8 As Decimal=-1
    Public Property Tuki9 As Decimal=-1
    Public Property Tuki10 As Decimal=-1
    Public Property Tuki11 As Decimal=-1
    Public Property Tuki12 As Decimal=-1
End Class
