' Loads rows of S_SINDAN_KAN_ID into LIST at construction and serves lookups by Nendo, TestCd,
' KantenCd and Hyoka from that in-memory list. A constructor passes the Nen value to SelectList,
' which gets a DataTable from SelectData and turns each row into a FX_SINDAN_KAN_ID, including its
' SindanId. The two shorter FindList overloads forward to the three-argument one with wildcard
' values. Both FindList and FindData store their criteria in _FindStructure before List.FindAll
' calls Find for each item. Results keep the Nendo, TestCd, KantenCd, Hyoka order of the query.
Imports System
Imports System.Text
Imports System.Data
Imports System.Collections.Generic

Imports ComLib
Imports ComLib.DB
Imports ComLib.Misc
Imports ComLib.Sys
Imports ComLib.Application
Imports ComShare
Imports ComShare.DB
Imports ComShare.Misc
Imports ComTeacher


''' <summary>
''' FX_診断管理ID(管理者向け)リストクラス
''' </summary>
Public Class LIST_FX_SINDAN_KAN_ID

    ''' <summary>FX_診断管理ID(管理者向け)リスト</summary>
    Property LIST() As List(Of FX_SINDAN_KAN_ID) = Nothing

    ''' <summary>
    ''' Used only while SelectData runs inside a constructor; later searches never query the
    ''' database.
    ''' </summary>
    Private _DB As clsDB = Nothing
    ''' <summary>
    ''' Criteria read by Find; FindList and FindData set all four fields on each call, so a Hyoka
    ''' from an earlier FindData does not affect a later FindList.
    ''' </summary>
    Private _FindStructure As New FindStructure

    Private Structure FindStructure
        ''' <summary>年度</summary>
        Public Nendo As Integer
        ''' <summary>テストコード</summary>
        Public TestCd As String
        ''' <summary>観点コード</summary>
        Public KantenCd As Integer
        ''' <summary>判定値</summary>
        Public Hyoka As String
    End Structure

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB)
        Try
            _DB = prmDB

            ' -1 tells SelectData to skip the Nen filter and load the whole table.
            SelectList(-1)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB, ByVal prmNen As Integer)
        Try
            _DB = prmDB

            ' A value other than -1 loads only rows whose TestCd is linked to that Nen, by either
            ' branch of the UNION in SelectData.
            SelectList(prmNen)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' LISTの取得
    ''' </summary>
    Private Sub SelectList(ByVal prmNen As Integer)
        Try
            'リストの初期化
            LIST = New List(Of FX_SINDAN_KAN_ID)

            Using DT As DataTable = SelectData(prmNen)

                For Each dtRow As DataRow In DT.Rows

                    Dim dat As New FX_SINDAN_KAN_ID

                    ' Nendo and KantenCd pass through gfncNullDefInt on their text form; TestCd,
                    ' Hyoka and SindanId stay strings, and a null column gives an empty string
                    ' through ToString.
                    dat.Nendo = gfncNullDefInt(dtRow("Nendo").ToString())
                    dat.TestCd = dtRow("TestCd").ToString()
                    dat.KantenCd = gfncNullDefInt(dtRow("KantenCd").ToString())
                    dat.Hyoka = dtRow("Hyoka").ToString()
                    dat.SindanId = dtRow("SindanId").ToString()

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
    Private Function SelectData(ByVal prmNen As Integer) As DataTable
        Try
            Dim DT As DataTable = Nothing
            Dim SQL As New StringBuilder

            ' -1 selects the whole table; any other value builds the two-branch UNION below.
            If prmNen = -1 Then
                SQL.AppendLine(" SELECT ")
                SQL.AppendLine("      Nendo")
                SQL.AppendLine("     ,TestCd")
                SQL.AppendLine("     ,KantenCd")
                SQL.AppendLine("     ,Hyoka")
                SQL.AppendLine("     ,SindanId")
                SQL.AppendLine(" FROM ")
                SQL.AppendLine("     S_SINDAN_KAN_ID ")
                SQL.AppendLine(" WHERE ")
                SQL.AppendLine("     0 = 0 ")
                SQL.AppendLine(" ORDER BY ")
                SQL.AppendLine("      Nendo ")
                SQL.AppendLine("     ,TestCd ")
                SQL.AppendLine("     ,KantenCd ")
                SQL.AppendLine("     ,Hyoka ")
            Else
                SQL.AppendLine(" SELECT ")
                SQL.AppendLine("      Nendo")
                SQL.AppendLine("     ,TestCd")
                SQL.AppendLine("     ,KantenCd")
                SQL.AppendLine("     ,Hyoka")
                SQL.AppendLine("     ,SindanId")
                SQL.AppendLine(" FROM ")
                SQL.AppendLine("     S_SINDAN_KAN_ID ")
                SQL.AppendLine(" WHERE ")
                SQL.AppendLine("     0 = 0 ")
                SQL.AppendLine(" AND ")
                ' First branch: keeps rows whose TestCd appears in S_TEST with Nen equal to the
                ' value.
                SQL.AppendLine("     TestCd IN (SELECT TestCd FROM S_TEST WHERE Nen = " & gfncNullCnvInt(prmNen.ToString()) & ")")
                SQL.AppendLine(" UNION ")
                SQL.AppendLine(" SELECT ")
                SQL.AppendLine("      Nendo")
                SQL.AppendLine("     ,TestCd")
                SQL.AppendLine("     ,KantenCd")
                SQL.AppendLine("     ,Hyoka")
                SQL.AppendLine("     ,SindanId")
                SQL.AppendLine(" FROM ")
                SQL.AppendLine("     S_SINDAN_KAN_ID ")
                SQL.AppendLine(" WHERE ")
                SQL.AppendLine("     0 = 0 ")
                SQL.AppendLine(" AND ")
                ' Second branch: test codes made from the grade text. Grade 2 gives
                ' '21'..'29', '210', '021'..'029' and '0210'. UNION removes rows that both
                ' branches return, so such rows are loaded once.
                SQL.AppendLine("     TestCd IN ('" & prmNen.ToString() & "1','" & prmNen.ToString() & "2','" & prmNen.ToString() & "3','" & prmNen.ToString() & "4','" & prmNen.ToString() & "5','" & prmNen.ToString() & "6','" & prmNen.ToString() & "7','" & prmNen.ToString() & "8','" & prmNen.ToString() & "9','" & prmNen.ToString() & "10','0" & prmNen.ToString() & "1','0" & prmNen.ToString() & "2','0" & prmNen.ToString() & "3','0" & prmNen.ToString() & "4','0" & prmNen.ToString() & "5','0" & prmNen.ToString() & "6','0" & prmNen.ToString() & "7','0" & prmNen.ToString() & "8','0" & prmNen.ToString() & "9','0" & prmNen.ToString() & "10')")
                ' ORDER BY sorts the combined UNION result, so FindData's first match is the
                ' lowest by Nendo, TestCd, KantenCd and then Hyoka.
                SQL.AppendLine(" ORDER BY ")
                SQL.AppendLine("      Nendo ")
                SQL.AppendLine("     ,TestCd ")
                SQL.AppendLine("     ,KantenCd ")
                SQL.AppendLine("     ,Hyoka ")
            End If

            DT = _DB.Fill(SQL.ToString)

            Return DT

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' FindAll
    ''' </summary>
    ''' <returns>FindAll</returns>
    Public Function FindList(ByVal prmNendo As Integer) As List(Of FX_SINDAN_KAN_ID)
        Try
            ' An empty TestCd and a KantenCd of -1 are the wildcards Find recognises, so only
            ' Nendo filters here; FindList(-1) returns every row.
            Return FindList(prmNendo, String.Empty, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' FindAll
    ''' </summary>
    ''' <returns>FindAll</returns>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmTestCd As String) As List(Of FX_SINDAN_KAN_ID)
        Try
            ' Only Nendo and TestCd filter here; FindList(-1, "31") returns the rows for TestCd 31
            ' across all Nendo and KantenCd values.
            Return FindList(prmNendo, prmTestCd, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' FindAll
    ''' </summary>
    ''' <returns>FindAll</returns>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmTestCd As String, ByVal prmKantenCd As Integer) As List(Of FX_SINDAN_KAN_ID)
        Try
            '_FindStructureに値を設定
            _FindStructure.Nendo = prmNendo
            _FindStructure.TestCd = prmTestCd
            _FindStructure.KantenCd = prmKantenCd
            ' Hyoka is always cleared because no FindList overload takes it; FindData is the only
            ' path that filters by Hyoka.
            _FindStructure.Hyoka = String.Empty

            Dim RET As List(Of FX_SINDAN_KAN_ID) = LIST.FindAll(AddressOf Find)

            Return RET
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Find
    ''' </summary>
    ''' <returns>Find</returns>
    Public Function FindData(ByVal prmNendo As Integer, ByVal prmTestCd As String, ByVal prmKantenCd As Integer, ByVal prmHyoka As String) As FX_SINDAN_KAN_ID
        Try
            '_FindStructureに値を設定
            _FindStructure.Nendo = prmNendo
            _FindStructure.TestCd = prmTestCd
            _FindStructure.KantenCd = prmKantenCd
            _FindStructure.Hyoka = prmHyoka

            ' The full match list is built and only its first item is used; with an empty Hyoka,
            ' the result is the first item FindList would give for the same other arguments.
            Dim RET As List(Of FX_SINDAN_KAN_ID) = LIST.FindAll(AddressOf Find)

            ' A miss returns a new empty FX_SINDAN_KAN_ID, never Nothing.
            If RET.Count = 0 Then
                Return New FX_SINDAN_KAN_ID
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
    ''' <param name="x">FX_SINDAN_KAN_ID</param>
    ''' <returns>
    ''' True：適合する
    ''' False：適合しない
    ''' </returns>
    Private Function Find(ByVal x As FX_SINDAN_KAN_ID) As Boolean
        Try
            '年度
            If (x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1) AndAlso (x.TestCd = _FindStructure.TestCd OrElse String.IsNullOrEmpty(_FindStructure.TestCd)) AndAlso (x.KantenCd = _FindStructure.KantenCd OrElse _FindStructure.KantenCd = -1) AndAlso (x.Hyoka = _FindStructure.Hyoka OrElse String.IsNullOrEmpty(_FindStructure.Hyoka)) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
