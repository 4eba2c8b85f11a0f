' Loads per-term, per-unit, per-viewpoint score totals for the current grade and offers filters
' and totals over them. The constructor runs SelectList once. SelectList fills LIST from the
' current database, from the original database when the LAN copy settings apply, and from the mini
' tables, so every later call works on that in-memory list without querying again. The FindList
' and FindData overloads write their criteria into the shared _FindStructure and run the Find
' predicate over LIST. The aggregate methods start from FindList results, then drop rows with
' GetTokutenAve or sum them with kokusanTotal, getTotalData and GetTotatuAve. The queries read
' global settings such as G_Nen, G_Nendo, G_TeacherId, G_ClassKbn and G_SubjectCd, so these must
' hold their final values before the instance is built.
Imports ComShare.clsUtil
Imports ComShare.GL.clsGlobal
Imports ComShare.GL.Path
Imports ComShare.CS
Imports System.Text

Public Class LIST_CL_AVERAGE_TANGEN

    ''' <summary>
    ''' Holds every row loaded by SelectList, in load order: current normal rows, original normal
    ''' rows, current mini rows, then original mini rows. SelectList replaces it with a new list
    ''' before loading, so it stays Nothing only when construction throws.
    ''' </summary>
    Public Property LIST As List(Of CL_AVERAGE_TANGEN) = Nothing
    ''' <summary>
    ''' Connection for the current database, used as the main data source. SelectData calls
    ''' _DB.IsCE() to choose its SQL dialect even when it is querying the original database passed
    ''' in as its DB parameter.
    ''' </summary>
    Dim _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Criteria read by Find. Every FindList and FindData overload overwrites it right before its
    ''' FindAll call, so two searches interleaved on one instance would read each other's criteria.
    ''' </summary>
    Private _FindStructure As New FindStructure
    ''' <summary>
    ''' Read by SelectDataMini for the term list (_CL.SY) and the mini weights (_CL.TCN). It must be
    ''' assigned before SelectList runs.
    ''' </summary>
    Private _CL As CL

    ''' <summary>
    ''' All loading happens here. Any query failure is rethrown, so the caller gets an exception
    ''' instead of an instance with a partial LIST.
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTCN As ComTeacher.TCN, ByVal prmCL As CL)
        Try
            _DB = prmDB
            _CL = prmCL
            ' Must come after the two assignments above, because SelectList and SelectDataMini
            ' read _DB and _CL.
            Call SelectList(prmTCN, prmCL)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Search criteria for Find. The integer members use -1 as a wildcard and TangenCd uses Nothing
    ''' or an empty string; Find also accepts Gaki 9, TangenCd "9999999999" and KantenCd 99 as
    ''' wildcards.
    ''' </summary>
    Private Structure FindStructure
        Dim Gaki As Integer
        Dim SubjectCd As Integer
        Dim TangenCd As String
        Dim KantenCd As Integer
    End Structure

    ''' <summary>
    ''' リスト情報を取得します
    ''' </summary>
    Private Sub SelectList(ByVal prmTCN As ComTeacher.TCN,
                              ByVal prmCL As CL)
        ' Runs four load stages in a fixed order: current normal scores, original normal scores,
        ' current mini scores, original mini scores. Each stage appends to the fresh LIST, so
        ' items from several databases sit side by side and are never merged by key.
        Try
            ''配列のインスタンス化
            Me.LIST = New List(Of CL_AVERAGE_TANGEN)

            '現在DBで取得
            Using dt As DataTable = SelectData(Me._DB, G_Nen)

                ' Each aggregated row becomes one item. The query's KantenCd column goes to
                ' PKantenCd and its RyoikiCd column goes to CKantenCd. Key columns go through
                ' gfncNullDefInt and score columns through gfncNullZeroInt.
                For Each dr1 As DataRow In dt.Rows
                    Dim itm As New CL_AVERAGE_TANGEN

                    itm.ClassId = dr1("ClassId").ToString()
                    itm.Gaki = gfncNullDefInt(dr1("Gaki").ToString())
                    itm.TangenCd = dr1("TangenCd").ToString()
                    itm.SubjectCd = gfncNullDefInt(dr1("SubjectCd").ToString())
                    itm.PKantenCd = gfncNullDefInt(dr1("KantenCd").ToString())
                    itm.CKantenCd = gfncNullDefInt(dr1("RyoikiCd").ToString())
                    itm.Tokuten = gfncNullZeroInt(dr1("Tokuten").ToString())
                    itm.Haiten = gfncNullZeroInt(dr1("Haiten").ToString())
                    itm.TokutenEx = gfncNullZeroInt(dr1("TokutenEx").ToString())
                    itm.HaitenEx = gfncNullZeroInt(dr1("HaitenEx").ToString())
                    itm.Nyujun = gfncNullZeroInt(dr1("Nyujun").ToString())
                    itm.Count = gfncNullZeroInt(dr1("Count").ToString())

                    Me.LIST.Add(itm)
                Next
            End Using


            '登録データがある場合、旧DBから取得
            If (P_LanDBFlg = True AndAlso
                G_LocalCopyMode = True AndAlso _
                G_ClassKbn.ToString() = InputCharTypeExtend.ToID(clsCst.クラス区分.通常クラス)) Then

                ' A separate connection opened only for this block. The Finally clause disconnects
                ' it even when the query or the row mapping throws.
                Dim ORG_DB As New ComLib.DB.clsDB()
                Try
                    ORG_DB.Connect(P_ORIGINALDB, False)
                    ' prmAll False adds TeacherId <> G_TeacherId. The current teacher's classes
                    ' therefore come only from the current database, and other teachers' classes
                    ' come from the original one.
                    Using dt As DataTable = SelectData(ORG_DB, G_Nen, False)

                        For Each dr1 As DataRow In dt.Rows
                            Dim itm As New CL_AVERAGE_TANGEN

                            itm.ClassId = dr1("ClassId").ToString()
                            itm.Gaki = gfncNullDefInt(dr1("Gaki").ToString())
                            itm.TangenCd = dr1("TangenCd").ToString()
                            itm.SubjectCd = gfncNullDefInt(dr1("SubjectCd").ToString())
                            itm.PKantenCd = gfncNullDefInt(dr1("KantenCd").ToString())
                            itm.CKantenCd = gfncNullDefInt(dr1("RyoikiCd").ToString())
                            itm.Tokuten = gfncNullZeroInt(dr1("Tokuten").ToString())
                            itm.Haiten = gfncNullZeroInt(dr1("Haiten").ToString())
                            itm.TokutenEx = gfncNullZeroInt(dr1("TokutenEx").ToString())
                            itm.HaitenEx = gfncNullZeroInt(dr1("HaitenEx").ToString())
                            itm.Nyujun = gfncNullZeroInt(dr1("Nyujun").ToString())
                            itm.Count = gfncNullZeroInt(dr1("Count").ToString())

                            Me.LIST.Add(itm)
                        Next
                    End Using

                Catch ex As Exception
                    Throw
                Finally
                    ORG_DB.DisConnect(True)
                End Try
            End If

            ' Reused by both mini loops to hold each row's mini setting for its term and subject.
            Dim Tc As ComTeacher.TC_SAIYO_MINI
            ' The mini query already applies the weight in SQL. Its Tokuten and Haiten columns
            ' therefore land in TokutenEx and HaitenEx below, and the item's Tokuten and Haiten
            ' are left unset.
            Using dtMini As DataTable = SelectDataMini(Me._DB, G_Nen)

                For Each dr1 As DataRow In dtMini.Rows
                    Dim Gaki As Integer = gfncNullDefInt(dr1("Gaki").ToString())
                    Dim SubjectCd As Integer = gfncNullDefInt(dr1("SubjectCd").ToString())
                    ' Looks up the mini setting with the same second argument, 1, that
                    ' SelectDataMini uses for its weights.
                    Tc = prmTCN.L_TC_SAIYO_MINI.FindData(Gaki, 1, SubjectCd)

                    ' The filter works row by row. A term can keep the rows of one subject and
                    ' drop those of another, depending on each subject's HaneiFlg.
                    If Tc.HaneiFlg <> 1 Then
                        Continue For
                    End If

                    Dim itm As New CL_AVERAGE_TANGEN
                    itm.ClassId = dr1("ClassId").ToString()
                    itm.Gaki = Gaki
                    itm.TangenCd = dr1("TangenCd").ToString()
                    itm.SubjectCd = SubjectCd
                    itm.PKantenCd = gfncNullDefInt(dr1("KantenCd").ToString())
                    itm.CKantenCd = gfncNullDefInt(dr1("RyoikiCd").ToString())
                    ' Weighted mini values go into the Ex fields so that the totalling methods,
                    ' which only read TokutenEx and HaitenEx, treat mini and normal rows alike.
                    itm.TokutenEx = gfncNullZeroInt(dr1("Tokuten").ToString())
                    itm.HaitenEx = gfncNullZeroInt(dr1("Haiten").ToString())
                    itm.Count = gfncNullZeroInt(dr1("Count").ToString())
                    itm.Nyujun = gfncNullZeroInt(dr1("Nyujun").ToString())
                    Me.LIST.Add(itm)
                Next
            End Using

            '登録データがある場合、旧DBから取得
            If (P_LanDBFlg = True AndAlso _
                G_LocalCopyMode = True AndAlso _
                G_ClassKbn.ToString() = InputCharTypeExtend.ToID(clsCst.クラス区分.通常クラス)) Then

                Dim ORG_DB As New ComLib.DB.clsDB()
                Try
                    ' Same pattern as the first original-database block: a private connection,
                    ' closed in Finally.
                    ORG_DB.Connect(P_ORIGINALDB, False)
                    ' prmAll False again leaves out the current teacher's classes, which the
                    ' current-database mini load has already covered.
                    Using dtMini As DataTable = SelectDataMini(ORG_DB, G_Nen, False)


                        For Each dr1 As DataRow In dtMini.Rows
                            Dim Gaki As Integer = gfncNullDefInt(dr1("Gaki").ToString())
                            Dim SubjectCd As Integer = gfncNullDefInt(dr1("SubjectCd").ToString())
                            ' Same HaneiFlg gate as the current-database mini loop, so both
                            ' sources obey one setting.
                            Tc = prmTCN.L_TC_SAIYO_MINI.FindData(Gaki, 1, SubjectCd)

                            If Tc.HaneiFlg <> 1 Then
                                Continue For
                            End If

                            Dim itm As New CL_AVERAGE_TANGEN
                            itm.ClassId = dr1("ClassId").ToString()
                            itm.Gaki = Gaki
                            itm.TangenCd = dr1("TangenCd").ToString()
                            itm.SubjectCd = SubjectCd
                            itm.PKantenCd = gfncNullDefInt(dr1("KantenCd").ToString())
                            itm.CKantenCd = gfncNullDefInt(dr1("RyoikiCd").ToString())
                            itm.TokutenEx = gfncNullZeroInt(dr1("Tokuten").ToString())
                            itm.HaitenEx = gfncNullZeroInt(dr1("Haiten").ToString())
                            itm.Count = gfncNullZeroInt(dr1("Count").ToString())
                            itm.Nyujun = gfncNullZeroInt(dr1("Nyujun").ToString())
                            Me.LIST.Add(itm)
                        Next
                    End Using

                Catch ex As Exception
                    Throw
                Finally
                    ORG_DB.DisConnect(True)
                End Try
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

#Region "SELECT"
    ''' <summary>
    ''' レコードを取得します
    ''' </summary>
    Private Function SelectData(ByVal DB As ComLib.DB.clsDB, ByVal prmNen As Integer, Optional prmAll As Boolean = True) As DataTable
        ' Returns one row per group of term, unit, subject, viewpoint, domain and question order.
        ' It carries raw sums (Tokuten, Haiten), weighted sums (TokutenEx, HaitenEx) and a row
        ' Count. Callers divide by Count to get averages.
        Try
            Dim dt As DataTable = Nothing
            Dim sb As New StringBuilder

            sb.AppendLine(" SELECT ")
            sb.AppendLine("      B.ClassId AS  ClassId ")
            sb.AppendLine("     ,SUM(F.Tokuten) AS Tokuten ")
            sb.AppendLine("     ,SUM(E.Haiten) AS Haiten ")
            sb.AppendLine("     ,SUM(E.HyokaA) AS HyokaA ")
            sb.AppendLine("     ,SUM(E.HyokaB) AS HyokaB ")

            ' On CE the columns are cast to int, so the multiply and divide run in integer
            ' arithmetic. For example, Tokuten 7 with OmomiRitsu 150 gives 7*150 = 1050, then
            ' 1050/100 = 10, and FLOOR keeps 10. The other branch lets the server use the columns'
            ' own types before FLOOR.
            If _DB.IsCE() Then
                sb.AppendLine("     ,SUM(FLOOR(CONVERT(int, F.Tokuten) * CONVERT(int, G.OmomiRitsu) / 100)) AS TokutenEx ")
                sb.AppendLine("     ,SUM(FLOOR(CONVERT(int, E.Haiten)  * CONVERT(int, G.OmomiRitsu) / 100)) AS HaitenEx ")
            Else
                sb.AppendLine("     ,SUM(FLOOR(F.Tokuten * G.OmomiRitsu / 100)) AS TokutenEx ")
                sb.AppendLine("     ,SUM(FLOOR(E.Haiten  * G.OmomiRitsu / 100)) AS HaitenEx ")
            End If
            ' Counts the joined score rows in each group, which is the divisor later used for
            ' averages such as TokutenEx / Count.
            sb.AppendLine("     ,count(B.ClassId)  Count ")
            sb.AppendLine("     ,F.SubjectCd  SubjectCd ")
            sb.AppendLine("     ,D.Gaki  Gaki")
            sb.AppendLine("     ,F.TangenCd  TangenCd ")
            sb.AppendLine("     ,F.Nyujun Nyujun ")
            sb.AppendLine("     ,F.KantenCd  KantenCd ")
            sb.AppendLine("     ,F.RyoikiCd  RyoikiCd ")
            sb.AppendLine(" FROM ")
            sb.AppendLine("     D_JIDO_CLASS A ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     D_JIDO B ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     A.ClassIdJido = B.ClassId ")
            sb.AppendLine(" AND ")
            ' Keeps only class-link rows whose two class ids agree.
            sb.AppendLine("     A.ClassIdJido = A.ClassId ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     A.JidoId = B.JidoId ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     M_CLASS C ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     B.ClassId = C.ClassId ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     M_TANGEN D ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     C.TeacherId = D.TeacherId ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     C.Nendo = D.Nendo ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     C.Nen = D.Nen ")
            sb.AppendLine(" AND ")
            ' Units with HoryuFlg 1 are left out here in SQL; GetTokutenAve and GetTotatuAve
            ' repeat the check through TC_TANGEN.
            sb.AppendLine("     D.HoryuFlg <> 1 ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     M_KANTEN E ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     C.TeacherId = E.TeacherId ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     C.Nendo = E.Nendo ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     D.TangenCd = E.TangenCd ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     D_TOKUTEN F ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     A.JidoId = F.JidoId ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     C.Nendo = F.Nendo ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     D.SubjectCd = F.SubjectCd ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     D.TangenCd = F.TangenCd ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     D.Status = F.Syosetsu ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     E.Nyujun = F.Nyujun ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     E.KantenCd = F.KantenCd ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     E.RyoikiCd = F.RyoikiCd ")
            sb.AppendLine(" AND ")
            ' Score rows with Ketsu 1 count toward neither the sums nor Count.
            sb.AppendLine("     F.Ketsu <> 1 ")
            sb.AppendLine("INNER JOIN ")
            ' The weight table is built from the current teacher's M_TANGEN rows only and joined
            ' by TangenCd alone. Classes of other teachers are therefore weighted with this
            ' teacher's OmomiRitsu for the same unit.
            sb.AppendLine("(SELECT ")
            sb.AppendLine(" TangenCd ")
            sb.AppendLine(" ,Omomiritsu ")
            sb.AppendLine(" ,SubjectCd ")
            sb.AppendLine(" ,Gengo ")
            sb.AppendLine(" FROM ")
            sb.AppendLine(" M_TANGEN ")
            sb.AppendLine(" WHERE ")
            sb.AppendLine(" TeacherId = " & gfncNullCnvStr(G_TeacherId))
            sb.AppendLine(" ) G ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     F.TangenCd = G.TangenCd ")
            sb.AppendLine(" WHERE ")
            ' An always-true condition, so each filter below can be added with a leading AND
            ' regardless of which branch runs.
            sb.AppendLine("     0 = 0 ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     C.Nen = " & gfncNullCnvInt(prmNen.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     C.Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
            ' Normal classes are filtered by class kind, with prmAll choosing whether the current
            ' teacher's own classes are included.
            If G_ClassKbn.ToString() = InputCharTypeExtend.ToID(clsCst.クラス区分.通常クラス) Then
                sb.AppendLine(" AND ")
                sb.AppendLine("     C.ClassKbn = " & InputCharTypeExtend.ToID(clsCst.クラス区分.通常クラス))
                If prmAll = False Then
                    sb.AppendLine(" AND ")
                    sb.AppendLine("     C.TeacherId <> " & gfncNullCnvStr(G_TeacherId))
                End If
            Else
                ' The lecturer branch keeps only the current teacher's lecturer classes and
                ' ignores prmAll.
                sb.AppendLine(" AND ")
                sb.AppendLine("     C.ClassKbn = " & InputCharTypeExtend.ToID(clsCst.クラス区分.講師クラス))
                sb.AppendLine(" AND ")
                sb.AppendLine("     C.TeacherId = " & gfncNullCnvStr(G_TeacherId))
            End If
            ' The grouping keys match the columns SelectList reads back, so each result row maps
            ' to exactly one CL_AVERAGE_TANGEN.
            sb.AppendLine(" GROUP BY ")
            sb.AppendLine("      D.Gaki ")
            sb.AppendLine("     ,F.TangenCd ")
            sb.AppendLine("     ,F.SubjectCd ")
            sb.AppendLine("     ,F.KantenCd ")
            sb.AppendLine("     ,F.RyoikiCd ")
            sb.AppendLine("     ,F.Nyujun ")
            sb.AppendLine(" ORDER BY ")
            sb.AppendLine("      D.Gaki ")
            sb.AppendLine("     ,F.TangenCd ")
            sb.AppendLine("     ,F.SubjectCd ")
            sb.AppendLine("     ,F.KantenCd ")
            sb.AppendLine("     ,F.RyoikiCd ")
            sb.AppendLine("     ,F.Nyujun ")
            ' Runs against the DB argument, which may be the current or the original database.
            dt = DB.Fill(sb.ToString)

            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Builds and runs one query per term from _CL.SY.L_SY_GAKI.FindList(0) and merges every
    ''' non-empty result into one table. The per-term loop is needed because each term's weight is
    ''' written into the SQL text as a literal.
    ''' </summary>
    Private Function SelectDataMini(ByVal DB As ComLib.DB.clsDB, ByVal prmNen As Integer, Optional prmAll As Boolean = True) As DataTable
        Try
            Dim stb As StringBuilder
            Dim dtTemp As New DataTable

            For Each Gaki As TaldeLix.SY_GAKI In _CL.SY.L_SY_GAKI.FindList(0)
                Dim Tc As ComTeacher.TC_SAIYO_MINI
                ' The weight is taken for the global G_SubjectCd. The query has no subject filter,
                ' so every subject's mini rows in this term are scaled by that one value.
                Tc = _CL.TCN.L_TC_SAIYO_MINI.FindData(Gaki.Gaki, 1, G_SubjectCd)

                stb = New StringBuilder
                stb.AppendLine(" SELECT ")
                stb.AppendLine("      B.ClassId AS  ClassId ")
                ' For example, Tokuten 8 with OmomiRitu 50 gives FLOOR(400 / 100) = 4 per score
                ' row, and these are summed per group. The columns keep the names Tokuten and
                ' Haiten even though the values are weighted.
                stb.AppendLine("     ,SUM(FLOOR(F.Tokuten * " & Tc.OmomiRitu.ToString & " / 100)) AS Tokuten ")
                stb.AppendLine("     ,SUM(FLOOR(E.Haiten  * " & Tc.OmomiRitu.ToString & "  / 100)) AS Haiten ")
                stb.AppendLine("     ,count(B.ClassId)  Count ")
                stb.AppendLine("     ,F.SubjectCd ")
                stb.AppendLine("     ,D.Gaki ")
                stb.AppendLine("     ,F.KantenCd ")
                stb.AppendLine("     ,F.RyoikiCd")
                stb.AppendLine("     ,F.TangenCd ")
                stb.AppendLine("     ,E.Nyujun ")
                stb.AppendLine(" FROM ")
                stb.AppendLine("     D_JIDO_CLASS A ")
                stb.AppendLine(" INNER JOIN ")
                stb.AppendLine("     D_JIDO B ")
                stb.AppendLine(" ON ")
                stb.AppendLine("     A.ClassIdJido = B.ClassId ")
                stb.AppendLine(" AND ")
                stb.AppendLine("     A.JidoId = B.JidoId ")
                stb.AppendLine(" INNER JOIN ")
                stb.AppendLine("     M_CLASS C ")
                stb.AppendLine(" ON ")
                stb.AppendLine("     B.ClassId = C.ClassId ")
                stb.AppendLine(" INNER JOIN ")
                stb.AppendLine("     M_TANGEN_MINI D ")
                stb.AppendLine(" ON ")
                stb.AppendLine("     C.TeacherId = D.TeacherId ")
                stb.AppendLine(" AND ")
                stb.AppendLine("     C.Nendo = D.Nendo ")
                stb.AppendLine(" AND ")
                stb.AppendLine("     C.Nen = D.Nen ")
                stb.AppendLine(" AND ")
                ' Only mini units with MiniKbn 1 take part.
                stb.AppendLine("     D.MiniKbn = 1 ")
                stb.AppendLine(" INNER JOIN ")
                stb.AppendLine("     M_KANTEN_MINI E ")
                stb.AppendLine(" ON ")
                stb.AppendLine("     C.TeacherId = E.TeacherId ")
                stb.AppendLine(" AND ")
                stb.AppendLine("     C.Nendo = E.Nendo ")
                stb.AppendLine(" AND ")
                stb.AppendLine("     F.TangenCd = E.TangenCd ")
                stb.AppendLine(" AND ")
                stb.AppendLine("     F.KantenCd = E.KantenCd ")
                stb.AppendLine(" AND ")
                stb.AppendLine("     F.RyoikiCd = E.RyoikiCd ")
                stb.AppendLine(" INNER JOIN ")
                stb.AppendLine("     D_TOKUTEN_MINI F ")
                stb.AppendLine(" ON ")
                stb.AppendLine("     A.JidoId = F.JidoId ")
                stb.AppendLine(" AND ")
                stb.AppendLine("     C.Nendo = F.Nendo ")
                stb.AppendLine(" AND ")
                stb.AppendLine("     D.SubjectCd = F.SubjectCd ")
                stb.AppendLine(" AND ")
                stb.AppendLine("     D.TangenCd = F.TangenCd ")
                stb.AppendLine(" AND ")
                stb.AppendLine("     E.KantenCd = F.KantenCd ")
                stb.AppendLine(" AND ")
                stb.AppendLine("     E.RyoikiCd = F.RyoikiCd ")
                stb.AppendLine(" AND ")
                stb.AppendLine("     F.Ketsu <> 1 ")
                stb.AppendLine(" INNER JOIN ")
                ' A second alias of M_CLASS, reached through A.ClassId. Only the lecturer branch
                ' below filters on it.
                stb.AppendLine("     M_CLASS G ")
                stb.AppendLine(" ON ")
                stb.AppendLine("     A.ClassId = G.ClassId ")
                stb.AppendLine(" WHERE ")
                stb.AppendLine("     0 = 0 ")
                stb.AppendLine(" AND ")
                ' Restricts this pass to the loop's current term.
                stb.AppendLine("     D.Gaki = " & Gaki.Gaki)
                If G_ClassKbn.ToString() = InputCharTypeExtend.ToID(clsCst.クラス区分.通常クラス) Then
                    stb.AppendLine(" AND ")
                    stb.AppendLine("     C.ClassKbn = " & InputCharTypeExtend.ToID(clsCst.クラス区分.通常クラス))
                    stb.AppendLine(" AND ")
                    stb.AppendLine("     C.Nen = " & gfncNullCnvInt(prmNen.ToString))
                    stb.AppendLine(" AND ")
                    stb.AppendLine("     C.Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
                    If prmAll = False Then
                        stb.AppendLine(" AND ")
                        stb.AppendLine("     C.TeacherId <> " & gfncNullCnvStr(G_TeacherId))
                    End If
                Else
                    ' The lecturer branch filters on G, uses the global G_Nen rather than prmNen,
                    ' adds no teacher filter, and ignores prmAll.
                    stb.AppendLine(" AND ")
                    stb.AppendLine("     G.ClassKbn = " & gfncNullCnvInt(InputCharTypeExtend.ToID(clsCst.クラス区分.講師クラス)))
                    stb.AppendLine(" AND ")
                    stb.AppendLine("     G.Nen = " & gfncNullCnvInt(G_Nen.ToString))
                End If
                stb.AppendLine(" GROUP BY ")
                stb.AppendLine("      D.Gaki ")
                stb.AppendLine("     ,F.SubjectCd ")
                stb.AppendLine("     ,F.KantenCd ")
                stb.AppendLine("     ,F.RyoikiCd ")
                stb.AppendLine("     ,F.TangenCd ")
                stb.AppendLine("     ,E.Nyujun ")
                stb.AppendLine(" ORDER BY ")
                stb.AppendLine("      D.Gaki ")
                stb.AppendLine("     ,F.SubjectCd ")
                stb.AppendLine("     ,F.KantenCd ")
                stb.AppendLine("     ,F.RyoikiCd ")
                stb.AppendLine("     ,F.TangenCd ")
                ' Terms with no rows are skipped. The first non-empty merge gives dtTemp its
                ' columns. If every term is empty, dtTemp has neither columns nor rows, and the
                ' caller's loop simply runs zero times. A term with rows runs its query again to
                ' produce the merged table.
                If DB.Fill(stb.ToString).Rows.Count <> 0 Then
                    dtTemp.Merge(DB.Fill(stb.ToString))
                End If
            Next

            Return dtTemp
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "FIND"
    ''' <summary>
    ''' リスト情報を返します
    ''' </summary>
    ''' <param name="prmGaki">学期</param>
    ''' <returns>リストデータ</returns>
    Public Function FindList(ByVal prmClassId As String, _
                             ByVal prmGaki As Integer) As List(Of CL_AVERAGE_TANGEN)
        ' Returns every item of the given term across all subjects, units and viewpoints.
        Try
            Return FindList(prmGaki, -1, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns all units and viewpoints of one term and subject. The empty TangenCd acts as the
    ''' wildcard.
    ''' </summary>
    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmSubjectCd As Integer) As List(Of CL_AVERAGE_TANGEN)
        Try
            Return FindList(prmGaki, prmSubjectCd, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Visual Basic chooses between this overload and the Integer KantenCd overload by the type of
    ''' the third argument. A string selects a unit; an integer selects a viewpoint.
    ''' </summary>
    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal prmTangenCd As String) As List(Of CL_AVERAGE_TANGEN)
        Try
            '一覧取得
            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            ' -1 makes Find accept any viewpoint, so the result holds every viewpoint of the unit.
            _FindStructure.KantenCd = -1

            ' FindAll returns a new list. Removing items from the result, as RemoveKanjiKotoba
            ' does, leaves LIST untouched.
            Return Me.LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal prmKantenCd As Integer) As List(Of CL_AVERAGE_TANGEN)
        Try
            '一覧取得
            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd
            ' The empty string makes Find accept any unit, so the viewpoint filter applies across
            ' all units of the subject.
            _FindStructure.TangenCd = String.Empty
            _FindStructure.KantenCd = prmKantenCd

            Return Me.LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データを返します
    ''' </summary>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmSubjectCd">教科</param>
    ''' <param name="prmTangenCd">検定</param>
    ''' <param name="prmKantenCd">観点</param>
    ''' <returns>データ</returns>
    Public Function FindData(ByVal prmGaki As Integer, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal prmTangenCd As String, _
                             ByVal prmKantenCd As Integer) As CL_AVERAGE_TANGEN
        ' Never returns Nothing: when nothing matches, it returns a new default item. When several
        ' items match, it returns the first in LIST order, so current-database rows win over
        ' original-database rows and normal rows win over mini rows.
        Try
            Dim List As List(Of CL_AVERAGE_TANGEN) = Nothing

            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.KantenCd = prmKantenCd

            List = Me.LIST.FindAll(AddressOf Find)
            If List.Count = 0 Then
                Return New CL_AVERAGE_TANGEN
            Else
                Return List(0)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' An item passes only if it clears all four checks in turn. Each check passes on an exact
    ''' match or on a wildcard. For example, Gaki 9, SubjectCd 3, TangenCd "" and KantenCd 99 match
    ''' every subject-3 item of every term.
    ''' </summary>
    Private Function Find(ByVal x As CL_AVERAGE_TANGEN) As Boolean
        Try
            '学期
            If ((x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1) OrElse _FindStructure.Gaki = 9) Then
                '教科
                If (x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1) Then
                    '検定
                    If (x.TangenCd = _FindStructure.TangenCd OrElse
                        String.IsNullOrEmpty(_FindStructure.TangenCd)) OrElse
                        _FindStructure.TangenCd = "9999999999" Then
                        '観点
                        If ((x.KantenCd = _FindStructure.KantenCd OrElse _FindStructure.KantenCd = -1) OrElse _FindStructure.KantenCd = 99) Then
                            ' Reached only when term, subject, unit and viewpoint have all passed.
                            Return True
                        End If
                    End If
                End If
            End If
            Return False

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "Tokuten Average"
    ''' <summary>
    ''' 学年得点、平均得点のリストを返します
    ''' </summary>
    ''' <param name="prmCL">処理コレクション</param>
    ''' <returns>list</returns>
    Public Function GetGakunenTokutenAve(ByVal prmCL As CL,
                                         ByVal prmGaki As Integer,
                                         ByVal prmSubjectCd As Integer,
                                         ByVal prmTangenCd As String) As List(Of CL_AVERAGE_TANGEN)
        ' Item values are returned unchanged. The result is the unit's items for the term and
        ' subject, minus the ones GetTokutenAve drops.
        Dim L_CL_AVERAGE As List(Of CL_AVERAGE_TANGEN) = FindList(prmGaki, _
                                                                  prmSubjectCd, _
                                                                  prmTangenCd)
        Return GetTokutenAve(prmCL, L_CL_AVERAGE)
    End Function

    ''' <summary>
    ''' 学年、観点、単元ごとの学年得点、平均得点のリストを返します
    ''' </summary>
    ''' <param name="prmCL">処理コレクション</param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <param name="prmKantenCd">観点コード</param>
    ''' <returns>得点リスト</returns>
    Public Function GetGakunenKantenTangenTokutenAve(ByVal prmCL As CL,
                                                     ByVal prmGaki As Integer,
                                                     ByVal prmSubjectCd As Integer,
                                                     ByVal prmKantenCd As Integer) As List(Of CL_AVERAGE_TANGEN)
        ' Same as the unit version, but selects one viewpoint across all units of the term and
        ' subject.
        Dim L_CL_AVERAGE As List(Of CL_AVERAGE_TANGEN) = FindList(prmGaki, prmSubjectCd, prmKantenCd)
        Return GetTokutenAve(prmCL, L_CL_AVERAGE)
    End Function

    ''' <summary>
    ''' リストの得点、平均得点を設定します
    ''' </summary>
    ''' <param name="prmCL">処理コレクション</param>
    ''' <param name="L_CL_AVERAGE">学年、観点、単元ごとの得点リスト</param>
    ''' <returns>得点リスト</returns>
    Private Function GetTokutenAve(ByVal prmCL As CL,
                                         ByVal L_CL_AVERAGE As List(Of CL_AVERAGE_TANGEN)) As List(Of CL_AVERAGE_TANGEN)

        ' Filters without changing values. For each item it looks up the subject setting, the unit
        ' and the viewpoint at the item's Nyujun, and keeps the item only if every check passes.
        ' The input list is not modified; kept items are added to a new list.
        Dim List As New List(Of CL_AVERAGE_TANGEN)

        For Each dto As CL_AVERAGE_TANGEN In L_CL_AVERAGE
            Dim Tc As ComTeacher.TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(dto.Gaki, dto.SubjectCd)
            Dim TCTANGEN As ComTeacher.TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(dto.Gaki, dto.SubjectCd, dto.TangenCd)
            ' The viewpoint is looked up by question order (Nyujun), not by KantenCd. The check
            ' below then confirms that the two agree.
            Dim Tokuten As ComTeacher.TC_KANTEN = prmCL.TCN.L_TC_KANTEN.FindData(dto.Gaki, dto.SubjectCd, dto.TangenCd, dto.Nyujun)
            '他の検定で保留した単元は除外する 
            If (TCTANGEN.HoryuFlg = 1) Then
                Continue For
            End If

            '観点表の判定
            Select Case TCTANGEN.TangenKbn
                ' EBookPrint units count only when the subject's PHanFlg is 1, and EBookView units
                ' only when VHanFlg is 1. Other unit kinds are not gated here.
                Case InputCharTypeExtend.ToID(clsCst.単元区分.EBookPrint)
                    If (Tc.PHanFlg <> 1) Then
                        Continue For
                    End If
                Case InputCharTypeExtend.ToID(clsCst.単元区分.EBookView)
                    If (Tc.VHanFlg <> 1) Then
                        Continue For
                    End If
            End Select

            'DBの未処理データの除外
            If dto.TokutenEx = -1 Then
                Continue For
            End If

            '入力済の得点のみ設定する。
            If (Tokuten.KantenCd = dto.KantenCd And Tokuten.Nyujun = dto.Nyujun) Then
                ' The TC_KANTEN found at the item's Nyujun must carry the same KantenCd. If the
                ' lookup gives another code or order, the item is left out.
                List.Add(dto)
            End If
        Next

        Return List
    End Function
#End Region

#Region "問題別達成率"

    ''' <summary>
    ''' Same as GetGakunenTokutenAve, except that viewpoints 5 and 6 are removed before filtering.
    ''' </summary>
    Public Function getTotatsuAvg(ByVal prmCL As CL,
                                ByVal prmGaki As Integer,
                                ByVal prmSubjectCd As Integer,
                                ByVal prmTangenCd As String) As List(Of CL_AVERAGE_TANGEN)
        Dim L_CL_AVERAGE As List(Of CL_AVERAGE_TANGEN) = FindList(prmGaki, _
                                                                   prmSubjectCd, _
                                                                   prmTangenCd)
        ' Acts on the list that FindAll just produced, so LIST keeps its viewpoint 5 and 6 items.
        RemoveKanjiKotoba(L_CL_AVERAGE)

        Return GetTokutenAve(prmCL, L_CL_AVERAGE)
    End Function

    ''' <summary>
    ''' Removes in place from the caller's list. It walks from the end so that RemoveAt does not
    ''' shift items still to be visited. For example, codes [5, 1, 6] lose index 2, then index 0,
    ''' leaving [1].
    ''' </summary>
    Public Sub RemoveKanjiKotoba(ByVal prmL_CL_AVERAGE As List(Of CL_AVERAGE_TANGEN))

        For i As Integer = prmL_CL_AVERAGE.Count - 1 To 0 Step -1
            Dim dto As CL_AVERAGE_TANGEN = prmL_CL_AVERAGE.Item(i)
            If ((dto.KantenCd = 5) OrElse (dto.KantenCd = 6)) Then
                prmL_CL_AVERAGE.RemoveAt(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' リストの得点、平均得点を設定します
    ''' </summary>
    ''' <param name="prmCL">処理コレクション</param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <returns>得点リスト</returns>
    Public Function GetSubjectGroupTokutenAve(ByVal prmCL As CL,
                                              ByVal prmGaki As Integer,
                                              ByVal prmSubjectCd As Integer) As List(Of CL_AVERAGE_TANGEN)
        ' Unlike the other Tokuten methods, this skips GetTokutenAve. Held units, gated e-book
        ' units and TokutenEx -1 rows are all included.
        Return FindList(prmGaki, prmSubjectCd)
    End Function

    ''' <summary>
    ''' Builds a copy whose TokutenEx is the per-row average. For example, TokutenEx 25 with Count 4
    ''' gives 6.25, and ToHalfAdjust with 0 digits is applied to that value.
    ''' </summary>
    Private Function setDto(ByVal dto As CL_AVERAGE_TANGEN) As CL_AVERAGE_TANGEN
        Dim newDto As New CL_AVERAGE_TANGEN
        newDto.Gaki = dto.Gaki
        newDto.HaitenEx = dto.HaitenEx
        newDto.TokutenEx = ToHalfAdjust(dto.TokutenEx / dto.Count, 0)
        newDto.KantenCd = dto.KantenCd
        newDto.TangenCd = dto.TangenCd
        newDto.Nyujun = dto.Nyujun
        Return newDto
    End Function
#End Region

#Region "国算プリント"
    ''' <summary>
    ''' Collects the items of every mini unit for the global G_Nen, the given term, mini kind 1 and
    ''' the subject, then pools them into one total per viewpoint.
    ''' </summary>
    Public Function getKokusanPrint(ByVal prmTC As ComTeacher.TC,
                                    ByVal prmCL As CL,
                                    ByVal prmSubjectCd As Integer,
                                    ByVal prmGaki As Integer) As List(Of CL_AVERAGE_TANGEN)

        Dim TanganList As List(Of ComTeacher.TC_TANGEN_MINI) = prmTC.L_TC_TANGEN_MINI.FindList(G_Nen, prmGaki, 1, prmSubjectCd)
        Dim AvgList As New List(Of CL_AVERAGE_TANGEN)
        For Each tanDto As ComTeacher.TC_TANGEN_MINI In TanganList
            ' Takes all viewpoints of each mini unit; setKokusanPrint keeps the ones that appear
            ' in the mini viewpoint table.
            AvgList.AddRange(FindList(tanDto.Gaki, tanDto.SubjectCd, tanDto.TangenCd))
        Next
        Return setKokusanPrint(AvgList, prmCL)
    End Function

    ''' <summary>
    ''' Copies each item once for every mini viewpoint of its unit that has the same KantenCd and
    ''' Nyujun, tags the copy with TangenCd "31", and hands the copies to kokusanTotal.
    ''' </summary>
    Private Function setKokusanPrint(ByVal L_CL_AVERAGE As List(Of CL_AVERAGE_TANGEN), ByVal prmCL As CL) As List(Of CL_AVERAGE_TANGEN)
        Dim List As New List(Of CL_AVERAGE_TANGEN)
        For Each dto As CL_AVERAGE_TANGEN In L_CL_AVERAGE
            ' The mini viewpoints come from prmCL.TC, keyed by kind 1 and the item's unit code.
            Dim L_Kanten As List(Of ComTeacher.TC_KANTEN_MINI) = prmCL.TC.L_TC_KANTEN_MINI.FindList(1, dto.TangenCd)
            For Each dto1 As ComTeacher.TC_KANTEN_MINI In L_Kanten
                If dto1.KantenCd = dto.KantenCd And dto1.Nyujun = dto.Nyujun Then
                    Dim newDto As New CL_AVERAGE_TANGEN
                    newDto.Gaki = dto.Gaki
                    newDto.HaitenEx = dto.HaitenEx
                    newDto.TokutenEx = dto.TokutenEx
                    newDto.KantenCd = dto.KantenCd
                    newDto.Count = dto.Count
                    ' getValue tests for this TangenCd to decide whether an item is matched by
                    ' viewpoint instead of by question order.
                    newDto.TangenCd = "31"
                    newDto.Nyujun = dto.Nyujun
                    List.Add(newDto)
                End If
            Next
        Next

        Return kokusanTotal(List, prmCL)
    End Function

    ''' <summary>
    ''' Produces at most one total per viewpoint code 1 to 6. HaitenEx and TokutenEx are summed
    ''' across all matching items, while Gaki, Nyujun and Count come from the last match. Items with
    ''' any other KantenCd are dropped.
    ''' </summary>
    Private Function kokusanTotal(ByVal list As List(Of CL_AVERAGE_TANGEN), ByVal prmCL As CL) As List(Of CL_AVERAGE_TANGEN)
        Dim totalList As New List(Of CL_AVERAGE_TANGEN)
        Dim arrKanten() As Integer = New Integer() {1, 2, 3, 4, 5, 6}
        For Each cd As Integer In arrKanten
            Dim Gaki As Integer = 0
            Dim Tokuten As Decimal = 0
            Dim Haiten As Decimal = 0
            Dim Nyujun As Integer = 0
            Dim Count As Integer = 0
            For Each dto As CL_AVERAGE_TANGEN In list.FindAll(Function(x As CL_AVERAGE_TANGEN) x.KantenCd = cd)
                ' These three values are overwritten on each pass rather than summed, so the last
                ' matching item decides them.
                Gaki = dto.Gaki
                Haiten += dto.HaitenEx
                Tokuten += dto.TokutenEx
                Nyujun = dto.Nyujun
                Count = dto.Count
            Next

            ' A code gets a total only when it has at least one item. For example, two code-2
            ' items with TokutenEx 30 and 20 and HaitenEx 50 and 40 give one total with TokutenEx
            ' 50, HaitenEx 90 and the second item's Count.
            If list.FindAll(Function(x As CL_AVERAGE_TANGEN) x.KantenCd = cd).Count <> 0 Then
                Dim totalDto As New CL_AVERAGE_TANGEN
                totalDto.Gaki = Gaki
                totalDto.HaitenEx = Haiten
                totalDto.TokutenEx = Tokuten
                totalDto.KantenCd = cd
                totalDto.TangenCd = "31"
                totalDto.Count = Count
                totalDto.Nyujun = Nyujun
                totalList.Add(totalDto)
            End If
        Next
        Return totalList
    End Function

    ''' <summary>
    ''' Adds up the per-row averages into TokutenEx and computes an overall percentage from the raw
    ''' sums. For example, rows (60, Count 3, HaitenEx 100) and (40, Count 2, HaitenEx 80) give
    ''' averages 20 + 20 = 40 and sums 100 / 180. That is 55.5 percent, which ToRoundDown with 0
    ''' digits is applied to.
    ''' </summary>
    Public Function getTotalData(ByVal list As List(Of CL_AVERAGE_TANGEN)) As CL_AVERAGE_TANGEN
        Dim dto As New CL_AVERAGE_TANGEN
        Dim sumTokuten = New Decimal, sumHaiten As Decimal = New Decimal
        dto.TokutenEx = 0
        dto.Totatsu = 0
        For Each totalDto As CL_AVERAGE_TANGEN In list
            ' Rows with TokutenEx -1 add nothing to the averages or to either sum.
            If totalDto.TokutenEx <> -1 Then
                dto.TokutenEx += ToHalfAdjust(totalDto.TokutenEx / totalDto.Count, 0)
                sumTokuten += totalDto.TokutenEx
                sumHaiten += totalDto.HaitenEx
            End If
        Next
        ' Totatsu stays 0 when the summed averages are 0, even if some points were possible.
        If dto.TokutenEx <> 0 Then
            dto.Totatsu = ToRoundDown((sumTokuten / sumHaiten) * 100, 0)
        End If

        Return dto
    End Function

    ''' <summary>
    ''' Same calculation as getTotalData, but without the -1 check, so every row in the list takes
    ''' part in the sums.
    ''' </summary>
    Public Function getTotalDataKanten(ByVal list As List(Of CL_AVERAGE_TANGEN)) As CL_AVERAGE_TANGEN
        Dim count As Integer = 0
        Dim dto As New CL_AVERAGE_TANGEN
        Dim sumTokuten = New Decimal, sumHaiten As Decimal = New Decimal
        dto.TokutenEx = 0
        dto.Totatsu = 0
        For Each totalDto As CL_AVERAGE_TANGEN In list
            dto.TokutenEx += ToHalfAdjust(totalDto.TokutenEx / totalDto.Count, 0)
            sumTokuten += totalDto.TokutenEx
            sumHaiten += totalDto.HaitenEx
            count += 1
        Next
        If dto.TokutenEx <> 0 Then
            dto.Totatsu = ToRoundDown((sumTokuten / sumHaiten) * 100, 0)
        End If
        Return dto
    End Function

    ''' <summary>
    ''' Returns Nothing unless the item matches. Callers must check for Nothing before using the
    ''' result.
    ''' </summary>
    Public Function getValue(ByVal Nyujun As Integer, KantenCd As Integer, ByVal TangenCd As String, ByVal dto As CL_AVERAGE_TANGEN) As CL_AVERAGE_TANGEN
        Dim value As Integer = 0
        Dim rtnDto As CL_AVERAGE_TANGEN = Nothing
        ' Items without TangenCd "31" match by question order. The "31" totals built by
        ' kokusanTotal match by viewpoint code instead.
        If (dto.Nyujun = Nyujun And dto.TangenCd <> "31") _
            Or (dto.KantenCd = KantenCd And dto.TangenCd = "31") Then
            ' The returned item holds only the row average (TokutenEx / Count, ToHalfAdjust with 0
            ' digits) plus the caller's TangenCd and KantenCd, not the item's own.
            rtnDto = setKantenTotalTokuten(ToHalfAdjust(dto.TokutenEx / dto.Count, 0), TangenCd, KantenCd)
        End If

        Return rtnDto
    End Function

    ''' <summary>
    ''' Builds a bare item carrying only the three given values; every other field keeps its
    ''' default.
    ''' </summary>
    Private Function setKantenTotalTokuten(ByVal tokuten As Integer, tangenCd As String, kantenCd As Integer) As CL_AVERAGE_TANGEN
        Dim DTO As New CL_AVERAGE_TANGEN
        DTO.TokutenEx = tokuten
        DTO.KantenCd = kantenCd
        DTO.TangenCd = tangenCd
        Return DTO
    End Function
#End Region

#Region "TotatsuBunseki"
    ''' <summary>
    ''' Gathers the filtered items of each selected unit. For units of kind Kokusanprint it also
    ''' gathers the per-viewpoint mini totals of that unit's term.
    ''' </summary>
    Public Function getAnalysisData_Tangen(ByVal prmCL As CL,
                                           ByVal prmSubjectCd As Integer,
                                           ByVal prmGaki As Integer,
                                           ByVal blnSentakuTangen As Boolean) As List(Of CL_AVERAGE_TANGEN)

        Dim List As New List(Of CL_AVERAGE_TANGEN)
        Dim ftangenlist As List(Of ComTeacher.TC_TANGEN)
        ' True picks the subject's units chosen in 選択単元. False narrows them by prmGaki.
        If blnSentakuTangen = True Then
            ftangenlist = prmCL.TCN.L_TC_TANGEN.PickupTangen(prmCL.TCN, prmSubjectCd)
        Else
            ftangenlist = prmCL.TCN.L_TC_TANGEN.PickupTangen(prmCL.TCN, prmGaki, prmSubjectCd)
        End If

        List = GetTokutenAve(prmCL, List)
        For Each dto As ComTeacher.TC_TANGEN In ftangenlist
            ' Each unit is looked up with its own term and subject from the unit list, not with
            ' prmGaki.
            List.AddRange(GetTokutenAve(prmCL, FindList(dto.Gaki, _
                                   dto.SubjectCd, _
                                   dto.TangenCd)))

            ' The mini totals are built per mini unit, one setKokusanPrint call each, so a
            ' viewpoint can appear once per mini unit. getKokusanPrint instead pools all mini
            ' units before totalling. These mini totals do not pass through GetTokutenAve.
            If dto.TangenKbn = CInt(InputCharTypeExtend.ToID(clsCst.単元区分.Kokusanprint)) Then
                ' Mini units are chosen by the global G_Nen and the parent unit's term, using
                ' prmCL.TC.
                Dim miniList As List(Of ComTeacher.TC_TANGEN_MINI) = prmCL.TC.L_TC_TANGEN_MINI.FindList(G_Nen, dto.Gaki, 1, prmSubjectCd)
                For Each tanDto As ComTeacher.TC_TANGEN_MINI In miniList
                    List.AddRange(setKokusanPrint(FindList(tanDto.Gaki, _
                                                           tanDto.SubjectCd, _
                                                           tanDto.TangenCd), prmCL))
                Next
            End If
        Next

        Return List
    End Function
#End Region

#Region "Totatsu Kantenbetsu"

    ''' <summary>
    ''' 観点別得点を返します
    ''' </summary>
    ''' <param name="prmCL">処理コレクション</param>
    ''' <returns>得点</returns>
    Public Function GetKantenTotatuAve(ByVal prmCL As CL,
                                              ByVal prmGaki As Integer,
                                              ByVal prmSubjectCd As Integer,
                                              ByVal prmKantenCd As Integer,
                                              ByVal blnSentakuTangen As Boolean) As Decimal
        ' Returns the achievement percentage for one viewpoint, or for all viewpoints when
        ' KantenCd is -1 or 99, over the selected units plus any mini totals. It returns -1 when
        ' no points are possible.
        Dim KantenCd As Integer = prmKantenCd

        Dim L_CL_AVERAGE As New List(Of CL_AVERAGE_TANGEN)
        Dim ftangenlist As List(Of ComTeacher.TC_TANGEN)
        If blnSentakuTangen = True Then
            ftangenlist = prmCL.TCN.L_TC_TANGEN.PickupTangen(prmCL.TCN, prmSubjectCd)
        Else
            ftangenlist = prmCL.TCN.L_TC_TANGEN.PickupTangen(prmCL.TCN, prmGaki, prmSubjectCd)
        End If

        For Each TcTangen As ComTeacher.TC_TANGEN In ftangenlist
            ' Reads from prmCL.L_CL_AVERAGE_TANGEN, not from this instance, and passes prmGaki
            ' rather than the unit's own term.
            Dim L_CL_AVERAGE1 As List(Of CL_AVERAGE_TANGEN) = prmCL.L_CL_AVERAGE_TANGEN.GetGakunenTokutenAve(prmCL, _
                                                                                                       prmGaki, _
                                                                                                       prmSubjectCd, _
                                                                                                       TcTangen.TangenCd)

            '国語は知技知技を観点別得点に含めない
            If prmSubjectCd.ToString() = InputCharTypeExtend.ToID(clsCst.教科コード.Kokugo) AndAlso _
               TcTangen.Gengo = clsCst.ペア区分.後 Then
                ' Walks from the end so that RemoveAt leaves the items still to be checked in
                ' place.
                For i As Integer = L_CL_AVERAGE1.Count - 1 To 0 Step -1
                    If L_CL_AVERAGE1.Item(i).KantenCd = clsCst.C_知技知技 Then
                        L_CL_AVERAGE1.RemoveAt(i)
                    End If
                Next
            End If

            L_CL_AVERAGE.AddRange(L_CL_AVERAGE1)
            '国語算数系
            Select Case TcTangen.TangenKbn
                Case InputCharTypeExtend.ToID(clsCst.単元区分.Kokusanprint)
                    ' For each Kokusanprint unit, adds the mini totals pooled by getKokusanPrint
                    ' for that unit's term and subject.
                    L_CL_AVERAGE.AddRange(prmCL.L_CL_AVERAGE_TANGEN.getKokusanPrint(prmCL.TC, _
                                                                       prmCL, _
                                                                       TcTangen.SubjectCd, _
                                                                       TcTangen.Gaki))
            End Select
        Next

        ' -1 and 99 keep every collected item. Any other code is matched by MatchKanten against
        ' each item's KantenCd.
        If KantenCd = -1 OrElse KantenCd = 99 Then
            Return GetTotatuAve(prmCL, L_CL_AVERAGE, blnSentakuTangen)
        Else
            Return GetTotatuAve(prmCL, L_CL_AVERAGE.FindAll(Function(x As CL_AVERAGE_TANGEN) MatchKanten(KantenCd, x.KantenCd)), blnSentakuTangen)
        End If
    End Function
    ''' <summary>
    ''' 達成率を設定します
    ''' </summary>
    ''' <param name="prmCL">処理コレクション</param>
    ''' <param name="L_CL_AVERAGE">学年、観点、単元ごとの得点リスト</param>
    ''' <returns>得点リスト</returns>
    Private Function GetTotatuAve(ByVal prmCL As CL, _
                                  ByVal L_CL_AVERAGE As List(Of CL_AVERAGE_TANGEN), _
                                  ByVal blnSentakuTangen As Boolean) As Decimal
        ' Sums TokutenEx and HaitenEx over the items that pass the same held-unit and e-book
        ' checks as GetTokutenAve, and returns the percentage without rounding. For example, 45
        ' points out of 60 gives 75.
        Dim Haiten As Decimal = 0
        Dim Tokuten As Decimal = 0
        For Each dto As CL_AVERAGE_TANGEN In L_CL_AVERAGE
            Dim Tc As ComTeacher.TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(dto.Gaki, dto.SubjectCd)
            Dim tctangen As ComTeacher.TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(dto.Gaki, dto.SubjectCd, dto.TangenCd)
            '他の検定で保留した単元は除外する 　
            If (tctangen.HoryuFlg = 1) Then
                Continue For
            End If

            '観点表の判定
            Select Case tctangen.TangenKbn
                ' Same gate as in GetTokutenAve: EBookPrint needs PHanFlg 1 and EBookView needs
                ' VHanFlg 1.
                Case InputCharTypeExtend.ToID(clsCst.単元区分.EBookPrint)
                    If (Tc.PHanFlg <> 1) Then
                        Continue For
                    End If
                Case InputCharTypeExtend.ToID(clsCst.単元区分.EBookView)
                    If (Tc.VHanFlg <> 1) Then
                        Continue For
                    End If
            End Select

            Tokuten += dto.TokutenEx
            Haiten += dto.HaitenEx
        Next

        ' -1 marks an empty or fully excluded list, so it can be told apart from a real 0 percent
        ' and no division by zero takes place.
        If Haiten = 0 Then
            Return -1
        Else
            ' Decimal division with no rounding. For example, 1 out of 3 gives 33.333… and the
            ' caller decides how to round it.
            Return Tokuten / Haiten * 100
        End If
    End Function
#End Region

End Class
