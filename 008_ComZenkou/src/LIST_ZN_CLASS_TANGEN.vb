Option Explicit On

Imports System.Text
Imports ComShare

''' <summary>
''' ZN_CLASS_TANGENデータ対応クラス(D_CLASS_TANGEN)
''' </summary>
Public Class LIST_ZN_CLASS_TANGEN
	Public Event UpdateProgress()

	''' <summary>
	''' LIST keeps every loaded row in query order. KEY1 and KEY2 hold references to the same
	''' objects, so an edit made through either lookup also changes LIST and is written back by
	''' updateD_CLASS_TANGEN.
	''' </summary>
	Public Property LIST() As List(Of ZN_CLASS_TANGEN)
	'年度・年・組・学期・教科・単元 → 単元
	Public Property KEY1() As Hashtable
	'年度・年・組・学期・教科 → 並び順の単元リスト
	Public Property KEY2() As Dictionary(Of String, List(Of ZN_CLASS_TANGEN))

	Private _DB As ComLib.DB.clsDB

	Private _ZN As ZN

	''' <summary>
	''' Loads every year of D_CLASS_TANGEN at construction.
	''' </summary>
	Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmZN As ZN)
		LIST = Nothing
		Me._DB = Nothing
		Me._ZN = Nothing

		Try
			Me._DB = prmDB
			Me._ZN = prmZN

			' Loading happens inside the constructor, so any database or conversion error rethrown
			' here makes construction itself fail.
			SelectList()

		Catch ex As Exception
			Throw
		End Try
	End Sub

	Private Sub SelectList()
		Try
			' The three collections are replaced, not cleared, so the new load does not mix with
			' rows from an earlier one.
			LIST = New List(Of ZN_CLASS_TANGEN)
			KEY1 = New Hashtable
			KEY2 = New Dictionary(Of String, List(Of ZN_CLASS_TANGEN))

			Using tmpDT_D As DataTable = SelectData()
				For Each r As DataRow In tmpDT_D.Rows
					Dim tmpDAT As New ZN_CLASS_TANGEN

					tmpDAT.Nendo = clsUtil.gfncNullDefInt(r("Nendo").ToString)
					tmpDAT.Nen = clsUtil.gfncNullDefInt(r("Nen").ToString)
					tmpDAT.Kumi = r("Kumi").ToString
					tmpDAT.Gaki = clsUtil.gfncNullDefInt(r("Gaki").ToString)
					tmpDAT.SubjectCd = clsUtil.gfncNullDefInt(r("SubjectCd").ToString)
					tmpDAT.TangenCd = r("TangenCd").ToString
					tmpDAT.TangenNm = r("TangenNm").ToString
					tmpDAT.Totatsu = clsUtil.gfncNullDefDec(r("Totatsu").ToString)
					tmpDAT.Sort = clsUtil.gfncNullDefInt(r("Sort").ToString)

					LIST.Add(tmpDAT)

					' The group key has no separator between Nendo and Nen. Example: Nendo 5, Nen
					' 1, Kumi "A", Gaki 2 and SubjectCd 3 give "51_A_2_3", and KEY1 then appends
					' "_" and TangenCd.
					Dim tmpKey2 As String = String.Concat(tmpDAT.Nendo.ToString, tmpDAT.Nen.ToString, "_", tmpDAT.Kumi, "_", tmpDAT.Gaki.ToString, "_", tmpDAT.SubjectCd.ToString)
					' Assigning through the indexer overwrites, so for a repeated full key KEY1
					' keeps the last row read, while LIST and KEY2 keep both.
					KEY1(String.Concat(tmpKey2, "_", tmpDAT.TangenCd)) = tmpDAT
					If Not KEY2.ContainsKey(tmpKey2) Then
						KEY2.Add(tmpKey2, New List(Of ZN_CLASS_TANGEN))
					End If
					' Rows arrive sorted by Sort within each group, so each KEY2 list is in Sort
					' order.
					KEY2(tmpKey2).Add(tmpDAT)
				Next
			End Using

		Catch ex As Exception
			Throw
		End Try
	End Sub

	Private Function SelectData() As DataTable
		Try
			Dim tmpSB As New StringBuilder()

			tmpSB.AppendLine(" SELECT ")
			tmpSB.AppendLine("      Nendo")
			tmpSB.AppendLine("     ,Nen")
			tmpSB.AppendLine("     ,Kumi")
			tmpSB.AppendLine("     ,Gaki")
			tmpSB.AppendLine("     ,SubjectCd")
			tmpSB.AppendLine("     ,TangenCd")
			tmpSB.AppendLine("     ,TangenNm")
			tmpSB.AppendLine("     ,Totatsu")
			tmpSB.AppendLine("     ,Sort")
			tmpSB.AppendLine(" FROM ")
			tmpSB.AppendLine("     D_CLASS_TANGEN ")
			' The list order in KEY2 depends on this ORDER BY, with Sort as the last sort column.
			tmpSB.AppendLine(" ORDER BY ")
			tmpSB.AppendLine("      Nendo ")
			tmpSB.AppendLine("     ,Nen ")
			tmpSB.AppendLine("     ,Kumi ")
			tmpSB.AppendLine("     ,Gaki ")
			tmpSB.AppendLine("     ,SubjectCd ")
			tmpSB.AppendLine("     ,Sort ")

			Return _DB.Fill(tmpSB.ToString())

		Catch ex As Exception
			Throw
		End Try
	End Function

	''' <summary>
	''' Current-year rows are deleted before inserting, as in updateD_CLASS_KANTEN.
	''' UpdateProgress is raised once per inserted row.
	''' </summary>
	Public Sub updateD_CLASS_TANGEN()
		Try
			_DB.ExecuteParams(" DELETE FROM D_CLASS_TANGEN WHERE Nendo = ? ", GL.clsGlobal.G_Nendo)

			For Each dat As ZN_CLASS_TANGEN In LIST
				' The nine ? parameters are bound by position, so the argument order must match
				' the column list.
				_DB.ExecuteParams(" INSERT INTO D_CLASS_TANGEN (Nendo, Nen, Kumi, Gaki, SubjectCd, TangenCd, TangenNm, Totatsu, Sort) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?) ", _
								  dat.Nendo, dat.Nen, dat.Kumi, dat.Gaki, dat.SubjectCd, dat.TangenCd, dat.TangenNm, dat.Totatsu, dat.Sort)

				RaiseEvent UpdateProgress()
			Next

		Catch ex As Exception
			Throw
		End Try
	End Sub

End Class
