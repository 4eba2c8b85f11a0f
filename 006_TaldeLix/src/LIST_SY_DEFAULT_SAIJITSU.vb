' Keeps the rows of S_DEFAULT_SAIJITSU, ordered by Nendo and date, in an in-memory list filled
' once by the constructor and searched later without further queries. The constructor stores the
' connection and calls SelectList, which turns each row from SelectData into a typed item with
' year, date and Yotei text. FindList and FindData place their criteria in _FindStructure and then
' run List.FindAll with the private Find predicate. A Nendo of -1 and a date of Date.MinValue act
' as wildcards.
Imports ComLib.DB
Imports ComShare

''' <summary>
''' S_DEFAULT_SAIJITSUリストクラス
''' </summary>
''' <remarks></remarks>
Public Class LIST_SY_DEFAULT_SAIJITSU

    ''' <summary>S_DEFAULT_SAIJITSUリスト</summary>
    Public Property LIST As List(Of SY_DEFAULT_SAIJITSU) = Nothing

    ''' <summary>DB</summary>
    Private _DB As clsDB = Nothing

    ''' <summary>検索条件構造体</summary>
    Private _FindStructure As New FindStructure

    ''' <summary>検索条件構造体</summary>
    Private Structure FindStructure

        ''' <summary>年度</summary>
        Dim Nendo As Integer

        ''' <summary>Date</summary>
        Dim SaijitsuDate As Date

    End Structure

    ''' <summary>
    ''' S_DEFAULT_SAIJITSUクラス
    ''' </summary>
    ''' <param name="prmDB">DB</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As clsDB)

        Try

            ' DB設定
            _DB = prmDB

            ' リスト取得
            SelectList()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Ｓデフォルト祭日情報取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList()

        Try

            ' A new list is built on each load, so LIST is empty rather than Nothing for an empty
            ' table.
            LIST = New List(Of SY_DEFAULT_SAIJITSU)

            ' データ取得
            Using tb As DataTable = SelectData()

                For Each row As DataRow In tb.Rows

                    ' Nendo is converted from its text form, while the Date column is handed to
                    ' gfncNullDefDate as the raw field value.
                    Dim Data As New SY_DEFAULT_SAIJITSU

                    ' 年度
                    Data.Nendo = clsUtil.gfncNullDefInt(row("Nendo").ToString)

                    ' Date
                    Data.SaijitsuDate = clsUtil.gfncNullDefDate(row("Date"))

                    ' 予定
                    Data.Yotei = row("Yotei").ToString

                    LIST.Add(Data)

                Next

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' S_DEFAULT_SAIJITSU取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SelectData() As DataTable

        Try

            Dim ret As DataTable = Nothing

            Dim sql As New System.Text.StringBuilder

            ' データ取得SQL
            sql.AppendLine(" SELECT ")
            sql.AppendLine("      Nendo ")
            sql.AppendLine("     ,Date ")
            sql.AppendLine("     ,Yotei ")
            sql.AppendLine(" FROM ")
            sql.AppendLine("      S_DEFAULT_SAIJITSU ")
            sql.AppendLine(" ORDER BY ")
            sql.AppendLine("      Nendo ")
            ' Sorting by date within each year means FindList returns a year's entries in date
            ' order.
            sql.AppendLine("     ,Date ")

            ret = _DB.Fill(sql.ToString)

            Return ret

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 検索
    ''' </summary>
    ''' <param name="prmNendo">年度</param>
    ''' <returns>該当リスト</returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer) As List(Of SY_DEFAULT_SAIJITSU)
        Try

            ' 指定された検索条件をセット
            _FindStructure.Nendo = prmNendo
            ' Date.MinValue switches off the date test in Find, so only the year filters;
            ' FindList(-1) returns every row.
            _FindStructure.SaijitsuDate = Date.MinValue

            ' 検索処理の実行	
            Dim ResultList As List(Of SY_DEFAULT_SAIJITSU)
            ResultList = Me.LIST.FindAll(New Predicate(Of SY_DEFAULT_SAIJITSU)(AddressOf Find))

            Return ResultList

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索
    ''' </summary>
    ''' <param name="prmNendo">年度</param>
    ''' <param name="prmSaijitsuDate">Date</param>
    ''' <returns>該当データ</returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmNendo As Integer,
                             ByVal prmSaijitsuDate As Date) As SY_DEFAULT_SAIJITSU

        Try

            ' 指定された検索条件をセット
            _FindStructure.Nendo = prmNendo
            ' The date is compared as a full Date value, so a time part in either the argument or
            ' the stored value prevents a same-day match; passing Date.MinValue turns the date
            ' filter off.
            _FindStructure.SaijitsuDate = prmSaijitsuDate

            ' 検索処理の実行	
            Dim ResultList As List(Of SY_DEFAULT_SAIJITSU)
            ResultList = Me.LIST.FindAll(New Predicate(Of SY_DEFAULT_SAIJITSU)(AddressOf Find))

            ' データなし
            If ResultList.Count = 0 Then

                ' Returns an empty new instance instead of Nothing when no row matches.
                Return New SY_DEFAULT_SAIJITSU

            Else

                ' With several matches, the first in year-then-date order is returned.
                Return ResultList(0)

            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 検索条件に該当するデータを返す
    ''' </summary>
    ''' <param name="x">リスト情報</param>
    ''' <returns>該当する場合:True</returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As SY_DEFAULT_SAIJITSU) As Boolean
        Try

            ' Both tests must pass. Criteria of Nendo 3 with Date.MinValue accept every row of
            ' year 3; with a specific date they accept only rows of year 3 on exactly that date.
            If (x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1) _
                AndAlso (x.SaijitsuDate = _FindStructure.SaijitsuDate OrElse _FindStructure.SaijitsuDate.Equals(Date.MinValue)) Then

                Return True

            Else

                Return False

            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
