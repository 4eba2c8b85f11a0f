' Loads S_MINI_KANTEN rows into LIST once, at construction. It loads either every row or only the
' rows whose TangenCd joins to an S_MINI_TANGEN row matching five given values. Each row becomes
' an FX_MINI_KANTEN, with column KantenCd stored in PKantenCd and RyoikiCd stored in CKantenCd.
' FindList and FindData both write their criteria into the shared _FindStructure and let
' List.FindAll run the private Find predicate, where -1 and an empty TangenCd are wildcards.
' FindData returns the first match, or a new item when nothing matches.
Imports System.Text
Imports ComShare.clsUtil
Imports ComLib.DB.clsDB
Imports ComDB
Imports ComLib
Imports ComShare
Imports ComShare.GL.clsGlobal

'************************************************* 
'	System		: ComTangen
'	Table       : FX_MINI_KANTEN
''' <summary>
'''機能 : ミニシリーズ観点情報を管理するクラス
''' </summary>
''' <remarks></remarks>
''' 
'*************************************************
Public Class LIST_FX_MINI_KANTEN

    ''' <summary>
    ''' ミニ観点のリスト
    ''' </summary>
    ''' <remarks></remarks>
    Public Property LIST As List(Of FX_MINI_KANTEN) = Nothing

    ''' <summary>
    ''' １コマンドで使うDB 
    ''' </summary>
    ''' <remarks></remarks>
    Dim _DB As ComLib.DB.clsDB = Nothing


    ''' <summary>
    ''' 検索構造体
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure FindStructure
        Dim Nendo As Integer
        Dim TangenCd As String
        Dim Nyujun As Integer
    End Structure

    ''' <summary>
    ''' This holds the criteria for the current FindAll call. Every field is reassigned before each
    ''' search, so values from an earlier call never carry over.
    ''' </summary>
    Private _FindStructure As New FindStructure

    ''' <summary>
    '''コンストラクタ 
    ''' </summary>
    ''' <param name="prmDB">DB</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)

        Try
            _DB = prmDB
            ' A prmMiniKbn of -1 skips the join, so every S_MINI_KANTEN row is loaded and the
            ' other arguments are never used.
            SelectList(-1, -1, -1, -1, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    '''コンストラクタ 単元情報から作成用
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, _
                   prmMiniKbn As Integer, _
                   prmNen As Integer, _
                   prmSubjectCd As Integer, _
                   prmSyuruiCd As Integer, _
                   prmJunkyoCd As String)

        Try
            _DB = prmDB
            ' Only prmMiniKbn is tested for -1. When it is not -1, the other four values always go
            ' into the join condition through gfncNullCnvInt and gfncNullCnvStr.
            SelectList(prmMiniKbn, prmNen, prmSubjectCd, prmSyuruiCd, prmJunkyoCd)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList(prmMiniKbn As Integer,
                           prmNen As Integer,
                           prmSubjectCd As Integer,
                           prmSyuruiCd As Integer,
                           prmJunkyoCd As String)
        Try
            ' LIST is replaced here rather than appended to.
            LIST = New List(Of FX_MINI_KANTEN)

            Using dt As DataTable = SelectData(prmMiniKbn, prmNen, prmSubjectCd, prmSyuruiCd, prmJunkyoCd)
                For Each dr As DataRow In dt.Rows
                    Dim c As New FX_MINI_KANTEN
                    c.Nendo = gfncNullDefInt(dr("Nendo").ToString())
                    c.TangenCd = dr("TangenCd").ToString()
                    c.Nyujun = gfncNullDefInt(dr("Nyujun").ToString())
                    ' The column names differ from the property names: KantenCd goes to PKantenCd
                    ' and RyoikiCd goes to CKantenCd.
                    c.PKantenCd = gfncNullDefInt(dr("KantenCd").ToString())
                    c.CKantenCd = gfncNullDefInt(dr("RyoikiCd").ToString())
                    c.Haiten = gfncNullDefInt(dr("Haiten").ToString())

                    LIST.Add(c)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Private Function SelectData(prmMiniKbn As Integer,
                                prmNen As Integer,
                                prmSubjectCd As Integer,
                                prmSyuruiCd As Integer,
                                prmJunkyoCd As String) As DataTable
        Try
            Dim dt As DataTable = Nothing
            Dim sql As New StringBuilder

            sql.AppendLine(" SELECT ")
            sql.AppendLine("      A.Nendo")
            sql.AppendLine("     ,A.TangenCd")
            sql.AppendLine("     ,A.Nyujun")
            sql.AppendLine("     ,A.KantenCd")
            sql.AppendLine("     ,A.RyoikiCd")
            sql.AppendLine("     ,A.Haiten")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     S_MINI_KANTEN A")
            ' With an inner join, a kanten row whose TangenCd has no matching S_MINI_TANGEN row is
            ' dropped. If several rows match, the kanten row appears once for each of them.
            If prmMiniKbn <> -1 Then
                sql.AppendLine(" INNER JOIN ")
                sql.AppendLine("     S_MINI_TANGEN B ")
                sql.AppendLine(" ON ")
                sql.AppendLine("     A.TangenCd = B.TangenCd ")
                sql.AppendLine(" AND ")
                sql.AppendLine("     B.MiniKbn = " + gfncNullCnvInt(prmMiniKbn.ToString))
                sql.AppendLine(" AND ")
                sql.AppendLine("     B.Nen = " + gfncNullCnvInt(prmNen.ToString))
                sql.AppendLine(" AND ")
                sql.AppendLine("     B.SubjectCd = " + gfncNullCnvInt(prmSubjectCd.ToString))
                sql.AppendLine(" AND ")
                sql.AppendLine("     B.SyuruiCd = " + gfncNullCnvInt(prmSyuruiCd.ToString))
                sql.AppendLine(" AND ")
                sql.AppendLine("     B.JunkyoCd = " + gfncNullCnvStr(prmJunkyoCd))
            End If
            ' WHERE is always written, but the always-true condition adds no filter. All filtering
            ' comes from the join.
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            ' This ordering decides which row FindData returns first when several match.
            sql.AppendLine(" ORDER BY ")
            sql.AppendLine("      A.Nendo ")
            sql.AppendLine("     ,A.TangenCd ")
            sql.AppendLine("     ,A.Nyujun ")

            'データアダプター作成
            dt = _DB.Fill(sql.ToString)

            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindList(prmNendo As Integer) As List(Of FX_MINI_KANTEN)
        Try
            ' An empty unit code means every unit, so only the year filter applies.
            Return FindList(prmNendo, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データをFindする 
    ''' </summary>
    ''' <param name="prmNendo">年度 (-1の時はすべて)</param>
    ''' <param name="prmTangenCd">単元コード (空白の時はすべて取得)</param>
    ''' <returns>ミニ観点リスト</returns>
    ''' <remarks></remarks>
    Public Function FindList(prmNendo As Integer, prmTangenCd As String) As List(Of FX_MINI_KANTEN)
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            ' Nyujun -1 is the wildcard, so every Nyujun of the year and unit is returned.
            _FindStructure.Nyujun = -1

            Dim lst As List(Of FX_MINI_KANTEN) = LIST.FindAll(AddressOf Find)

            Return lst
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' All three arguments accept wildcards here too. For example, FindData(-1, "T1", 2) returns
    ''' the row of unit T1 with Nyujun 2 from the lowest Nendo, because LIST is sorted by Nendo
    ''' first.
    ''' </summary>
    Public Function FindData(prmNendo As Integer, prmTangenCd As String, prmNyujun As Integer) As FX_MINI_KANTEN
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Nyujun = prmNyujun

            Dim lst As List(Of FX_MINI_KANTEN) = LIST.FindAll(AddressOf Find)

            Dim a As FX_MINI_KANTEN
            ' When nothing matches, a new FX_MINI_KANTEN is returned instead of Nothing, so
            ' callers always get an object.
            If lst.Count = 0 Then
                a = New FX_MINI_KANTEN
            Else
                a = lst(0)
            End If

            Return a
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' All three tests must pass. -1 is the wildcard for Nendo and Nyujun, and Nothing or empty is
    ''' the wildcard for TangenCd.
    ''' </summary>
    Private Function Find(x As FX_MINI_KANTEN) As Boolean
        Try
            If x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1 Then

                If x.TangenCd = _FindStructure.TangenCd OrElse String.IsNullOrEmpty(_FindStructure.TangenCd) Then

                    If x.Nyujun = _FindStructure.Nyujun OrElse _FindStructure.Nyujun = -1 Then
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
