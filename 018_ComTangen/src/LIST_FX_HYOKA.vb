' Loads every S_HYOKA row at construction, for all Nen and with no Nendo filter, ordered by Nen,
' SubjectCd and KantenCd, and answers lookups against that list. The constructor stores the clsDB
' in _DB before SelectList runs, because SelectData reads the connection from that field. FindList
' and FindData write their criteria into the shared _FindStructure and pass Find to List.FindAll.
' In Find, -1 in any criterion field matches all values.
Option Strict On
Option Explicit On

Imports System.Text
Imports ComShare
Imports ComShare.GL
Imports ComShare.CS
Imports ComLib.DB

#Region "LIST_FX_HYOKA"
''' <summary>
''' クラスLIST_FX_HYOKA
''' </summary>
Public Class LIST_FX_HYOKA
    '=========================================================================
    'プロパティー（同クラス内での参照用）
    '=========================================================================
    Private _LIST As List(Of FX_HYOKA) = Nothing
    ''' <summary>読み取りと書き込み用プロパティー</summary>
    Public Property LIST() As List(Of FX_HYOKA)
        Get
            Return _LIST
        End Get
        Set(ByVal Value As List(Of FX_HYOKA))
            ' A list assigned here is what FindList and FindData search from then on; nothing is
            ' reloaded.
            _LIST = Value
        End Set
    End Property

    ''' <summary>DB接続クラス</summary>
    Private _DB As clsDB = Nothing

    ''' <summary>コンストラクタ</summary>
    Public Sub New(ByVal prmDB As clsDB)
        Try
            '----------------------------
            'メンバーにコピー
            '----------------------------
            _DB = prmDB

            '----------------------------
            '評価観点
            '----------------------------
            SelectList()

        Catch ex As Exception
            'アプリケーションに通知
            Throw

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' リストを取得
    ''' </summary>
    Private Sub SelectList()
        Try
            ' A fresh list is created first, so an empty table still leaves a non-null list for
            ' FindAll.
            LIST = New List(Of FX_HYOKA)
            '----------------------------
            '取得・設定
            '----------------------------
            Using Dt As DataTable = SelectData()
                'レコードセット...
                For Each dw As DataRow In Dt.Rows
                    ' Nen, SubjectCd and KantenCd go through clsUtil.gfncNullDefInt, and KantenNm
                    ' keeps the column text, so a DBNull name becomes an empty string.
                    Dim wkMEISAI As New FX_HYOKA() With _
                    {
                         .Nen = clsUtil.gfncNullDefInt(dw("Nen").ToString()),
                        .SubjectCd = clsUtil.gfncNullDefInt(dw("SubjectCd").ToString()),
                        .KantenCd = clsUtil.gfncNullDefInt(dw("KantenCd").ToString()),
                        .KantenNm = dw("KantenNm").ToString()
                    }
                    LIST.Add(wkMEISAI)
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
    Private Function SelectData() As DataTable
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
            sbSQL.AppendLine("      Nen")
            sbSQL.AppendLine("     ,SubjectCd")
            sbSQL.AppendLine("     ,KantenCd")
            sbSQL.AppendLine("     ,KantenNm")
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine("     S_HYOKA ")
            sbSQL.AppendLine(" WHERE ")
            ' 0 = 0 is the only condition, so the whole table is read.
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" ORDER BY ")
            sbSQL.AppendLine("      Nen ")
            sbSQL.AppendLine("     ,SubjectCd ")
            sbSQL.AppendLine("     ,KantenCd ")
            DT = _DB.Fill(sbSQL.ToString())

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
    ''' Delegates with SubjectCd -1, so it returns every row for that Nen across all subjects, in
    ''' SubjectCd and KantenCd order.
    ''' </summary>
    Public Function FindList(ByVal prmNen As Integer) As List(Of FX_HYOKA)
        Try
            '----------------------------
            '検索
            '----------------------------
            Return FindList(prmNen, -1)

        Catch ex As Exception
            'アプリケーションに通知
            Throw

        Finally
        End Try
    End Function

    ''' <summary>
    '''検索処理
    ''' </summary>
    ''' <param name="prmNen">年</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    Public Function FindList(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer) As List(Of FX_HYOKA)
        Try
            '----------------------------
            '検索
            '----------------------------
            With _FindStructure
                ' KantenCd is set to -1 so it is not filtered. FindList(4, 2) returns the rows
                ' with Nen 4 and SubjectCd 2 in KantenCd order, and FindList(-1, -1) returns a new
                ' list of every row.
                .Nen = prmNen
                .SubjectCd = prmSubjectCd
                .KantenCd = -1
            End With
            Dim wkLIST As List(Of FX_HYOKA) = LIST.FindAll(AddressOf Find)

            '----------------------------
            '戻り値を設定
            '----------------------------
            Return wkLIST

        Catch ex As Exception
            'アプリケーションに通知
            Throw

        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns the first match or a new FX_HYOKA when none exists. Because FindAll keeps the loaded
    ''' order, passing -1 for KantenCd yields the lowest KantenCd for that Nen and subject.
    ''' </summary>
    Public Function FindData(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As FX_HYOKA
        Try
            '----------------------------
            '検索
            '----------------------------
            With _FindStructure
                .Nen = prmNen
                .SubjectCd = prmSubjectCd
                .KantenCd = prmKantenCd
            End With
            Dim wkLIST As List(Of FX_HYOKA) = LIST.FindAll(AddressOf Find)
            '----------------------------
            '戻り値を設定
            '----------------------------
            If wkLIST.Count = 0 Then
                Return New FX_HYOKA
            Else
                Return wkLIST.Item(0)
            End If

        Catch ex As Exception
            'アプリケーションに通知
            Throw

        Finally
        End Try
    End Function

    ''' <summary>
    ''' Shared by all three search methods; all three fields are written before each FindAll because
    ''' Find reads every one of them.
    ''' </summary>
    Private _FindStructure As FindStructure
    Private Structure FindStructure
        Public Nen As Integer
        Public SubjectCd As Integer
        Public KantenCd As Integer
    End Structure

    Private Function Find(ByVal x As FX_HYOKA) As Boolean
        Try
            ' Each level accepts either an equal value or a criterion of -1. The criterion (3, -1,
            ' 2) matches rows with Nen 3 and KantenCd 2 in any subject.
            If x.Nen = _FindStructure.Nen OrElse _FindStructure.Nen = -1 Then
                If x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1 Then
                    If x.KantenCd = _FindStructure.KantenCd OrElse _FindStructure.KantenCd = -1 Then
                        Return True
                    End If
                End If
            End If
            Return False

        Catch ex As Exception
            'アプリケーションに通知
            Throw

        Finally
        End Try
    End Function

End Class
#End Region
