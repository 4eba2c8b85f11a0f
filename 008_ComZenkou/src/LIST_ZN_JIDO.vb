' Keeps the rows of the D_JIDO table in memory and rebuilds them for the current year G_Nendo. The
' database constructor loads every row through SelectData and passes each built ZN_JIDO to
' AddData, which appends it to LIST and files it under five Hashtable indexes. The FindList,
' FindList_Sex and FindData lookups read those indexes with underscore-joined key strings.
' updateD_JIDO deletes the D_JIDO rows of G_Nendo, then inserts one row for each JD_BASE record
' whose class has the 各 class category, fills the management list as it goes, and raises
' UpdateProgress once for every source record.
Imports ComClass.CL_INFO
Imports ComClass.JD_BASE
Imports ComShare
Imports ComShare.CS
Imports ComShare.clsUtil
Imports ComShare.GL.clsGlobal

''' <summary>
''' Holds one year-and-class list of pupils as LIST plus index tables; every entry must go through
''' AddData so that LIST and all five indexes stay in step.
''' </summary>
Public Class LIST_ZN_JIDO
    ''' <summary>
    ''' プログレスバーの更新
    ''' </summary>
    Public Event UpdateProgress()

#Region "構造体"
    ''' <summary>
    ''' 検索キー
    ''' </summary>
    Private Structure FindStructure
        ''' <summary>
        ''' 年度
        ''' </summary>
        Dim Nendo As Integer
        ''' <summary>
        ''' 年
        ''' </summary>
        Dim Nen As Integer
        ''' <summary>
        ''' 組
        ''' </summary>
        Dim Kumi As String
        ''' <summary>
        ''' 出席番号
        ''' </summary>
        Dim MeiboNo As Integer
    End Structure
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

        ' With no database, the collections start empty and _DB stays Nothing, so entries arrive
        ' only through AddData.
        _LIST = New List(Of ZN_JIDO)
        _KEY1 = New Hashtable
        _KEY2 = New Hashtable
        _KEY3 = New Hashtable
        _KEY4 = New Hashtable
        _KEY5 = New Hashtable
        _DB = Nothing

        '検索キーの初期化
        _FindStructure = Nothing
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">DBへのコネクションオブジェクト</param>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)

        '初期化
        _LIST = Nothing
        ' The collections stay Nothing here because SelectList creates them before any row is
        ' added.
        _KEY1 = Nothing
        _KEY2 = Nothing
        _KEY3 = Nothing
        _KEY4 = Nothing
        _KEY5 = Nothing
        _DB = Nothing
        '検索キーの初期化
        _FindStructure = Nothing

        Try
            _DB = prmDB

            ' Loading happens inside the constructor, so a query failure is rethrown and no
            ' instance is returned.
            Call SelectList()

        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

