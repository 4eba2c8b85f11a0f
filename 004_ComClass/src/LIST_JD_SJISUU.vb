' Loads the default lesson-hour rows of the current school year from the S_DEFAULT_JISUU table
' into LIST as soon as an instance is built. The constructor stores the database object and then
' runs SelectList, which gets the rows from SelectData and copies each one into a new JD_SJISUU.
' LIST is replaced by a fresh list on each load and keeps the query's order of Nen, Gakisei and
' SubjectCd.
Imports ComShare

Public Class LIST_JD_SJISUU

#Region "列挙体"

    ''' <summary>
    ''' 週案種別
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enum週案種別
        クラス単位
        児童単位
        先生単位
    End Enum

#End Region

#Region " インスタンス変数 "

    ''' <summary>
    ''' Stays Nothing until the constructor finishes loading; after that it holds one JD_SJISUU per
    ''' selected row, and an empty result leaves it as an empty list rather than Nothing.
    ''' </summary>
    Public Property LIST As List(Of JD_SJISUU) = Nothing
    ''' <summary>
    ''' Only SelectData uses this, so the constructor must assign it before it calls SelectList.
    ''' </summary>
    Private _DB As ComLib.DB.clsDB = Nothing
    ' Findストラクチャー
    Private _FindStructure As FindStructure = Nothing
    '週案種別
    Private _SyuuanType As Enum週案種別

    'オプション
    Private _Option As String = String.Empty

#End Region

#Region " Findストラクチャー定義 "

    '検索用ストラクチャ ***
    Private Structure FindStructure
        '検索用forein ***
        Public Gaki As Integer
        Public datDate As String
        Public YojitsuKbn As Integer
        Public SubjectSeqNo As Integer

        Public Jisu As Integer
        '汎用 ***
        Public datDateF As String
        Public datDateT As String

        Public datTukiF As String
        Public datTukiT As String

    End Structure

#End Region

#Region "処理概要  Listをセットする "

    '----------------------------------------------------------------
    ' 機　能：コンストラクタ
    '----------------------------------------------------------------
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)

        ' Every error is rethrown unchanged, so a failed query means the caller never gets an
        ' instance.
        Try
            '//設定
            _DB = prmDB

            '//検索する
            SelectList()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Private Sub SelectList()

        Try

            '//インスタンス生成
            LIST = New List(Of JD_SJISUU)


            '//検索
            Using SelDt As DataTable = SelectData()

                ' One JD_SJISUU is created per row, and each is added in the order the rows come
                ' back.
                For Each SelDr As DataRow In SelDt.Rows

                    '//クラスにセット
                    Dim SetClass As New JD_SJISUU

                    ' Each column is read as text and converted by the clsUtil helpers, so
                    ' database nulls are handled there and not here; Nendo and Gakisei are
                    ' selected but never copied into the object.
                    SetClass.Nen = clsUtil.gfncNullDefInt(SelDr("Nen").ToString)
                    SetClass.SubjectCd = clsUtil.gfncNullDefInt(SelDr("SubjectCd").ToString)

                    ' The three defaults and the twelve month columns all go through the decimal
                    ' helper, while Nen and SubjectCd use the integer one.
                    SetClass.Default1 = clsUtil.gfncNullDefDec(SelDr("Default1").ToString)
                    SetClass.Default2 = clsUtil.gfncNullDefDec(SelDr("Default2").ToString)
                    SetClass.Default3 = clsUtil.gfncNullDefDec(SelDr("Default3").ToString)

                    SetClass.Tuki1 = clsUtil.gfncNullDefDec(SelDr("Tuki1").ToString)
                    SetClass.Tuki2 = clsUtil.gfncNullDefDec(SelDr("Tuki2").ToString)
                    SetClass.Tuki3 = clsUtil.gfncNullDefDec(SelDr("Tuki3").ToString)
                    SetClass.Tuki4 = clsUtil.gfncNullDefDec(SelDr("Tuki4").ToString)
                    SetClass.Tuki5 = clsUtil.gfncNullDefDec(SelDr("Tuki5").ToString)
                    SetClass.Tuki6 = clsUtil.gfncNullDefDec(SelDr("Tuki6").ToString)
                    SetClass.Tuki7 = clsUtil.gfncNullDefDec(SelDr("Tuki7").ToString)
                    SetClass.Tuki8 = clsUtil.gfncNullDefDec(SelDr("Tuki8").ToString)
                    SetClass.Tuki9 = clsUtil.gfncNullDefDec(SelDr("Tuki9").ToString)
                    SetClass.Tuki10 = clsUtil.gfncNullDefDec(SelDr("Tuki10").ToString)
                    SetClass.Tuki11 = clsUtil.gfncNullDefDec(SelDr("Tuki11").ToString)
                    SetClass.Tuki12 = clsUtil.gfncNullDefDec(SelDr("Tuki12").ToString)

                    '//リストに追加
                    LIST.Add(SetClass)

                Next

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Builds the SELECT as text, runs it through the stored clsDB, and returns the filled
    ''' DataTable for SelectList to read and dispose.
    ''' </summary>
    Private Function SelectData() As DataTable

        Try
            Dim dt As DataTable
            dt = Nothing

            Dim sql As New System.Text.StringBuilder
            sql.AppendLine(" SELECT ")
            sql.AppendLine("      Nendo ")
            sql.AppendLine("     ,Nen ")
            sql.AppendLine("     ,Gakisei ")
            sql.AppendLine("     ,SubjectCd ")
            sql.AppendLine("     ,Default1 ")
            sql.AppendLine("     ,Default2 ")
            sql.AppendLine("     ,Default3 ")
            sql.AppendLine("     ,Tuki1 ")
            sql.AppendLine("     ,Tuki2 ")
            sql.AppendLine("     ,Tuki3 ")
            sql.AppendLine("     ,Tuki4 ")
            sql.AppendLine("     ,Tuki5 ")
            sql.AppendLine("     ,Tuki6 ")
            sql.AppendLine("     ,Tuki7 ")
            sql.AppendLine("     ,Tuki8 ")
            sql.AppendLine("     ,Tuki9 ")
            sql.AppendLine("     ,Tuki10 ")
            sql.AppendLine("     ,Tuki11 ")
            sql.AppendLine("     ,Tuki12 ")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     S_DEFAULT_JISUU ")
            sql.AppendLine(" WHERE ")
            ' The always-true 0 = 0 lets each filter after it begin with AND.
            sql.AppendLine("     0 = 0 ")
            ' The year filter comes from GL.clsGlobal.G_Nendo after conversion by clsUtil, so only
            ' rows for that year are returned.
            sql.AppendLine(" AND ")
            '//年度
            sql.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))

            ' This ordering becomes the order of LIST, because SelectList appends the rows as it
            ' reads them.
            sql.AppendLine(" ORDER BY ")
            sql.AppendLine("      Nen ")
            sql.AppendLine("     ,Gakisei")
            sql.AppendLine("     ,SubjectCd")

            '//データセットへ
            dt = _DB.Fill(sql.ToString)

            Return dt

        Catch ex As Exception
            Throw
        End Try


    End Function

#End Region

End Class
