' Loads S_SINDAN_TAN_COMENT rows that join to S_SINDAN_TAN_ID and to M_TANGEN in an attached
' database, limited by GL.G_Nendo, GL.G_Nen and five subject codes, and then answers searches from
' the in-memory LIST. The two database constructors go through SelectList and SelectData; the
' parameterless one only creates an empty LIST. SelectData attaches the file named by
' GL.Path.P_CURRENTDB as HIMA for the query and detaches it in Finally. FindList and FindData put
' their criteria in _FindStructure and let List.FindAll call Find.
Imports System
Imports System.Data
Imports System.Collections.Generic

Imports ComLib
Imports ComLib.DB
Imports ComLib.Misc
Imports ComLib.Sys
Imports ComLib.Application
Imports ComShare
Imports ComShare.CS
Imports ComShare.DB
Imports ComShare.Misc
Imports ComTeacher

''' <summary>
''' FX_感想林(生徒向け-単元単位のコメント)リストクラス
''' </summary>
Public Class LIST_FX_SINDAN_TAN_COMENT

    ''' <summary>FX_感想林(生徒向け-単元単位のコメント)リスト</summary>
    Property LIST() As List(Of FX_SINDAN_TAN_COMENT) = Nothing

    ''' <summary>
    ''' Set only by the two database constructors; the parameterless constructor leaves it Nothing
    ''' and loads nothing.
    ''' </summary>
    Private _DB As clsDB = Nothing
    Private _FindStructure As New FindStructure

    Private Structure FindStructure
        ''' <summary>年度</summary>
        Public Nendo As Integer
        ''' <summary>診断ID</summary>
        Public SindanId As String
    End Structure

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB)
        Try
            _DB = prmDB

            ' Nothing means SelectData adds no TeacherId condition to the join.
            SelectList(Nothing)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB, ByVal prmTestCd() As String)
        Try
            _DB = prmDB

            ' SelectData reads only element 0 of prmTestCd, parses it as a Long and compares it
            ' with T.TeacherId; an empty array fails at index 0, non-numeric text fails in
            ' Long.Parse, and either exception propagates out of this constructor.
            SelectList(prmTestCd)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        Try

            ' Gives an empty LIST, so FindList returns an empty list and FindData returns a new
            ' object instead of failing on Nothing.
            LIST = New List(Of FX_SINDAN_TAN_COMENT)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' LISTの取得
    ''' </summary>
    Private Sub SelectList(ByVal prmTestCd() As String)
        Try
            'リストの初期化
            LIST = New List(Of FX_SINDAN_TAN_COMENT)

            Using DT As DataTable = SelectData(prmTestCd)

                For Each dtRow As DataRow In DT.Rows

                    Dim dat As New FX_SINDAN_TAN_COMENT

                    dat.Nendo = gfncNullDefInt(dtRow("Nendo").ToString())
                    dat.SindanId = dtRow("SindanId").ToString()
                    dat.Sindanbun = dtRow("Sindanbun").ToString()

                    LIST.Add(dat)
                Next

            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' SELECT文作成
    ''' </summary>
    Private Function SelectData(ByVal prmTestCd() As String) As DataTable
        Try
            Dim DT As DataTable = Nothing
            Dim SQL As New StringBuilderEx

            ' The attach must come before the query because M_TANGEN is read through the HIMA
            ' alias; the Finally block runs DETACH whether Fill succeeds or throws, so the alias
            ' is not left attached for the next call.
            _DB.Execute("ATTACH """ & GL.Path.P_CURRENTDB & """ AS HIMA", False)

            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      A.Nendo")
            SQL.AppendLine("     ,A.SindanId")
            SQL.AppendLine("     ,A.Sindanbun")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     S_SINDAN_TAN_COMENT A")
            ' Inner joins drop comments that have no S_SINDAN_TAN_ID row in GL.G_Nendo or no
            ' matching M_TANGEN row, and a comment linked to several matching rows appears once
            ' per match because there is no DISTINCT.
            SQL.AppendLine(" INNER JOIN")
            SQL.AppendLine("     S_SINDAN_TAN_ID B")
            SQL.AppendLine(" ON")
            SQL.AppendLine("     A.SindanId = B.SindanId")
            SQL.AppendLine(" AND B.Nendo = {0}", GL.G_Nendo)
            SQL.AppendLine(" INNER JOIN")
            SQL.AppendLine("     HIMA.M_TANGEN T")
            SQL.AppendLine(" ON")
            SQL.AppendLine("     B.TangenCd = T.TangenCd")
            SQL.AppendLine(" AND T.Nendo = {0}", GL.G_Nendo)
            If prmTestCd IsNot Nothing Then
                ' InvariantCulture keeps the parse independent of the machine's culture settings.
                SQL.AppendLine(" AND T.TeacherId = {0}", Long.Parse(prmTestCd(0), Globalization.CultureInfo.InvariantCulture))
            End If
            SQL.AppendLine(" AND T.Nen = {0}", GL.G_Nen)
            SQL.AppendLine(" AND T.SubjectCd IN ({0},{1},{2},{3},{4})", clsCst.教科コード.国語.ToID, clsCst.教科コード.算数_数学.ToID, clsCst.教科コード.英語.ToID, clsCst.教科コード.実力テスト.ToID, clsCst.教科コード.一科総合.ToID)
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     A.Nendo = {0}", GL.G_Nendo)
            SQL.AppendLine(" ORDER BY ")
            SQL.AppendLine("      A.Nendo ")
            SQL.AppendLine("     ,A.SindanId ")

            DT = _DB.Fill(SQL.ToString)

            Return DT
        Catch ex As Exception
            Throw
        Finally
            _DB.Execute("DETACH HIMA", False)
        End Try
    End Function

    ''' <summary>
    ''' FindAll
    ''' </summary>
    ''' <returns>FindAll</returns>
    Public Function FindList(ByVal prmNendo As Integer) As List(Of FX_SINDAN_TAN_COMENT)
        Try
            '_FindStructureに値を設定
            _FindStructure.Nendo = prmNendo
            ' An empty SindanId lets Find ignore that field; FindList(-1) returns all of LIST.
            _FindStructure.SindanId = String.Empty

            Dim RET As List(Of FX_SINDAN_TAN_COMENT) = LIST.FindAll(AddressOf Find)

            Return RET
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Find
    ''' </summary>
    ''' <returns>Find</returns>
    Public Function FindData(ByVal prmNendo As Integer, ByVal prmSindanId As String) As FX_SINDAN_TAN_COMENT
        Try
            '_FindStructureに値を設定
            _FindStructure.Nendo = prmNendo
            _FindStructure.SindanId = prmSindanId

            Dim RET As List(Of FX_SINDAN_TAN_COMENT) = LIST.FindAll(AddressOf Find)

            ' A miss yields a new empty FX_SINDAN_TAN_COMENT; when the joins produce duplicate
            ' rows, the first in Nendo, SindanId order is returned.
            If RET.Count = 0 Then
                Return New FX_SINDAN_TAN_COMENT
            Else
                Return RET(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に適合するかどうか
    ''' </summary>
    ''' <param name="x">FX_SINDAN_TAN_COMENT</param>
    ''' <returns>
    ''' True：適合する
    ''' False：適合しない
    ''' </returns>
    Private Function Find(ByVal x As FX_SINDAN_TAN_COMENT) As Boolean
        Try
            '年度
            If (x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1) AndAlso (x.SindanId = _FindStructure.SindanId OrElse String.IsNullOrEmpty(_FindStructure.SindanId)) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
