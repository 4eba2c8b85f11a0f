' Loads one teacher's weekly lesson plan for the current school year from M_SYUUAN (per class or
' per teacher) or M_SYUUAN_JIDO (per student) into LIST, with one entry per plan/actual kind, date
' and period, each holding its subject modules. After loading or any change that moves entries,
' _YoteiDic and _JissiDic must be rebuilt from LIST by date (UpdateYojituMap), because the count
' routines walk those maps, not LIST. Editing methods change entries in memory; nothing reaches
' the database until Save or insertUpdateM_SYUUAN runs. Searches share the single _FindStructure
' filter, so one search must finish before the next begins.
Imports System.Xml.Serialization
Imports System.Text
Imports ComLib
Imports ComLib.DB
Imports ComShare
Imports ComShare.clsUtil
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal
Imports ComClass.LIST_JD_SYUUAN.Enum週案種別

''' <summary>
''' Dates are kept as yyyyMMdd text throughout, so plain string comparison (&lt;, &gt;, &lt;=)
''' orders them chronologically; any date passed in must use the same format.
''' </summary>
Public Class LIST_JD_SYUUAN

    ''' <summary>
    ''' Each alias shares a value with one of the three base kinds, so comparing against 先生単位 also
    ''' matches 職員, 専科 and the rest; only the three base values change table, columns or filters.
    ''' </summary>
    Public Enum Enum週案種別
        クラス単位 = 0
        児童単位 = 1
        先生単位 = 2

        '呼び出し側が使う名前（同じ値）
        クラス = クラス単位
        クラス指定 = クラス単位
        クラス週案 = クラス単位
        _0_授業週案 = クラス単位
        全学級で１つ = クラス単位
        児童 = 児童単位
        児童毎 = 児童単位
        個人週案 = 児童単位
        自動 = 児童単位
        自動化指定 = 児童単位
        個人 = 先生単位
        学年指定 = 先生単位
        全校週案 = 先生単位
        専科 = 先生単位
        職員 = 先生単位
    End Enum

    ''' <summary>
    ''' Filter read by Find; -1 for YojitsuKbn or Time means any value and an empty datDate means
    ''' any date.
    ''' </summary>
    Private Structure FindStructure
        Dim YojitsuKbn As Integer
        Dim datDate As String
        Dim Time As Integer
    End Structure

    ''' <summary>
    ''' Holds at most one entry per (YojitsuKbn, datDate, intTime) after SelectList; the several
    ''' database rows for one slot become that entry's Modules.
    ''' </summary>
    Public Property LIST As List(Of JD_SYUUAN) = Nothing

#Region "欠点対応"

    ''' <summary>
    ''' Kept for callers; inserts take the teacher from G_TeacherId rather than from this field.
    ''' </summary>
    Public _TeacherId As String
    Public _SyuuanType As Enum週案種別
    ''' <summary>
    ''' ClassId for class plans, JidoId for student plans, and a single space for teacher plans;
    ''' insertUpdateM_SYUUAN writes it into ClassId or JidoId of every row.
    ''' </summary>
    Public _Option As String
    ''' <summary>
    ''' Keyed by yyyyMMdd so keys iterate in date order; _YoteiDic holds YojitsuKbn 0 entries and
    ''' _JissiDic every other kind, each list being the same objects as in LIST.
    ''' </summary>
    Public _YoteiDic As New SortedDictionary(Of String, List(Of JD_SYUUAN))
    Public _JissiDic As New SortedDictionary(Of String, List(Of JD_SYUUAN))

#End Region

    ''' <summary>
    ''' Connection given to the constructor and used by SelectData, insertUpdateM_SYUUAN and the
    ''' class plan load in SetDefaultJidoSyuuan.
    ''' </summary>
    Private _DB As clsDB = Nothing
    ''' <summary>
    ''' Instance state shared by FindList, FindData and SetData: each sets all three fields and only
    ''' then calls FindAll with Find.
    ''' </summary>
    Private _FindStructure As New FindStructure

    ''' <summary>
    ''' Loads at once, so a new instance already holds LIST and both date maps for the given teacher
    ''' and kind in G_Nendo.
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmType As Enum週案種別, Optional ByVal prmOption As String = "")

        Try

            _DB = prmDB

            _TeacherId = prmTeacherId
            _SyuuanType = prmType
            _Option = prmOption
            ' Teacher plans have no class or student filter; the space becomes the ClassId written
            ' on every row saved later.
            If prmType = Enum週案種別.先生単位 Then
                _Option = " "
            End If
            ' Passes _Option, not prmOption, so the teacher case queries with the space value.
            SelectList(prmTeacherId, prmType, _Option)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds LIST and both maps from the database; rows arrive ordered by date, period and
    ''' SubRenNo, so modules join their entry in saved order.
    ''' </summary>
    Public Sub SelectList(ByVal prmTeacherId As String, ByVal prmType As Enum週案種別, Optional ByVal prmOption As String = "")

        Try

            ' A new list is assigned, so any list a caller got from LIST earlier keeps the old
            ' entries.
            Me.LIST = New List(Of JD_SYUUAN)

#Region "欠点対応"

            ' Cleared here and refilled row by row below, since the maps must name the same
            ' objects as the new LIST.
            _YoteiDic.Clear()
            _JissiDic.Clear()

#End Region

            Using DT As DataTable = SelectData(prmTeacherId, prmType, prmOption)
                Dim DAT As JD_SYUUAN
                For Each R As DataRow In DT.Rows
                    DAT = New JD_SYUUAN
                    DAT.TeacherId = R("TeacherId").ToString
                    DAT.Nendo = gfncNullDefInt(R("Nendo").ToString)

#Region "★クラス単位週案　児童単位週案　対応"
                    ' Must match the column chosen in SelectData; class and teacher plans read
                    ' ClassId, student plans JidoId.
                    If prmType <> Enum週案種別.児童単位 Then
                        DAT.ClassId = R("ClassId").ToString
                    Else
                        DAT.JidoId = R("JidoId").ToString
                    End If
#End Region

                    ' Stored as returned by the query, which the rest of the class treats as
                    ' yyyyMMdd text.
                    DAT.datDate = R("Date").ToString
                    DAT.intTime = gfncNullDefInt(R("Time").ToString)
                    DAT.YojitsuKbn = gfncNullDefInt(R("YojitsuKbn").ToString)

                    DAT.Comment = R("Comment").ToString
                    DAT.Holiday = gfncNullDefInt(R("Holiday").ToString)

                    ' Rows share a slot when kind, date and period match; FindSyuuan scans LIST
                    ' linearly, so loading n rows takes up to n² comparisons.
                    Dim DAT_SYU As JD_SYUUAN
                    DAT_SYU = FindSyuuan(DAT.YojitsuKbn, DAT.datDate, DAT.intTime)
                    If DAT_SYU Is Nothing Then
                        Me.LIST.Add(DAT)
                        ' Kind 0 goes to the plan map, every other value to the actual map, as
                        ' UpdateYojituMap does.
                        If DAT.YojitsuKbn = 0 Then
                            Dim ListYODeic As List(Of JD_SYUUAN) = Nothing
                            If Not _YoteiDic.ContainsKey(DAT.datDate) Then
                                ListYODeic = New List(Of JD_SYUUAN)
                                ListYODeic.Add(DAT)
                                _YoteiDic.Add(DAT.datDate, ListYODeic)
                            Else
                                ListYODeic = _YoteiDic(DAT.datDate)
                                ListYODeic.Add(DAT)
                            End If
                        Else
                            Dim ListJIDic As List(Of JD_SYUUAN) = Nothing
                            If Not _JissiDic.ContainsKey(DAT.datDate) Then
                                ListJIDic = New List(Of JD_SYUUAN)
                                ListJIDic.Add(DAT)
                                _JissiDic.Add(DAT.datDate, ListJIDic)
                            Else
                                ListJIDic = _JissiDic(DAT.datDate)
                                ListJIDic.Add(DAT)
                            End If
                        End If
                    Else
                        ' Second and later rows of a slot add their module to the first entry;
                        ' their TeacherId, Comment and Holiday are dropped.
                        DAT = DAT_SYU
                    End If


                    Dim DAT_MDL As New JD_MODULE
                    DAT_MDL.SubjectCd = gfncNullDefInt(R("SubjectCd").ToString)
                    DAT_MDL.SubjectSeqNo = gfncNullDefInt(R("SubjectSeqNo").ToString)
                    ' TangenCd is saved as code and BunkatuNo joined by a comma, as
                    ' insertUpdateM_SYUUAN writes it; for example "A1,2" gives TangenCd "A1" and
                    ' BunkatuNo 2, while a value without a comma leaves BunkatuNo unset.
                    Dim TMP() = R("TangenCd").ToString.Split(",")
                    DAT_MDL.TangenCd = TMP(0)
                    If TMP.Length = 2 Then
                        DAT_MDL.BunkatuNo = CInt(TMP(1))
                    End If

                    DAT_MDL.TangenNm = R("TangenNm").ToString
                    DAT_MDL.Minutes = gfncNullDefDec(R("Minutes").ToString)
                    DAT_MDL.Kaisuu = gfncNullDefInt(R("Kaisuu").ToString)
                    DAT_MDL.Comment = R("Comment").ToString
                    ' A row with SubjectCd 0 and no comment is the placeholder
                    ' insertUpdateM_SYUUAN writes for a slot without modules, so the slot comes
                    ' back with an empty Modules list; a placeholder that carries a slot comment
                    ' comes back as one module with SubjectCd 0.
                    Dim P As Integer = If(DAT_MDL.SubjectCd = 0 AndAlso String.IsNullOrEmpty(DAT_MDL.Comment), 0, 1)
                    If P Then
                        DAT.Modules.Add(DAT_MDL)
                    End If
                Next
            End Using

