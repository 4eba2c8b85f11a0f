' Loads stored test scores from the database into an in-memory list of JD_TEST items, lets callers
' search and edit that list, and writes it back item by item. The loading constructors run
' SelectList, which turns each row returned by SelectData into a JD_TEST and, when a kanten list
' is supplied, derives Ritu and an A/B/C Hyoka. Searches put their criteria into the shared
' _FindStructure field before List.FindAll calls a predicate, so every FindList, FindData and
' SetData call overwrites it. The import and merge methods build or update items through FindData
' and SetData and set AddFlg, ModFlg and DelFlg. updateD_TOKUTEN later persists the items and
' drops the deleted ones.
Imports System.Text
Imports System.Math
Imports ComLib.DB
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL

''' <summary>
''' D_TOKUTEN クラス
''' </summary>
''' <remarks></remarks>
Public Class LIST_JD_TEST
    ''' <summary>
    ''' Loaded items. This stays Nothing until a loading constructor runs SelectList or a caller
    ''' assigns it, so the parameterless constructor leaves every search and update method without a
    ''' list.
    ''' </summary>
    Public Property LIST As List(Of JD_TEST) = Nothing

    ''' <summary>
    ''' Database used by SelectData and passed to each item's updateD_TOKUTEN.
    ''' </summary>
    Private _DB As clsDB = Nothing
    ''' <summary>
    ''' Search criteria read by the Find, KeyFind and KeyFind2 predicates. Each search overwrites
    ''' every field before calling FindAll, so a search started during another would change that
    ''' search's criteria.
    ''' </summary>
    Private _FindStructure As New FindStructure
    ''' <summary>
    ''' Kanten settings used to derive Ritu and Hyoka while loading. When this is Nothing, scored
    ''' items keep their default Ritu and Hyoka.
    ''' </summary>
    Private _L_TC_KANTEN As ComTeacher.LIST_TC_KANTEN = Nothing


    'サブクラスの生成
    Public Sub New(ByVal prmDB As clsDB, ByVal prmCL As CL, ByVal prmClassId As String)

        Try

            ' The kanten list must be assigned before SelectList runs, because SelectList reads it
            ' for each row to grade the score.
            _DB = prmDB
            _L_TC_KANTEN = prmCL.TCN.L_TC_KANTEN
            ' Loads only the given class. An empty id here would instead apply the G_Nen and
            ' G_TeacherId filter in SelectData, because prmAll is False.
            SelectList(prmClassId, False)

        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' 学校・学年に所属するクラスのリスト
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Public Sub New(prmDB As clsDB)
        Try

            _DB = prmDB
            _L_TC_KANTEN = Nothing
            ' With no kanten list and prmAll True, SelectData adds no WHERE filter, so rows for
            ' every class and teacher are loaded, ordered by Kumi and ClassId first.
            SelectList(String.Empty, True)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Builds an empty holder. LIST is not created, so it must be assigned before any search,
    ''' SetData or update call.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Replaces LIST with a fresh list built from SelectData, so any unsaved changes in the
    ''' previous list are discarded.
    ''' </summary>
    Private Sub SelectList(ByVal prmClassId As String, ByVal prmAll As Boolean)

        Try

            LIST = New List(Of JD_TEST)
            Using dt As DataTable = SelectData(prmClassId, prmAll)
                For Each dr As DataRow In dt.Rows
                    Dim x As New JD_TEST
                    x.JidoId = dr("JidoId").ToString
                    ' gfncNullDefInt turns the text of each column into the Integer fields. A
                    ' Tokuten of -1 is treated below as no score.
                    x.Gaki = clsUtil.gfncNullDefInt(dr("Gaki").ToString)
                    x.SubjectCd = clsUtil.gfncNullDefInt(dr("SubjectCd").ToString)
                    x.TangenCd = dr("TangenCd").ToString
                    x.Syosetsu = clsUtil.gfncNullDefInt(dr("Syosetsu").ToString)
                    x.Nyujun = clsUtil.gfncNullDefInt(dr("Nyujun").ToString)
                    ' The KantenCd column goes to PKantenCd and the RyoikiCd column goes to
                    ' CKantenCd.
                    x.PKantenCd = clsUtil.gfncNullDefInt(dr("KantenCd").ToString)
                    x.CKantenCd = clsUtil.gfncNullDefInt(dr("RyoikiCd").ToString)
                    x.Tokuten = clsUtil.gfncNullDefInt(dr("Tokuten").ToString)
                    ' OmomiRitsu is a weight from M_TANGEN, applied to the raw score as a
                    ' percentage.
                    Dim intOmomiRitsu As Integer = clsUtil.gfncNullDefInt(dr("OmomiRitsu").ToString)
                    If x.Tokuten <> -1 Then
                        ' Weighted score as Decimal. For example, Tokuten 45 with OmomiRitsu 50
                        ' gives 45 * 50 / 100 = 22.5.
                        Dim decTokutenEx As Decimal = CDec(x.Tokuten) * intOmomiRitsu / 100
                        ' The lookup uses Gaki, SubjectCd, TangenCd and Nyujun. The settings it
                        ' finds supply the divisor for Ritu and the two grade thresholds.
                        If Not _L_TC_KANTEN Is Nothing Then
                            '配点を取得　・・・ A/配点 B/配点
                            Dim TC_KANTEN As ComTeacher.TC_KANTEN = _L_TC_KANTEN.FindData(x.Gaki, x.SubjectCd, x.TangenCd, x.Nyujun)
                            ' A zero Haiten is marked with Ritu -1, and the division below is then
                            ' not run.
                            If TC_KANTEN.Haiten = 0 Then
                                x.Ritu = -1
                            Else
                                ' Percentage of the weighted score against HaitenEx, truncated.
                                ' For example, 22.5 against a HaitenEx of 25 gives 90.
                                x.Ritu = clsUtil.ToRoundDown(decTokutenEx / TC_KANTEN.HaitenEx * 100, 0)
                            End If
                            ' The weighted score is truncated before the comparison, so 22.5
                            ' competes as 22. With HyokaAEx 20 and HyokaBEx 12 it gets A, while
                            ' 11.9 truncates to 11 and gets C.
                            If clsUtil.ToRoundDown(decTokutenEx, 0) >= TC_KANTEN.HyokaAEx Then
                                x.Hyoka = "A"
                            ElseIf clsUtil.ToRoundDown(decTokutenEx, 0) >= TC_KANTEN.HyokaBEx Then
                                x.Hyoka = "B"
                            Else
                                x.Hyoka = "C"
                            End If
                        End If
                        ' TokutenEx is set for every scored row, whether or not a kanten list
                        ' exists.
                        x.TokutenEx = decTokutenEx
                    Else
                        ' No score (-1): Ritu -1 and an empty Hyoka mark the item as ungraded, and
                        ' TokutenEx keeps its default.
                        x.Ritu = -1
                        x.Hyoka = String.Empty
                    End If
                    x.Ketsu = clsUtil.gfncNullDefInt(dr("Ketsu").ToString)
                    ' Loaded items start with AddFlg and ModFlg at 0. SetData and
                    ' KanjiKotobaToChigi set these flags to 1 on the items they add or change.
                    x.AddFlg = 0
                    x.ModFlg = 0

                    LIST.Add(x)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Builds and runs the score query. All six tables are inner-joined, so a D_TOKUTEN row appears
    ''' only when its student, class, M_TANGEN and M_KANTEN rows exist for the same TeacherId and
    ''' Nendo.
    ''' </summary>
    Private Function SelectData(ByVal prmClassId As String, ByVal prmAll As Boolean) As DataTable
        Try
            SelectData = Nothing

            Dim sb As New StringBuilder
            sb.AppendLine(" SELECT ")
            sb.AppendLine("      F.JidoId ")
            sb.AppendLine("     ,F.SubjectCd ")
            sb.AppendLine("     ,D.Gaki ")
            sb.AppendLine("     ,F.TangenCd ")
            sb.AppendLine("     ,F.Syosetsu ")
            sb.AppendLine("     ,F.Nyujun ")
            sb.AppendLine("     ,F.KantenCd ")
            sb.AppendLine("     ,F.RyoikiCd ")
            sb.AppendLine("     ,F.Tokuten ")
            sb.AppendLine("     ,F.Ketsu ")
            sb.AppendLine("     ,E.Haiten ")
            sb.AppendLine("     ,E.HyokaA ")
            sb.AppendLine("     ,E.HyokaB ")
            sb.AppendLine("     ,C.TeacherId ")
            sb.AppendLine("     ,C.Nen ")
            sb.AppendLine("     ,D.OmomiRitsu ")
            sb.AppendLine(" FROM ")
            sb.AppendLine("     D_JIDO_CLASS A ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     D_JIDO B ")
            sb.AppendLine(" ON ")
            ' D_JIDO is joined on A.ClassIdJido, while the class filter below uses A.ClassId. The
            ' two can differ unless the A.ClassIdJido = A.ClassId condition is applied.
            sb.AppendLine("     A.ClassIdJido = B.ClassId ")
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
            sb.AppendLine("     E.Nyujun = F.Nyujun ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     E.KantenCd = F.KantenCd ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     E.RyoikiCd = F.RyoikiCd ")
            sb.AppendLine(" WHERE ")
            ' Always-true condition, so each optional filter below can start with AND.
            sb.AppendLine("     0 = 0 ")

            ' There are three modes. A class id filters by A.ClassId alone. An empty id with
            ' prmAll False filters by the global G_Nen and G_TeacherId and keeps only rows where
            ' ClassIdJido equals ClassId. An empty id with prmAll True adds no filter.
            If Not String.IsNullOrEmpty(prmClassId) Then

                sb.AppendLine(" AND ")
                sb.AppendLine("     A.ClassId = " & clsUtil.gfncNullCnvStr(prmClassId))

            Else

                If prmAll = False Then

                    sb.AppendLine(" AND ")
                    sb.AppendLine("     C.Nen = " & clsUtil.gfncNullCnvInt(G_Nen.ToString))
                    sb.AppendLine(" AND ")
                    sb.AppendLine("     A.ClassIdJido = A.ClassId")
                    sb.AppendLine(" AND ")
                    sb.AppendLine("     C.TeacherId =" & clsUtil.gfncNullCnvStr(G_TeacherId))

                End If

            End If

            sb.AppendLine(" ORDER BY ")
            ' Within one class, rows run by MeiboNo. Without a class id, rows are grouped by Kumi
            ' and ClassId first, then MeiboNo. Both orders end with the same score keys.
            If Not String.IsNullOrEmpty(prmClassId) Then

                sb.AppendLine("      A.MeiboNo ")
                sb.AppendLine("     ,F.SubjectCd ")
                sb.AppendLine("     ,D.Gaki ")
                sb.AppendLine("     ,F.TangenCd ")
                sb.AppendLine("     ,F.Syosetsu ")
                sb.AppendLine("     ,F.Nyujun ")
                sb.AppendLine("     ,F.KantenCd ")
                sb.AppendLine("     ,F.RyoikiCd ")

            Else
                sb.AppendLine("      C.Kumi ")
                sb.AppendLine("     ,C.ClassId ")
                sb.AppendLine("     ,A.MeiboNo ")
                sb.AppendLine("     ,F.SubjectCd ")
                sb.AppendLine("     ,D.Gaki ")
                sb.AppendLine("     ,F.TangenCd ")
                sb.AppendLine("     ,F.Syosetsu ")
                sb.AppendLine("     ,F.Nyujun ")
                sb.AppendLine("     ,F.KantenCd ")
                sb.AppendLine("     ,F.RyoikiCd ")
            End If

            ' Fill returns a DataTable, which SelectList disposes through its Using block.
            Return _DB.Fill(sb.ToString)

        Catch ex As Exception
            Throw
        End Try
    End Function
#Region "4教科のテストの数を取得"
    ''' <summary>
    ''' Counts D_TOKUTEN rows for the current G_Nen, G_TeacherId and G_Nendo that meet three
    ''' conditions: the subject is one of the four codes Ko, Su, Ri and Sh; the M_TANGEN row has
    ''' TangenKbn 単元区分.Human; and the TangenCd also appears in S_CHIRYO of the database at
    ''' Path.P_FixPass.
    ''' </summary>
    Public Shared Function Get4SubjectsCount(ByVal prmDB As clsDB) As Integer
        Get4SubjectsCount = 0
        Try
            ' ATTACH opens the file at Path.P_FixPass under the schema name fixdb on this
            ' connection. The other tables are qualified with main. so they are read from the
            ' primary database.
            prmDB.Execute("ATTACH """ & Path.P_FixPass & """ AS fixdb", False)
            Dim sb As New StringBuilder
            sb.AppendLine(" SELECT ")
            sb.AppendLine("      COUNT(F.JidoId) AS DATA_CNT ")
            sb.AppendLine(" FROM ")
            sb.AppendLine("     D_JIDO_CLASS A ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     D_JIDO B ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     A.ClassIdJido = B.ClassId ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     A.JidoId = B.JidoId ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     main.M_CLASS C ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     B.ClassId = C.ClassId ")
            sb.AppendLine(" AND ")
            ' The year and teacher filters sit in the join condition rather than in WHERE. With
            ' inner joins the result is the same.
            sb.AppendLine("     C.Nen = " & clsUtil.gfncNullCnvInt(G_Nen.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     C.TeacherId =" & clsUtil.gfncNullCnvStr(G_TeacherId))
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     main.M_TANGEN D ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     C.TeacherId = D.TeacherId ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     C.Nendo = D.Nendo ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     C.Nen = D.Nen ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     D.TangenKbn = " & 単元区分.Human.ToID)
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     main.D_TOKUTEN F ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     A.JidoId = F.JidoId ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     D.TangenCd = F.TangenCd")
            sb.AppendLine(" AND ")
            sb.AppendLine("     F.Nendo = " & clsUtil.gfncNullCnvInt(G_Nendo.ToString))
            sb.AppendLine(" AND ")
            ' The parentheses make the OR of the four subject codes bind before the surrounding
            ' AND conditions.
            sb.AppendLine("    (F.SubjectCd = " & 教科コード.Ko.ToID & " OR")
            sb.AppendLine("     F.SubjectCd = " & 教科コード.Su.ToID & " OR")
            sb.AppendLine("     F.SubjectCd = " & 教科コード.Ri.ToID & " OR")
            sb.AppendLine("     F.SubjectCd = " & 教科コード.Sh.ToID & ")")
            sb.AppendLine(" INNER JOIN")
            ' Only units listed in fixdb.S_CHIRYO are counted. A unit listed there more than once
            ' would count its rows once per listing.
            sb.AppendLine("     fixdb.S_CHIRYO G")
            sb.AppendLine(" ON ")
            sb.AppendLine("     F.TangenCd = G.TangenCd ")
            sb.AppendLine(" WHERE ")
            sb.AppendLine("     0 = 0 ")
            sb.AppendLine(" AND ")
            ' Keeps only rows where the student's class link equals the filtered class.
            sb.AppendLine("     A.ClassIdJido = A.ClassId")
            Using dt As DataTable = prmDB.Fill(sb.ToString)
                ' The result stays 0 when no row, or an empty value, comes back.
                If dt.Rows.Count > 0 Then
                    Dim dr As DataRow = dt.Rows(0)
                    If Not String.IsNullOrEmpty(dr(0).ToString) Then
                        Get4SubjectsCount = CInt(dr(0).ToString)
                    End If
                End If
            End Using
            ' Detached after reading, so the fixdb name is free for the ATTACH on the next call.
            prmDB.Execute("DETACH fixdb", False)
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

    ''' <summary>
    ''' リストを検索して返す
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmGaki As Integer) As List(Of JD_TEST)

        Try

            ' Each shorter overload forwards to the seven-argument form and fills the omitted
            ' criteria with -1 or String.Empty, which Find treats as match-anything.
            Return FindList(prmGaki, String.Empty, -1, String.Empty, -1, -1, -1)

        Catch ex As Exception
            Throw
        End Try

    End Function
    ''' <summary>
    ''' リストを検索して返す
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String) As List(Of JD_TEST)

        Try

            ' Passing -1 for prmGaki also matches any Gaki, so a student's items can be listed
            ' across all Gaki values.
            Return FindList(prmGaki, prmJidoId, -1, String.Empty, -1, -1, -1)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' リストを検索して返す
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As List(Of JD_TEST)

        Try

            ' An empty prmJidoId here matches every student, which allows filtering on subject
            ' alone.
            Return FindList(prmGaki, prmJidoId, prmSubjectCd, String.Empty, -1, -1, -1)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' リストを検索して返す
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmTangenCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As List(Of JD_TEST)
        Try

            Return FindList(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, -1, -1, -1)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' リストを検索して返す
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmTangenCd"></param>
    ''' <param name="prmSyosetsu"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmSyosetsu As Integer) As List(Of JD_TEST)

        Try

            ' Syosetsu distinguishes the status values used by the import methods, such as 0 from
            ' SetData with JD_TOKUTEN_MINI and 1 from FromSyosetsumon.
            Return FindList(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, prmSyosetsu, -1, -1)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' リストを検索して返す
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmTangenCd"></param>
    ''' <param name="prmSyosetsu"></param>
    ''' <param name="prmNyujun"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmSyosetsu As Integer, ByVal prmNyujun As Integer) As List(Of JD_TEST)

        Try

            Return FindList(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, prmSyosetsu, prmNyujun, -1)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' リストを検索して返す
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmTangenCd"></param>
    ''' <param name="prmSyosetsu"></param>
    ''' <param name="prmNyujun"></param>
    ''' <param name="prmKantenCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmSyosetsu As Integer, ByVal prmNyujun As Integer, ByVal prmKantenCd As Integer) As List(Of JD_TEST)

        Try
            Dim ret As New List(Of JD_TEST)
            ' The criteria go into the shared field because Find, passed as a Predicate, receives
            ' only the item.
            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Syosetsu = prmSyosetsu
            _FindStructure.Nyujun = prmNyujun
            _FindStructure.KantenCd = prmKantenCd
            ' FindAll returns a new list that holds the same JD_TEST objects, so editing a
            ' returned item edits LIST itself.
            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' データを検索して返す
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmTangenCd"></param>
    ''' <param name="prmSyosetsu"></param>
    ''' <param name="prmNyujun"></param>
    ''' <param name="prmKantenCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmGaki As Integer, _
                             ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmSyosetsu As Integer, ByVal prmNyujun As Integer, ByVal prmKantenCd As Integer) As JD_TEST

        Try
            ' Uses the same criteria as FindList, but returns only the first match in LIST order.
            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Syosetsu = prmSyosetsu
            _FindStructure.Nyujun = prmNyujun
            _FindStructure.KantenCd = prmKantenCd
            Dim ListTEST As List(Of JD_TEST) = LIST.FindAll(AddressOf Find)
            If ListTEST.Count > 0 Then
                ' The returned item is the one held in LIST, so callers that change its fields
                ' change the loaded data directly.
                Return ListTEST(0)
            Else
                ' When nothing matches, a fresh JD_TEST is returned without being added. Callers
                ' fill in its keys and pass it to SetData, which adds it.
                Return New JD_TEST
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Predicate for JD_TEST_KEY lists that matches on JidoId only. An empty criterion matches
    ''' every id.
    ''' </summary>
    Private Function KeyFind(ByVal x As JD_TEST_KEY) As Boolean
        Try

            If x.JidoId <> _FindStructure.JidoId AndAlso Not String.IsNullOrEmpty(_FindStructure.JidoId) Then Return False

            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Predicate for JD_TEST_KEY2 lists that matches on JidoId as KeyFind does, plus SubjectCd,
    ''' where -1 matches any subject.
    ''' </summary>
    Private Function KeyFind2(ByVal x As JD_TEST_KEY2) As Boolean
        Try

            If x.JidoId <> _FindStructure.JidoId AndAlso Not String.IsNullOrEmpty(_FindStructure.JidoId) Then Return False
            If x.SubjectCd <> _FindStructure.SubjectCd AndAlso _FindStructure.SubjectCd <> -1 Then Return False

            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 検索条件に合うデータを返す
    ''' </summary>
    ''' <param name="x"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As JD_TEST) As Boolean
        Try

            ' Each test rejects an item only when its criterion is set and differs. An empty
            ' JidoId or TangenCd, or -1 for a number, skips that test. For example, criteria with
            ' an empty JidoId, SubjectCd 2 and -1 everywhere else keep every item with SubjectCd
            ' 2.
            If x.JidoId <> _FindStructure.JidoId AndAlso Not String.IsNullOrEmpty(_FindStructure.JidoId) Then Return False
            If x.SubjectCd <> _FindStructure.SubjectCd AndAlso _FindStructure.SubjectCd <> -1 Then Return False
            If x.Gaki <> _FindStructure.Gaki AndAlso _FindStructure.Gaki <> -1 Then Return False
            If x.TangenCd <> _FindStructure.TangenCd AndAlso Not String.IsNullOrEmpty(_FindStructure.TangenCd) Then Return False
            If x.Syosetsu <> _FindStructure.Syosetsu AndAlso _FindStructure.Syosetsu <> -1 Then Return False
            If x.Nyujun <> _FindStructure.Nyujun AndAlso _FindStructure.Nyujun <> -1 Then Return False
            ' KantenCd is compared through clsUtil.MatchKanten instead of plain equality. A -1
            ' criterion still matches all items.
            If Not clsUtil.MatchKanten(_FindStructure.KantenCd, x.KantenCd) AndAlso _FindStructure.KantenCd <> -1 Then Return False

            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データの更新
    ''' </summary>
    ''' <param name="prmDAT">更新するデータ</param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal prmDAT As JD_TEST)

        ' Gaki -1 makes the lookup ignore Gaki, so an item that matches on the other keys but has
        ' a different Gaki counts as the same row.
        _FindStructure.Gaki = -1
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.SubjectCd = prmDAT.SubjectCd
        _FindStructure.TangenCd = prmDAT.TangenCd
        _FindStructure.Syosetsu = prmDAT.Syosetsu
        _FindStructure.Nyujun = prmDAT.Nyujun
        _FindStructure.KantenCd = prmDAT.KantenCd
        Dim ListTEST As List(Of JD_TEST) = LIST.FindAll(AddressOf Find)
        If ListTEST.Count = 0 Then
            ' No match: the caller's object itself is marked AddFlg 1 and stored, so later edits
            ' to that object also change LIST.
            prmDAT.AddFlg = 1
            LIST.Add(prmDAT)
            Return
        End If
        ' Match: the first item takes the new values through CopyProperty. When prmDAT came from
        ' FindData, it is that same item.
        ListTEST(0).CopyProperty(prmDAT)
    End Sub

    ''' <summary>
    ''' データの更新
    ''' </summary>
    ''' <param name="prmDAT">更新するデータ</param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal prmDAT As JD_TOKUTEN_MINI, ByVal prmTC_TANGEN As ComTeacher.TC_TANGEN, ByVal prmTC_KANTEN As ComTeacher.TC_KANTEN, ByVal prmNyujun As Integer)
        ' Converts one JD_TOKUTEN_MINI score into a JD_TEST with Syosetsu 0 and merges it into
        ' LIST. A new key is added, a present score adds to an existing present score, and a
        ' present score replaces an absent one. Any other case leaves the existing item unchanged.
        Dim TestData As New JD_TEST
        TestData.JidoId = prmDAT.JidoId
        TestData.Gaki = prmDAT.Gaki
        TestData.SubjectCd = prmDAT.SubjectCd
        TestData.TangenCd = prmTC_TANGEN.TangenCd
        TestData.Nyujun = prmNyujun
        TestData.KantenCd = prmDAT.KantenCd
        TestData.Syosetsu = 0
        TestData.DelFlg = 0
        TestData.Ketsu = prmDAT.Ketsu
        TestData.Tokuten = prmDAT.Tokuten
        ' Weighted score. For example, Tokuten 30 with OmomiRitsu 50 gives 15.
        TestData.TokutenEx = TestData.Tokuten * prmTC_TANGEN.OmomiRitsu / 100
        If prmTC_KANTEN.Haiten = 0 Then
            TestData.Ritu = -1
        Else
            ' Unlike SelectList, Ritu here uses the raw Tokuten and Haiten. A score of 30 with
            ' Haiten 40 gives 3000 / 40 = 75, and a Haiten of 0 gives -1 instead.
            TestData.Ritu = clsUtil.ToRoundDown(TestData.Tokuten * 100 / prmTC_KANTEN.Haiten, 0)
        End If
        TestData.AddFlg = 1

        ' Unlike the other SetData overload, this lookup includes Gaki and fixes Syosetsu at 0.
        _FindStructure.Gaki = prmDAT.Gaki
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.SubjectCd = prmDAT.SubjectCd
        _FindStructure.TangenCd = prmTC_TANGEN.TangenCd
        _FindStructure.Syosetsu = 0
        _FindStructure.Nyujun = prmNyujun
        _FindStructure.KantenCd = prmDAT.KantenCd

        Dim ListTEST As List(Of JD_TEST) = LIST.FindAll(AddressOf Find)
        ' New key: TestData is added with AddFlg 1 already set.
        If ListTEST.Count = 0 Then
            LIST.Add(TestData)
            Return

        ElseIf ListTEST(0).Ketsu = 0 AndAlso TestData.Ketsu = 0 Then
            ' Both scores present: they accumulate, so several MINI rows with the same key sum up.
            ' For example, an existing 30 and 15 plus a new 20 and 10 give 50 and 25. Only Tokuten
            ' and TokutenEx change.
            ListTEST(0).Tokuten += TestData.Tokuten
            ListTEST(0).TokutenEx += TestData.TokutenEx
            Return

        ElseIf ListTEST(0).Ketsu = 1 AndAlso TestData.Ketsu = 0 Then
            ' Existing score absent and new score present: the new score replaces the absent one
            ' and clears Ketsu.
            ListTEST(0).Ketsu = 0
            ListTEST(0).Tokuten = TestData.Tokuten
            ListTEST(0).TokutenEx = TestData.TokutenEx
            Return

        End If
    End Sub

    ''' <summary>
    ''' テーブルを更新
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub updateD_TOKUTEN()
        Try

            Dim ix As Integer
            ' Walks the list backwards so that RemoveAt does not shift the indexes still to be
            ' visited.
            For ix = LIST.Count - 1 To 0 Step -1
                ' Each item writes itself through its own updateD_TOKUTEN, using the shared
                ' database.
                LIST(ix).updateD_TOKUTEN(_DB)

                ' Items flagged DelFlg 1 are dropped from memory only after their own update call
                ' has run.
                If LIST(ix).DelFlg = 1 Then
                    LIST.RemoveAt(ix)
                End If

            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub

