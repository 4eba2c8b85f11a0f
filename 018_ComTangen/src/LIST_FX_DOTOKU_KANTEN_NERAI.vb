''' <summary>
''' Holds the S_DOTOKU_KANTEN_NERAI rows for the year in ComShare.GL.clsGlobal.G_Nendo, loaded once
''' by the constructor through SelectList and SelectData and sorted by DotokuCd, KyozaiCd and RenNo.
''' FindData stores its three criteria in the private _FindStructure, and List.FindAll then calls
''' Find on each entry, which reads those criteria back. An empty code or a RenNo of -1 acts as a
''' wildcard. FindData returns the first match in sort order, and when nothing matches it returns a
''' newly created FX_DOTOKU_KANTEN_NERAI.
''' </summary>
Public Class LIST_FX_DOTOKU_KANTEN_NERAI
    ''' <summary>FXデータ[FX_DOTOKU_KANTEN_NERAI]リスト</summary>
    Public Property LIST As List(Of FX_DOTOKU_KANTEN_NERAI) = Nothing
    ''' <summary>データベース情報</summary>
    Private _DB As ComLib.DB.clsDB = Nothing

    ''' <summary>
    ''' Carries the criteria from FindData to Find, because Find must keep the single-argument
    ''' predicate shape that FindAll takes. Every FindData call writes here, so calls on one
    ''' instance must not overlap.
    ''' </summary>
    Private _FindStructure As New FindStructure

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            SelectList(prmDB)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データ選択
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmDB As ComLib.DB.clsDB)
        Dim dr As DataRow
        Dim fx_dotoku_kanten_nerai As FX_DOTOKU_KANTEN_NERAI

        Try
            ' LIST is created before the query, so a year without rows leaves an empty list and
            ' FindData falls through to its new-object branch.
            LIST = New List(Of FX_DOTOKU_KANTEN_NERAI)
            Using dbData As DataTable = SelectData(prmDB)
                For Each dr In dbData.Rows
                    fx_dotoku_kanten_nerai = New FX_DOTOKU_KANTEN_NERAI
                    fx_dotoku_kanten_nerai.Nendo = ComShare.clsUtil.gfncNullDefInt(dr("Nendo").ToString)
                    fx_dotoku_kanten_nerai.DotokuCd = dr("DotokuCd").ToString
                    fx_dotoku_kanten_nerai.KyozaiCd = dr("KyozaiCd").ToString
                    ' Nendo and RenNo are converted from column text through gfncNullDefInt;
                    ' DotokuCd, KyozaiCd and Nerai stay strings, empty for a database null.
                    fx_dotoku_kanten_nerai.RenNo = ComShare.clsUtil.gfncNullDefInt(dr("RenNo").ToString)
                    fx_dotoku_kanten_nerai.Nerai = dr("Nerai").ToString
                    LIST.Add(fx_dotoku_kanten_nerai)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Function SelectData(ByVal prmDB As ComLib.DB.clsDB) As DataTable
        Try
            Dim dbData As DataTable = Nothing
            Dim strSql As New System.Text.StringBuilder
            '------------------------------------------------------------------------------------------
            ' SELECT
            '------------------------------------------------------------------------------------------
            strSql.AppendLine(" SELECT ")
            strSql.AppendLine("      Nendo")
            strSql.AppendLine("     ,DotokuCd")
            strSql.AppendLine("     ,KyozaiCd")
            strSql.AppendLine("     ,RenNo")
            strSql.AppendLine("     ,Nerai")
            strSql.AppendLine(" FROM ")
            strSql.AppendLine("     S_DOTOKU_KANTEN_NERAI ")
            strSql.AppendLine(" WHERE ")
            strSql.AppendLine("     0 = 0 ")
            strSql.AppendLine(" AND")
            strSql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSql.AppendLine(" ORDER BY ")
            strSql.AppendLine("      Nendo ")
            strSql.AppendLine("     ,DotokuCd ")
            strSql.AppendLine("     ,KyozaiCd ")
            ' This four-key order fixes LIST, and with it which entry FindData returns when a
            ' wildcard lets several rows match.
            strSql.AppendLine("     ,RenNo ")
            '------------------------------------------------------------------------------------------
            ' SELECT
            '------------------------------------------------------------------------------------------
            dbData = prmDB.Fill(strSql.ToString)
            Return dbData
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' DBからデータ取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData(prmDotokuCd As String, prmKyozaiCd As String, prmRenNo As Integer) As FX_DOTOKU_KANTEN_NERAI
        Try
            '対象データの検索
            _FindStructure.DotokuCd = prmDotokuCd
            _FindStructure.KyozaiCd = prmKyozaiCd
            _FindStructure.RenNo = prmRenNo
            ' FindAll walks the whole list and keeps, in LIST order, every entry Find accepts.
            Dim find_List As List(Of FX_DOTOKU_KANTEN_NERAI) = LIST.FindAll(AddressOf Find)
            Dim ret As FX_DOTOKU_KANTEN_NERAI
            ' Example: with entries (D1,K1,1), (D1,K1,2), (D1,K2,1), FindData("D1", "", -1)
            ' returns (D1,K1,1), while FindData("D1", "K2", 2) matches nothing and gets a new
            ' object.
            If find_List.Count = 0 Then
                'データがない
                '新規として返す
                ret = New FX_DOTOKU_KANTEN_NERAI
            Else
                ' Only the first match is used; any further matches in find_List are dropped.
                ret = find_List(0)
            End If

            Return ret
        Catch ex As Exception
            Throw
        End Try
    End Function
    Private Function Find(x As FX_DOTOKU_KANTEN_NERAI) As Boolean
        Try
            ' An empty or Nothing DotokuCd criterion accepts every entry; VB's = on strings also
            ' treats Nothing and "" as equal, so either spelling of "no code" behaves the same.
            If x.DotokuCd = _FindStructure.DotokuCd OrElse String.IsNullOrEmpty(_FindStructure.DotokuCd) Then
                If x.KyozaiCd = _FindStructure.KyozaiCd OrElse String.IsNullOrEmpty(_FindStructure.KyozaiCd) Then
                    ' RenNo has no empty value, so -1 serves as "any RenNo" and passing it matches
                    ' every entry that passed the two code tests.
                    If x.RenNo = _FindStructure.RenNo OrElse _FindStructure.RenNo = -1 Then
                        Return True
                    End If
                End If
            End If
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索用
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure FindStructure
        Public DotokuCd As String
        Public KyozaiCd As String
        Public RenNo As Integer
    End Structure
End Class