#Region "欠点対応"
            手入力単元時数回数()
#End Region

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first LIST entry with the given kind, date and period, or Nothing; used only
    ''' while loading to merge rows.
    ''' </summary>
    Private Function FindSyuuan(ByVal intYojitu As Integer, ByVal strDate As String, ByVal intTime As Integer) As JD_SYUUAN

        For Each DAT As JD_SYUUAN In Me.LIST
            If DAT.YojitsuKbn = intYojitu AndAlso DAT.datDate = strDate AndAlso DAT.intTime = intTime Then
                Return DAT
            End If
        Next

        Return Nothing

    End Function

#Region "SelectData"
    ''' <summary>
    ''' Builds the SELECT for one teacher in G_Nendo; values are inlined as text through
    ''' gfncNullCnvStr and gfncNullCnvInt.
    ''' </summary>
    Private Function SelectData(ByVal prmTeacherId As String, ByVal prmType As Enum週案種別, Optional ByVal prmOption As String = "") As DataTable

        Try

            Dim RET As DataTable = Nothing
            Dim SB As New StringBuilder

            SB.AppendLine(" SELECT ")
            SB.AppendLine("      TeacherId ")
            SB.AppendLine("      ,Nendo ")

#Region "★クラス単位週案　児童単位週案　対応"
            ' Same switch as the table choice below: student plans live in M_SYUUAN_JIDO keyed by
            ' JidoId.
            If prmType <> Enum週案種別.児童単位 Then
                SB.AppendLine("      ,ClassId ")
            Else
                SB.AppendLine("      ,JidoId ")
            End If

#End Region

            SB.AppendLine("      ,Date")
            SB.AppendLine("      ,Time ")
            SB.AppendLine("      ,YojitsuKbn ")
            SB.AppendLine("      ,SubjectCd ")
            SB.AppendLine("      ,SubjectSeqNo ")
            SB.AppendLine("      ,TangenCd")
            SB.AppendLine("      ,TangenNm")
            SB.AppendLine("      ,Minutes ")
            SB.AppendLine("      ,Kaisuu ")
            SB.AppendLine("      ,Comment")
            SB.AppendLine("      ,Holiday")
            SB.AppendLine(" FROM ")

#Region "★クラス単位週案　児童単位週案　対応"
            If prmType <> Enum週案種別.児童単位 Then
                SB.AppendLine("     M_SYUUAN ")
            Else
                SB.AppendLine("     M_SYUUAN_JIDO ")
            End If
