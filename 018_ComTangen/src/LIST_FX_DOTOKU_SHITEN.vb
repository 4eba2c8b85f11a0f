' Loads the S_DOTOKU_SHITEN rows for the current G_Nendo into LIST when the instance is built,
' ordered by DotokuCd and then ShitenCd. The constructor runs SelectList, which maps each row of
' the DataTable that SelectData fills through the given clsDB. Pickup then returns the rows
' belonging to one DotokuCd. After construction the list is only read, unless a caller replaces it
' through the LIST property.
Option Strict On
Option Explicit On

Imports System.Text
Imports ComShare
Imports ComShare.GL
Imports ComShare.CS
Imports ComLib.DB

#Region "LIST_FX_DOTOKU_SHITEN"
''' <summary>
''' クラスLIST_FX_DOTOKU_SHITEN
''' </summary>
Public Class LIST_FX_DOTOKU_SHITEN
    '=========================================================================
    'プロパティー（同クラス内での参照用）
    '=========================================================================
    Private _LIST As List(Of FX_DOTOKU_SHITEN) = Nothing
    ''' <summary>読み取りと書き込み用プロパティー</summary>
    Public Property LIST() As List(Of FX_DOTOKU_SHITEN)
        Get
            Return _LIST
        End Get
        Set(ByVal Value As List(Of FX_DOTOKU_SHITEN))
            ' A list assigned here is what Pickup filters from then on; nothing is re-queried.
            _LIST = Value
        End Set
    End Property

    ''' <summary>コンストラクタ</summary>
    Public Sub New(ByVal prmDB As clsDB)
        Try
            ' Load failures are rethrown, so the caller never receives an instance with a
            ' half-filled list.
            SelectList(prmDB)

        Catch ex As Exception
            'アプリケーションに通知
            Throw

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' リストを取得
    ''' </summary>
    Private Sub SelectList(ByVal prmDB As clsDB)
        Try
            ' The list is created before reading, so zero rows still leave an empty, non-null list
            ' for Pickup.
            LIST = New List(Of FX_DOTOKU_SHITEN)
            '----------------------------
            '取得・設定
            '----------------------------
            Using Dt As DataTable = SelectData(prmDB)
                'レコードセット...
                For Each dw As DataRow In Dt.Rows
                    ' ShitenCd is converted by clsUtil.gfncNullDefInt, while DotokuCd and ShitenNm
                    ' keep the column text, so a DBNull name becomes an empty string.
                    Dim wkTANGEN_INFO As New FX_DOTOKU_SHITEN() With _
                    {
                         .DotokuCd = dw("DotokuCd").ToString(),
                        .ShitenCd = clsUtil.gfncNullDefInt(dw("ShitenCd").ToString()),
                        .ShitenNm = dw("ShitenNm").ToString()
                        }
                    LIST.Add(wkTANGEN_INFO)
                Next
            End Using

        Catch ex As Exception
            'アプリケーションに通知
            Throw

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' 読込処理
    ''' </summary>
    Private Function SelectData(ByVal prmDB As clsDB) As DataTable
        Try
            '----------------------------
            '変数定義
            '----------------------------
            Dim DT As DataTable = Nothing

            '----------------------------
            'SQL
            '----------------------------
            Dim sbSQL As StringBuilder = New StringBuilder()
            sbSQL.AppendLine(" SELECT ")
            sbSQL.AppendLine("      DotokuCd")
            sbSQL.AppendLine("     ,ShitenCd")
            sbSQL.AppendLine("     ,ShitenNm")
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine("     S_DOTOKU_SHITEN ")
            sbSQL.AppendLine(" WHERE ")
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" AND")
            ' The current G_Nendo value is concatenated into the WHERE clause, so only that
            ' Nendo's rows are loaded.
            sbSQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString()))
            sbSQL.AppendLine(" ORDER BY ")
            sbSQL.AppendLine("      DotokuCd ")
            sbSQL.AppendLine("     ,ShitenCd ")
            DT = prmDB.Fill(sbSQL.ToString())

            '----------------------------
            '戻り値を設定
            '----------------------------
            Return DT

        Catch ex As Exception
            'アプリケーションに通知
            Throw

        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns a new list holding the rows whose DotokuCd equals prmDotokuCd, in ShitenCd order
    ''' from the query. An unknown code gives an empty list, not Nothing.
    ''' </summary>
    Public Function Pickup(ByVal prmDotokuCd As String) As List(Of FX_DOTOKU_SHITEN)
        Dim wkLIST As New List(Of FX_DOTOKU_SHITEN)
        For Each wkDOTOKU_SHITEN As FX_DOTOKU_SHITEN In LIST
            If wkDOTOKU_SHITEN.DotokuCd = prmDotokuCd Then
                wkLIST.Add(wkDOTOKU_SHITEN)
            End If
        Next
        Pickup = wkLIST
    End Function

End Class
#End Region
