''' <summary>
''' Reads the whole S_GRAPH_COLOR table once at construction into LIST, sorted by SubjectCd,
''' KantenCd and RyoikiCd. Each SY_GRAPH_COLOR object holds the codes and the R, G and B components.
''' GetColor scans that list in order and turns the first row that matches a subject, Kubun and
''' Kanten argument into a Drawing.Color. Unlike the other lookup lists, it keeps no shared search
''' state, and each call works only from its arguments.
''' </summary>
Public Class LIST_SY_GRAPH_COLOR

#Region "プロパティ"

    Public Property LIST() As List(Of SY_GRAPH_COLOR) = Nothing
    ''' <summary>
    ''' Used only during construction, by SelectData.
    ''' </summary>
    Private _DB As ComLib.DB.clsDB = Nothing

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
            LIST = New List(Of SY_GRAPH_COLOR)

            ' データテーブルの取得
            Using dt As DataTable = SelectData()
                ' データの取得
                For Each row As DataRow In dt.Rows

                    ' オブジェクトの生成
                    Dim obj As New SY_GRAPH_COLOR

                    ' 科目の取り出し
                    obj.SubjectCd = ComShare.clsUtil.gfncNullDefInt(row("SubjectCd").ToString())

                    ' 観点の取り出し
                    obj.KantenCd = ComShare.clsUtil.gfncNullDefInt(row("KantenCd").ToString())

                    ' 領域の取り出し
                    obj.RyoikiCd = ComShare.clsUtil.gfncNullDefInt(row("RyoikiCd").ToString())

                    ' 区分の取り出し
                    obj.Kubun = ComShare.clsUtil.gfncNullDefInt(row("Kubun").ToString())

                    ' Rの取り出し
                    obj.R = ComShare.clsUtil.gfncNullDefInt(row("R").ToString())

                    ' Gの取り出し
                    obj.G = ComShare.clsUtil.gfncNullDefInt(row("G").ToString())

                    ' Bの取り出し
                    obj.B = ComShare.clsUtil.gfncNullDefInt(row("B").ToString())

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
            sbSql.AppendLine("      SubjectCd ")
            sbSql.AppendLine("     ,KantenCd ")
            sbSql.AppendLine("     ,RyoikiCd ")
            sbSql.AppendLine("     ,Kubun ")
            sbSql.AppendLine("     ,R ")
            sbSql.AppendLine("     ,G ")
            sbSql.AppendLine("     ,B ")
            sbSql.AppendLine(" FROM ")
            sbSql.AppendLine("     S_GRAPH_COLOR ")
            ' This order decides which row GetColor returns when several match, because the scan
            ' stops at the first hit.
            sbSql.AppendLine(" ORDER BY ")
            sbSql.AppendLine("      SubjectCd ")
            sbSql.AppendLine("     ,KantenCd ")
            sbSql.AppendLine("     ,RyoikiCd ")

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
    '''     指定条件のグラフ色を返します.</summary>
    ''' <param name="prmSubjectCd">検索条件 科目コード</param>
    ''' <returns>色</returns>
    ''' -----------------------------------------------------------------------------
    Public Function GetColor(ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer, ByVal prmKubun As Integer) As Drawing.Color

        ' The loop returns as soon as one row passes, so later rows in SubjectCd, KantenCd and
        ' RyoikiCd order are never reached for the same arguments.
        For Each obj As SY_GRAPH_COLOR In LIST

            ' 判定
            If obj.SubjectCd = prmSubjectCd AndAlso obj.Kubun = prmKubun Then
                ' A Kanten argument of 99 is matched against either stored code directly. A row
                ' with KantenCd 99 or RyoikiCd 99 qualifies, and the first such row in the list
                ' wins.
                If prmKantenCd = 99 Then
                    If obj.KantenCd = 99 OrElse obj.RyoikiCd = 99 Then
                        Return Drawing.Color.FromArgb(obj.R, obj.G, obj.B)
                    End If
                Else
                    ' 領域確認
                    If ComShare.clsUtil.GetPKanten(prmKantenCd) = obj.KantenCd AndAlso ComShare.clsUtil.GetCKanten(prmKantenCd) = obj.RyoikiCd Then
                        ' オブジェクトの返送
                        Return Drawing.Color.FromArgb(obj.R, obj.G, obj.B)
                    End If
                End If
            End If
        Next

        ' 色の返送
        Return Drawing.Color.Empty

    End Function

#End Region

End Class