#Region "記述問題取り込み"
    ''' <summary>
    ''' Rebuilds the Syosetsu 1 items for one student and unit from the CL's JD_TOKUTEN_SYO rows.
    ''' For each kanten configured for G_Gaki, G_SubjectCd and prmTangenCd, it sums that kanten's
    ''' scores, checks for absence, and stores the result through FindData and SetData.
    ''' </summary>
    Public Sub FromSyosetsumon(ByVal prmTCN As ComTeacher.TCN, ByVal prmCL As CL, ByVal prmJidoId As String, ByVal prmTangenCd As String)

        For Each _Kanten As ComTeacher.TC_KANTEN In prmTCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, prmTangenCd)
            ' A value of -1 means no scored row exists for this kanten.
            Dim intTokuten As Integer = GetTokuten(prmCL, prmJidoId, prmTangenCd, _Kanten.KantenCd)
            ' Absence does not depend on the kanten, so every kanten of the unit gets the same
            ' Ketsu.
            Dim blnKetsu As Boolean = GetKetsu(prmCL, prmJidoId, prmTangenCd)
            Dim _TEST As JD_TEST = FindData(G_Gaki, prmJidoId, G_SubjectCd, prmTangenCd, 1, _Kanten.Nyujun, _Kanten.KantenCd)
            _TEST.JidoId = prmJidoId
            _TEST.Gaki = G_Gaki
            _TEST.SubjectCd = G_SubjectCd
            _TEST.TangenCd = prmTangenCd
            _TEST.Syosetsu = 1
            _TEST.Nyujun = _Kanten.Nyujun
            _TEST.KantenCd = _Kanten.KantenCd

            ' Absence wins over any score, giving Tokuten -1 with Ketsu 1.
            If blnKetsu = True Then
                _TEST.Tokuten = -1
                _TEST.Ketsu = 1
            Else
                _TEST.Tokuten = intTokuten
                _TEST.Ketsu = 0
            End If

            ' Present but with no score: the item is flagged for deletion, which updateD_TOKUTEN
            ' carries out.
            If blnKetsu = False AndAlso intTokuten = -1 Then
                _TEST.DelFlg = 1
            End If

            ' SetData adds the item if FindData returned a new one. Otherwise it copies the item
            ' onto itself.
            SetData(_TEST)
        Next

    End Sub

    ''' <summary>
    ''' Follows the same flow as FromSyosetsumon, but handles only kanten that have a row in lstSYO
    ''' for this student and Nyujun. Scores are summed from lstSYO, and Syosetsu is set to
    ''' prmStatus.
    ''' </summary>
    Public Sub FromSyosetsumon_Edlog(ByVal prmTCN As ComTeacher.TCN, ByVal prmCL As CL, ByVal prmJidoId As String, ByVal prmTangenCd As String, ByVal prmStatus As Integer, ByVal lstSYO As List(Of JD_TOKUTEN_SYO))

        For Each _Kanten As ComTeacher.TC_KANTEN In prmTCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, prmTangenCd)
            If GetYuko(prmJidoId, _Kanten.KantenCd, _Kanten.Nyujun, lstSYO) Then
                Dim intTokuten As Integer = GetTokutenEx(prmCL, prmJidoId, prmTangenCd, _Kanten.KantenCd, _Kanten.Nyujun, lstSYO)
                ' Absence is still read from prmCL's rows with status 1, not from lstSYO.
                Dim blnKetsu As Boolean = GetKetsu(prmCL, prmJidoId, prmTangenCd)
                Dim _TEST As JD_TEST = FindData(G_Gaki, prmJidoId, G_SubjectCd, prmTangenCd, prmStatus, _Kanten.Nyujun, _Kanten.KantenCd)
                _TEST.JidoId = prmJidoId
                _TEST.Gaki = G_Gaki
                _TEST.SubjectCd = G_SubjectCd
                _TEST.TangenCd = prmTangenCd
                _TEST.Syosetsu = prmStatus
                _TEST.Nyujun = _Kanten.Nyujun
                _TEST.KantenCd = _Kanten.KantenCd

                If blnKetsu = True Then
                    _TEST.Tokuten = -1
                    _TEST.Ketsu = 1
                Else
                    _TEST.Tokuten = intTokuten
                    _TEST.Ketsu = 0
                End If

                If blnKetsu = False AndAlso intTokuten = -1 Then
                    _TEST.DelFlg = 1
                End If

                SetData(_TEST)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sums the student's non-deleted status-1 scores for one kanten from prmCL, skipping rows with
    ''' Tokuten -1. For example, rows 3, -1 and 4 give 7. Only -1 rows, or no rows, give -1, while
    ''' real zeros give 0.
    ''' </summary>
    Private Function GetTokuten(ByVal prmCL As CL, ByVal prmJidoId As String, ByVal prmTangenCd As String, ByVal KantenCd As Integer) As Integer

        Dim RetTokuten As Integer = 0
        Dim blnDataExists As Boolean = False
        Dim TOKUTEN_SYO As JD_TOKUTEN_SYO
        For Each TOKUTEN_SYO In prmCL.L_JD_TOKUTEN_SYO.FindList(prmJidoId, 1, G_SubjectCd, prmTangenCd)
            ' Rows with an empty JidoId are skipped along with deleted ones.
            If Not String.IsNullOrEmpty(TOKUTEN_SYO.JidoId) AndAlso TOKUTEN_SYO.DelFlg <> 1 Then
                If TOKUTEN_SYO.Tokuten <> -1 Then
                    If TOKUTEN_SYO.KantenCd = KantenCd Then
                        RetTokuten += TOKUTEN_SYO.Tokuten
                        blnDataExists = True
                    End If
                End If
            End If
        Next

        If blnDataExists Then
            Return RetTokuten
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' True when lstSYO has any row for this student, kanten and Nyujun, whatever that row's score
    ''' or DelFlg.
    ''' </summary>
    Private Function GetYuko(ByVal prmJidoId As String, ByVal KantenCd As Integer, ByVal NyuJun As Integer, ByVal lstSYO As List(Of JD_TOKUTEN_SYO)) As Boolean

        For Each SYO As JD_TOKUTEN_SYO In lstSYO
            If SYO.JidoId = prmJidoId AndAlso
               SYO.KantenCd = KantenCd AndAlso
               SYO.NyuJun = NyuJun Then

                Return True
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' Works like GetTokuten, but reads lstSYO and also requires a matching Nyujun.
    ''' </summary>
    Private Function GetTokutenEx(ByVal prmCL As CL, ByVal prmJidoId As String, ByVal prmTangenCd As String, ByVal KantenCd As Integer, ByVal NyuJun As Integer, ByVal lstSYO As List(Of JD_TOKUTEN_SYO)) As Integer

        Dim RetTokuten As Integer = 0
        Dim blnDataExists As Boolean = False
        Dim TOKUTEN_SYO As JD_TOKUTEN_SYO
        For Each TOKUTEN_SYO In lstSYO
            If TOKUTEN_SYO.JidoId = prmJidoId AndAlso TOKUTEN_SYO.DelFlg <> 1 Then
                If TOKUTEN_SYO.Tokuten <> -1 AndAlso
                   TOKUTEN_SYO.NyuJun = NyuJun Then
                    If TOKUTEN_SYO.KantenCd = KantenCd Then
                        RetTokuten += TOKUTEN_SYO.Tokuten
                        blnDataExists = True
                    End If
                End If
            End If
        Next

        If blnDataExists Then
            Return RetTokuten
        Else
            Return -1
        End If

    End Function

    ''' <summary>
    ''' Returns True at the first non-deleted status-1 row for the student and unit that has Ketsu
    ''' 1. KantenCd plays no part.
    ''' </summary>
    Private Function GetKetsu(ByVal prmCL As CL, ByVal prmJidoId As String, ByVal prmTangenCd As String) As Boolean
        Dim TOKUTEN_SYO As JD_TOKUTEN_SYO
        For Each TOKUTEN_SYO In prmCL.L_JD_TOKUTEN_SYO.FindList(prmJidoId, 1, G_SubjectCd, prmTangenCd)
            If Not String.IsNullOrEmpty(TOKUTEN_SYO.JidoId) AndAlso TOKUTEN_SYO.DelFlg <> 1 Then
                If TOKUTEN_SYO.Ketsu = 1 Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function
