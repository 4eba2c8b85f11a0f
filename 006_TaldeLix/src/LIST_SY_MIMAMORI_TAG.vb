' Loads every row of S_MIMAMORI_TAG once, in the constructor, into the public LIST as
' SY_MIMAMORI_TAG items carrying TagName and RenNo. The constructor passes the connection to
' SelectList, which rebuilds LIST from the table returned by SelectData. The connection is not
' kept, so the list is not reloaded after construction.
Option Strict On
Option Explicit On

Imports ComLib.DB.clsDB
Imports ComShare.clsUtil

Public Class LIST_SY_MIMAMORI_TAG
    ''' <summary>
    ''' Replaced by a new list on each SelectList call; holds one item per row in SortNo order, and
    ''' is empty when the table has no rows.
    ''' </summary>
    Public Property LIST As List(Of SY_MIMAMORI_TAG) = Nothing

#Region "コンストラクタ"
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            '文字リスト取得
            SelectList(prmDB)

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
    Private Sub SelectList(ByVal prmDB As ComLib.DB.clsDB)
        Try
            'リスト新規作成
            LIST = New List(Of SY_MIMAMORI_TAG)

            Using dtData As DataTable = SelectData(prmDB)
                For Each drData As DataRow In dtData.Rows
                    Dim itmX As New SY_MIMAMORI_TAG
                    itmX.TagName = drData("TagName").ToString
                    ' RenNo is read as text first, so a database null reaches gfncNullDefInt as an
                    ' empty string.
                    itmX.RenNo = gfncNullDefInt(drData("RenNo").ToString)

                    LIST.Add(itmX)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データテーブル選択
    ''' </summary>
    ''' <returns>DataTable DB検索データテーブル</returns>
    ''' <remarks></remarks>
    Private Function SelectData(ByVal prmDB As ComLib.DB.clsDB) As DataTable
        Try
            'データテーブル宣言
            Dim dt As DataTable = Nothing

            Dim sbSQL As New System.Text.StringBuilder()
            sbSQL.AppendLine(" SELECT ")
            sbSQL.AppendLine("      TagName ")
            sbSQL.AppendLine("     ,RenNo")
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine("     S_MIMAMORI_TAG ")
            sbSQL.AppendLine(" WHERE ")
            ' Always-true condition, so no rows are filtered out.
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" ORDER BY ")
            sbSQL.AppendLine("      SortNo ")

            'DBの検索処理を実行する
            dt = prmDB.Fill(sbSQL.ToString)

            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function



#End Region

End Class
