' Caches the rows of S_SECRET, ordered by SecretCd, as SY_SECRET items with their code and name,
' and looks items up by code. The constructor stores the connection and calls SelectList, which
' rebuilds LIST from the table returned by SelectData. FindData writes the requested code into
' _FindStructure before List.FindAll invokes Find on each item, since Find takes the code from
' that shared field.
Option Strict On
Option Explicit On

Imports ComLib.DB.clsDB
Imports ComShare.clsUtil

Public Class LIST_SY_SECRET
#Region "プロパティ"
	Public Property LIST As List(Of SY_SECRET) = Nothing
	Private _DB As ComLib.DB.clsDB = Nothing
#End Region

#Region "FIND判定用構造体"
	Private Structure FindStructure
			Public SecretCd As Integer
	End Structure
	Private _FindStructure As FindStructure = Nothing
#End Region


#Region "コンストラクタ"
	Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
			Try
					_DB = prmDB
					'区分のリストを取得する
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
					LIST = New List(Of SY_SECRET)

					Using dtData As DataTable = SelectData()
							For Each drData As DataRow In dtData.Rows
									Dim itmX As New SY_SECRET
									' SecretCd is read as text first, so a database null reaches
									' gfncNullDefInt as an empty string.
									itmX.SecretCd = gfncNullDefInt(drData("SecretCd").ToString)
									itmX.SecretNm = drData("SecretNm").ToString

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
					sbSQL.AppendLine("      SecretCd ")
					sbSQL.AppendLine("     ,SecretNm ")
					sbSQL.AppendLine(" FROM ")
					sbSQL.AppendLine("     S_SECRET ")
					sbSQL.AppendLine(" ORDER BY ")
					sbSQL.AppendLine("      SecretCd ")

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
	Public Function FindData(ByVal prmSecretCd As Integer) As SY_SECRET
			Try
					_FindStructure.SecretCd = prmSecretCd

					Dim lstWk As List(Of SY_SECRET) = LIST.FindAll(AddressOf Find)
					Dim itmRet As SY_SECRET
					' No match yields a fresh default SY_SECRET rather than Nothing; more than one
					' match yields the first in SecretCd order.
					If lstWk.Count = 0 Then
							itmRet = New SY_SECRET()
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
	Private Function Find(ByVal x As SY_SECRET) As Boolean
			Try
					' -1 acts as a wildcard: every item matches, so FindData(-1) returns the first
					' row, or a default item when the table was empty.
					If x.SecretCd = _FindStructure.SecretCd OrElse _FindStructure.SecretCd = -1 Then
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
