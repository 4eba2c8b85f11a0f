' Loads S_PAGE rows into LIST as FX_PAGE objects when the object is built, optionally only pages
' whose TestCd belongs to an S_TEST row of a given Nen, and answers lookups from that list.
' FindList and FindData write their criteria into the shared _FindStructure field, and then
' List.FindAll calls Find on each element. FindData reduces the result to a single element and
' falls back to a new FX_PAGE when nothing matches.
Imports System.Text
Imports ComLib.DB
Imports ComShare
''' <summary>
''' FX_PAGEクラスを扱うクラスです
''' </summary>
''' <remarks></remarks>
Public Class LIST_FX_PAGE

    ''' <summary>リスト構造</summary>
    Public Property LIST() As List(Of FX_PAGE)

    ''' <summary>DBオブジェクト</summary>
    Private _DB As clsDB = Nothing

    ''' <summary>
    ''' The criteria read by Find: -1 in Nendo or RenNo, or an empty TestCd, matches any value.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing

    Private Structure FindStructure
        Dim Nendo As Integer
        Dim TestCd As String
        Dim RenNo As Integer
    End Structure

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">専用のDBオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub New(prmDB As clsDB)
        MyBase.New()

        Try
            _DB = prmDB
            ' -1 skips the subquery filter, and SelectData has no Nendo condition, so this loads
            ' every S_PAGE row of every Nendo.
            SelectList(-1)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">専用のDBオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub New(prmDB As clsDB, prmNen As Integer)
        MyBase.New()

        Try
            _DB = prmDB
            SelectList(prmNen)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' SQL文に問合せをして、結果を取得する
    ''' </summary>
    ''' <param name="prmNen">年</param>
    ''' <remarks></remarks>
    Private Sub SelectList(prmNen As Integer)
        Try

            ' A fresh list is built on each load, so LIST is empty rather than Nothing when the
            ' query returns no rows.
            LIST = New List(Of FX_PAGE)

            Using _Tbl As DataTable = SelectData(prmNen)
                For Each r As DataRow In _Tbl.Rows
                    Dim _Work As New FX_PAGE
                    _Work.Nendo = clsUtil.gfncNullDefInt(r("Nendo").ToString)
                    _Work.TestCd = r("TestCd").ToString
                    _Work.RenNo = clsUtil.gfncNullDefInt(r("RenNo").ToString)
                    _Work.TangenCd = r("TangenCd").ToString
                    LIST.Add(_Work)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' SQL文に問合せをして、DataTableに結果を取得する
    ''' </summary>
    ''' <param name="prmNen">年</param>
    ''' <remarks></remarks>
    Private Function SelectData(prmNen As Integer) As DataTable
        Try
            Dim _Tbl As DataTable = Nothing
            Dim _StrSQL As New StringBuilder

            _StrSQL.AppendLine(" SELECT ")
            _StrSQL.AppendLine("      Nendo")
            _StrSQL.AppendLine("     ,TestCd")
            _StrSQL.AppendLine("     ,RenNo")
            _StrSQL.AppendLine("     ,TangenCd")
            _StrSQL.AppendLine(" FROM ")
            _StrSQL.AppendLine("     S_PAGE ")
            _StrSQL.AppendLine(" WHERE ")
            _StrSQL.AppendLine("     0 = 0 ")
            ' Nen is applied through an IN subquery, so only pages whose TestCd appears in some
            ' S_TEST row with that Nen are kept. The Nendo of the S_TEST row is not compared.
            If (prmNen <> -1) Then
                _StrSQL.AppendLine(" AND ")
                _StrSQL.AppendLine("     TestCd IN (SELECT TestCd FROM S_TEST WHERE Nen = " & ComShare.clsUtil.gfncNullCnvInt(prmNen.ToString) & ")")
            End If

            ' This order is the order FindList returns, and it decides which row FindData picks
            ' when several match.
            _StrSQL.AppendLine(" ORDER BY ")
            _StrSQL.AppendLine("      Nendo ")
            _StrSQL.AppendLine("     ,TestCd ")
            _StrSQL.AppendLine("     ,RenNo ")

            _Tbl = _DB.Fill(_StrSQL.ToString)

            Return _Tbl

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に主キーを利用してデータを取得する
    ''' </summary>
    ''' <returns>List(Of FX_PAGE)</returns>
    ''' <remarks></remarks>
    Public Function FindList(prmNendo As Integer) As List(Of FX_PAGE)
        Try
            Return FindList(prmNendo, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に主キーを利用してデータを取得する
    ''' </summary>
    ''' <returns>List(Of FX_PAGE)</returns>
    ''' <remarks></remarks>
    Public Function FindList(prmNendo As Integer, prmTestCd As String) As List(Of FX_PAGE)
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TestCd = prmTestCd
            ' RenNo is forced to the wildcard, so FindList returns every RenNo for the given Nendo
            ' and TestCd. An empty prmTestCd also matches every TestCd.
            _FindStructure.RenNo = -1

            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に主キーを利用してデータを取得する
    ''' </summary>
    ''' <returns>FX_PAGE</returns>
    ''' <remarks></remarks>
    Public Function FindData(prmNendo As Integer, prmTestCd As String, prmRenNo As Integer) As FX_PAGE
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TestCd = prmTestCd
            _FindStructure.RenNo = prmRenNo
            Dim _List As List(Of FX_PAGE) = LIST.FindAll(AddressOf Find)
            ' With no match, a newly created FX_PAGE is returned instead of Nothing. If any
            ' criterion is a wildcard, the first match in LIST order is returned.
            If (_List.Count = 0) Then
                Return New FX_PAGE
            Else
                Return _List(0)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 主キーで指定した値でフィルタをする
    ''' </summary>
    ''' <param name="x">FX_PAGEクラス</param>
    ''' <returns>True:一致 False:不一致</returns>
    ''' <remarks></remarks>
    Private Function Find(x As FX_PAGE) As Boolean
        Try
            ' All three tests must pass. For example, criteria of Nendo n, TestCd "" and RenNo -1
            ' accept every row of Nendo n.
            If (x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1) Then
                If (x.TestCd = _FindStructure.TestCd OrElse String.IsNullOrEmpty(_FindStructure.TestCd)) Then
                    If (x.RenNo = _FindStructure.RenNo OrElse _FindStructure.RenNo = -1) Then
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
