' Loads every S_MEATE row once, at construction, and keeps the rows two ways: LIST in the query's
' order, and MeateDic, which groups the same objects by KyokasyoTangenCd. All lookups scan LIST in
' memory. FindList filters by year and unit code, with -1 and empty acting as wildcards.
' FindListKyokasyo needs an exact year and KyokasyoTangenCd and skips repeated entries. FindData
' stores its criteria in the shared _FindStructure before List.FindAll calls the private Find
' predicate, which reads them.
Imports System.Text
Imports ComShare.clsUtil

'************************************************* 
'	System		: ComTangen
'	Table       : FX_MEATE
''' <summary>
'''機能 : 目当て      情報を管理するクラス
''' </summary>
''' <remarks></remarks>
''' 
'*************************************************
Public Class LIST_FX_MEATE

    ''' <summary>
    ''' 目当てのリスト
    ''' </summary>
    ''' <remarks></remarks>
    Public Property LIST As List(Of FX_MEATE) = Nothing
    ''' <summary>
    ''' Each key maps to the same FX_MEATE objects that are held in LIST, in load order. This field
    ''' is filled only by SelectList.
    ''' </summary>
    Public MeateDic As Dictionary(Of String, List(Of FX_MEATE))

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
        Dim RenNo As Integer
        Dim KyokasyoTangenCd As String
    End Structure

    ''' <summary>
    ''' FindData sets every field here right before FindAll, and Find compares each item against
    ''' them.
    ''' </summary>
    Private _FindStructure As New FindStructure

    ''' <summary>
    '''コンストラクタ 
    ''' </summary>
    ''' <param name="prmDB">DB</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)

        Try
            ' _DB must be assigned before SelectList runs, because SelectData reads it.
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList()
        Try
            ' Both collections are replaced here rather than appended to.
            LIST = New List(Of FX_MEATE)
            MeateDic = New Dictionary(Of String, List(Of FX_MEATE))

            Using dt As DataTable = SelectData()
                For Each dr As DataRow In dt.Rows
                    Dim c As New FX_MEATE
                    c.Nendo = gfncNullDefInt(dr("Nendo").ToString())
                    c.TangenCd = dr("TangenCd").ToString()
                    c.RenNo = gfncNullDefInt(dr("RenNo").ToString())
                    c.KyokasyoTangenCd = dr("KyokasyoTangenCd").ToString()
                    c.Meate = dr("Meate").ToString()

                    LIST.Add(c)

                    ' This groups rows by KyokasyoTangenCd. For example, rows with "K1", "K2" and
                    ' "K1" leave MeateDic("K1") holding the first and third rows, in that order.
                    If Not MeateDic.ContainsKey(c.KyokasyoTangenCd) Then
                        Dim lst As New List(Of FX_MEATE)
                        lst.Add(c)
                        MeateDic.Add(c.KyokasyoTangenCd, lst)
                    Else
                        Dim lst As List(Of FX_MEATE) = MeateDic(c.KyokasyoTangenCd)
                        lst.Add(c)
                    End If

                Next
            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Private Function SelectData() As DataTable
        Try
            Dim dt As DataTable = Nothing
            Dim sql As New StringBuilder

            sql.AppendLine(" SELECT ")
            sql.AppendLine("      Nendo")
            sql.AppendLine("     ,TangenCd")
            sql.AppendLine("     ,RenNo")
            sql.AppendLine("     ,KyokasyoTangenCd")
            sql.AppendLine("     ,Meate")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     S_MEATE ")
            sql.AppendLine(" WHERE ")
            ' The always-true condition applies no filter, so rows for every year are loaded.
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" ORDER BY ")
            sql.AppendLine("      Nendo ")
            sql.AppendLine("     ,TangenCd ")
            sql.AppendLine("     ,RenNo ")
            sql.AppendLine("     ,KyokasyoTangenCd")

            'データアダプター作成
            dt = _DB.Fill(sql.ToString)

            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindList(prmNendo As Integer) As List(Of FX_MEATE)
        Try
            ' An empty unit code turns off the unit filter, so only the year filter applies.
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
    ''' <returns>目当てリスト</returns>
    ''' <remarks></remarks>
    Public Function FindList(prmNendo As Integer, prmTangenCd As String) As List(Of FX_MEATE)
        Try
            Dim lst As New List(Of FX_MEATE)

            For Each sk As FX_MEATE In LIST
                ' A year of -1 matches every row.
                If sk.Nendo = prmNendo OrElse prmNendo = -1 Then
                    If sk.TangenCd = prmTangenCd OrElse String.IsNullOrEmpty(prmTangenCd) Then
                        lst.Add(sk)
                    End If
                End If
            Next

            Return lst
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データをFindする 
    ''' </summary>
    ''' <param name="prmNendo">年度</param>
    ''' <param name="prmTangenCd">単元CD</param>
    ''' <returns>目当てリスト</returns>
    ''' <remarks></remarks>
    Public Function FindListKyokasyo(prmNendo As Integer, prmTangenCd As String) As List(Of FX_MEATE)
        Try
            '項目は全て目当てが持っている
            Dim dic As New Dictionary(Of String, Integer)

            Dim lst As New List(Of FX_MEATE)

            For Each sk As FX_MEATE In LIST
                ' Unlike FindList, this has no wildcard: both the year and KyokasyoTangenCd must
                ' match exactly.
                If sk.Nendo = prmNendo Then
                    If sk.KyokasyoTangenCd = prmTangenCd Then
                        '枝番号がある場合は一つだけセットする
                        Dim key As String = sk.KyokasyoTangenCd & "_" & sk.RenNo.ToString & sk.Meate
                        If dic.ContainsKey(key) Then
                            Continue For
                        End If
                        dic.Add(key, 1)

                        lst.Add(sk)
                    End If
                End If
            Next

            Return lst
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindData(prmNendo As Integer, prmTangenCd As String, prmRenNo As Integer) As FX_MEATE
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.RenNo = prmRenNo
            ' Leaving this empty makes Find ignore KyokasyoTangenCd.
            _FindStructure.KyokasyoTangenCd = String.Empty

            Dim lst As List(Of FX_MEATE) = LIST.FindAll(AddressOf Find)

            Dim a As FX_MEATE
            ' When nothing matches, a new FX_MEATE is returned instead of Nothing. When several
            ' rows match, the first in load order is returned.
            If lst.Count = 0 Then
                a = New FX_MEATE
            Else
                a = lst(0)
            End If

            Return a
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' All four tests must pass. For integers, -1 acts as a wildcard, and for strings, Nothing or
    ''' empty does.
    ''' </summary>
    Private Function Find(x As FX_MEATE) As Boolean
        Try
            If x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1 Then

                If x.TangenCd = _FindStructure.TangenCd OrElse String.IsNullOrEmpty(_FindStructure.TangenCd) Then

                    If x.RenNo = _FindStructure.RenNo OrElse _FindStructure.RenNo = -1 Then
                        If x.KyokasyoTangenCd = _FindStructure.KyokasyoTangenCd OrElse String.IsNullOrEmpty(_FindStructure.KyokasyoTangenCd) Then
                            Return True
                        End If
                    End If

                End If

            End If

            Return False

        Catch ex As Exception
            Throw
        End Try

    End Function


End Class