#Region "メソッドの定義"

    Private Sub SelectList()

        Try
            _LIST = New List(Of ZN_JIDO)
            _KEY1 = New Hashtable
            _KEY2 = New Hashtable
            _KEY3 = New Hashtable
            _KEY4 = New Hashtable
            _KEY5 = New Hashtable

            Using dt As DataTable = SelectData()
                Dim dr As DataRow
                For Each dr In dt.Rows
                    Dim ENTITY As New ZN_JIDO
                    With ENTITY
                        ' Integer columns go through gfncNullDefInt on their string form; string
                        ' columns use ToString directly, so a database null becomes an empty
                        ' string.
                        .Nendo = gfncNullDefInt(dr("Nendo").ToString)
                        .Nen = gfncNullDefInt(dr("Nen").ToString)
                        .Kumi = dr("Kumi").ToString
                        .MeiboNo = gfncNullDefInt(dr("MeiboNo").ToString)
                        .Syuseki = gfncNullDefInt(dr("Syuseki").ToString)
                        .Name = dr("Name").ToString
                        .FName = dr("FName").ToString
                        .Sex = dr("Sex").ToString
                        .ManagementNo = dr("ManagementNo").ToString
                    End With

                    ' AddData is used for every loaded row, so loaded data is indexed exactly as
                    ' data added later by callers.
                    Call AddData(ENTITY)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub AddData(ByVal Entity As ZN_JIDO)

        _LIST.Add(Entity)

        ' KEY1 keeps one entity per key: a later entity with the same Key1 replaces the earlier
        ' one in the index, while both remain in LIST.
        If _KEY1.ContainsKey(Entity.Key1) = True Then
            _KEY1(Entity.Key1) = Entity
        Else
            _KEY1.Add(Entity.Key1, Entity)
        End If

        ' A Hashtable returns Nothing for a missing key, so the first entity of a group creates
        ' and registers the group list. Later entities are appended in arrival order.
        Dim L_SK03 As List(Of ZN_JIDO) = _KEY2(Entity.Key2)

        If L_SK03 Is Nothing Then
            L_SK03 = New List(Of ZN_JIDO)
            _KEY2.Add(Entity.Key2, L_SK03)
        End If

        L_SK03.Add(Entity)

        ' KEY3 is a one-per-key index like KEY1, and the last entity added for a key wins.
        If _KEY3.ContainsKey(Entity.Key3) = True Then
            _KEY3(Entity.Key3) = Entity
        Else
            _KEY3.Add(Entity.Key3, Entity)
        End If

        ' KEY4 groups entities by Key4. FindList with a class value reads this group.
        Dim L_SK04 As List(Of ZN_JIDO) = _KEY4(Entity.Key4)

        If L_SK04 Is Nothing Then
            L_SK04 = New List(Of ZN_JIDO)
            _KEY4.Add(Entity.Key4, L_SK04)
        End If

        L_SK04.Add(Entity)

        ' KEY5 groups entities by Key5. FindList_Sex reads this group when a sex is given.
        Dim L_SK05 As List(Of ZN_JIDO) = _KEY5(Entity.Key5)

        If L_SK05 Is Nothing Then
            L_SK05 = New List(Of ZN_JIDO)
            _KEY5.Add(Entity.Key5, L_SK05)
        End If

        L_SK05.Add(Entity)
    End Sub

    ''' <summary>
    ''' SELECT文の発行
    ''' </summary>
    Private Function SelectData() As DataTable
        Try
            Dim rtn As DataTable = Nothing

            Dim SQL As New System.Text.StringBuilder
            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      Nendo")
            SQL.AppendLine("     ,Nen")
            SQL.AppendLine("     ,Kumi")
            SQL.AppendLine("     ,MeiboNo")
            SQL.AppendLine("     ,Syuseki")
            SQL.AppendLine("     ,Name")
            SQL.AppendLine("     ,FName")
            SQL.AppendLine("     ,Sex")
            SQL.AppendLine("     ,ManagementNo")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     D_JIDO ")
            SQL.AppendLine(" WHERE ")
            ' The always-true condition lets further conditions be appended with AND without
            ' special-casing the first one.
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" ORDER BY ")
            SQL.AppendLine("      Nendo ")
            SQL.AppendLine("     ,Nen ")
            SQL.AppendLine("     ,Kumi ")
            SQL.AppendLine("     ,MeiboNo ")

            ' Rows come back ordered by Nendo, Nen, Kumi and MeiboNo, so each index group list is
            ' filled in that order.
            rtn = _DB.Fill(SQL.ToString)

            Return rtn

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索処理
    ''' </summary>
    ''' <param name="prmNendo">探したい年度</param>
    ''' <param name="prmNen">探したい年</param>
    ''' <returns>合致するオブジェクト</returns>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmNen As Integer) As List(Of ZN_JIDO)

        Try

            '年度(Nendo) _　年(Nen)のデーター群の取得
            Dim ret As List(Of ZN_JIDO) = _KEY2(prmNendo.ToString & "_" & prmNen.ToString)
            ' With Nendo 10 and Nen 3 the key is "10_3". On a miss, a new empty list that is not
            ' stored in KEY2 is returned. On a hit, the indexed list itself is returned, so
            ' changing it changes the index group.
            If ret Is Nothing Then
                ret = New List(Of ZN_JIDO)
            End If
            Return ret

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' 検索処理
    ''' </summary>
    ''' <param name="prmNendo">探したい年度</param>
    ''' <param name="prmNen">探したい年</param>
    ''' <param name="prmKumi">探したい組</param>
    ''' <returns>合致するオブジェクト</returns>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmKumi As String) As List(Of ZN_JIDO)

        Try

            '年度(Nendo) _　年(Nen) _ 組(Kumi)のデーター群の取得
            Dim ret As List(Of ZN_JIDO) = _KEY4(prmNendo.ToString & "_" & prmNen.ToString & "_" & prmKumi)

            ' With Nendo 10, Nen 3 and Kumi "A" the key is "10_3_A". A miss gives an unindexed
            ' empty list, so callers never get Nothing.
            If ret Is Nothing Then
                ret = New List(Of ZN_JIDO)
            End If

            Return ret

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' 検索処理
    ''' </summary>
    ''' <param name="prmNendo">探したい年度</param>
    ''' <param name="prmNen">探したい年</param>
    ''' <param name="prmSex">男女絞込み</param>
    ''' <returns>合致するオブジェクト</returns>
    Public Function FindList_Sex(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmSex As String) As List(Of ZN_JIDO)

        Try
            '年度(Nendo) _　年(Nen)のデーター群の取得
            Dim ret As List(Of ZN_JIDO)

            ' "0" selects both sexes through the year group in KEY2; any other value reads KEY5
            ' with the sex appended. prmSex must not be Nothing, because Equals is called on it.
            If prmSex.Equals("0") Then
                ret = _KEY2(prmNendo.ToString & "_" & prmNen.ToString)
            Else
                ret = _KEY5(prmNendo.ToString & "_" & prmNen.ToString & "_" & prmSex)
            End If

            If ret Is Nothing Then
                ret = New List(Of ZN_JIDO)
            End If

            Return ret

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' 検索処理
    ''' </summary>
    ''' <param name="prmNendo">探したい年度</param>
    ''' <param name="prmNen">探したい年</param>
    ''' <param name="prmKumi">探したい組</param>
    ''' <param name="prmMeiboNo">探したい名簿番号</param>
    ''' <returns>合致するオブジェクト</returns>
    Public Function FindData(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmKumi As String, ByVal prmMeiboNo As Integer) As ZN_JIDO

        Try
            '年度(Nendo) _　年(Nen) _ 組(Kumi) _ 名簿番号(MeiboNo)のデーター取得
            Dim ret As ZN_JIDO = _KEY3(prmNendo.ToString & "_" & prmNen.ToString & "_" & prmKumi & "_" & prmMeiboNo.ToString)

            ' A miss returns a new ZN_JIDO with default field values, so callers must detect
            ' absence from its fields, not by testing for Nothing.
            If ret Is Nothing Then
                ret = New ZN_JIDO
            End If

            Return ret

        Catch ex As Exception

            Throw       '呼出し元にエラー通知（トラップしたエラーをそのまま渡す）

        End Try

    End Function

    ''' <summary>
    ''' 検索処理
    ''' </summary>
    ''' <param name="prmNendo">探したい年度</param>
    ''' <param name="prmNen">探したい年</param>
    ''' <param name="prmManagementNo">探したい管理番号</param>
    ''' <returns>合致するオブジェクト</returns>
    Public Function FindData(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmManagementNo As String) As ZN_JIDO

        Try
            '年度(Nendo) _　年(Nen) _ 管理番号(ManagementNo)のデーター取得
            Dim ret As ZN_JIDO = _KEY1(prmNendo.ToString & "_" & prmNen.ToString & "_" & prmManagementNo)
            ' The key joins Nendo, Nen and the management number, for example "10_3_X1". A miss
            ' yields a blank new entity, as in the overload above.
            If ret Is Nothing Then
                ret = New ZN_JIDO
            End If
            Return ret

        Catch ex As Exception

            Throw       '呼出し元にエラー通知（トラップしたエラーをそのまま渡す）

        End Try

    End Function

    ''' <summary>
    ''' Rebuilds this year's D_JIDO rows from the JD_BASE list. The class and teacher lists supply
    ''' the class category and the Syuseki rule, and the management list is looked up or extended
    ''' for every pupil written.
    ''' </summary>
    Public Sub updateD_JIDO(ByVal prmL_TC_INFO As ComTeacher.LIST_TC_INFO, _
                            ByVal prmL_CL_INFO As ComClass.LIST_CL_INFO, _
                            ByVal prmL_JD_BASE As ComClass.LIST_JD_BASE, _
                            ByVal prmL_JD_MANAGEMENT As LIST_ZN_MANAGEMENT)

        Try
            ' Every row of G_Nendo is removed before the loop, so the inserts that follow form the
            ' year's complete set.
            Call DeleteAllData()

            Dim cl_Entity As ComClass.CL_INFO
            For Each JD_BASE_Record As ComClass.JD_BASE In prmL_JD_BASE.LIST

                '名簿情報
                cl_Entity = prmL_CL_INFO.FindData(JD_BASE_Record.ClassId)

                ' The class category is compared by its string form; only records whose class
                ' matches 各 are written.
                If cl_Entity.ClassKbn.ToString <> ComShare.CS.clsCst.クラス区分.各.ToID Then

                    ' Progress is still raised for skipped records, so the event count equals the
                    ' number of JD_BASE records.
                    RaiseEvent UpdateProgress()

                Else
                    '担任情報
                    Dim tc_Entity As ComTeacher.TC_INFO
                    tc_Entity = prmL_TC_INFO.FindData(cl_Entity.TeacherId)

                    Dim JIDO_Entity As New ZN_JIDO
                    ' A missing number is built from G_Nendo, Nen, Kumi and MeiboNo padded to two
                    ' digits: Nendo 5, Nen 3, Kumi "1", MeiboNo 7 gives "53107". The value is
                    ' written back into the caller's JD_BASE record.
                    If String.IsNullOrEmpty(JD_BASE_Record.ManagementNo) = True Then
                        JD_BASE_Record.ManagementNo = G_Nendo.ToString & JD_BASE_Record.Nen.ToString & JD_BASE_Record.Kumi & JD_BASE_Record.MeiboNo.ToString.PadLeft(2, "0"c)
                    Else
                        ' A number that already starts with the current year is rebuilt the same
                        ' way, so it follows any change in class or roster number. Numbers that
                        ' start with anything else are kept.
                        If JD_BASE_Record.ManagementNo.StartsWith(G_Nendo.ToString) = True Then
                            JD_BASE_Record.ManagementNo = G_Nendo.ToString & JD_BASE_Record.Nen.ToString & JD_BASE_Record.Kumi & JD_BASE_Record.MeiboNo.ToString.PadLeft(2, "0"c)
                        End If
                    End If

                    With JIDO_Entity
                        .Nendo = G_Nendo
                        .Nen = JD_BASE_Record.Nen
                        .Kumi = JD_BASE_Record.Kumi
                        .MeiboNo = JD_BASE_Record.MeiboNo
                        .Name = JD_BASE_Record.Name
                        .FName = JD_BASE_Record.FName
                        .Sex = JD_BASE_Record.Sex
                        .ManagementNo = JD_BASE_Record.ManagementNo

                        ' When the homeroom teacher's NiniHanei is 1, the record's own SyusekiNo
                        ' is used; otherwise Syuseki equals MeiboNo.
                        If tc_Entity.NiniHanei = 1 Then
                            .Syuseki = JD_BASE_Record.SyusekiNo
                        Else
                            .Syuseki = JD_BASE_Record.MeiboNo
                        End If
                    End With

                    Dim ENTITY_JIDO_MANAGEMENT As ZN_MANAGEMENT
                    ENTITY_JIDO_MANAGEMENT = prmL_JD_MANAGEMENT.FindData(JD_BASE_Record.ManagementNo)

                    ' An empty ManagementNo on the returned record means no entry matched, so the
                    ' record is given this number and added to the management list before its
                    ' fields are copied.
                    If String.IsNullOrEmpty(ENTITY_JIDO_MANAGEMENT.ManagementNo) = True Then
                        ENTITY_JIDO_MANAGEMENT.ManagementNo = JD_BASE_Record.ManagementNo
                        prmL_JD_MANAGEMENT.AddData(ENTITY_JIDO_MANAGEMENT)
                    End If

                    With ENTITY_JIDO_MANAGEMENT
                        .Seinen = JD_BASE_Record.Seinen
                        .Seituki = JD_BASE_Record.Seituki
                        .Seihi = JD_BASE_Record.Seihi
                        .Tennen = JD_BASE_Record.Tennen
                        .Tentuki = JD_BASE_Record.Tentuki
                        .Tenhi = JD_BASE_Record.Tenhi
                        .Hogo = JD_BASE_Record.Hogo
                        .Kankei = JD_BASE_Record.Kankei
                        .Yubin = JD_BASE_Record.Yubin
                        .Adre = JD_BASE_Record.Adre
                        .Tel = JD_BASE_Record.Tel
                        .Fax = JD_BASE_Record.Fax
                        .Telkin1 = JD_BASE_Record.Telkin1
                        .Telkin2 = JD_BASE_Record.Telkin2
                        .Renraku = JD_BASE_Record.Renraku

                        .Family1 = JD_BASE_Record.Family1
                        .Family2 = JD_BASE_Record.Family2
                        .Family3 = JD_BASE_Record.Family3
                        .Family4 = JD_BASE_Record.Family4
                        .Family5 = JD_BASE_Record.Family5

                        .FKankei1 = JD_BASE_Record.FKankei1
                        .FKankei2 = JD_BASE_Record.FKankei2
                        .FKankei3 = JD_BASE_Record.FKankei3
                        .FKankei4 = JD_BASE_Record.FKankei4
                        .FKankei5 = JD_BASE_Record.FKankei5

                        .FMemo = JD_BASE_Record.FMemo
                        .RenkeiNo = JD_BASE_Record.RenkeiNo
                    End With

                    ' Only the database is written; LIST and the indexes of this instance are not
                    ' updated by this method.
                    Call InsertData(JIDO_Entity)

                    RaiseEvent UpdateProgress()
                End If

            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Issues one INSERT per entry of LIST in list order and deletes nothing first, so the caller
    ''' must ensure that the target rows do not already exist.
    ''' </summary>
    Public Sub updateD_JIDO()

        Dim JIDO_Entity As ZN_JIDO

        Try
            For Each JIDO_Entity In _LIST
                Call InsertData(JIDO_Entity)
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Each value is converted by gfncNullCnvInt or gfncNullCnvStr and concatenated into the
    ''' statement text, in the same column order as the column list above.
    ''' </summary>
    Private Sub InsertData(ByVal prmDAT As ZN_JIDO)

        Try
            Dim SQL As New System.Text.StringBuilder

            SQL.AppendLine(" INSERT INTO D_JIDO ( ")
            SQL.AppendLine("      Nendo ")
            SQL.AppendLine("     ,Nen ")
            SQL.AppendLine("     ,Kumi ")
            SQL.AppendLine("     ,MeiboNo ")
            SQL.AppendLine("     ,Syuseki ")
            SQL.AppendLine("     ,Name ")
            SQL.AppendLine("     ,FName ")
            SQL.AppendLine("     ,Sex ")
            SQL.AppendLine("     ,ManagementNo ")
            SQL.AppendLine(" ) VALUES ( ")
            SQL.AppendLine("      " & gfncNullCnvInt(prmDAT.Nendo.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Nen.ToString))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Kumi))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.MeiboNo.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Syuseki.ToString))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Name))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.FName))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Sex))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.ManagementNo))
            SQL.AppendLine(" ) ")

            Call _DB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub DeleteAllData()

        Try
            Dim SQL As New System.Text.StringBuilder
            SQL.AppendLine(" DELETE FROM D_JIDO ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            ' Only rows of the current year G_Nendo are removed; rows of other years are
            ' untouched.
            SQL.AppendLine("     Nendo = " & gfncNullCnvInt(G_Nendo.ToString))

            Call _DB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' ソート処理
    ''' </summary>
    Public Sub Sort()

        Dim I1 As Integer
        Dim I2 As Integer
        Dim W_DATA As ZN_JIDO
        Dim W_DATA1 As ZN_JIDO
        Dim W_DATA2 As ZN_JIDO

        ' Exchange sort by MeiboNo alone, in place and O(n²): for 3, 1, 2, the first pass swaps to
        ' 1, 3, 2 and the second to 1, 2, 3. Class and year are ignored, so pupils from different
        ' classes intermix. The index tables are not reordered.
        For I1 = 0 To _LIST.Count - 1
            For I2 = I1 + 1 To _LIST.Count - 1

                W_DATA1 = _LIST(I1)
                W_DATA2 = _LIST(I2)

                If W_DATA1.MeiboNo > W_DATA2.MeiboNo Then

                    W_DATA = W_DATA1
                    W_DATA1 = W_DATA2
                    W_DATA2 = W_DATA
                    _LIST(I1) = W_DATA1
                    _LIST(I2) = W_DATA2

                End If
            Next
        Next

    End Sub
#End Region

#Region "プロパティの定義"
    ''' <summary>
    ''' The auto-properties' backing fields _LIST and _KEY1 to _KEY5 are what the methods fill.
    ''' Replacing a property from outside swaps the collection without re-indexing.
    ''' </summary>
    Public Property LIST As List(Of ZN_JIDO)
    Public Property KEY1 As Hashtable
    Public Property KEY2 As Hashtable
    Public Property KEY3 As Hashtable
    Public Property KEY4 As Hashtable
    Public Property KEY5 As Hashtable

    ''' <summary>
    ''' Set only by the database constructor; every query and statement in this class runs through
    ''' it.
    ''' </summary>
    Private _DB As ComLib.DB.clsDB
    ''' <summary>
    ''' Assigning Nothing to this structure resets all its fields to their default values.
    ''' </summary>
    Private _FindStructure As FindStructure
#End Region


End Class