#End Region

            SB.AppendLine(" WHERE ")
            ' The constant condition lets every real condition start with AND.
            SB.AppendLine("     0 = 0 ")
            SB.AppendLine(" AND ")
            SB.AppendLine("     TeacherId = " & gfncNullCnvStr(prmTeacherId))
            SB.AppendLine(" AND ")
            SB.AppendLine("     Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
            ' Teacher plans (value 2 and its aliases) get no ClassId or JidoId filter and so load
            ' every class row of the teacher for the year.
            Select Case prmType
                Case Enum週案種別.クラス単位
                    SB.AppendLine(" AND ")
                    SB.AppendLine(" ClassId = " & gfncNullCnvStr(prmOption))
                Case Enum週案種別.児童単位
                    SB.AppendLine(" AND ")
                    SB.AppendLine(" JidoId = " & gfncNullCnvStr(prmOption))
            End Select


#Region "★クラス単位週案　児童単位週案　対応"
            ' Date, Time and SubRenNo order keeps a slot's rows together and in module order,
            ' which SelectList relies on when it merges them.
            If prmType <> Enum週案種別.児童単位 Then
                SB.AppendLine(" ORDER BY ")
                SB.AppendLine("      ClassId ")
                SB.AppendLine("     ,Date ")
                SB.AppendLine("     ,Time ")
                SB.AppendLine("     ,SubRenNo")
            Else
                SB.AppendLine(" ORDER BY ")
                SB.AppendLine("      Date ")
                SB.AppendLine("     ,Time ")
                SB.AppendLine("     ,SubRenNo")
            End If
#End Region

            RET = _DB.Fill(SB.ToString)
            Return RET

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Returns every entry of one kind on one date, in LIST order; Time -1 turns off the period
    ''' test.
    ''' </summary>
    Public Function FindList(ByVal prmYojitsuKbn As Integer, ByVal prmDate As String) As List(Of JD_SYUUAN)

        Try
            _FindStructure.YojitsuKbn = prmYojitsuKbn
            _FindStructure.datDate = prmDate
            _FindStructure.Time = -1
            Return Me.LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the first matching entry, or a new empty JD_SYUUAN that is not in LIST; callers
    ''' detect that case by its empty datDate and must add it to LIST themselves for changes to
    ''' persist.
    ''' </summary>
    Public Function FindData(ByVal prmYojitsuKbn As Integer, ByVal prmDate As String, ByVal prmTime As Integer) As JD_SYUUAN

        Try
            _FindStructure.YojitsuKbn = prmYojitsuKbn
            _FindStructure.datDate = prmDate
            _FindStructure.Time = prmTime
            Dim L = Me.LIST.FindAll(AddressOf Find)
            If L.Count = 0 Then
                Return New JD_SYUUAN
            End If
            Return L(0)

        Catch ex As Exception
            Throw
        End Try


    End Function

    ''' <summary>
    ''' Predicate for List.FindAll; a field fails the entry only when it differs from the filter and
    ''' the filter is not its wildcard.
    ''' </summary>
    Private Function Find(ByVal x As JD_SYUUAN) As Boolean

        Try

            If (x.YojitsuKbn <> _FindStructure.YojitsuKbn AndAlso _FindStructure.YojitsuKbn <> -1) _
            OrElse (x.datDate <> _FindStructure.datDate AndAlso _FindStructure.datDate <> String.Empty) _
            OrElse (x.intTime <> _FindStructure.Time AndAlso _FindStructure.Time <> -1) Then Return False
            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns entries of one kind having at least one module whose SubjectSeqNo is in the list;
    ''' each entry appears once however many of its modules match.
    ''' </summary>
    Public Function FindListSubjectSeqNo(ByVal prmYojitsuKbn As Integer, ByVal lstSubjectSeqNo As List(Of Integer)) As List(Of JD_SYUUAN)

        Dim RET As New List(Of JD_SYUUAN)

        For Each DAT As JD_SYUUAN In Me.LIST
            If DAT.YojitsuKbn = prmYojitsuKbn Then
                Dim B As Boolean = False
                For Each DATMDL As JD_MODULE In DAT.Modules
                    If lstSubjectSeqNo.Contains(DATMDL.SubjectSeqNo) Then
                        B = True
                        Exit For
                    End If
                Next
                If B Then
                    RET.Add(DAT)
                End If
            End If

        Next

        Return RET
    End Function

    ''' <summary>
    ''' Replaces the first entry with the same kind, date and period, or appends when none exists,
    ''' keeping one entry per slot; the maps are not touched here.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As JD_SYUUAN)

        _FindStructure.YojitsuKbn = prmDAT.YojitsuKbn
        _FindStructure.datDate = prmDAT.datDate
        _FindStructure.Time = prmDAT.intTime
        Dim L = Me.LIST.FindAll(AddressOf Find)

        If L.Count = 0 Then
            Me.LIST.Add(prmDAT)
        Else
            Me.LIST(Me.LIST.IndexOf(L(0))) = prmDAT
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds one week of one kind from a timetable: every entry in the week is first marked for
    ''' deletion, then each slot the timetable uses is found or created and unmarked, so slots no
    ''' longer in the timetable are deleted at the next Save.
    ''' </summary>
    Public Sub PasteJikanwari(ByVal prmTCN As ComTeacher.TCN, ByVal prmCL As CL, ByVal prmNAM As JD_JIKANWARI_NAME, ByVal strMonday As String, ByVal prmYojitsuKbn As Integer)
        '----------------------------------------------------------------------------
        '   機能    時間割をクリア後設定
        '
        '   返り値  なし 
        '   機能
        '   備考    PasteSyuanの代わり
        '----------------------------------------------------------------------------
        Dim DTT1 As DateTime = clsUtil.StringToDate(strMonday, "yyyyMMdd")
        ' The week spans strMonday through the sixth day after it, inclusive.
        Dim DTT2 As DateTime = DTT1.AddDays(6.0)
        'クリア後、 先生予定にクリックで（日付、コマ）、その週の授業をセットする

        For N As Integer = Me.LIST.Count - 1 To 0 Step -1
            ' Walks backward over LIST, though only flags are set here and nothing is removed.
            If Me.LIST(N).datDate >= DTT1.ToString("yyyyMMdd") AndAlso Me.LIST(N).datDate <= DTT2.ToString("yyyyMMdd") AndAlso Me.LIST(N).YojitsuKbn = prmYojitsuKbn Then
                Me.LIST(N).DelFlag = True
            End If
        Next

        Dim LCOMA As List(Of JD_JIKANWARI_KOMA)
        Dim LDMY As List(Of JD_JIKANWARI)

#Region "★クラス単位週案　児童単位週案　日課への貼付"
        ' A student plan pasting a class timetable reads the timetable from the C_ lists; every
        ' other pairing reads the L_ lists.
        If _SyuuanType = Enum週案種別.児童単位 AndAlso prmNAM.SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.クラス単位 Then
            LCOMA = prmCL.C_JD_JIKANWARI_KOMA.FindList(prmNAM.RenNo)
            LDMY = prmCL.C_JD_JIKANWARI.FindList(prmNAM)
        Else
            LCOMA = prmCL.L_JD_JIKANWARI_KOMA.FindList(prmNAM.RenNo)
            LDMY = prmCL.L_JD_JIKANWARI.FindList(prmNAM)
        End If
#End Region

        Dim MONDAY As New DateTime
        MONDAY = DTT1
        For WKDAY = 1 To 7

            ' Holiday status comes from the teacher schedule for each day; KyujitsuFlg 1 marks the
            ' day as a holiday.
            Dim TCYT As ComTeacher.TC_YOTEI = G_TC.L_TC_YOTEI.FindData(MONDAY.ToString("yyyyMMdd"))
            Dim B週案有り As Boolean = False
            'てんだやすみも含めて貼り付ける
            If Not String.IsNullOrEmpty(TCYT.TeacherId) AndAlso TCYT.KyujitsuFlg = 1 Then
                B週案有り = True
            End If

            ' Only periods with UseFlg set get a slot; a new slot takes its Holiday flag from the
            ' day, while an existing slot keeps its own.
            For Each KOMA As JD_JIKANWARI_KOMA In LCOMA
                If KOMA.UseFlg = 0 Then Continue For
                Dim DAT_SYU As JD_SYUUAN = Me.FindData(prmYojitsuKbn, MONDAY.ToString("yyyyMMdd"), KOMA.Time)
                If String.IsNullOrEmpty(DAT_SYU.datDate) Then
                    DAT_SYU.TeacherId = G_TeacherId
                    DAT_SYU.Nendo = G_Nendo
                    DAT_SYU.YojitsuKbn = prmYojitsuKbn
                    DAT_SYU.datDate = MONDAY.ToString("yyyyMMdd")
                    DAT_SYU.intTime = KOMA.Time
                    If B週案有り Then
                        DAT_SYU.Holiday = 1
                    Else
                        DAT_SYU.Holiday = 0
                    End If

                    LIST.Add(DAT_SYU)
                End If
                ' Clears the mark set above, so this slot survives Save even if it existed before.
                DAT_SYU.DelFlag = False

            Next

            MONDAY = MONDAY.AddDays(1)
        Next

        ' New entries were added to LIST, so the maps and hand-entered counts are rebuilt before
        ' modules are copied in.
        UpdateYojituMap() '欠点対応

        For Each DMY As JD_JIKANWARI In LDMY

            ' Weekday 1 is the Monday itself; for example Weekday 3 with a Monday start gives the
            ' Wednesday two days later.
            Dim D As DateTime = DTT1.AddDays(DMY.Weekday - 1)
            Dim SYUUAN As JD_SYUUAN = Me.FindData(prmYojitsuKbn, D.ToString("yyyyMMdd"), DMY.Time)
            SYUUAN.Modules.Clear()

            ' Holiday slots and dates outside the teacher's period weeks keep the emptied module
            ' list; others get copies of the timetable modules with Kaisuu 0 and no unit code.
            If SYUUAN.Holiday = 0 And Not prmTCN.L_TC_PERIOD_WEEK.Is期間外(D.ToString("yyyyMMdd")) Then
                For Each MDL As JD_MODULE In DMY.Modules
                    Dim JIKANWARI_MDL As New JD_MODULE
                    JIKANWARI_MDL.SubjectCd = MDL.SubjectCd
                    JIKANWARI_MDL.SubjectSeqNo = MDL.SubjectSeqNo
                    JIKANWARI_MDL.Minutes = MDL.Minutes
                    JIKANWARI_MDL.Kaisuu = 0
                    JIKANWARI_MDL.TangenCd = String.Empty
                    SYUUAN.Modules.Add(JIKANWARI_MDL)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Empties comment and modules of every entry of one kind on the chosen days; with no flags all
    ''' seven days are cleared, otherwise at least seven flags are needed, the first one standing
    ''' for strMonday.
    ''' </summary>
    Public Sub Clear(ByVal strMonday As String, ByVal prmYojitsuKbn As Integer, ByVal ParamArray prmFlag() As Boolean)

        Dim D As DateTime = clsUtil.StringToDate(strMonday, "yyyyMMdd")
        For W = 1 To 7
            'クリアする曜日を指定された場合
            If prmFlag.Length = 0 OrElse prmFlag(W - 1) Then
                For Each DAT As JD_SYUUAN In FindList(prmYojitsuKbn, D.ToString("yyyyMMdd"))
                    DAT.Comment = String.Empty 'コメントのクリア
                    DAT.Modules.Clear()        '単元配列行のクリア
                Next
            End If
            D = D.AddDays(1)
        Next

    End Sub

    ''' <summary>
    ''' Drops modules whose SubjectSeqNo is 1 or more but no longer found for grade G_Nen; modules
    ''' numbered below 1 stay.
    ''' </summary>
    Public Sub Cleanup(ByVal LST As LIST_JD_MSUBJECT)

        For Each DAT As JD_SYUUAN In Me.LIST
            If DAT.Modules.Count = 0 Then Continue For
            ' Runs from the end so RemoveAt does not shift modules not yet checked.
            For N As Integer = DAT.Modules.Count - 1 To 0 Step -1
                Dim MDL As JD_MODULE = DAT.Modules(N)
                If MDL.SubjectSeqNo < 1 Then
                    Continue For
                End If
                ' A missing subject is recognised by the returned record having SubjectSeqNo below
                ' 1.
                Dim MSBJ As JD_MSUBJECT = LST.FindDataEx(G_Nen, MDL.SubjectSeqNo)
                If MSBJ.SubjectSeqNo < 1 Then
                    DAT.Modules.RemoveAt(N)
                End If
            Next

            ' An entry left with no modules by this pass loses its comment too; entries that
            ' started empty were skipped and keep theirs.
            If DAT.Modules.Count = 0 Then
                DAT.Comment = String.Empty
            End If
        Next

    End Sub

    ''' <summary>
    ''' Deletes the teacher's rows for G_Nendo from both plan tables at once, optionally limited to
    ''' an inclusive date range.
    ''' </summary>
    Public Shared Sub deleteM_SYUUAN_GakkiUpd(ByVal prmDB As clsDB, ByVal prmTeacherId As String, Optional ByVal prmDateFrom As String = "", Optional ByVal prmDateTo As String = "")

        Try

            Dim STBL() As String = New String() {"M_SYUUAN", "M_SYUUAN_JIDO"}

            For Each S As String In STBL

                Dim SB As New StringBuilder
                SB.AppendLine(" DELETE FROM " & S)
                SB.AppendLine(" WHERE ")
                SB.AppendLine("     0 = 0 ")
                SB.AppendLine(" AND ")
                SB.AppendLine("     TeacherId = " & gfncNullCnvStr(prmTeacherId))
                SB.AppendLine(" AND ")
                SB.AppendLine("     Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
                If prmDateFrom <> "" Then
                    SB.AppendLine(" AND ")
                    ' For a database other than CE, slashes are stripped from the bounds so they
                    ' compare against the yyyyMMdd text held in Date.
                    If prmDB.IsCE Then
                        SB.AppendLine("     Date >= " & gfncNullCnvStr(prmDateFrom))
                    Else
                        SB.AppendLine("     Date >= " & gfncNullCnvStr(prmDateFrom.Replace("/", "")))
                    End If
                End If
                If prmDateTo <> "" Then
                    SB.AppendLine(" AND ")
                    If prmDB.IsCE Then
                        SB.AppendLine("     Date <= " & gfncNullCnvStr(prmDateTo))
                    Else
                        SB.AppendLine("     Date <= " & gfncNullCnvStr(prmDateTo.Replace("/", "")))
                    End If
                End If

                prmDB.Execute(SB.ToString, False)
            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes every entry except those with DummyFlag 1; each write deletes the slot's rows first,
    ''' so calling Save twice gives the same rows.
    ''' </summary>
    Public Sub Save()

        For Each DAT As JD_SYUUAN In Me.LIST
            If DAT.DummyFlag = 1 Then Continue For
            insertUpdateM_SYUUAN(DAT)

        Next

    End Sub

    ''' <summary>
    ''' Replaces the stored rows of one slot: deletes by teacher, year, class or student, date,
    ''' period and kind, then inserts either one placeholder row or one row per module numbered by
    ''' SubRenNo from 1.
    ''' </summary>
    Public Sub insertUpdateM_SYUUAN(ByVal prmDAT As JD_SYUUAN)

#Region "★クラス単位週案　児童単位週案　対応"
        ' The entry's TeacherId, Nendo and ClassId or JidoId are overwritten from globals and
        ' _Option before writing, so the in-memory entry changes too.
        If _SyuuanType <> Enum週案種別.児童単位 Then
            prmDAT.TeacherId = G_TeacherId
            prmDAT.Nendo = G_Nendo
            prmDAT.ClassId = _Option
#End Region

            Dim SB As New StringBuilderEx
            With SB
                .AppendLine("    TeacherId = {0}", prmDAT.TeacherId)
                .AppendLine("AND Nendo = {0}", G_Nendo)
                .AppendLine("AND ClassId = {0}", _Option)
                .AppendLine("AND Date = {0}", prmDAT.datDate)
                .AppendLine("AND Time = {0}", prmDAT.intTime)
                .AppendLine("AND YojitsuKbn = {0}", prmDAT.YojitsuKbn)
            End With
            ' The delete runs even for slots marked DelFlag, which is how PasteJikanwari removes
            ' slots.
            Me._DB.Execute("DELETE FROM M_SYUUAN WHERE " & SB.ToString, False)

            If prmDAT.DelFlag Then Exit Sub

            ' A slot without modules still gets one row with SubjectCd 0 so its comment and
            ' holiday flag survive; SelectList reads that row back without adding a module.
            If prmDAT.Modules.Count = 0 Then
                Dim SS As New SqlSupporter
                With SS
                    .Add("TeacherId", prmDAT.TeacherId, SqlSupporter.Enum種類.通常)
                    .Add("Nendo", prmDAT.Nendo, SqlSupporter.Enum種類.通常)
                    .Add("ClassId", _Option, SqlSupporter.Enum種類.通常)
                    .Add("Date", prmDAT.datDate, SqlSupporter.Enum種類.通常)
                    .Add("Time", prmDAT.intTime, SqlSupporter.Enum種類.通常)
                    .Add("YojitsuKbn", prmDAT.YojitsuKbn, SqlSupporter.Enum種類.通常)
                    .Add("SubRenNo", 1, SqlSupporter.Enum種類.通常)
                    .Add("SubjectCd", 0, SqlSupporter.Enum種類.通常)
                    .Add("SubjectSeqNo", 0, SqlSupporter.Enum種類.通常)
                    .Add("TangenCd", String.Empty, SqlSupporter.Enum種類.通常)
                    .Add("Minutes", 0, SqlSupporter.Enum種類.通常)
                    .Add("Kaisuu", 0, SqlSupporter.Enum種類.通常)
                    .Add("Comment", prmDAT.Comment, SqlSupporter.Enum種類.通常)
                    .Add("Holiday", prmDAT.Holiday, SqlSupporter.Enum種類.通常)

                End With
                Me._DB.Execute(SS.InsertSql("M_SYUUAN"), False)

            Else
                ' SubRenNo numbers the modules 1, 2, 3 in list order, which is the order
                ' SelectData reads them back.
                Dim intMDLNO As Integer = 1
                For Each DAT_MDL As JD_MODULE In prmDAT.Modules

                    ' Modules with no subject and no comment are not written and do not use up a
                    ' SubRenNo, so numbers stay gapless; if every module is skipped the slot has
                    ' no rows at all.
                    If DAT_MDL.SubjectSeqNo < 1 AndAlso String.IsNullOrEmpty(DAT_MDL.Comment) Then Continue For
                    Dim SS As New SqlSupporter
                    With SS
                        .Add("TeacherId", prmDAT.TeacherId, SqlSupporter.Enum種類.通常)
                        .Add("Nendo", prmDAT.Nendo, SqlSupporter.Enum種類.通常)
                        .Add("ClassId", _Option, SqlSupporter.Enum種類.通常)
                        .Add("Date", prmDAT.datDate, SqlSupporter.Enum種類.通常)
                        .Add("Time", prmDAT.intTime, SqlSupporter.Enum種類.通常)
                        .Add("YojitsuKbn", prmDAT.YojitsuKbn, SqlSupporter.Enum種類.通常)
                        .Add("SubRenNo", intMDLNO, SqlSupporter.Enum種類.通常)
                        .Add("SubjectCd", DAT_MDL.SubjectCd, SqlSupporter.Enum種類.通常)
                        .Add("SubjectSeqNo", DAT_MDL.SubjectSeqNo, SqlSupporter.Enum種類.通常)
                        ' Joined with a comma so SelectList can split code and BunkatuNo back
                        ' apart.
                        .Add("TangenCd", DAT_MDL.TangenCd & "," & DAT_MDL.BunkatuNo.ToString, SqlSupporter.Enum種類.通常)
                        .Add("TangenNm", DAT_MDL.TangenNm, SqlSupporter.Enum種類.通常)
                        .Add("Minutes", DAT_MDL.Minutes, SqlSupporter.Enum種類.通常)
                        .Add("Kaisuu", DAT_MDL.Kaisuu, SqlSupporter.Enum種類.通常)
                        .Add("Comment", DAT_MDL.Comment, SqlSupporter.Enum種類.通常)
                        .Add("Holiday", prmDAT.Holiday, SqlSupporter.Enum種類.通常)

                    End With
                    Me._DB.Execute(SS.InsertSql("M_SYUUAN"), False)

                    intMDLNO += 1
                Next
            End If

        Else

#Region "★クラス単位週案　児童単位週案　対応"
            ' Student plan branch: same delete and insert sequence against M_SYUUAN_JIDO, keyed by
            ' JidoId instead of ClassId.
            prmDAT.TeacherId = G_TeacherId
            prmDAT.Nendo = G_Nendo
            prmDAT.JidoId = _Option
#End Region
            Dim SB As New StringBuilderEx
            With SB
                .AppendLine("    TeacherId = {0}", prmDAT.TeacherId)
                .AppendLine("AND Nendo = {0}", G_Nendo)
                .AppendLine("AND JidoId = {0}", _Option)
                .AppendLine("AND Date = {0}", prmDAT.datDate)
                .AppendLine("AND Time = {0}", prmDAT.intTime)
                .AppendLine("AND YojitsuKbn = {0}", prmDAT.YojitsuKbn)
            End With
            Me._DB.Execute("DELETE FROM M_SYUUAN_JIDO WHERE " & SB.ToString, False)

            If prmDAT.DelFlag Then Exit Sub

            If prmDAT.Modules.Count = 0 Then

                Dim SS As New SqlSupporter
                With SS
                    .Add("TeacherId", prmDAT.TeacherId, SqlSupporter.Enum種類.通常)
                    .Add("Nendo", prmDAT.Nendo, SqlSupporter.Enum種類.通常)
                    .Add("JidoId", _Option, SqlSupporter.Enum種類.通常)
                    .Add("Date", prmDAT.datDate, SqlSupporter.Enum種類.通常)
                    .Add("Time", prmDAT.intTime, SqlSupporter.Enum種類.通常)
                    .Add("YojitsuKbn", prmDAT.YojitsuKbn, SqlSupporter.Enum種類.通常)
                    .Add("SubRenNo", 1, SqlSupporter.Enum種類.通常)
                    .Add("SubjectCd", 0, SqlSupporter.Enum種類.通常)
                    .Add("SubjectSeqNo", 0, SqlSupporter.Enum種類.通常)
                    .Add("TangenCd", String.Empty, SqlSupporter.Enum種類.通常)
                    .Add("Minutes", 0, SqlSupporter.Enum種類.通常)
                    .Add("Kaisuu", 0, SqlSupporter.Enum種類.通常)
                    .Add("Comment", prmDAT.Comment, SqlSupporter.Enum種類.通常)
                    .Add("Holiday", prmDAT.Holiday, SqlSupporter.Enum種類.通常)
                End With
                Me._DB.Execute(SS.InsertSql("M_SYUUAN_JIDO"), False)
            Else
                Dim intMDLNO As Integer = 1
                ' Unlike the class branch, every module is written here, including ones without
                ' subject or comment.
                For Each DAT_MDL As JD_MODULE In prmDAT.Modules

                    Dim SS As New SqlSupporter
                    With SS
                        .Add("TeacherId", prmDAT.TeacherId, SqlSupporter.Enum種類.通常)
                        .Add("Nendo", prmDAT.Nendo, SqlSupporter.Enum種類.通常)
                        .Add("JidoId", _Option, SqlSupporter.Enum種類.通常)
                        .Add("Date", prmDAT.datDate, SqlSupporter.Enum種類.通常)
                        .Add("Time", prmDAT.intTime, SqlSupporter.Enum種類.通常)
                        .Add("YojitsuKbn", prmDAT.YojitsuKbn, SqlSupporter.Enum種類.通常)
                        .Add("SubRenNo", intMDLNO, SqlSupporter.Enum種類.通常)
                        .Add("SubjectCd", DAT_MDL.SubjectCd, SqlSupporter.Enum種類.通常)
                        .Add("SubjectSeqNo", DAT_MDL.SubjectSeqNo, SqlSupporter.Enum種類.通常)
                        .Add("TangenCd", DAT_MDL.TangenCd & "," & DAT_MDL.BunkatuNo.ToString, SqlSupporter.Enum種類.通常)
                        .Add("TangenNm", DAT_MDL.TangenNm, SqlSupporter.Enum種類.通常)
                        .Add("Minutes", DAT_MDL.Minutes, SqlSupporter.Enum種類.通常)
                        .Add("Kaisuu", DAT_MDL.Kaisuu, SqlSupporter.Enum種類.通常)
                        .Add("Comment", DAT_MDL.Comment, SqlSupporter.Enum種類.通常)
                        .Add("Holiday", prmDAT.Holiday, SqlSupporter.Enum種類.通常)
                    End With

                    Me._DB.Execute(SS.InsertSql("M_SYUUAN_JIDO"), False)

                    intMDLNO += 1
                Next
            End If

        End If
    End Sub

#Region "SetDefaultJidoSyuuan"
    ''' <summary>
    ''' Seeds an empty student plan from the class plan for a date range; returns False without
    ''' change when LIST already has any entry between prmFrom and prmTo inclusive.
    ''' </summary>
    Public Function SetDefaultJidoSyuuan(ByVal prmClassId As String, ByVal prmJidoId As String, ByVal prmFrom As String, ByVal prmTo As String) As Boolean

        For Each Syuu As JD_SYUUAN In Me.LIST
            If Syuu.datDate < prmFrom OrElse Syuu.datDate > prmTo Then Continue For
            Return False
        Next

        ' Loads the class plan from the database through a second instance; its entries in range
        ' are moved into this LIST with the student id set and modules emptied, keeping kind,
        ' date, period, comment and holiday.
        Dim clsListCls As New LIST_JD_SYUUAN(_DB, G_TeacherId, Enum週案種別.クラス単位, prmClassId)
        For Each Syuu As JD_SYUUAN In clsListCls.LIST
            If Syuu.datDate < prmFrom OrElse Syuu.datDate > prmTo Then Continue For

            Syuu.JidoId = prmJidoId
            Syuu.Modules.Clear()
            Me.LIST.Add(Syuu)

        Next
        Return True

    End Function
#End Region

#Region "GetJisuu(コンボボックス時数)"
    ''' <summary>
    ''' Sums Minutes of one subject's modules over entries of one kind; holiday slots are skipped
    ''' and an empty bound leaves that side open. For example two matching modules of 45 each in
    ''' range give 90.
    ''' </summary>
    Public Function GetJisuu(ByVal prmCL As CL, ByVal intYojitsuKbn As Integer, ByVal intSubjectSeqNo As Integer, ByVal strFrom As String, ByVal strTo As String) As Decimal
        Dim RET As Decimal = 0

        For Each D As JD_SYUUAN In Me.LIST
            If D.Holiday = 1 Then Continue For
            If String.IsNullOrEmpty(strFrom) = False AndAlso D.datDate < strFrom Then Continue For
            If String.IsNullOrEmpty(strTo) = False AndAlso D.datDate > strTo Then Continue For
            If D.YojitsuKbn <> intYojitsuKbn Then Continue For
            For Each MDL As JD_MODULE In D.Modules
                If MDL.SubjectSeqNo <> intSubjectSeqNo Then Continue For
                RET += MDL.Minutes
            Next
        Next
        Return RET

    End Function
#End Region

#Region "GetJisuuEx(時数)"
    ''' <summary>
    ''' Sums Minutes for one kind within the optional date range, skipping holiday slots; KMK
    ''' selects which modules count.
    ''' </summary>
    Public Function GetJisuuEx(ByVal prmCL As CL, ByVal intYojitsuKbn As Integer, ByVal KMK As JD_MSUBJECT, ByVal strFrom As String, ByVal strTo As String) As Decimal

        Dim RET As Decimal = 0

        For Each JDS As JD_SYUUAN In Me.LIST

            If JDS.Holiday = 1 Then Continue For
            If String.IsNullOrEmpty(strFrom) = False AndAlso JDS.datDate < strFrom Then Continue For
            If String.IsNullOrEmpty(strTo) = False AndAlso JDS.datDate > strTo Then Continue For
            If JDS.YojitsuKbn <> intYojitsuKbn Then Continue For

            If Not KMK Is Nothing Then 'ｂ１選択時

                ' A subject with sub-subjects counts only modules whose subject's ParentSeqNo is
                ' KMK, so modules booked on the parent itself add nothing.
                If KMK.GetSubKamokuCount > 0 Then
                    '子科目をクリックされた場合（子科目のみ集計）
                    For Each JDM As JD_MODULE In JDS.Modules
                        If JDM.SubjectSeqNo = 0 Then Continue For
                        Dim JDMS As JD_MSUBJECT = prmCL.L_JD_MSUBJECT.FindData(JDM.SubjectSeqNo)
                        If KMK.SubjectSeqNo <> JDMS.ParentSeqNo Then Continue For

                        RET += JDM.Minutes

                    Next
                Else
                    '科目か子科目をクリックされた場合
                    For Each JDM As JD_MODULE In JDS.Modules
                        If JDM.SubjectSeqNo <> KMK.SubjectSeqNo Then Continue For

                        RET += JDM.Minutes

                    Next
                End If
            Else 'b2選択時

                ' With no subject chosen every module with a nonzero SubjectSeqNo counts.
                For Each JDM As JD_MODULE In JDS.Modules
                    If JDM.SubjectSeqNo = 0 Then Continue For

                    RET += JDM.Minutes
                Next

            End If


        Next

        Return RET

    End Function
#End Region

    ''' <summary>
    ''' Renumbers every module from one subject number to another in memory only.
    ''' </summary>
    Public Sub ExchangeSubjectSeqNo(ByVal oldSubjectSeqNo As Integer, ByVal newSubjectSeqNo As Integer)
        For Each DAT As JD_SYUUAN In Me.LIST
            For Each mdl In DAT.Modules
                If mdl.SubjectSeqNo = oldSubjectSeqNo Then
                    mdl.SubjectSeqNo = newSubjectSeqNo
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Each module is looked up once by its current number, so mappings do not chain: with 1→2 and
    ''' 2→3 a module numbered 1 ends at 2, not 3.
    ''' </summary>
    Public Sub ExchangeSubjectSeqNo(ByVal dic As Dictionary(Of Integer, Integer))
        For Each DAT As JD_SYUUAN In Me.LIST
            For Each mdl In DAT.Modules
                If dic.ContainsKey(mdl.SubjectSeqNo) Then
                    mdl.SubjectSeqNo = dic.Item(mdl.SubjectSeqNo)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Maps modules to the subject numbers of the master for grade prmNen, matching by subject code
    ''' and name; modules with no match keep their number.
    ''' </summary>
    Public Sub ExchangeSubjectSeqNo(ByVal prmCL As CL, ByVal prmNen As Integer)
        Dim L_M_SYUUAN As List(Of JD_SYUUAN) = Me.LIST

        For Each SYUUAN As JD_SYUUAN In L_M_SYUUAN                'M_SYUUAN : SYUUAN

            For Each MODULE1 As JD_MODULE In SYUUAN.Modules                     'JD_MODULE : MODULE1
                Dim C_JD_MSUBJECT1 As JD_MSUBJECT = prmCL.L_JD_MSUBJECT.FindData(MODULE1.SubjectSeqNo)
                ' The subject is known to the class list when the lookup returns the same number;
                ' then only a subject with sub-subjects is remapped, to the master child whose
                ' code and name equal the subject's own.
                If C_JD_MSUBJECT1.SubjectSeqNo = MODULE1.SubjectSeqNo Then
                    'ユーザー追加科目＝科目フラグ１（または子科目）の場合
                    If C_JD_MSUBJECT1.GetSubKamokuCount > 0 Then
                        For Each C_JD_MSUBJECT2 As JD_MSUBJECT In C_JD_MSUBJECT1.SubKamoku          'JD_MSUBJECT : C_JD_MSUBJECT2
                            If C_JD_MSUBJECT1.SubjectCd = C_JD_MSUBJECT2.SubjectCd AndAlso C_JD_MSUBJECT1.SubjectNm = C_JD_MSUBJECT2.SubjectNm Then

                                Dim C_JD_MSUBJECT_MASTER As JD_MSUBJECT_MASTER = prmCL.L_JD_MSUBJECT_MASTER.FindData(prmNen, JD_MSUBJECT_MASTER.科目区分.子科目, C_JD_MSUBJECT2.SubjectCd, C_JD_MSUBJECT2.SubjectNm)
                                MODULE1.SubjectSeqNo = C_JD_MSUBJECT_MASTER.SubjectSeqNo
                                Exit For

                            End If
                        Next
                    End If

                Else


                    'ユーザー追加科目！＝科目フラグ１の場合（科目レベルでは等しいのマスタから検索）
                    Dim C_JD_MSUBJECT_MASTER As JD_MSUBJECT_MASTER = prmCL.L_JD_MSUBJECT_MASTER.FindData(prmNen, MODULE1.SubjectSeqNo)
                    ' Subjects not in the class list are looked up in the master by number, then
                    ' by the child kind with that record's code and name; a Nothing result leaves
                    ' the module unchanged.
                    Dim M As JD_MSUBJECT_MASTER = prmCL.L_JD_MSUBJECT_MASTER.FindData(prmNen, JD_MSUBJECT_MASTER.科目区分.子科目, C_JD_MSUBJECT_MASTER.SubjectCd, C_JD_MSUBJECT_MASTER.SubjectNm)

                    If Not M Is Nothing Then
                        MODULE1.SubjectSeqNo = M.SubjectSeqNo
                    End If
                End If
            Next

        Next

    End Sub

#Region "欠点対応"

#Region "ヘルパー"

#Region "6.UpdateYojituMap() - 現在の予実区分別のリストをUpdateする"
    ''' <summary>
    ''' Rebuilds both date maps from LIST and then recomputes Jisu for "MI" modules; needed after
    ''' any change that adds entries or moves their date, period or kind.
    ''' </summary>
    Public Sub UpdateYojituMap()

        _YoteiDic.Clear()
        _JissiDic.Clear()

        For Each DAT As JD_SYUUAN In Me.LIST
            If DAT.YojitsuKbn = 0 Then
                Dim ListYODeic As List(Of JD_SYUUAN) = Nothing
                If Not _YoteiDic.ContainsKey(DAT.datDate) Then
                    ListYODeic = New List(Of JD_SYUUAN)
                    ListYODeic.Add(DAT)
                    _YoteiDic.Add(DAT.datDate, ListYODeic)
                Else
                    ListYODeic = _YoteiDic(DAT.datDate)
                    ListYODeic.Add(DAT)
                End If
            Else
                Dim ListJIDic As List(Of JD_SYUUAN) = Nothing
                If Not _JissiDic.ContainsKey(DAT.datDate) Then
                    ListJIDic = New List(Of JD_SYUUAN)
                    ListJIDic.Add(DAT)
                    _JissiDic.Add(DAT.datDate, ListJIDic)
                Else
                    ListJIDic = _JissiDic(DAT.datDate)
                    ListJIDic.Add(DAT)
                End If
            End If

        Next

        手入力単元時数回数()

    End Sub
#End Region

#Region "7.曜日別日付別の配列に予実区分キーでアクセスする"
    ''' <summary>
    ''' Returns a slot list for one date, sorted by intTime; -1 picks the actual list when the date
    ''' has one and the plan list otherwise.
    ''' </summary>
    Public Function GetYojituMap(ByVal strDate As String, ByVal prmYJ As Integer) As List(Of JD_SYUUAN)
        Dim RET As List(Of JD_SYUUAN) = Nothing

        If prmYJ = -1 Then
            If _JissiDic.ContainsKey(strDate) Then
                prmYJ = 1
            Else
                prmYJ = 0
            End If
        End If

        If prmYJ = 0 Then
            If _YoteiDic.ContainsKey(strDate) Then
                RET = _YoteiDic(strDate)
            End If
        Else
            If _JissiDic.ContainsKey(strDate) Then
                RET = _JissiDic(strDate)
            End If
        End If

        ' A date with no entries gives a new empty list that is not stored in either map.
        If RET Is Nothing Then
            Return New List(Of JD_SYUUAN)
        Else

            ' Sorts the stored map list itself in place by the numeric period, so later callers of
            ' the same date see it already sorted.
            For M As Integer = 0 To RET.Count - 1
                For N As Integer = M + 1 To RET.Count - 1
                    Dim JSM As JD_SYUUAN = RET(M)
                    Dim JSN As JD_SYUUAN = RET(N)

                    If JSM.intTime > JSN.intTime Then
                        RET(M) = JSN
                        RET(N) = JSM
                    End If
                Next
            Next
            Return RET
        End If
    End Function
#End Region

#End Region

#Region "4.指定の予実区分の指定の日付と時限間の授業を指定された情報を入れ替える"

    ''' <summary>
    ''' Swaps date and period of two slots of one kind; when one slot does not exist FindData gives
    ''' a detached entry, so only the existing slot moves.
    ''' </summary>
    Public Sub Exchange(ByVal prmYJ As Integer, ByVal SRCDATE As String, ByVal SRCTIME As Integer, ByVal DSTDATE As String, ByVal DSTTIME As Integer)
        Dim SRCSYS As JD_SYUUAN = FindData(prmYJ, SRCDATE, SRCTIME)
        Dim DSTSYS As JD_SYUUAN = FindData(prmYJ, DSTDATE, DSTTIME)

        SRCSYS.datDate = DSTDATE
        SRCSYS.intTime = DSTTIME
        DSTSYS.datDate = SRCDATE
        DSTSYS.intTime = SRCTIME

        UpdateYojituMap()
    End Sub

#End Region

#Region "欠点対応　手入力単元時数回数"
    ''' <summary>
    ''' Sets Jisu on every "MI" module to a yearly count of its key: actual modules get the year
    ''' total of actual occurrences, planned modules take actual counts for earlier weeks that have
    ''' actual data and planned counts for all other weeks.
    ''' </summary>
    Public Sub 手入力単元時数回数()
        Dim KAISU_B As New Dictionary(Of String, Dictionary(Of String, Integer))
        Dim KAISU_M As New Dictionary(Of String, Dictionary(Of String, Integer))

        ' The school year runs from April 1 of G_Nendo to March 31 of the next year, stepped in
        ' 7-day weeks from the date GetMonday returns.
        Dim DTEND1 As New DateTime(G_Nendo, 4, 1)
        Dim DTEND2 As New DateTime(G_Nendo + 1, 3, 31)

        Dim DT As DateTime = GetMonday(DTEND1)

        While DT <= DTEND2

            Dim D As DateTime = DT
            Dim B As New Dictionary(Of String, Integer)
            Dim M As New Dictionary(Of String, Integer)
            KAISU_B.Add(DT.ToString("yyyyMMdd"), B)

            ' A week gets an actual count table only when its first day has actual entries; days
            ' later in that week are counted only if that table exists.
            If _JissiDic.ContainsKey(DT.ToString("yyyyMMdd")) Then
                KAISU_M.Add(DT.ToString("yyyyMMdd"), M)
            End If

            For WW = 1 To 7

                If _YoteiDic.ContainsKey(D.ToString("yyyyMMdd")) Then
                    Dim Lys As List(Of JD_SYUUAN) = _YoteiDic(D.ToString("yyyyMMdd"))
                    For Each JDSYU As JD_SYUUAN In Lys
                        For Each MDL As JD_MODULE In JDSYU.Modules
                            If MDL.TangenCd = "MI" Then
                                Dim Key As String = GetKey(MDL, -1)

                                If B.ContainsKey(Key) Then
                                    B(Key) += 1
                                Else
                                    B.Add(Key, 1)
                                End If
                            End If

                        Next
                    Next
                End If

                If _JissiDic.ContainsKey(D.ToString("yyyyMMdd")) Then
                    Dim Lys As List(Of JD_SYUUAN) = _JissiDic(D.ToString("yyyyMMdd"))
                    For Each JDSYU As JD_SYUUAN In Lys
                        For Each MDL As JD_MODULE In JDSYU.Modules
                            If MDL.TangenCd = "MI" Then
                                Dim Key As String = GetKey(MDL, -1)

                                If M.ContainsKey(Key) Then
                                    M(Key) += 1
                                Else
                                    M.Add(Key, 1)
                                End If
                            End If
                        Next
                    Next
                End If
                D = D.AddDays(1)
            Next


            DT = DT.AddDays(7)
        End While

        ' Second pass over the same weeks, after all weekly counts exist, so every module sees the
        ' whole year's totals.
        DT = GetMonday(DTEND1)

        While DT <= DTEND2

            Dim D As DateTime = DT
            Dim B As Dictionary(Of String, Integer) = KAISU_B(DT.ToString("yyyyMMdd"))
            Dim M As Dictionary(Of String, Integer) = Nothing

            If KAISU_M.ContainsKey(DT.ToString("yyyyMMdd")) Then
                M = KAISU_M(DT.ToString("yyyyMMdd"))
            End If

            For WW = 1 To 7
                If _YoteiDic.ContainsKey(D.ToString("yyyyMMdd")) Then
                    Dim Lys As List(Of JD_SYUUAN) = _YoteiDic(D.ToString("yyyyMMdd"))
                    For Each JDSYU As JD_SYUUAN In Lys
                        For Each MDL As JD_MODULE In JDSYU.Modules

                            If MDL.TangenCd = "MI" Then
                                ' For example with a key planned twice in each of weeks 1, 2 and 3
                                ' and done once in week 1, a planned module in week 2 gets 1 + 2 +
                                ' 2 = 5.
                                MDL.Jisu = 回数合計(DT.ToString("yyyyMMdd"), KAISU_B, KAISU_M, MDL)
                            End If

                        Next
                    Next
                End If

                If _JissiDic.ContainsKey(D.ToString("yyyyMMdd")) Then
                    Dim Lys As List(Of JD_SYUUAN) = _JissiDic(D.ToString("yyyyMMdd"))
                    For Each JDSYU As JD_SYUUAN In Lys
                        For Each MDL As JD_MODULE In JDSYU.Modules
                            If MDL.TangenCd = "MI" Then
                                ' Passing Nothing as the second table makes 回数合計 add the actual
                                ' counts of every week.
                                MDL.Jisu = 回数合計(DT.ToString("yyyyMMdd"), KAISU_M, Nothing, MDL)
                            End If

                        Next
                    Next
                End If
                D = D.AddDays(1)
            Next


            DT = DT.AddDays(7)
        End While


    End Sub

    ''' <summary>
    ''' Adds one key's count over all weeks in dic1, taking dic2's count instead for weeks before
    ''' strMonday that dic2 holds.
    ''' </summary>
    Private Function 回数合計(ByVal strMonday As String, ByVal dic1 As Dictionary(Of String, Dictionary(Of String, Integer)), ByVal dic2 As Dictionary(Of String, Dictionary(Of String, Integer)), ByVal MDL As JD_MODULE) As Integer

        Dim KEY As String = GetKey(MDL, -1)

        Dim RET As Integer = 0

        For Each WeekKey As String In dic1.Keys

            ' Week keys are yyyyMMdd, so < means an earlier week.
            If WeekKey < strMonday AndAlso Not dic2 Is Nothing AndAlso dic2.ContainsKey(WeekKey) Then
                Dim DIC As Dictionary(Of String, Integer) = dic2(WeekKey)
                If DIC.ContainsKey(KEY) Then
                    RET += DIC(KEY)
                End If
            Else
                Dim DIC As Dictionary(Of String, Integer) = dic1(WeekKey)
                If DIC.ContainsKey(KEY) Then
                    RET += DIC(KEY)
                End If
            End If

        Next


        Return RET

    End Function
#End Region

#Region "★時数"
    ''' <summary>
    ''' Orders the list in place by each period's position in clsCst.コマ番号, not by its number; a
    ''' period missing from that list gets -1 and sorts first.
    ''' </summary>
    Private Sub SortTime(ByVal lst As List(Of JD_SYUUAN))
        Dim KOMAS As New List(Of Integer)

        KOMAS.AddRange(clsCst.コマ番号)
        For M As Integer = 0 To lst.Count - 1
            For N As Integer = M + 1 To lst.Count - 1
                Dim JSM As JD_SYUUAN = lst(M)
                Dim JSN As JD_SYUUAN = lst(N)

                If KOMAS.IndexOf(JSM.intTime) > KOMAS.IndexOf(JSN.intTime) Then
                    lst(M) = JSN
                    lst(N) = JSM
                End If
            Next
        Next
    End Sub
#End Region

#Region "欠点対応　手入力単元時数回数"
    ''' <summary>
    ''' Numbers every module's Kaisuu as its running occurrence of the same key over the year in
    ''' period order, so the third lesson of a unit gets 3; weeks before strMonday use a day's
    ''' actual entries when that day has any.
    ''' </summary>
    Public Sub 手入力単元時数回数(ByVal prmYJ As Integer, ByVal strMonday As String, ByVal prmSubjectCd As Integer, ByVal prmSubjectSeqNo As Integer, ByVal prmTangenNm As String)

        Dim KOMAS As New List(Of Integer)
        Dim KAISU_M As New Dictionary(Of String, Integer)

        KOMAS.AddRange(clsCst.コマ番号)

        Dim DTEND1 As New DateTime(G_Nendo, 4, 1)
        Dim DTEND2 As New DateTime(G_Nendo + 1, 3, 31)

        Dim DT As DateTime = GetMonday(DTEND1)

        While DT <= DTEND2

            Dim D As DateTime = DT
            Dim MAP As New Dictionary(Of String, Integer)
            ' Each week starts from the counts carried over from all earlier weeks.
            For Each S As String In KAISU_M.Keys
                MAP.Add(S, KAISU_M(S))
            Next

            For WW = 1 To 7
                Dim LJS As List(Of JD_SYUUAN)
                ' The test uses the week start against strMonday but the actual map of each day;
                ' an earlier-week day without actual entries falls back to the kind chosen by
                ' prmYJ.
                If DT.ToString("yyyyMMdd") < strMonday AndAlso _JissiDic.ContainsKey(D.ToString("yyyyMMdd")) Then
                    LJS = _JissiDic(D.ToString("yyyyMMdd"))
                Else
                    If prmYJ = 0 Then
                        If Not _YoteiDic.ContainsKey(D.ToString("yyyyMMdd")) Then
                            D = D.AddDays(1)
                            Continue For
                        End If
                        LJS = _YoteiDic(D.ToString("yyyyMMdd"))
                    Else
                        If Not _JissiDic.ContainsKey(D.ToString("yyyyMMdd")) Then
                            D = D.AddDays(1)
                            Continue For
                        End If
                        LJS = _JissiDic(D.ToString("yyyyMMdd"))
                    End If
                End If

                ' Sorts the list stored in the map, so the map keeps this period order afterwards.
                SortTime(LJS)

                For Each JS As JD_SYUUAN In LJS

                    For Each MDL As JD_MODULE In JS.Modules

                        Dim TMPKEY As String = GetKey(MDL, -1)
                        If MAP.ContainsKey(TMPKEY) Then
                            MAP(TMPKEY) += 1
                        Else
                            MAP.Add(TMPKEY, 1)
                        End If
                        MDL.Kaisuu = MAP(TMPKEY)

                    Next

                Next

                D = D.AddDays(1)

            Next

            ' Carries this week's totals into the next week.
            KAISU_M.Clear()
            For Each S As String In MAP.Keys
                KAISU_M.Add(S, MAP(S))
            Next

            DT = DT.AddDays(7)
        End While


    End Sub
#End Region

#Region "欠点対応　手入力単元時数回数"
    ''' <summary>
    ''' For each "MI" key in one kind returns two counts against the slot at prmDate and prmTime:
    ''' element 0 counts occurrences in all other slots, element 1 only those before it; for
    ''' occurrences on an earlier date, in the slot itself and later, the result is {2, 1}.
    ''' </summary>
    Public Function 手入力単元時数回数(ByVal prmYJ As Integer, ByVal prmDate As String, ByVal prmTime As Integer) As Dictionary(Of String, Integer())

        Dim KOMAS As New List(Of Integer)
        Dim RET As New Dictionary(Of String, Integer())

        KOMAS.AddRange(clsCst.コマ番号)

        For Each JSS As JD_SYUUAN In Me.LIST

            If JSS.YojitsuKbn <> prmYJ Then Continue For

            For N As Integer = 0 To JSS.Modules.Count - 1
                Dim MDL As JD_MODULE = JSS.Modules(N)
                If MDL.TangenCd <> "MI" Then Continue For

                Dim TMPKEY As String = MDL.SubjectCd.ToString & "_" & MDL.TangenNm
                ' 専科 teachers key by SubjectSeqNo, others by SubjectCd, matching GetKey's split
                ' between homeroom and other teachers only for those two kinds.
                If G_TeacherKbn.ToString = InputCharTypeExtend.ToID(clsCst.先生区分.専科) Then
                    TMPKEY = MDL.SubjectSeqNo.ToString & "_" & MDL.TangenNm
                End If

                If Not RET.ContainsKey(TMPKEY) Then
                    RET.Add(TMPKEY, New Integer() {0, 0})
                End If
                Dim IARY As Integer() = RET(TMPKEY)

                Dim intIDX1 As Integer = KOMAS.IndexOf(JSS.intTime)
                Dim intIDX2 As Integer = KOMAS.IndexOf(prmTime)

                ' AndAlso binds tighter than OrElse: an earlier date, or the same date with an
                ' earlier position in clsCst.コマ番号.
                If JSS.datDate < prmDate OrElse JSS.datDate = prmDate AndAlso intIDX1 < intIDX2 Then
                    IARY(1) += 1
                End If

                ' True for every slot except the given one.
                If JSS.datDate <> prmDate OrElse JSS.datDate = prmDate AndAlso intIDX1 <> intIDX2 Then
                    IARY(0) += 1
                End If
            Next
        Next

        Return RET

    End Function
#End Region

#Region "欠点対応　手入力単元時数回数"
    ''' <summary>
    ''' Recomputes Kaisuu for coded modules and Jisu for "MI" ones over the year; a week whose first
    ''' day has actual data counts its plan as scratch and carries only its actual counts forward.
    ''' </summary>
    Public Sub 時数回数設定()

        Dim dic1 As New Dictionary(Of String, Integer)
        Dim DTEND1 As New DateTime(G_Nendo, 4, 1)
        Dim DTEND2 As New DateTime(G_Nendo + 1, 3, 31)
        Dim dic2 As New Dictionary(Of String, Integer)
        Dim DT As DateTime = GetMonday(DTEND1)
        While DT <= DTEND2
            If _JissiDic.ContainsKey(DT.ToString("yyyyMMdd")) Then
                SetKaisuu(0, DT, dic1, dic2, False)
                SetKaisuu(1, DT, dic1, dic2, True)
            Else
                SetKaisuu(0, DT, dic1, dic2, True)
            End If
            DT = DT.AddDays(7)
        End While

        ' Jisu is the year total of "MI" counts carried by the kept passes, the same number for
        ' every module with that key.
        For Each JS As JD_SYUUAN In Me.LIST
            For Each MDL As JD_MODULE In JS.Modules
                If MDL.TangenCd = "MI" Then
                    Dim TMPKEY As String = GetKey(MDL, -1)
                    ' A hand-entered key that was counted in no kept pass gets Jisu 0.
                    Dim CNT As Integer = 0
                    dic2.TryGetValue(TMPKEY, CNT)
                    MDL.Jisu = CNT
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Counts one week of one kind on copies of the running tables; Kaisuu is set on modules either
    ''' way, but the tables are replaced by the copies only when blnSave is True.
    ''' </summary>
    Private Sub SetKaisuu(ByVal prmYJ As Integer, ByVal dtMonday As DateTime, ByVal bdic As Dictionary(Of String, Integer), ByVal mdic As Dictionary(Of String, Integer), ByVal blnSave As Boolean)

        Dim dic1 As New Dictionary(Of String, Integer)
        Dim D As DateTime = dtMonday
        Dim dic2 As New Dictionary(Of String, Integer)
        For Each S As String In bdic.Keys
            dic1.Add(S, bdic(S))
        Next
        For Each S As String In mdic.Keys
            dic2.Add(S, mdic(S))
        Next

        For WAKU As Integer = 1 To 7

            If prmYJ = 0 Then
                If _YoteiDic.ContainsKey(D.ToString("yyyyMMdd")) Then

                    Dim LYS As List(Of JD_SYUUAN) = _YoteiDic(D.ToString("yyyyMMdd"))
                    SetKaisuu(dic1, dic2, LYS)

                End If
            Else
                If _JissiDic.ContainsKey(D.ToString("yyyyMMdd")) Then

                    Dim LJI As List(Of JD_SYUUAN) = _JissiDic(D.ToString("yyyyMMdd"))
                    SetKaisuu(dic1, dic2, LJI)

                End If
            End If


            D = D.AddDays(1)
        Next

        ' Clearing and refilling keeps the caller's dictionary objects, which 時数回数設定 passes to
        ' every week.
        If blnSave Then

            bdic.Clear()
            mdic.Clear()

            For Each S As String In dic1.Keys
                bdic.Add(S, dic1(S))
            Next

            For Each S As String In dic2.Keys
                mdic.Add(S, dic2(S))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Processes one day's entries in clsCst.コマ番号 order without reordering the shared list; each
    ''' intTime must appear in コマ番号, and of two entries with the same period only the last is
    ''' counted.
    ''' </summary>
    Private Sub SetKaisuu(ByVal bdic As Dictionary(Of String, Integer), ByVal mdic As Dictionary(Of String, Integer), ByVal lst As List(Of JD_SYUUAN))
        Dim KOMAS As New List(Of Integer)
        Dim LJI2 As New List(Of JD_SYUUAN)

        KOMAS.AddRange(clsCst.コマ番号)

        For N As Integer = 0 To KOMAS.Count - 1
            LJI2.Add(Nothing)
        Next

        For Each JI As JD_SYUUAN In lst
            Dim INDEX As Integer = KOMAS.IndexOf(JI.intTime)
            LJI2(INDEX) = JI
        Next

        For N As Integer = 0 To LJI2.Count - 1
            Dim JI As JD_SYUUAN = LJI2(N)
            If JI Is Nothing Then Continue For

            For Each MDL As JD_MODULE In JI.Modules
                ' Only modules with a unit code are counted; Kaisuu becomes the running count of
                ' their key including this one.
                If String.IsNullOrEmpty(MDL.TangenCd) = False Then

                    Dim TMPKEY As String = GetKey(MDL, -1)

                    If Not bdic.ContainsKey(TMPKEY) Then
                        bdic.Add(TMPKEY, 0)
                    End If

                    bdic(TMPKEY) += 1
                    MDL.Kaisuu = bdic(TMPKEY)

                    ' "MI" modules are also counted in the second table, which 時数回数設定 turns into
                    ' Jisu.
                    If MDL.TangenCd = "MI" Then
                        If mdic.ContainsKey(TMPKEY) Then
                            mdic(TMPKEY) += 1
                        Else
                            mdic.Add(TMPKEY, 1)
                        End If
                    End If

                End If
            Next

        Next

    End Sub

#End Region

#Region "時数回数キーの取得"
    ''' <summary>
    ''' Builds the counting key: homeroom teachers use SubjectCd, all others SubjectSeqNo, then
    ''' TangenNm for "MI" modules or TangenCd otherwise; for example SubjectCd 3 with TangenNm "X"
    ''' gives "3_X", and intTime 5 gives "3_05_X".
    ''' </summary>
    Private Function GetKey(ByVal MDL As JD_MODULE, ByVal intTime As Integer) As String
        Dim RET As String = String.Empty

        'GetKey仕様　SubjectCd_TangenNm又はSubjectCd_TangenCd　→　SubjectSeqNo_TangenNm又はSubjectSeqNo_TangenCd　　　②引数追加

        If intTime = -1 Then

            If G_TeacherKbn.ToString = InputCharTypeExtend.ToID(clsCst.先生区分.担任) Then

                If MDL.TangenCd = "MI" Then
                    RET = MDL.SubjectCd.ToString & "_" & MDL.TangenNm
                Else
                    RET = MDL.SubjectCd.ToString & "_" & MDL.TangenCd
                End If
            Else
                If MDL.TangenCd = "MI" Then
                    RET = MDL.SubjectSeqNo.ToString & "_" & MDL.TangenNm
                Else
                    RET = MDL.SubjectSeqNo.ToString & "_" & MDL.TangenCd
                End If
            End If

        Else

            ' The period is padded to two digits so keys of periods 5 and 10 keep the same width.
            If G_TeacherKbn.ToString = InputCharTypeExtend.ToID(clsCst.先生区分.担任) Then

                If MDL.TangenCd = "MI" Then
                    RET = MDL.SubjectCd.ToString & "_" & intTime.ToString.PadLeft(2, "0"c) & "_" & MDL.TangenNm
                Else
                    RET = MDL.SubjectCd.ToString & "_" & intTime.ToString.PadLeft(2, "0"c) & "_" & MDL.TangenCd
                End If
            Else
                If MDL.TangenCd = "MI" Then
                    RET = MDL.SubjectSeqNo.ToString & "_" & intTime.ToString.PadLeft(2, "0"c) & "_" & MDL.TangenNm
                Else
                    RET = MDL.SubjectSeqNo.ToString & "_" & intTime.ToString.PadLeft(2, "0"c) & "_" & MDL.TangenCd
                End If
            End If
        End If

        Return RET

    End Function
#End Region

#End Region

End Class
