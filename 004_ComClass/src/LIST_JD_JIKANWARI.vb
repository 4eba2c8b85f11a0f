' Loads timetable slots (JD_JIKANWARI) from one of three tables chosen by _SyuuanType, holds them
' in LIST for editing in memory, and writes them back. SelectList turns the query rows into slots,
' merging rows with the same slot key into one slot whose Modules list holds one JD_MODULE per
' row. The find, copy, remove and exchange methods work only on LIST, apart from
' UpdateM_JIKANWARI, which changes the database directly. Save deletes the stored rows for the
' current scope and inserts LIST again. _DB is set only by the parameterized constructor, so the
' loading, saving and update methods need an instance built that way.
Imports ComLib
Imports ComShare.clsUtil
Imports ComShare.GL.clsGlobal

Public Class LIST_JD_JIKANWARI
    '時間割
    Public Property LIST() As List(Of JD_JIKANWARI) = Nothing
    ''' <summary>
    ''' Set only by the parameterized constructor. Every Fill and Execute call in this class goes
    ''' through it.
    ''' </summary>
    Public _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Holds the search criteria shared by FindList, SetData and the Find predicate, because
    ''' List.FindAll passes only the item. A field set to -1 matches any value.
    ''' </summary>
    Private _FindStructure As New FindStructure
    ''' <summary>
    ''' Chooses the table, the selected columns, the filters and the slot key used throughout. With
    ''' the parameterless constructor it stays 0, which is クラス単位.
    ''' </summary>
    Public _SyuuanType As Enum週案種別
    Public _TeacherId As String = String.Empty
    ''' <summary>
    ''' Holds the ClassId for クラス単位 or the JidoId for the pupil types. SelectData, Save, GetWhere
    ''' and UpdateM_JIKANWARI read it as a filter or a column value.
    ''' </summary>
    Public _Option As String = String.Empty

    ''' <summary>
    ''' Creates an empty list for in-memory use only, because _DB stays Nothing.
    ''' </summary>
    Public Sub New()
        LIST = New List(Of JD_JIKANWARI)
    End Sub

    ''' <summary>
    ''' Stores the scope first, because SelectList and FindData read _SyuuanType while the list is
    ''' being built. The slots are then loaded at once, and any database error reaches the caller.
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, _
                   ByVal prmTeacherId As String, _
                   ByVal prmType As Enum週案種別, _
                   ByVal prmOption As String)
        Try
            '変数に格納する
            _DB = prmDB
            _TeacherId = prmTeacherId
            _SyuuanType = prmType
            _Option = prmOption

            '一覧を選択する
            Call SelectList(prmTeacherId, _
                            prmType, _
                            prmOption)
        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds LIST from scratch. Example: two rows with RenNo 1, Weekday 2 and Time 3, and
    ''' SubRenNo 1 and 2, become one slot with two modules in SubRenNo order, because the query
    ''' sorts by SubRenNo within each slot.
    ''' </summary>
    Private Sub SelectList(ByVal prmTeacherId As String, _
                           ByVal prmType As Enum週案種別, _
                           ByVal prmOption As String)
        Try
            '初期化
            Me.LIST = New List(Of JD_JIKANWARI)

            'データ選択
            Using tbl As DataTable = SelectData(prmTeacherId, prmType, prmOption)

                Dim dat As JD_JIKANWARI
                For Each r As DataRow In tbl.Rows

                    '新しいオブジェクト作成
                    dat = New JD_JIKANWARI
                    ' For the 全校 type the query returns '' here and real Nen values. For the other
                    ' types it returns Nen 0.
                    dat.TeacherId = r("TeacherId").ToString
                    dat.Nendo = gfncNullDefInt(r("Nendo").ToString)
                    dat.Nen = gfncNullDefInt(r("Nen").ToString)

                    ' Only the id that matches the type is filled. The other stays at whatever
                    ' JD_JIKANWARI defaults it to.
                    If prmType = Enum週案種別.児童単位 OrElse prmType = Enum週案種別.児童書き出しデータ読込 Then
                        dat.JidoId = r("JidoId").ToString
                    Else
                        dat.ClassId = r("ClassId").ToString
                    End If

                    dat.RenNo = gfncNullDefInt(r("RenNo").ToString)
                    dat.Weekday = gfncNullDefInt(r("Weekday").ToString)
                    dat.Time = gfncNullDefInt(r("Time").ToString)

                    ' Looks for a slot already built with the same key. FindData compares Nen only
                    ' for the 全校 type, so for the other types the key is RenNo, Weekday and Time.
                    Dim JIKANWARI_DAT As JD_JIKANWARI = FindData(dat.Nen, dat.RenNo, dat.Weekday, dat.Time)

                    If JIKANWARI_DAT Is Nothing Then
                        Me.LIST.Add(dat)
                    Else
                        ' The row becomes one more module of the existing slot, and the slot's
                        ' identity fields from this row are discarded.
                        dat = JIKANWARI_DAT
                    End If

                    Dim mdat As New JD_MODULE
                    mdat.SubjectCd = gfncNullDefInt(r("SubjectCd").ToString)
                    mdat.SubjectSeqNo = gfncNullDefInt(r("SubjectSeqNo").ToString)
                    mdat.Minutes = gfncNullDefDec(r("Minutes").ToString)
                    ' Marks modules that came from the shared teacher's rows rather than from the
                    ' current teacher's own rows. Save skips any module marked this way.
                    mdat.ZenkoFlg = (r("TeacherId").ToString = ComShare.CS.clsCst.C_全校週案先生ID)

                    dat.Modules.Add(mdat)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Aliases columns so every table returns the same set of columns, which lets SelectList read
    ''' every row the same way.
    ''' </summary>
    Private Function SelectData(ByVal prmTeacherId As String, _
                                ByVal prmType As Enum週案種別, _
                                ByVal prmOption As String) As DataTable
        Try
            Dim sbSQL As New StringBuilderEx

            With sbSQL

                'SQL文の作成
                .AppendLine("SELECT ")

                ' The 全校 table supplies empty ids and its own Nen. The other tables supply a fixed
                ' Nen of 0, so slot keys there do not depend on Nen.
                If prmType = Enum週案種別.全校 Then
                    .AppendLine("    '' AS TeacherId")
                    .AppendLine("   ,'' AS ClassId ")
                    .AppendLine("   ,'' AS JidoId ")
                    .AppendLine("   ,Nen ")
                Else
                    .AppendLine("    TeacherId ")

                    If prmType = Enum週案種別.児童単位 OrElse prmType = Enum週案種別.児童書き出しデータ読込 Then
                        .AppendLine("   ,'' AS ClassId ")
                        .AppendLine("   ,JidoId ")
                    Else
                        .AppendLine("   ,ClassId ")
                        .AppendLine("   ,'' AS JidoId ")
                    End If
                    .AppendLine("   ,0 AS Nen ")
                End If

                .AppendLine("     ,Nendo ")
                .AppendLine("     ,RenNo ")
                .AppendLine("     ,Weekday ")
                .AppendLine("     ,Time ")
                .AppendLine("     ,SubRenNo ")
                .AppendLine("     ,SubjectCd ")
                .AppendLine("     ,SubjectSeqNo ")
                .AppendLine("     ,Minutes ")

                .AppendLine("FROM ")

                If prmType = Enum週案種別.全校 Then
                    .AppendLine("     M_JIKANWARI_ZENKO ")
                Else
                    If prmType = Enum週案種別.児童単位 OrElse prmType = Enum週案種別.児童書き出しデータ読込 Then
                        .AppendLine("     M_JIKANWARI_JIDO ")
                    Else
                        .AppendLine("     M_JIKANWARI ")
                    End If
                End If

                .AppendLine(" WHERE ")

                ' Always true, so every condition that follows can begin with AND.
                .AppendLine("     0 = 0 ")

                ' The 全校, 書き出しデータ読込 and 児童書き出しデータ読込 types read every row of their table with no
                ' teacher, year, class or pupil filter.
                If Not (prmType = Enum週案種別.全校 OrElse _
                   prmType = Enum週案種別.書き出しデータ読込 OrElse _
                   prmType = Enum週案種別.児童書き出しデータ読込) Then
                    ' Takes the teacher's own rows together with rows stored under "ZENKO" for
                    ' G_Nen. This is how shared modules appear in the list.
                    .AppendLine("AND ( TeacherId = {0} OR ( TeacherId = {1} AND Nen = {2} ) )", prmTeacherId, "ZENKO", G_Nen)
                    .AppendLine("AND ")
                    .AppendLine("    Nendo = {0}", G_Nendo)

                    ' 先生単位 adds no class or pupil condition. 児童単位 with an empty prmOption returns
                    ' the teacher's rows for all pupils.
                    Select Case prmType
                        Case Enum週案種別.クラス単位
                            .AppendLine("AND ")
                            .AppendLine("    ClassId = {0}", prmOption)
                        Case Enum週案種別.児童単位
                            If Not String.IsNullOrEmpty(prmOption) Then
                                .AppendLine("AND ")
                                .AppendLine("    JidoId = {0}", prmOption)
                            End If
                    End Select
                End If

                ' The 全校 order adds Nen first, because slots there are also keyed by Nen.
                If prmType = Enum週案種別.全校 Then
                    .AppendLine(" ORDER BY ")
                    .AppendLine("       Nen")
                    .AppendLine("      ,RenNo ")
                    .AppendLine("      ,Weekday ")
                    .AppendLine("      ,Time")
                    .AppendLine("      ,SubRenNo ")
                Else
                    .AppendLine(" ORDER BY ")
                    .AppendLine("       RenNo ")
                    .AppendLine("      ,Weekday ")
                    .AppendLine("      ,Time")
                    .AppendLine("      ,SubRenNo ")
                End If
            End With

            ' The caller owns the returned DataTable; SelectList disposes it with Using.
            Return _DB.Fill(sbSQL.ToString)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' -1 for weekday or time means any value. The Nen criterion is 0 here (SetData sets it only
    ''' for its own search), so only slots with Nen 0 match.
    ''' </summary>
    Public Function FindList(ByVal prmRenNo As Integer, _
                             Optional ByVal prmWeekDay As Integer = -1, _
                             Optional ByVal prmTime As Integer = -1) As List(Of JD_JIKANWARI)
        Try
            '検索条件を設定しておく
            _FindStructure.RenNo = prmRenNo
            _FindStructure.Weekday = prmWeekDay
            _FindStructure.Time = prmTime
            ' The wildcard here matters only if a slot's SubjectSeqNo is set. Nen is left as it
            ' is, and SetData always puts it back to 0.
            _FindStructure.SubjectSeqNo = -1

            Dim LIST As List(Of JD_JIKANWARI)
            ' Find reads only _FindStructure, so the criteria must be set before this call. The
            ' result holds the same slot objects as LIST, which Remove depends on.
            LIST = Me.LIST.FindAll(AddressOf Find)
            Return LIST
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns each slot at most once, even when several of its modules share the number, because
    ''' the inner loop exits on the first hit.
    ''' </summary>
    Public Function FindListSubjectSeqNo(ByVal prmSubjectSeqNo As Integer) As List(Of JD_JIKANWARI)

        Dim dtTmp As New List(Of JD_JIKANWARI)

        For Each dat As JD_JIKANWARI In Me.LIST
            Dim bolFind As Boolean = False
            For Each mdat As JD_MODULE In dat.Modules
                If mdat.SubjectSeqNo = prmSubjectSeqNo Then
                    bolFind = True
                    Exit For
                End If
            Next
            If bolFind = True Then
                dtTmp.Add(dat)
            End If
        Next

        Return dtTmp
    End Function


    ''' <summary>
    ''' prmNen -1 turns off the Nen filter. Example: prmNen 3 keeps only slots with Nen 3. Slots
    ''' loaded for types other than 全校 have Nen 0, so those callers pass 0 or -1.
    ''' </summary>
    Public Function FindListSubjectSeqNo(ByVal prmNen As Integer, ByVal prmSubjectSeqNo As Integer) As List(Of JD_JIKANWARI)

        Dim dtTmp As New List(Of JD_JIKANWARI)

        For Each dat As JD_JIKANWARI In Me.LIST
            If Not (dat.Nen = prmNen OrElse prmNen = -1) Then
                Continue For
            End If

            Dim bolFind As Boolean = False
            For Each mdat As JD_MODULE In dat.Modules
                If mdat.SubjectSeqNo = prmSubjectSeqNo Then
                    bolFind = True
                    Exit For
                End If
            Next

            If bolFind = True Then
                dtTmp.Add(dat)
            End If
        Next

        Return dtTmp
    End Function

    ''' <summary>
    ''' A slot is kept when any of its modules has a number in lstSubjectSeqNo. An empty list
    ''' matches nothing.
    ''' </summary>
    Public Function FindListSubjectSeqNo(ByVal prmNen As Integer, ByVal lstSubjectSeqNo As List(Of Integer)) As List(Of JD_JIKANWARI)

        Dim dtTmp As New List(Of JD_JIKANWARI)

        For Each dat As JD_JIKANWARI In Me.LIST
            If Not (dat.Nen = prmNen OrElse prmNen = -1) Then
                Continue For
            End If

            Dim bolFind As Boolean = False
            For Each mdat As JD_MODULE In dat.Modules
                If lstSubjectSeqNo.Contains(mdat.SubjectSeqNo) Then
                    bolFind = True
                    Exit For
                End If
            Next
            If bolFind = True Then
                dtTmp.Add(dat)
            End If
        Next

        Return dtTmp
    End Function

    ''' <summary>
    ''' Returns the first match in list order, or Nothing. Nen is compared only for the 全校 type.
    ''' </summary>
    Public Function FindData(ByVal prmNen As Integer, ByVal prmRenNo As Integer, ByVal prmWeekday As Integer, ByVal prmTime As Integer) As JD_JIKANWARI

        For Each dat As JD_JIKANWARI In Me.LIST
            If _SyuuanType = Enum週案種別.全校 Then
                If dat.Nen <> prmNen Then
                    Continue For
                End If
            End If

            If dat.RenNo = prmRenNo AndAlso _
                dat.Weekday = prmWeekday AndAlso _
                dat.Time = prmTime Then
                Return dat
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Every field set to -1 acts as a wildcard in Find.
    ''' </summary>
    Private Structure FindStructure
        Dim Nen As Integer
        Dim RenNo As Integer
        Dim Weekday As Integer
        Dim Time As Integer
        Dim SubjectSeqNo As Integer
    End Structure

    ''' <summary>
    ''' Fails as soon as any field that is not a wildcard differs. Example: criteria Nen 0, RenNo 2,
    ''' Weekday -1, Time -1 match a slot with Nen 0 and RenNo 2 on any day and time, but not a slot
    ''' with Nen 1.
    ''' </summary>
    Private Function Find(ByVal x As JD_JIKANWARI) As Boolean

        Try
            If (x.Nen <> _FindStructure.Nen AndAlso _FindStructure.Nen <> -1) OrElse _
                (x.RenNo <> _FindStructure.RenNo AndAlso _FindStructure.RenNo <> -1) OrElse _
                (x.Weekday <> _FindStructure.Weekday AndAlso _FindStructure.Weekday <> -1) OrElse _
                (x.Time <> _FindStructure.Time AndAlso _FindStructure.Time <> -1) OrElse _
                (x.SubjectSeqNo <> _FindStructure.SubjectSeqNo AndAlso _FindStructure.SubjectSeqNo <> -1) Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Replaces the first slot with the same key, keeping its position, or appends prmDAT when
    ''' there is none. The 全校 key includes Nen; for the other types Nen is searched as 0.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As JD_JIKANWARI)

        '対象レコードを探す
        _FindStructure.Nen = If(_SyuuanType = Enum週案種別.全校, prmDAT.Nen, 0)
        _FindStructure.RenNo = prmDAT.RenNo
        _FindStructure.Weekday = prmDAT.Weekday
        _FindStructure.Time = prmDAT.Time
        _FindStructure.SubjectSeqNo = -1
        Dim lstFind As List(Of JD_JIKANWARI) = LIST.FindAll(AddressOf Find)
        ' Puts Nen back to 0 so that later FindList calls, which never set Nen, keep matching only
        ' Nen 0 slots.
        _FindStructure.Nen = 0

        If lstFind.Count = 0 Then
            Me.LIST.Add(prmDAT)
        Else
            Me.LIST(Me.LIST.IndexOf(lstFind(0))) = prmDAT
        End If
    End Sub

    ''' <summary>
    ''' Uses the same table choice as SelectData and Save.
    ''' </summary>
    Public Function GetTableName() As String
        If _SyuuanType = Enum週案種別.全校 Then
            Return "M_JIKANWARI_ZENKO"
        ElseIf _SyuuanType = Enum週案種別.児童単位 OrElse _SyuuanType = Enum週案種別.児童書き出しデータ読込 Then
            Return "M_JIKANWARI_JIDO"
        Else
            Return "M_JIKANWARI"
        End If
    End Function

    ''' <summary>
    ''' Returns the condition text without the WHERE keyword. TeacherId and Nendo are included for
    ''' every type, including 全校. Only クラス単位 and 児童単位 add a ClassId or JidoId condition from
    ''' _Option.
    ''' </summary>
    Public Function GetWhere() As String
        Dim sb As New StringBuilderEx
        sb.AppendLine("    0 = 0")
        sb.AppendLine(" AND ")
        sb.AppendLine("     TeacherId = " & gfncNullCnvStr(_TeacherId))
        sb.AppendLine(" AND ")
        sb.AppendLine("     Nendo =  " & gfncNullCnvInt(G_Nendo.ToString))

        If _SyuuanType = Enum週案種別.クラス単位 Then
            sb.AppendLine(" AND ")
            sb.AppendLine("     ClassId = " & gfncNullCnvStr(_Option))
        ElseIf _SyuuanType = Enum週案種別.児童単位 Then
            sb.AppendLine(" AND ")
            sb.AppendLine("     JidoId = " & gfncNullCnvStr(_Option))
        End If

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Goes through the separate list that FindList returns, so LIST can be changed safely inside
    ''' the loop. The same Nen 0 criterion applies.
    ''' </summary>
    Public Sub Remove(ByVal prmRenNo As Integer, _
                      Optional ByVal prmWeekday As Integer = -1, _
                      Optional ByVal prmTime As Integer = -1)

        Try
            Dim LIST As List(Of JD_JIKANWARI) = FindList(prmRenNo, prmWeekday, prmTime)

            For Each DAT As JD_JIKANWARI In LIST
                Me.LIST.Remove(DAT)
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Walks backwards so that RemoveAt does not shift items not yet visited. Only the first module
    ''' is checked. Example: a slot with modules 7 and 9 stays when prmSubjectSeqNo is 9.
    ''' </summary>
    Public Sub RemoveSubjectSeqNo(ByVal prmNen As Integer, ByVal prmSubjectSeqNo As Integer)

        For ii As Integer = Me.LIST.Count - 1 To 0 Step -1
            Dim dat As JD_JIKANWARI = Me.LIST.Item(ii)

            If _SyuuanType = Enum週案種別.全校 Then
                If dat.Nen <> prmNen Then
                    Continue For
                End If
            End If
            If dat.Modules.Count > 0 AndAlso dat.Modules(0).SubjectSeqNo = prmSubjectSeqNo Then
                Me.LIST.RemoveAt(ii)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keeps a slot only when the subject list returns a subject with the same SubjectSeqNo as the
    ''' slot's first module. Slots with no modules are kept.
    ''' </summary>
    Public Sub RemoveSubjectSeqNo(ByVal L_JD_MSUBJECT As LIST_JD_MSUBJECT, ByVal prmNen As Integer)

        For ii As Integer = Me.LIST.Count - 1 To 0 Step -1
            If _SyuuanType = Enum週案種別.全校 Then
                If Me.LIST.Item(ii).Nen <> prmNen Then
                    Continue For
                End If
            End If

            If Me.LIST.Item(ii).Modules.Count = 0 Then Continue For
            Dim dat As JD_MSUBJECT = L_JD_MSUBJECT.FindData(Me.LIST.Item(ii).Modules(0).SubjectSeqNo)
            If dat.SubjectSeqNo <> Me.LIST.Item(ii).Modules(0).SubjectSeqNo Then
                Me.LIST.RemoveAt(ii)
            End If

        Next
    End Sub

    ''' <summary>
    ''' Removes every slot with the given RenNo. For the 全校 type this applies only within prmNen.
    ''' </summary>
    Public Sub RemoveAll(ByVal prmNen As Integer, ByVal prmRenNo As Integer)
        For ii As Integer = Me.LIST.Count - 1 To 0 Step -1
            If _SyuuanType = Enum週案種別.全校 Then
                If Me.LIST.Item(ii).Nen <> prmNen Then
                    Continue For
                End If
            End If
            If Me.LIST.Item(ii).RenNo = prmRenNo Then
                Me.LIST.RemoveAt(ii)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the slots of prmSrcRenNo from another list into this list under prmDstRenNo, with Nen
    ''' set to prmNen. New module objects are created, so later edits do not reach the source.
    ''' TeacherId, ClassId, JidoId and ZenkoFlg are not copied. Slots already under prmDstRenNo are
    ''' neither removed nor merged.
    ''' </summary>
    Public Sub Copy(ByVal prmNen As Integer, ByVal Z_JD_JIKANWARI As LIST_JD_JIKANWARI, ByVal prmSrcRenNo As Integer, ByVal prmDstRenNo As Integer)
        For ii As Integer = 0 To Z_JD_JIKANWARI.LIST.Count - 1
            '時間割ができる限り渡して作成する
            Dim JD_JIKANWARI As JD_JIKANWARI = Z_JD_JIKANWARI.LIST.Item(ii)

            If (Z_JD_JIKANWARI._SyuuanType = Enum週案種別.全校 AndAlso JD_JIKANWARI.Nen <> prmNen) OrElse JD_JIKANWARI.RenNo <> prmSrcRenNo Then
                Continue For
            End If

            Dim J_JD_JIKANWARI As New JD_JIKANWARI
            J_JD_JIKANWARI.Nen = prmNen
            J_JD_JIKANWARI.RenNo = prmDstRenNo
            J_JD_JIKANWARI.Weekday = JD_JIKANWARI.Weekday
            J_JD_JIKANWARI.Time = JD_JIKANWARI.Time

            For Each DAT As JD_MODULE In JD_JIKANWARI.Modules
                Dim MODULE_DATA As New JD_MODULE
                MODULE_DATA.SubjectCd = DAT.SubjectCd
                MODULE_DATA.SubjectSeqNo = DAT.SubjectSeqNo
                MODULE_DATA.Minutes = DAT.Minutes

                '科目のタイムテーブルに追加する
                J_JD_JIKANWARI.Modules.Add(MODULE_DATA)
            Next

            '一覧に追加する
            Me.LIST.Add(J_JD_JIKANWARI)
        Next
    End Sub
    ''' <summary>
    ''' Copies within this list. The loop's upper bound is taken once at the start, so copies
    ''' appended during the loop are never visited, even when the source and destination RenNo are
    ''' the same.
    ''' </summary>
    Public Sub Copy(ByVal prmNen As Integer, ByVal prmSrcRenNo As Integer, ByVal prmDstRenNo As Integer)
        For ii As Integer = 0 To Me.LIST.Count - 1
            '時間割ができる限り渡して作成する
            Dim JD_JIKANWARI As JD_JIKANWARI = Me.LIST.Item(ii)

            If (_SyuuanType = Enum週案種別.全校 AndAlso JD_JIKANWARI.Nen <> prmNen) OrElse JD_JIKANWARI.RenNo <> prmSrcRenNo Then
                Continue For
            End If

            Dim J_JD_JIKANWARI As New JD_JIKANWARI
            J_JD_JIKANWARI.Nen = prmNen
            J_JD_JIKANWARI.RenNo = prmDstRenNo
            J_JD_JIKANWARI.Weekday = JD_JIKANWARI.Weekday
            J_JD_JIKANWARI.Time = JD_JIKANWARI.Time

            For Each DAT As JD_MODULE In JD_JIKANWARI.Modules
                Dim MODULE_DATA As New JD_MODULE
                MODULE_DATA.SubjectCd = DAT.SubjectCd
                MODULE_DATA.SubjectSeqNo = DAT.SubjectSeqNo
                MODULE_DATA.Minutes = DAT.Minutes

                '科目のタイムテーブルに追加する
                J_JD_JIKANWARI.Modules.Add(MODULE_DATA)
            Next

            '一覧に追加する
            Me.LIST.Add(J_JD_JIKANWARI)
        Next
    End Sub

    ''' <summary>
    ''' Matches on RenNo, plus Nen for the 全校 type.
    ''' </summary>
    Public Function FindList(ByVal NAM As JD_JIKANWARI_NAME) As List(Of JD_JIKANWARI)
        Dim LIST As New List(Of JD_JIKANWARI)

        For Each DAT As JD_JIKANWARI In Me.LIST
            If _SyuuanType = Enum週案種別.全校 Then
                If DAT.RenNo = NAM.RenNo AndAlso DAT.Nen = NAM.Nen Then
                    LIST.Add(DAT)
                End If
            Else
                If DAT.RenNo = NAM.RenNo Then
                    LIST.Add(DAT)
                End If
            End If
        Next

        Return LIST
    End Function

    ''' <summary>
    ''' Returns each RenNo once, in the order first seen, counting only slots that have at least one
    ''' module.
    ''' </summary>
    Public Function FindRenNo(ByVal prmNen As Integer) As List(Of Integer)
        Dim LIST As New List(Of Integer)

        For Each JD_JIKANWARI As JD_JIKANWARI In Me.LIST
            If JD_JIKANWARI.Modules.Count > 0 Then
                If _SyuuanType = Enum週案種別.全校 Then
                    If JD_JIKANWARI.Nen = prmNen AndAlso Not LIST.Contains(JD_JIKANWARI.RenNo) Then
                        LIST.Add(JD_JIKANWARI.RenNo)
                    End If
                Else
                    If Not LIST.Contains(JD_JIKANWARI.RenNo) Then
                        LIST.Add(JD_JIKANWARI.RenNo)
                    End If
                End If
            End If
        Next

        Return LIST
    End Function

    ''' <summary>
    ''' Replaces the stored rows for this scope with the contents of LIST. For the 全校 type the
    ''' delete has no condition and clears the whole table. For the other types the delete uses
    ''' TeacherId and Nendo, and adds ClassId or JidoId only for クラス単位 and 児童単位.
    ''' </summary>
    Public Sub Save(ByVal prmTeacherId As String)
        Try
            Dim sb As New StringBuilderEx

            If _SyuuanType = Enum週案種別.全校 Then
                '全校を更新する場合
                sb.AppendLine("DELETE FROM M_JIKANWARI_ZENKO")
            ElseIf _SyuuanType <> Enum週案種別.児童単位 AndAlso _SyuuanType <> Enum週案種別.児童書き出しデータ読込 Then
                sb.AppendLine("DELETE FROM M_JIKANWARI")
            Else
                '各クラス（児童）更新の場合
                sb.AppendLine("DELETE FROM M_JIKANWARI_JIDO")
            End If

            sb.AppendLine(" WHERE ")
            sb.AppendLine("     0 = 0 ")

            If _SyuuanType <> Enum週案種別.全校 Then
                sb.AppendLine(" AND ")
                sb.AppendLine("     TeacherId = {0}", prmTeacherId)
                sb.AppendLine(" AND ")
                sb.AppendLine("     Nendo = {0}", G_Nendo)

                Select Case _SyuuanType
                    Case Enum週案種別.クラス単位
                        sb.AppendLine(" AND ")
                        sb.AppendLine("     ClassId = {0}", _Option)
                    Case Enum週案種別.児童単位
                        sb.AppendLine(" AND ")
                        sb.AppendLine("     JidoId = {0}", _Option)
                End Select
            End If

            _DB.Execute(sb.ToString, False)

            For Each dat As JD_JIKANWARI In Me.LIST
                ' SubRenNo is renumbered from 1 within each slot in module order. Skipped modules
                ' do not use up a number. Example: modules [shared, A, B] store A as 1 and B as 2.
                Dim intSubDBNo As Integer = 1

                For Each mdat As JD_MODULE In dat.Modules
                    ' Shared modules stay stored under "ZENKO" and are read again with the list.
                    If mdat.ZenkoFlg Then Continue For

                    Dim sm As New SqlSupporter

                    ' 全校 rows are keyed by Nendo and Nen. The other rows get TeacherId and Nendo,
                    ' but no Nen column.
                    If _SyuuanType = Enum週案種別.全校 Then
                        sm.Add("Nendo", G_Nendo)
                        sm.Add("Nen", dat.Nen)
                    Else

                        sm.Add("TeacherId", prmTeacherId)
                        sm.Add("Nendo", G_Nendo)

                        ' 先生単位 and 書き出しデータ読込 also write _Option into ClassId.
                        If _SyuuanType <> Enum週案種別.児童単位 AndAlso _SyuuanType <> Enum週案種別.児童書き出しデータ読込 Then
                            sm.Add("ClassId", _Option)
                        Else
                            sm.Add("JidoId", _Option)
                        End If
                    End If

                    sm.Add("RenNo", dat.RenNo)
                    sm.Add("Weekday", dat.Weekday)
                    sm.Add("Time", dat.Time)
                    sm.Add("SubRenNo", intSubDBNo)

                    sm.Add("SubjectCd", mdat.SubjectCd)
                    sm.Add("SubjectSeqNo", mdat.SubjectSeqNo)
                    sm.Add("Minutes", mdat.Minutes)

                    If _SyuuanType = Enum週案種別.全校 Then
                        '全校時間割
                        _DB.Execute(sm.InsertSql("M_JIKANWARI_ZENKO"), False)
                    ElseIf _SyuuanType <> Enum週案種別.児童単位 AndAlso _SyuuanType <> Enum週案種別.児童書き出しデータ読込 Then
                        '各クラス単位時間割作成
                        _DB.Execute(sm.InsertSql("M_JIKANWARI"), False)
                    Else
                        '各クラス（児童）単位時間割作成
                        _DB.Execute(sm.InsertSql("M_JIKANWARI_JIDO"), False)
                    End If

                    intSubDBNo += 1
                Next
            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub

    '科目が交換された場合
    Public Sub ExchangeSubjectSeqNo(ByVal prmNen As Integer, ByVal dic As Dictionary(Of Integer, Integer))
        For Each JD_JIKANWARI As JD_JIKANWARI In Me.LIST
            If JD_JIKANWARI.Nen <> prmNen AndAlso prmNen <> -1 Then
                Continue For
            End If

            For Each MODULE_DATA As JD_MODULE In JD_JIKANWARI.Modules
                If dic.ContainsKey(MODULE_DATA.SubjectSeqNo) Then
                    MODULE_DATA.SubjectSeqNo = dic(MODULE_DATA.SubjectSeqNo)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Renames one number. prmNen -1 covers all slots, and slots of types other than 全校 have Nen 0.
    ''' </summary>
    Public Sub ExchangeSubjectSeqNo(ByVal prmNen As Integer, ByVal intOldSeqNo As Integer, ByVal intNewSeqNo As Integer)
        For Each JD_JIKANWARI As JD_JIKANWARI In Me.LIST
            If JD_JIKANWARI.Nen <> prmNen AndAlso prmNen <> -1 Then
                Continue For
            End If

            For Each MODULE_DATA As JD_MODULE In JD_JIKANWARI.Modules
                If MODULE_DATA.SubjectSeqNo = intOldSeqNo Then
                    MODULE_DATA.SubjectSeqNo = intNewSeqNo
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Removes the subject's modules and those of each of its SubKamoku from every slot in range.
    ''' Slots left with no modules stay in the list.
    ''' </summary>
    Public Sub RemoveSubjectSeqNo(ByVal prmNen As Integer, ByVal KMK As JD_MSUBJECT)
        For Each JD_JIKANWARI As JD_JIKANWARI In Me.LIST
            If JD_JIKANWARI.Nen <> prmNen AndAlso prmNen <> -1 Then
                Continue For
            End If

            '科目設定されている場所を消す
            For ii As Integer = JD_JIKANWARI.Modules.Count - 1 To 0 Step -1
                Dim MODULE_DATA As JD_MODULE = JD_JIKANWARI.Modules.Item(ii)
                If MODULE_DATA.SubjectSeqNo = KMK.SubjectSeqNo Then
                    JD_JIKANWARI.Modules.RemoveAt(ii)
                End If
            Next

            For Each SubKamoku As JD_MSUBJECT In KMK.SubKamoku
                '科目設定されている場所を消す
                For ii As Integer = JD_JIKANWARI.Modules.Count - 1 To 0 Step -1
                    Dim MODULE_DATA As JD_MODULE = JD_JIKANWARI.Modules.Item(ii)
                    If MODULE_DATA.SubjectSeqNo = SubKamoku.SubjectSeqNo Then
                        JD_JIKANWARI.Modules.RemoveAt(ii)
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' 週案種別
    ''' </summary>
    Public Enum Enum週案種別
        クラス単位 = 0
        児童単位 = 1
        先生単位 = 2
        書き出しデータ読込 = 3
        児童書き出しデータ読込 = 4
        全校 = 5

        '呼び出し側が使う名前（同じ値）
        自動 = 児童単位
    End Enum

    Public Enum FindKbn As Integer
        Def = 0 : Rep : Copy
    End Enum
    ''' <summary>
    ''' Changes the stored rows directly and leaves LIST untouched, so a later Save from a stale
    ''' list would write the old numbers back. The ClassId or JidoId condition comes from _Option,
    ''' as in GetWhere.
    ''' </summary>
    Public Sub UpdateM_JIKANWARI(ByVal prmCL As CL, ByVal prmTeacherId As String, ByVal prmFrom As Integer, ByVal prmTo As Integer)
        Try
            Dim sb As New System.Text.StringBuilder
            ' The same builder is reused for every statement, so its length is cleared before each
            ' one is built.
            sb.Length = 0
            sb.AppendLine(" UPDATE M_JIKANWARI")
            sb.AppendLine(" SET")
            sb.AppendLine("        SubjectSeqNo = " & prmTo.ToString)
            sb.AppendLine(" WHERE")
            sb.AppendLine("     0 = 0 ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     TeacherId = " & gfncNullCnvStr(prmTeacherId))
            sb.AppendLine(" AND ")
            sb.AppendLine("     Nendo =  " & gfncNullCnvInt(G_Nendo.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     SubjectSeqNo =  " & gfncNullCnvInt(prmFrom.ToString))

            Select Case _SyuuanType
                Case Enum週案種別.クラス単位
                    sb.AppendLine(" AND ")
                    sb.AppendLine("     ClassId = " & gfncNullCnvStr(_Option))
                Case Enum週案種別.児童単位
                    sb.AppendLine(" AND ")
                    sb.AppendLine("     JidoId = " & gfncNullCnvStr(_Option))
            End Select

            _DB.Execute(sb.ToString, False)

            '子供用時間割の更新
            If Not _SyuuanType = Enum週案種別.先生単位 Then
                ' Also updates each pupil's rows for prmCL's pupils unless the type is 先生単位.
                For Each D As JD_BASE In prmCL.L_JD_BASE.LIST
                    sb.Length = 0
                    sb.AppendLine(" SELECT")
                    sb.AppendLine("     TeacherId")
                    sb.AppendLine(" FROM")
                    sb.AppendLine("     M_JIKANWARI_JIDO")
                    sb.AppendLine(" WHERE ")
                    sb.AppendLine("     0 = 0 ")
                    sb.AppendLine(" AND ")
                    sb.AppendLine("     TeacherId = " & gfncNullCnvStr(prmTeacherId))
                    sb.AppendLine(" AND ")
                    sb.AppendLine("     Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
                    sb.AppendLine(" AND ")
                    sb.AppendLine("     JidoId = " & gfncNullCnvStr(D.JidoId))

                    Dim intWork As Integer = 0
                    Using tbl As DataTable = _DB.Fill(sb.ToString)
                        intWork = tbl.Rows.Count
                    End Using

                    ' The pupil update runs only when the pupil has rows for this teacher and
                    ' year.
                    If intWork > 0 Then

                        sb.Length = 0
                        sb.AppendLine(" UPDATE M_JIKANWARI_JIDO")
                        sb.AppendLine(" SET")
                        sb.AppendLine("        SubjectSeqNo = " & prmTo.ToString)
                        sb.AppendLine(" WHERE")
                        sb.AppendLine("     0 = 0 ")
                        sb.AppendLine(" AND ")
                        sb.AppendLine("     TeacherId = " & gfncNullCnvStr(prmTeacherId))
                        sb.AppendLine(" AND ")
                        sb.AppendLine("     Nendo =  " & gfncNullCnvInt(G_Nendo.ToString))
                        sb.AppendLine(" AND ")
                        sb.AppendLine("     SubjectSeqNo =  " & gfncNullCnvInt(prmFrom.ToString))
                        sb.AppendLine(" AND ")
                        sb.AppendLine("     JidoId = " & gfncNullCnvStr(D.JidoId))

                        _DB.Execute(sb.ToString, False)
                    End If
                Next
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The While loop runs at most once and only when LIST is empty, so it acts as an If. The class
    ''' timetable is copied to the pupil, saved, and read back.
    ''' </summary>
    Public Sub SetDefaultJidoSyuuan(ByVal prmClassId As String, ByVal prmJidoId As String)
        While Me.LIST.Count <= 0
            ' The class load also brings in the "ZENKO" rows for G_Nen, so those are copied to the
            ' pupil as well, and saved as the pupil's own modules.
            Dim L_JD_Jikanwari As New LIST_JD_JIKANWARI(_DB, G_TeacherId, Enum週案種別.クラス単位, prmClassId)

            For Each JD_JIKANWARI As JD_JIKANWARI In L_JD_Jikanwari.LIST
                ' Save writes JidoId from _Option rather than from the slot, so this value affects
                ' only the list in memory.
                JD_JIKANWARI.JidoId = prmJidoId
                JD_JIKANWARI.Modules.ForEach(Sub(m) m.ZenkoFlg = False)
            Next

            Me.LIST.AddRange(L_JD_Jikanwari.LIST)

            ' Saves under G_TeacherId, which can differ from the _TeacherId given to the
            ' constructor.
            Save(G_TeacherId)

            ' Reloads with prmJidoId as the filter, replacing the copied slots with what was
            ' stored.
            SelectList(G_TeacherId, _SyuuanType, prmJidoId)
            Exit While
        End While
    End Sub

    Public Sub Reload()
        ' Uses the global G_TeacherId and the stored _Option to rebuild LIST.
        SelectList(G_TeacherId, _SyuuanType, _Option)
    End Sub

End Class
