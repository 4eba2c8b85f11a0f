' Loads the S_DOTOKU_KOUSEI rows for the current G_Nendo into an in-memory list when an instance
' is built, then answers lookups against that list. The constructor calls SelectList, which takes
' the DataTable that SelectData fills through the given clsDB and maps each row into LIST.
' CheckGakisei reads only that loaded list, filtering by DotokuCd and Gaki, and reports in a
' two-element array whether the matching rows have Gakisei 3 or some other value.
Option Strict On
Option Explicit On

Imports System.Text
Imports ComShare
Imports ComShare.GL
Imports ComShare.CS
Imports ComLib.DB

#Region "LIST_FX_DOTOKU_KOUSEI"
''' <summary>
''' クラスLIST_FX_DOTOKU_KOUSEI
''' </summary>
Public Class LIST_FX_DOTOKU_KOUSEI
    '=========================================================================
    'プロパティー（同クラス内での参照用）
    '=========================================================================
    Private _LIST As List(Of FX_DOTOKU_KOUSEI) = Nothing
    ''' <summary>読み取りと書き込み用プロパティー</summary>
    Public Property LIST() As List(Of FX_DOTOKU_KOUSEI)
        Get
            Return _LIST
        End Get
        Set(ByVal Value As List(Of FX_DOTOKU_KOUSEI))
            ' Assigning a different list here changes what CheckGakisei scans; nothing is reloaded
            ' from the database.
            _LIST = Value
        End Set
    End Property

    ''' <summary>コンストラクタ</summary>
    Public Sub New(ByVal prmDB As clsDB)
        Try
            ' Any failure while querying or mapping is rethrown, so the constructor does not
            ' return an instance with a partly built list.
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
            ' A new list is assigned before reading, so a query with no rows still leaves an
            ' empty, non-null list for CheckGakisei to iterate.
            LIST = New List(Of FX_DOTOKU_KOUSEI)
            '----------------------------
            '取得・設定
            '----------------------------
            Using Dt As DataTable = SelectData(prmDB)
                'レコードセット...
                For Each dw As DataRow In Dt.Rows
                    ' Gakisei, Gaki and RenNo go through clsUtil.gfncNullDefInt, while DotokuCd
                    ' and KyozaiCd keep the column text, so a DBNull code becomes an empty string.
                    Dim wkTANGEN_INFO As New FX_DOTOKU_KOUSEI() With _
                    {
                         .DotokuCd = dw("DotokuCd").ToString(),
                        .Gakisei = clsUtil.gfncNullDefInt(dw("Gakisei").ToString()),
                        .Gaki = clsUtil.gfncNullDefInt(dw("Gaki").ToString()),
                        .RenNo = clsUtil.gfncNullDefInt(dw("RenNo").ToString()),
                        .KyozaiCd = dw("KyozaiCd").ToString()
                        }
                    ' Rows are appended in the ORDER BY sequence, so the list is grouped by
                    ' DotokuCd and ordered by Gakisei, Gaki and RenNo within each group.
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
            sbSQL.AppendLine("     ,Gakisei")
            sbSQL.AppendLine("     ,Gaki")
            sbSQL.AppendLine("     ,RenNo")
            sbSQL.AppendLine("     ,KyozaiCd")
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine("     S_DOTOKU_KOUSEI ")
            sbSQL.AppendLine(" WHERE ")
            ' 0 = 0 is always true, so each real condition below can start with AND.
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" AND")
            ' The value returned by clsUtil.gfncNullCnvInt for G_Nendo is concatenated straight
            ' into the WHERE clause, limiting rows to that Nendo.
            sbSQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString()))
            sbSQL.AppendLine(" ORDER BY ")
            sbSQL.AppendLine("      DotokuCd ")
            sbSQL.AppendLine("     ,Gakisei")
            sbSQL.AppendLine("     ,Gaki")
            sbSQL.AppendLine("     ,RenNo")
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
    ''' Index 0 becomes True if any row with this DotokuCd and a matching Gaki has Gakisei 3, and
    ''' index 1 if any such row has another Gakisei. A prmGaki of 9 matches every Gaki. For example,
    ''' rows (Gakisei 3, Gaki 1) and (Gakisei 5, Gaki 2) give {True, False} for Gaki 1 and {True,
    ''' True} for Gaki 9. An unknown DotokuCd gives {False, False}.
    ''' </summary>
    Public Function CheckGakisei(ByVal prmDotokuCd As String, ByVal prmGaki As Integer) As Boolean()
        Dim ary(1) As Boolean
        ary(0) = False
        ary(1) = False

        ' The loop has no early exit, because both flags have to be settled from the whole list.
        For Each wkDOTOKU_KOUSEI As FX_DOTOKU_KOUSEI In LIST
            If wkDOTOKU_KOUSEI.DotokuCd = prmDotokuCd Then
                If wkDOTOKU_KOUSEI.Gaki = prmGaki OrElse prmGaki = 9 Then
                    If wkDOTOKU_KOUSEI.Gakisei = 3 Then
                        ary(0) = True
                    Else
                        ary(1) = True
                    End If
                End If
            End If
        Next
        CheckGakisei = ary
    End Function

End Class
#End Region
