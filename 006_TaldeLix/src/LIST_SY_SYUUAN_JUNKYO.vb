' Loads every pairing of S_SYUUAN_JUNKYO_SORT with S_SYUUAN_JUNKYO once, in the constructor, and
' is itself the list of those items, ordered by Nen then Sort. FindData searches it by JunkyoCd,
' and the FindList overloads either select items for one year and subject or intersect the
' selections of several years. The multi-year paths call the single-year FindList for each year
' the subject is used in and narrow the running result with ListMerge, which keeps only codes
' present in both lists.
Imports ComLib
Imports ComLib.DB
Imports ComShare

Public Class LIST_SY_SYUUAN_JUNKYO
	Inherits List(Of SY_SYUUAN_JUNKYO)

	Public Sub New(ByVal prmDB As clsDB)

		Dim sb As StringBuilderEx = New StringBuilderEx
		With sb
			.AppendLine("SELECT")
			.AppendLine("    A.Nen")
			.AppendLine("   ,A.SubjectCd")
			.AppendLine("   ,A.Sort")
			.AppendLine("   ,A.JunkyoCd")
			.AppendLine("   ,B.JunkyoNm")
			.AppendLine("   ,B.JunkyoSeiNm")
			.AppendLine("FROM")
			.AppendLine("    S_SYUUAN_JUNKYO_SORT A")
			.AppendLine("INNER JOIN")
			.AppendLine("    S_SYUUAN_JUNKYO B")
			.AppendLine("ON")
			' The inner join drops sort rows whose JunkyoCd has no entry in S_SYUUAN_JUNKYO.
			.AppendLine("    A.JunkyoCd = B.JunkyoCd")
			.AppendLine("ORDER BY")
			.AppendLine("    A.Nen")
			.AppendLine("   ,A.Sort")

		End With

		Using dt As DataTable = prmDB.Fill(sb.ToString)
			For Each dr As DataRow In dt.Rows
				Dim itm As New SY_SYUUAN_JUNKYO
				' Each item is filled by prmDB.SetDataValue from the current row before being
				' added to this list.
				Call prmDB.SetDataValue(itm, dt, dr)
				Call Add(itm)
			Next
		End Using

	End Sub

	''' <summary>
	''' 履修要件順共コードから検索 
	''' </summary>
	''' <param name="prmJunkyoCd">準拠コード</param>
	''' <returns>履修要件順共マスタクラス</returns>
	''' <remarks></remarks>
	Public Function FindData(ByVal prmJunkyoCd As String) As SY_SYUUAN_JUNKYO

		With Me
			For Each itm As SY_SYUUAN_JUNKYO In Me
				If itm.JunkyoCd = prmJunkyoCd Then
					Return itm
				End If
			Next
		End With
		' Nothing is returned when no item has the code, so callers must check for it.
		Return Nothing 'ERR(ないことにしてはいかん)
	End Function

#Region "履修要件順マスタすべて取得"
	''' <summary>
	''' 履修要件順マスタすべてを取得する
	''' </summary>
	''' <param name="prmNen">学年</param>
	''' <param name="prmSubjectCd">科目コード</param>
	''' <remarks></remarks>
	Public Function FindList(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer) As List(Of SY_SYUUAN_JUNKYO)

		'学年が未指定の場合
		If prmNen = -1 OrElse
			prmNen = 99 Then
			Dim lstWk1 As List(Of SY_SYUUAN_JUNKYO) = Nothing
			Dim lstWk2 As List(Of SY_SYUUAN_JUNKYO) = Nothing
			Dim blnFirstFlg As Boolean = True
			' -1 or 99 means no year: years 1 to 6 are combined through recursive calls with a
			' concrete year, which take the other branch.
			For intNen As Integer = 1 To 6
				'その科目が使われていないならスキップ
				If clsUtil.CheckUseSubject(intNen, prmSubjectCd.ToString) = False AndAlso
				prmSubjectCd <> 13 Then
					' Subject 13 is never skipped; other subjects skip years where CheckUseSubject
					' returns False.
					Continue For
				End If

				If blnFirstFlg = True Then
					lstWk1 = FindList(intNen, prmSubjectCd)
					blnFirstFlg = False
				Else
					lstWk2 = FindList(intNen, prmSubjectCd)
					lstWk1 = ListMerge(lstWk1, lstWk2)
				End If
			Next
			' If every year was skipped, the result is Nothing rather than an empty list.
			Return lstWk1
		Else
			Dim lst As New List(Of SY_SYUUAN_JUNKYO)
			With Me
				For Each itm As SY_SYUUAN_JUNKYO In Me
					If itm.Nen = prmNen AndAlso itm.SubjectCd = prmSubjectCd Then
						lst.Add(itm)
					End If
				Next
			End With
			Return lst
		End If
	End Function

	''' <summary>
	''' 履修要件順マスタすべてを取得する
	''' </summary>
	''' <param name="prmNen">複数学年</param>
	''' <param name="prmSubjectCd">科目コード</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function FindList(ByVal prmNen As List(Of Integer), ByVal prmSubjectCd As Integer) As List(Of SY_SYUUAN_JUNKYO)

		Dim lst As List(Of SY_SYUUAN_JUNKYO) = Nothing
		Dim lst2 As List(Of SY_SYUUAN_JUNKYO) = Nothing
		Dim blnFirstFlg As Boolean = True
		For Each i As Integer In prmNen
			'その科目が使われていないならスキップ
			If clsUtil.CheckUseSubject(i, prmSubjectCd.ToString) = False AndAlso
			prmSubjectCd <> 13 Then
				Continue For
			End If

			If blnFirstFlg = True Then
				lst = FindList(i, prmSubjectCd)
				blnFirstFlg = False
			Else
				lst2 = FindList(i, prmSubjectCd)
				lst = ListMerge(lst, lst2)
			End If
		Next
		Return lst
	End Function

	''' <summary>リストマージ</summary>
	''' <param name="lst1"></param>
	''' <param name="lst2"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function ListMerge(ByVal lst1 As List(Of SY_SYUUAN_JUNKYO), ByVal lst2 As List(Of SY_SYUUAN_JUNKYO)) As List(Of SY_SYUUAN_JUNKYO)
		' Intersects by JunkyoCd, keeping lst1's order and its items: codes A,B,C against B,C,D
		' give B,C.
		Dim lst As New List(Of SY_SYUUAN_JUNKYO)
		For Each i As SY_SYUUAN_JUNKYO In lst1
			Dim blnContinue As Boolean = False
			For Each j As SY_SYUUAN_JUNKYO In lst2
				If i.JunkyoCd = j.JunkyoCd Then
					blnContinue = True
					Exit For
				End If
			Next
			If blnContinue = True Then
				lst.Add(i)
			End If
		Next
		Return lst
	End Function

#End Region

End Class
