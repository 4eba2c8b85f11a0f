' Loads the English subject's rows from S_KANTEN into LIST at construction or Reload. FindData
' looks up a single row by KantenCd through the Find predicate, which reads its key from the
' shared _FindStructure. Unlike LIST_SY_KANTEN, the KantenCd column is stored in the KantenCd
' property, and RyoikiCd is not read at all.
Imports System.Text
Imports ComLib
Imports ComLib.DB
Imports ComShare
Imports ComShare.CS

''' <summary>
''' 英語観点Listクラス
''' </summary>
''' <remarks></remarks>
Public Class LIST_SY_KANTEN_ENGLISH
    ''' <summary>リスト</summary>
    ''' <remarks></remarks>
    Public Property LIST As List(Of SY_KANTEN) = Nothing
    ''' <summary>DB</summary>
    ''' <remarks></remarks>
    Private _DB As clsDB = Nothing

    ''' <summary>検索structureクラス</summary>
    ''' <remarks></remarks>
    Private _FindStructure As FindStructure = Nothing
    ''' <summary>
    ''' 検索structureクラス
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure FindStructure
        ''' <summary>観点コード</summary>
        ''' <remarks></remarks>
        Dim KantenCd As Integer
    End Structure
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">DB</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As clsDB)
        Try
            '漢字項目を使用してリストのソートは行わない
            _DB = prmDB
            ' SelectData reads _DB, so the connection must be stored first.
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 観点リストSELECT
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList()
        Try
            ' A new list replaces the previous one, so Reload never duplicates rows.
            LIST = New List(Of SY_KANTEN)

            Using dtData As DataTable = SelectData()
                For Each dr As DataRow In dtData.Rows
                    Dim item As New SY_KANTEN
                    item.SubjectCd = clsUtil.gfncNullDefInt(dr("SubjectCd").ToString)
                    item.KantenCd = clsUtil.gfncNullDefInt(dr("KantenCd").ToString)
                    item.KantenNm = dr("KantenNm").ToString
                    item.KantenRkNm = dr("KantenRkNm").ToString
                    item.KantenSeiNm = dr("KantenSeiNm").ToString
                    LIST.Add(item)
                Next dr
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 観点リストゲッター
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectData() As DataTable
        Try
            Dim dtList As DataTable = Nothing
            Dim sb As New StringBuilder
            sb.AppendLine(" SELECT ")
            sb.AppendLine("      SubjectCd ")
            sb.AppendLine("     ,KantenCd ")
            sb.AppendLine("     ,KantenNm ")
            sb.AppendLine("     ,KantenRkNm ")
            sb.AppendLine("     ,KantenSeiNm ")
            sb.AppendLine(" FROM ")
            sb.AppendLine("     S_KANTEN ")
            sb.AppendLine(" WHERE ")
            ' The ID of the English subject code is concatenated into the SQL, so only that
            ' subject's rows are loaded. With a single subject, the ORDER BY effectively sorts by
            ' KantenCd.
            sb.AppendLine("     SubjectCd = " & ComShare.CS.clsCst.教科コード.英語.ToID)
            sb.AppendLine(" ORDER BY ")
            sb.AppendLine("      SubjectCd ")
            sb.AppendLine("     ,KantenCd ")
            dtList = _DB.Fill(sb.ToString())

            Return dtList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索データゲッター
    ''' </summary>
    ''' <param name="prmKantenCd">観点コード</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmKantenCd As Integer) As SY_KANTEN
        Try
            ' Find reads the key from _FindStructure, so the key must be written before FindAll. A
            ' key of -1 matches every row and returns the first in KantenCd order. No match gives
            ' a new default SY_KANTEN instead of Nothing.
            _FindStructure.KantenCd = prmKantenCd
            Dim lstData As List(Of SY_KANTEN) = LIST.FindAll(AddressOf Find)
            If lstData.Count = 0 Then
                Return New SY_KANTEN
            Else
                Return lstData(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件
    ''' </summary>
    ''' <param name="x"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As SY_KANTEN) As Boolean
        Try
            ' -1 acts as a wildcard; any other key must equal the row's KantenCd exactly.
            If (x.KantenCd <> _FindStructure.KantenCd AndAlso _
                _FindStructure.KantenCd <> -1) Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' リスト再取得
    ''' </summary>
    ''' <param name="prmDB">DB</param>
    ''' <remarks></remarks>
    Public Sub Reload(ByVal prmDB As ComLib.DB.clsDB)
        ' Replaces the connection and reruns the query, which replaces LIST. A caller still
        ' holding the old LIST does not see the new rows.
        _DB = prmDB
        SelectList()
    End Sub

End Class
