''' <summary>
''' Formats a decimal count as a number of whole blocks of 45 plus a remainder, for one-line and
''' two-line display. The constructor does all the work. It takes the sign off and puts the integer
''' part divided by 45 in Seisu. It then shows the remainder as a reduced fraction of 45 or as
''' minute text, as Enum算出単位 selects.
''' </summary>
Public Class JISUU_STRING
	Enum Enum算出単位
		分数 = 0
		分単位
		分単位括弧
		分数括弧
	End Enum
	''' <summary>整数部(文字列)
	''' </summary>
	Public Property Seisu As String
	''' <summary>分母(文字列)
	''' </summary>
	Public Property Bunbo As String
	''' <summary>分子(文字列)
	''' </summary>
	Public Property Bunsi As String
	''' <summary>分数部有
	''' </summary>
	Public Property Bunsu As Boolean
	''' <summary>分単位時間(文字列)
	''' </summary>
	Public Property Minute As String
	''' <summary>一行表示(文字列)
	''' </summary>
	Public Property OneLine As String
	''' <summary>二行表示(上段)(文字列)
	''' </summary>
	Public Property TwoLineU As String
	''' <summary>二行表示(下段)(文字列)
	''' </summary>
	Public Property TwoLineD As String


	Public Sub New(
				ByVal decValue As Decimal,
				Optional ByVal prmTani As Enum算出単位 = Enum算出単位.分数
				)
		Seisu = String.Empty
		Bunbo = String.Empty
		Bunsi = String.Empty
		Bunsu = False
		Minute = String.Empty
		OneLine = String.Empty
		TwoLineU = String.Empty
		TwoLineD = String.Empty

		' Zero returns early with "0" in OneLine and TwoLineU in every mode, skipping the division
		' below.
		If decValue = 0 Then
			Seisu = "0"
			Bunsu = False
			If prmTani = Enum算出単位.分数 Then
				OneLine = "0"
				TwoLineU = "0"
				TwoLineD = String.Empty
			Else
				OneLine = "0"
				TwoLineU = "0"
				TwoLineD = String.Empty
			End If
			Exit Sub
		End If

		' The scale is read before negation, which does not change it; Convert.ToInt32 throws
		' outside the Int32 range.
		Dim decScale As Decimal = GetScale(decValue)
		Dim clsValue As Integer = Convert.ToInt32(Decimal.Truncate(decValue))
		Dim bolMinus As Boolean = False


		If decValue < 0 Then
			decValue = -decValue
			clsValue = -clsValue
			bolMinus = True
		End If

		' 時-分
		Dim clsJi As Decimal = clsValue \ 45
		If clsJi = 0 Then
			Seisu = String.Empty
		Else
			Seisu = clsJi.ToString
		End If
		' The remainder keeps the fractional part. For example, 100.5 gives clsJi 2 and clsFun
		' 100.5 - 90 = 10.5, so Minute is "10.5分", in parentheses only for 分単位括弧.
		Dim clsFun As Decimal = decValue - (clsJi * 45)
		If clsFun <> 0 Then
			If prmTani = Enum算出単位.分単位括弧 Then
				Minute = "(" & clsFun.ToString("0.##") & "分)"
			Else
				Minute = clsFun.ToString("0.##") & "分"
			End If
		Else
			Minute = String.Empty
		End If


		' A negative value with no whole block leaves Seisu as a bare "-", which is then shown
		' above the remainder.
		If bolMinus Then
			If Not String.IsNullOrEmpty(Seisu) Then
				Seisu = "-" & Seisu
			Else
				Seisu = "-"
			End If
		End If

		If clsFun = 0 Then
			'時
			Select Case prmTani
				Case Enum算出単位.分数, Enum算出単位.分数括弧
					If String.IsNullOrEmpty(Seisu) Then
						OneLine = "0"
						TwoLineU = "0"
						TwoLineD = String.Empty
					Else
						OneLine = Seisu
						TwoLineU = Seisu
						TwoLineD = String.Empty
					End If
				Case Else
					OneLine = Seisu
					TwoLineU = Seisu
					TwoLineD = String.Empty
			End Select
			Bunsu = False
		Else
			Select Case prmTani
				Case Enum算出単位.分数, Enum算出単位.分数括弧
					' iScale turns up to three decimal places of the remainder into an integer
					' numerator over 45 times the same power of ten.
					Dim iScale As Integer = 1
					Select Case decScale
						Case 1 : iScale = 10
						Case 2 : iScale = 100
						Case 3 : iScale = 1000
					End Select

					Dim clsPureFun As Integer = Convert.ToInt32(clsFun * iScale)
					Dim clsBunbo As Integer = 45 * iScale
					Dim intLoop As Integer = 0
					Dim ary() As Integer = {2, 3, 5}
					' Divides both by 2, then 3, then 5 while both stay divisible, and moves on
					' only when one does not. 45 times a power of ten has no other prime factors,
					' so the result is fully reduced. For example, 10.5 gives 105/450, then
					' 35/150, then 7/30.
					Do Until intLoop > 2
						Dim clsAmari1 As Integer = clsPureFun Mod ary(intLoop)
						Dim clsAmari2 As Integer = clsBunbo Mod ary(intLoop)
						If clsAmari1 <> 0 OrElse clsAmari2 <> 0 Then
							intLoop += 1
						Else
							clsBunbo = clsBunbo \ ary(intLoop)
							clsPureFun = clsPureFun \ ary(intLoop)
						End If
					Loop
					Bunbo = clsBunbo.ToString
					Bunsi = clsPureFun.ToString
					Bunsu = True
					' 分数 writes the bare fraction and 分数括弧 puts it in parentheses; with no whole
					' part, the upper line stays empty.
					If prmTani = Enum算出単位.分数 Then
						If String.IsNullOrEmpty(Seisu) Then
							OneLine = Bunsi & "/" & Bunbo
							TwoLineU = String.Empty
							TwoLineD = Bunsi & "/" & Bunbo
						Else
							OneLine = Seisu & vbNewLine & Bunsi & "/" & Bunbo
							TwoLineU = Seisu
							TwoLineD = Bunsi & "/" & Bunbo
						End If
					Else
						If String.IsNullOrEmpty(Seisu) Then
							OneLine = "(" & Bunsi & "/" & Bunbo & ")"
							TwoLineU = String.Empty
							TwoLineD = "(" & Bunsi & "/" & Bunbo & ")"
						Else
							OneLine = Seisu & vbNewLine & "(" & Bunsi & "/" & Bunbo & ")"
							TwoLineU = Seisu
							TwoLineD = "(" & Bunsi & "/" & Bunbo & ")"
						End If
					End If

				Case Else
					' Minute modes put the minute text on the lower line and show "0" above it
					' when there is no whole block.
					If prmTani = Enum算出単位.分単位 Then
						TwoLineD = clsFun.ToString("0.##") & "分"
					Else
						TwoLineD = "(" & clsFun.ToString("0.##") & "分)"
					End If
					If String.IsNullOrEmpty(Seisu) Then
						OneLine = "0" & vbNewLine & TwoLineD
						TwoLineU = "0"
					Else
						OneLine = Seisu & vbNewLine & TwoLineD
						TwoLineU = Seisu
					End If
			End Select
		End If

	End Sub

	Private Function GetScale(ByVal decValue As Decimal) As Decimal
		Dim bufArray As Integer() = Decimal.GetBits(decValue)
		' Bits 16 to 23 of the fourth GetBits element hold the count of stored decimal places, so
		' 10.50 gives 2.
		Return (bufArray(3) >> 16) And &HFF
	End Function

End Class
