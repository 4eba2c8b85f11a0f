' Loads per-student score rows from D_TOKUTEN_SYO into memory, groups them into buckets keyed by
' student ID and subject code, and lets callers query, upsert, flag and write them back. Either
' constructor fills KEY through SelectList, which runs the SQL built by SelectData and feeds each
' row to AddData; in a local-copy session of a 講師 teacher it also merges rows read from the
' original database. All searches share the private _FindStructure field: a caller fills its
' criteria, then List.FindAll calls KeyFind to pick buckets and Find to pick rows, with -1 or an
' empty string meaning any value. Changes made through SetData, SetDeleteFlag or the record
' objects stay in memory until updateD_TOKUTEN_SYO writes each record through _DB, while
' RemoveTokutenSyo writes its deletions at once.
Imports ComLib
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL
Imports ComTangen

Public Class LIST_JD_TOKUTEN_SYO

#Region "クラス定義"
    ''' <summary>
    ''' Buckets of loaded and added records, one per student ID and subject code as created by
    ''' AddData or SetData; SelectList rebuilds it from scratch, and it is Nothing only before a
    ''' constructor has run.
    ''' </summary>
    Public Property KEY As List(Of JD_TOKUTEN_SYO_KEY) = Nothing

    ''' <summary>
    ''' Connection supplied by the caller; it serves the main load and every write from
    ''' updateD_TOKUTEN_SYO and RemoveTokutenSyo, and this class never connects or disconnects it.
    ''' </summary>
    Private _DB As ComLib.DB.clsDB = Nothing

    ''' <summary>
    ''' Search criteria shared by KeyFind and Find, which as single-argument predicates cannot
    ''' receive them any other way; being a structure, its fields start as Nothing strings and zero
    ''' integers, and each search overwrites whatever the previous one left.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing

    ''' <summary>
    ''' クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmClassId As String)

        Try
            _DB = prmDB

            'マスタをSELECTしてクラスに格納
            SelectList(prmClassId, False)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)

        Try
            _DB = prmDB

            'マスタをSELECTしてクラスに格納
            SelectList(String.Empty, True)

        Catch ex As Exception
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' マスタをSELECTしてクラスに格納
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmClassId As String, ByVal prmGakuNen As Boolean)

        Try

            ' A fresh list on each load, so records previously added through SetData would be
            ' discarded if a load ran again.
            Me.KEY = New List(Of JD_TOKUTEN_SYO_KEY)

            ' prmAll True leaves out the TeacherId filter, so the local database returns rows for
            ' every teacher's classes.
            Using dtMaintenance As DataTable = SelectData(Me._DB, prmClassId, prmGakuNen, True)

                For Each r As DataRow In dtMaintenance.Rows

                    AddData(r)

                Next

            End Using

            'ローカルマスタ作成モードでクラスが設定されている場合
            If (Path.P_LanDBFlg AndAlso _
                clsGlobal.G_LocalCopyMode AndAlso _
                clsGlobal.G_TeacherKbn.ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.講師) AndAlso _
                String.IsNullOrEmpty(prmClassId)) Then

                'オリジナルDBへ接続
                Dim _OriginalDB As New ComLib.DB.clsDB
                ' The Finally disconnects the temporary connection whether the query succeeds or
                ' throws; the exception still propagates to the constructor.
                Try
                    _OriginalDB.Connect(Path.P_ORIGINALDB, False)

                    Using dtMaintenance As DataTable = SelectData(_OriginalDB, prmClassId, prmGakuNen, False)

                        For Each r As DataRow In dtMaintenance.Rows

                            AddData(r)

                        Next

                    End Using

                Catch ex As Exception
                    Throw
                Finally
                    _OriginalDB.DisConnect(True)
                End Try

            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Converts one result row into a record and files it under its student and subject bucket,
    ''' creating the bucket on first sight, so rows keep the SQL ORDER BY sequence inside each
    ''' bucket. KantenCd feeds PKantenCd and RyoikiCd feeds CKantenCd, numeric columns go through
    ''' gfncNullDefInt, and AddFlg and ModFlg start at 0 for rows that came from the database.
    ''' </summary>
    Private Sub AddData(ByVal dtRow As DataRow)

        Dim _DAT As New JD_TOKUTEN_SYO

        With _DAT
            .JidoId = dtRow("JidoId").ToString()
            .TGKbn = clsUtil.gfncNullDefInt(dtRow("TGKbn").ToString())
            .SubjectCd = clsUtil.gfncNullDefInt(dtRow("SubjectCd").ToString())
            .TangenCd = dtRow("TangenCd").ToString()
            .RenNo = clsUtil.gfncNullDefInt(dtRow("RenNo").ToString())
            .PKantenCd = clsUtil.gfncNullDefInt(dtRow("KantenCd").ToString())
            .CKantenCd = clsUtil.gfncNullDefInt(dtRow("RyoikiCd").ToString())
            .Hyoka = dtRow("Hyoka").ToString()
            .Tokuten = clsUtil.gfncNullDefInt(dtRow("Tokuten").ToString())
            .Ketsu = clsUtil.gfncNullDefInt(dtRow("Ketsu").ToString())
            .AddFlg = 0
            .ModFlg = 0
        End With

        ' Only JidoId and SubjectCd are set because KeyFind reads nothing else; an empty JidoId
        ' acts as a wildcard there, so such a row joins the first bucket with the same subject
        ' instead of getting its own.
        _FindStructure.JidoId = _DAT.JidoId
        _FindStructure.SubjectCd = _DAT.SubjectCd
        Dim _KEY As List(Of JD_TOKUTEN_SYO_KEY) = Me.KEY.FindAll(AddressOf KeyFind)

        Dim k As JD_TOKUTEN_SYO_KEY = Nothing
        If (_KEY.Count = 0) Then

            k = New JD_TOKUTEN_SYO_KEY
            k.JidoId = _DAT.JidoId
            k.SubjectCd = _DAT.SubjectCd
            k.L_JD_TOKUTEN_SYO = New List(Of JD_TOKUTEN_SYO)
            Me.KEY.Add(k)

        Else

            ' When several buckets match, the earliest added one receives the row.
            k = _KEY.Item(0)

        End If

        k.L_JD_TOKUTEN_SYO.Add(_DAT)

    End Sub

    ''' <summary>
    ''' Builds the score query as text and returns the filled table. D_JIDO_CLASS A is joined to
    ''' D_JIDO, M_CLASS C and D_TOKUTEN_SYO F so each score row is tied to a student in a class of
    ''' the same school year (C.Nendo = F.Nendo). The G and H joins are emitted only without a class
    ''' ID, so every WHERE and ORDER BY column naming G must stay inside that same branch.
    ''' </summary>
    Private Function SelectData(ByVal prmDB As ComLib.DB.clsDB, ByVal prmClassId As String, ByVal prmGakuNen As Boolean, ByVal prmAll As Boolean) As DataTable

        Try

            Dim dt As DataTable = Nothing

            Dim sql As New System.Text.StringBuilder

            sql.AppendLine(" SELECT ")
            sql.AppendLine("      F.JidoId ")
            sql.AppendLine("     ,F.TGKbn ")
            sql.AppendLine("     ,F.SubjectCd ")
            sql.AppendLine("     ,F.TangenCd ")
            sql.AppendLine("     ,F.RenNo ")
            sql.AppendLine("     ,F.KantenCd ")
            sql.AppendLine("     ,F.RyoikiCd ")
            sql.AppendLine("     ,F.Hyoka ")
            sql.AppendLine("     ,F.Tokuten ")
            sql.AppendLine("     ,F.Ketsu ")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     D_JIDO_CLASS A ")
            sql.AppendLine(" INNER JOIN ")
            sql.AppendLine("     D_JIDO B ")
            sql.AppendLine(" ON ")
            sql.AppendLine("     A.ClassIdJido = B.ClassId ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     A.JidoId = B.JidoId ")
            sql.AppendLine(" INNER JOIN ")
            sql.AppendLine("     M_CLASS C ")
            sql.AppendLine(" ON ")
            sql.AppendLine("     B.ClassId = C.ClassId ")
            sql.AppendLine(" INNER JOIN ")
            sql.AppendLine("     D_TOKUTEN_SYO F ")
            sql.AppendLine(" ON ")
            sql.AppendLine("     A.JidoId = F.JidoId ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     C.Nendo = F.Nendo ")

            ' Grade-wide mode: G is the class that A.ClassId points to, restricted to the global
            ' class kind here and to the global year in the WHERE clause.
            If String.IsNullOrEmpty(prmClassId) Then

                sql.AppendLine(" INNER JOIN ")
                sql.AppendLine("     M_CLASS G ")
                sql.AppendLine(" ON ")
                sql.AppendLine("     A.ClassId = G.ClassId ")
                sql.AppendLine(" AND ")
                sql.AppendLine("     G.ClassKbn = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_ClassKbn.ToString()))
                ' prmAll False excludes the current teacher's classes; SelectList uses this only
                ' for the original-database read.
                If Not prmAll Then
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     G.TeacherId <> " & clsUtil.gfncNullCnvStr(GL.clsGlobal.G_TeacherId))
                End If

                ' Keeps a score row only if its unit and subject have a Status 1 entry for G's
                ' teacher and year; a unit without such an entry loses all its rows.
                If prmGakuNen Then

                    sql.AppendLine(" INNER JOIN ")
                    sql.AppendLine("     M_SYOSETSU_GAKUTORE H ")
                    sql.AppendLine(" ON ")
                    sql.AppendLine("     F.TangenCd = H.TangenCd ")
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     F.SubjectCd = H.SubjectCd ")
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     G.TeacherId = H.TeacherId ")
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     G.Nen = H.Nen ")
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     H.Status = 1 ")

                End If

            End If

            sql.AppendLine(" WHERE ")
            ' 0 = 0 always holds, so each later condition can start with AND whichever branch adds
            ' it first.
            sql.AppendLine("     0 = 0 ")

            If Not String.IsNullOrEmpty(prmClassId) Then


                sql.AppendLine(" AND ")
                sql.AppendLine("     A.ClassId = " & clsUtil.gfncNullCnvStr(prmClassId))

            Else

                ' Without the unit-status join, the class kind is additionally pinned to 生徒クラス on
                ' top of the G.ClassKbn join condition.
                If Not prmGakuNen Then
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     G.ClassKbn = " & clsUtil.gfncNullCnvInt(InputCharTypeExtend.ToID(clsCst.クラス区分.生徒クラス)))
                End If

                sql.AppendLine(" AND ")
                sql.AppendLine("     G.Nen = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nen.ToString()))

            End If

            sql.AppendLine(" ORDER BY ")

            If Not String.IsNullOrEmpty(prmClassId) Then

                sql.AppendLine("      A.MeiboNo ")
                sql.AppendLine("     ,F.SubjectCd ")
                sql.AppendLine("     ,F.TangenCd ")
                sql.AppendLine("     ,F.RenNo ")

            Else

                ' Grade-wide order puts Kumi and class ID first so students of the same class stay
                ' together before roster number.
                sql.AppendLine("      G.Kumi ")
                sql.AppendLine("     ,G.ClassId ")
                sql.AppendLine("     ,A.MeiboNo ")
                sql.AppendLine("     ,F.SubjectCd ")
                sql.AppendLine("     ,F.TangenCd ")
                sql.AppendLine("     ,F.RenNo ")

            End If

            ' Fill runs on whichever connection was passed in, so the same text serves both the
            ' local and the original database.
            dt = prmDB.Fill(sql.ToString())

            Return dt

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Bucket predicate: matches when the student ID equals the criteria or the criteria ID is
    ''' empty, and the subject equals the criteria or the criteria subject is -1. With JidoId empty
    ''' and SubjectCd 3, every subject-3 bucket matches; with both wildcards, every bucket does.
    ''' TGKbn, TangenCd and RenNo are ignored here and applied by Find.
    ''' </summary>
    Private Function KeyFind(ByVal x As JD_TOKUTEN_SYO_KEY) As Boolean

        Try

            If (x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId)) _
        AndAlso (x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1) Then

                Return True

            End If

            Return False

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Row predicate over all five criteria, each skipped when it is -1 or empty. Example: JidoId
    ''' "A1", TGKbn 2, SubjectCd 1, TangenCd empty and RenNo -1 match every TGKbn 2 row of A1 in
    ''' subject 1, whatever its unit or sequence number.
    ''' </summary>
    Private Function Find(ByVal x As JD_TOKUTEN_SYO) As Boolean

        Try

            If (x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId)) _
            AndAlso (x.TGKbn = _FindStructure.TGKbn OrElse _FindStructure.TGKbn = -1) _
            AndAlso (x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1) _
            AndAlso (x.TangenCd = _FindStructure.TangenCd OrElse String.IsNullOrEmpty(_FindStructure.TangenCd)) _
            AndAlso (x.RenNo = _FindStructure.RenNo OrElse _FindStructure.RenNo = -1) Then

                Return True

            End If

            Return False

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "共通処理"
    ''' <summary>
    ''' 生徒判定は条件にない（呼び元で注意）
    ''' </summary>
    ''' <param name="prmJidoId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_TOKUTEN_SYO)

        Try

            ' Any TGKbn, subject and unit: all rows of the student, or of everyone when prmJidoId
            ' is empty.
            Return FindList(prmJidoId, -1, -1, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 生徒判定は条件にない（呼び元で注意）
    ''' </summary>
    ''' <param name="prmJidoId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmJidoId As String, ByVal prmTGKbn As Integer) As List(Of JD_TOKUTEN_SYO)

        Try

            Return FindList(prmJidoId, prmTGKbn, -1, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 生徒判定は条件にない（呼び元で注意）
    ''' </summary>
    ''' <param name="prmJidoId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmJidoId As String, ByVal prmTGKbn As Integer, ByVal prmSubjectCd As Integer) As List(Of JD_TOKUTEN_SYO)

        Try

            Return FindList(prmJidoId, prmTGKbn, prmSubjectCd, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Collects matches across every matching bucket, so an empty student ID or subject -1 returns
    ''' rows from many buckets; RenNo is always a wildcard here. The list is new but holds the
    ''' stored record objects, so editing an item edits the in-memory data.
    ''' </summary>
    Public Function FindList(ByVal prmJidoId As String, ByVal prmTGKbn As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As List(Of JD_TOKUTEN_SYO)

        Try

            Dim dat As New List(Of JD_TOKUTEN_SYO)

            Me._FindStructure.JidoId = prmJidoId
            Me._FindStructure.TGKbn = prmTGKbn
            Me._FindStructure.SubjectCd = prmSubjectCd
            Me._FindStructure.TangenCd = prmTangenCd
            Me._FindStructure.RenNo = -1

            Dim _KEY As List(Of JD_TOKUTEN_SYO_KEY) = Me.KEY.FindAll(AddressOf KeyFind)

            For Each _L_KEY As JD_TOKUTEN_SYO_KEY In _KEY

                For Each dt As JD_TOKUTEN_SYO In _L_KEY.L_JD_TOKUTEN_SYO.FindAll(AddressOf Find)

                    dat.Add(dt)

                Next

            Next

            Return dat

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Exact lookup: it searches only the first bucket KeyFind returns and gives back that bucket's
    ''' first match, or a newly created empty record when nothing matches, never Nothing; callers
    ''' must test a field of the result to tell a miss from a hit.
    ''' </summary>
    Public Function FindData(ByVal prmJidoId As String, ByVal prmTGKbn As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, _
                             ByVal prmRenNo As Integer) As JD_TOKUTEN_SYO

        Try

            Dim returnData As New JD_TOKUTEN_SYO

            Me._FindStructure.JidoId = prmJidoId
            Me._FindStructure.TGKbn = prmTGKbn
            Me._FindStructure.SubjectCd = prmSubjectCd
            Me._FindStructure.TangenCd = prmTangenCd
            Me._FindStructure.RenNo = prmRenNo

            Dim dat As List(Of JD_TOKUTEN_SYO_KEY) = Me.KEY.FindAll(AddressOf KeyFind)

            If dat.Count > 0 Then

                Dim vDat As List(Of JD_TOKUTEN_SYO) = dat(0).L_JD_TOKUTEN_SYO.FindAll(AddressOf Find)

                If vDat.Count > 0 Then returnData = vDat(0)

            End If

            Return returnData

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Upserts a record by its student, TGKbn, subject, unit and sequence number. A new bucket, or
    ''' a new row in the first matching bucket, stores prmDAT itself with AddFlg set to 1; an
    ''' existing row keeps its identity and receives prmDAT's values through CopyProperty. Empty IDs
    ''' or -1 codes in prmDAT act as wildcards and can match another bucket or row.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As JD_TOKUTEN_SYO)

        Me._FindStructure.JidoId = prmDAT.JidoId
        Me._FindStructure.TGKbn = prmDAT.TGKbn
        Me._FindStructure.SubjectCd = prmDAT.SubjectCd
        Me._FindStructure.TangenCd = prmDAT.TangenCd
        Me._FindStructure.RenNo = prmDAT.RenNo

        Dim _KEY As List(Of JD_TOKUTEN_SYO_KEY) = Me.KEY.FindAll(AddressOf KeyFind)

        If _KEY.Count = 0 Then

            Dim LIST_JD_TOKUTEN_SYO As New List(Of JD_TOKUTEN_SYO)

            prmDAT.AddFlg = 1
            LIST_JD_TOKUTEN_SYO.Add(prmDAT)

            Dim k As New JD_TOKUTEN_SYO_KEY

            k.JidoId = prmDAT.JidoId
            k.SubjectCd = prmDAT.SubjectCd
            k.L_JD_TOKUTEN_SYO = LIST_JD_TOKUTEN_SYO

            Me.KEY.Add(k)

        Else

            Dim _DAT As List(Of JD_TOKUTEN_SYO) = _KEY(0).L_JD_TOKUTEN_SYO.FindAll(AddressOf Find)

            If _DAT.Count = 0 Then

                prmDAT.AddFlg = 1
                _KEY(0).L_JD_TOKUTEN_SYO.Add(prmDAT)

            Else

                _DAT(0).CopyProperty(prmDAT)

            End If

        End If

    End Sub

    ''' <summary>
    ''' D_TOKUTEN_SYOのUPDATEを行います。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub updateD_TOKUTEN_SYO()

        Try

            ' Each record issues its own write through its updateD_TOKUTEN_SYO with _DB; only
            ' after that write is a record with DelFlg 1 dropped from its bucket. The index runs
            ' backwards so RemoveAt does not shift records not yet visited, and buckets left empty
            ' stay in KEY.
            For Each k As JD_TOKUTEN_SYO_KEY In Me.KEY
                For i As Integer = k.L_JD_TOKUTEN_SYO.Count - 1 To 0 Step -1

                    k.L_JD_TOKUTEN_SYO(i).updateD_TOKUTEN_SYO(_DB)

                    If k.L_JD_TOKUTEN_SYO(i).DelFlg = 1 Then
                        k.L_JD_TOKUTEN_SYO.RemoveAt(i)
                    End If

                Next i
            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' 教科指定の点数処理対象データ削除
    ''' </summary>
    ''' <param name="prmSubjectCd"></param>
    ''' <remarks></remarks>
    Public Sub RemoveTokutenSyo(ByVal prmSubjectCd As Integer)
        Try

            ' An empty JidoId makes KeyFind match every student's bucket for the subject;
            ' prmSubjectCd -1 would match every bucket.
            Me._FindStructure.JidoId = String.Empty
            Me._FindStructure.SubjectCd = prmSubjectCd

            Dim _KEY As List(Of JD_TOKUTEN_SYO_KEY) = Me.KEY.FindAll(AddressOf KeyFind)

            For Each k As JD_TOKUTEN_SYO_KEY In _KEY

                For i As Integer = k.L_JD_TOKUTEN_SYO.Count - 1 To 0 Step -1

                    Dim dat As JD_TOKUTEN_SYO = k.L_JD_TOKUTEN_SYO(i)

                    ' Only TGKbn 2 rows are affected: each is flagged, written through _DB
                    ' immediately and then removed, unlike SetDeleteFlag, which waits for
                    ' updateD_TOKUTEN_SYO. Backward iteration keeps RemoveAt from skipping rows.
                    If dat.TGKbn = 2 Then dat.DelFlg = 1 : dat.updateD_TOKUTEN_SYO(_DB) : k.L_JD_TOKUTEN_SYO.RemoveAt(i)

                Next

            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Sums one student's viewpoint score over 国語, 数学, 英語 and 理科, taking each subject's unit for
    ''' the global year and grade from prmL_FX_TANGEN_GAKUTORE. A subject without a unit or without
    ''' scored rows adds nothing, and -1 is returned only when no subject contributed, so a real
    ''' total of 0 stays distinct. Example: 国語 12, 数学 -1, 英語 8, 理科 without a unit gives 20.
    ''' </summary>
    Public Function GetKantenTokuten(ByVal prmL_FX_TANGEN_GAKUTORE As LIST_FX_TANGEN_GAKUTORE, ByVal prmJidoId As String, ByVal prmKantenCd As Integer) As Integer

        Dim dat As FX_TANGEN_GAKUTORE = Nothing

        Dim SubjectCd() As Integer = {CInt(InputCharTypeExtend.ToID(clsCst.教科コード.国語)), _
                                      CInt(InputCharTypeExtend.ToID(clsCst.教科コード.数学)), _
                                      CInt(InputCharTypeExtend.ToID(clsCst.教科コード.英語)), _
                                      CInt(InputCharTypeExtend.ToID(clsCst.教科コード.理科))}
        Dim point As Integer = 0
        Dim flg As Boolean = False

        For Each code As Integer In SubjectCd

            dat = prmL_FX_TANGEN_GAKUTORE.FindData(clsGlobal.G_Nendo, clsGlobal.G_Nen, code)

            If String.IsNullOrEmpty(dat.TangenCd) Then Continue For

            Dim tmp As Integer = GetKantenTokuten(prmJidoId, code, dat.TangenCd, prmKantenCd)

            If tmp <> -1 Then point += tmp : flg = True

        Next

        If Not flg Then Return -1 Else Return point

    End Function

    ''' <summary>
    ''' Adds the Tokuten of the student's TGKbn 2 rows in one subject and unit whose viewpoint
    ''' passes clsUtil.MatchKantenSyo, skipping rows with Ketsu 1 or Tokuten -1. Example: matching
    ''' rows scored 5, -1 and 3 with Ketsu 0 give 8; if no matching row is counted, -1 is returned
    ''' instead of 0.
    ''' </summary>
    Public Function GetKantenTokuten(ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, _
                                     ByVal prmKantenCd As Integer) As Integer

        Dim point As Integer = 0
        Dim flg As Boolean = False

        For Each dat As JD_TOKUTEN_SYO In FindList(prmJidoId, 2, prmSubjectCd, prmTangenCd)

            If clsUtil.MatchKantenSyo(prmKantenCd, dat.KantenCd) Then

                If dat.Ketsu <> 1 AndAlso dat.Tokuten <> -1 Then

                    point += dat.Tokuten : flg = True

                End If

            End If

        Next

        If Not flg Then Return -1 Else Return point

    End Function

#End Region

#Region "平均点数"
    ''' <summary>
    ''' For each of the four subjects, averages the viewpoint score per student for the grade's unit
    ''' and adds the rounded averages together. Subjects without a unit or without any counted
    ''' student are skipped, so this version returns 0 rather than -1 when nothing counts.
    ''' </summary>
    Public Function GetKantenAverage(ByVal prmL_FX_TANGEN_GAKUTORE As LIST_FX_TANGEN_GAKUTORE, ByVal prmL_FX_SYOSETSUMON_GAKUTORE As LIST_FX_SYOSETSUMON_GAKUTORE, _
                                     ByVal prmKantenCd As Integer) As Integer

        Dim Average As Integer = 0
        Dim dat As FX_TANGEN_GAKUTORE = Nothing

        Dim SubjectCd() As Integer = {CInt(InputCharTypeExtend.ToID(clsCst.教科コード.国語)), _
                                      CInt(InputCharTypeExtend.ToID(clsCst.教科コード.数学)), _
                                      CInt(InputCharTypeExtend.ToID(clsCst.教科コード.英語)), _
                                      CInt(InputCharTypeExtend.ToID(clsCst.教科コード.理科))}

        For Each code As Integer In SubjectCd

            dat = prmL_FX_TANGEN_GAKUTORE.FindData(clsGlobal.G_Nendo, clsGlobal.G_Nen, code)

            If String.IsNullOrEmpty(dat.TangenCd) Then Continue For

            ' Sub-questions of the unit for the global year; only those whose viewpoint passes
            ' clsUtil.MatchKanten contribute, each paired with score rows by RenNo.
            Dim _L_FX_SYOSETSUMON_GAKUTORE As List(Of FX_SYOSETSUMON_GAKUTORE) = prmL_FX_SYOSETSUMON_GAKUTORE.FindList(clsGlobal.G_Nendo, dat.TangenCd)
            Dim SitonNo As Integer = 0
            Dim JidoList As New List(Of String)

            For Each ssdat As FX_SYOSETSUMON_GAKUTORE In _L_FX_SYOSETSUMON_GAKUTORE

                If Not clsUtil.MatchKanten(prmKantenCd, ssdat.KantenCd) Then Continue For

                ' All students' TGKbn 2 rows of the subject and unit; the list is rebuilt for each
                ' sub-question although its criteria stay the same.
                Dim _L_JD_TOKUTEN_SYO As List(Of JD_TOKUTEN_SYO) = FindList(String.Empty, 2, code, dat.TangenCd)

                For Each tsdat As JD_TOKUTEN_SYO In _L_JD_TOKUTEN_SYO

                    ' A row counts when it has a Hyoka, a Tokuten other than -1 and the
                    ' sub-question's RenNo; its points go into SitonNo and its student enters
                    ' JidoList once, however many sub-questions they answered.
                    If Not String.IsNullOrEmpty(tsdat.Hyoka) AndAlso tsdat.Tokuten <> -1 AndAlso tsdat.RenNo = ssdat.RenNo Then

                        SitonNo += tsdat.Tokuten

                        If Not JidoList.Contains(tsdat.JidoId) Then JidoList.Add(tsdat.JidoId)

                    End If

                Next

            Next

            If JidoList.Count = 0 Then Continue For

            ' The divisor is the number of distinct students, not rows, so the value is matched
            ' points per student. Example: 45 points from 4 students gives 11.25, which
            ' ToHalfAdjust with 0 digits turns into 11.
            Average += CInt(clsUtil.ToHalfAdjust(SitonNo / JidoList.Count, 0))

        Next

        Return Average

    End Function

    ''' <summary>
    ''' Average for one subject and unit, optionally limited to one GakutoreCd (empty means all),
    ''' with the same row rules and rounding as the four-subject version but returning -1 when no
    ''' student is counted.
    ''' </summary>
    Public Function GetKantenAverage(ByVal prmL_FX_SYOSETSUMON_GAKUTORE As LIST_FX_SYOSETSUMON_GAKUTORE, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, _
                                     ByVal prmGakutoreCd As String, ByVal prmKantenCd As Integer) As Integer

        Dim _L_FX_SYOSETSUMON_GAKUTORE As List(Of FX_SYOSETSUMON_GAKUTORE) = prmL_FX_SYOSETSUMON_GAKUTORE.FindList(clsGlobal.G_Nendo, prmTangenCd)
        Dim SitonNo As Integer = 0
        Dim JidoList As New List(Of String)

        For Each ssdat As FX_SYOSETSUMON_GAKUTORE In _L_FX_SYOSETSUMON_GAKUTORE

            If ssdat.GakutoreCd <> prmGakutoreCd AndAlso Not String.IsNullOrEmpty(prmGakutoreCd) Then Continue For

            ' Viewpoint matching depends on which part of prmKantenCd is zero: a zero CKanten part
            ' compares only PKanten parts, a zero PKanten part compares only CKanten parts,
            ' otherwise the full codes must be equal. A code with both parts zero takes the first
            ' branch.
            If clsUtil.GetCKanten(prmKantenCd) = 0 Then

                If clsUtil.GetPKanten(ssdat.KantenCd) <> clsUtil.GetPKanten(prmKantenCd) Then Continue For

            ElseIf clsUtil.GetPKanten(prmKantenCd) = 0 Then

                If clsUtil.GetCKanten(ssdat.KantenCd) <> clsUtil.GetCKanten(prmKantenCd) Then Continue For

            Else

                If ssdat.KantenCd <> prmKantenCd Then Continue For

            End If

            Dim _L_JD_TOKUTEN_SYO As List(Of JD_TOKUTEN_SYO) = FindList(String.Empty, 2, prmSubjectCd, prmTangenCd)

            For Each tsdat As JD_TOKUTEN_SYO In _L_JD_TOKUTEN_SYO

                If Not String.IsNullOrEmpty(tsdat.Hyoka) AndAlso tsdat.Tokuten <> -1 AndAlso tsdat.RenNo = ssdat.RenNo Then

                    SitonNo += tsdat.Tokuten

                    If Not JidoList.Contains(tsdat.JidoId) Then JidoList.Add(tsdat.JidoId)

                End If

            Next

        Next

        If JidoList.Count = 0 Then Return -1

        Return CInt(clsUtil.ToHalfAdjust(SitonNo / JidoList.Count, 0))

    End Function
#End Region

    ''' <summary>
    ''' 単元コードとマスタの児童ＩＤをキーに削除フラグオン処理
    ''' </summary>
    ''' <param name="prmTangenCd"></param>
    ''' <param name="prmJidoId"></param>
    ''' <remarks></remarks>
    Public Sub SetDeleteFlag(ByVal prmTangenCd As String, ByVal prmJidoId As String)
        ' Flags every record of the student and unit in every bucket, whatever its TGKbn; nothing
        ' is written or removed until updateD_TOKUTEN_SYO runs. It scans KEY directly and leaves
        ' _FindStructure untouched.
        For Each dat As JD_TOKUTEN_SYO_KEY In KEY
            For Each tokuten As JD_TOKUTEN_SYO In dat.L_JD_TOKUTEN_SYO
                If tokuten.JidoId = prmJidoId AndAlso tokuten.TangenCd = prmTangenCd Then
                    tokuten.DelFlg = 1
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Criteria record for KeyFind and Find: -1 in an integer field or an empty string in a string
    ''' field means that field is not checked.
    ''' </summary>
    Private Structure FindStructure
        Public JidoId As String
        Public TGKbn As Integer
        Public SubjectCd As Integer
        Public TangenCd As String
        Public RenNo As Integer
    End Structure

End Class
