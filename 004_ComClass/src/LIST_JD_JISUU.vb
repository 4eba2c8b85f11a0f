''' <summary>
''' Keeps an in-memory list of teaching-hour rows (Default1–3 and monthly Tuki1–12 per SubjectSeqNo)
''' for one scope chosen by Enum週案種別, and reads or writes them in M_JISUU, or in M_JISUU_JIDO for
''' the pupil types. The full constructor stores the DB, teacher id, type and option, then calls
''' SelectList, which fills LIST from the query that SelectData builds; Reload repeats the load
''' using global values. Callers change LIST in memory through SetData, SetDataEx, Copy,
''' ExchangeSubjectSeqNo and the Remove methods, then persist it with Save, which runs DeleteAll and
''' then InsertAll. FindData and the GetTukiJisuu, GetGakiJisuu and GetNenkanJisuu totals read LIST,
''' matched by SubjectSeqNo and, for 全校 only, also by Nen. Many methods read the shared globals
''' G_TeacherId, G_Nendo, G_Nen and G_ClassId rather than fields, so those globals must hold the
''' intended context before those methods are called.
''' </summary>
Public Class LIST_JD_JISUU
    ''' <summary>
    ''' The aliases after 全校 reuse earlier values, so 専科 and 職員 are equal to 先生単位, and クラス and
    ''' 全学級で１つ are equal to クラス単位. Every check in this class against a base member therefore also
    ''' matches its aliases. The unaliased values run from クラス単位 = 0 to 全校 = 7.
    ''' </summary>
    Public Enum Enum週案種別
        クラス単位
        児童単位
        先生単位
        書き出しデータ読込
        児童書き出しデータ読込
        年間指導計画
        年間指導計画専科
        全校

        '呼び出し側が使う名前（同じ値）
        クラス = クラス単位
        全学級で１つ = クラス単位
        児童 = 児童単位
        児童毎 = 児童単位
        専科 = 先生単位
        職員 = 先生単位
    End Enum
    ''' <summary>
    ''' Holds the filter that the Find predicate reads. FindList() sets SubjectSeqNo to -1 before
    ''' use, and -1 makes Find accept every entry.
    ''' </summary>
    Private Structure FindStructure
        Public SubjectSeqNo As Integer

    End Structure
    ''' <summary>
    ''' SelectList replaces this list with a new instance on every load. A reference that a caller
    ''' kept before Reload or SetDefaultJidoSyuuan therefore still points at the old rows.
    ''' </summary>
    Public Property LIST As List(Of JD_JISUU) = Nothing

    ''' <summary>
    ''' Every query and write that goes through Me uses this connection, so it must be set before
    ''' any of them is called. The parameterless constructor leaves it Nothing.
    ''' </summary>
    Public _DB As ComLib.DB.clsDB = Nothing
    Private _FindStructure As FindStructure = Nothing
    Public Property _TeacherId As String = String.Empty
    ''' <summary>
    ''' Chooses the table, the key columns and the filters that the load, delete and insert methods
    ''' use. After the parameterless constructor it is 0, which is クラス単位.
    ''' </summary>
    Public _SyuuanType As Enum週案種別
    ''' <summary>
    ''' Holds the ClassId for クラス単位, the JidoId for 児童単位, and a SubjectSeqNo text for 年間指導計画専科. The
    ''' constructor forces it to a single space for 先生単位.
    ''' </summary>
    Public _Option As String = String.Empty

    ''' <summary>
    ''' Creates an empty list with no DB and the default type. Nothing here can query the database
    ''' until _DB is assigned.
    ''' </summary>
    Sub New()
        LIST = New List(Of JD_JISUU)()
    End Sub

    ''' <summary>
    ''' prmNen is used only to filter the initial load and is not stored. Later reloads use the
    ''' global G_Nen instead.
    ''' </summary>
    Sub New(ByVal prmDB As ComLib.DB.clsDB, prmTeacherId As String, prmType As Enum週案種別, prmNen As Integer, prmOption As String)
        Try
            Me._DB = prmDB
            Me._TeacherId = prmTeacherId
            Me._SyuuanType = prmType
            Me._Option = prmOption

            ' The single space and Nen 0 match what Insert and InsertM_JISUU_DEFAULT write as
            ' ClassId and Nen for 先生単位. The class or pupil id passed in is discarded for this
            ' type.
            If prmType = Enum週案種別.先生単位 Then
                '先生単位の場合は学年単位のデータを取得しない。
                Me._Option = " "
                prmNen = 0
            End If
            ' Any failure while loading is rethrown with a bare Throw, which keeps the original
            ' stack trace.
            SelectList(prmTeacherId, prmType, prmNen, Me._Option)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' LIST is replaced before the query runs, so if SelectData throws, the old rows are already
    ''' gone and LIST is left empty. Each DataRow becomes one JD_JISUU, kept in the ORDER BY
    ''' SubjectSeqNo order of the query.
    ''' </summary>
    Private Sub SelectList(prmTeacherId As String, prmType As Enum週案種別, prmNen As Integer, prmOption As String)
        Try
            LIST = New List(Of JD_JISUU)

            Using dt As DataTable = Me.SelectData(prmTeacherId, prmType, prmNen, prmOption)
                For Each dr As DataRow In dt.Rows
                    Dim JD As New JD_JISUU
                    JD.TeacherId = dr("TeacherId").ToString
                    JD.Nendo = ComShare.clsUtil.gfncNullDefInt(dr("Nendo").ToString)
                    JD.Nen = ComShare.clsUtil.gfncNullDefInt(dr("Nen").ToString)
                    ' For pupil types SelectData selects JidoId instead of ClassId. Reading
                    ' dr("ClassId") for those types would throw because the column is not in the
                    ' result, so the pupil id is stored in the ClassId property.
                    If prmType = Enum週案種別.児童単位 OrElse prmType = Enum週案種別.児童書き出しデータ読込 Then
                        JD.ClassId = dr("JidoId").ToString
                    Else
                        JD.ClassId = dr("ClassId").ToString
                    End If
                    ' When ClassId is blank, SetDataEx skips the class comparison. A row loaded
                    ' this way can then replace a list entry that has the same SubjectSeqNo and
                    ' Nen, whatever that entry's class is.
                    If prmType = Enum週案種別.児童書き出しデータ読込 Then
                        JD.ClassId = String.Empty
                    End If

                    ' Each column goes through ToString first, so a DBNull reaches the conversion
                    ' helper as an empty string.
                    JD.SubjectSeqNo = ComShare.clsUtil.gfncNullDefInt(dr("SubjectSeqNo").ToString)
                    JD.Default1 = ComShare.clsUtil.gfncNullDefDec(dr("Default1").ToString)
                    JD.Default2 = ComShare.clsUtil.gfncNullDefDec(dr("Default2").ToString)
                    JD.Default3 = ComShare.clsUtil.gfncNullDefDec(dr("Default3").ToString)
                    JD.Tuki1 = ComShare.clsUtil.gfncNullDefDec(dr("Tuki1").ToString)
                    JD.Tuki2 = ComShare.clsUtil.gfncNullDefDec(dr("Tuki2").ToString)
                    JD.Tuki3 = ComShare.clsUtil.gfncNullDefDec(dr("Tuki3").ToString)
                    JD.Tuki4 = ComShare.clsUtil.gfncNullDefDec(dr("Tuki4").ToString)
                    JD.Tuki5 = ComShare.clsUtil.gfncNullDefDec(dr("Tuki5").ToString)
                    JD.Tuki6 = ComShare.clsUtil.gfncNullDefDec(dr("Tuki6").ToString)
                    JD.Tuki7 = ComShare.clsUtil.gfncNullDefDec(dr("Tuki7").ToString)
                    JD.Tuki8 = ComShare.clsUtil.gfncNullDefDec(dr("Tuki8").ToString)
                    JD.Tuki9 = ComShare.clsUtil.gfncNullDefDec(dr("Tuki9").ToString)
                    JD.Tuki10 = ComShare.clsUtil.gfncNullDefDec(dr("Tuki10").ToString)
                    JD.Tuki11 = ComShare.clsUtil.gfncNullDefDec(dr("Tuki11").ToString)
                    JD.Tuki12 = ComShare.clsUtil.gfncNullDefDec(dr("Tuki12").ToString)

                    LIST.Add(JD)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The SELECT list, the table and the WHERE clause all depend on prmType. The conditions come
    ''' from two Select Case blocks that each add AND terms after the fixed 0 = 0.
    ''' </summary>
    Private Function SelectData(prmTeacherId As String, prmType As Enum週案種別, prmNen As Integer, prmOption As String) As DataTable
        Try
            Dim RET As DataTable = Nothing
            Dim SQL As New System.Text.StringBuilder
            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      TeacherId  ")
            SQL.AppendLine("      ,Nendo  ")
            SQL.AppendLine("      ,Nen  ")
            ' Only the two pupil types select JidoId from M_JISUU_JIDO; every other type selects
            ' ClassId from M_JISUU. The branch at the FROM clause below must make the same choice
            ' so that the column exists in the chosen table.
            If prmType = Enum週案種別.児童単位 OrElse prmType = Enum週案種別.児童書き出しデータ読込 Then
                SQL.AppendLine("      ,JidoId   ")
            Else
                SQL.AppendLine("      ,ClassId   ")
            End If
            SQL.AppendLine("      ,SubjectSeqNo  ")
            SQL.AppendLine("      ,Default1  ")
            SQL.AppendLine("      ,Default2  ")
            SQL.AppendLine("      ,Default3  ")
            SQL.AppendLine("      ,Tuki1  ")
            SQL.AppendLine("      ,Tuki2  ")
            SQL.AppendLine("      ,Tuki3  ")
            SQL.AppendLine("      ,Tuki4  ")
            SQL.AppendLine("      ,Tuki5  ")
            SQL.AppendLine("      ,Tuki6  ")
            SQL.AppendLine("      ,Tuki7  ")
            SQL.AppendLine("      ,Tuki8  ")
            SQL.AppendLine("      ,Tuki9  ")
            SQL.AppendLine("      ,Tuki10  ")
            SQL.AppendLine("      ,Tuki11  ")
            SQL.AppendLine("      ,Tuki12  ")
            SQL.AppendLine(" FROM ")
            If prmType = Enum週案種別.児童単位 OrElse prmType = Enum週案種別.児童書き出しデータ読込 Then
                SQL.AppendLine("     M_JISUU_JIDO ")
            Else
                SQL.AppendLine("     M_JISUU ")
            End If
            SQL.AppendLine(" WHERE ")
            ' The constant true condition lets every later filter start with AND, whichever
            ' filters are added.
            SQL.AppendLine("     0 = 0 ")
            ' The four import and plan types get no teacher or year filter in this block. Their
            ' conditions, if any, come from the second Select Case.
            Select Case prmType
                Case _
                    Enum週案種別.書き出しデータ読込, _
                    Enum週案種別.児童書き出しデータ読込, _
                    Enum週案種別.年間指導計画, _
                    Enum週案種別.年間指導計画専科

                Case Else
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(prmTeacherId))
                    SQL.AppendLine(" AND ")
                    ' The year comes from the global G_Nendo, not from a parameter.
                    SQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
                    ' This test reads the field _SyuuanType, not prmType. Every shown caller
                    ' passes the field's value, so the two agree. 全校 and 先生単位 skip the Nen filter
                    ' and load every grade of the teacher's year, which is why FindData compares
                    ' Nen for 全校.
                    If _SyuuanType <> Enum週案種別.全校 AndAlso _SyuuanType <> Enum週案種別.先生単位 Then
                        SQL.AppendLine(" AND ")
                        SQL.AppendLine("     Nen = " & ComShare.clsUtil.gfncNullCnvInt(prmNen.ToString))
                    End If
                    ' Only クラス単位 and 児童単位 narrow the rows by prmOption, to one class or one pupil.
                    ' 全校 and 先生単位 add nothing further here.
                    Select Case prmType
                        Case Enum週案種別.クラス単位
                            SQL.AppendLine(" AND ")
                            SQL.AppendLine("     ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmOption))
                        Case Enum週案種別.児童単位
                            SQL.AppendLine(" AND ")
                            SQL.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(prmOption))
                    End Select
            End Select

            '取り込み用はNendoとNen以外のWhereはなし
            Select Case prmType
                ' 書き出しデータ読込 and 年間指導計画 filter by Nen unless prmNen is -1. Only 年間指導計画 also filters
                ' by year. For example, 書き出しデータ読込 with prmNen -1 ends with WHERE 0 = 0, so it
                ' returns every teacher, year and grade.
                Case Enum週案種別.書き出しデータ読込 _
                    , Enum週案種別.年間指導計画
                    If prmType = Enum週案種別.年間指導計画 Then
                        SQL.AppendLine(" AND ")
                        SQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
                    End If
                    If prmNen <> -1 Then
                        SQL.AppendLine(" AND ")
                        SQL.AppendLine("     Nen = " & ComShare.clsUtil.gfncNullCnvInt(prmNen.ToString))
                    End If
                ' Of the types that reach this branch, only 年間指導計画専科 adds filters here.
                ' 児童書き出しデータ読込 has none from either block, so it reads all of M_JISUU_JIDO.
                Case Else
                    If prmType = Enum週案種別.年間指導計画専科 Then
                        SQL.AppendLine(" AND ")
                        SQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
                        SQL.AppendLine(" AND ")
                        SQL.AppendLine("     Nen = " & ComShare.clsUtil.gfncNullCnvInt(prmNen.ToString))
                        SQL.AppendLine(" AND ")
                        ' For this type prmOption carries a subject number as text and is
                        ' converted like the other integers.
                        SQL.AppendLine("     SubjectSeqNo = " & ComShare.clsUtil.gfncNullCnvInt(prmOption))
                    End If

            End Select

            ' FindData returns the first match, so when several rows share a SubjectSeqNo, this
            ' ordering decides which one it sees. The order among rows with the same SubjectSeqNo
            ' is not fixed by the query.
            SQL.AppendLine(" ORDER BY ")
            SQL.AppendLine("      SubjectSeqNo ")
            ' The DataTable returned here is disposed by the Using block in SelectList.
            RET = Me._DB.Fill(SQL.ToString)

            Return RET
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' FindAll builds a new list but holds the same JD_JISUU objects as LIST, so editing an element
    ''' changes the stored entry.
    ''' </summary>
    Public Function FindList() As List(Of JD_JISUU)
        Try
            ' The -1 sentinel makes Find return True for every entry, so the result always holds
            ' the whole list.
            Me._FindStructure.SubjectSeqNo = -1

            Dim U As List(Of JD_JISUU) = LIST.FindAll(AddressOf Find)

            Return U
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Scans LIST in order. For 全校 both Nen and SubjectSeqNo must match; for every other type
    ''' prmNen is ignored and the first entry with that subject wins. For example, if the list holds
    ''' (Nen 1, Seq 5) and (Nen 2, Seq 5), FindData(2, 5) returns the second under 全校 and the first
    ''' otherwise. When nothing matches, it returns a new JD_JISUU, which the Get*Jisuu methods
    ''' treat as missing when its TeacherId is empty.
    ''' </summary>
    Public Function FindData(prmNen As Integer, prmSubjectSeqNo As Integer) As JD_JISUU
        For Each r In LIST
            If r.SubjectSeqNo = prmSubjectSeqNo Then
                If _SyuuanType = Enum週案種別.全校 Then
                    If r.Nen <> prmNen Then
                        Continue For
                    End If

                End If
                Return r
            End If
        Next

        Return New JD_JISUU
    End Function

    ''' <summary>
    ''' Matches an entry whose SubjectSeqNo equals the filter, or every entry when the filter is -1.
    ''' </summary>
    Private Function Find(x As JD_JISUU) As Boolean
        Try
            If x.SubjectSeqNo = Me._FindStructure.SubjectSeqNo OrElse Me._FindStructure.SubjectSeqNo = -1 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Filters on Nen for every type, and prmNen -1 returns all entries. The elements are the LIST
    ''' objects themselves, which ExchangeSubjectSeqNo relies on to renumber entries in place.
    ''' </summary>
    Public Function FindList(prmNen As Integer) As List(Of JD_JISUU)
        Dim lst As New List(Of JD_JISUU)
        For Each r In LIST
            If r.Nen = prmNen OrElse prmNen = -1 Then
                '_FristList、_SeconList、_ThirdListを正しく取得するには、ここでrを返すのではなく、新しい
                'Listにrをコピーした内容を返す。
                lst.Add(r)
            End If
        Next

        Return lst
    End Function
    ''' <summary>
    ''' Unlike FindData, this requires both Nen and SubjectSeqNo to match for every type. Rows
    ''' loaded under 先生単位 carry the Nen stored in the table, which Insert writes as 0.
    ''' </summary>
    Public Function FindDataEx(prmNen As Integer, prmSubjectSeqNo As Integer) As JD_JISUU
        For Each r In LIST

            If r.SubjectSeqNo = prmSubjectSeqNo _
                AndAlso r.Nen = prmNen Then
                Return r
            End If
        Next

        Return New JD_JISUU
    End Function
    ''' <summary>
    ''' Each Nothing argument drops that condition, and with both Nothing the first entry is
    ''' returned. Unlike FindData, it returns Nothing when no entry matches, including when LIST is
    ''' empty.
    ''' </summary>
    Public Function Pickup(intNen As Integer?, intSubjectSeqNo As Integer?) As JD_JISUU
        For Each r In LIST
            If intNen.HasValue AndAlso r.Nen <> intNen Then
                Continue For
            End If
            If intSubjectSeqNo.HasValue AndAlso r.SubjectSeqNo <> intSubjectSeqNo Then
                Continue For
            End If
            Return r
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Uses the same key as FindData: the entry is replaced in place if it has the same
    ''' SubjectSeqNo (and the same Nen under 全校), otherwise it is appended. Only LIST changes; the
    ''' database is written by Save.
    ''' </summary>
    Public Sub SetData(prmDAT As JD_JISUU)
        Dim i As Integer
        For i = 0 To LIST.Count - 1
            Dim R As JD_JISUU = LIST(i)
            If prmDAT.SubjectSeqNo = R.SubjectSeqNo Then
                If _SyuuanType = Enum週案種別.全校 Then
                    If prmDAT.Nen <> R.Nen Then
                        Continue For
                    End If
                End If

                LIST(i) = prmDAT
                Return
            End If
        Next

        LIST.Add(prmDAT)

    End Sub
    ''' <summary>
    ''' The key is always SubjectSeqNo plus Nen, and ClassId joins the key only when the incoming
    ''' ClassId is neither empty nor a single space. For example, an incoming row with blank ClassId
    ''' replaces the first entry with the same subject and grade; a non-blank one skips entries of
    ''' other classes and is appended if none of its class is found.
    ''' </summary>
    Public Sub SetDataEx(prmDAT As JD_JISUU)
        Dim i As Integer
        For i = 0 To LIST.Count - 1
            Dim R As JD_JISUU = LIST(i)
            If prmDAT.SubjectSeqNo = R.SubjectSeqNo AndAlso prmDAT.Nen = R.Nen Then
                If prmDAT.ClassId <> " " AndAlso Not String.IsNullOrEmpty(prmDAT.ClassId) Then
                    If R.ClassId <> prmDAT.ClassId Then
                        Continue For
                    End If
                End If

                LIST(i) = prmDAT
                Return
            End If
        Next

        LIST.Add(prmDAT)

    End Sub

    ''' <summary>
    ''' Only クラス単位 and 先生単位, with their aliases, map to M_JISUU. Every other type, 全校 included, gets
    ''' M_JISUU_JIDO.
    ''' </summary>
    Public Function GetTableName() As String
        If _SyuuanType = Enum週案種別.クラス単位 OrElse _SyuuanType = Enum週案種別.先生単位 Then
            Return "M_JISUU"
        End If
        Return "M_JISUU_JIDO"
    End Function

    ''' <summary>
    ''' Returns condition text without the WHERE keyword, starting with 0 = 0. It filters by the
    ''' stored teacher id and the global year, plus ClassId or JidoId from _Option for the class and
    ''' pupil types.
    ''' </summary>
    Public Function GetWhere() As String
        Dim SQL As New ComLib.StringBuilderEx

        SQL.AppendLine("    0 = 0")

        SQL.AppendLine(" AND ")
        SQL.AppendLine("     TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(Me._TeacherId))

        SQL.AppendLine(" AND ")
        SQL.AppendLine("     Nendo =  " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
        If Me._SyuuanType = Enum週案種別.クラス単位 Then
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     ClassId = " & ComShare.clsUtil.gfncNullCnvStr(Me._Option))
        ElseIf Me._SyuuanType = Enum週案種別.児童単位 Then
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(Me._Option))
        End If

        Return SQL.ToString
    End Function
    ''' <summary>
    ''' Replaces one subject of one grade and class for the current global teacher with the values
    ''' held in Z_JD_JISUU. Existing M_JISUU rows for teacher, grade, class and subject are deleted
    ''' first, so running it again does not duplicate rows. Both statements go through the DB
    ''' argument, not _DB.
    ''' </summary>
    Public Sub CopyZenkoToGakutan(DB As ComLib.DB.clsDB, Z_JD_JISUU As LIST_JD_JISUU, intNen As Integer, intSubjectSeqNo As Integer, prmClassId As String)
        Dim SQL As New ComLib.StringBuilderEx
        With SQL
            .AppendLine("DELETE FROM M_JISUU")
            .AppendLine("WHERE")
            .AppendLine("    TeacherId = {0}", ComShare.GL.clsGlobal.G_TeacherId)
            .AppendLine("AND Nen = {0}", intNen)
            .AppendLine("AND ClassId = {0}", prmClassId)
            .AppendLine("AND SubjectSeqNo = {0}", intSubjectSeqNo)

        End With
        DB.Execute(SQL.ToString)

        ' Only source rows with the requested Nen and SubjectSeqNo are copied. A source list
        ' holding no such row leaves the target deleted with nothing inserted.
        For Each JISUU In Z_JD_JISUU.LIST
            If JISUU.Nen <> intNen OrElse JISUU.SubjectSeqNo <> intSubjectSeqNo Then
                Continue For
            End If
            Dim jd As New JD_JISUU
            ' Teacher, year and class are taken from the current context rather than from the
            ' source row, so the copy is owned by the global teacher's class.
            jd.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
            jd.Nendo = ComShare.GL.clsGlobal.G_Nendo
            jd.Nen = intNen
            jd.SubjectSeqNo = JISUU.SubjectSeqNo
            jd.ClassId = prmClassId
            jd.Default1 = JISUU.Default1
            jd.Default2 = JISUU.Default2
            jd.Default3 = JISUU.Default3
            jd.Tuki1 = JISUU.Tuki1
            jd.Tuki2 = JISUU.Tuki2
            jd.Tuki3 = JISUU.Tuki3
            jd.Tuki4 = JISUU.Tuki4
            jd.Tuki5 = JISUU.Tuki5
            jd.Tuki6 = JISUU.Tuki6
            jd.Tuki7 = JISUU.Tuki7
            jd.Tuki8 = JISUU.Tuki8
            jd.Tuki9 = JISUU.Tuki9
            jd.Tuki10 = JISUU.Tuki10
            jd.Tuki11 = JISUU.Tuki11
            jd.Tuki12 = JISUU.Tuki12

            Dim sp As New ComLib.SqlSupporter
            ' DefaultSettingGakutan passes the same three names to AddEx, so both methods build
            ' their insert from JD_JISUU the same way.
            sp.AddEx(jd, "TukiJisuu", "JidoId", "NewSubjectSeqNo")
            DB.Execute(sp.InsertSql("M_JISUU"))
        Next

    End Sub


    ''' <summary>
    ''' Builds a row from the defaults that ComDB.DBGlobal.G_SY.L_SY_JISUU holds for this grade,
    ''' prmGakisei and subject code. If none is found, the values keep whatever a new JD_JISUU
    ''' holds. The row is merged into LIST with SetDataEx, keyed by subject, grade and class, and
    ''' nothing reaches the database until Save.
    ''' </summary>
    Public Sub DefaultSettingEx(prmNen As Integer, prmGakisei As Integer, prmSubjectCd As Integer, prmSubjectSeqNo As Integer, prmClassId As String)
        Dim DAT As TaldeLix.SY_JISUU = ComDB.DBGlobal.G_SY.L_SY_JISUU.FindData(prmNen, prmGakisei, prmSubjectCd)
        Dim JD As New JD_JISUU
        JD.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
        JD.Nen = prmNen
        JD.Nendo = ComShare.GL.clsGlobal.G_Nendo
        JD.SubjectSeqNo = prmSubjectSeqNo
        JD.ClassId = prmClassId

        If DAT IsNot Nothing Then
            JD.Default1 = DAT.Default1
            JD.Default2 = DAT.Default2
            JD.Default3 = DAT.Default3
            JD.Tuki1 = DAT.Tuki1
            JD.Tuki2 = DAT.Tuki2
            JD.Tuki3 = DAT.Tuki3
            JD.Tuki4 = DAT.Tuki4
            JD.Tuki5 = DAT.Tuki5
            JD.Tuki6 = DAT.Tuki6
            JD.Tuki7 = DAT.Tuki7
            JD.Tuki8 = DAT.Tuki8
            JD.Tuki9 = DAT.Tuki9
            JD.Tuki10 = DAT.Tuki10
            JD.Tuki11 = DAT.Tuki11
            JD.Tuki12 = DAT.Tuki12
        End If

        SetDataEx(JD)

    End Sub

    ''' <summary>
    ''' Database counterpart of DefaultSettingEx that needs no instance. It deletes the teacher,
    ''' grade, class and subject row, then inserts the default row. The delete must come first so
    ''' that the insert does not add a second row for the same key.
    ''' </summary>
    Public Shared Sub DefaultSettingGakutan(DB As ComLib.DB.clsDB, prmNen As Integer, prmGakisei As Integer, prmSubjectCd As Integer, prmSubjectSeqNo As Integer, prmClassId As String)

        '既存データ削除
        Dim SQL As New ComLib.StringBuilderEx
        With SQL
            .AppendLine("DELETE FROM M_JISUU")
            .AppendLine("WHERE")
            .AppendLine("    TeacherId = {0}", ComShare.GL.clsGlobal.G_TeacherId)
            .AppendLine("AND Nen = {0}", prmNen)
            .AppendLine("AND ClassId = {0}", prmClassId)
            .AppendLine("AND SubjectSeqNo = {0}", prmSubjectSeqNo)
        End With
        DB.Execute(SQL.ToString)
        Dim DAT As TaldeLix.SY_JISUU = ComDB.DBGlobal.G_SY.L_SY_JISUU.FindData(prmNen, prmGakisei, prmSubjectCd)
        Dim JD As New JD_JISUU
        JD.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
        JD.Nen = prmNen
        JD.Nendo = ComShare.GL.clsGlobal.G_Nendo
        JD.SubjectSeqNo = prmSubjectSeqNo
        JD.ClassId = prmClassId
        If DAT IsNot Nothing Then
            JD.Default1 = DAT.Default1
            JD.Default2 = DAT.Default2
            JD.Default3 = DAT.Default3
            JD.Tuki1 = DAT.Tuki1
            JD.Tuki2 = DAT.Tuki2
            JD.Tuki3 = DAT.Tuki3
            JD.Tuki4 = DAT.Tuki4
            JD.Tuki5 = DAT.Tuki5
            JD.Tuki6 = DAT.Tuki6
            JD.Tuki7 = DAT.Tuki7
            JD.Tuki8 = DAT.Tuki8
            JD.Tuki9 = DAT.Tuki9
            JD.Tuki10 = DAT.Tuki10
            JD.Tuki11 = DAT.Tuki11
            JD.Tuki12 = DAT.Tuki12
        End If
        Dim sp As New ComLib.SqlSupporter
        sp.AddEx(JD, "TukiJisuu", "JidoId", "NewSubjectSeqNo")
        DB.Execute(sp.InsertSql("M_JISUU"))
    End Sub

    ''' <summary>
    ''' For 全校 it walks grades 1 to 6 and each subject and sub-subject with BaseFlg 1, inserting
    ''' defaults under teacher "ZENKO". Otherwise it walks the class's subject list and inserts only
    ''' when the global teacher kind is 全科. The inserts go through prmCL.L_JD_JISUU, so that
    ''' instance's _SyuuanType and _DB decide the table and key columns. The Gakisei comes from the
    ''' first period, so prmTCN.L_TC_PERIOD.LIST must not be empty.
    ''' </summary>
    Public Sub DefaultSetting(prmTCN As ComTeacher.TCN, prmCL As CL)

        If Me._SyuuanType = Enum週案種別.全校 Then
            For n As Integer = 1 To 6
                For Each MSUBJECT As JD_MSUBJECT In prmCL.L_JD_MSUBJECT.FindListByNen(n)
                    Dim p As Integer '科目連番
                    ' The value from 科目連番変換 is what InsertM_JISUU_DEFAULT stores as SubjectSeqNo,
                    ' so lookups by FindData must use the same converted number.
                    p = ComShare.clsUtil.科目連番変換(MSUBJECT.SubjectCd, MSUBJECT.SubjectSeqNo, MSUBJECT.BaseFlg)
                    If MSUBJECT.BaseFlg = 1 Then
                        prmCL.L_JD_JISUU.InsertM_JISUU_DEFAULT("ZENKO", prmTCN.L_TC_PERIOD.LIST(0).Gakisei, n, MSUBJECT.SubjectCd, p)
                    End If
                    For Each SUBKMK As JD_MSUBJECT In MSUBJECT.SubKamoku
                        p = ComShare.clsUtil.科目連番変換(SUBKMK.SubjectCd, SUBKMK.SubjectSeqNo, SUBKMK.BaseFlg)
                        If SUBKMK.BaseFlg = 1 Then
                            prmCL.L_JD_JISUU.InsertM_JISUU_DEFAULT("ZENKO", prmTCN.L_TC_PERIOD.LIST(0).Gakisei, n, SUBKMK.SubjectCd, p)
                        End If
                    Next
                Next MSUBJECT
            Next
        Else
            ''デフォルト数字がある学年のみ行なうとエクセル読込がめんどう
            Dim Nen As Integer = -1
            ' The grade used for the insert is SenkaNen when the global teacher kind is 専科, and
            ' the subject's Nen otherwise.
            For Each MSUBJ In prmCL.L_JD_MSUBJECT.LIST
                If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分._1_専科) Then
                    Nen = MSUBJ.SenkaNen
                Else
                    Nen = MSUBJ.Nen
                End If
                Dim p As Integer '科目連番
                p = ComShare.clsUtil.科目連番変換(MSUBJ.SubjectCd, MSUBJ.SubjectSeqNo, MSUBJ.BaseFlg)

                If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分._0_全科) Then
                    If MSUBJ.BaseFlg = 1 Then
                        prmCL.L_JD_JISUU.InsertM_JISUU_DEFAULT(ComShare.GL.clsGlobal.G_TeacherId, prmTCN.L_TC_PERIOD.LIST(0).Gakisei, Nen, MSUBJ.SubjectCd, p)
                    End If
                End If


                For Each SBK In MSUBJ.SubKamoku
                    p = ComShare.clsUtil.科目連番変換(SBK.SubjectCd, SBK.SubjectSeqNo, SBK.BaseFlg)
                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分._0_全科) Then
                        If SBK.BaseFlg = 1 Then
                            prmCL.L_JD_JISUU.InsertM_JISUU_DEFAULT(ComShare.GL.clsGlobal.G_TeacherId, prmTCN.L_TC_PERIOD.LIST(0).Gakisei, Nen, SBK.SubjectCd, p)
                        End If
                    End If
                Next
            Next
        End If

        '今ロードしているListを更新
        Reload()

    End Sub

    ''' <summary>
    ''' Reads S_DEFAULT_JISUU for the global year and the given grade, Gakisei and subject code, and
    ''' inserts one row per result; no result means nothing is inserted. Only 児童単位 writes to
    ''' M_JISUU_JIDO. The Nen written is prmSubjectNen for 全校, 0 for 先生単位, and the global G_Nen
    ''' otherwise, and the class column is a single space for 先生単位 and 全校, otherwise _Option.
    ''' </summary>
    Public Sub InsertM_JISUU_DEFAULT(prmTeacherId As String, prmGakiSei As Integer, prmSubjectNen As Integer, prmSubjectCd As Integer, prmSubjectSeqNo As Integer)
        Dim sSQL As New System.Text.StringBuilder
        Dim dt As DataTable = Nothing
        Try
            Try
                sSQL.AppendLine(" SELECT ")
                sSQL.AppendLine("     Nendo ")
                sSQL.AppendLine("     ,Nen ")
                sSQL.AppendLine("     ,Gakisei ")
                sSQL.AppendLine("     ,SubjectCd ")
                sSQL.AppendLine("     ,Default1 ")
                sSQL.AppendLine("     ,Default2 ")
                sSQL.AppendLine("     ,Default3 ")
                sSQL.AppendLine("     ,Tuki1 ")
                sSQL.AppendLine("     ,Tuki2 ")
                sSQL.AppendLine("     ,Tuki3 ")
                sSQL.AppendLine("     ,Tuki4 ")
                sSQL.AppendLine("     ,Tuki5 ")
                sSQL.AppendLine("     ,Tuki6 ")
                sSQL.AppendLine("     ,Tuki7 ")
                sSQL.AppendLine("     ,Tuki8 ")
                sSQL.AppendLine("     ,Tuki9 ")
                sSQL.AppendLine("     ,Tuki10 ")
                sSQL.AppendLine("     ,Tuki11 ")
                sSQL.AppendLine("     ,Tuki12 ")
                sSQL.AppendLine(" FROM ")
                sSQL.AppendLine("     S_DEFAULT_JISUU ")
                sSQL.AppendLine(" WHERE ")
                sSQL.AppendLine("     0 = 0 ")
                sSQL.AppendLine(" AND ")
                sSQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
                sSQL.AppendLine(" AND ")
                sSQL.AppendLine("     Nen = " & ComShare.clsUtil.gfncNullCnvInt(prmSubjectNen.ToString))
                sSQL.AppendLine(" AND ")
                sSQL.AppendLine("     GakiSei = " & ComShare.clsUtil.gfncNullCnvInt(prmGakiSei.ToString))
                sSQL.AppendLine(" AND ")
                sSQL.AppendLine("     SubjectCd = " & ComShare.clsUtil.gfncNullCnvInt(prmSubjectCd.ToString))

                dt = Me._DB.Fill(sSQL.ToString)
                For Each r As DataRow In dt.Rows
                    ' The builder is reused for each INSERT; the SELECT text has already been sent
                    ' to Fill, so clearing it loses nothing.
                    sSQL.Length = 0

                    If _SyuuanType <> Enum週案種別.児童単位 Then
                        sSQL.AppendLine(" INSERT INTO M_JISUU(")
                    Else
                        sSQL.AppendLine(" INSERT INTO M_JISUU_JIDO(")
                    End If
                    sSQL.AppendLine("         TeacherId   ")
                    sSQL.AppendLine("         ,Nendo      ")
                    sSQL.AppendLine("         ,Nen        ")
                    If _SyuuanType <> Enum週案種別.児童単位 Then
                        sSQL.AppendLine("         ,ClassId    ")
                    Else
                        sSQL.AppendLine("         ,JidoId    ")
                    End If
                    sSQL.AppendLine("         ,SubjectSeqNo")
                    sSQL.AppendLine("         ,Default1   ")
                    sSQL.AppendLine("         ,Default2   ")
                    sSQL.AppendLine("         ,Default3   ")
                    sSQL.AppendLine("         ,Tuki1      ")
                    sSQL.AppendLine("         ,Tuki2      ")
                    sSQL.AppendLine("         ,Tuki3      ")
                    sSQL.AppendLine("         ,Tuki4      ")
                    sSQL.AppendLine("         ,Tuki5      ")
                    sSQL.AppendLine("         ,Tuki6      ")
                    sSQL.AppendLine("         ,Tuki7      ")
                    sSQL.AppendLine("         ,Tuki8      ")
                    sSQL.AppendLine("         ,Tuki9      ")
                    sSQL.AppendLine("         ,Tuki10     ")
                    sSQL.AppendLine("         ,Tuki11     ")
                    sSQL.AppendLine("         ,Tuki12     ")
                    sSQL.AppendLine(" )VALUES(")
                    sSQL.AppendLine("         " & ComShare.clsUtil.gfncNullCnvStr(prmTeacherId))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
                    If _SyuuanType = Enum週案種別.全校 Then
                        sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(prmSubjectNen.ToString))
                    ElseIf _SyuuanType = Enum週案種別.先生単位 Then
                        sSQL.AppendLine("         ,0")
                    Else
                        sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nen.ToString))
                    End If

                    If _SyuuanType = Enum週案種別.先生単位 OrElse _SyuuanType = Enum週案種別.全校 Then
                        sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(" "))
                    Else
                        sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(Me._Option))
                    End If

                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(prmSubjectSeqNo.ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Default1").ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Default2").ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Default3").ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Tuki1").ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Tuki2").ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Tuki3").ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Tuki4").ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Tuki5").ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Tuki6").ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Tuki7").ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Tuki8").ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Tuki9").ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Tuki10").ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Tuki11").ToString))
                    sSQL.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(r("Tuki12").ToString))
                    sSQL.AppendLine(" )")
                    Me._DB.Execute(sSQL.ToString, False)
                Next

            Catch ex As Exception
                Throw ex
            End Try
        Finally
            ' The Finally block disposes the table whether the inserts succeed or throw.
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
            dt = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Clones the values of subject prmSRC into a new entry numbered prmDST, using the FindData key
    ''' rules, and appends it to LIST only. There is no check for an existing prmDST entry, so if
    ''' one exists, FindData keeps returning the earlier one.
    ''' </summary>
    Public Sub Copy(prmNen As Integer, prmSRC As Integer, prmDST As Integer)

        Dim DAT As JD_JISUU = Me.FindData(prmNen, prmSRC)
        Dim NEW_KMK As New JD_JISUU
        NEW_KMK.Nen = prmNen
        NEW_KMK.SubjectSeqNo = prmDST

        NEW_KMK.Default1 = DAT.Default1
        NEW_KMK.Default2 = DAT.Default2
        NEW_KMK.Default3 = DAT.Default3

        NEW_KMK.Tuki1 = DAT.Tuki1
        NEW_KMK.Tuki2 = DAT.Tuki2
        NEW_KMK.Tuki3 = DAT.Tuki3
        NEW_KMK.Tuki4 = DAT.Tuki4
        NEW_KMK.Tuki5 = DAT.Tuki5
        NEW_KMK.Tuki6 = DAT.Tuki6
        NEW_KMK.Tuki7 = DAT.Tuki7
        NEW_KMK.Tuki8 = DAT.Tuki8
        NEW_KMK.Tuki9 = DAT.Tuki9
        NEW_KMK.Tuki10 = DAT.Tuki10
        NEW_KMK.Tuki11 = DAT.Tuki11
        NEW_KMK.Tuki12 = DAT.Tuki12

        LIST.Add(NEW_KMK)
    End Sub

    ''' <summary>
    ''' For 全校 it reloads teacher "ZENKO", and the 0 grade has no effect because that type skips the
    ''' Nen filter. Other types reload with the global teacher and grade, not with the teacher id
    ''' given to the constructor.
    ''' </summary>
    Public Sub Reload()
        If _SyuuanType = Enum週案種別.全校 Then
            SelectList("ZENKO", _SyuuanType, 0, _Option)
        Else
            SelectList(ComShare.GL.clsGlobal.G_TeacherId, _SyuuanType, ComShare.GL.clsGlobal.G_Nen, _Option)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the rows of the current year that the current scope owns, with teacher "ZENKO" for
    ''' 全校 and the global teacher otherwise. クラス単位 and 児童単位 narrow the delete to the global grade
    ''' and the class or pupil in _Option. 先生単位 and 全校 remove every grade and class of that
    ''' teacher's year.
    ''' </summary>
    Public Sub DeleteAll()
        Try
            Dim SQL As New ComLib.StringBuilderEx

            If _SyuuanType <> Enum週案種別.児童単位 Then
                SQL.AppendLine(" DELETE FROM M_JISUU ")
            Else
                SQL.AppendLine(" DELETE FROM M_JISUU_JIDO ")
            End If
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = {0}", ComShare.GL.clsGlobal.G_Nendo)
            If Me._SyuuanType = Enum週案種別.全校 Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     TeacherId = {0}", "ZENKO")
            Else
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     TeacherId = {0}", ComShare.GL.clsGlobal.G_TeacherId)
            End If
            '学年を指定しない場合、学期、科目を指定すると不具合を生じる。
            Select Case Me._SyuuanType
                Case Enum週案種別.クラス単位
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     Nen = {0}", ComShare.GL.clsGlobal.G_Nen)
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     ClassId = {0}", Me._Option)
                Case Enum週案種別.児童単位
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     Nen = {0}", ComShare.GL.clsGlobal.G_Nen)
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     JidoId = {0}", Me._Option)
            End Select

            _DB.Execute(SQL.ToString)

        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Like DeleteAll, but the teacher is always the global one, even for 全校. Only クラス単位 uses
    ''' intNen as the grade; 児童単位 uses the global G_Nen, and other types delete every grade.
    ''' </summary>
    Public Sub DeleteAllNen(intNen As Integer)
        Try
            Dim SQL As New ComLib.StringBuilderEx

            If _SyuuanType <> Enum週案種別.児童単位 Then
                SQL.AppendLine(" DELETE FROM M_JISUU ")
            Else
                SQL.AppendLine(" DELETE FROM M_JISUU_JIDO ")
            End If
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = {0}", ComShare.GL.clsGlobal.G_Nendo)
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     TeacherId = {0}", ComShare.GL.clsGlobal.G_TeacherId)
            If Me._SyuuanType = Enum週案種別.クラス単位 Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     Nen = {0}", intNen)
            End If
            Select Case Me._SyuuanType
                Case Enum週案種別.クラス単位
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     ClassId = {0}", Me._Option)
                Case Enum週案種別.児童単位
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     Nen = {0}", ComShare.GL.clsGlobal.G_Nen)
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     JidoId = {0}", Me._Option)
            End Select

            _DB.Execute(SQL.ToString)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Removes one subject from M_JISUU for the teacher and year, narrowed to the global grade and
    ''' _Option class unless the type is 先生単位. Outside 先生単位 it then deletes that subject from
    ''' M_JISUU_JIDO for each pupil in prmCL.L_JD_BASE, so prmCL may be Nothing only for 先生単位.
    ''' </summary>
    Public Sub DeleteBySubjectSeqNo(prmCL As CL, prmTeacherId As String, prmSubjectSeqNo As Integer)
        Try
            Dim SQL As New ComLib.StringBuilderEx
            SQL.AppendLine(" DELETE FROM M_JISUU ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND TeacherId = {0}", prmTeacherId)
            SQL.AppendLine(" AND Nendo = {0}", ComShare.GL.clsGlobal.G_Nendo)
            If Me._SyuuanType <> Enum週案種別.先生単位 Then
                SQL.AppendLine(" AND Nen = {0}", ComShare.GL.clsGlobal.G_Nen)
                SQL.AppendLine(" AND ClassId = {0}", Me._Option)
            End If
            SQL.AppendLine(" AND SubjectSeqNo = {0}", prmSubjectSeqNo)
            _DB.Execute(SQL.ToString)
            If Me._SyuuanType <> Enum週案種別.先生単位 Then
                For Each d In prmCL.L_JD_BASE.LIST
                    Dim sql2 As New ComLib.StringBuilderEx
                    sql2.AppendLine(" DELETE FROM M_JISUU_JIDO ")
                    sql2.AppendLine(" WHERE ")
                    sql2.AppendLine("     0 = 0 ")
                    sql2.AppendLine(" AND TeacherId = {0}", prmTeacherId)
                    sql2.AppendLine(" AND Nendo = {0}", ComShare.GL.clsGlobal.G_Nendo)
                    sql2.AppendLine(" AND Nen = {0}", ComShare.GL.clsGlobal.G_Nen)
                    sql2.AppendLine(" AND JidoId = {0}", d.JidoId)
                    sql2.AppendLine(" AND SubjectSeqNo = {0}", prmSubjectSeqNo)
                    _DB.Execute(sql2.ToString)
                Next
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Removes the subject for teacher "ZENKO" across every grade and class. A grade of -1 and an
    ''' empty class turn those filters off in the private overload, and pupil rows are not touched.
    ''' </summary>
    Public Sub DeleteBySubjectSeqNo(DB As ComLib.DB.clsDB, prmSubjectSeqNo As Integer)
        '全頁で使っていたので4.Aでは、最終 先生単位の「全校設定」から呼び出される
        DeleteBySubjectSeqNo(DB, Nothing, "ZENKO", -1, String.Empty, prmSubjectSeqNo, False)
    End Sub
    ''' <summary>
    ''' Limits the delete to the global class and also removes each pupil's row for every pupil in
    ''' prmCL. The grade filter is off because -1 is passed.
    ''' </summary>
    Public Sub DeleteBySubjectSeqNo(DB As ComLib.DB.clsDB, prmCL As CL, prmTeacherId As String, prmSubjectSeqNo As Integer)
        'クラス単位設定から呼ばれる
        DeleteBySubjectSeqNo(DB, prmCL, prmTeacherId, -1, ComShare.GL.clsGlobal.G_ClassId, prmSubjectSeqNo, True)
    End Sub
    ''' <summary>
    ''' Same as the "ZENKO" overload but for the given teacher: every grade and class of the current
    ''' year, with no pupil rows.
    ''' </summary>
    Public Sub DeleteBySubjectSeqNo(DB As ComLib.DB.clsDB, prmTeacherId As String, prmSubjectSeqNo As Integer)
        '全頁で使っていたので4.Aでは、最終 先生単位の「全校設定」から呼び出される
        DeleteBySubjectSeqNo(DB, Nothing, prmTeacherId, -1, String.Empty, prmSubjectSeqNo, False)
    End Sub

    ''' <summary>
    ''' The grade filter is added only when prmNen &gt; 0, so -1 or 0 covers every grade. The class
    ''' filter is added only for a non-empty prmClassId. When blnJido is True, prmCL must be
    ''' non-Nothing because its pupil list is walked.
    ''' </summary>
    Private Sub DeleteBySubjectSeqNo(DB As ComLib.DB.clsDB, prmCL As CL, prmTeacherId As String, prmNen As Integer, prmClassId As String, prmSubjectSeqNo As Integer, blnJido As Boolean)
        Try
            Dim SQL As New ComLib.StringBuilderEx
            SQL.AppendLine(" DELETE FROM M_JISUU ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     TeacherId = {0}", prmTeacherId)
            SQL.AppendLine(" AND Nendo = {0}", ComShare.GL.clsGlobal.G_Nendo)
            If prmNen > 0 Then
                SQL.AppendLine(" AND Nen = {0}", prmNen)
            End If
            If String.IsNullOrEmpty(prmClassId) = False Then
                SQL.AppendLine(" AND ClassId = {0}", prmClassId)
            End If
            SQL.AppendLine(" AND SubjectSeqNo = {0}", prmSubjectSeqNo)
            _DB.Execute(SQL.ToString)
            If blnJido Then
                For Each d In prmCL.L_JD_BASE.LIST
                    Dim sql2 As New ComLib.StringBuilderEx
                    sql2.AppendLine(" DELETE FROM M_JISUU_JIDO ")
                    sql2.AppendLine(" WHERE ")
                    sql2.AppendLine("     TeacherId = {0}", prmTeacherId)
                    sql2.AppendLine(" AND Nendo = {0}", ComShare.GL.clsGlobal.G_Nendo)
                    If prmNen > 0 Then
                        sql2.AppendLine(" AND Nen = {0}", prmNen)
                    End If
                    sql2.AppendLine(" AND JidoId = {0}", d.JidoId)
                    sql2.AppendLine(" AND SubjectSeqNo = {0}", prmSubjectSeqNo)
                    _DB.Execute(sql2.ToString)
                Next
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The delete must run before the insert. In the reverse order the freshly inserted rows would
    ''' match DeleteAll's filter and be removed.
    ''' </summary>
    Public Sub Save()
        DeleteAll()
        InsertAll()
    End Sub

    ''' <summary>
    ''' Deletes every M_JISUU row of prmTeacherId for the current year, across all grades and
    ''' classes. It then writes each LIST entry with its own Nen and ClassId under the global
    ''' G_TeacherId through the two-argument Insert.
    ''' </summary>
    Public Sub Save(prmTeacherId As String)

        Try
            Dim SQL As New ComLib.StringBuilderEx

            SQL.AppendLine(" DELETE FROM M_JISUU ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = {0}", ComShare.GL.clsGlobal.G_Nendo)
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     TeacherId = {0}", prmTeacherId)

            _DB.Execute(SQL.ToString)

            For Each T As JD_JISUU In Me.LIST
                Me.Insert(T, ComShare.GL.clsGlobal.G_TeacherId)
            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Each entry goes through the type-aware Insert, which picks the table and the teacher, grade
    ''' and class columns for _SyuuanType; for 全校 it writes teacher "ZENKO".
    ''' </summary>
    Public Sub InsertAll()

        Try
            '全時数情報を追加
            For Each JD As JD_JISUU In LIST
                '先生単位の場合は学年を取得しない。
                Me.Insert(JD, ComShare.GL.clsGlobal.G_TeacherId, _SyuuanType)
            Next


        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Builds one INSERT for DAT. The fifteen value columns are read by reflection from JD_JISUU
    ''' properties with the same names, so renaming any of those properties makes GetProperty return
    ''' Nothing and the GetValue call fail.
    ''' </summary>
    Public Sub Insert(DAT As JD_JISUU, prmTeacherId As String, prmType As Enum週案種別, Optional prmJidoId As String = "")
        Try
            Dim SQL As New ComLib.SqlSupporter

            For Each Item As String In {"Default1", "Default2", "Default3", "Tuki1", "Tuki2", "Tuki3", "Tuki4" _
                                        , "Tuki5", "Tuki6", "Tuki7", "Tuki8", "Tuki9", "Tuki10", "Tuki11", "Tuki12"}
                Dim PROP = GetType(JD_JISUU).GetProperty(Item)
                SQL.Add(Item, PROP.GetValue(DAT))
            Next

            ' A pending renumber is applied on save. For example, SubjectSeqNo 5 with
            ' NewSubjectSeqNo 8 is written as 8, while NewSubjectSeqNo -1 or 5 writes 5.
            If DAT.NewSubjectSeqNo <> -1 _
                AndAlso DAT.NewSubjectSeqNo <> DAT.SubjectSeqNo Then
                SQL.Add("SubjectSeqNo", DAT.NewSubjectSeqNo)
            Else
                SQL.Add("SubjectSeqNo", DAT.SubjectSeqNo)
            End If

            SQL.Add("Nendo", ComShare.GL.clsGlobal.G_Nendo)
            ' Picks the key columns by type: 全校 writes "ZENKO", the row's Nen and a single-space
            ' class; 先生単位 writes the teacher, 0 and a space; クラス単位 writes the teacher, the global
            ' grade and _Option. 児童単位 writes the teacher, the global grade and prmJidoId, or
            ' _Option when prmJidoId is empty. Other types add no teacher, grade or class column.
            If prmType = Enum週案種別.全校 Then
                SQL.Add("TeacherId", "ZENKO")
                SQL.Add("Nen", DAT.Nen)
                SQL.Add("ClassId", " ")
            ElseIf prmType = Enum週案種別.先生単位 Then
                SQL.Add("TeacherId", prmTeacherId)
                SQL.Add("Nen", 0)
                SQL.Add("ClassId", " ")
            ElseIf prmType = Enum週案種別.クラス単位 Then
                SQL.Add("TeacherId", prmTeacherId)
                SQL.Add("Nen", ComShare.GL.clsGlobal.G_Nen)
                SQL.Add("ClassId", Me._Option)
            ElseIf prmType = Enum週案種別.児童単位 Then
                SQL.Add("TeacherId", prmTeacherId)
                SQL.Add("Nen", ComShare.GL.clsGlobal.G_Nen)
                If String.IsNullOrEmpty(prmJidoId) Then
                    SQL.Add("JidoId", Me._Option)
                Else
                    SQL.Add("JidoId", prmJidoId)
                End If

            End If

            If prmType <> Enum週案種別.児童単位 Then
                _DB.Execute(SQL.InsertSql("M_JISUU"), False)
            Else
                _DB.Execute(SQL.InsertSql("M_JISUU_JIDO"), False)
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Independent of the type: the row's own Nen, ClassId and SubjectSeqNo are written to M_JISUU
    ''' as they are, and NewSubjectSeqNo is ignored.
    ''' </summary>
    Public Sub Insert(DAT As JD_JISUU, prmTeacherId As String)
        Try
            Dim SQL As New ComLib.SqlSupporter

            For Each Item As String In {"Default1", "Default2", "Default3", "Tuki1", "Tuki2", "Tuki3", "Tuki4" _
                                        , "Tuki5", "Tuki6", "Tuki7", "Tuki8", "Tuki9", "Tuki10", "Tuki11", "Tuki12"}
                Dim PROP = GetType(JD_JISUU).GetProperty(Item)
                SQL.Add(Item, PROP.GetValue(DAT))
            Next

            SQL.Add("Nendo", ComShare.GL.clsGlobal.G_Nendo)
            SQL.Add("TeacherId", prmTeacherId)
            SQL.Add("Nen", DAT.Nen)
            SQL.Add("ClassId", DAT.ClassId)
            SQL.Add("SubjectSeqNo", DAT.SubjectSeqNo)

            _DB.Execute(SQL.InsertSql("M_JISUU"), False)


        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Writes an all-zero row for the subject straight to the database under the current type.
    ''' Except for 先生単位, it also writes one zero row per pupil in prmCL.L_JD_BASE to M_JISUU_JIDO.
    ''' LIST itself is not changed.
    ''' </summary>
    Public Sub InsertEmpty(prmCL As CL, prmTeacherId As String, prmSubjectSeqNo As Integer)
        Dim JD As New JD_JISUU
        JD.SubjectSeqNo = prmSubjectSeqNo
        JD.Default1 = 0
        JD.Default2 = 0
        JD.Default3 = 0
        JD.Tuki1 = 0
        JD.Tuki2 = 0
        JD.Tuki3 = 0
        JD.Tuki4 = 0
        JD.Tuki5 = 0
        JD.Tuki6 = 0
        JD.Tuki7 = 0
        JD.Tuki8 = 0
        JD.Tuki9 = 0
        JD.Tuki10 = 0
        JD.Tuki11 = 0
        JD.Tuki12 = 0
        Insert(JD, prmTeacherId, _SyuuanType)
        If _SyuuanType <> Enum週案種別.先生単位 Then
            For Each JIDO In prmCL.L_JD_BASE.LIST
                Insert(JD, prmTeacherId, Enum週案種別.児童単位, JIDO.JidoId)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Acts only when LIST is empty; otherwise it returns False and writes nothing. It loads the
    ''' class-scope rows of the global teacher and grade for prmClassId, copies each into
    ''' M_JISUU_JIDO for prmJidoId, and reloads LIST filtered by prmJidoId. It returns True even
    ''' when the class had no rows to copy.
    ''' </summary>
    Public Function SetDefaultJidoSyuuan(prmClassId As String, prmJidoId As String) As Boolean
        If Me.LIST.Count > 0 Then
            Return False
        End If
        Dim KUJI_JD_JISUU As New LIST_JD_JISUU(Me._DB, ComShare.GL.clsGlobal.G_TeacherId, Enum週案種別.クラス単位, ComShare.GL.clsGlobal.G_Nen, prmClassId)
        For Each JD As JD_JISUU In KUJI_JD_JISUU.LIST
            Dim sp As New System.Text.StringBuilder
            sp.AppendLine(" INSERT INTO M_JISUU_JIDO(")
            sp.AppendLine("         TeacherId   ")
            sp.AppendLine("         ,Nendo      ")
            sp.AppendLine("         ,Nen        ")
            sp.AppendLine("         ,JidoId    ")
            sp.AppendLine("         ,SubjectSeqNo")
            sp.AppendLine("         ,Default1   ")
            sp.AppendLine("         ,Default2   ")
            sp.AppendLine("         ,Default3   ")
            sp.AppendLine("         ,Tuki1      ")
            sp.AppendLine("         ,Tuki2      ")
            sp.AppendLine("         ,Tuki3      ")
            sp.AppendLine("         ,Tuki4      ")
            sp.AppendLine("         ,Tuki5      ")
            sp.AppendLine("         ,Tuki6      ")
            sp.AppendLine("         ,Tuki7      ")
            sp.AppendLine("         ,Tuki8      ")
            sp.AppendLine("         ,Tuki9      ")
            sp.AppendLine("         ,Tuki10     ")
            sp.AppendLine("         ,Tuki11     ")
            sp.AppendLine("         ,Tuki12     ")
            sp.AppendLine(" )VALUES(")
            sp.AppendLine("          " & ComShare.clsUtil.gfncNullCnvStr(ComShare.GL.clsGlobal.G_TeacherId))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nen.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(prmJidoId))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.SubjectSeqNo.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Default1.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Default2.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Default3.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Tuki1.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Tuki2.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Tuki3.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Tuki4.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Tuki5.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Tuki6.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Tuki7.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Tuki8.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Tuki9.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Tuki10.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Tuki11.ToString))
            sp.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(JD.Tuki12.ToString))
            sp.AppendLine(" )")
            _DB.Execute(sp.ToString, False)
        Next
        ' The reload passes prmJidoId as the option but leaves _Option unchanged. The new rows are
        ' found only when _SyuuanType is 児童単位, because only that type filters M_JISUU_JIDO by
        ' JidoId here.
        SelectList(ComShare.GL.clsGlobal.G_TeacherId, _SyuuanType, ComShare.GL.clsGlobal.G_Nen, prmJidoId)
        Return True
    End Function
    ''' <summary>
    ''' Renumbers entries of one grade in place (-1 means all grades), because FindList returns the
    ''' stored objects. Each entry is looked up once by its original number, so a swap map {3→4,
    ''' 4→3} exchanges the two subjects instead of cascading.
    ''' </summary>
    Public Sub ExchangeSubjectSeqNo(prmNen As Integer, dic As Dictionary(Of Integer, Integer))
        For Each J In Me.FindList(prmNen)
            If dic.ContainsKey(J.SubjectSeqNo) Then
                J.SubjectSeqNo = dic(J.SubjectSeqNo)
            End If
        Next
    End Sub
    ''' <summary>
    ''' The loop runs backwards so that RemoveAt does not shift indexes not yet visited. Under 全校
    ''' only entries of prmNen are removed; other types remove every entry with that subject
    ''' whatever its grade.
    ''' </summary>
    Public Sub RemoveSubjectSeqNo(prmNen As Integer, prmSubjectSeqNo As Integer)
        For i As Integer = LIST.Count - 1 To 0 Step -1
            If _SyuuanType <> Enum週案種別.全校 OrElse LIST(i).Nen = prmNen Then
                If LIST(i).SubjectSeqNo <> prmSubjectSeqNo Then
                    Continue For
                End If
                LIST.RemoveAt(i)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Removes entries whose subject is not in L_JD_MSUBJECT, detected when its FindData returns an
    ''' item with a different SubjectSeqNo. That FindData must return an object, not Nothing, for
    ''' each lookup. The grade rule is the same as in the overload above.
    ''' </summary>
    Public Sub RemoveSubjectSeqNo(ByVal L_JD_MSUBJECT As LIST_JD_MSUBJECT, prmNen As Integer)
        For i As Integer = LIST.Count - 1 To 0 Step -1
            If _SyuuanType <> Enum週案種別.全校 OrElse LIST(i).Nen = prmNen Then
                Dim 取り込み元 As JD_MSUBJECT = L_JD_MSUBJECT.FindData(LIST(i).SubjectSeqNo)
                If 取り込み元.SubjectSeqNo <> LIST(i).SubjectSeqNo Then
                    LIST.RemoveAt(i)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a table for one grade keyed by subject number. Key 0 holds the 学期 accumulator, which
    ''' receives every subject row through Add. A subject with sub-subjects gets its own 科計
    ''' accumulator under its converted key, and each child row is also stored under its own key. A
    ''' subject with KeiHyojiFlg 1 receives the 年間 accumulator of everything since the previous such
    ''' subject, and a new one starts.
    ''' </summary>
    Public Function 標準時数表作成(prmCL As CL, prmNen As Integer) As Dictionary(Of Integer, JD_JISUU)
        Dim ret As New Dictionary(Of Integer, JD_JISUU)
        Dim 学期 As New JD_JISUU 'キー：0
        Dim 年間 As New JD_JISUU
        ret.Add(0, 学期)
        For Each MSUBJECT In prmCL.L_JD_MSUBJECT.FindListByNen(prmNen)
            If MSUBJECT.GetSubKamokuCount > 0 Then
                'サブ科目アリ
                Dim m As Integer = ComShare.clsUtil.科目連番変換(MSUBJECT.SubjectCd, MSUBJECT.SubjectSeqNo, MSUBJECT.BaseFlg)
                Dim 科計 As New JD_JISUU
                ' Dictionary.Add throws on a repeated key. A converted number that equals 0 or an
                ' earlier key stops the build with an exception.
                ret.Add(m, 科計)
                For Each Kamoku In MSUBJECT.SubKamoku
                    m = ComShare.clsUtil.科目連番変換(Kamoku.SubjectCd, Kamoku.SubjectSeqNo, Kamoku.BaseFlg)
                    Dim KMK_JISUU As JD_JISUU = Me.FindData(prmNen, m)
                    ret.Add(m, KMK_JISUU)
                    科計.Add(KMK_JISUU)
                    学期.Add(KMK_JISUU)
                    年間.Add(KMK_JISUU)
                Next
            Else
                If MSUBJECT.KeiHyojiFlg = 1 Then
                    ' The marker is keyed by its raw SubjectSeqNo, not by the converted number.
                    ' For example, with subjects A, B, marker M, then C, ret(M) holds what A and B
                    ' added, and C's accumulator goes under no key unless a later marker follows.
                    ret.Add(MSUBJECT.SubjectSeqNo, 年間)
                    年間 = New JD_JISUU
                Else
                    Dim m As Integer = ComShare.clsUtil.科目連番変換(MSUBJECT.SubjectCd, MSUBJECT.SubjectSeqNo, MSUBJECT.BaseFlg)
                    Dim KMK_JISUU As JD_JISUU = Me.FindData(prmNen, m)
                    ret.Add(m, KMK_JISUU)
                    学期.Add(KMK_JISUU)
                    年間.Add(KMK_JISUU)
                End If
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' Returns one month's hours for the subject, or 0 when FindData finds no row with a non-empty
    ''' TeacherId. FindData's rule applies, so prmNen matters only under 全校.
    ''' </summary>
    Public Function GetTukiJisuu(prmNen As Integer, intSubjectSeqNo As Integer, intTuki As Integer) As Decimal
        Dim JD_JISUU As JD_JISUU = Me.FindData(prmNen, intSubjectSeqNo)
        If String.IsNullOrEmpty(JD_JISUU.TeacherId) Then
            Return 0
        End If
        Return JD_JISUU.GetTukiJisuu(intTuki)

    End Function
    ''' <summary>
    ''' With no subject it sums the month over every LIST entry, ignoring prmNen. A subject without
    ''' sub-subjects returns its own row's value. A subject with sub-subjects sums only its
    ''' children, skipping any whose row is missing, and the parent's own row is not added.
    ''' </summary>
    Public Function GetTukiJisuu(prmNen As Integer, KMK As JD_MSUBJECT, intTuki As Integer) As Decimal
        'サブ科目含む場合も対応
        If KMK Is Nothing Then
            '科目の指定なし
            Dim G As Decimal = 0
            For Each SK In LIST
                G += SK.GetTukiJisuu(intTuki)
            Next
            Return G
        End If
        If KMK.GetSubKamokuCount = 0 Then
            '科目指定だがサブ科目なし
            Dim JD_JISUU As JD_JISUU = Me.FindData(prmNen, KMK.SubjectSeqNo)
            If String.IsNullOrEmpty(JD_JISUU.TeacherId) Then
                Return 0
            End If
            Return JD_JISUU.GetTukiJisuu(intTuki)
        End If
        'Here: 科目指定かつサブ科目あり
        Dim msb As Decimal = 0
        For Each SK In KMK.SubKamoku
            Dim jd As JD_JISUU = Me.FindData(prmNen, SK.SubjectSeqNo)
            If String.IsNullOrEmpty(jd.TeacherId) = False Then
                msb += jd.GetTukiJisuu(intTuki)
            End If
        Next
        Return msb

    End Function
    ''' <summary>
    ''' Sums months from intFrom through intTo, wrapping from 12 to 1. For example, from 4 to 3 adds
    ''' 4 through 12 and then 1 through 3, which is twelve months, while equal bounds give one
    ''' month. intTo must be a value the counter reaches (1 to 12), or the loop never exits.
    ''' </summary>
    Public Function GetTukiJisuu(prmNen As Integer, intSubjectSeqNo As Integer, intFrom As Integer, intTo As Integer) As Decimal
        Dim JD_JISUU As JD_JISUU = Me.FindData(prmNen, intSubjectSeqNo)
        If String.IsNullOrEmpty(JD_JISUU.TeacherId) Then
            Return 0
        End If

        Dim Total As Decimal = 0
        Dim Tuki As Integer = intFrom
        Do While True
            '時数Total加算
            Total += JD_JISUU.GetTukiJisuu(Tuki)

            '指定終了月時数Total加算した後Exit Do BREAK
            If Tuki = intTo Then
                Exit Do
            End If

            '次月
            Tuki += 1
            If Tuki > 12 Then
                Tuki = 1
            End If
        Loop

        Return Total

    End Function
    ''' <summary>
    ''' Adds each listed month in turn, so a month listed twice counts twice and an empty list gives
    ''' 0.
    ''' </summary>
    Public Function GetTukiJisuu(prmNen As Integer, intSubjectSeqNo As Integer, lstMonth As List(Of Integer)) As Decimal
        Dim JD_JISUU As JD_JISUU = Me.FindData(prmNen, intSubjectSeqNo)
        If String.IsNullOrEmpty(JD_JISUU.TeacherId) Then
            Return 0
        End If

        Dim Total As Decimal = 0
        For Each Tuki As Integer In lstMonth
            Total += JD_JISUU.GetTukiJisuu(Tuki)
        Next

        Return Total
    End Function

    ''' <summary>
    ''' Same lookup and missing-row rule as the single-month GetTukiJisuu, applied to one term
    ''' through JD_JISUU.GetGakiJisuu.
    ''' </summary>
    Public Function GetGakiJisuu(prmNen As Integer, intSubjectSeqNo As Integer, intGaki As Integer) As Decimal
        Dim JD_JISUU As JD_JISUU = Me.FindData(prmNen, intSubjectSeqNo)
        If String.IsNullOrEmpty(JD_JISUU.TeacherId) Then
            Return 0
        End If
        Return JD_JISUU.GetGakiJisuu(intGaki)
    End Function
    ''' <summary>
    ''' Mirrors the JD_MSUBJECT overload of GetTukiJisuu for a term: all entries when KMK is
    ''' Nothing, the subject's own row when it has no sub-subjects, otherwise the sum of the found
    ''' children.
    ''' </summary>
    Public Function GetGakiJisuu(prmNen As Integer, KMK As JD_MSUBJECT, intGaki As Integer) As Decimal
        'サブ科目含む場合も対応
        If KMK Is Nothing Then
            '科目の指定なし
            Dim G As Decimal = 0
            For Each SK In LIST
                G += SK.GetGakiJisuu(intGaki)
            Next
            Return G
        End If
        If KMK.GetSubKamokuCount = 0 Then
            '科目指定だがサブ科目なし
            Dim JD_JISUU As JD_JISUU = Me.FindData(prmNen, KMK.SubjectSeqNo)
            If String.IsNullOrEmpty(JD_JISUU.TeacherId) Then
                Return 0
            End If
            Return JD_JISUU.GetGakiJisuu(intGaki)
        End If
        'Here: 科目指定かつサブ科目あり
        Dim msb As Decimal = 0
        For Each SK In KMK.SubKamoku
            Dim jd As JD_JISUU = Me.FindData(prmNen, SK.SubjectSeqNo)
            If String.IsNullOrEmpty(jd.TeacherId) = False Then
                msb += jd.GetGakiJisuu(intGaki)
            End If
        Next
        Return msb
    End Function

    ''' <summary>
    ''' Returns the subject's annual figure from JD_JISUU.GetNenkanJisuu, or 0 when no row with a
    ''' non-empty TeacherId is found.
    ''' </summary>
    Public Function GetNenkanJisuu(prmNen As Integer, intSubjectSeqNo As Integer) As Decimal
        Dim JD_JISUU As JD_JISUU = Me.FindData(prmNen, intSubjectSeqNo)
        If String.IsNullOrEmpty(JD_JISUU.TeacherId) Then
            Return 0
        End If
        Return JD_JISUU.GetNenkanJisuu
    End Function
    ''' <summary>
    ''' Same three cases as the other JD_MSUBJECT overloads, using the annual figure. With KMK
    ''' Nothing it adds every entry in LIST, so under 全校 the result covers all grades.
    ''' </summary>
    Public Function GetNenkanJisuu(prmNen As Integer, KMK As JD_MSUBJECT) As Decimal
        'サブ科目含む場合も対応
        If KMK Is Nothing Then
            '科目の指定なし
            Dim G As Decimal = 0
            For Each SK In LIST
                G += SK.GetNenkanJisuu
            Next
            Return G
        End If
        If KMK.GetSubKamokuCount = 0 Then
            '科目指定だがサブ科目なし
            Dim JD_JISUU As JD_JISUU = Me.FindData(prmNen, KMK.SubjectSeqNo)
            If String.IsNullOrEmpty(JD_JISUU.TeacherId) Then
                Return 0
            End If
            Return JD_JISUU.GetNenkanJisuu
        End If
        'Here: 科目指定かつサブ科目あり
        Dim msb As Decimal = 0
        For Each SK In KMK.SubKamoku
            Dim jd As JD_JISUU = Me.FindData(prmNen, SK.SubjectSeqNo)
            If String.IsNullOrEmpty(jd.TeacherId) = False Then
                msb += jd.GetNenkanJisuu
            End If
        Next
        Return msb
    End Function
End Class
