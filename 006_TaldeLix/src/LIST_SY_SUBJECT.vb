' Caches S_SUBJECT as SY_SUBJECT items ordered by SubjectCd and builds subject lists from code
' sequences supplied by clsUtil. The constructor stores the connection and fills LIST through
' SelectList and SelectData. FindData sets the code in _FindStructure and runs List.FindAll with
' Find, which compares each item against that field. GetTestSubject and GetKoumuSubject turn each
' code from clsUtil into an item through FindData, so codes missing from the table come back as
' default SY_SUBJECT objects instead of being dropped.
Option Strict On
Option Explicit On

Imports ComLib.DB.clsDB
Imports ComShare.clsUtil

Public Class LIST_SY_SUBJECT
#Region "プロパティ"
    Public Property LIST As List(Of SY_SUBJECT) = Nothing
    Private _DB As ComLib.DB.clsDB = Nothing
#End Region

#Region "FIND判定用構造体"
    Private Structure FindStructure
        Public SubjectCd As Integer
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
            LIST = New List(Of SY_SUBJECT)

            Using dtData As DataTable = SelectData()
                For Each drData As DataRow In dtData.Rows
                    Dim itmX As New SY_SUBJECT
                    ' SubjectCd is read as text first, so a database null reaches gfncNullDefInt
                    ' as an empty string.
                    itmX.SubjectCd = gfncNullDefInt(drData("SubjectCd").ToString)
                    itmX.SubjectNm = drData("SubjectNm").ToString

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
            sbSQL.AppendLine("      SubjectCd ")
            sbSQL.AppendLine("     ,SubjectNm ")
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine("     S_SUBJECT ")
            sbSQL.AppendLine(" ORDER BY ")
            sbSQL.AppendLine("      SubjectCd ")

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
    ''' FindData 科目から１レコード検索
    ''' </summary>
    ''' <errMsg>エラーMSG</errMsg>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmSubjectCd As Integer) As SY_SUBJECT
        Try
            _FindStructure.SubjectCd = prmSubjectCd

            Dim lstWk As List(Of SY_SUBJECT) = LIST.FindAll(AddressOf Find)
            Dim itmRet As SY_SUBJECT
            ' An unknown code gives a new default SY_SUBJECT, never Nothing; a duplicate code
            ' gives the first in SubjectCd order.
            If lstWk.Count = 0 Then
                itmRet = New SY_SUBJECT()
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
    Private Function Find(ByVal x As SY_SUBJECT) As Boolean
        Try
            ' Passing -1 matches all items, so FindData(-1) returns the first row of the list.
            If x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

    ''' <summary>系統別の教科リストを取得する</summary>
    ''' <remarks></remarks>
    Public Function GetTestSubject(ByVal blnAll As Boolean, ByVal intNen As Integer) As List(Of SY_SUBJECT)
        ' Keeps the order of codes from clsUtil.GetTestSubject; with blnAll True every code is
        ' added, with blnAll False only codes that CheckUseSubject accepts for year intNen.
        Dim lst As New List(Of SY_SUBJECT)
        For Each i As Integer In ComShare.clsUtil.GetTestSubject()
            If blnAll = False Then
                '学年で未使用なら追加しない
                If CheckUseSubject(intNen, i.ToString) = False Then
                    Continue For
                End If
            End If
            lst.Add(FindData(i))
        Next
        Return lst
    End Function

#Region "公務員用科目"
    Public Function GetKoumuSubject(ByVal intNen As Integer) As List(Of SY_SUBJECT)
        Dim lst As New List(Of SY_SUBJECT)
        ' No per-year check here: every code returned for intNen is looked up and added in order,
        ' including unknown codes as default items.
        For Each i As Integer In ComShare.clsUtil.GetKoumuSubject(intNen)
            lst.Add(FindData(i))
        Next
        Return lst
    End Function

#End Region

End Class
