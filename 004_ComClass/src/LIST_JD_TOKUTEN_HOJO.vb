Imports System.Text
Imports ComLib.DB
Imports ComShare.clsUtil
Imports ComShare.GL.clsGlobal
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComTeacher

''' <summary>
''' Keeps the JD_TOKUTEN_HOJO rows of one load in LIST and works on them in memory. Lookups go
''' through the private Find predicate, which reads its filter from the shared _FindStructure.
''' SetData adds or overwrites entries, and updateD_TOKUTEN_HOJO writes each entry back and drops
''' those flagged for deletion. The GetHyokaValue family gathers entries and hands them to
''' GetHyokaFromList, which turns marks into points and compares them with thresholds from
''' P_TC_SAIYO and P_TC_SAIYOKANTEN.
''' </summary>
Public Class LIST_JD_TOKUTEN_HOJO

#Region "TYPE"
    '-------------------------------------------------------------------------------
    '   FindList構造体
    '-------------------------------------------------------------------------------
    Private Structure FindStructure
        ''' <summary>
        ''' Filter values read by Find. A Gaki of -1 or 9, a SubjectCd, KantenCd or RenNo of -1, and
        ''' an empty JidoId or TangenCd all match any entry. A real value of -1 can therefore never
        ''' be searched for in those fields.
        ''' </summary>
        Public Gaki As Integer
        Public JidoId As String
        Public SubjectCd As Integer
        Public TangenCd As String
        Public KantenCd As Integer
        Public RenNo As Integer
    End Structure
#End Region

    ''' <summary>
    ''' Replaced by a fresh list on every SelectList call. Rows loaded from the database start with
    ''' AddFlg 0 and entries added through SetData get AddFlg 1. Entries whose DelFlg is 1 leave the
    ''' list once updateD_TOKUTEN_HOJO has passed them to their own write-back.
    ''' </summary>
    Public Property LIST As List(Of JD_TOKUTEN_HOJO) = Nothing
    ''' <summary>
    ''' Source of KanA, KanB, KanC, NyuryokuKbn, Manten and HojoboGengo, looked up by term and
    ''' subject. Both constructors set it, but GetTestHojoboHyoka, CheckConversion and the RenNo
    ''' overload of GetHyokaValue read _CL.TCN.L_TC_SAIYO directly instead.
    ''' </summary>
    Public Property P_TC_SAIYO As LIST_TC_SAIYO = Nothing
    ''' <summary>
    ''' Source of the RitsuA and RitsuB thresholds used by GetHyokaFromList and
    ''' ConvertTokutenToHyoka, and of the averaged thresholds returned by AverageKijun.
    ''' </summary>
    Public Property P_TC_SAIYOKANTEN As LIST_TC_SAIYOKANTEN = Nothing

    ''' <summary>
    ''' Connection used by SelectData, DeleteData and the per-entry write-back in
    ''' updateD_TOKUTEN_HOJO. The shared HasTokutenData takes its own connection instead.
    ''' </summary>
    Private _DB As clsDB = Nothing
    ''' <summary>
    ''' The second constructor leaves this Nothing. The List-based GetHyokaFromList checks for that
    ''' and skips its subject check, but most evaluation methods read _CL with no such check. An
    ''' instance built that way fits the members that do not touch _CL: the lookups, SetData, the
    ''' write-back, DeleteData, CheckDataExist and the two conversion methods.
    ''' </summary>
    Private _CL As CL = Nothing
    Private _FindStructure As FindStructure
    '-------------------------------------------------------------------------------
    '   コンストラクター
    '-------------------------------------------------------------------------------
    Public Sub New(ByVal prmDB As clsDB, ByVal prmCL As CL, ByVal prmClassId As String)
        Try
            Me._DB = prmDB
            Me._CL = prmCL
            Me.P_TC_SAIYO = Me._CL.TCN.L_TC_SAIYO
            Me.P_TC_SAIYOKANTEN = Me._CL.TCN.L_TC_SAIYOKANTEN
            Me.SelectList(prmClassId, False)
        Catch ex As Exception
            ' A bare Throw rethrows the caught exception with its original stack trace. The Try
            ' blocks throughout this class add no handling of their own.
            Throw
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '   コンストラクター
    '-------------------------------------------------------------------------------
    Public Sub New(ByVal prmDB As clsDB, ByVal prmL_TC_SAIYO As LIST_TC_SAIYO, ByVal prmL_TC_SAIYOKANTEN As LIST_TC_SAIYOKANTEN)
        Try
            Me._DB = prmDB
            Me.P_TC_SAIYO = prmL_TC_SAIYO
            Me.P_TC_SAIYOKANTEN = prmL_TC_SAIYOKANTEN
            ' True with an empty class id drops the class, grade and teacher filters in
            ' SelectData, so only the year filter is left.
            Me.SelectList(String.Empty, True)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '   データを取得する
    '-------------------------------------------------------------------------------
    Private Sub SelectList(ByVal prmClassId As String, ByVal prmAll As Boolean)
        Try
            ' Any unsaved state in the previous LIST, including AddFlg and ModFlg values and
            ' entries added by SetData, is dropped here, because the old list is replaced rather
            ' than merged.
            Me.LIST = New List(Of JD_TOKUTEN_HOJO)
            ' The DataTable is disposed when the loop ends. Every value has been copied into a
            ' JD_TOKUTEN_HOJO by then.
            Using dt As DataTable = Me.SelectData(prmClassId, prmAll)
                For Each dr As DataRow In dt.Rows
                    '----- 一行のデータをオブジェクトに格納する -----
                    Dim DATA As New JD_TOKUTEN_HOJO
                    ' Column names must match the aliases in the SELECT list of SelectData.
                    ' DataRow.Item(...).ToString gives an empty string for a database NULL, so
                    ' TeacherId, ClassId, JidoId, TangenCd and Hyoka hold "" rather than Nothing
                    ' when their column is NULL.
                    DATA.TeacherId = dr.Item("TeacherId").ToString
                    DATA.Nen = gfncNullDefInt(dr.Item("Nen").ToString)
                    DATA.ClassId = dr.Item("ClassId").ToString
                    DATA.JidoId = dr.Item("JidoId").ToString
                    ' Gaki comes from E.Gaki, the M_TANGEN row joined in SelectData. It follows
                    ' the unit's term, not anything stored in D_TOKUTEN_HOJO.
                    DATA.Gaki = gfncNullDefInt(dr.Item("Gaki").ToString)
                    DATA.SubjectCd = gfncNullDefInt(dr.Item("SubjectCd").ToString)
                    DATA.TangenCd = dr.Item("TangenCd").ToString
                    ' KantenCd loads as PKantenCd and RyoikiCd as CKantenCd.
                    DATA.PKantenCd = gfncNullDefInt(dr.Item("KantenCd").ToString)
                    DATA.CKantenCd = gfncNullDefInt(dr.Item("RyoikiCd").ToString)
                    DATA.RenNo = gfncNullDefInt(dr.Item("RenNo").ToString)

                    'UPD 2015/12/06 技能用に追加↓↓↓
                    DATA.UseTest = gfncNullDefInt(dr.Item("UseTest").ToString)
                    'UPD 2015/12/06 技能用に追加↑↑↑

                    DATA.Hyoka = dr.Item("Hyoka").ToString
                    ' Elsewhere in this class a Tokuten of -1 is treated as "no score", while an
                    ' empty Hyoka means "no mark".
                    DATA.Tokuten = gfncNullDefInt(dr.Item("Tokuten").ToString)
                    ' Loaded rows start with no add or modify flag.
                    DATA.AddFlg = 0
                    DATA.ModFlg = 0
                    '----- 一行のデータをリストに追加する -----
                    Me.LIST.Add(DATA)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '   データを取得する
    '-------------------------------------------------------------------------------
    Private Function SelectData(ByVal prmClassId As String, ByVal prmAll As Boolean) As DataTable
        Try
            ' This stays Nothing only when an exception escapes, and that exception is rethrown.
            ' Callers therefore get either the filled table or the exception.
            SelectData = Nothing
            Dim SQL As New StringBuilder

            ' SelectList reads each selected column back by name, so adding or renaming a column
            ' needs a matching change there.
            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      C.TeacherId ")
            SQL.AppendLine("     ,C.Nen ")
            SQL.AppendLine("     ,C.ClassId ")
            SQL.AppendLine("     ,F.JidoId ")
            SQL.AppendLine("     ,F.SubjectCd ")
            SQL.AppendLine("     ,E.Gaki ")
            'UPD 2015/12/06 技能用に追加↓↓↓            
            SQL.AppendLine("     ,D.UseTest")
            'UPD 2015/12/06 技能用に追加↑↑↑            
            SQL.AppendLine("     ,F.TangenCd ")
            SQL.AppendLine("     ,F.KantenCd ")
            '2016/03/03 Ins
            SQL.AppendLine("     ,F.RyoikiCd ")
            SQL.AppendLine("     ,F.RenNo ")
            SQL.AppendLine("     ,F.Hyoka ")
            SQL.AppendLine("     ,F.Tokuten ")
            SQL.AppendLine(" FROM ")
            ' B is joined through A.ClassIdJido, so the M_CLASS row C describes that class, while
            ' A.ClassId is filtered separately in the WHERE clause. A row where A.ClassId equals
            ' A.ClassIdJido is the pupil's home-class row.
            SQL.AppendLine("     D_JIDO_CLASS A ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_JIDO B ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.ClassIdJido = B.ClassId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     A.JidoId = B.JidoId ")

            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     M_CLASS C ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     B.ClassId = C.ClassId ")

            '2015/12/07 Ins for 技能  -------------------

            SQL.AppendLine(" INNER JOIN")
            ' D is matched on the class's teacher, year and grade, and E then supplies the unit's
            ' Gaki for D's subject and unit. A D_TOKUTEN_HOJO row appears only when such D and E
            ' rows exist.
            SQL.AppendLine("     M_TANGEN_HOJO D")
            SQL.AppendLine(" ON")
            SQL.AppendLine("     C.TeacherId = D.TeacherId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.Nendo = D.Nendo ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.Nen = D.Nen ")

            SQL.AppendLine(" INNER JOIN")
            SQL.AppendLine("     M_TANGEN E")
            SQL.AppendLine(" ON")
            SQL.AppendLine("     D.TeacherId = E.TeacherId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.Nendo = E.Nendo ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.Nen = E.Nen ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.SubjectCd = E.SubjectCd ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.TangenCd = E.TangenCd ")
            '2015/12/07 Ins for 技能  -------------------

            SQL.AppendLine(" INNER JOIN ")
            ' F is tied to the pupil, the year, and D's SubjectCd, TangenCd and RenNo. Score rows
            ' whose unit and RenNo have no M_TANGEN_HOJO row for this teacher, year and grade are
            ' left out.
            SQL.AppendLine("     D_TOKUTEN_HOJO F ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.JidoId = F.JidoId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.Nendo = F.Nendo ")

            '2015/12/07 Ins for 技能  -------------------
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.SubjectCd = F.SubjectCd ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.TangenCd = F.TangenCd ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.RenNo = F.RenNo ")
            '2015/12/07 Ins for 技能  -------------------

            SQL.AppendLine(" WHERE ")
            ' The always-true 0 = 0 lets every later condition begin with AND, whichever optional
            ' filters follow.
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            ' Rows are always limited to the current school year.
            SQL.AppendLine("     C.Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
            ' A class id limits rows to that class. With none and prmAll False, rows come from
            ' home classes of the current grade and teacher; with prmAll True, the whole year
            ' is loaded.
            If Not String.IsNullOrEmpty(prmClassId) Then
                SQL.AppendLine(" AND ")
                ' A given class id takes precedence over prmAll, which is consulted only when the
                ' class id is empty.
                SQL.AppendLine("     A.ClassId = " & gfncNullCnvStr(prmClassId))
            Else
                If prmAll = False Then
                    SQL.AppendLine(" AND ")
                    ' Example: with an empty prmClassId and prmAll False, a pupil listed in A
                    ' under two class ids contributes only the row whose ClassId equals
                    ' ClassIdJido.
                    SQL.AppendLine("     A.ClassId = A.ClassIdJido")
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     C.Nen = " & gfncNullCnvInt(G_Nen.ToString))
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     C.TeacherId = " & gfncNullCnvStr(G_TeacherId))
                End If
            End If

            SQL.AppendLine(" ORDER BY ")
            ' The class view sorts by subject first. The wider views sort by class and roll
            ' number first.
            If Not String.IsNullOrEmpty(prmClassId) Then
                ' The sort places each subject's entries by term, unit, RenNo and viewpoints, with
                ' MeiboNo last. FindData and SetData act on the first match, so this order decides
                ' which entry wins when several match.
                SQL.AppendLine("      F.SubjectCd ")
                SQL.AppendLine("     ,E.Gaki ")
                '2016/03/31 Ins
                SQL.AppendLine("     ,F.TangenCd ")
                SQL.AppendLine("     ,F.RenNo ")
                SQL.AppendLine("     ,F.KantenCd ")
                SQL.AppendLine("     ,F.RyoikiCd ")
                '2016/03/31 Ins
                SQL.AppendLine("     ,A.MeiboNo ")
            Else
                ' The wider loads group by Kumi and class, then MeiboNo, so each pupil's entries
                ' sit together.
                SQL.AppendLine("      C.Kumi ")
                SQL.AppendLine("     ,C.ClassId ")
                SQL.AppendLine("     ,A.MeiboNo ")
                SQL.AppendLine("     ,F.SubjectCd ")
                SQL.AppendLine("     ,E.Gaki ")
                '2016/03/31 Ins
                SQL.AppendLine("     ,F.TangenCd ")
                SQL.AppendLine("     ,F.RenNo ")
                SQL.AppendLine("     ,F.KantenCd ")
                SQL.AppendLine("     ,F.RyoikiCd ")
                '2016/03/31 Ins
            End If

            ' The assembled SQL text is run through _DB.Fill, and the resulting table becomes the
            ' return value.
            SelectData = Me._DB.Fill(SQL.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Function

    '-------------------------------------------------------------------------------
    '   データを取得する
    '-------------------------------------------------------------------------------
    Public Shared Function HasTokutenData(ByVal prmDB As clsDB, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As Boolean
        ' Shared, so it can be called without building an instance. It queries the database
        ' directly, using the caller's connection and the current G_Nendo, G_Nen and G_TeacherId
        ' values.
        HasTokutenData = False
        Try
            Dim SQL As New StringBuilder
            ' COUNT always yields one row, so the result depends only on whether the count is
            ' above 0.
            SQL.AppendLine(" SELECT COUNT(F.JidoId) AS COUNT_DATA")
            ' There is no join to M_TANGEN_HOJO or M_TANGEN here, unlike SelectData. Any
            ' D_TOKUTEN_HOJO row for the subject and unit counts, whatever its RenNo.
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     D_JIDO_CLASS A ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_JIDO B ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.ClassIdJido = B.ClassId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     A.JidoId = B.JidoId ")

            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     M_CLASS C ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     B.ClassId = C.ClassId ")

            ' The year, grade and teacher filters sit in the join condition. With inner joins
            ' they limit the rows just as a WHERE clause would.
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.Nen = " & gfncNullCnvInt(G_Nen.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.TeacherId = " & gfncNullCnvStr(G_TeacherId))

            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_TOKUTEN_HOJO F ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.JidoId = F.JidoId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.Nendo = F.Nendo ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     F.SubjectCd = " & gfncNullCnvInt(prmSubjectCd.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     F.TangenCd= " & gfncNullCnvStr(prmTangenCd))
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            ' Only home-class rows are counted, the same rule as the prmAll False branch of
            ' SelectData.
            SQL.AppendLine("     A.ClassId = A.ClassIdJido")

            Using dt As DataTable = prmDB.Fill(SQL.ToString)
                If dt.Rows.Count > 0 Then
                    ' The count is read as text and converted with CInt. A count of 3 sets the
                    ' result to True, while a count of 0 leaves the default False.
                    If Not String.IsNullOrEmpty(dt.Rows(0).Item(0).ToString) Then
                        If CInt(dt.Rows(0).Item(0).ToString) > 0 Then HasTokutenData = True
                    End If
                End If
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

#Region "GetData"
    '-------------------------------------------------------------------------------
    '   指定するList
    '-------------------------------------------------------------------------------
    Public Function FindList(ByVal prmGaki As Integer) As List(Of JD_TOKUTEN_HOJO)
        ' prmGaki still filters. Pass -1 or 9 to cover every term. Pupil, subject, unit, viewpoint
        ' and RenNo are left open.
        Try
            ' An empty string and -1 act as wildcards for the omitted filters.
            Return Me.FindList(prmGaki, String.Empty, -1, String.Empty, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    '-------------------------------------------------------------------------------
    '   指定するList
    '-------------------------------------------------------------------------------
    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String) As List(Of JD_TOKUTEN_HOJO)
        Try
            ' Fixes the pupil as well. An empty prmJidoId still means every pupil.
            Return Me.FindList(prmGaki, prmJidoId, -1, String.Empty, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    '-------------------------------------------------------------------------------
    '   指定するList
    '-------------------------------------------------------------------------------
    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As List(Of JD_TOKUTEN_HOJO)
        Try
            ' CheckConversion and both conversion methods call this with an empty pupil, which
            ' yields every pupil's entries for one term and subject.
            Return Me.FindList(prmGaki, prmJidoId, prmSubjectCd, String.Empty, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    '-------------------------------------------------------------------------------
    '   指定するList
    '-------------------------------------------------------------------------------
    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As List(Of JD_TOKUTEN_HOJO)
        Try
            ' Viewpoint -1 returns every viewpoint of the unit. GetTokutenValue relies on this
            ' before it removes the lower KantenCd values itself.
            Return Me.FindList(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    '-------------------------------------------------------------------------------
    '   指定するList
    '-------------------------------------------------------------------------------
    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmKantenCd As Integer) As List(Of JD_TOKUTEN_HOJO)
        Try
            Me._FindStructure.Gaki = prmGaki
            Me._FindStructure.JidoId = prmJidoId
            Me._FindStructure.SubjectCd = prmSubjectCd
            Me._FindStructure.TangenCd = prmTangenCd
            Me._FindStructure.KantenCd = prmKantenCd
            ' RenNo is always a wildcard here.
            Me._FindStructure.RenNo = -1
            ' FindAll returns a new List, so the several callers that remove items from the result
            ' leave LIST itself unchanged.
            Return Me.LIST.FindAll(AddressOf Me.Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    '-------------------------------------------------------------------------------
    '   指定するList
    '-------------------------------------------------------------------------------
    Public Function FindData(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmRenNo As Integer) As JD_TOKUTEN_HOJO
        Try
            ' KantenCd is a wildcard here, so the search key is term, pupil, subject, unit and
            ' RenNo.
            Me._FindStructure.Gaki = prmGaki
            Me._FindStructure.JidoId = prmJidoId
            Me._FindStructure.SubjectCd = prmSubjectCd
            Me._FindStructure.TangenCd = prmTangenCd
            Me._FindStructure.KantenCd = -1
            Me._FindStructure.RenNo = prmRenNo
            Dim LST As List(Of JD_TOKUTEN_HOJO) = Me.LIST.FindAll(AddressOf Me.Find)
            If LST.Count > 0 Then
                ' With several matches, the first in LIST order is returned. That order is the
                ' ORDER BY of SelectData for loaded rows, followed by entries appended by SetData.
                Return LST(0)
            Else
                ' No match returns a fresh object instead of Nothing. Callers detect this
                ' through an empty JidoId.
                Return New JD_TOKUTEN_HOJO
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    '-------------------------------------------------------------------------------
    '   Find関数
    '-------------------------------------------------------------------------------
    Private Function Find(ByVal x As JD_TOKUTEN_HOJO) As Boolean
        ' The predicate reads the filter from _FindStructure. Each caller must fill all six
        ' fields right before FindAll, and any other lookup on this instance overwrites them.
        Try
            '単元コード
            If x.TangenCd = Me._FindStructure.TangenCd OrElse String.IsNullOrEmpty(Me._FindStructure.TangenCd) Then
                '教科コード
                If x.SubjectCd = Me._FindStructure.SubjectCd OrElse Me._FindStructure.SubjectCd = -1 Then
                    '学期
                    If x.Gaki = Me._FindStructure.Gaki OrElse Me._FindStructure.Gaki = -1 OrElse Me._FindStructure.Gaki = 9 Then
                        ' An empty JidoId or TangenCd, and a -1 SubjectCd, RenNo or KantenCd,
                        ' match everything. Gaki matches everything at -1 or 9.
                        If (x.JidoId = Me._FindStructure.JidoId OrElse String.IsNullOrEmpty(Me._FindStructure.JidoId)) Then
                            ' FindList always sets RenNo to -1, so it matches any RenNo. FindData
                            ' and SetData pass a real RenNo.
                            If x.RenNo = Me._FindStructure.RenNo OrElse Me._FindStructure.RenNo = -1 Then
                                ' The viewpoint is checked last, and only after every other field
                                ' has matched.
                                If Me._FindStructure.KantenCd = -1 Then
                                    Return True
                                ElseIf Me._FindStructure.KantenCd = GetKanten(C_知技, 0) Then
                                    If x.KantenCd = C_知技知技 OrElse x.KantenCd = C_知技漢字 OrElse x.KantenCd = C_知技言葉 Then
                                        Return True
                                    Else
                                        Return False
                                    End If
                                Else
                                    ' Every other viewpoint comparison goes to MatchKanten, with
                                    ' the filter value first and the entry's KantenCd second.
                                    Return MatchKanten(Me._FindStructure.KantenCd, x.KantenCd)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Reached as soon as any earlier field fails to match.
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Exact match on pupil, subject and unit, with no wildcards. Only prmGaki 9 matches every
    ''' term.
    ''' </summary>
    Public Function FindListEx(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmKantenCd As Integer) As List(Of JD_TOKUTEN_HOJO)
        ' A new list is built, so callers may remove items from it without touching LIST.
        Dim ret As New List(Of JD_TOKUTEN_HOJO)
        For Each x As JD_TOKUTEN_HOJO In Me.LIST
            If x.Gaki = prmGaki OrElse prmGaki = 9 Then
            Else
                Continue For
            End If
            ' Example: an empty prmJidoId returns no entries with a non-empty JidoId, whereas
            ' FindList would return all pupils.
            If x.JidoId <> prmJidoId Then Continue For
            If x.SubjectCd <> prmSubjectCd Then Continue For
            '単元コード
            If x.TangenCd = prmTangenCd Then
            Else
                Continue For
            End If
            ' For Japanese, the viewpoint from GetKanten(11, 0) also covers the 漢字 and 言葉
            ' viewpoints. Every other case goes through MatchKanten.
            If prmSubjectCd.ToString = InputCharTypeExtend.ToID(教科コード.国語) Then
                If prmKantenCd = GetKanten(C_知技, 0) Then
                    If x.KantenCd = C_知技知技 OrElse x.KantenCd = C_知技漢字 OrElse x.KantenCd = C_知技言葉 Then
                    Else
                        Continue For
                    End If
                Else
                    ' Other viewpoints of this subject use the same MatchKanten test as every
                    ' other subject.
                    If MatchKanten(prmKantenCd, x.KantenCd) Then
                    Else
                        Continue For
                    End If
                End If
            Else
                If MatchKanten(prmKantenCd, x.KantenCd) Then
                Else
                    Continue For
                End If
            End If
            ' Results keep the order of LIST.
            ret.Add(x)
        Next
        Return ret
    End Function

    '-------------------------------------------------------------------------------
    '   データを設定する
    '-------------------------------------------------------------------------------
    Public Sub SetData(ByVal prmDAT As JD_TOKUTEN_HOJO)
        ' Term -1 makes the match ignore the term. An existing entry with the same pupil,
        ' subject, unit, viewpoint and RenNo is overwritten whatever its term.
        Me._FindStructure.Gaki = -1
        Me._FindStructure.JidoId = prmDAT.JidoId
        Me._FindStructure.SubjectCd = prmDAT.SubjectCd
        Me._FindStructure.TangenCd = prmDAT.TangenCd
        ' The passed KantenCd goes through the viewpoint rules of Find. With the value
        ' GetKanten(C_知技, 0), an entry with C_知技漢字 or C_知技言葉 can match and be overwritten.
        Me._FindStructure.KantenCd = prmDAT.KantenCd
        Me._FindStructure.RenNo = prmDAT.RenNo
        Dim LST As List(Of JD_TOKUTEN_HOJO) = Me.LIST.FindAll(AddressOf Me.Find)
        If LST.Count = 0 Then
            ' The passed object itself is stored and flagged as new, so later changes to it by
            ' the caller show up in LIST.
            prmDAT.AddFlg = 1
            Me.LIST.Add(prmDAT)
        Else
            ' Only the first match is updated when several share the key.
            LST(0).CopyProperty(prmDAT)
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '   データを更新する
    '-------------------------------------------------------------------------------
    Public Sub updateD_TOKUTEN_HOJO()
        Try
            ' Runs backwards so that RemoveAt does not shift entries that are still to be
            ' visited. An entry is removed only after its own write has run.
            For I As Integer = Me.LIST.Count - 1 To 0 Step -1
                ' An exception from any entry's write-back stops the loop. By then, entries at
                ' higher indexes have been written and any of them flagged for deletion removed.
                ' Lower indexes are untouched.
                Me.LIST(I).updateD_TOKUTEN_HOJO(Me._DB)
                If Me.LIST(I).DelFlg = 1 Then
                    Me.LIST.RemoveAt(I)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '   Delete
    '-------------------------------------------------------------------------------
    Public Sub DeleteData(ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer)
        Try

            Dim SQL As New StringBuilder

            ' Deletes directly in the database and leaves LIST untouched. The scope is the
            ' current year, subject and viewpoint, the teacher's units with that viewpoint,
            ' and pupils of the teacher's current grade in their home class.
            SQL.AppendLine(" DELETE FROM D_TOKUTEN_HOJO ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     SubjectCd = " & gfncNullCnvInt(prmSubjectCd.ToString))
            SQL.AppendLine(" AND ")
            ' The unit subquery limits the delete to units the current teacher has set up with
            ' this viewpoint for this year, grade and subject.
            SQL.AppendLine("     TangenCd IN (")
            SQL.AppendLine("         SELECT TangenCd ")
            SQL.AppendLine("         FROM ")
            SQL.AppendLine("             M_TANGEN_HOJO ")
            SQL.AppendLine("         WHERE ")
            SQL.AppendLine("             0 = 0 ")
            SQL.AppendLine("         AND ")
            SQL.AppendLine("             TeacherId = " & gfncNullCnvStr(G_TeacherId))
            SQL.AppendLine("         AND ")
            SQL.AppendLine("             Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
            SQL.AppendLine("         AND ")
            SQL.AppendLine("             Nen = " & gfncNullCnvInt(G_Nen.ToString))
            SQL.AppendLine("         AND ")
            SQL.AppendLine("             SubjectCd = " & gfncNullCnvInt(prmSubjectCd.ToString))
            SQL.AppendLine("         AND ")
            SQL.AppendLine("             KantenCd = " & gfncNullCnvInt(prmKantenCd.ToString))
            SQL.AppendLine("     )")
            SQL.AppendLine(" AND ")
            ' The viewpoint is matched exactly here. None of the widening rules of Find apply to
            ' the SQL.
            SQL.AppendLine("     KantenCd = " & gfncNullCnvInt(prmKantenCd.ToString))
            SQL.AppendLine(" AND ")
            ' The pupil subquery follows the home-class rule of SelectData, so pupils listed only
            ' in other classes keep their rows.
            SQL.AppendLine("     JidoId IN (")
            SQL.AppendLine("         SELECT A.JidoId")
            SQL.AppendLine("         FROM ")
            SQL.AppendLine("             D_JIDO_CLASS A ")
            SQL.AppendLine("         INNER JOIN ")
            SQL.AppendLine("             D_JIDO B ")
            SQL.AppendLine("         ON ")
            SQL.AppendLine("             A.ClassIdJido = B.ClassId ")
            SQL.AppendLine("         AND ")
            SQL.AppendLine("             A.JidoId = B.JidoId ")
            SQL.AppendLine("         INNER JOIN ")
            SQL.AppendLine("             M_CLASS C ")
            SQL.AppendLine("         ON ")
            SQL.AppendLine("             B.ClassId = C.ClassId ")
            SQL.AppendLine("         AND")
            SQL.AppendLine("             C.TeacherId = " & gfncNullCnvStr(G_TeacherId))
            SQL.AppendLine("         AND")
            SQL.AppendLine("             C.Nen = " & gfncNullCnvInt(G_Nen.ToString))

            SQL.AppendLine("         WHERE ")
            SQL.AppendLine("             0 = 0")
            SQL.AppendLine("         AND")
            SQL.AppendLine("             A.ClassIdJido = A.ClassId")
            SQL.AppendLine("     )")

            ' The instance has no public reload, so LIST reflects the table again only in a newly
            ' constructed instance.
            Me._DB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '   Check：データが存在するかどうか
    '-------------------------------------------------------------------------------
    Public Function CheckDataExist(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmKantenCd As Integer) As Boolean
        ' Pupil is a wildcard. True as soon as any entry in the scope has a non-empty mark.
        Dim lstData As List(Of JD_TOKUTEN_HOJO) = Me.FindList(prmGaki, String.Empty, prmSubjectCd, prmTangenCd, prmKantenCd)
        For Each JD_TOKUTEN_HOJO As JD_TOKUTEN_HOJO In lstData
            ' Example: three matching entries with Hyoka "", "" and "B" return True at the third.
            ' An empty scope returns False.
            If Not String.IsNullOrEmpty(JD_TOKUTEN_HOJO.Hyoka) Then Return True
        Next
        Return False
    End Function

    '-------------------------------------------------------------------------------
    '   評価データに対して平均計算を行う
    '-------------------------------------------------------------------------------
    Public Function GetHyokaValue(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmKantenCd As Integer, ByVal prmRenNo As Integer) As JD_RESULT

        '初期ロード時点では対象教科観点者がないにしてNothing
        If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then
            Return New JD_RESULT
        End If

        '採用を基準に％計算
        Dim ritu As TC_SAIYO = Me._CL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)

        ' Evaluates one entry found by RenNo. When NyuryokuKbn is not 1, the stored mark
        ' replaces the computed one.
        Dim JD_TOKUTEN_HOJO As JD_TOKUTEN_HOJO = Me.FindData(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, prmRenNo)

        ' FindData never returns Nothing, so this list always holds exactly one entry: either the
        ' match or a fresh JD_TOKUTEN_HOJO.
        Dim lstData As New List(Of JD_TOKUTEN_HOJO)
        lstData.Add(JD_TOKUTEN_HOJO)

        'Function GetHyokaFromList 2016/04/06****************
        Dim ret As JD_RESULT = Me.GetHyokaFromList(prmGaki, prmSubjectCd, lstData, Nothing)

        ' Example: with NyuryokuKbn 0 and a stored Hyoka of "B", ret.Hyoka is "B" even when the
        ' points would give "A". The other fields of ret still come from the computation.
        If Not (ritu.NyuryokuKbn = 1) Then
            ret.Hyoka = JD_TOKUTEN_HOJO.Hyoka
        End If
        Return ret
    End Function

    '-------------------------------------------------------------------------------
    '   評価データに対して平均計算を行う
    '-------------------------------------------------------------------------------
    Public Function GetHyokaValue(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmKantenCd As Integer) As JD_RESULT

        '初期ロード時点では対象教科観点者がないにしてNothing
        If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then Return New JD_RESULT

        ' FindListEx takes term, pupil, subject and unit literally. Only the viewpoint goes
        ' through the GetKanten or MatchKanten rules.
        Dim lstData As List(Of JD_TOKUTEN_HOJO) = Me.FindListEx(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, prmKantenCd)

        'Function GetHyokaFromList 2016/04/06****************
        Return Me.GetHyokaFromList(prmGaki, prmSubjectCd, lstData, Nothing)
    End Function

    '-------------------------------------------------------------------------------
    '   評価データに対して平均計算を行う
    '-------------------------------------------------------------------------------
    Public Function GetHyokaValue(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As JD_RESULT

        '初期ロード時点では対象教科観点者がないにしてNothing
        If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then Return New JD_RESULT

        ' The viewpoint is left open, so all of the pupil's viewpoints in the unit are pooled into
        ' one result.
        Dim lstData As List(Of JD_TOKUTEN_HOJO) = Me.FindList(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd)

        'Function GetHyokaFromList 2016/04/06****************
        Return Me.GetHyokaFromList(prmGaki, prmSubjectCd, lstData, Nothing)
    End Function

    '-------------------------------------------------------------------------------
    '   評価データに対して平均計算を行う
    '-------------------------------------------------------------------------------
    Public Function GetHyokaValue(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As JD_RESULT

        '初期ロード時点では対象教科観点者がないにしてNothing
        If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then
            Return New JD_RESULT
        End If

        Dim lstKanTokutenHojo As New List(Of JD_TOKUTEN_HOJO)
        ' kini is used only to choose units. The FindListEx lookup below uses each unit's own
        ' Gaki.
        Dim kini As Integer = prmGaki
        If prmGaki = 0 Then kini = 9
        Dim lstChikPKanten1 As New List(Of Integer)
        Dim lstChikPKanten2 As New List(Of Integer)
        Dim lstChikPKanten3 As New List(Of Integer)
        Dim retChikShiKan As JD_RESULT = Nothing
        ' With prmGaki 0 the units are picked as for term 9, and only units whose selection
        ' flag is 1 are used.
        For Each tang As TC_TANGEN In _CL.TCN.L_TC_TANGEN.PickupTangen(_CL.TCN, kini, prmSubjectCd)
            '旧都立高校の場合の処理
            If prmGaki = 0 Then
                Dim TC_SENTAKU As TC_SENTAKU_TANGEN = _CL.TCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, tang.TangenCd)
                If TC_SENTAKU.SelectFlg <> 1 Then Continue For
            End If

            ' Looked up for each unit's term, so units of different terms can differ in input mode
            ' and point values.
            Dim ritu As TC_SAIYO = Me.P_TC_SAIYO.FindData(tang.Gaki, prmSubjectCd)

            ' FindListEx needs an exact term match unless the term is 9, so each unit finds only
            ' entries stored under its own term.
            Dim lstTangenTokutenHojo As List(Of JD_TOKUTEN_HOJO) = Me.FindListEx(tang.Gaki, prmJidoId, prmSubjectCd, tang.TangenCd, prmKantenCd)
            '点数がない場合に削除
            For I As Integer = lstTangenTokutenHojo.Count - 1 To 0 Step -1
                ' Entries with no mark are removed even in score mode, because GetHyokaFromList
                ' counts only entries with a non-empty Hyoka.
                If String.IsNullOrEmpty(lstTangenTokutenHojo.Item(I).Hyoka) Then
                    lstTangenTokutenHojo.RemoveAt(I)
                End If
            Next
            '技能科目の場合、使用テストがチェックしている場合のみダミー単元の評価を使用する。
            For I As Integer = lstTangenTokutenHojo.Count - 1 To 0 Step -1
                ' Applies the RenNo 1 rule of GetHyokaFromList early. The removed entries then
                ' neither add their parent viewpoint to the term lists nor count towards the unit
                ' summary.
                If lstTangenTokutenHojo.Item(I).RenNo = 1 AndAlso lstTangenTokutenHojo.Item(I).UseTest <> clsCst.使用区分._1_はい_ Then
                    lstTangenTokutenHojo.RemoveAt(I)
                End If
            Next
            If lstTangenTokutenHojo.Count > 0 Then
                For Each tok As JD_TOKUTEN_HOJO In lstTangenTokutenHojo
                    ' These are unit terms, so with prmGaki 9 or 0 all three lists can fill.
                    Select Case tang.Gaki
                        ' Collects the distinct parent viewpoints used in each term. Terms
                        ' other than 1, 2 and 3 are not collected.
                        Case 1 : If Not lstChikPKanten1.Contains(tok.PKantenCd) Then lstChikPKanten1.Add(tok.PKantenCd)
                        Case 2 : If Not lstChikPKanten2.Contains(tok.PKantenCd) Then lstChikPKanten2.Add(tok.PKantenCd)
                        Case 3 : If Not lstChikPKanten3.Contains(tok.PKantenCd) Then lstChikPKanten3.Add(tok.PKantenCd)
                    End Select
                Next
                ' One summary entry per unit. It carries the unit's mark, or its average
                ' points when NyuryokuKbn is 1.
                Dim retKan As JD_RESULT = Me.GetHyokaFromList(tang.Gaki, prmSubjectCd, lstTangenTokutenHojo, Nothing)
                ' Holds the last unit's result. It is returned as is when exactly one unit
                ' contributed.
                retChikShiKan = retKan
                ' Only the mark or the points, KantenCd and Gaki are assigned to this summary
                ' entry. The final GetHyokaFromList judges it by those values.
                Dim JD_TOKUTEN_HOJO As New JD_TOKUTEN_HOJO
                If ritu.NyuryokuKbn <> 1 Then
                    JD_TOKUTEN_HOJO.Hyoka = retKan.Hyoka
                Else
                    JD_TOKUTEN_HOJO.Tokuten = retKan.TokutenAvg
                End If
                ' The first surviving entry's viewpoint stands for the whole unit. When no
                ' averaged array is passed, it picks the thresholds through GetPKanten.
                JD_TOKUTEN_HOJO.KantenCd = lstTangenTokutenHojo(0).KantenCd
                JD_TOKUTEN_HOJO.Gaki = tang.Gaki
                lstKanTokutenHojo.Add(JD_TOKUTEN_HOJO)
            End If
        Next
        ' Indexes 0, 1 and 2 stand for terms 1, 2 and 3, the layout that GetHyokaFromList and the
        ' private GetTestHojoboHyoka read. A slot stays Nothing when its term had no entry.
        Dim last(2) As TC_SAIYOKANTEN
        last(0) = Nothing
        last(1) = Nothing
        last(2) = Nothing
        '旧都立高校用処理（３つの学期の評価を元の学期のとみなすから平均値を求める）
        Select Case prmGaki
            ' Terms 9 and 0 ask AverageKijun for term-9 thresholds. Each slot is built from the
            ' parent viewpoints seen in one term.
            Case 9, 0
                If lstChikPKanten1.Count > 0 Then
                    last(0) = Me.P_TC_SAIYOKANTEN.AverageKijun(9, prmSubjectCd, 2, lstChikPKanten1)
                End If
                If lstChikPKanten2.Count > 0 Then
                    last(1) = Me.P_TC_SAIYOKANTEN.AverageKijun(9, prmSubjectCd, 2, lstChikPKanten2)
                End If
                If lstChikPKanten3.Count > 0 Then
                    last(2) = Me.P_TC_SAIYOKANTEN.AverageKijun(9, prmSubjectCd, 2, lstChikPKanten3)
                End If
            ' For a specific term, each slot asks AverageKijun with its own term number.
            Case Else
                If lstChikPKanten1.Count > 0 Then
                    last(0) = Me.P_TC_SAIYOKANTEN.AverageKijun(1, prmSubjectCd, 2, lstChikPKanten1)
                End If
                If lstChikPKanten2.Count > 0 Then
                    last(1) = Me.P_TC_SAIYOKANTEN.AverageKijun(2, prmSubjectCd, 2, lstChikPKanten2)
                End If
                If lstChikPKanten3.Count > 0 Then
                    last(2) = Me.P_TC_SAIYOKANTEN.AverageKijun(3, prmSubjectCd, 2, lstChikPKanten3)
                End If
        End Select
        ' A single unit in a specific term keeps that unit's own result. More units, or terms
        ' 9 and 0, are re-evaluated over the per-unit summaries using the averaged thresholds.
        If lstKanTokutenHojo.Count = 1 AndAlso prmGaki <> 9 AndAlso prmGaki <> 0 Then
            ' The averaged thresholds are attached to the single unit's result, so the private
            ' GetTestHojoboHyoka can later pick its slot.
            retChikShiKan.SAIYOKANTEN = last
            Return retChikShiKan
        Else
            'Function GetHyokaFromList 2016/04/06****************
            Return Me.GetHyokaFromList(prmGaki, prmSubjectCd, lstKanTokutenHojo, last)
        End If

    End Function

    '-------------------------------------------------------------------------------
    '   評価データに対して平均計算を行う
    '-------------------------------------------------------------------------------
    Public Function GetTokutenValue(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As JD_RESULT

        '初期ロード時点では対象教科観点者がないにしてNothing
        If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then
            Return New JD_RESULT
        End If

        ' Builds one summary entry per unit and evaluates them together. prmGaki goes to
        ' PickupTangen unchanged, without the 0-to-9 mapping of the viewpoint overload of
        ' GetHyokaValue.
        Dim lstTangenHojo As New List(Of JD_TOKUTEN_HOJO)
        For Each tang As TC_TANGEN In _CL.TCN.L_TC_TANGEN.PickupTangen(_CL.TCN, prmGaki, prmSubjectCd)
            Dim ritu As TC_SAIYO = Me.P_TC_SAIYO.FindData(tang.Gaki, prmSubjectCd)

            Dim lstTangenTokutenHojo As List(Of JD_TOKUTEN_HOJO)
            '2016/02/18 Mod*********************
            If prmSubjectCd.ToString = InputCharTypeExtend.ToID(教科コード.国語) Then
                ' For Japanese with HojoboGengo 1 and viewpoint 4, all viewpoints of the unit
                ' are fetched and those below 4 are removed.
                If ritu.HojoboGengo = 1 AndAlso prmKantenCd = 4 Then
                    '言語の知識理解・技能の場合は、知識・技能は対象外
                    lstTangenTokutenHojo = Me.FindList(prmGaki, prmJidoId, prmSubjectCd, tang.TangenCd)
                    '知識・技能は対象外
                    For I As Integer = lstTangenTokutenHojo.Count - 1 To 0 Step -1
                        ' Example: with prmKantenCd 4, entries of the unit with KantenCd 1, 2 or 3
                        ' are dropped and those with 4 or above stay, so several viewpoints may be
                        ' pooled.
                        If lstTangenTokutenHojo.Item(I).KantenCd < 4 Then
                            lstTangenTokutenHojo.RemoveAt(I)
                        End If
                    Next
                Else
                    lstTangenTokutenHojo = Me.FindList(prmGaki, prmJidoId, prmSubjectCd, tang.TangenCd, prmKantenCd)
                End If
            Else
                lstTangenTokutenHojo = Me.FindList(prmGaki, prmJidoId, prmSubjectCd, tang.TangenCd, prmKantenCd)
            End If
            '2016/02/18 Mod*********************

            '2015/10/27 点数がない場合に削除
            For I As Integer = lstTangenTokutenHojo.Count - 1 To 0 Step -1
                ' What counts as missing depends on the input mode of the unit's term: no mark
                ' when NyuryokuKbn is not 1, or Tokuten -1 when NyuryokuKbn is 1.
                If ritu.NyuryokuKbn <> 1 Then
                    If String.IsNullOrEmpty(lstTangenTokutenHojo.Item(I).Hyoka) Then
                        lstTangenTokutenHojo.RemoveAt(I)
                    End If
                Else
                    If lstTangenTokutenHojo.Item(I).Tokuten = -1 Then
                        lstTangenTokutenHojo.RemoveAt(I)
                    End If
                End If
            Next
            If lstTangenTokutenHojo.Count > 0 Then
                ' Unless prmGaki is 0, prmGaki rather than the unit's Gaki picks the thresholds
                ' inside this call.
                Dim retKan As JD_RESULT = Me.GetHyokaFromList(prmGaki, prmSubjectCd, lstTangenTokutenHojo, Nothing)

                Dim JD_TOKUTEN_HOJO As New JD_TOKUTEN_HOJO
                If ritu.NyuryokuKbn <> 1 Then
                    JD_TOKUTEN_HOJO.Hyoka = retKan.Hyoka
                Else
                    ' Unlike the other per-unit summaries, this one takes the total points
                    ' rather than the average.
                    JD_TOKUTEN_HOJO.Tokuten = retKan.Tokuten
                End If
                ' The first remaining entry's viewpoint stands for the unit in the final pass.
                JD_TOKUTEN_HOJO.KantenCd = lstTangenTokutenHojo(0).KantenCd
                JD_TOKUTEN_HOJO.Gaki = tang.Gaki
                lstTangenHojo.Add(JD_TOKUTEN_HOJO)
            End If
        Next

        'Function GetHyokaFromList 2016/04/06****************
        Return Me.GetHyokaFromList(prmGaki, prmSubjectCd, lstTangenHojo, Nothing)
    End Function

    '-------------------------------------------------------------------------------
    '   評価データに対して平均計算を行う
    '-------------------------------------------------------------------------------
    Public Function GetHyokaValue(ByVal prmTCN As TCN, ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As JD_RESULT

        '初期ロード時点では対象教科観点者がないにしてNothing
        If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then
            Return New JD_RESULT
        End If
        Dim kini As Integer = prmGaki
        If prmGaki = 0 Then kini = 9
        ' Term 0 searches all terms, and its entries are then kept only when their unit's
        ' selection flag is 1.
        Dim lstTokuten As List(Of JD_TOKUTEN_HOJO) = Me.FindList(kini, prmJidoId, prmSubjectCd, String.Empty, prmKantenCd)
        For I As Integer = lstTokuten.Count - 1 To 0 Step -1
            If prmGaki = 0 Then
                ' Selection flags come from prmTCN, not from _CL.TCN.
                Dim TC_SENTAKU As TC_SENTAKU_TANGEN = prmTCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, lstTokuten(I).TangenCd)
                If TC_SENTAKU.SelectFlg <> 1 Then lstTokuten.RemoveAt(I)
            End If
        Next
        ' Entries from all matching units, terms and RenNo values are pooled into one result.
        Dim ret As JD_RESULT = Me.GetHyokaFromList(prmGaki, prmSubjectCd, lstTokuten, Nothing)

        Return ret
    End Function

    '-------------------------------------------------------------------------------
    '   評価データに対して平均計算を行う
    '   テストの保持している単元を対象
    '-------------------------------------------------------------------------------
    Public Function GetTestHyoka(ByVal prmTCN As TCN, ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As JD_RESULT
        '初期ロード時点では対象教科観点者がないにしてNothing
        If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then Return New JD_RESULT

        Dim lstTokuten As New List(Of JD_TOKUTEN_HOJO)
        ' Only units with a use-test record count. Entries missing for the pupil are skipped
        ' through their empty JidoId.
        Dim lstTangen As List(Of TC_TANGEN) = prmTCN.L_TC_TANGEN.FindList(prmGaki, prmSubjectCd)
        For Each TANGEN As TC_TANGEN In lstTangen
            ' A Nothing result skips the unit. Otherwise the use-test record supplies the unit and
            ' RenNo for the lookup.
            Dim TANGEN_HOJO As TC_TANGEN_HOJO = prmTCN.L_TC_TANGEN_HOJO.FindUseTest(prmSubjectCd, TANGEN.TangenCd)
            If TANGEN_HOJO IsNot Nothing Then
                ' The key includes TANGEN_HOJO.RenNo, so at most one entry per unit is taken.
                Dim JD_TOKUTEN_HOJO As JD_TOKUTEN_HOJO = Me.FindData(prmGaki, prmJidoId, prmSubjectCd, TANGEN_HOJO.TangenCd, TANGEN_HOJO.RenNo)
                If Not String.IsNullOrEmpty(JD_TOKUTEN_HOJO.JidoId) Then
                    lstTokuten.Add(JD_TOKUTEN_HOJO)
                End If
            End If
        Next
        'Function GetHyokaFromList 2016/04/06****************
        Return Me.GetHyokaFromList(prmGaki, prmSubjectCd, lstTokuten, Nothing)
    End Function

    '-------------------------------------------------------------------------------
    '   評価データに対して平均計算を行う
    '-------------------------------------------------------------------------------
    Public Function GetHyokaValue(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmL_TANGEN As List(Of TC_TANGEN)) As JD_RESULT

        '初期ロード時点では対象教科観点者がないにしてNothing
        If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then Return New JD_RESULT

        ' Every entry of the pupil and subject in the term is fetched first, across all
        ' viewpoints, and then narrowed to the given units.
        Dim lstTokuten As List(Of JD_TOKUTEN_HOJO) = Me.FindList(prmGaki, prmJidoId, prmSubjectCd, String.Empty, -1)
        ' Keeps only entries whose unit appears in prmL_TANGEN. The whole unit list is scanned
        ' for every entry.
        For I As Integer = lstTokuten.Count - 1 To 0 Step -1
            Dim bl As Boolean = False
            For Each TANGEN As TC_TANGEN In prmL_TANGEN
                If lstTokuten.Item(I).TangenCd = TANGEN.TangenCd Then
                    bl = True
                End If
            Next
            If Not bl Then
                lstTokuten.RemoveAt(I)
            End If
        Next

        'Function GetHyokaFromList 2016/04/06****************
        Return Me.GetHyokaFromList(prmGaki, prmSubjectCd, lstTokuten, Nothing)
    End Function

    '-------------------------------------------------------------------------------
    '   単元テストの場合、テストレンを対象でなく、表示されている単元の点数を対象となる
    '   技能科目点数を対象で行う
    '-------------------------------------------------------------------------------
    Public Function GetHyokaValueEx(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmL_TANGEN As List(Of TC_TANGEN), ByVal prmKantenCd As Integer) As JD_RESULT

        '初期ロード時点では対象教科観点者がないにしてNothing
        If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then
            Return New JD_RESULT
        End If

        Dim lstTangenHojo As New List(Of JD_TOKUTEN_HOJO)
        ' Only units in prmL_TANGEN are visited, each looked up under its own Gaki.
        For Each tang As TC_TANGEN In prmL_TANGEN
            ' The input mode follows each unit's term and decides whether the summary carries a
            ' mark or average points.
            Dim ritu As TC_SAIYO = Me.P_TC_SAIYO.FindData(tang.Gaki, prmSubjectCd)

            ' Exact pupil, subject and unit match. Only the viewpoint uses the widening rules.
            Dim lstTangenTokutenHojo As List(Of JD_TOKUTEN_HOJO) = Me.FindListEx(tang.Gaki, prmJidoId, prmSubjectCd, tang.TangenCd, prmKantenCd)
            '2015/10/27 点数がない場合に削除
            For I As Integer = lstTangenTokutenHojo.Count - 1 To 0 Step -1
                ' Entries without a mark are removed, as GetHyokaFromList would skip them anyway.
                If String.IsNullOrEmpty(lstTangenTokutenHojo.Item(I).Hyoka) Then
                    lstTangenTokutenHojo.RemoveAt(I)
                End If
            Next
            '技能科目の場合、使用テストがチェックしている場合のみダミー単元の評価を使用する。
            For I As Integer = lstTangenTokutenHojo.Count - 1 To 0 Step -1
                If lstTangenTokutenHojo.Item(I).RenNo = 1 AndAlso lstTangenTokutenHojo.Item(I).UseTest <> clsCst.使用区分._1_はい_ Then
                    lstTangenTokutenHojo.RemoveAt(I)
                End If
            Next
            If lstTangenTokutenHojo.Count > 0 Then
                ' Per-unit summaries use prmGaki, and the final evaluation always uses term 9
                ' thresholds.
                Dim retKan As JD_RESULT = Me.GetHyokaFromList(prmGaki, prmSubjectCd, lstTangenTokutenHojo, Nothing)

                Dim JD_TOKUTEN_HOJO As New JD_TOKUTEN_HOJO
                ' NyuryokuKbn 1 stores the unit's TokutenAvg, so a unit scored 3 and 2 contributes
                ' 2.
                If ritu.NyuryokuKbn <> 1 Then
                    JD_TOKUTEN_HOJO.Hyoka = retKan.Hyoka
                Else
                    JD_TOKUTEN_HOJO.Tokuten = retKan.TokutenAvg
                End If
                JD_TOKUTEN_HOJO.KantenCd = lstTangenTokutenHojo(0).KantenCd
                JD_TOKUTEN_HOJO.Gaki = tang.Gaki
                lstTangenHojo.Add(JD_TOKUTEN_HOJO)
            End If
        Next

        'Function GetHyokaFromList 2016/04/06****************
        Return Me.GetHyokaFromList(9, prmSubjectCd, lstTangenHojo, Nothing)
    End Function

    '-------------------------------------------------------------------------------
    '   評価データに対して平均計算を行う
    '   担当観点・評価を対象
    '-------------------------------------------------------------------------------
    Public Function GetHyokaValue(ByVal prmCL_INFO As CL_INFO, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As JD_RESULT

        ' All pupils are searched, then entries from other classes are removed.
        Dim lstTokuten As List(Of JD_TOKUTEN_HOJO) = Me.FindList(prmGaki, String.Empty, prmSubjectCd, String.Empty, prmKantenCd)
        For I As Integer = lstTokuten.Count - 1 To 0 Step -1
            ' Each entry's ClassId is C.ClassId from SelectData, which equals the A.ClassIdJido of
            ' its row.
            If lstTokuten.Item(I).ClassId <> prmCL_INFO.ClassId Then
                lstTokuten.RemoveAt(I)
            Else
            End If
        Next

        'Function GetHyokaFromList 2016/04/06****************
        Return Me.GetHyokaFromList(prmGaki, prmSubjectCd, lstTokuten, Nothing)
    End Function

    '-------------------------------------------------------------------------------
    '   リストに対して、平均値・割合を求める。
    '-------------------------------------------------------------------------------
    Private Function GetHyokaFromList(ByVal prmGaki As Integer, _
                                      ByVal prmSubjectCd As Integer, _
                                      ByVal prmL_JD_TOKUTEN_HOJO As List(Of JD_TOKUTEN_HOJO), _
                                      Optional ByVal prmSAIYOKANTEN() As TC_SAIYOKANTEN = Nothing) As JD_RESULT

        '初期ロード時点では対象教科観点者がないにしてNothing
        If Not (Me._CL Is Nothing) Then
            If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then
                Return New JD_RESULT
            End If
        End If

        ' ABC評価
        Dim lngTokutenHojo As Integer = 0
        Dim intHaitenHojo As Integer = 0
        Dim KijunA As Decimal = 0
        Dim KijunB As Decimal = 0
        Dim DATACNT As Integer = 0

        For Each JD_TOKUTEN_HOJO As JD_TOKUTEN_HOJO In prmL_JD_TOKUTEN_HOJO
            ' An entry with RenNo 1 counts only when its unit has UseTest 1. Every other RenNo
            ' always counts.
            If JD_TOKUTEN_HOJO.RenNo <> 1 OrElse JD_TOKUTEN_HOJO.UseTest = clsCst.使用区分._1_はい_ Then
            Else
                Continue For
            End If

            ' KanA, KanB and KanC come from the entry's own Gaki, while the thresholds below may
            ' follow prmGaki.
            Dim ritu As TC_SAIYO = Me.P_TC_SAIYO.FindData(JD_TOKUTEN_HOJO.Gaki, prmSubjectCd)

            ' Only entries with a non-empty mark are counted. A mark other than A, B or C
            ' earns no points but still raises Haiten, the thresholds and DATACNT, so it
            ' lowers the result.
            If Not String.IsNullOrEmpty(JD_TOKUTEN_HOJO.Hyoka) Then
                ' Example: with KanA 3, KanB 2 and KanC 1, marks "A" and "C" add 3 + 1 = 4 points
                ' against a Haiten of 6.
                Select Case JD_TOKUTEN_HOJO.Hyoka
                    Case "A" : lngTokutenHojo += ritu.KanA
                    Case "B" : lngTokutenHojo += ritu.KanB
                    Case "C" : lngTokutenHojo += ritu.KanC
                End Select

                Dim intGaki As Integer = JD_TOKUTEN_HOJO.Gaki
                ' With prmGaki 0 each entry's own term picks its thresholds. Any other prmGaki
                ' overrides the entry's term.
                If prmGaki <> 0 Then intGaki = prmGaki
                Dim SAIYOKANTEN As TC_SAIYOKANTEN
                ' A supplied array is indexed by the entry's term: term 1 uses index 0, term 2
                ' uses index 1, and every other term uses index 2.
                If Not (prmSAIYOKANTEN Is Nothing) Then
                    '通知表2・3のDB更新時
                    Select Case JD_TOKUTEN_HOJO.Gaki
                        Case 1 : SAIYOKANTEN = prmSAIYOKANTEN(0)
                        Case 2 : SAIYOKANTEN = prmSAIYOKANTEN(1)
                        Case Else : SAIYOKANTEN = prmSAIYOKANTEN(2)
                    End Select
                Else
                    ' Without an array, the lookup uses intGaki and the parent viewpoint that
                    ' GetPKanten returns for the entry's KantenCd.
                    SAIYOKANTEN = Me.P_TC_SAIYOKANTEN.FindData(intGaki, prmSubjectCd, 2, GetPKanten(JD_TOKUTEN_HOJO.KantenCd))
                End If
                ' Thresholds are weighted by KanA, the points an A mark earns, so each counted
                ' entry adds its full possible points times the rate. Example: two entries
                ' with KanA 3, RitsuA 80 and RitsuB 50 give KijunA 4.8 and KijunB 3.0.
                KijunA += CDec((ritu.KanA * SAIYOKANTEN.RitsuA) / 100)
                KijunB += CDec((ritu.KanA * SAIYOKANTEN.RitsuB) / 100)
                intHaitenHojo += ritu.KanA

                ' Counts entries that carry a mark, whether or not that mark earned points.
                DATACNT += 1
            End If
        Next

        Dim ret As New JD_RESULT
        ' No entry carried a mark, so ExistKanten is False and all other result fields keep
        ' their defaults. This also keeps the division below from running with Haiten 0.
        If DATACNT = 0 Then
            ret.ExistKanten = False
            Return ret
        End If

        ret.ExistKanten = True

        ' Tokuten is the sum of earned points, not an average.
        ret.Tokuten = lngTokutenHojo
        ret.Haiten = intHaitenHojo
        ' Both thresholds round up, so 4.8 becomes 5 and 3.0 stays 3. A total of exactly 5 out
        ' of a Haiten of 6 is then still an A.
        ret.KijunA = CInt(ToRoundUp(CDbl(KijunA), 0))
        ret.KijunB = CInt(ToRoundUp(CDbl(KijunB), 0))
        ' Achievement rate in percent from points over possible points. Example: 5 * 100 / 6
        ' gives 83.33, and BaseTotatuRitu below keeps 83.
        ret.BaseTotatuRituEx = CDec((lngTokutenHojo * 100) / intHaitenHojo)
        ret.BaseTotatuRitu = CInt(ToRoundDown(CDbl(ret.BaseTotatuRituEx), 0))
        ' Average points per counted entry, rounded down. Example: 5 / 2 gives 2.
        ret.TokutenAvg = CInt(ToRoundDown(lngTokutenHojo / DATACNT, 0))
        ' This is Nothing unless an array was passed in. The private GetTestHojoboHyoka reads it
        ' to pick thresholds.
        ret.SAIYOKANTEN = prmSAIYOKANTEN
        ' Example: 4 points with KijunA 5 and KijunB 3 give "B", and 2 points give "C".
        If lngTokutenHojo >= ret.KijunA Then
            ret.Hyoka = "A"
        ElseIf lngTokutenHojo >= ret.KijunB Then
            ret.Hyoka = "B"
        Else
            ret.Hyoka = "C"
        End If
        Return ret
    End Function

    '-------------------------------------------------------------------------------
    '   リストに対して、平均値・割合を求める。
    '-------------------------------------------------------------------------------
    Private Function GetHyokaFromList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer, ByVal lstTokuten As List(Of Object)) As JD_RESULT
        ' Reads _CL without a Nothing check, unlike the List-based overload.
        If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then
            Return New JD_RESULT
        End If

        Dim BASEA As Decimal = 0
        Dim Zentai As Integer = 0
        Dim BaseRituA As Decimal = 0
        Dim BaseRituB As Decimal = 0
        Dim existData As Boolean = False
        ' Each item is a raw score converted with CDec. Each one adds 100 possible points and
        ' one copy of the A and B rates.
        For Each Obj As Object In lstTokuten
            ' Each item must convert with CDec. A value that cannot convert raises an exception
            ' that ends the evaluation.
            Dim Tokuten As Decimal = CDec(Obj)
            BASEA += Tokuten
            ' The lookup arguments do not change inside the loop, so every item adds the same
            ' rates.
            Dim saiyokanten As TC_SAIYOKANTEN = Me.P_TC_SAIYOKANTEN.FindData(prmGaki, prmSubjectCd, 2, prmKantenCd)
            BaseRituA += (saiyokanten.RitsuA)
            BaseRituB += (saiyokanten.RitsuB)
            Zentai += 100
            existData = True
        Next
        Dim ret As New JD_RESULT
        ' An empty input list yields ExistKanten False and keeps the division below from running.
        If Not existData Then
            ret.ExistKanten = False
            Return ret
        End If

        ret.ExistKanten = True
        ' The total is rounded down: 70.5 and 89.4 sum to 159.9 and give 159.
        ret.Tokuten = CInt(ToRoundDown(CDbl(BASEA), 0))
        ret.Haiten = Zentai
        ' CInt on a Decimal rounds halves to even. Example: scores 70 and 90 with RitsuA 80
        ' and RitsuB 50 give Tokuten 160, Haiten 200, KijunA 160 and KijunB 100, which is an
        ' A.
        ret.KijunA = CInt(BaseRituA)
        ret.KijunB = CInt(BaseRituB)
        ' Uses the unrounded total: 160 * 100 / 200 gives 80.
        ret.BaseTotatuRituEx = ((BASEA * 100) / Zentai)
        ret.BaseTotatuRitu = CInt(ToRoundDown(CDbl(ret.BaseTotatuRituEx), 0))
        If ret.Tokuten >= ret.KijunA Then
            ret.Hyoka = "A"
        ElseIf ret.Tokuten >= ret.KijunB Then
            ret.Hyoka = "B"
        Else
            ret.Hyoka = "C"
        End If
        Return ret
    End Function

    '-------------------------------------------------------------------------------
    '   算定結果・求めた加重平均を評価に反映する
    '-------------------------------------------------------------------------------
    '2016/01/28 Add for 算定結果より（テスト分の%±5を採用）
    Public Function GetTestHojoboHyoka(ByVal prmGaki As Integer, _
                                       ByVal prmJidoId As String, _
                                       ByVal prmSubjectCd As Integer, _
                                       ByVal prmTangenCd As String, _
                                       ByVal prmKantenCd As Integer) _
                                      As String

        Dim jdTestResult As JD_RESULT
        Dim jdHojoboResult As JD_RESULT

        '初期ロード時点では対象教科観点者がないにしてNothing
        If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then
            Return String.Empty
        End If

        ' Test-side result for one unit and viewpoint, taken from L_JD_TANGEN_KANTEN.
        jdTestResult = Me._CL.L_JD_TANGEN_KANTEN.GetKantenInfo(_CL, prmJidoId, prmGaki, prmSubjectCd, prmTangenCd, prmKantenCd)
        ' Score-book side through the five-argument GetHyokaValue, which uses FindListEx with
        ' exact term and unit.
        jdHojoboResult = Me.GetHyokaValue(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, prmKantenCd)

        ' Both results go to the private overload, which picks the final mark.
        Return GetTestHojoboHyoka(prmGaki, prmSubjectCd, prmKantenCd, jdTestResult, jdHojoboResult)
    End Function

    Public Function GetTestHojoboHyoka(ByVal prmGaki As Integer, _
                                       ByVal prmJidoId As String, _
                                       ByVal prmSubjectCd As Integer, _
                                       ByVal prmKantenCd As Integer) _
                                      As String

        Dim jdTestResult As JD_RESULT
        Dim jdHojoboResult As JD_RESULT

        '初期ロード時点では対象教科観点者がないにしてNothing
        If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then
            Return String.Empty
        End If

        ' Viewpoint level across units. The score-book side comes from the term-summary
        ' GetHyokaValue.
        jdTestResult = Me._CL.L_JD_TANGEN_KANTEN.PickupKanten(_CL, prmJidoId, prmGaki, prmSubjectCd, prmKantenCd, False)
        jdHojoboResult = Me.GetHyokaValue(prmGaki, prmJidoId, prmSubjectCd, prmKantenCd)

        Return GetTestHojoboHyoka(prmGaki, prmSubjectCd, prmKantenCd, jdTestResult, jdHojoboResult)
    End Function

    Public Function GetTestHojoboHyoka(ByVal prmGaki As Integer, _
                                       ByVal prmJidoId As String, _
                                       ByVal prmSubjectCd As Integer, _
                                       ByVal prmL_TANGEN As List(Of TC_TANGEN)) _
                                      As String

        Dim jdTestResult As JD_RESULT
        Dim jdHojoboResult As JD_RESULT

        '初期ロード時点では対象教科観点者がないにしてNothing
        If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then
            Return String.Empty
        End If

        ' Subject-level merge. Viewpoint -1 is passed on to the threshold lookup.
        jdTestResult = Me._CL.L_JD_TANGEN_KANTEN.TotalSubject(_CL, prmJidoId, prmGaki, prmSubjectCd, prmL_TANGEN)
        ' Score-book side limited to the units in prmL_TANGEN, with all their viewpoints pooled.
        jdHojoboResult = Me.GetHyokaValue(prmGaki, prmJidoId, prmSubjectCd, prmL_TANGEN)

        Return GetTestHojoboHyoka(prmGaki, prmSubjectCd, -1, jdTestResult, jdHojoboResult)
    End Function

    ''' <summary>
    ''' Merges a test result with the score-book result into one A/B/C mark. The score-book part
    ''' is rescaled to a points share set by the HojoOmomi to TestOmomi weighting.
    ''' </summary>
    Private Function GetTestHojoboHyoka(ByVal prmGaki As Integer, _
                                        ByVal prmSubjectCd As Integer, _
                                        ByVal prmKantenCd As Integer, _
                                        ByVal JD_RESULT_TEST As JD_RESULT, _
                                        ByVal JD_RESULT_HOJO As JD_RESULT _
                                        ) _
                                       As String

        Dim kijun_a As Integer
        Dim kijun_b As Integer
        Dim hojobo_haiten As Integer
        Dim test_tokutenAvg As Integer
        Dim ritu As TC_SAIYO
        Dim saiyoKanten As TC_SAIYOKANTEN

        '初期ロード時点では対象教科観点者がないにしてNothing
        If Not _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) Then
            Return String.Empty
        End If

        ' 判定不能（保留）の場合
        If JD_RESULT_TEST.Tokuten = -1 Then
            Return JD_RESULT_HOJO.Hyoka
        End If

        ' 判定不能（保留）の場合
        If JD_RESULT_HOJO.Tokuten = -1 Then
            Return JD_RESULT_TEST.Hyoka
        End If

        ritu = Me._CL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)

        ' Thresholds carried on the score-book result take precedence. Term 1 uses index 0,
        ' term 2 uses index 1, and every other term uses index 2.
        If JD_RESULT_HOJO.SAIYOKANTEN IsNot Nothing Then
            Select Case prmGaki
                Case 1 : saiyoKanten = JD_RESULT_HOJO.SAIYOKANTEN(0)
                Case 2 : saiyoKanten = JD_RESULT_HOJO.SAIYOKANTEN(1)
                Case Else : saiyoKanten = JD_RESULT_HOJO.SAIYOKANTEN(2)
            End Select
        Else
            ' Without a carried array, thresholds come from _CL.TCN for prmGaki and the parent
            ' viewpoint that GetPKanten returns for prmKantenCd.
            saiyoKanten = Me._CL.TCN.L_TC_SAIYOKANTEN.FindData(prmGaki, prmSubjectCd, 2, GetPKanten(prmKantenCd))
        End If

        ' Testなしの場合、ホジョボーの標準点を元に配点を算式により求める。（例）国語漢字
        If saiyoKanten.TestOmomi = 0 Then
            ' With no test weight, the score-book keeps its own possible points, and no test
            ' values are added later.
            hojobo_haiten = JD_RESULT_HOJO.Haiten
        Else
            ' Score-book possible points in proportion to the test's possible points. Example:
            ' HojoOmomi 1, TestOmomi 3 and a test HaitenEx of 300 give 100.
            hojobo_haiten = CInt(ToRoundDown(CDbl((saiyoKanten.HojoOmomi * JD_RESULT_TEST.HaitenEx) / saiyoKanten.TestOmomi), 0))
        End If

        '--------------------------------------------------------------------------------
        '   求められた新しい配点でホジョボーの生点数を求める
        '-------------------------------------------------------------------------------
        test_tokutenAvg = CInt(ToRoundDown((JD_RESULT_HOJO.Tokuten * hojobo_haiten) / JD_RESULT_HOJO.Haiten, 0))

        'テストの配点から採用の判定を決める
        kijun_a = CInt(ToRoundUp((hojobo_haiten * saiyoKanten.RitsuA) / 100, 0))
        kijun_b = CInt(ToRoundUp((hojobo_haiten * saiyoKanten.RitsuB) / 100, 0))

        ' テストありの場合、テストの点数と基準を加算する
        If saiyoKanten.TestOmomi <> 0 Then
            ' Example: 83 + TokutenEx 240 = 323 against 80 + KijunAEx 240 = 320 gives "A".
            test_tokutenAvg += JD_RESULT_TEST.TokutenEx
            kijun_a += JD_RESULT_TEST.KijunAEx
            kijun_b += JD_RESULT_TEST.KijunBEx
        End If

        Dim ret As String = String.Empty
        If test_tokutenAvg >= kijun_a Then
            ret = "A"
        ElseIf test_tokutenAvg >= kijun_b Then
            ret = "B"
        Else
            ret = "C"
        End If

        Return ret
    End Function

    Public Function CheckConversion(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As Boolean

        Dim bl_hyoka As Boolean
        Dim bl_tokuten As Boolean

        Dim lstData As List(Of JD_TOKUTEN_HOJO) = Me.FindList(prmGaki, String.Empty, prmSubjectCd)
        ' An empty scope never asks for conversion. True only when entries exist but none
        ' carry the kind of value the input mode expects: marks, or scores when NyuryokuKbn is
        ' 1.
        If lstData.Count = 0 Then Return False

        ' Input mode from _CL.TCN for prmGaki, so this method needs _CL.
        Dim TC_SAIYO As TC_SAIYO = _CL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)
        bl_hyoka = False
        bl_tokuten = False
        ' Scans every entry and never stops early. Both flags can end up True.
        For Each JD_TOKUTEN_HOJO As JD_TOKUTEN_HOJO In lstData
            If Not String.IsNullOrEmpty(JD_TOKUTEN_HOJO.Hyoka) Then
                bl_hyoka = True
            End If
            If JD_TOKUTEN_HOJO.Tokuten <> -1 Then
                bl_tokuten = True
            End If
        Next

        Dim ret As Boolean = False
        ' Example: NyuryokuKbn 1 with every Tokuten -1 but marks present returns True. NyuryokuKbn
        ' 0 with at least one mark returns False.
        If (TC_SAIYO.NyuryokuKbn <> 1 AndAlso Not bl_hyoka) OrElse (TC_SAIYO.NyuryokuKbn = 1 AndAlso Not bl_tokuten) Then
            ret = True
        End If

        Return ret
    End Function

    Public Sub ConvertHyokaToTokuten(ByVal prmGaki As Integer, _
                                     ByVal prmSubjectCd As Integer)
        ' Point values come from the TC_SAIYO for prmGaki, whatever each entry's own term.
        Dim TC_SAIYO As TC_SAIYO = Me.P_TC_SAIYO.FindData(prmGaki, prmSubjectCd)
        Dim lstData As List(Of JD_TOKUTEN_HOJO) = Me.FindList(prmGaki, String.Empty, prmSubjectCd)

        ' Only in-memory entries change. Marks other than A, B or C leave Tokuten as it was.
        For Each JD_TOKUTEN_HOJO As JD_TOKUTEN_HOJO In lstData
            Select Case JD_TOKUTEN_HOJO.Hyoka
                ' Example: "B" with KanB 2 sets Tokuten to 2.
                Case "A" : JD_TOKUTEN_HOJO.Tokuten = TC_SAIYO.KanA
                Case "B" : JD_TOKUTEN_HOJO.Tokuten = TC_SAIYO.KanB
                Case "C" : JD_TOKUTEN_HOJO.Tokuten = TC_SAIYO.KanC
            End Select
        Next
    End Sub

    Public Sub ConvertTokutenToHyoka(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer)
        Dim TC_SAIYO As TC_SAIYO = Me.P_TC_SAIYO.FindData(prmGaki, prmSubjectCd)
        Dim lstData As List(Of JD_TOKUTEN_HOJO) = Me.FindList(prmGaki, String.Empty, prmSubjectCd)
        Dim gokakuA As Integer
        Dim gokakuB As Integer

        For Each JD_TOKUTEN_HOJO As JD_TOKUTEN_HOJO In lstData
            ' Entries with Tokuten -1 keep their mark.
            If JD_TOKUTEN_HOJO.Tokuten <> -1 Then
                ' Thresholds depend on each entry's parent viewpoint, so entries of one term may
                ' be judged against different rates.
                Dim saiyo As TC_SAIYOKANTEN = Me.P_TC_SAIYOKANTEN.FindData(prmGaki, prmSubjectCd, 2, GetPKanten(JD_TOKUTEN_HOJO.KantenCd))
                ' Thresholds are taken from the full score and rounded up. Example: Manten 10
                ' with RitsuA 80 and RitsuB 55 gives 8 and 6.
                gokakuA = CInt(ToRoundUp(TC_SAIYO.Manten * saiyo.RitsuA / 100, 0))
                gokakuB = CInt(ToRoundUp(TC_SAIYO.Manten * saiyo.RitsuB / 100, 0))
                ' Example: thresholds 8 and 6 turn a Tokuten of 7 into "B" and a Tokuten of 9 into
                ' "A".
                If JD_TOKUTEN_HOJO.Tokuten >= gokakuA Then
                    JD_TOKUTEN_HOJO.Hyoka = "A"
                ElseIf JD_TOKUTEN_HOJO.Tokuten >= gokakuB Then
                    JD_TOKUTEN_HOJO.Hyoka = "B"
                Else
                    JD_TOKUTEN_HOJO.Hyoka = "C"
                End If
            End If
        Next
    End Sub

End Class
