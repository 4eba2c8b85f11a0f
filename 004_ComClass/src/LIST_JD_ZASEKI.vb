''' <summary>
''' Loads rows from M_ZASEKI, filtered by the global teacher and year, into an in-memory list of
''' JD_ZASEKI items. Callers can look up items by ClassId, stage changes in the list, and then write
''' the list back to the database. Either constructor stores the DB object and fills LIST through
''' SelectList, which turns each row of SelectData's query into an item with its add and update
''' flags set to 0. FindList, FindData and SetData each set the shared _FindStructure key before
''' calling LIST.FindAll with the Find predicate, so the key must be set first on every lookup.
''' SetData marks unmatched items as added, and updateM_ZASEKI passes the DB object to each item and
''' drops the items whose DelFlg is 1.
''' </summary>
Public Class LIST_JD_ZASEKI
    ''' <summary>
    ''' SelectList replaces this list with a new one on load, and SetData appends to it, so it holds
    ''' both loaded and staged items.
    ''' </summary>
    Public Property LIST() As List(Of JD_ZASEKI) = Nothing
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Holds the key that Find reads. Because this is a structure, its default has a ClassId of
    ''' Nothing, and Find treats that key as matching every item.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">DBオブジェクト</param>
    ''' <param name="prmClassId">ClassId</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmClassId As String)
        Try
            _DB = prmDB
            ' Only rows for this ClassId are loaded, within the teacher and year filters. An empty
            ' id loads every permitted row, the same as the other constructor.
            Call Me.SelectList(prmClassId, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">DBオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            _DB = prmDB
            Call Me.SelectList(String.Empty, True)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' リスト一覧の取得
    ''' </summary>
    ''' <param name="prmClassId">ClassId</param>
    ''' <param name="prmAll">全件取得フラグ(True:全件 False:キーによる取得)</param>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmClassId As String, ByVal prmAll As Boolean)
        Try
            Me.LIST = New List(Of JD_ZASEKI)
            Using dt As DataTable = Me.SelectData(prmClassId, prmAll)
                For Each DR As DataRow In dt.Rows
                    Dim DAT As New JD_ZASEKI
                    DAT.ClassId = DR.Item("ClassId").ToString
                    ' Each column goes through ToString before conversion, so a DBNull value
                    ' arrives at the util function as an empty string.
                    DAT.Haiti = ComShare.clsUtil.gfncNullDefInt(DR.Item("Haiti").ToString)
                    DAT.TukueTate = ComShare.clsUtil.gfncNullDefInt(DR.Item("TukueTate").ToString)
                    DAT.TukueYoko = ComShare.clsUtil.gfncNullDefInt(DR.Item("TukueYoko").ToString)
                    DAT.KyoTak = ComShare.clsUtil.gfncNullDefInt(DR.Item("KyoTak").ToString)
                    DAT.KyotakuIti = ComShare.clsUtil.gfncNullDefInt(DR.Item("KyotakuIti").ToString)

                    ' Loaded items start with both flags at 0. Only SetData sets AddFlg to 1,
                    ' which separates staged items from loaded ones.
                    DAT.AddFlg = 0                                      '追加フラグ(0:追加以外  1:追加)
                    DAT.ModFlg = 0                                      '更新フラグ(0:更新対象外  1:更新対象)
                    Me.LIST.Add(DAT)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' SELECT文の実行
    ''' </summary>
    ''' <param name="prmClassId">ClassId</param>
    ''' <param name="prmAll">全件取得フラグ(True:全件 false:抽出)</param>
    ''' <returns>取得結果DataTable</returns>
    ''' <remarks></remarks>
    Private Function SelectData(ByVal prmClassId As String, ByVal prmAll As Boolean) As DataTable
        Try
            SelectData = Nothing

            Dim StrSQL As New System.Text.StringBuilder
            StrSQL.AppendLine(" SELECT ")
            StrSQL.AppendLine("      A.ClassId ")
            StrSQL.AppendLine("     ,A.Haiti ")
            StrSQL.AppendLine("     ,A.TukueTate ")
            StrSQL.AppendLine("     ,A.TukueYoko ")
            StrSQL.AppendLine("     ,A.KyoTak ")
            StrSQL.AppendLine("     ,A.KyotakuIti ")
            StrSQL.AppendLine(" FROM ")
            StrSQL.AppendLine("     M_ZASEKI A ")
            StrSQL.AppendLine("     LEFT JOIN M_CLASS B ")
            StrSQL.AppendLine("         ON  A.ClassId = B.ClassId ")
            StrSQL.AppendLine(" WHERE ")
            ' The condition 0 = 0 is always true, so each filter below can be appended with AND,
            ' whether or not the one before it was added.
            StrSQL.AppendLine("     0 = 0 ")
            ' The teacher filter is added only when a global teacher id is set, but the year
            ' filter below is always added.
            If (String.IsNullOrEmpty(ComShare.GL.clsGlobal.G_TeacherId) = False) Then
                StrSQL.AppendLine(" AND ")
                StrSQL.AppendLine("     B.TeacherId = " + ComShare.clsUtil.gfncNullCnvStr(ComShare.GL.clsGlobal.G_TeacherId))
            End If
            StrSQL.AppendLine(" AND ")
            StrSQL.AppendLine("     B.Nendo = " + ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))

            ' With an empty ClassId no class filter is added, so the query returns every row
            ' allowed by the teacher and year filters.
            If (String.IsNullOrEmpty(prmClassId) = False) Then
                StrSQL.AppendLine(" AND ")
                StrSQL.AppendLine("     A.ClassId = " + ComShare.clsUtil.gfncNullCnvStr(prmClassId))
            End If

            StrSQL.AppendLine(" ORDER BY ")
            StrSQL.AppendLine("      A.ClassId ")

            ' Rows come back ordered by ClassId, and loaded items keep that order in LIST.
            Return _DB.Fill(StrSQL.ToString)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Listから検索条件にあったDATA群を抽出する
    ''' </summary>
    ''' <param name="prmClassId">ClassId</param>
    ''' <returns>抽出結果List</returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmClassId As String) As List(Of JD_ZASEKI)
        Try
            ' Find reads this key, so it must be set before FindAll runs. An empty key makes
            ' FindAll return every item.
            Me._FindStructure.ClassId = prmClassId

            Return Me.LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Listから検索条件にあったDATAを１件抽出する
    ''' </summary>
    ''' <param name="prmClassId">ClassId</param>
    ''' <returns>JD_ZASEKI</returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmClassId As String) As JD_ZASEKI
        Try
            ' An empty key gives a new blank item instead, because Find would otherwise match
            ' every item and return the first one.
            If (String.IsNullOrEmpty(prmClassId) = True) Then
                Return New JD_ZASEKI
            Else
                Me._FindStructure.ClassId = prmClassId

                Dim _LIST As List(Of JD_ZASEKI) = Me.LIST.FindAll(AddressOf Find)
                ' When nothing matches, a new blank item is returned, so callers never receive
                ' Nothing.
                If (_LIST.Count = 0) Then
                    Return New JD_ZASEKI
                Else
                    ' If several items share the ClassId, the first one in list order wins.
                    Return _LIST.Item(0)
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Structure FindStructure

        Dim ClassId As String                                         'ClassId

    End Structure

    Private Function Find(ByVal x As JD_ZASEKI) As Boolean
        Try

            ' For example, the key "A1" matches only items whose ClassId is "A1", while an empty
            ' key matches all items.
            If (x.ClassId = _FindStructure.ClassId OrElse
                String.IsNullOrEmpty(_FindStructure.ClassId)) Then Return True
            Return False

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' LISTの更新・追加
    ''' </summary>
    ''' <param name="prmDAT">更新・追加するDAT</param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal prmDAT As JD_ZASEKI)
        'LISTに対象データが存在するかを検索する
        Me._FindStructure.ClassId = prmDAT.ClassId

        ' An empty ClassId matches no existing row, so the layout is added.
        Dim _LIST As List(Of JD_ZASEKI) = If(String.IsNullOrEmpty(prmDAT.ClassId), New List(Of JD_ZASEKI), Me.LIST.FindAll(AddressOf Find))
        ' An empty ClassId always reaches this branch, because the candidate list built for it
        ' above is empty.
        If (_LIST.Count = 0) Then
            '対象データが存在しない場合、LISTに追加する
            prmDAT.AddFlg = 1
            ' The item passed in is the one stored in the list. Its AddFlg of 1 marks it as
            ' staged, not loaded.
            Me.LIST.Add(prmDAT)
        Else
            '対象データが既に存在する場合、値を更新する
            _LIST.Item(0).CopyProperty(prmDAT)
        End If
    End Sub

    ''' <summary>
    ''' Listの内容にあわせてDATABASEを追加・更新・削除する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub updateM_ZASEKI()
        Try
            Dim i As Integer
            ' The loop runs backwards so that RemoveAt does not shift items still to be visited.
            ' For example, with three items, removing index 1 leaves index 0 in place for the next
            ' pass.
            For i = Me.LIST.Count - 1 To 0 Step -1
                Me.LIST(i).updateM_ZASEKI(Me._DB)
                ' DelFlg is checked after the item's own update call, so an item is removed from
                ' the list only after that call has completed.
                If (Me.LIST(i).DelFlg = 1) Then
                    Me.LIST.RemoveAt(i)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
