' Builds an in-memory list of grouped score totals for one grade year and answers average queries
' over it. The constructor stores the database and calls SelectList. SelectList fills LIST from
' SelectData, where regular unit scores are weighted in SQL, and from SelectDataMini, where
' mini-test scores are weighted in code from prmTCN settings. When P_LanDBFlg and G_LocalCopyMode
' are set and the class kind is 授業クラス, it also adds other teachers' rows from the original
' database. FindList and FindData write search keys into the shared _FindStructure and then run
' LIST.FindAll with Find, which reads those keys, so every search sets all four keys first. The
' Get...Ave methods filter the found entries and reduce them to a plain score mean or to a
' weighted percentage.
Imports ComTeacher
Imports ComLib.DB
Imports ComShare
Imports ComShare.CS
Public Class LIST_CL_AVERAGE

    ''' <summary>
    ''' Filled only by SelectList during construction. Every FindList, FindData and average method
    ''' searches this list, and entries keep the order in which the four loads append them.
    ''' </summary>
    Public Property LIST As List(Of CL_AVERAGE)
    ''' <summary>
    ''' Database handed in by the caller and used for the current-data queries. This class never
    ''' connects or disconnects it, so its lifetime stays with the caller.
    ''' </summary>
    Dim _DB As clsDB = Nothing

    ''' <summary>
    ''' Search keys read by Find. A value of -1 in Gaki, SubjectCd or KantenCd, and an empty
    ''' TangenCd, each act as match-anything values.
    ''' </summary>
    Private Structure FindStructure
        Dim Gaki As Integer
        Dim SubjectCd As Integer
        Dim TangenCd As String
        Dim KantenCd As Integer
    End Structure
    ''' <summary>
    ''' One shared instance, written by every FindList and FindData call just before LIST.FindAll
    ''' runs, because the Predicate passed to FindAll receives only the item. Searches on one object
    ''' must not overlap, since each call overwrites the keys.
    ''' </summary>
    Dim _FindStructure As FindStructure = Nothing

    ''' <summary>
    ''' _DB must be assigned before SelectList runs, since SelectList's first query reads it. prmTCN
    ''' supplies the mini-test weighting settings used while loading.
    ''' </summary>
    Sub New(ByVal prmDB As clsDB, ByVal prmTCN As TCN, ByVal prmCL As CL)
        '==========================================
        ' 機能：ファイル キーの読込み
        '==========================================
        Try
            '===================================
            ' メンバー変数にセット
            '===================================
            _DB = prmDB

            '===================================
            ' 一覧リストを検索してセット
            '===================================
            SelectList(prmTCN, prmCL)

        Catch ex As Exception
            ' Throw with no operand rethrows the same exception with its stack trace intact, so
            ' callers see the original failure from SelectList or the database layer.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds LIST in four passes: current regular scores, other teachers' regular scores from
    ''' the original database, current mini-test scores, and other teachers' mini-test scores. The
    ''' second and fourth passes run only under the same three global conditions, so in every other
    ''' setup LIST holds only rows from _DB.
    ''' </summary>
    Private Sub SelectList(ByVal prmTCN As TCN, ByVal prmCL As CL)
        Try

            ' Starts from an empty list so the loads below begin with no leftover entries.
            LIST = New List(Of CL_AVERAGE)
            '==============================================================
            ' 対象クラス 
            '==============================================================
            '現在DB
            Using dt As DataTable = SelectData(_DB, GL.clsGlobal.G_Nen, True)
                ' Each row is one group of Gaki, SubjectCd, TangenCd, Nyujun, KantenCd and
                ' RyoikiCd. The SQL has already summed the raw and weighted scores, so the values
                ' are copied across with no further arithmetic.
                For Each row As DataRow In dt.Rows
                    Dim X As New CL_AVERAGE
                    ' Code columns go through gfncNullDefInt and score columns through
                    ' gfncNullZeroInt, so the two kinds of column are converted by different
                    ' helpers.
                    X.Gaki = clsUtil.gfncNullDefInt(row("Gaki").ToString)
                    X.TangenCd = row("TangenCd").ToString
                    X.SubjectCd = clsUtil.gfncNullDefInt(row("SubjectCd").ToString)
                    ' The KantenCd column feeds PKantenCd and RyoikiCd feeds CKantenCd, while Find
                    ' compares against the entry's KantenCd property.
                    X.PKantenCd = clsUtil.gfncNullDefInt(row("KantenCd").ToString)
                    X.CKantenCd = clsUtil.gfncNullDefInt(row("RyoikiCd").ToString)
                    X.Tokuten = clsUtil.gfncNullZeroInt(row("Tokuten").ToString)
                    X.Haiten = clsUtil.gfncNullZeroInt(row("Haiten").ToString)
                    X.TokutenEx = clsUtil.gfncNullZeroInt(row("TokutenEx").ToString)
                    X.HaitenEx = clsUtil.gfncNullZeroInt(row("HaitenEx").ToString)
                    LIST.Add(X)
                Next
            End Using

            ' Other teachers' data is read only when P_LanDBFlg and G_LocalCopyMode are both on
            ' and the class kind is 授業クラス. That last check also means SelectData takes the branch
            ' where prmAll False adds the teacher filter.
            If GL.Path.P_LanDBFlg = True AndAlso _
               GL.clsGlobal.G_LocalCopyMode = True AndAlso _
               GL.clsGlobal.G_ClassKbn.ToString = CS.ToID(CS.clsCst.クラス区分.授業クラス) Then
                '現在以外の児童情報一群
                Dim tmpDB As New clsDB
                Try
                    ' If Connect throws, the Finally block still calls DisConnect on tmpDB.
                    tmpDB.Connect(GL.Path.P_ORIGINALDB, False)
                    '現在以外の児童情報一覧を取得
                    Using dt As DataTable = SelectData(tmpDB, GL.clsGlobal.G_Nen, False)
                        For Each row As DataRow In dt.Rows
                            Dim X As New CL_AVERAGE
                            X.Gaki = clsUtil.gfncNullDefInt(row("Gaki").ToString)
                            X.TangenCd = row("TangenCd").ToString
                            X.SubjectCd = clsUtil.gfncNullDefInt(row("SubjectCd").ToString)
                            X.PKantenCd = clsUtil.gfncNullDefInt(row("KantenCd").ToString)
                            X.CKantenCd = clsUtil.gfncNullDefInt(row("RyoikiCd").ToString)
                            X.Tokuten = clsUtil.gfncNullZeroInt(row("Tokuten").ToString)
                            X.Haiten = clsUtil.gfncNullZeroInt(row("Haiten").ToString)
                            X.TokutenEx = clsUtil.gfncNullZeroInt(row("TokutenEx").ToString)
                            X.HaitenEx = clsUtil.gfncNullZeroInt(row("HaitenEx").ToString)
                            LIST.Add(X)
                        Next
                    End Using
                Catch ex As Exception
                    Throw
                Finally
                    ' Runs on success and on failure, so the original-database connection is
                    ' closed before any exception propagates.
                    tmpDB.DisConnect(True)
                End Try
            End If

            '==============================================================
            ' 対象クラス 
            ' 全国学力学習状況調査 及び 漢字・言葉検定は換算点を登録
            '==============================================================
            '現在DB
            Using dt As DataTable = SelectDataMini(_DB, GL.clsGlobal.G_Nen, True)
                ' Mini-test rows carry only summed Tokuten and Haiten, so the weighted values are
                ' worked out below instead of in SQL.
                For Each row As DataRow In dt.Rows
                    Dim Gaki As Integer = clsUtil.gfncNullDefInt(row("Gaki").ToString)
                    Dim SubjectCd As Integer = clsUtil.gfncNullDefInt(row("SubjectCd").ToString)
                    ' Looks up the mini-test weighting setting for this grade and subject, with
                    ' the middle argument fixed at 1.
                    Dim C_SAIYO_MINI = prmTCN.L_TC_SAIYO_MINI.FindData(Gaki, 1, SubjectCd)
                    ' Rows whose setting has a HaneiFlg other than 1 are dropped entirely, so they
                    ' count in neither the plain nor the weighted averages.
                    If C_SAIYO_MINI.HaneiFlg <> 1 Then
                        Continue For
                    End If
                    Dim X As New CL_AVERAGE
                    X.Gaki = Gaki
                    ' Every mini-test entry gets TangenCd "31", so a unit search for "31" or any
                    ' TangenCd wildcard picks it up alongside the regular units.
                    X.TangenCd = "31"
                    X.SubjectCd = SubjectCd
                    X.PKantenCd = clsUtil.gfncNullDefInt(row("KantenCd").ToString)
                    X.CKantenCd = clsUtil.gfncNullDefInt(row("RyoikiCd").ToString)
                    X.Tokuten = clsUtil.gfncNullZeroInt(row("Tokuten").ToString)
                    X.Haiten = clsUtil.gfncNullZeroInt(row("Haiten").ToString)
                    ' The weight is cut to two places by clsUtil.ToRoundDown before use. Both Ex
                    ' values then take Tokuten or Haiten times that weight over 100 and pass the
                    ' result to ToRoundDown at 0 places. For Tokuten 45 and weight 150, 45 × 150 /
                    ' 100 = 67.5 goes into that call.
                    Dim tmpOmomiRitu As Decimal = clsUtil.ToRoundDown(C_SAIYO_MINI.OmomiRitu, 2)
                    ' Here the weight is applied once to the group total, while SelectData floors
                    ' each score row before summing. Two rows of 7 at weight 150 give 14 × 150 /
                    ' 100 = 21 here, but 10 + 10 = 20 there.
                    X.TokutenEx = clsUtil.ToRoundDown(Decimal.Divide(X.Tokuten * tmpOmomiRitu, 100), 0)
                    X.HaitenEx = clsUtil.ToRoundDown(Decimal.Divide(X.Haiten * tmpOmomiRitu, 100), 0)
                    LIST.Add(X)
                Next
            End Using


            ' Same three conditions as the regular-score pass. This time other teachers' mini-test
            ' rows are read from P_ORIGINALDB and then filtered and weighted like the current
            ' ones.
            If GL.Path.P_LanDBFlg = True AndAlso _
               GL.clsGlobal.G_LocalCopyMode = True AndAlso _
               GL.clsGlobal.G_ClassKbn.ToString = CS.ToID(CS.clsCst.クラス区分.授業クラス) Then
                '現在以外の児童情報一群
                Dim tmpDB As New clsDB
                Try
                    tmpDB.Connect(GL.Path.P_ORIGINALDB, False)
                    '現在以外の児童情報一覧を取得
                    Using dt As DataTable = SelectDataMini(tmpDB, GL.clsGlobal.G_Nen, False)
                        For Each row As DataRow In dt.Rows
                            Dim Gaki As Integer = clsUtil.gfncNullDefInt(row("Gaki").ToString)
                            Dim SubjectCd As Integer = clsUtil.gfncNullDefInt(row("SubjectCd").ToString)
                            Dim C_SAIYO_MINI = prmTCN.L_TC_SAIYO_MINI.FindData(Gaki, 1, SubjectCd)
                            If C_SAIYO_MINI.HaneiFlg <> 1 Then
                                Continue For
                            End If
                            Dim X As New CL_AVERAGE
                            X.Gaki = Gaki
                            X.TangenCd = "31"
                            X.SubjectCd = SubjectCd
                            X.PKantenCd = clsUtil.gfncNullDefInt(row("KantenCd").ToString)
                            X.CKantenCd = clsUtil.gfncNullDefInt(row("RyoikiCd").ToString)
                            X.Tokuten = clsUtil.gfncNullZeroInt(row("Tokuten").ToString)
                            X.Haiten = clsUtil.gfncNullZeroInt(row("Haiten").ToString)
                            Dim tmpOmomiRitu As Decimal = clsUtil.ToRoundDown(C_SAIYO_MINI.OmomiRitu, 2)
                            X.TokutenEx = clsUtil.ToRoundDown(Decimal.Divide(X.Tokuten * tmpOmomiRitu, 100), 0)
                            X.HaitenEx = clsUtil.ToRoundDown(Decimal.Divide(X.Haiten * tmpOmomiRitu, 100), 0)
                            LIST.Add(X)
                        Next
                    End Using
                Catch ex As Exception
                    Throw
                Finally
                    ' Closes this second connection whatever the outcome, as in the regular-score
                    ' pass.
                    tmpDB.DisConnect(True)
                End Try
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds and runs the regular-score query for grade prmNen in the global G_Nendo. It returns
    ''' one row per Gaki, SubjectCd, TangenCd, Nyujun, KantenCd and RyoikiCd, with summed Tokuten,
    ''' Haiten, HyokaA, HyokaB and weighted TokutenEx and HaitenEx. prmAll matters only when the
    ''' class kind is 授業クラス: True includes every teacher's classes, and False leaves out the current
    ''' teacher's.
    ''' </summary>
    Private Function SelectData(ByVal DB As clsDB, ByVal prmNen As Integer, ByVal prmAll As Boolean) As DataTable
        Try
            SelectData = Nothing
            Dim sbSQL As New Text.StringBuilder
            sbSQL.AppendLine(" SELECT ")
            sbSQL.AppendLine("      SUM(F.Tokuten) AS Tokuten ")
            sbSQL.AppendLine("     ,SUM(E.Haiten) AS Haiten ")
            sbSQL.AppendLine("     ,SUM(E.HyokaA) AS HyokaA ")
            sbSQL.AppendLine("     ,SUM(E.HyokaB) AS HyokaB ")
            ' When IsCE is set, both operands are CONVERTed to int before multiplying. In both
            ' variants FLOOR is applied to each score row before SUM, so a row with Tokuten 7 and
            ' weight 150 adds 10 (10.5 floored) to TokutenEx.
            If DB.IsCE Then
                sbSQL.AppendLine("     ,SUM(FLOOR(CONVERT(int, F.Tokuten) * CONVERT(int, G.OmomiRitsu) / 100)) AS TokutenEx ")
                sbSQL.AppendLine("     ,SUM(FLOOR(CONVERT(int, E.Haiten)  * CONVERT(int, G.OmomiRitsu) / 100)) AS HaitenEx ")
            Else
                sbSQL.AppendLine("     ,SUM(FLOOR(F.Tokuten * G.OmomiRitsu / 100)) AS TokutenEx ")
                sbSQL.AppendLine("     ,SUM(FLOOR(E.Haiten  * G.OmomiRitsu / 100)) AS HaitenEx ")
            End If
            sbSQL.AppendLine("     ,F.SubjectCd SubjectCd ")
            sbSQL.AppendLine("     ,D.Gaki Gaki ")
            sbSQL.AppendLine("     ,F.TangenCd TangenCd ")
            sbSQL.AppendLine("     ,F.Nyujun Nyujun ")
            sbSQL.AppendLine("     ,F.KantenCd KantenCd ")
            sbSQL.AppendLine("     ,F.RyoikiCd RyoikiCd ")
            sbSQL.AppendLine(" FROM ")
            ' A is joined to B on ClassIdJido and JidoId. Only A rows whose ClassIdJido equals
            ' their own ClassId are kept.
            sbSQL.AppendLine("     D_JIDO_CLASS A ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     D_JIDO B ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     A.ClassIdJido = B.ClassId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     A.ClassIdJido = A.ClassId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     A.JidoId = B.JidoId ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     M_CLASS C ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     B.ClassId = C.ClassId ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     M_TANGEN D ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     C.TeacherId = D.TeacherId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nendo = D.Nendo ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nen = D.Nen ")
            sbSQL.AppendLine(" AND ")
            ' Units with HoryuFlg 1 are left out here. GetTotatuAve also skips such units through
            ' the TC_TANGEN settings.
            sbSQL.AppendLine("     D.HoryuFlg <> 1 ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     M_KANTEN E ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     C.TeacherId = E.TeacherId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nendo = E.Nendo ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     D.TangenCd = E.TangenCd ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     D_TOKUTEN F ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     A.JidoId = F.JidoId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nendo = F.Nendo ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     D.SubjectCd = F.SubjectCd ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     D.TangenCd = F.TangenCd ")
            sbSQL.AppendLine(" AND ")
            ' A score row joins only when its Syosetsu equals the unit's Status and its Ketsu is
            ' not 1. Rows failing either test add nothing to any sum.
            sbSQL.AppendLine("     D.Status = F.Syosetsu ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     E.Nyujun = F.Nyujun ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     E.KantenCd = F.KantenCd ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     E.RyoikiCd = F.RyoikiCd ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     F.Ketsu <> 1 ")
            sbSQL.AppendLine("INNER JOIN ")
            ' G takes the weight for each TangenCd from the current teacher's M_TANGEN for this
            ' year and grade. Rows from other teachers' classes therefore use the current
            ' teacher's weight for the same TangenCd, and units the current teacher lacks drop out
            ' through the inner join.
            sbSQL.AppendLine("(SELECT ")
            sbSQL.AppendLine(" TangenCd ")
            sbSQL.AppendLine(" ,Omomiritsu ")
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine(" M_TANGEN ")
            sbSQL.AppendLine(" WHERE ")
            sbSQL.AppendLine(" TeacherId = " & clsUtil.gfncNullCnvStr(GL.clsGlobal.G_TeacherId))
            sbSQL.AppendLine(" AND Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sbSQL.AppendLine(" AND Nen = " & clsUtil.gfncNullCnvInt(prmNen.ToString))
            sbSQL.AppendLine(" ) G ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     F.TangenCd = G.TangenCd ")
            sbSQL.AppendLine(" WHERE ")
            ' The 0 = 0 term lets every following condition start with AND, whichever branches are
            ' taken.
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nen = " & clsUtil.gfncNullCnvInt(prmNen.ToString))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            ' For class kind 授業クラス, the query reads every class of that kind, optionally without
            ' the current teacher's. For any other kind it reads only the current teacher's 仮クラス
            ' classes, and prmAll has no effect.
            If GL.clsGlobal.G_ClassKbn.ToString = CS.ToID(CS.clsCst.クラス区分.授業クラス) Then
                sbSQL.AppendLine(" AND ")
                sbSQL.AppendLine("     C.ClassKbn = " & CS.ToID(CS.clsCst.クラス区分.授業クラス))
                If prmAll = False Then
                    sbSQL.AppendLine(" AND ")
                    sbSQL.AppendLine("     C.TeacherId <> " & clsUtil.gfncNullCnvStr(GL.clsGlobal.G_TeacherId))
                End If
            Else
                sbSQL.AppendLine(" AND ")
                sbSQL.AppendLine("     C.ClassKbn = " & CS.ToID(CS.clsCst.クラス区分.仮クラス))
                sbSQL.AppendLine(" AND ")
                sbSQL.AppendLine("     C.TeacherId = " & clsUtil.gfncNullCnvStr(GL.clsGlobal.G_TeacherId))
            End If
            ' Nyujun is a grouping key, so the same unit and kanten can yield several rows, one
            ' per Nyujun value.
            sbSQL.AppendLine(" GROUP BY ")
            sbSQL.AppendLine("      D.Gaki ")
            sbSQL.AppendLine("     ,F.SubjectCd ")
            sbSQL.AppendLine("     ,F.TangenCd ")
            sbSQL.AppendLine("     ,F.Nyujun ")
            sbSQL.AppendLine("     ,F.KantenCd ")
            sbSQL.AppendLine("     ,F.RyoikiCd ")
            ' ORDER BY fixes the order in which entries enter LIST, which decides the match
            ' FindData returns first.
            sbSQL.AppendLine(" ORDER BY ")
            sbSQL.AppendLine("      D.Gaki ")
            sbSQL.AppendLine("     ,F.TangenCd ")
            sbSQL.AppendLine("     ,F.SubjectCd ")
            sbSQL.AppendLine("     ,F.KantenCd ")
            sbSQL.AppendLine("     ,F.RyoikiCd ")
            Return DB.Fill(sbSQL.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Mini-test counterpart of SelectData over the _MINI tables with MiniKbn 1. It sums Tokuten
    ''' and Haiten per Gaki, SubjectCd, KantenCd and RyoikiCd, with no TangenCd, Nyujun, Syosetsu or
    ''' weight in the query. Unlike SelectData, it adds no ClassKbn condition and applies the prmAll
    ''' teacher filter for every class kind.
    ''' </summary>
    Private Function SelectDataMini(ByVal DB As clsDB, ByVal prmNen As Integer, ByVal prmAll As Boolean) As DataTable
        Try
            SelectDataMini = Nothing
            Dim sbSQL As New Text.StringBuilder
            sbSQL.AppendLine(" SELECT ")
            sbSQL.AppendLine("      SUM(F.Tokuten) AS Tokuten ")
            sbSQL.AppendLine("     ,SUM(E.Haiten) AS Haiten ")
            sbSQL.AppendLine("     ,F.SubjectCd ")
            sbSQL.AppendLine("     ,D.Gaki ")
            sbSQL.AppendLine("     ,F.KantenCd ")
            sbSQL.AppendLine("     ,F.RyoikiCd ")
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine("     D_JIDO_CLASS A ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     D_JIDO B ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     A.ClassIdJido = B.ClassId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     A.JidoId = B.JidoId ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     M_CLASS C ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     B.ClassId = C.ClassId ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     M_TANGEN_MINI D ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     C.TeacherId = D.TeacherId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nendo = D.Nendo ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nen = D.Nen ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     D.MiniKbn = 1 ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     M_KANTEN_MINI E ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     C.TeacherId = E.TeacherId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nendo = E.Nendo ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     D.TangenCd = E.TangenCd ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     D_TOKUTEN_MINI F ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     A.JidoId = F.JidoId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nendo = F.Nendo ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     D.SubjectCd = F.SubjectCd ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     D.TangenCd = F.TangenCd ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     E.KantenCd = F.KantenCd ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     E.RyoikiCd = F.RyoikiCd ")
            sbSQL.AppendLine(" AND ")
            ' Rows with Ketsu 1 are excluded, as in SelectData, but there is no Status or Syosetsu
            ' condition here.
            sbSQL.AppendLine("     F.Ketsu <> 1 ")
            sbSQL.AppendLine(" WHERE ")
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nen = " & clsUtil.gfncNullCnvInt(prmNen.ToString))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            ' prmAll True applies no teacher filter. False excludes the current teacher.
            If prmAll = False Then
                sbSQL.AppendLine(" AND ")
                sbSQL.AppendLine("     C.TeacherId <> " & clsUtil.gfncNullCnvStr(GL.clsGlobal.G_TeacherId))
            End If
            sbSQL.AppendLine(" GROUP BY ")
            sbSQL.AppendLine("      D.Gaki ")
            sbSQL.AppendLine("     ,F.SubjectCd ")
            sbSQL.AppendLine("     ,F.KantenCd ")
            sbSQL.AppendLine("     ,F.RyoikiCd ")
            sbSQL.AppendLine(" ORDER BY ")
            sbSQL.AppendLine("      D.Gaki ")
            sbSQL.AppendLine("     ,F.SubjectCd ")
            sbSQL.AppendLine("     ,F.KantenCd ")
            sbSQL.AppendLine("     ,F.RyoikiCd ")
            Return DB.Fill(sbSQL.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Function

    '==================================
    ' 一覧リスト検索
    '==================================
    Function FindList(ByVal prmClassId As String, _
                      ByVal prmGaki As Integer) As List(Of CL_AVERAGE)
        ' Returns every entry for prmGaki. SubjectCd -1 and an empty TangenCd are wildcards in
        ' Find, and the three-argument overload sets KantenCd to -1.
        Try
            Return FindList(prmGaki, -1, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Returns the entries for one grade and subject across all units and kanten by delegating to
    ''' the String overload with an empty TangenCd.
    ''' </summary>
    Function FindList(ByVal prmGaki As Integer, _
                      ByVal prmSubjectCd As Integer) As List(Of CL_AVERAGE)
        Try
            Return FindList(prmGaki, prmSubjectCd, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' This overload is chosen when the third argument is a String, and KantenCd is forced to -1 so
    ''' every kanten matches. FindAll returns a new list, so callers such as RemoveKanjiKotoba can
    ''' remove items from the result without touching LIST.
    ''' </summary>
    Function FindList(ByVal prmGaki As Integer, _
                      ByVal prmSubjectCd As Integer, _
                      ByVal prmTangenCd As String) As List(Of CL_AVERAGE)
        Try

            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.KantenCd = -1

            Return LIST.FindAll(AddressOf Me.Find)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' This overload is chosen when the third argument is an Integer. TangenCd is cleared so every
    ''' unit matches, and only the kanten rules in Find narrow the result.
    ''' </summary>
    Function FindList(ByVal prmGaki As Integer, _
                      ByVal prmSubjectCd As Integer, _
                      ByVal prmKantenCd As Integer) As List(Of CL_AVERAGE)
        Try

            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = String.Empty
            _FindStructure.KantenCd = prmKantenCd

            Return LIST.FindAll(AddressOf Me.Find)
        Catch ex As Exception
            Throw
        End Try
    End Function
    '==================================
    ' データ検索
    '==================================
    Function FindData(ByVal prmGaki As Integer, _
                      ByVal prmSubjectCd As Integer, _
                      ByVal prmTangenCd As String, _
                      ByVal prmKantenCd As Integer) As CL_AVERAGE
        Try
            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.KantenCd = prmKantenCd

            ' Uses all four keys. With no match it returns a fresh CL_AVERAGE rather than Nothing,
            ' so callers always get an object; with several matches it returns the first in LIST
            ' order.
            Dim L_CL_AVERAGE As List(Of CL_AVERAGE) = LIST.FindAll(AddressOf Me.Find)
            If L_CL_AVERAGE.Count = 0 Then
                Return New CL_AVERAGE
            Else
                Return L_CL_AVERAGE.Item(0)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Predicate for LIST.FindAll that checks an entry against _FindStructure in order: grade, then
    ''' subject and unit, then kanten. Gaki -1 or 9, SubjectCd -1, an empty TangenCd or
    ''' "9999999999", and KantenCd -1 or 99 each match any value.
    ''' </summary>
    Private Function Find(ByVal x As CL_AVERAGE) As Boolean
        Try

            ' The empty Then branch lets a match fall through to the next test; only a mismatch
            ' returns False.
            If x.Gaki = _FindStructure.Gaki OrElse _
            _FindStructure.Gaki = -1 OrElse _
            _FindStructure.Gaki = 9 Then
            Else
                Return False
            End If
            If x.SubjectCd = _FindStructure.SubjectCd OrElse _
               _FindStructure.SubjectCd = -1 Then
                If x.TangenCd = _FindStructure.TangenCd OrElse _
                   String.IsNullOrEmpty(_FindStructure.TangenCd) OrElse _
                   _FindStructure.TangenCd = "9999999999" Then
                Else
                    Return False
                End If
            Else
                Return False
            End If

            If _FindStructure.KantenCd = -1 OrElse _
               _FindStructure.KantenCd = 99 Then
                Return True
            End If

            ' Kanten matching has three cases. If GetCKanten of the search code is 0, entries
            ' match on GetPKanten; else if GetPKanten of the search code is 0, they match on
            ' GetCKanten; otherwise KantenCd must equal the search code exactly.
            If clsUtil.GetCKanten(_FindStructure.KantenCd) = 0 Then
                If clsUtil.GetPKanten(x.KantenCd) = clsUtil.GetPKanten(_FindStructure.KantenCd) Then
                    Return True
                End If
            ElseIf clsUtil.GetPKanten(_FindStructure.KantenCd) = 0 Then
                If clsUtil.GetCKanten(x.KantenCd) = clsUtil.GetCKanten(_FindStructure.KantenCd) Then
                    Return True
                End If
            Else
                If x.KantenCd = _FindStructure.KantenCd Then
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function

#Region "■得点平均"
    '================================================================================
    '　単元得点平均（小数切り捨て）
    '================================================================================
    Function GetTangenTokutenAve(ByVal prmCL As CL, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal blnSentakuTangen As Boolean) As Integer
        ' Unit score average: the entries matching grade, subject and unit, minus the C_知技漢字 and
        ' C_知技言葉 kanten, reduced by GetTokutenAve. The result is -1 when nothing is left.
        Dim L_CL_AVERAGE As List(Of CL_AVERAGE) = FindList(prmGaki, prmSubjectCd, prmTangenCd)
        RemoveKanjiKotoba(L_CL_AVERAGE)
        Return GetTokutenAve(prmCL, L_CL_AVERAGE, blnSentakuTangen)
    End Function
    '================================================================================
    '　単元能力値平均（小数切り捨て）
    '================================================================================
    Function GetTangenTotatuAve(ByVal prmCL As CL, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal blnSentakuTangen As Boolean) As Integer
        ' Uses the same selection as the unit score average, but reduces it to a weighted
        ' percentage and converts that to an integer through ToRoundDown.
        Dim L_CL_AVERAGE As List(Of CL_AVERAGE) = FindList(prmGaki, prmSubjectCd, prmTangenCd)
        RemoveKanjiKotoba(L_CL_AVERAGE)
        Return clsUtil.ToRoundDown(GetTotatuAve(prmCL, L_CL_AVERAGE, blnSentakuTangen), 0)
    End Function
    '================================================================================
    '　観点得点平均（小数切り捨て）
    '================================================================================
    Function GetKantenTokutenAve(ByVal prmCL As CL, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer, ByVal blnSentakuTangen As Boolean) As Integer
        ' Kanten score average. RemoveKanjiKotoba is not applied here, so matching C_知技漢字 and
        ' C_知技言葉 entries stay in.
        Dim L_CL_AVERAGE As List(Of CL_AVERAGE) = FindList(prmGaki, prmSubjectCd, prmKantenCd)
        Return GetTokutenAve(prmCL, L_CL_AVERAGE, blnSentakuTangen)
    End Function
    '================================================================================
    '　観点能力値平均（小数切り捨て）
    '================================================================================
    Function GetKantenTotatuAve(ByVal prmCL As CL, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer, ByVal blnSentakuTangen As Boolean) As Decimal
        ' Kanten percentage, returned as a Decimal with no truncation.
        Dim L_CL_AVERAGE As List(Of CL_AVERAGE) = FindList(prmGaki, prmSubjectCd, prmKantenCd)
        ' For 国語 only, entries whose unit has Gengo equal to ペア区分.後 and whose KantenCd is C_知技知技
        ' are dropped before averaging. The loop runs backward so RemoveAt does not shift items
        ' not yet visited.
        If prmSubjectCd.ToString = CS.ToID(CS.clsCst.教科コード.国語) Then
            For intIndex As Integer = L_CL_AVERAGE.Count - 1 To 0 Step -1
                Dim TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(L_CL_AVERAGE.Item(intIndex).Gaki, L_CL_AVERAGE.Item(intIndex).SubjectCd, L_CL_AVERAGE.Item(intIndex).TangenCd)
                If TC_TANGEN.Gengo = clsCst.ペア区分.後 Then
                    If L_CL_AVERAGE.Item(intIndex).KantenCd = clsCst.C_知技知技 Then
                        L_CL_AVERAGE.RemoveAt(intIndex)
                    End If
                End If
            Next
        End If
        Return GetTotatuAve(prmCL, L_CL_AVERAGE, blnSentakuTangen)
    End Function
    '================================================================================
    '　教科得点平均（小数切り捨て）
    '================================================================================
    Function GetSubjectTokutenAve(ByVal prmCL As CL, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal blnSentakuTangen As Boolean) As Integer
        ' Subject-wide score average over all units and kanten of one grade and subject, minus the
        ' C_知技漢字 and C_知技言葉 entries.
        Dim L_CL_AVERAGE As List(Of CL_AVERAGE) = FindList(prmGaki, prmSubjectCd)
        RemoveKanjiKotoba(L_CL_AVERAGE)
        Return GetTokutenAve(prmCL, L_CL_AVERAGE, blnSentakuTangen)
    End Function
    '================================================================================
    '　教科能力値平均（小数切り捨て）
    '================================================================================
    Function GetSubjectTotatsAve(ByVal prmCL As CL, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal blnSentakuTangen As Boolean) As Integer
        ' Subject-wide percentage with the same filtering, passed to ToRoundDown at 0 places.
        Dim L_CL_AVERAGE As List(Of CL_AVERAGE) = FindList(prmGaki, prmSubjectCd)
        RemoveKanjiKotoba(L_CL_AVERAGE)
        Return clsUtil.ToRoundDown(GetTotatuAve(prmCL, L_CL_AVERAGE, blnSentakuTangen), 0)
    End Function

    ''' <summary>
    ''' Removes entries with the C_知技漢字 or C_知技言葉 kanten from the given list in place. Iterating
    ''' from the end keeps indices valid after RemoveAt, and because the lists passed in come from
    ''' FindAll, LIST itself is unaffected.
    ''' </summary>
    Sub RemoveKanjiKotoba(ByVal prmL_CL_AVERAGE As List(Of CL_AVERAGE))
        For intIndex As Integer = prmL_CL_AVERAGE.Count - 1 To 0 Step -1
            If prmL_CL_AVERAGE.Item(intIndex).KantenCd = clsCst.C_知技漢字 OrElse _
               prmL_CL_AVERAGE.Item(intIndex).KantenCd = clsCst.C_知技言葉 Then
                prmL_CL_AVERAGE.RemoveAt(intIndex)
            End If
        Next
    End Sub
    '================================================================================
    '　得点平均（小数切り捨て）
    '================================================================================
    Function GetTokutenAve(ByVal prmCL As CL, ByVal L_CL_AVERAGE As List(Of CL_AVERAGE), ByVal blnSentakuTangen As Boolean) As Integer
        ' Plain mean of raw Tokuten over the entries, ignoring Haiten and the weighted values.
        Dim intCount As Integer = 0, intTokuten As Integer = 0
        For Each CL_AVERAGE As CL_AVERAGE In L_CL_AVERAGE
            intTokuten += CL_AVERAGE.Tokuten
            intCount += 1
        Next
        ' An empty list gives -1 instead of a division by zero, so callers must read -1 as no
        ' data. Otherwise, for Tokuten 70, 80 and 95, 245 / 3 = 81.67 (floating division) goes to
        ' ToRoundDown at 0 places.
        If intCount = 0 Then
            Return -1
        Else
            Return clsUtil.ToRoundDown(intTokuten / intCount, 0)
        End If
    End Function
#End Region

#Region "■能力値平均"
    '================================================================================
    '　能力値平均
    '================================================================================
    Private Function GetTotatuAve(ByVal prmCL As CL, ByVal L_CL_AVERAGE As List(Of CL_AVERAGE), ByVal blnSentakuTangen As Boolean) As Decimal
        ' Weighted percentage: sums TokutenEx and HaitenEx over the entries that pass the filters
        ' below and returns their ratio times 100.
        Dim decHaiten As Decimal = 0, decTokuten As Decimal = 0
        For Each CL_AVERAGE As CL_AVERAGE In L_CL_AVERAGE
            '             教科書の適用がでている場合
            '               得点評価飛ばす
            Dim tmpSentakuTangen As Boolean = blnSentakuTangen
            ' With blnSentakuTangen set, only entries whose subject and unit have SelectFlg 1 in
            ' L_TC_SENTAKU_TANGEN are counted.
            If tmpSentakuTangen = True Then
                Dim TC_SENTAKU_TANGEN As TC_SENTAKU_TANGEN = prmCL.TCN.L_TC_SENTAKU_TANGEN.FindData(CL_AVERAGE.SubjectCd, CL_AVERAGE.TangenCd)
                If TC_SENTAKU_TANGEN.SelectFlg <> 1 Then
                    Continue For
                End If
            End If
            Dim TC_SAIYO As TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(CL_AVERAGE.Gaki, CL_AVERAGE.SubjectCd)
            Dim TC_TANGEN As TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(CL_AVERAGE.Gaki, CL_AVERAGE.SubjectCd, CL_AVERAGE.TangenCd)
            ' Units with HoryuFlg 1 in the unit settings are skipped.
            If TC_TANGEN.HoryuFlg = 1 Then
                Continue For
            End If
            ' Ｐ単元 units count only when PHanFlg is 1, and Ｖ単元 units only when VHanFlg is 1. Any
            ' other TangenKbn is always counted.
            Select Case TC_TANGEN.TangenKbn
                Case CS.ToID(CS.clsCst.単元区分.Ｐ単元)
                    If TC_SAIYO.PHanFlg <> 1 Then
                        Continue For
                    End If
                Case CS.ToID(CS.clsCst.単元区分.Ｖ単元)
                    If TC_SAIYO.VHanFlg <> 1 Then
                        Continue For
                    End If
            End Select
            decTokuten += CL_AVERAGE.TokutenEx
            decHaiten += CL_AVERAGE.HaitenEx
        Next
        ' When no Haiten remains, -1 is returned instead of dividing by zero. Otherwise, TokutenEx
        ' 67 + 30 = 97 over HaitenEx 150 + 50 = 200 gives 97 / 200 × 100 = 48.5, left unrounded
        ' here.
        If decHaiten = 0 Then
            Return -1
        Else
            Return decTokuten / decHaiten * 100
        End If
    End Function
#End Region

End Class
