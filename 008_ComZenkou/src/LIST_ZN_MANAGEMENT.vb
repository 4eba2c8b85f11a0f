Imports ComLib
Imports ComShare.clsUtil

''' <summary>
''' Keeps an in-memory copy of the D_MANAGEMENT table. The same ZN_MANAGEMENT instances are held in
''' LIST, for the list screen, and in KEYS, keyed by ManagementNo for lookup. Edits made through
''' AddData stay in memory until updateD_MANAGEMENT rewrites the whole table from LIST.
''' </summary>
Public Class LIST_ZN_MANAGEMENT
    ''' <summary>画面一覧用リスト</summary>
    Public Property LIST() As List(Of ZN_MANAGEMENT)
    ''' <summary>キー項目用ハッシュテーブル</summary>
    Public Property KEYS() As Hashtable

    ''' <summary>
    ''' Connection supplied by the caller. Every query and command in this class goes through it, so
    ''' the object is unusable until the constructor has stored it.
    ''' </summary>
    Private _DB As DB.clsDB = Nothing

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As DB.clsDB)
        Try
            _DB = prmDB

            ' KEYS must exist before SelectList runs, because SelectList adds every loaded record
            ' to it. LIST, by contrast, is created inside SelectList itself.
            KEYS = New Hashtable

            ' Loading happens once, here. Rows written to the table by other code afterwards are
            ' not seen until a new instance is built.
            SelectList()

        Catch ex As Exception
            ' Rethrows with the original stack, so the caller sees the database or duplicate-key
            ' error unchanged. The same pattern is used in every method below.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' リスト取得
    ''' </summary>
    Private Sub SelectList()
        Try
            ' A fresh list is created on each load, so any edits previously held in LIST are
            ' discarded.
            LIST = New List(Of ZN_MANAGEMENT)

            'データセット生成
            Using DT As DataTable = SelectData()

                'データ取得
                For Each DR As DataRow In DT.Rows
                    Dim DAT As ZN_MANAGEMENT = New ZN_MANAGEMENT
                    ' ToString on a DBNull value yields an empty string, so the key is never
                    ' Nothing. A row with a null ManagementNo is therefore keyed by an empty
                    ' string.
                    DAT.ManagementNo = DR("ManagementNo").ToString()
                    ' The six date-part columns (Seinen through Tenhi) are read as text and passed
                    ' through gfncNullDefInt to become integers. Every other column stays a
                    ' string.
                    DAT.Seinen = gfncNullDefInt(DR("Seinen").ToString())
                    DAT.Seituki = gfncNullDefInt(DR("Seituki").ToString())
                    DAT.Seihi = gfncNullDefInt(DR("Seihi").ToString())
                    DAT.Tennen = gfncNullDefInt(DR("Tennen").ToString())
                    DAT.Tentuki = gfncNullDefInt(DR("Tentuki").ToString())
                    DAT.Tenhi = gfncNullDefInt(DR("Tenhi").ToString())
                    DAT.Hogo = DR("Hogo").ToString()
                    DAT.Kankei = DR("Kankei").ToString()
                    DAT.Yubin = DR("Yubin").ToString()
                    DAT.Adre = DR("Adre").ToString()
                    DAT.Tel = DR("Tel").ToString()
                    DAT.Fax = DR("Fax").ToString()
                    DAT.Telkin1 = DR("Telkin1").ToString()
                    DAT.Telkin2 = DR("Telkin2").ToString()
                    DAT.Renraku = DR("Renraku").ToString()
                    DAT.Family1 = DR("Family1").ToString()
                    DAT.FKankei1 = DR("FKankei1").ToString()
                    DAT.Family2 = DR("Family2").ToString()
                    DAT.FKankei2 = DR("FKankei2").ToString()
                    DAT.Family3 = DR("Family3").ToString()
                    DAT.FKankei3 = DR("FKankei3").ToString()
                    DAT.Family4 = DR("Family4").ToString()
                    DAT.FKankei4 = DR("FKankei4").ToString()
                    DAT.Family5 = DR("Family5").ToString()
                    DAT.FKankei5 = DR("FKankei5").ToString()
                    DAT.FMemo = DR("FMemo").ToString()
                    ' This column always exists in the result set, because SelectData supplies an
                    ' empty literal when the table lacks the column.
                    DAT.RenkeiNo = DR("RenkeiNo").ToString()
                    ' Hashtable.Add throws ArgumentException if two rows share a ManagementNo,
                    ' which aborts the whole load. The key is added before the list entry, so both
                    ' collections hold the same instance.
                    KEYS.Add(DAT.ManagementNo, DAT)
                    LIST.Add(DAT)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' DBデータ取得
    ''' </summary>
    Private Function SelectData() As DataTable
        Try
            Dim DT As DataTable = Nothing
            Dim sbSQL As New System.Text.StringBuilder

            sbSQL.AppendLine(" SELECT ")
            sbSQL.AppendLine("      ManagementNo ")
            sbSQL.AppendLine("     ,Seinen ")
            sbSQL.AppendLine("     ,Seituki ")
            sbSQL.AppendLine("     ,Seihi ")
            sbSQL.AppendLine("     ,Tennen ")
            sbSQL.AppendLine("     ,Tentuki ")
            sbSQL.AppendLine("     ,Tenhi ")
            sbSQL.AppendLine("     ,Hogo ")
            sbSQL.AppendLine("     ,Kankei ")
            sbSQL.AppendLine("     ,Yubin ")
            sbSQL.AppendLine("     ,Adre ")
            sbSQL.AppendLine("     ,Tel ")
            sbSQL.AppendLine("     ,Fax ")
            sbSQL.AppendLine("     ,Telkin1 ")
            sbSQL.AppendLine("     ,Telkin2 ")
            sbSQL.AppendLine("     ,Renraku ")
            sbSQL.AppendLine("     ,Family1 ")
            sbSQL.AppendLine("     ,FKankei1 ")
            sbSQL.AppendLine("     ,Family2 ")
            sbSQL.AppendLine("     ,FKankei2 ")
            sbSQL.AppendLine("     ,Family3 ")
            sbSQL.AppendLine("     ,FKankei3 ")
            sbSQL.AppendLine("     ,Family4 ")
            sbSQL.AppendLine("     ,FKankei4 ")
            sbSQL.AppendLine("     ,Family5 ")
            sbSQL.AppendLine("     ,FKankei5 ")
            sbSQL.AppendLine("     ,FMemo ")
            ' The RenkeiNo column is optional in the schema. Aliasing an empty literal under the
            ' same name keeps the SelectList mapping identical whether or not the column is
            ' present.
            If _DB.IsExistColumn("D_MANAGEMENT", "RenkeiNo") Then
                sbSQL.AppendLine("     ,RenkeiNo ")
            Else
                sbSQL.AppendLine("     ,'' AS RenkeiNo ")
            End If
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine("     D_MANAGEMENT ")
            sbSQL.AppendLine(" WHERE ")
            ' This always-true condition matches every row; the query applies no filtering.
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" ORDER BY ")
            ' Sorting here is what makes LIST start out ordered by ManagementNo.
            sbSQL.AppendLine("      ManagementNo ")

            DT = _DB.Fill(sbSQL.ToString)

            Return DT
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索
    ''' </summary>
    Public Function FindData(ByVal prmManagementNo As String) As ZN_MANAGEMENT
        Try
            ' The Hashtable indexer returns Nothing for an unknown key rather than throwing. A
            ' Nothing key, however, raises ArgumentNullException.
            Dim rtn As ZN_MANAGEMENT = DirectCast(KEYS.Item(prmManagementNo), ZN_MANAGEMENT)
            ' On a miss, the caller receives a new, empty record. That record is not added to LIST
            ' or KEYS, so changing it has no effect unless it is later passed to AddData.
            If rtn Is Nothing Then rtn = New ZN_MANAGEMENT
            Return rtn
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データ追加
    ''' </summary>
    Public Sub AddData(ByVal prmDAT As ZN_MANAGEMENT)
        ' When the key already exists, the record is replaced. The instance stored in KEYS is
        ' removed from LIST, and the new one is appended.
        If KEYS.ContainsKey(prmDAT.ManagementNo) Then
            LIST.Remove(DirectCast(Me.KEYS.Item(prmDAT.ManagementNo), ZN_MANAGEMENT))
            ' The replacement goes to the end of LIST rather than taking the old position. After
            ' replacements or additions, LIST is no longer sorted by ManagementNo until the data
            ' is reloaded.
            LIST.Add(prmDAT)
            Me.KEYS.Item(prmDAT.ManagementNo) = prmDAT
        Else
            ' New keys are added to both collections, keeping KEYS and LIST in step.
            Me.KEYS.Add(prmDAT.ManagementNo, prmDAT)
            LIST.Add(prmDAT)
        End If

    End Sub

    ''' <summary>
    ''' DB更新
    ''' </summary>
    Public Sub updateD_MANAGEMENT()
        Try
            ' Deleting everything first and then inserting each entry of LIST means the table ends
            ' up holding exactly the in-memory records, in LIST order. Any row missing from LIST
            ' is lost.
            DeleteAllData()                 '削除
            For Each DAT As ZN_MANAGEMENT In LIST
                ' If an insert throws, the loop stops and the exception propagates. Any entries
                ' after the failing one are not written.
                InsertData(DAT)             '登録
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データ挿入(DBインサート)
    ''' </summary>
    Private Sub InsertData(ByVal prmDAT As ZN_MANAGEMENT)
        Try
            ' The column list and the VALUES list are built in the same order. Adding or moving a
            ' field in one requires the same change in the other, or values will land in the wrong
            ' columns.
            Dim sql As New System.Text.StringBuilder

            sql.AppendLine(" INSERT INTO D_MANAGEMENT ( ")
            sql.AppendLine("      ManagementNo ")
            sql.AppendLine("     ,Seinen ")
            sql.AppendLine("     ,Seituki ")
            sql.AppendLine("     ,Seihi ")
            sql.AppendLine("     ,Tennen ")
            sql.AppendLine("     ,Tentuki ")
            sql.AppendLine("     ,Tenhi ")
            sql.AppendLine("     ,Hogo ")
            sql.AppendLine("     ,Kankei ")
            sql.AppendLine("     ,Yubin ")
            sql.AppendLine("     ,Adre ")
            sql.AppendLine("     ,Tel ")
            sql.AppendLine("     ,Fax ")
            sql.AppendLine("     ,Telkin1 ")
            sql.AppendLine("     ,Telkin2 ")
            sql.AppendLine("     ,Renraku ")
            sql.AppendLine("     ,Family1 ")
            sql.AppendLine("     ,FKankei1 ")
            sql.AppendLine("     ,Family2 ")
            sql.AppendLine("     ,FKankei2 ")
            sql.AppendLine("     ,Family3 ")
            sql.AppendLine("     ,FKankei3 ")
            sql.AppendLine("     ,Family4 ")
            sql.AppendLine("     ,FKankei4 ")
            sql.AppendLine("     ,Family5 ")
            sql.AppendLine("     ,FKankei5 ")
            sql.AppendLine("     ,FMemo ")
            ' The same existence check is repeated for the value below. Both checks must agree, or
            ' the column count will not match the value count.
            If _DB.IsExistColumn("D_MANAGEMENT", "RenkeiNo") Then
                sql.AppendLine("     ,RenkeiNo ")
            End If
            sql.AppendLine(" ) VALUES ( ")
            ' Each value is converted to SQL text and concatenated straight into the statement.
            ' String fields go through gfncNullCnvStr, and the integer fields are turned into
            ' strings first, then passed through gfncNullCnvInt.
            sql.AppendLine("      " & gfncNullCnvStr(prmDAT.ManagementNo))
            sql.AppendLine("     ," & gfncNullCnvInt(prmDAT.Seinen.ToString()))
            sql.AppendLine("     ," & gfncNullCnvInt(prmDAT.Seituki.ToString()))
            sql.AppendLine("     ," & gfncNullCnvInt(prmDAT.Seihi.ToString()))
            sql.AppendLine("     ," & gfncNullCnvInt(prmDAT.Tennen.ToString()))
            sql.AppendLine("     ," & gfncNullCnvInt(prmDAT.Tentuki.ToString()))
            sql.AppendLine("     ," & gfncNullCnvInt(prmDAT.Tenhi.ToString()))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.Hogo))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.Kankei))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.Yubin))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.Adre))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.Tel))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.Fax))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.Telkin1))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.Telkin2))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.Renraku))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.Family1))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.FKankei1))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.Family2))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.FKankei2))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.Family3))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.FKankei3))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.Family4))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.FKankei4))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.Family5))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.FKankei5))
            sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.FMemo))
            ' When the table has no RenkeiNo column, the value held in memory is silently left out
            ' of the insert.
            If _DB.IsExistColumn("D_MANAGEMENT", "RenkeiNo") Then
                sql.AppendLine("     ," & gfncNullCnvStr(prmDAT.RenkeiNo))
            End If
            sql.AppendLine(" ) ")

            _DB.Execute(sql.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データ削除(DBデータ全削除)
    ''' </summary>
    Private Sub DeleteAllData()
        Try
            Dim sql As New System.Text.StringBuilder

            sql.AppendLine(" DELETE FROM D_MANAGEMENT ")
            sql.AppendLine(" WHERE ")
            ' The always-true condition removes every row in D_MANAGEMENT. updateD_MANAGEMENT
            ' depends on this before it reinserts the contents of LIST.
            sql.AppendLine("     0 = 0 ")

            _DB.Execute(sql.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
