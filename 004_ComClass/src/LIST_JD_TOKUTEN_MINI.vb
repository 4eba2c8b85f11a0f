' Loads the mini-test scores of one class, or of every class of the current grade, into LIST, with
' one entry per student, unit and kanten, and gives each entry an A/B/C grade. Every lookup goes
' through Find, which reads the shared _FindStructure, so each FindList, FindData and SetData
' overload fills that structure just before calling LIST.FindAll. Edits stay in memory, marked by
' AddFlg or DelFlg, until updateD_TOKUTEN_MINI writes each entry and drops the deleted ones.
' Totals build upward: DataTotal sums a student's entries per term with weighting, and class
' averages stack from unit-kanten to unit to term.
Imports ComDB
Imports ComLib.DB
Imports ComShare
Imports ComShare.CS
Imports TaldeLix
Imports ComTeacher

''' <summary>
''' _DB and _CL from the constructor are kept for saving and for the master lookups in the totalling
''' methods, so both must stay usable while the instance is in use.
''' </summary>
Public Class LIST_JD_TOKUTEN_MINI

    ''' <summary>
    ''' Filter read by Find. An Integer field set to -1 or a String field left empty acts as a
    ''' wildcard, and Gaki 9 also matches every term. PKanten and CKanten choose how KantenCd is
    ''' compared: directly when both are False, against GetPKanten of it when PKanten is True, and
    ''' otherwise against GetCKanten of it.
    ''' </summary>
    Private Structure FindStructure
        Dim Gaki As Integer             '学期        
        Dim JidoId As String            '児童ID     
        Dim SubjectCd As Integer        '教科コード    
        Dim MiniKbn As Integer           '小テスト区分
        Dim TangenCd As String           '単元コード       
        Dim KantenCd As Integer         '観点コード   
        Dim PKanten As Boolean
        Dim CKanten As Boolean
    End Structure

    ''' <summary>
    ''' Holds every loaded and added entry. It stays Nothing until SelectList replaces it, and
    ''' entries marked DelFlg 1 stay in it until updateD_TOKUTEN_MINI removes them.
    ''' </summary>
    Public Property LIST As List(Of JD_TOKUTEN_MINI) = Nothing

    Private _DB As clsDB = Nothing
    Private _CL As CL = Nothing
    ''' <summary>
    ''' Each search sets every field before LIST.FindAll runs, because Find takes no filter
    ''' parameters and reads only this.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing

    'コンストラクタ----------------------------------------------------------------------------------------------------
    Public Sub New(ByVal prmDB As clsDB, ByVal prmCL As CL, ByVal prmClassId As String)

        Try

            ' Both references are stored before loading because the saving and totalling methods
            ' use them later; SelectList itself takes prmCL directly.
            _DB = prmDB
            _CL = prmCL

            ' An empty or null prmClassId loads every class of the current grade instead of one
            ' class; see SelectData.
            SelectList(prmCL, prmClassId)
        Catch ex As Exception
            Throw
        End Try

    End Sub

    'データセット
    Private Sub SelectList(ByVal prmCL As CL, ByVal prmClassId As String)

        Try

            ' A fresh list is built on each load, so entries from an earlier load don't remain.
            LIST = New List(Of JD_TOKUTEN_MINI)

            Dim DAT As JD_TOKUTEN_MINI = Nothing
            Dim TC_TANGEN_MINI As TC_KANTEN_MINI = Nothing
            Dim TC_SAIYO_MINI As TC_SAIYO_MINI = Nothing
            Dim Result As Integer = 0

            ' Using disposes the table once every row has been copied into an entry.
            Using DT As DataTable = SelectData(prmClassId)

                For Each DR As DataRow In DT.Rows
                    DAT = New JD_TOKUTEN_MINI

                    DAT.JidoId = DR("JidoId").ToString
                    ' Gaki comes from the unit master row (D.Gaki), not from the score table, so
                    ' an entry's term follows its unit.
                    DAT.Gaki = gfncNullDefInt(DR("Gaki").ToString)
                    DAT.SubjectCd = gfncNullDefInt(DR("SubjectCd").ToString)
                    DAT.MiniKbn = gfncNullDefInt(DR("MiniKbn").ToString)
                    DAT.TangenCd = DR("TangenCd").ToString
                    ' The query's KantenCd column fills PKantenCd and its RyoikiCd column fills
                    ' CKantenCd. Find, JidoTokuten and GetGakiKantenTotal compare these against
                    ' GetPKanten and GetCKanten.
                    DAT.PKantenCd = gfncNullDefInt(DR("KantenCd").ToString)
                    DAT.CKantenCd = gfncNullDefInt(DR("RyoikiCd").ToString)
                    DAT.Tokuten = gfncNullDefInt(DR("Tokuten").ToString)
                    DAT.Ketsu = gfncNullDefInt(DR("Ketsu").ToString)

                    ' Loaded rows start with both flags at 0, so only entries added later through
                    ' SetData carry AddFlg 1.
                    DAT.AddFlg = 0
                    DAT.ModFlg = 0

                    ' The adoption settings for the term, test kind and subject give PerA and
                    ' PerB. The kanten master for the test kind, unit and kanten gives the
                    ' kanten's full marks, Haiten.
                    TC_SAIYO_MINI = prmCL.TCN.L_TC_SAIYO_MINI.FindData(DAT.Gaki, DAT.MiniKbn, DAT.SubjectCd)
                    TC_TANGEN_MINI = prmCL.TC.L_TC_KANTEN_MINI.FindData(DAT.MiniKbn, DAT.TangenCd, DAT.KantenCd)

                    ' The score becomes a percentage of the kanten's full marks, rounded up. For
                    ' example, 7 of 9 is 77.8 and becomes 78. It is an A at or above PerA, a B at
                    ' or above PerB, and otherwise a C. A Tokuten of -1 (not entered) gets no grade.
                    Result = ToRoundUp((DAT.Tokuten * 100) / TC_TANGEN_MINI.Haiten, 0)
                    If DAT.Tokuten = -1 Then
                        DAT.Hyoka = String.Empty
                    ElseIf Result >= TC_SAIYO_MINI.PerA Then
                        DAT.Hyoka = "A"
                    ElseIf Result >= TC_SAIYO_MINI.PerB Then
                        DAT.Hyoka = "B"
                    Else
                        DAT.Hyoka = "C"
                    End If

                    LIST.Add(DAT)

                Next DR

            End Using
            
        Catch ex As Exception
            Throw
        End Try

    End Sub

    '児童データセット
    Private Function SelectData(ByVal prmClassId As String) As DataTable

        SelectData = Nothing

        Try
            Dim SQL As New System.Text.StringBuilder

            ' The query starts from the student-class link A and its student B. It joins the class
            ' C, every unit D that C's teacher set up for that year and grade, and the scores F of
            ' each student for those units in that year.
            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      F.JidoId ")
            SQL.AppendLine("     ,D.Gaki ")
            SQL.AppendLine("     ,F.Nendo")
            SQL.AppendLine("     ,F.SubjectCd")
            SQL.AppendLine("     ,F.MiniKbn")
            SQL.AppendLine("     ,F.TangenCd")
            SQL.AppendLine("     ,F.KantenCd")
            SQL.AppendLine("     ,F.RyoikiCd")
            SQL.AppendLine("     ,F.Tokuten")
            SQL.AppendLine("     ,F.Ketsu")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     D_JIDO_CLASS A ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_JIDO B ")
            SQL.AppendLine(" ON ")
            ' B must match A on both the student and A.ClassIdJido, so a link row counts only when
            ' it agrees with the student's own class row.
            SQL.AppendLine("     A.ClassIdJido = B.ClassId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     A.JidoId = B.JidoId ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     M_CLASS C ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     B.ClassId = C.ClassId ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     M_TANGEN_MINI D ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     C.TeacherId = D.TeacherId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.Nendo = D.Nendo ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.Nen = D.Nen ")

            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_TOKUTEN_MINI F ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.JidoId = F.JidoId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.Nendo = F.Nendo ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.SubjectCd = F.SubjectCd ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.TangenCd = F.TangenCd ")

            ' With no class given, A's ClassId is joined to a second copy of M_CLASS, so the
            ' filter below can pick classes by kind and grade.
            If String.IsNullOrEmpty(prmClassId) = True Then
                SQL.AppendLine(" INNER JOIN ")
                SQL.AppendLine("     M_CLASS G ")
                SQL.AppendLine(" ON ")
                SQL.AppendLine("     A.ClassId = G.ClassId ")
            End If

            SQL.AppendLine(" WHERE ")
            ' 0 = 0 is always true, which lets every optional condition below begin with AND.
            SQL.AppendLine("     0 = 0 ")

            If String.IsNullOrEmpty(prmClassId) = False Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     A.ClassId = " & gfncNullCnvStr(prmClassId))
            Else
                SQL.AppendLine(" AND ")
                ' The class kind is the ID of クラス区分 value 1 and the grade is GL.G_Nen, so every
                ' class of that kind in the current grade is loaded.
                SQL.AppendLine("     G.ClassKbn = " & gfncNullCnvInt(CType(1, CS.clsCst.クラス区分).ToID))
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     G.Nen = " & gfncNullCnvInt(GL.G_Nen.ToString))
            End If


            SQL.AppendLine(" ORDER BY ")

            ' A single class is sorted by subject, term, unit and kanten, with the student's roll
            ' number last. The whole-grade load sorts by class and roll number first, so each
            ' student's rows come together.
            If String.IsNullOrEmpty(prmClassId) = False Then
                SQL.AppendLine("      F.SubjectCd ")
                SQL.AppendLine("     ,D.Gaki ")
                SQL.AppendLine("     ,F.TangenCd ")
                SQL.AppendLine("     ,F.KantenCd ")
                SQL.AppendLine("     ,F.RyoikiCd ")
                SQL.AppendLine("     ,A.MeiboNo ")
            Else
                SQL.AppendLine("      G.Kumi ")
                SQL.AppendLine("     ,G.ClassId ")
                SQL.AppendLine("     ,A.MeiboNo ")
                SQL.AppendLine("     ,F.SubjectCd ")
                SQL.AppendLine("     ,D.Gaki ")
                SQL.AppendLine("     ,F.TangenCd ")
                SQL.AppendLine("     ,F.KantenCd ")
                SQL.AppendLine("     ,F.RyoikiCd ")
            End If

            ' SelectList owns the returned table and disposes it through its Using block.
            SelectData = _DB.Fill(SQL.ToString)

        Catch ex As Exception
            Throw
        End Try

    End Function

    '検索処理---------------------------------------------------------------------------------------------------------
    Public Function FindList(ByVal prmGaki As Integer) As List(Of JD_TOKUTEN_MINI)

        Try

            ' The shorter FindList overloads all chain to the five-argument one, filling the
            ' missing filters with the wildcards -1 and String.Empty.
            FindList = FindList(prmGaki, String.Empty, -1, -1, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    '検索処理---------------------------------------------------------------------------------------------------------
    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String) As List(Of JD_TOKUTEN_MINI)

        Try

            FindList = FindList(prmGaki, prmJidoId, -1, -1, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String, _
                             ByVal prmMiniKbn As Integer) As List(Of JD_TOKUTEN_MINI)
        Try

            FindList = FindList(prmGaki, prmJidoId, prmMiniKbn, -1, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    '検索処理---------------------------------------------------------------------------------------------------------
    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String, _
                             ByVal prmMiniKbn As Integer, _
                             ByVal prmSubjectCd As Integer) As List(Of JD_TOKUTEN_MINI)

        Try

            FindList = FindList(prmGaki, prmJidoId, prmMiniKbn, prmSubjectCd, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    '検索処理---------------------------------------------------------------------------------------------------------
    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String, _
                             ByVal prmMiniKbn As Integer, _
                             ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As List(Of JD_TOKUTEN_MINI)

        Try

            ' Every field is reset, including KantenCd to -1 and both flags to False, so no filter
            ' from an earlier search carries into this one.
            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.MiniKbn = prmMiniKbn
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.KantenCd = -1
            _FindStructure.PKanten = False
            _FindStructure.CKanten = False

            FindList = LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' This overload searches all students (JidoId empty) but can narrow the result by kanten. Its
    ''' parameter order differs from the overload above, so the second argument decides which one
    ''' runs: a String picks that one, an Integer picks this one.
    ''' </summary>
    Public Function FindList(ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, _
                             ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, _
                             ByVal prmKantenCd As Integer) As List(Of JD_TOKUTEN_MINI)

        Try

            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = String.Empty
            _FindStructure.MiniKbn = prmMiniKbn
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.KantenCd = prmKantenCd
            _FindStructure.PKanten = False
            _FindStructure.CKanten = False

            ' When GetPKanten of the code is nonzero and GetCKanten is zero, entries are matched
            ' on PKantenCd, and the reverse case matches on CKantenCd. If both are zero or both
            ' are nonzero, neither flag is set and Find compares KantenCd directly.
            If prmKantenCd <> -1 Then
                If GetPKanten(prmKantenCd) <> 0 AndAlso GetCKanten(prmKantenCd) = 0 Then
                    _FindStructure.PKanten = True
                    _FindStructure.CKanten = False
                ElseIf GetPKanten(prmKantenCd) = 0 AndAlso GetCKanten(prmKantenCd) <> 0 Then
                    _FindStructure.PKanten = False
                    _FindStructure.CKanten = True
                End If
            End If

            FindList = LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try

    End Function

    '検索処理---------------------------------------------------------------------------------------------------------
    Public Function FindData(ByVal prmGaki As Integer, ByVal prmJidoId As String, _
                               ByVal prmMiniKbn As Integer, _
                               ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, _
                               ByVal prmKantenCd As Integer) As JD_TOKUTEN_MINI
        Try

            ' Unlike FindList, this sets an exact kanten filter and never sets the P or C flags.
            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.MiniKbn = prmMiniKbn
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.KantenCd = prmKantenCd
            _FindStructure.PKanten = False
            _FindStructure.CKanten = False

            ' Only the first match is used. When nothing matches, the method returns a new entry
            ' that is not in LIST. Callers detect this by its empty JidoId and must pass it to
            ' SetData before it takes part in searches or saving.
            With LIST.FindAll(AddressOf Find)
                If .Count > 0 Then
                    Return .Item(0)
                Else
                    Return New JD_TOKUTEN_MINI
                End If
            End With

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' This is the predicate for LIST.FindAll. The key fields are tested in turn, and any mismatch
    ''' jumps to RET. An entry that passes them all is then tested on kanten in the mode chosen by
    ''' the PKanten and CKanten flags.
    ''' </summary>
    Private Function Find(ByVal x As JD_TOKUTEN_MINI) As Boolean

        Try

            If x.TangenCd = _FindStructure.TangenCd OrElse String.IsNullOrEmpty(_FindStructure.TangenCd) = True Then
                If x.MiniKbn = _FindStructure.MiniKbn OrElse _FindStructure.MiniKbn = -1 Then
                    If x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1 Then
                        ' Gaki 9 is treated like -1 and matches every term.
                        If x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1 OrElse _FindStructure.Gaki = 9 Then
                            If x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId) = True Then
                            Else
                                GoTo RET
                            End If
                        Else
                            GoTo RET
                        End If
                    Else
                        GoTo RET
                    End If
                Else
                    GoTo RET
                End If
            Else
                GoTo RET
            End If

            ' With both flags False, a KantenCd of -1 matches any kanten.
            If _FindStructure.PKanten = False AndAlso _FindStructure.CKanten = False Then
                If x.KantenCd = _FindStructure.KantenCd OrElse _FindStructure.KantenCd = -1 Then
                    Return True
                End If
            ElseIf _FindStructure.PKanten = True Then
                If x.PKantenCd = GetPKanten(_FindStructure.KantenCd) Then
                    Return True
                End If
            Else
                If x.CKantenCd = GetCKanten(_FindStructure.KantenCd) Then
                    Return True
                End If
            End If
            Return False

RET:
            Return False

        Catch ex As Exception
            Throw
        End Try

    End Function

    'テスト時点での児童得点の取得
    Public Function JidoTokuten(ByVal prmGaki As Integer, ByVal prmJidoId As String,
                                ByVal prmMiniKbn As Integer,
                                ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String,
                                ByVal prmKantenCd As Integer) As JD_RESULT

        ' Collects one student's entries by exact match on every key, with no wildcards, and
        ' totals them with DataTotal.
        Dim DAT As New List(Of JD_TOKUTEN_MINI)

        For Each X As JD_TOKUTEN_MINI In LIST
            If X.Gaki <> prmGaki Then
                Continue For
            ElseIf X.JidoId <> prmJidoId Then
                Continue For
            ElseIf X.MiniKbn <> prmMiniKbn Then
                Continue For
            ElseIf X.SubjectCd <> prmSubjectCd Then
                Continue For
            ElseIf X.TangenCd <> prmTangenCd Then
                Continue For
            ElseIf GetCKanten(prmKantenCd) = 0 Then
                If X.PKantenCd <> GetPKanten(prmKantenCd) Then
                    Continue For
                End If
            ElseIf GetPKanten(prmKantenCd) = 0 Then
                If X.CKantenCd <> GetCKanten(prmKantenCd) Then
                    Continue For
                End If
            ElseIf X.KantenCd <> prmKantenCd Then
                Continue For
            End If
            DAT.Add(X)
        Next

        Return DataTotal(DAT)

    End Function

    'データセット
    Public Sub SetData(ByVal prmDAT As JD_TOKUTEN_MINI)

        ' Gaki -1 makes the lookup ignore the term, so an entry with the same student, test kind,
        ' subject, unit and kanten in another term counts as already existing. An empty JidoId on
        ' prmDAT matches every student.
        With _FindStructure
            .Gaki = -1
            .JidoId = prmDAT.JidoId
            .MiniKbn = prmDAT.MiniKbn
            .SubjectCd = prmDAT.SubjectCd
            .TangenCd = prmDAT.TangenCd
            .KantenCd = prmDAT.KantenCd
            .PKanten = False
            .CKanten = False
        End With

        With LIST.FindAll(AddressOf Find)
            If .Count = 0 Then

                ' A new entry gets AddFlg 1 before it is added to LIST. Callers such as SetManten
                ' set the entry's key fields before calling, because those fields are what later
                ' searches match on.
                prmDAT.AddFlg = 1
                LIST.Add(prmDAT)

            Else

                ' An existing match is updated through its CopyProperty with prmDAT instead of
                ' being added a second time.
                .Item(0).CopyProperty(prmDAT)

            End If

        End With

    End Sub

    '更新処理---------------------------------------------------------------------------------------------------------
    Public Sub updateD_TOKUTEN_MINI()

        Try

            Dim wI As Integer
            Dim TangenMINI As TC_KANTEN_MINI
            Dim SaiyoMINI As TC_SAIYO_MINI
            Dim Result As Integer

            '追加データ分ループ
            For wI = LIST.Count - 1 To 0 Step -1

                ' The loop walks from the end, so RemoveAt only shifts entries already visited.
                ' Each entry writes itself through its own updateD_TOKUTEN_MINI with _DB first, so
                ' an entry marked DelFlg is written before it leaves the list.
                Call LIST.Item(wI).updateD_TOKUTEN_MINI(_DB)

                If LIST.Item(wI).DelFlg = 1 Then
                    LIST.RemoveAt(wI)
                Else
                    With _CL.TC
                        ' After saving, the grade is recomputed with the same percentage rule as
                        ' SelectList. Here the -1 check comes first, so the division runs only for
                        ' entered scores. Example: 5 of 8 is 62.5, which rounds up to 63 and is a
                        ' B when PerA is 80 and PerB is 60.
                        If LIST.Item(wI).Tokuten <> -1 Then
                            SaiyoMINI = _CL.TCN.L_TC_SAIYO_MINI.FindData(LIST.Item(wI).Gaki, LIST.Item(wI).MiniKbn, LIST.Item(wI).SubjectCd)
                            TangenMINI = .L_TC_KANTEN_MINI.FindData(LIST.Item(wI).MiniKbn, LIST.Item(wI).TangenCd, LIST.Item(wI).KantenCd)

                            Result = ToRoundUp((LIST.Item(wI).Tokuten * 100) / TangenMINI.Haiten, 0)
                            If Result >= SaiyoMINI.PerA Then
                                LIST.Item(wI).Hyoka = "A"
                            ElseIf Result >= SaiyoMINI.PerB Then
                                LIST.Item(wI).Hyoka = "B"
                            Else
                                LIST.Item(wI).Hyoka = "C"
                            End If
                        Else
                            LIST.Item(wI).Hyoka = String.Empty
                        End If
                    End With
                End If


            Next wI

        Catch ex As Exception
            Throw
        End Try

    End Sub

    'マニュアルテスト結果から満点をセットする
    Public Sub SetManten(ByVal prmCL As CL,
                         ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, _
                         ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String)

        ' Sets every kanten of one unit to full marks for each student in prmCL.L_JD_BASE, then
        ' merges the language kanten when the unit calls for it.
        Dim DAT As JD_TOKUTEN_MINI
        Dim TC_TANGEN As TC_TANGEN_MINI
        Dim L_TC_KANTEN As List(Of TC_KANTEN_MINI)

        ' The unit master row for the current grade supplies Gengo, which decides which kanten are
        ' filled below.
        TC_TANGEN = prmCL.TC.L_TC_TANGEN_MINI.FindData(GL.G_Nen, prmGaki, prmMiniKbn, prmSubjectCd, prmTangenCd)

        For Each JD_BASE As JD_BASE In prmCL.L_JD_BASE.LIST

            'カスタムテストは有効データのみを対象とする
            If JD_BASE.TenFlg = 1 Then
                ' Students with TenFlg 1 are skipped and keep their existing entries.
                Continue For
            End If

            L_TC_KANTEN = prmCL.TC.L_TC_KANTEN_MINI.FindList(prmMiniKbn, prmTangenCd)

            For Each TC_KANTEN As TC_KANTEN_MINI In L_TC_KANTEN

                ' This applies to the subject whose code equals the ID of 教科コード value 0. A unit
                ' with Gengo 0 skips kanten 5 and 6 and fills 4, and a unit with any other Gengo
                ' skips 4 and fills 5 and 6, which SetGengoTokuten adds into 4 when Gengo is 1.
                ' Other subjects fill every kanten.
                If prmSubjectCd.ToString = CType(0, CS.clsCst.教科コード).ToID Then
                    If TC_TANGEN.Gengo = 0 Then
                        If TC_KANTEN.KantenCd = 5 OrElse TC_KANTEN.KantenCd = 6 Then
                            Continue For
                        End If
                    Else
                        If TC_KANTEN.KantenCd = 4 Then
                            Continue For
                        End If
                    End If
                End If

                ' A missing entry gets its key fields and goes through SetData before its score is
                ' set below.
                DAT = FindData(prmGaki, JD_BASE.JidoId, prmMiniKbn, prmSubjectCd, prmTangenCd, TC_KANTEN.KantenCd)

                If String.IsNullOrEmpty(DAT.JidoId) = True Then
                    DAT.Gaki = prmGaki
                    DAT.JidoId = JD_BASE.JidoId
                    DAT.MiniKbn = prmMiniKbn
                    DAT.SubjectCd = prmSubjectCd
                    DAT.TangenCd = prmTangenCd
                    DAT.KantenCd = TC_KANTEN.KantenCd
                    SetData(DAT)
                End If

                ' Full marks is the kanten's Haiten. Ketsu 0 clears an absence, and DelFlg 0
                ' undoes an earlier ClearTokuten that has not been saved yet.
                DAT.Tokuten = TC_KANTEN.Haiten
                DAT.Ketsu = 0
                DAT.DelFlg = 0

            Next TC_KANTEN

            '言語区分の統合
            If TC_TANGEN.Gengo = 1 Then
                'データ取得：データが存在した場合のみ
                SetGengoTokuten(JD_BASE.JidoId, prmGaki, prmMiniKbn, prmSubjectCd, prmTangenCd)
            End If

        Next JD_BASE

    End Sub


    ''' <summary>
    ''' Adds kanten 5 and 6 of one student, term and unit into kanten 4. An absence on either one
    ''' marks kanten 4 absent, but the other's score still counts. With no entered score on either,
    ''' kanten 4 gets -1. Example: 8 on kanten 5 and 7 on kanten 6 give 15 on kanten 4 with Ketsu 0.
    ''' </summary>
    Public Sub SetGengoTokuten(ByVal prmJidoId As String, ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, _
                               ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String)


        Dim DAT As JD_TOKUTEN_MINI
        Dim Tokuten As Integer = 0
        Dim KetsuFlg As Integer = 0
        Dim DataFlg As Boolean = False


        ' The codes 5 and 6 are fixed here, the same pair that SetManten, GetTangenTotal,
        ' TangenClassAverage and GetGakiTotal treat apart.
        For wI As Integer = 5 To 6

            DAT = FindData(prmGaki, prmJidoId, prmMiniKbn, prmSubjectCd, prmTangenCd, wI)

            If DAT.Ketsu = 1 Then
                KetsuFlg = 1
            Else
                'データがある場合
                If DAT.Tokuten <> -1 Then
                    Tokuten += DAT.Tokuten
                    DataFlg = True
                End If
            End If

        Next wI

        '統合観点内に欠席がある場合、統合先に欠席をセット


        DAT = FindData(prmGaki, prmJidoId, prmMiniKbn, prmSubjectCd, prmTangenCd, 4)

        ' As in SetManten, a missing kanten 4 entry is created through SetData before its score is
        ' set.
        If String.IsNullOrEmpty(DAT.JidoId) = True Then
            DAT.Gaki = prmGaki
            DAT.JidoId = prmJidoId
            DAT.MiniKbn = prmMiniKbn
            DAT.SubjectCd = prmSubjectCd
            DAT.TangenCd = prmTangenCd
            DAT.KantenCd = 4
            SetData(DAT)
        End If

        'データがある場合は得点をセット
        If DataFlg = True Then
            DAT.Tokuten = Tokuten
        Else
            DAT.Tokuten = -1
        End If

        ' This overwrites any earlier Ketsu on kanten 4, so clearing the absences on 5 and 6 also
        ' clears it on 4.
        DAT.Ketsu = KetsuFlg
        DAT.DelFlg = 0

    End Sub

    'IDよりクリアー
    Public Sub ClearTokuten(ByVal prmCL As CL, _
                            ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, _
                            ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String)

        ' Marks every kanten entry of the unit as deleted for every student. Nothing leaves LIST
        ' until updateD_TOKUTEN_MINI saves and removes entries with DelFlg 1. Missing entries are
        ' left alone, and unlike SetManten, no student is skipped by TenFlg.
        Dim DAT As JD_TOKUTEN_MINI
        Dim L_TC_KANTEN As List(Of TC_KANTEN_MINI)

        For Each JD_BASE As JD_BASE In prmCL.L_JD_BASE.LIST

            L_TC_KANTEN = prmCL.TC.L_TC_KANTEN_MINI.FindList(prmMiniKbn, prmTangenCd)

            For Each TC_KANTEN As TC_KANTEN_MINI In L_TC_KANTEN

                DAT = FindData(prmGaki, JD_BASE.JidoId, prmMiniKbn, prmSubjectCd, prmTangenCd, TC_KANTEN.KantenCd)

                ' Tokuten -1 makes the entry count as not entered, so the totals here, which skip
                ' -1, ignore it until it is removed.
                If String.IsNullOrEmpty(DAT.JidoId) = False Then
                    DAT.Tokuten = -1
                    DAT.Ketsu = 0
                    DAT.Hyoka = String.Empty
                    DAT.DelFlg = 1
                End If

            Next TC_KANTEN

        Next JD_BASE

    End Sub

    '学期観点別のクリアー
    Public Sub ClearTokuten(ByVal prmCL As CL, _
                                ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, _
                                ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, _
                                ByVal prmKantenCd As Integer)

        ' Marks a single kanten as deleted, as the overload above does. Hyoka is left as it was.
        Dim DAT As JD_TOKUTEN_MINI

        For Each JD_BASE As JD_BASE In prmCL.L_JD_BASE.LIST

            DAT = FindData(prmGaki, JD_BASE.JidoId, prmMiniKbn, prmSubjectCd, prmTangenCd, prmKantenCd)

            If String.IsNullOrEmpty(DAT.JidoId) = False Then
                DAT.Tokuten = -1
                DAT.Ketsu = 0
                DAT.DelFlg = 1
            End If

        Next JD_BASE


    End Sub


    '児童 単元別得点取得
    Public Function GetTangenTotal(ByVal prmJidoId As String,
                                   ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer,
                                   ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As JD_RESULT

        ' Gives one student's result for one unit. It uses the five-argument FindList, so a term
        ' of 9 or -1 gathers the unit's entries from every term.
        Dim KantenList As List(Of JD_TOKUTEN_MINI) = FindList(prmGaki, prmJidoId, prmMiniKbn, prmSubjectCd, prmTangenCd)
        Dim Tokuten As Integer = 0
        Dim Haiten As Integer = 0
        Dim KetsuFlg As Integer = 0
        Dim DataFlg As Boolean = False
        Dim TC_KANTEN_MINI As TC_KANTEN_MINI

        For Each KantenDat As JD_TOKUTEN_MINI In KantenList

            ' For the subject matching 教科コード value 0, kanten 5 and 6 are left out. Their scores
            ' reach the total only through kanten 4.
            If prmSubjectCd.ToString = CType(0, CS.clsCst.教科コード).ToID Then
                If KantenDat.KantenCd = 5 Or KantenDat.KantenCd = 6 Then
                    Continue For
                End If
            End If

            ' Any absence ends the loop and turns the whole result into an absence, discarding the
            ' scores already summed.
            If KantenDat.Ketsu = 1 Then
                KetsuFlg = 1
                Exit For
            Else
                If KantenDat.Tokuten <> -1 Then
                    ' Full marks come from the kanten master, and only entries with a score add to
                    ' them. Example: 12 of 15 and 6 of 10 give 18 of 25, so TotatuRitu is 1800 /
                    ' 25 = 72.
                    TC_KANTEN_MINI = _CL.TC.L_TC_KANTEN_MINI.FindData(prmMiniKbn, prmTangenCd, KantenDat.KantenCd)

                    Haiten += TC_KANTEN_MINI.Haiten
                    Tokuten += KantenDat.Tokuten
                    DataFlg = True
                End If

            End If

        Next

        GetTangenTotal = New JD_RESULT


        ' With no entered score and no absence, the new JD_RESULT is returned with its defaults.
        If KetsuFlg = 1 Then
            GetTangenTotal.Ketsu = 1
            Return GetTangenTotal
        ElseIf DataFlg = False Then
            Return GetTangenTotal
        Else
            With GetTangenTotal
                .Tokuten = Tokuten
                .TotatuRitu = ToRoundDown((Tokuten * 100) / Haiten, 0)
                Return GetTangenTotal
            End With
        End If

    End Function


    '単元別クラス平均を求める
    Public Function TangenClassAverage(ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As JD_RESULT

        ' Builds class figures for one unit from two sums. The first adds the kanten averages from
        ' TangenKantenClassAverage into TokutenAvg and TokutenAvgEx. The second adds the raw
        ' scores and full marks of every entered entry, which give TotatuRitu.
        Dim TC_TANGEN = _CL.TC.L_TC_TANGEN_MINI.FindData(GL.G_Nen, prmGaki, prmMiniKbn, prmSubjectCd, prmTangenCd)
        Dim L_TC_KANTEN = _CL.TC.L_TC_KANTEN_MINI.PickupKanten(prmGaki, prmMiniKbn, prmSubjectCd, prmTangenCd, CType(1, CS.clsCst.Enum集計単位))
        Dim DAT As JD_RESULT
        Dim TestTokuten As Integer = 0
        Dim ClassTotal As Integer = 0
        Dim ClassTotalEx As Integer = 0
        Dim ClassHaiten As Integer = 0
        Dim DataFlg As Boolean = False

        For Each TC_KANTEN As TC_KANTEN_MINI In L_TC_KANTEN

            If prmSubjectCd.ToString = CType(0, CS.clsCst.教科コード).ToID Then
                If TC_KANTEN.KantenCd = 5 OrElse TC_KANTEN.KantenCd = 6 Then
                    Continue For
                End If
            End If

            DAT = TangenKantenClassAverage(prmGaki, prmMiniKbn, prmSubjectCd, TC_TANGEN.TangenCd, TC_KANTEN.KantenCd)

            If DAT.TokutenAvg <> -1 Then
                ClassTotal += DAT.TokutenAvg
                ClassTotalEx += DAT.TokutenAvgEx
                DataFlg = True
            End If

            ' The kanten-aware FindList overload is used, so a code that resolves through
            ' GetPKanten or GetCKanten alone collects every entry of that group. Example: three
            ' students with 8, 6 and 7 of 10 add 21 to TestTokuten and 30 to ClassHaiten, so
            ' TotatuRitu is 70.
            For Each JD_TOKUTEN_MINI As JD_TOKUTEN_MINI In FindList(prmGaki, prmMiniKbn, prmSubjectCd, prmTangenCd, TC_KANTEN.KantenCd)

                '欠席・未入力は除外
                If JD_TOKUTEN_MINI.Ketsu <> 1 AndAlso JD_TOKUTEN_MINI.Tokuten <> -1 Then

                    TestTokuten += JD_TOKUTEN_MINI.Tokuten
                    ClassHaiten += TC_KANTEN.Haiten

                End If

            Next JD_TOKUTEN_MINI

        Next TC_KANTEN

        TangenClassAverage = New JD_RESULT

        ' If no entered score was found, Tokuten and TotatuRitu keep the defaults of a new
        ' JD_RESULT and the division is not reached.
        If ClassHaiten <> 0 Then
            TangenClassAverage.Tokuten = TestTokuten
            TangenClassAverage.TotatuRitu = ToRoundDown((TestTokuten * 100) / ClassHaiten, 0)
        End If

        If DataFlg = True Then
            TangenClassAverage.TokutenAvg = ClassTotal
            TangenClassAverage.TokutenAvgEx = ClassTotalEx
        End If

    End Function


    Public Function TangenClassAverageEx(ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As JD_RESULT

        ' Covers the same unit in one flat pass over every student's entries. TokutenAvg is the
        ' total divided by the number of distinct students with at least one entered score.
        ' Example: one student with 8 and 9 and another with 6 give 23 over 2, so 11.5 goes to
        ' ToHalfAdjust.
        Dim L_JD_TOKUTEN_MINI As List(Of JD_TOKUTEN_MINI) = FindList(prmGaki, String.Empty, prmMiniKbn, prmSubjectCd, prmTangenCd)
        Dim UseJidoList As New List(Of String)
        Dim TestTokuten As Integer = 0
        Dim ClassHaiten As Integer = 0
        Dim DataFlg As Boolean = False
        Dim TC_KANTEN As TC_KANTEN_MINI

        For Each JD_TOKUTEN_MINI As JD_TOKUTEN_MINI In L_JD_TOKUTEN_MINI

            If prmSubjectCd.ToString = CType(0, CS.clsCst.教科コード).ToID Then
                If JD_TOKUTEN_MINI.KantenCd = 5 OrElse JD_TOKUTEN_MINI.KantenCd = 6 Then
                    Continue For
                End If
            End If

            '欠席・未入力は除外
            If JD_TOKUTEN_MINI.Ketsu <> 1 AndAlso JD_TOKUTEN_MINI.Tokuten <> -1 Then

                TC_KANTEN = _CL.TC.L_TC_KANTEN_MINI.FindData(prmMiniKbn, prmTangenCd, JD_TOKUTEN_MINI.KantenCd)

                TestTokuten += JD_TOKUTEN_MINI.Tokuten
                ClassHaiten += TC_KANTEN.Haiten
                DataFlg = True

                ' A student is counted once, however many kanten they have.
                If UseJidoList.Contains(JD_TOKUTEN_MINI.JidoId) = False Then
                    UseJidoList.Add(JD_TOKUTEN_MINI.JidoId)
                End If

            End If

        Next JD_TOKUTEN_MINI

        TangenClassAverageEx = New JD_RESULT

        If DataFlg = False Then
            Return TangenClassAverageEx
        Else
            With TangenClassAverageEx
                .Tokuten = TestTokuten
                .TotatuRitu = ToRoundDown((TestTokuten * 100) / ClassHaiten, 0)
                .TokutenAvg = ToHalfAdjust(TestTokuten / UseJidoList.Count, 0)
                Return TangenClassAverageEx
            End With
        End If

    End Function


    '単元観点別クラス平均を求める
    Public Function TangenKantenClassAverage(ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmKantenCd As Integer) As JD_RESULT
        ' Builds class figures for one kanten of one unit. Each entered entry adds its score and
        ' its kanten's full marks, both raw and weighted by OmomiRitu. The averages divide by the
        ' number of distinct students counted.
        Dim Haiten As Integer = 0
        Dim Tokuten As Integer = 0
        Dim TestHaitenEx As Integer = 0
        Dim TestTokutenEx As Integer = 0
        Dim UseJidoList As New List(Of String)
        ' TC_TANGEN here holds the adoption settings from L_TC_SAIYO_MINI, which supply OmomiRitu.
        Dim TC_TANGEN = _CL.TCN.L_TC_SAIYO_MINI.FindData(prmGaki, prmMiniKbn, prmSubjectCd)

        For Each JD_TOKUTEN_MINI As JD_TOKUTEN_MINI In FindList(prmGaki, prmMiniKbn, prmSubjectCd, prmTangenCd, prmKantenCd)

            '欠席・未入力は除外
            If JD_TOKUTEN_MINI.Ketsu <> 1 AndAlso JD_TOKUTEN_MINI.Tokuten <> -1 Then

                Dim TC_KANTEN As TC_KANTEN_MINI = _CL.TC.L_TC_KANTEN_MINI.FindData(JD_TOKUTEN_MINI.MiniKbn, JD_TOKUTEN_MINI.TangenCd, JD_TOKUTEN_MINI.KantenCd)

                ' Weighting is rounded down entry by entry, not on the sum. Example: OmomiRitu 50
                ' turns scores 7 and 5 into 3.5 and 2.5, which become 3 and 2, for 5 in all.
                ' Weighting the sum 12 would give 6.
                TestTokutenEx += ToRoundDown(JD_TOKUTEN_MINI.Tokuten * TC_TANGEN.OmomiRitu / 100, 0)
                TestHaitenEx += ToRoundDown(TC_KANTEN.Haiten * TC_TANGEN.OmomiRitu / 100, 0)

                Tokuten += JD_TOKUTEN_MINI.Tokuten
                Haiten += TC_KANTEN.Haiten

                If UseJidoList.Contains(JD_TOKUTEN_MINI.JidoId) = False Then
                    UseJidoList.Add(JD_TOKUTEN_MINI.JidoId)
                End If

            End If

        Next JD_TOKUTEN_MINI

        TangenKantenClassAverage = New JD_RESULT

        ' With no entered entry, the default JD_RESULT is returned, which also keeps the divisions
        ' below from dividing by a count of 0.
        If UseJidoList.Count = 0 Then
            Return TangenKantenClassAverage
        End If

        With TangenKantenClassAverage
            .Haiten = Haiten
            .Tokuten = Tokuten
            .HaitenEx = TestHaitenEx
            .TokutenEx = TestTokutenEx
            ' Example: 21 points of 30 over 3 students give a TokutenAvg of 7 and a HaitenAvg of
            ' 10.
            .HaitenAvg = ToHalfAdjust(Haiten / UseJidoList.Count, 0)
            .HaitenAvgEx = ToHalfAdjust(TestHaitenEx / UseJidoList.Count, 0)
            .TokutenAvg = ToHalfAdjust(Tokuten / UseJidoList.Count, 0)
            .TokutenAvgEx = ToHalfAdjust(TestTokutenEx / UseJidoList.Count, 0)
        End With

        Return TangenKantenClassAverage

    End Function

    '学期観点別クラス平均を求める
    Public Function GakiKantenClassAverage(ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As JD_RESULT
        ' Builds class figures for one kanten over every unit of a term in the current grade. The
        ' per-unit results are summed, so TokutenAvg and HaitenAvg are totals of per-student
        ' averages, and TokutenEx and HaitenEx are totals of the weighted sums.
        Dim TC_SAIYO = _CL.TCN.L_TC_SAIYO_MINI.FindData(prmGaki, prmMiniKbn, prmSubjectCd)
        Dim Haiten As Integer = 0
        Dim Tokuten As Integer = 0
        Dim TotalTokuten As Integer = 0
        Dim DataFlg As Boolean = False
        Dim TestTokutenEx As Integer = 0
        Dim TestHaitenEx As Integer = 0

        Dim TotalTokutenEx As Integer = 0

        Dim DAT As JD_RESULT

        For Each TC_TANGEN As TC_TANGEN_MINI In _CL.TC.L_TC_TANGEN_MINI.FindList(GL.G_Nen, prmGaki, prmMiniKbn, prmSubjectCd)

            ' Each unit is averaged with its own Gaki from the unit master rather than with
            ' prmGaki.
            DAT = TangenKantenClassAverage(TC_TANGEN.Gaki, prmMiniKbn, prmSubjectCd, TC_TANGEN.TangenCd, prmKantenCd)

            ' A unit counts only when its result's Tokuten is not -1.
            If DAT.Tokuten <> -1 Then
                Haiten += DAT.HaitenAvg
                Tokuten += DAT.TokutenAvg

                TestTokutenEx += DAT.TokutenEx
                TestHaitenEx += DAT.HaitenEx

                TotalTokuten += DAT.TokutenAvg
                TotalTokutenEx += DAT.TokutenAvgEx

                DataFlg = True
            End If

        Next TC_TANGEN

        GakiKantenClassAverage = New JD_RESULT

        If DataFlg = False Then
            Return GakiKantenClassAverage
        End If

        ' Tokuten and TokutenAvg both end as the sum of the unit TokutenAvg values, and Haiten and
        ' HaitenAvg as the sum of the unit HaitenAvg values. TokutenAvg is written twice with the
        ' same value. Example: units averaging 7 of 10 and 16 of 20 give 23 of 30.
        With GakiKantenClassAverage
            .Tokuten = Tokuten
            .Haiten = Haiten
            .TokutenAvg = .Tokuten
            .TokutenEx = TestTokutenEx
            .HaitenAvg = .Haiten
            .TokutenAvg = TotalTokuten
            .TokutenAvgEx = TotalTokutenEx
            .HaitenEx = TestHaitenEx
            Return GakiKantenClassAverage
        End With

    End Function


    '学期観点別クラス平均を求める
    Public Function GakiClassAverage(ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, ByVal prmSubjectCd As Integer) As JD_RESULT
        ' Builds class figures for a term and subject by summing GakiKantenClassAverage over the
        ' subject's test kanten from the global G_SY lists. TotatuRitu uses the summed averages
        ' and TotatuRituEx the summed weighted points. Example: 23 of 30 and 16 of 20 give 39 of
        ' 50, so TotatuRitu is 78.
        Dim Tokuten As Integer = 0
        Dim Haiten As Integer = 0
        Dim DataFlg As Boolean = False
        Dim TestTokutenEx As Integer = 0
        Dim TestHaitenEx As Integer = 0

        Dim TotalTokutenEx As Integer = 0
        Dim TotalHaitenEx As Integer = 0

        Dim DAT As JD_RESULT

        For Each TC_KANTEN As SY_KANTEN In ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindTestKanten(prmSubjectCd)

            DAT = GakiKantenClassAverage(prmGaki, prmMiniKbn, prmSubjectCd, TC_KANTEN.KantenCd)

            ' Kanten whose TokutenAvg is -1 are left out of every sum.
            If DAT.TokutenAvg <> -1 Then
                Tokuten += DAT.TokutenAvg
                Haiten += DAT.HaitenAvg

                TestTokutenEx += DAT.TokutenEx
                TestHaitenEx += DAT.HaitenEx

                TotalTokutenEx += DAT.TokutenAvgEx
                TotalHaitenEx += DAT.HaitenAvgEx

                DataFlg = True

            End If

        Next TC_KANTEN

        GakiClassAverage = New JD_RESULT

        If DataFlg = False Then
            Return GakiClassAverage
        End If

        Dim TC_SAIYO = _CL.TCN.L_TC_SAIYO_MINI.FindData(prmGaki, prmMiniKbn, prmSubjectCd)

        With GakiClassAverage
            .TokutenAvg = Tokuten
            .HaitenAvg = Haiten
            .TokutenAvgEx = TotalTokutenEx
            .HaitenAvgEx = TotalHaitenEx

            .TokutenEx = TestTokutenEx
            .HaitenEx = TestHaitenEx

            .TotatuRitu = ToRoundDown((Tokuten * 100) / Haiten, 0)
            .TotatuRituEx = CInt(ToRoundDown((TestTokutenEx * 100) / TestHaitenEx, 0))
        End With
        Return GakiClassAverage

    End Function

    '特定児童の特定観点の得点を取得
    '指定された観点及び、LIST内観点別得点を集計
    Public Function GetGakiKantenTotal(ByVal prmJidoId As String, ByVal prmGaki As Integer, _
                                       ByVal prmMiniKbn As Integer, _
                                       ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As JD_RESULT

        ' A subject that fails CheckSubject against the class info gets an empty result, and no
        ' scores are read.
        If _CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then
            GetGakiKantenTotal = New JD_RESULT
            Exit Function
        End If

        ' Starts from all of the student's entries for the term, test kind and subject, then
        ' removes those outside the requested kanten. A kanten of 99 or -1 keeps every entry.
        Dim L_JD_TOKUTEN_MINI As List(Of JD_TOKUTEN_MINI) = FindList(prmGaki, prmJidoId, prmMiniKbn, prmSubjectCd)
        Dim WI As Integer = L_JD_TOKUTEN_MINI.Count - 1
        Dim ExistKantenKyoka As Boolean

        ' The list is walked from the end, so RemoveAt never shifts an entry that has not been
        ' checked yet.
        While WI >= 0

            '単元別教科観点が指定されている場合は、指定されている観点の教科観点のみを対象とする
            If prmKantenCd <> 99 AndAlso prmKantenCd <> -1 Then
                ' An entry is kept only if its KantenCd is among the kanten that the master lists
                ' for the entry's own unit and test kind.
                Dim TJD_TOKUTEN_MINI = L_JD_TOKUTEN_MINI(WI)
                ExistKantenKyoka = False
                For Each TC_KANTEN_MINI In _CL.TC.L_TC_KANTEN_MINI.FindList(prmMiniKbn, TJD_TOKUTEN_MINI.TangenCd)
                    If TJD_TOKUTEN_MINI.KantenCd = TC_KANTEN_MINI.KantenCd Then
                        ExistKantenKyoka = True
                        Exit For
                    End If
                Next
                If ExistKantenKyoka = False Then
                    L_JD_TOKUTEN_MINI.RemoveAt(WI)
                    ' The GoTo skips the checks below, which would otherwise read
                    ' L_JD_TOKUTEN_MINI(WI) after that index was removed.
                    GoTo NEXT_WI
                End If
            End If

            ' Uses the same kanten rule as JidoTokuten: if GetCKanten is 0, PKantenCd is compared;
            ' if GetPKanten is 0, CKantenCd is compared; otherwise KantenCd itself.
            If GetCKanten(prmKantenCd) = 0 Then
                If L_JD_TOKUTEN_MINI(WI).PKantenCd <> GetPKanten(prmKantenCd) AndAlso _
                   prmKantenCd <> 99 AndAlso prmKantenCd <> -1 Then
                    L_JD_TOKUTEN_MINI.RemoveAt(WI)
                End If
            ElseIf GetPKanten(prmKantenCd) = 0 Then
                If L_JD_TOKUTEN_MINI(WI).CKantenCd <> GetCKanten(prmKantenCd) AndAlso _
                   prmKantenCd <> 99 AndAlso prmKantenCd <> -1 Then
                    L_JD_TOKUTEN_MINI.RemoveAt(WI)
                End If
            Else
                If L_JD_TOKUTEN_MINI(WI).KantenCd <> prmKantenCd AndAlso _
                   prmKantenCd <> 99 AndAlso prmKantenCd <> -1 Then
                    L_JD_TOKUTEN_MINI.RemoveAt(WI)
                End If
            End If

NEXT_WI:
            WI -= 1

        End While

        ' The entries left are summed per term, with weighting, by DataTotal.
        GetGakiKantenTotal = DataTotal(L_JD_TOKUTEN_MINI)

    End Function

    '特定学期特定児童の得点を取得
    '指定されているIDのデータのみ集計
    Public Function GetGakiTotal(ByVal prmJidoId As String,
                                 ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer,
                                 ByVal prmSubjectCd As Integer) As JD_RESULT

        ' Totals all of a student's entries for the term, test kind and subject with DataTotal.
        ' For the subject matching 教科コード value 0, kanten 5 and 6 are removed first, so only kanten
        ' 4 of that group counts.
        Dim L_JD_TOKUTEN_MINI As List(Of JD_TOKUTEN_MINI) = FindList(prmGaki, prmJidoId, prmMiniKbn, prmSubjectCd)
        Dim WI As Integer = L_JD_TOKUTEN_MINI.Count - 1

        ' The list is walked backward, so each RemoveAt leaves the unchecked entries in place.
        While WI >= 0

            '国語の場合は言語観点は排除する
            If prmSubjectCd.ToString = CType(0, CS.clsCst.教科コード).ToID Then
                If L_JD_TOKUTEN_MINI(WI).KantenCd = 5 OrElse L_JD_TOKUTEN_MINI(WI).KantenCd = 6 Then
                    L_JD_TOKUTEN_MINI.RemoveAt(WI)
                End If
            End If

            WI -= 1

        End While

        GetGakiTotal = DataTotal(L_JD_TOKUTEN_MINI)

    End Function

    '指定単元をテスト結果として変換
    Public Sub ConvertToTokuten(ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, _
                                 ByVal prmSubjectCd As Integer, ByVal prmTC_TANGEN As TC_TANGEN, ByVal prmTC_KANTEN As TC_KANTEN)

        ' Copies each student's term total for one kanten into a JD_TEST row for the given unit
        ' and kanten through _CL.L_JD_TEST.SetData.
        For Each JD_BASE As JD_BASE In _CL.L_JD_BASE.LIST

            '指定観点の得点を取得
            Dim TOTAL As JD_RESULT = GetGakiKantenTotal(JD_BASE.JidoId, prmGaki, prmMiniKbn, prmSubjectCd, prmTC_KANTEN.KantenCd)
            Dim DAT As JD_TEST

            ' A student who is not absent and whose Tokuten is -1 is skipped, and no row is
            ' written. Absent students still get a row carrying Ketsu.
            If TOTAL.Ketsu <> 1 AndAlso TOTAL.Tokuten = -1 Then
            Else
                DAT = New JD_TEST
                DAT.JidoId = JD_BASE.JidoId
                DAT.Gaki = prmGaki
                DAT.SubjectCd = prmSubjectCd
                DAT.TangenCd = prmTC_TANGEN.TangenCd
                DAT.Nyujun = prmTC_KANTEN.Nyujun
                DAT.KantenCd = prmTC_KANTEN.KantenCd
                DAT.Syosetsu = 0
                DAT.DelFlg = 0
                DAT.Ketsu = TOTAL.Ketsu
                DAT.Tokuten = TOTAL.Tokuten
                DAT.TokutenEx = TOTAL.TokutenEx
                ' Ritu takes the weighted rate TotatuRitu, not BaseTotatuRitu.
                DAT.Ritu = TOTAL.TotatuRitu
                DAT.Hyoka = TOTAL.Hyoka

                _CL.L_JD_TEST.SetData(DAT)
            End If

        Next JD_BASE

    End Sub

    ''' <summary>
    ''' Builds the unit-kanten records in _CL.L_JD_TANGEN_KANTEN for prmTangenCd from the mini-test
    ''' entries. The raw score and full-mark sums come first, and the weighted copies second.
    ''' </summary>
    Public Sub ConvertToTangenKanten(ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String)

        Dim L_JD_TANGEN_KANTEN As List(Of JD_TANGEN_KANTEN)
        Dim L_JD_TOKUTEN_MINI As List(Of JD_TOKUTEN_MINI)
        Dim TC_SAIYO_MINI As TC_SAIYO_MINI = _CL.TCN.L_TC_SAIYO_MINI.FindData(prmGaki, prmMiniKbn, prmSubjectCd)

        ' Entries come from every unit of the term and subject. Each one adds into the record
        ' keyed by prmTangenCd and the entry's KantenCd.
        L_JD_TOKUTEN_MINI = FindList(prmGaki, String.Empty, prmMiniKbn, prmSubjectCd)

        For Each JD_TOKUTEN_MINI As JD_TOKUTEN_MINI In L_JD_TOKUTEN_MINI

            ' Kanten whose master row has a PKantenCd of -1 are not carried over. The others
            ' supply the full marks for the sums below.
            Dim TC_KANTEN_MINI As TC_KANTEN_MINI = _CL.TC.L_TC_KANTEN_MINI.FindData(prmMiniKbn, JD_TOKUTEN_MINI.TangenCd, JD_TOKUTEN_MINI.KantenCd)

            'P観点でない場合スキップ
            If TC_KANTEN_MINI.PKantenCd = -1 Then
                Continue For
            End If

            Dim TANGEN_KANTEN As JD_TANGEN_KANTEN = _CL.L_JD_TANGEN_KANTEN.FindData(prmGaki, JD_TOKUTEN_MINI.JidoId, prmSubjectCd, prmTangenCd, JD_TOKUTEN_MINI.KantenCd)

            ' A missing record is created with zero sums and the entry's Ketsu, then stored with
            ' SetData before the sums below add to it.
            If String.IsNullOrEmpty(TANGEN_KANTEN.JidoId) = True Then
                TANGEN_KANTEN.JidoId = JD_TOKUTEN_MINI.JidoId
                TANGEN_KANTEN.Gaki = prmGaki
                TANGEN_KANTEN.SubjectCd = prmSubjectCd
                TANGEN_KANTEN.TangenCd = prmTangenCd
                TANGEN_KANTEN.KantenCd = JD_TOKUTEN_MINI.KantenCd
                TANGEN_KANTEN.Ketsu = JD_TOKUTEN_MINI.Ketsu
                TANGEN_KANTEN.KantenGoukei = 0
                TANGEN_KANTEN.Haiten = 0
                _CL.L_JD_TANGEN_KANTEN.SetData(TANGEN_KANTEN)
            End If

            ' Any non-absent entry clears Ketsu, so a record stays absent only while every entry
            ' added to it so far was absent.
            If JD_TOKUTEN_MINI.Ketsu <> 1 Then
                TANGEN_KANTEN.Ketsu = 0
            End If


            ' Absent entries add neither a score nor full marks.
            If JD_TOKUTEN_MINI.Ketsu <> 1 Then
                TANGEN_KANTEN.KantenGoukei += JD_TOKUTEN_MINI.Tokuten
                TANGEN_KANTEN.Haiten += TC_KANTEN_MINI.Haiten
            End If

        Next JD_TOKUTEN_MINI

        ' Every record of the term, subject and unit is weighted, not only the ones touched above.
        ' Example: a KantenGoukei of 15 with OmomiRitu 60 gives 9.
        L_JD_TANGEN_KANTEN = _CL.L_JD_TANGEN_KANTEN.FindList(prmGaki, String.Empty, prmSubjectCd, prmTangenCd)

        For Each Dat As JD_TANGEN_KANTEN In L_JD_TANGEN_KANTEN

            With TC_SAIYO_MINI
                Dat.KantenGokeiEx = CDec(ToRoundDown(Dat.KantenGoukei * .OmomiRitu / 100, 0))
                Dat.HaitenEx = CDec(ToRoundDown(Dat.Haiten * .OmomiRitu / 100, 0))
                ' HyokaA and HyokaB are not set in this method, so their weighted copies use
                ' whatever values the records already hold.
                Dat.HyokaAEx = CDec(ToRoundDown(Dat.HyokaA * .OmomiRitu / 100, 0))
                Dat.HyokaBEx = CDec(ToRoundDown(Dat.HyokaB * .OmomiRitu / 100, 0))
            End With

        Next Dat


    End Sub

    'LIST_JD_TOKUTENに対しトータル取得
    Private Function DataTotal(ByVal prmL_JD_TOKUTEN_MINI As List(Of JD_TOKUTEN_MINI)) As JD_RESULT

        ' Totals a student's entries term by term over the terms of the class's term system. When
        ' a term's HaneiFlg is 1, its score and full marks are weighted by OmomiRitu; otherwise
        ' they are taken as they are. The A and B thresholds, in points, add up per entry from
        ' PerA and PerB.
        Dim TotalTokutenEx As Integer = 0
        Dim TotalHaitenEx As Integer = 0
        Dim TotalTokuten As Integer = 0
        Dim TotalHaiten As Integer = 0
        Dim TotalHyokaA As Decimal = 0
        Dim TotalHyokaB As Decimal = 0
        ' Ketsu starts at -1, meaning no entry seen. An absent entry sets it to 1 only from -1,
        ' and any non-absent entry sets it to 0, so the result is absent only when every entry in
        ' those terms is absent.
        Dim Ketsu As Integer = -1
        Dim Data As Boolean = False

        ' An empty list returns a default JD_RESULT. The check is also needed because the loop
        ' below reads item 0.
        If prmL_JD_TOKUTEN_MINI.Count = 0 Then
            DataTotal = New JD_RESULT
            Exit Function
        End If

        For Each SY_GAKI In _CL.SY.L_SY_GAKI.FindList(_CL.TC.D_TC_INFO.Gakisei)

            ' The settings are looked up with the first entry's MiniKbn and SubjectCd, so the list
            ' is expected to hold a single test kind and subject.
            Dim TC_SAIYO_MINI = _CL.TCN.L_TC_SAIYO_MINI.FindData(SY_GAKI.Gaki, prmL_JD_TOKUTEN_MINI(0).MiniKbn, prmL_JD_TOKUTEN_MINI(0).SubjectCd)
            Dim GakiTokutenEx As Integer = 0
            Dim GakiTokuten As Integer = 0
            Dim GakiData As Boolean = False

            ' Entries whose Gaki is not one of the listed terms are never counted.
            For Each JD_TOKUTEN_MINI As JD_TOKUTEN_MINI In prmL_JD_TOKUTEN_MINI
                '今回学期ではないものはスキップ
                If JD_TOKUTEN_MINI.Gaki <> SY_GAKI.Gaki Then
                    Continue For
                End If

                If JD_TOKUTEN_MINI.Ketsu = 1 Then
                    If Ketsu = -1 Then
                        Ketsu = 1
                    End If
                Else
                    Ketsu = 0

                    If JD_TOKUTEN_MINI.Tokuten <> -1 Then

                        Dim TC_KANTEN_MINI As TC_KANTEN_MINI = _CL.TC.L_TC_KANTEN_MINI.FindData(JD_TOKUTEN_MINI.MiniKbn, JD_TOKUTEN_MINI.TangenCd, JD_TOKUTEN_MINI.KantenCd)
                        ' GakiTokutenEx sums the scores and GakiTokuten sums the kanten full
                        ' marks. Example: a Haiten of 10 with PerA 80 and PerB 50 adds 8 to
                        ' TotalHyokaA and 5 to TotalHyokaB.
                        GakiTokutenEx += JD_TOKUTEN_MINI.Tokuten
                        GakiTokuten += TC_KANTEN_MINI.Haiten
                        TotalHyokaA += CDec((TC_KANTEN_MINI.Haiten * TC_SAIYO_MINI.PerA) / 100)
                        TotalHyokaB += CDec((TC_KANTEN_MINI.Haiten * TC_SAIYO_MINI.PerB) / 100)
                        GakiData = True
                    End If
                End If

            Next JD_TOKUTEN_MINI

            If GakiData = True Then
                ' Example: a term with 15 of 20 and OmomiRitu 50 passes 7.5 and 10 through
                ' ToRoundDown into the weighted totals, while the raw totals get 15 and 20.
                If TC_SAIYO_MINI.HaneiFlg = 1 Then

                    TotalTokutenEx += ToRoundDown(GakiTokutenEx * TC_SAIYO_MINI.OmomiRitu / 100, 0)
                    TotalHaitenEx += ToRoundDown(GakiTokuten * TC_SAIYO_MINI.OmomiRitu / 100, 0)
                    TotalTokuten += GakiTokutenEx
                    TotalHaiten += GakiTokuten

                Else
                    TotalTokutenEx += GakiTokutenEx
                    TotalHaitenEx += GakiTokuten
                    TotalTokuten += GakiTokutenEx
                    TotalHaiten += GakiTokuten
                End If
                Data = True
            End If

        Next SY_GAKI

        DataTotal = New JD_RESULT

        ' With no entered score, or with every entry absent, the result holds only Ketsu. It is -1
        ' when no entry fell in a listed term, 1 when all entries were absent, and 0 when entries
        ' exist but none has a score.
        If Data = False OrElse Ketsu = 1 Then
            DataTotal.Ketsu = Ketsu
            Exit Function
        End If

        DataTotal.Ketsu = 0
        DataTotal.TokutenEx = TotalTokutenEx
        DataTotal.Tokuten = TotalTokuten
        ' BaseTotatuRitu is the unweighted rate, so 15 of 20 gives 75. TotatuRitu is the weighted
        ' rate, and it is 0 when there are no weighted full marks.
        DataTotal.BaseTotatuRitu = ToRoundDown((TotalTokuten * 100) / TotalHaiten, 0)
        If TotalHaitenEx <> 0 Then
            DataTotal.TotatuRitu = ToRoundDown((TotalTokutenEx * 100) / TotalHaitenEx, 0)
        Else
            DataTotal.TotatuRitu = 0
        End If


        ' The grade compares the raw score with the summed thresholds. Example: two kanten of 10
        ' marks with PerA 80 and PerB 50 give thresholds of 16 and 10, so 17 is an A and 12 is a
        ' B.
        If DataTotal.Tokuten >= TotalHyokaA Then
            DataTotal.Hyoka = "A"
        ElseIf DataTotal.Tokuten >= TotalHyokaB Then
            DataTotal.Hyoka = "B"
        Else
            DataTotal.Hyoka = "C"
        End If

    End Function

End Class
