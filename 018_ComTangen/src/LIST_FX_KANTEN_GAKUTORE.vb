' Loads every S_KANTEN_GAKUTORE row into the FX_KANTEN_GAKUTORE list LIST in the constructor, and
' serves all lookups from that list without querying again. FindList and FindData write Nendo,
' TangenCd and KantenCd into the shared _FindStructure and then pass Find to List.FindAll, so the
' criteria must be set before each FindAll. Compared with LIST_FX_KANTEN, there is no load-time
' filter and no Nyujun criterion, and KantenCd is matched with plain equality.
Imports ComLib.DB
Imports ComShare

Public Class LIST_FX_KANTEN_GAKUTORE

    ''' <summary>クラスを保持するList</summary>
    Public Property LIST As List(Of FX_KANTEN_GAKUTORE) = Nothing

    ''' <summary>DBオブジェクト</summary>
    Private _DB As clsDB = Nothing

    ''' <summary>Find用のパラメータをもつ変数</summary>
    Private _FindStructure As FindStructure = Nothing

    ''' <summary>Find用の構造体</summary>
    Private Structure FindStructure

        ''' <summary>
        ''' Find treats -1 in Nendo or KantenCd, and an empty or Nothing TangenCd, as
        ''' match-anything, so each search sets all three fields.
        ''' </summary>
        Dim Nendo As Integer

        Dim TangenCd As String

        Dim KantenCd As Integer

    End Structure

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB)

        Try

            '（重要）利用するDBオブジェクトを受け取っておく
            _DB = prmDB

            ' The whole table is loaded, because this class has no constructor that narrows the
            ' query.
            SelectList()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' DBから検索しListに格納
    ''' </summary>
    Private Sub SelectList()

        Try

            LIST = New List(Of FX_KANTEN_GAKUTORE)

            Using dt As DataTable = SelectData()
                '最大分繰り返し
                For Each dr As DataRow In dt.Rows

                    '1行分の情報を保持
                    Dim sd As New FX_KANTEN_GAKUTORE

                    '取得した１レコード分の情報をこのオブジェクトに格納する
                    sd.Nendo = clsUtil.gfncNullDefInt(dr("Nendo").ToString())
                    sd.TangenCd = dr("TangenCd").ToString()
                    'Add Start 2015.10.05
                    sd.PKantenCd = clsUtil.gfncNullDefInt(dr("KantenCd").ToString())
                    ' The KantenCd column is stored as PKantenCd and RyoikiCd as CKantenCd, while
                    ' Find reads the KantenCd property of FX_KANTEN_GAKUTORE.
                    sd.CKantenCd = clsUtil.gfncNullDefInt(dr("RyoikiCd").ToString())
                    'Add End 2015.10.05
                    sd.HaitenA = clsUtil.gfncNullDefInt(dr("HaitenA").ToString())
                    sd.AvgA = clsUtil.gfncNullDefInt(dr("AvgA").ToString())
                    sd.HaitenB = clsUtil.gfncNullDefInt(dr("HaitenB").ToString())
                    sd.AvgB = clsUtil.gfncNullDefInt(dr("AvgB").ToString())

                    LIST.Add(sd)

                Next
            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データを取得し返す
    ''' </summary>
    ''' <returns>取得したレコード</returns>
    Private Function SelectData() As DataTable

        Try

            'クエリー結果をDataTableに格納
            Dim dt As DataTable = Nothing

            'SELECT文の編集（エラーが出たときに見やすいように_SQL変数へ代入）
            Dim _SQL As New System.Text.StringBuilder
            _SQL.AppendLine(" SELECT ")
            '2015.10.05 V4.1.0 不具合修正 --- START
            _SQL.AppendLine("      Nendo")
            _SQL.AppendLine("     ,TangenCd")
            _SQL.AppendLine("     ,KantenCd")
            _SQL.AppendLine("     ,RyoikiCd")
            _SQL.AppendLine("     ,HaitenA")
            _SQL.AppendLine("     ,AvgA")
            _SQL.AppendLine("     ,HaitenB")
            _SQL.AppendLine("     ,AvgB")
            '2015.10.05 V4.1.0 不具合修正 ---  END
            _SQL.AppendLine(" FROM ")
            _SQL.AppendLine("     S_KANTEN_GAKUTORE ")
            _SQL.AppendLine(" WHERE ")
            ' The always-true 0 = 0 has no condition after it here, so every row is read.
            _SQL.AppendLine("     0 = 0 ")
            _SQL.AppendLine(" ORDER BY ")
            ' LIST keeps this order, which decides which row FindData returns first when several
            ' share Nendo, TangenCd and KantenCd.
            _SQL.AppendLine("      Nendo ")
            _SQL.AppendLine("     ,TangenCd ")
            _SQL.AppendLine("     ,KantenCd ")
            '2016.11.19 V4.6.0 不具合修正 ---
            _SQL.AppendLine("     ,RyoikiCd ")

            'SELECT文の実行
            dt = _DB.Fill(_SQL.ToString())

            Return dt

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年度の情報をデータベースから取得し返します
    ''' </summary>
    ''' <returns>取得した単元マスタ</returns>
    Public Function FindList(ByVal prmNendo As Integer) As List(Of FX_KANTEN_GAKUTORE)

        Try

            ' String.Empty is the TangenCd match-anything value in Find, so every row of the Nendo
            ' is returned.
            Return FindList(prmNendo, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年度、単元コードの情報をデータベースから取得し返します
    ''' </summary>
    ''' <returns>取得した単元マスタ</returns>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmTangenCd As String) As List(Of FX_KANTEN_GAKUTORE)

        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            ' KantenCd is reset to -1 so that a value left in the shared _FindStructure by
            ' FindData cannot narrow this search.
            _FindStructure.KantenCd = -1
            Dim findResult As List(Of FX_KANTEN_GAKUTORE)

            ' FindAll builds a new list, so removing items from the result leaves LIST intact.
            findResult = Me.LIST.FindAll(AddressOf Find)

            Return findResult

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年度、単元コード、鑑点の情報をデータベースから取得し返します
    ''' </summary>
    ''' <returns>取得した単元マスタ</returns>
    Public Function FindData(ByVal prmNendo As Integer, ByVal prmTangenCd As String, ByVal prmKantenCd As Integer) As FX_KANTEN_GAKUTORE

        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.KantenCd = prmKantenCd
            Dim data As FX_KANTEN_GAKUTORE
            Dim findlist As List(Of FX_KANTEN_GAKUTORE)

            findlist = Me.LIST.FindAll(AddressOf Find)

            ' When nothing matches, a new FX_KANTEN_GAKUTORE is returned instead of Nothing, so
            ' callers need no null check.
            If findlist.Count = 0 Then
                data = New FX_KANTEN_GAKUTORE
            Else
                data = findlist(0)
            End If

            Return data

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 検索条件(_FindStructure)のとおりならTrueを返します
    ''' </summary>
    Private Function Find(ByVal x As FX_KANTEN_GAKUTORE) As Boolean

        Try

            If x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1 Then
                If x.TangenCd = _FindStructure.TangenCd OrElse String.IsNullOrEmpty(_FindStructure.TangenCd) Then
                    ' KantenCd is compared with plain =, not through clsUtil.MatchKanten as in
                    ' LIST_FX_KANTEN.
                    If x.KantenCd = _FindStructure.KantenCd OrElse _FindStructure.KantenCd = -1 Then
                        Return True
                    End If
                End If
            End If
            Return False

        Catch ex As Exception
            Throw
        End Try

    End Function

End Class
