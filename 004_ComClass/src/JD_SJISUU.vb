''' <summary>
''' Plain holder of auto-implemented properties with no logic or validation, filled and read
''' directly by callers, with a second group of fields marked by the comment below as row fields.
''' </summary>
Public Class JD_SJISUU
	Public Property Gakisei() As Integer = 0
	''' <summary>
	''' Nen and SubjectCd start at -1 while every hour count starts at 0, so an unfilled record
	''' reads as zero hours.
	''' </summary>
	Public Property Nen() As Integer = -1
	Public Property SubjectCd() As Integer = -1
	Public Property Default1() As Decimal = 0
	Public Property Default2() As Decimal = 0
	Public Property Default3() As Decimal = 0
	''' <summary>
	''' Tuki1 through Tuki12 are twelve separate Decimal properties rather than an array, so code
	''' handling all of them must name each one.
	''' </summary>
	Public Property Tuki1() As Decimal = 0
	Public Property Tuki2() As Decimal = 0
	Public Property Tuki3() As Decimal = 0
	Public Property Tuki4() As Decimal = 0
	Public Property Tuki5() As Decimal = 0
	Public Property Tuki6() As Decimal = 0
	Public Property Tuki7() As Decimal = 0
	Public Property Tuki8() As Decimal = 0
	Public Property Tuki9() As Decimal = 0
	Public Property Tuki10() As Decimal = 0
	Public Property Tuki11() As Decimal = 0
	Public Property Tuki12() As Decimal = 0

	'M_SJISUU の行（LIST_JD_SJISUU_NG）
	Public Property TeacherId() As String = String.Empty
	''' <summary>
	''' These keys default to -1, so an unset key differs from a real zero.
	''' </summary>
	Public Property Nendo() As Integer = -1
	Public Property ClassId() As String = String.Empty
	Public Property Gaki() As Integer = -1
	''' <summary>
	''' Held as a String with no parsing, so any text is accepted.
	''' </summary>
	Public Property datDate() As String = String.Empty
	Public Property YojitsuKbn() As Integer = -1
	Public Property SubjectSeqNo() As Integer = -1
	''' <summary>
	''' Unlike the Decimal values above, Jisu is an Integer and cannot hold fractions.
	''' </summary>
	Public Property Jisu() As Integer = 0
End Class
