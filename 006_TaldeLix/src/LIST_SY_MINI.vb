' Caches the rows of S_MINI, ordered by SyuruiCd, as SY_MINI items and answers lookups by code
' from that cache. The constructor stores the connection and calls SelectList, which fills LIST
' from SelectData. FindData puts the wanted code in the shared _FindStructure field and then runs
' List.FindAll with the Find predicate, which reads that field, so the field must be set before
' the search starts.
Option Strict On
Option Explicit On

Imports ComLib.DB.clsDB
Imports ComShare.clsUtil

Public Class LIST_SY_MINI
#Region "プロパティ"
	Public Property LIST As List(Of SY_MINI) = Nothing
	Private _DB As ComLib.DB.clsDB = Nothing
#End Region

#Region "FIND判定用構造体"
	Private Structure FindStructure
			Public SyuruiCd As Integer
	End Structure
	''' <summary>
	''' Holds the code for the search in progress; Find cannot take it as a parameter because
	''' FindAll passes only the item.
	''' </summary>
	Private _FindStructure As FindStructure = Nothing
#End Region


#Region "コンストラクタ"
	Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
			Try
					_DB = prmDB
					'種別のリストを取得する
					SelectList()

			Catch ex As Exception
					Throw
			End Try
	End Sub
#End Region

#Region "一覧取得"
	''' <summary>
	''' データリスト選択
	''' </summary>
	''' <remarks></remarks>
	Private Sub SelectList()
			Try
					'リスト新規作成
					LIST = New List(Of SY_MINI)

					Using dtData As DataTable = SelectData()
							For Each drData As DataRow In dtData.Rows
									Dim itmX As New SY_MINI
									itmX.SyuruiCd = gfncNullDefInt(drData("SyuruiCd").ToString)
									itmX.SyuruiNm = drData("SyuruiNm").ToString

									' Codes 1 and 2 get fixed names that replace whatever SyuruiNm
									' the table holds; every other code keeps the stored name.
									Select Case itmX.SyuruiCd
											Case 1
													itmX.SyuruiNm = "３学期制"
											Case 2
													itmX.SyuruiNm = "２学期制"
											Case Else
									End Select

									LIST.Add(itmX)
							Next
					End Using

			Catch ex As Exception
					Throw
			End Try
	End Sub
#End Region

#Region "DB読込み"
	''' <summary>
	''' データテーブル選択
	''' </summary>
	''' <returns>DataTable DB検索データテーブル</returns>
	''' <remarks></remarks>
	Private Function SelectData() As DataTable
			Try
					'データテーブル宣言
					Dim dt As DataTable = Nothing

					Dim sbSQL As New System.Text.StringBuilder()
					sbSQL.AppendLine(" SELECT ")
					sbSQL.AppendLine("      SyuruiCd")
					sbSQL.AppendLine("     ,SyuruiNm")
					sbSQL.AppendLine(" FROM ")
					sbSQL.AppendLine("     S_MINI ")
					sbSQL.AppendLine(" WHERE ")
					sbSQL.AppendLine("     0 = 0 ")
					sbSQL.AppendLine(" ORDER BY ")
					sbSQL.AppendLine("      SyuruiCd ")

					'DBの検索処理を実行する
					dt = _DB.Fill(sbSQL.ToString)

					Return dt

			Catch ex As Exception
					Throw
			End Try
	End Function

#End Region

#Region "FindData"
	''' <summary>
	''' FindData 種別から１レコード検索
	''' </summary>
	''' <errMsg>エラーMSG</errMsg>
	''' <remarks></remarks>
	Public Function FindData(ByVal prmSyuruiCd As Integer) As SY_MINI
			Try
					_FindStructure.SyuruiCd = prmSyuruiCd

					Dim lstWk As List(Of SY_MINI) = LIST.FindAll(AddressOf Find)
					Dim itmRet As SY_MINI
					' With no match, a new default SY_MINI is returned instead of Nothing, so
					' callers always get an object; with several matches, the first in SyuruiCd
					' order wins.
					If lstWk.Count = 0 Then
							itmRet = New SY_MINI()
					Else
							itmRet = lstWk.Item(0)
					End If

					Return itmRet
			Catch ex As Exception
					Throw
			End Try
	End Function

	''' <summary>
	''' findメソッドで使用する関数
	''' </summary>
	''' <param name="x"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function Find(ByVal x As SY_MINI) As Boolean
			Try
					' A search code of -1 matches every item, so FindData(-1) returns the first
					' row of the list, the one with the lowest SyuruiCd.
					If x.SyuruiCd = _FindStructure.SyuruiCd OrElse _FindStructure.SyuruiCd = -1 Then
							Return True
					Else
							Return False
					End If
			Catch ex As Exception
					Throw
			End Try
	End Function

#End Region

End Class