#End Region

    ''' <summary>
    ''' Runs only for subject Ko. It combines the student's C_知技漢字 and C_知技言葉 items for one unit and
    ''' status into the single kanten item found with FindData using 11, 11.
    ''' </summary>
    Public Sub KanjiKotobaToChigi(ByVal TCN As ComTeacher.TCN, ByVal prmJidoId As String, ByVal intGaki As Integer, ByVal intSubjectCd As Integer, ByVal prmTangenCd As String, ByVal intStatus As Integer)
        ' The subject code is compared as text with 教科コード.Ko.ToID.
        If intSubjectCd.ToString <> 教科コード.Ko.ToID Then
            Return
        End If

        Dim TC_TANGEN As ComTeacher.TC_TANGEN = TCN.L_TC_TANGEN.FindData(intGaki, intSubjectCd, prmTangenCd)
        Dim TC_KANTEN As ComTeacher.TC_KANTEN = TCN.L_TC_KANTEN.FindData(intGaki, intSubjectCd, prmTangenCd, 11, 11)
        ' An empty TeacherId on the result is taken to mean no matching kanten setting, so nothing
        ' is built.
        If String.IsNullOrEmpty(TC_KANTEN.TeacherId) Then
            Return
        End If

        ' The target item is reset to Tokuten 0 and ModFlg 1 before the source scores are added
        ' in.
        Dim TOKUTEN As JD_TEST = FindData(intGaki, prmJidoId, intSubjectCd, prmTangenCd, intStatus, TC_KANTEN.Nyujun, TC_KANTEN.KantenCd)
        TOKUTEN.JidoId = prmJidoId
        TOKUTEN.Gaki = intGaki
        TOKUTEN.SubjectCd = intSubjectCd
        TOKUTEN.TangenCd = prmTangenCd
        TOKUTEN.Syosetsu = intStatus
        TOKUTEN.Nyujun = TC_KANTEN.Nyujun
        TOKUTEN.KantenCd = TC_KANTEN.KantenCd
        TOKUTEN.Tokuten = 0
        TOKUTEN.ModFlg = 1
        TOKUTEN.DelFlg = 0
        Dim blnData As Boolean = False
        For Each _CL_JD_TOKUTEN_Syotoku As JD_TEST In LIST
            ' Source items must have the same student, Gaki, subject, unit and status, and a
            ' KantenCd equal to either constant. They must also be non-deleted and either scored
            ' or absent, so items with Tokuten -1 and no absence are ignored.
            If Not (_CL_JD_TOKUTEN_Syotoku.JidoId <> prmJidoId OrElse _CL_JD_TOKUTEN_Syotoku.Gaki <> intGaki) Then
                If _CL_JD_TOKUTEN_Syotoku.SubjectCd <> intSubjectCd OrElse
                   _CL_JD_TOKUTEN_Syotoku.TangenCd <> prmTangenCd OrElse
                   intStatus <> _CL_JD_TOKUTEN_Syotoku.Syosetsu OrElse
                    (_CL_JD_TOKUTEN_Syotoku.KantenCd <> clsCst.C_知技漢字 AndAlso _CL_JD_TOKUTEN_Syotoku.KantenCd <> clsCst.C_知技言葉) OrElse
                    (_CL_JD_TOKUTEN_Syotoku.Tokuten = -1 AndAlso _CL_JD_TOKUTEN_Syotoku.Ketsu <> 1) OrElse
                   _CL_JD_TOKUTEN_Syotoku.DelFlg = 1 Then
                Else

                    ' An absent source row makes the total absent. Present rows add their score
                    ' unless an absent row has already been seen.
                    If _CL_JD_TOKUTEN_Syotoku.Ketsu = 1 Then
                        TOKUTEN.Ketsu = 1
                        TOKUTEN.Tokuten = -1
                    ElseIf TOKUTEN.Tokuten <> -1 Then
                        TOKUTEN.Ketsu = 0
                        TOKUTEN.Tokuten += _CL_JD_TOKUTEN_Syotoku.Tokuten
                    End If

                    blnData = True

                End If
            End If

        Next
        If blnData Then

            ' Weighted as in SelectList. For example, sources of 8 and 5 give 13, and OmomiRitsu
            ' 50 turns that into 6.5.
            TOKUTEN.TokutenEx = CDec(TOKUTEN.Tokuten) * TC_TANGEN.OmomiRitsu / 100
            SetData(TOKUTEN)
        Else
            ' No source items: the target is flagged for deletion. An existing item leaves LIST at
            ' the next updateD_TOKUTEN, and a new item from FindData was never added.
            TOKUTEN.ModFlg = 0
            TOKUTEN.DelFlg = 1
        End If
    End Sub

    ''' <summary>
    ''' Runs only for subject Ko. It flags every student's C_知技漢字 and C_知技言葉 items for the given
    ''' Gaki, unit and status as deleted with Tokuten -1, and they leave LIST when updateD_TOKUTEN
    ''' runs.
    ''' </summary>
    Public Sub DeleteKanjiKotoba(ByVal intGaki As Integer, ByVal intSubjectCd As Integer, ByVal prmTangenCd As String, ByVal intStatus As Integer)
        If intSubjectCd.ToString <> 教科コード.Ko.ToID Then
            Return
        End If

        For Each _CL_JD_TOKUTEN_Syotoku As JD_TEST In LIST
            If Not (_CL_JD_TOKUTEN_Syotoku.Gaki <> intGaki OrElse _CL_JD_TOKUTEN_Syotoku.SubjectCd <> intSubjectCd) Then
                If _CL_JD_TOKUTEN_Syotoku.TangenCd <> prmTangenCd OrElse
                   intStatus <> _CL_JD_TOKUTEN_Syotoku.Syosetsu OrElse
                   (_CL_JD_TOKUTEN_Syotoku.KantenCd <> clsCst.C_知技漢字 AndAlso _CL_JD_TOKUTEN_Syotoku.KantenCd <> clsCst.C_知技言葉) Then
                Else
                    _CL_JD_TOKUTEN_Syotoku.Tokuten = -1
                    _CL_JD_TOKUTEN_Syotoku.DelFlg = 1
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Criteria for the search predicates. A value of -1 in a numeric field, or an empty string in
    ''' JidoId or TangenCd, means no filter on that field.
    ''' </summary>
    Private Structure FindStructure
        Public Gaki As Integer
        Public JidoId As String
        Public SubjectCd As Integer
        Public TangenCd As String
        Public Syosetsu As Integer
        Public Nyujun As Integer
        Public KantenCd As Integer
    End Structure

End Class
