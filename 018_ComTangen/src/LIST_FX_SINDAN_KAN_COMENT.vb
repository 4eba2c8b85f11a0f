' Loads rows of S_SINDAN_KAN_COMENT into LIST once, at construction, and then answers searches
' from that in-memory list without going back to the database. A constructor passes the Nen value
' to SelectList, which calls SelectData to build and run the query and copies each returned row
' into a FX_SINDAN_KAN_COMENT. FindList and FindData write their criteria into _FindStructure and
' then run List.FindAll with Find as the predicate, so the criteria must be in that field before
' FindAll starts. Rows keep the Nendo, SindanId order produced by the query.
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
''' FX_感想林(管理者向け-大問単位のコメント)リストクラス
''' </summary>
Public Class LIST_FX_SINDAN_KAN_COMENT

    ''' <summary>FX_感想林(管理者向け-大問単位のコメント)リスト</summary>
    Property LIST() As List(Of FX_SINDAN_KAN_COMENT) = Nothing

    ''' <summary>
    ''' Used only while SelectData runs inside a constructor; after that, searches read LIST alone.
    ''' </summary>
    Private _DB As clsDB = Nothing
    ''' <summary>
    ''' Search criteria read by Find; every public search overwrites both fields before filtering,
    ''' so nothing carries over from an earlier call.
    ''' </summary>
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

            ' -1 is the value SelectData treats as no Nen filter, so every row of the table is
            ' loaded.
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

            ' Any value other than -1 limits the load to comments whose SindanId is tied to that
            ' Nen; passing -1 here behaves exactly like the first constructor.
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
            LIST = New List(Of FX_SINDAN_KAN_COMENT)

            ' The DataTable is disposed after the loop, so LIST is the only copy of the rows this
            ' class keeps.
            Using DT As DataTable = SelectData(prmNen)

                For Each dtRow As DataRow In DT.Rows

                    Dim dat As New FX_SINDAN_KAN_COMENT

                    ' Nendo goes through gfncNullDefInt on its text form, while SindanId and
                    ' Sindanbun stay as text; a null column becomes an empty string through
                    ' ToString.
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
    Private Function SelectData(ByVal prmNen As Integer) As DataTable
        Try
            Dim DT As DataTable = Nothing
            Dim SQL As New StringBuilder

            ' With -1 the whole table is read; otherwise two queries are joined by UNION, the
            ' first matching through S_TEST rows whose Nen equals the value and the second
            ' matching test-code texts built from it.
            If prmNen = -1 Then
                SQL.AppendLine(" SELECT ")
                SQL.AppendLine("      Nendo")
                SQL.AppendLine("     ,SindanId")
                SQL.AppendLine("     ,Sindanbun")
                SQL.AppendLine(" FROM ")
                SQL.AppendLine("     S_SINDAN_KAN_COMENT")
                SQL.AppendLine(" WHERE ")
                SQL.AppendLine("     0 = 0 ")
                SQL.AppendLine(" ORDER BY ")
                SQL.AppendLine("      Nendo ")
                SQL.AppendLine("     ,SindanId ")
            Else
                SQL.AppendLine(" SELECT ")
                SQL.AppendLine("      Nendo")
                SQL.AppendLine("     ,SindanId")
                SQL.AppendLine("     ,Sindanbun")
                SQL.AppendLine(" FROM ")
                SQL.AppendLine("     S_SINDAN_KAN_COMENT")
                SQL.AppendLine(" WHERE ")
                SQL.AppendLine("     0 = 0 ")
                SQL.AppendLine(" AND ")
                ' First branch: a SindanId is kept when its S_SINDAN_KAN_ID row points at a TestCd
                ' whose S_TEST row has this Nen.
                SQL.AppendLine("     SindanId IN (SELECT SindanId FROM S_SINDAN_KAN_ID WHERE TestCd IN (SELECT TestCd FROM S_TEST WHERE Nen = " & gfncNullCnvInt(prmNen.ToString()) & "))")
                SQL.AppendLine(" UNION ")
                SQL.AppendLine(" SELECT ")
                SQL.AppendLine("      Nendo")
                SQL.AppendLine("     ,SindanId")
                SQL.AppendLine("     ,Sindanbun")
                SQL.AppendLine(" FROM ")
                SQL.AppendLine("     S_SINDAN_KAN_COMENT")
                SQL.AppendLine(" WHERE ")
                SQL.AppendLine("     0 = 0 ")
                SQL.AppendLine(" AND ")
                ' Second branch: test codes built from the grade text. For grade 3 the list is
                ' '31'..'39', '310', '031'..'039' and '0310'. UNION drops duplicates, so a
                ' row matched by both branches appears once in LIST.
                SQL.AppendLine("     SindanId IN (SELECT SindanId FROM S_SINDAN_KAN_ID WHERE TestCd IN ('" & prmNen.ToString() & "1','" & prmNen.ToString() & "2','" & prmNen.ToString() & "3','" & prmNen.ToString() & "4','" & prmNen.ToString() & "5','" & prmNen.ToString() & "6','" & prmNen.ToString() & "7','" & prmNen.ToString() & "8','" & prmNen.ToString() & "9','" & prmNen.ToString() & "10','0" & prmNen.ToString() & "1','0" & prmNen.ToString() & "2','0" & prmNen.ToString() & "3','0" & prmNen.ToString() & "4','0" & prmNen.ToString() & "5','0" & prmNen.ToString() & "6','0" & prmNen.ToString() & "7','0" & prmNen.ToString() & "8','0" & prmNen.ToString() & "9','0" & prmNen.ToString() & "10'))")
                ' The ORDER BY sorts the whole UNION result, so LIST is in Nendo, then SindanId
                ' order.
                SQL.AppendLine(" ORDER BY ")
                SQL.AppendLine("      Nendo ")
                SQL.AppendLine("     ,SindanId ")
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
    Public Function FindList(ByVal prmNendo As Integer) As List(Of FX_SINDAN_KAN_COMENT)
        Try
            '_FindStructureに値を設定
            _FindStructure.Nendo = prmNendo
            ' An empty SindanId makes Find ignore that field, so only Nendo filters; prmNendo = -1
            ' returns every row in LIST.
            _FindStructure.SindanId = String.Empty

            Dim RET As List(Of FX_SINDAN_KAN_COMENT) = LIST.FindAll(AddressOf Find)

            Return RET
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Find
    ''' </summary>
    ''' <returns>Find</returns>
    Public Function FindData(ByVal prmNendo As Integer, ByVal prmSindanId As String) As FX_SINDAN_KAN_COMENT
        Try
            '_FindStructureに値を設定
            _FindStructure.Nendo = prmNendo
            _FindStructure.SindanId = prmSindanId

            ' The full match list is built and only its first item is used, which is the one
            ' earliest in Nendo, SindanId order; FindData(-1, "K1") returns the K1 row with the
            ' smallest Nendo.
            Dim RET As List(Of FX_SINDAN_KAN_COMENT) = LIST.FindAll(AddressOf Find)

            ' A miss returns a new empty FX_SINDAN_KAN_COMENT rather than Nothing, so a miss
            ' cannot be detected by testing the result for Nothing.
            If RET.Count = 0 Then
                Return New FX_SINDAN_KAN_COMENT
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
    ''' <param name="x">FX_SINDAN_KAN_COMENT</param>
    ''' <returns>
    ''' True：適合する
    ''' False：適合しない
    ''' </returns>
    Private Function Find(ByVal x As FX_SINDAN_KAN_COMENT) As Boolean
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
