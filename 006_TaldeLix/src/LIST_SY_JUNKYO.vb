''' <summary>
''' Loads every S_JUNKYO code and name pair into LIST once at construction, sorted by JunkyoCd, so
''' later lookups need no database round trip. SelectList builds SY_JUNKYO objects from the table
''' that SelectData returns. FindData writes the requested code into the shared _FindStructure and
''' then runs List.FindAll with Find, which reads that field. A null or empty code matches every
''' row.
''' </summary>
Public Class LIST_SY_JUNKYO

#Region "プロパティ"

    ''' <summary>
    ''' Holds the rows in JunkyoCd order. FindData returns the first match, so this order decides
    ''' its result whenever the criterion matches many rows.
    ''' </summary>
    Public Property LIST() As List(Of SY_JUNKYO) = Nothing
    Private _DB As ComLib.DB.clsDB = Nothing
#End Region

#Region "構造体"

    Private Structure FindStructure
        Dim JunkyoCd As String
    End Structure
    ''' <summary>
    ''' FindData writes this just before FindAll runs. Find cannot take the code as a parameter,
    ''' because FindAll passes it only the element.
    ''' </summary>
    Private _FindStructure As New FindStructure

#End Region

#Region "コンストラクタ"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     インスタンスを初期化します.</summary>
    ''' -----------------------------------------------------------------------------
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)

        Try
            'DBのセット
            _DB = prmDB

            ' リストの生成
            Call SelectList()

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "リスト取得処理"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     リスト情報のセットを行います.</summary>
    ''' -----------------------------------------------------------------------------
    Private Sub SelectList()

        Try
            ' リストの生成
            LIST = New List(Of SY_JUNKYO)

            ' データテーブルの取得
            Using dt As DataTable = SelectData()
                ' データの取得
                For Each row As DataRow In dt.Rows

                    Dim obj As New SY_JUNKYO()

                    ' コード（JunkyoCd）の取り出し
                    obj.JunkyoCd = row("JunkyoCd").ToString()

                    ' コード（JunkyoNm）の取り出し
                    obj.JunkyoNm = row("JunkyoNm").ToString()

                    ' リストに追加
                    LIST.Add(obj)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     DBからデータテーブルに情報を取得します.</summary>
    ''' <returns>取得したデータテーブル</returns>
    ''' -----------------------------------------------------------------------------
    Private Function SelectData() As DataTable

        Try
            ' データテーブルの作成
            Dim dt As DataTable = Nothing

            ' SQL文の生成
            Dim sbSql As New System.Text.StringBuilder()

            ' SQL文の作成
            sbSql.AppendLine(" SELECT ")
            sbSql.AppendLine("      JunkyoCd ")
            sbSql.AppendLine("     ,JunkyoNm ")
            sbSql.AppendLine(" FROM ")
            sbSql.AppendLine("     S_JUNKYO ")
            sbSql.AppendLine(" ORDER BY ")
            sbSql.AppendLine("      JunkyoCd ")

            ' The table goes back to SelectList, whose Using block disposes it after the rows are
            ' copied into SY_JUNKYO objects.
            dt = _DB.Fill(sbSql.ToString())

            ' データテーブルの返送
            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "オブジェクト取得処理"

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     指定準拠コードのオブジェクトを返します.</summary>
    ''' <param name="prmJunkyoCd">検索条件 準拠コード</param>
    ''' <returns>準拠マスタオブジェクト</returns>
    ''' -----------------------------------------------------------------------------
    Public Function FindData(ByVal prmJunkyoCd As String) As SY_JUNKYO

        Try
            ' 検索条件の設定
            _FindStructure.JunkyoCd = prmJunkyoCd

            ' オブジェクトの生成
            Dim ret As SY_JUNKYO

            ' オブジェクトの取得
            Dim lstStudent As List(Of SY_JUNKYO) = LIST.FindAll(AddressOf Find)

            ' 確認
            If lstStudent.Count = 0 Then
                ' データがない場合
                ret = New SY_JUNKYO()
            Else
                ' 初めのデータを設定
                ret = lstStudent(0)
            End If

            ' オブジェクトの返送
            Return ret

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     実際の検索処理を行います.</summary>
    ''' <param name="x">検索対象のオブジェクト</param>
    ''' <returns>検索条件に一致した場合、TRUE 以外、FALSE</returns>
    ''' -----------------------------------------------------------------------------
    Private Function Find(ByVal x As SY_JUNKYO) As Boolean

        Try
            ' 検索
            If (x.JunkyoCd = _FindStructure.JunkyoCd OrElse String.IsNullOrEmpty(_FindStructure.JunkyoCd)) Then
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
