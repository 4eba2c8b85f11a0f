' Loads the S_DOTOKU_NAIYO rows for the current G_Nendo into LIST at construction and filters them
' for callers. SelectList maps the DataTable that SelectData fills through the given clsDB. Pickup
' returns the rows for one DotokuCd, and GetComboBoxList narrows Pickup's result by ShitenCd and
' splits it into parallel code and name lists. The rows are read once, so later changes in the
' table are not seen by the same instance.
Option Strict On
Option Explicit On

Imports System.Text
Imports ComShare
Imports ComShare.GL
Imports ComShare.CS
Imports ComLib.DB

#Region "LIST_FX_DOTOKU_NAIYO"
''' <summary>
''' クラスLIST_FX_DOTOKU_NAIYO
''' </summary>
Public Class LIST_FX_DOTOKU_NAIYO
    '=========================================================================
    'プロパティー（同クラス内での参照用）
    '=========================================================================
    Private _LIST As List(Of FX_DOTOKU_NAIYO) = Nothing
    ''' <summary>読み取りと書き込み用プロパティー</summary>
    Public Property LIST() As List(Of FX_DOTOKU_NAIYO)
        Get
            Return _LIST
        End Get
        Set(ByVal Value As List(Of FX_DOTOKU_NAIYO))
            ' Replacing the list here changes what Pickup and GetComboBoxList filter; no reload
            ' takes place.
            _LIST = Value
        End Set
    End Property

    ''' <summary>コンストラクタ</summary>
    Public Sub New(ByVal prmDB As clsDB)
        Try
            ' Failures while loading are rethrown, so no instance with a partial list is returned.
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
            ' A fresh list is assigned first, so an empty result still leaves a non-null list for
            ' Pickup to iterate.
            LIST = New List(Of FX_DOTOKU_NAIYO)
            '----------------------------
            '取得・設定
            '----------------------------
            Using Dt As DataTable = SelectData(prmDB)
                'レコードセット...
                For Each dw As DataRow In Dt.Rows
                    ' ShitenCd and NaiyoCd go through clsUtil.gfncNullDefInt; DotokuCd and NaiyoNm
                    ' keep the column text, so a DBNull name becomes an empty string.
                    Dim wkTANGEN_INFO As New FX_DOTOKU_NAIYO() With _
                    {
                         .DotokuCd = dw("DotokuCd").ToString(),
                        .ShitenCd = clsUtil.gfncNullDefInt(dw("ShitenCd").ToString()),
                        .NaiyoCd = clsUtil.gfncNullDefInt(dw("NaiyoCd").ToString()),
                        .NaiyoNm = dw("NaiyoNm").ToString()
                        }
                    ' Append order follows ORDER BY DotokuCd, ShitenCd, NaiyoCd, and that is the
                    ' order Pickup and GetComboBoxList hand back.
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
            sbSQL.AppendLine("     ,NaiyoCd")
            sbSQL.AppendLine("     ,NaiyoNm")
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine("     S_DOTOKU_NAIYO ")
            sbSQL.AppendLine(" WHERE ")
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" AND")
            ' Only rows of the current G_Nendo are read, using the same concatenated filter as the
            ' other lists.
            sbSQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString()))
            sbSQL.AppendLine(" ORDER BY ")
            sbSQL.AppendLine("      DotokuCd ")
            sbSQL.AppendLine("     ,ShitenCd ")
            sbSQL.AppendLine("     ,NaiyoCd ")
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
    ''' Returns a new list of the rows whose DotokuCd equals prmDotokuCd, in loaded order. No match
    ''' gives an empty list rather than Nothing.
    ''' </summary>
    Public Function Pickup(ByVal prmDotokuCd As String) As List(Of FX_DOTOKU_NAIYO)
        Dim wkLIST As New List(Of FX_DOTOKU_NAIYO)
        For Each wkDOTOKU_NAIYO As FX_DOTOKU_NAIYO In LIST
            If wkDOTOKU_NAIYO.DotokuCd = prmDotokuCd Then
                wkLIST.Add(wkDOTOKU_NAIYO)
            End If
        Next
        Pickup = wkLIST
    End Function

    ''' <summary>
    ''' Both ByRef lists are replaced with new ones before filling, so whatever the caller passed in
    ''' is discarded. Because a code and its name are added together, lstCode(i) and lstName(i)
    ''' always describe the same row. For example, rows (ShitenCd 1, NaiyoCd 2, "x") and (ShitenCd
    ''' 2, NaiyoCd 5, "y") with prmShitenCd 1 give lstCode {"2"} and lstName {"x"}.
    ''' </summary>
    Public Sub GetComboBoxList(ByVal prmDotokuCd As String, ByVal prmShitenCd As Integer, ByRef lstCode As List(Of String), ByRef lstName As List(Of String))
        lstCode = New List(Of String)
        lstName = New List(Of String)

        For Each wkDOTOKU_NAIYO As FX_DOTOKU_NAIYO In Pickup(prmDotokuCd)
            If wkDOTOKU_NAIYO.ShitenCd = prmShitenCd Then
                lstCode.Add(wkDOTOKU_NAIYO.NaiyoCd.ToString())
                lstName.Add(wkDOTOKU_NAIYO.NaiyoNm)
            End If
        Next

    End Sub
End Class
#End Region
