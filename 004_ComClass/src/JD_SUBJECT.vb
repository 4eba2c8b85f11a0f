Public Class JD_SUBJECT
	''' <summary>
	''' Every numeric property starts at -1 and each string at String.Empty until a caller assigns
	''' it.
	''' </summary>
	Public Property JidoId() As String = String.Empty
	Public Property Gaki() As Integer = -1
	Public Property SubjectCd() As Integer = -1
	Public Property SubjectGoukei() As Integer = -1
	Public Property SubjectGoukeiEx() As Decimal = -1
	Public Property SubjectRitu() As Integer = -1
	Public Property SubjectRituDec() As Decimal = -1
	Public Property SubjectHyoka() As String = String.Empty
	Public Property SubjectBaseA() As Integer = -1
	Public Property SubjectBaseAEx() As Decimal = -1
	Public Property SubjectBaseB() As Integer = -1
	Public Property SubjectBaseBEx() As Decimal = -1
	Public Property SubjectARitu() As Integer = -1

	''' <summary>
	''' Converts SubjectGoukeiEx to Double, passes it with 0 to ComShare.clsUtil.ToRoundDown and
	''' narrows the result with CInt, which throws OverflowException outside the Integer range.
	''' </summary>
	Public ReadOnly Property DispSubjectGoukeiEx() As Integer
		Get
			Return CInt(ComShare.clsUtil.ToRoundDown(CDbl(Me.SubjectGoukeiEx), 0))
		End Get
	End Property

	Public ReadOnly Property DispSubjectBaseAEx() As Integer
		Get
			' Same conversion as DispSubjectGoukeiEx, applied to SubjectBaseAEx.
			Return CInt(ComShare.clsUtil.ToRoundDown(CDbl(Me.SubjectBaseAEx), 0))
		End Get
	End Property

	Public ReadOnly Property DispSubjectBaseBEx() As Integer
		Get
			' Same conversion, applied to SubjectBaseBEx.
			Return CInt(ComShare.clsUtil.ToRoundDown(CDbl(Me.SubjectBaseBEx), 0))
		End Get
	End Property
End Class
