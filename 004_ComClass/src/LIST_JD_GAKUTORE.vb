' Holds D_GAKUTORE rows in memory as a list of JD_GAKUTORE, either for one class or across
' classes. Callers can search these rows, add or change them, write them back, and total their
' TokutenA and TokutenB scores over the four subject codes or over one subject. The constructors
' fill LIST through SelectList and SelectData. Every search goes through the shared _FindStructure
' key and the Find predicate, so each caller writes that key just before LIST.FindAll. The scoring
' methods take each subject's unit from a LIST_FX_TANGEN_GAKUTORE at G_Nendo and G_Nen, and the
' expected Syosetsu from the TCN's L_TC_SYOSETSU_GAKUTORE; they count only rows at that Syosetsu
' with scores other than -1. Throughout, -1 marks a missing score or a result with nothing to
' count, and changes reach the database only through updateD_GAKUTORE.
Imports ComTangen
Imports ComTeacher
Imports ComLib.DB
Imports ComShare
Imports ComShare.CS

Public Class LIST_JD_GAKUTORE

#Region " Declares "

    ''' <summary>
    ''' Search key read by Find. An empty JidoId or TangenCd, or -1 in SubjectCd or Syosetsu, means
    ''' that field is not compared.
    ''' </summary>
    Private Structure FindStructure
        Public JidoId As String
        Public SubjectCd As Integer
        Public TangenCd As String
        Public Syosetsu As Integer
    End Structure
    ''' <summary>
    ''' Replaced with a new list by SelectList in each constructor. Loaded rows start with AddFlg
    ''' and ModFlg at 0, and SetData sets AddFlg to 1 on the rows it appends.
    ''' </summary>
    Public Property LIST() As List(Of JD_GAKUTORE) = Nothing
    ''' <summary>
    ''' Connection handed to the constructor; used for the initial load and for every write made in
    ''' updateD_GAKUTORE.
    ''' </summary>
    Private _DB As clsDB = Nothing
    ''' <summary>
    ''' Shared instance state: FindList, FindData and SetData write all four fields before calling
    ''' LIST.FindAll, and Find reads them for each element. A search must therefore set the whole
    ''' key first, or leftover values from the previous search would still filter.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Loads the rows of the given class ID. prmGakuNen False only matters if the caller passes an
    ''' empty class ID, in which case SelectData joins M_CLASS without the M_SYOSETSU_GAKUTORE join.
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB, ByVal prmClassId As String)
        Try
            _DB = prmDB
            SelectList(prmClassId, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Loads rows across classes: an empty class ID with prmGakuNen True makes SelectData filter by
    ''' G_ClassKbn and G_Nen. It also keeps only rows whose Syosetsu equals the Status stored for
    ''' the same unit, subject, class teacher and Nen.
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB)
        Try
            _DB = prmDB
            SelectList(String.Empty, True)
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region " SELECT "

    ''' <summary>
    ''' Builds LIST from the query on _DB, then appends rows from the database at
    ''' GL.Path.P_ORIGINALDB when the global conditions below hold. Both sources use the same column
    ''' mapping.
    ''' </summary>
    Private Sub SelectList(ByVal prmClassId As String, ByVal prmGakuNen As Boolean)
        Try
            '初期化
            LIST = New List(Of JD_GAKUTORE)
            ' The local query passes prmAll True, so classes of every TeacherId are included.
            Using DT As DataTable = SelectData(_DB, prmClassId, prmGakuNen, True)
                For Each r As DataRow In DT.Rows
                    Dim dat As New JD_GAKUTORE
                    dat.JidoId = r.Item("JidoId").ToString
                    ' Numeric columns are read as text and converted through
                    ' clsUtil.gfncNullDefInt; JidoId and TangenCd are kept as strings.
                    dat.SubjectCd = clsUtil.gfncNullDefInt(r.Item("SubjectCd").ToString)
                    dat.TangenCd = r.Item("TangenCd").ToString
                    dat.Syosetsu = clsUtil.gfncNullDefInt(r.Item("Syosetsu").ToString)
                    dat.TokutenA = clsUtil.gfncNullDefInt(r.Item("TokutenA").ToString)
                    dat.TokutenB = clsUtil.gfncNullDefInt(r.Item("TokutenB").ToString)
                    dat.Goukei = clsUtil.gfncNullDefInt(r.Item("Goukei").ToString)
                    dat.Totatsu = clsUtil.gfncNullDefInt(r.Item("Totatsu").ToString)
                    dat.Ketsu = clsUtil.gfncNullDefInt(r.Item("Ketsu").ToString)
                    '2020.09.04 A不在も含めたすべての生徒を取得するため修正ここから 
                    dat.AddFlg = 0
                    dat.ModFlg = 0
                    '2020.09.04 A不在も含めたすべての生徒を取得するため修正ここまで 
                    LIST.Add(dat)
                Next
            End Using

            '2018.09.19 DB一括処理ここから
            If GL.Path.P_LanDBFlg = True AndAlso _
                GL.clsGlobal.G_LocalCopyMode = True AndAlso _
                GL.clsGlobal.G_TeacherKbn.ToString = CS.clsCst.先生区分.会計年度採用.ToID AndAlso _
                String.IsNullOrEmpty(prmClassId) = True Then
                '2018.09.19 DB一括処理ここまで

                Dim _OriginalDB As New clsDB
                ' This second source is read only when no class ID was given, P_LanDBFlg and
                ' G_LocalCopyMode are both on, and G_TeacherKbn matches the teacher-kind constant
                ' in the condition.
                Try

                    ' The Finally block disconnects this connection whether the query succeeds or
                    ' throws.
                    _OriginalDB.Connect(GL.Path.P_ORIGINALDB, False)
                    ' prmAll False adds C.TeacherId <> G_TeacherId, so this source only
                    ' contributes other teachers' class rows. They are appended after every local
                    ' row, so the combined LIST does not follow one overall ORDER BY sequence.
                    Using ORIGINAL_DT As DataTable = SelectData(_OriginalDB, prmClassId, prmGakuNen, False)
                        For Each r As DataRow In ORIGINAL_DT.Rows
                            Dim dat As New JD_GAKUTORE
                            dat.JidoId = r.Item("JidoId").ToString
                            dat.SubjectCd = clsUtil.gfncNullDefInt(r.Item("SubjectCd").ToString)
                            dat.TangenCd = r.Item("TangenCd").ToString
                            dat.Syosetsu = clsUtil.gfncNullDefInt(r.Item("Syosetsu").ToString)
                            dat.TokutenA = clsUtil.gfncNullDefInt(r.Item("TokutenA").ToString)
                            dat.TokutenB = clsUtil.gfncNullDefInt(r.Item("TokutenB").ToString)
                            dat.Goukei = clsUtil.gfncNullDefInt(r.Item("Goukei").ToString)
                            dat.Totatsu = clsUtil.gfncNullDefInt(r.Item("Totatsu").ToString)
                            dat.Ketsu = clsUtil.gfncNullDefInt(r.Item("Ketsu").ToString)
                            dat.AddFlg = 0
                            dat.ModFlg = 0
                            LIST.Add(dat)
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
    ''' Builds one SELECT over D_JIDO_CLASS joined to D_GAKUTORE and fills a DataTable from prmDB. A
    ''' class ID limits the rows to that class. Without one, M_CLASS is joined and filtered by
    ''' G_ClassKbn and G_Nen, then optionally narrowed by TeacherId (prmAll False) and by the
    ''' M_SYOSETSU_GAKUTORE join (prmGakuNen True).
    ''' </summary>
    Private Function SelectData(ByVal prmDB As clsDB, ByVal prmClassId As String, ByVal prmGakuNen As Boolean, ByVal prmAll As Boolean) As DataTable
        Try
            Dim DT As DataTable = Nothing

            With New System.Text.StringBuilder
                .AppendLine(" SELECT ")
                .AppendLine("      B.JidoId")
                .AppendLine("     ,B.SubjectCd")
                .AppendLine("     ,B.TangenCd")
                .AppendLine("     ,B.Syosetsu")
                .AppendLine("     ,B.TokutenA")
                .AppendLine("     ,B.TokutenB")
                .AppendLine("     ,B.Goukei")
                .AppendLine("     ,B.Totatsu")
                .AppendLine("     ,B.Ketsu")
                .AppendLine(" FROM ")
                .AppendLine("     D_JIDO_CLASS A ")
                .AppendLine(" INNER JOIN ")
                .AppendLine("     D_GAKUTORE B ")
                .AppendLine(" ON ")
                .AppendLine("     A.JidoId = B.JidoId ")
                ' Without a class ID, M_CLASS supplies the ClassKbn, TeacherId and Nen filters and
                ' the Kumi and ClassId sort keys.
                If String.IsNullOrEmpty(prmClassId) Then
                    .AppendLine(" INNER JOIN ")
                    .AppendLine("     M_CLASS C ")
                    .AppendLine(" ON ")
                    .AppendLine("     A.ClassId = C.ClassId ")
                    .AppendLine(" AND ")
                    ' The G_ClassKbn text is converted by clsUtil.gfncNullCnvInt before it is
                    ' joined into the SQL.
                    .AppendLine("     C.ClassKbn = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_ClassKbn.ToString))
                    If Not prmAll Then
                        .AppendLine(" AND ")
                        .AppendLine("     C.TeacherId <> " & clsUtil.gfncNullCnvStr(GL.clsGlobal.G_TeacherId))
                    End If
                    ' This is an inner join, so a D_GAKUTORE row is dropped if it has no
                    ' M_SYOSETSU_GAKUTORE entry for its unit, subject, class teacher and Nen. It
                    ' is also dropped if its Syosetsu differs from that entry's Status.
                    If prmGakuNen Then
                        .AppendLine(" INNER JOIN ")
                        .AppendLine("     M_SYOSETSU_GAKUTORE H ")
                        .AppendLine(" ON ")
                        .AppendLine("     B.TangenCd = H.TangenCd ")
                        .AppendLine(" AND ")
                        .AppendLine("     B.SubjectCd = H.SubjectCd ")
                        .AppendLine(" AND ")
                        .AppendLine("     C.TeacherId = H.TeacherId ")
                        .AppendLine(" AND ")
                        .AppendLine("     C.Nen = H.Nen ")
                        .AppendLine(" AND ")
                        .AppendLine("     B.Syosetsu = H.Status ")
                    End If
                End If
                .AppendLine(" WHERE ")
                ' This always-true condition lets every later filter begin with AND, whichever
                ' branch runs.
                .AppendLine("     0 = 0 ")
                If Not String.IsNullOrEmpty(prmClassId) Then
                    .AppendLine(" AND ")
                    .AppendLine("     A.ClassId = " & clsUtil.gfncNullCnvStr(prmClassId))
                Else
                    ' Adds a second C.ClassKbn condition alongside the join's G_ClassKbn
                    ' condition; a row must satisfy both.
                    If Not prmGakuNen Then
                        .AppendLine(" AND ")
                        .AppendLine("     C.ClassKbn = " & clsUtil.gfncNullCnvInt(CS.clsCst.クラス区分.授業クラス.ToID))
                    End If
                    .AppendLine(" AND ")
                    .AppendLine("     C.Nen = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nen.ToString))
                End If
                .AppendLine(" ORDER BY ")
                ' Class loads sort by MeiboNo first. Other loads sort by Kumi and ClassId first,
                ' so rows of one class stay together.
                If Not String.IsNullOrEmpty(prmClassId) Then
                    .AppendLine("      A.MeiboNo ")
                    .AppendLine("     ,B.SubjectCd ")
                    .AppendLine("     ,B.TangenCd ")
                    .AppendLine("     ,B.Syosetsu ")
                Else
                    .AppendLine("      C.Kumi ")
                    .AppendLine("     ,C.ClassId ")
                    .AppendLine("     ,A.MeiboNo ")
                    .AppendLine("     ,B.SubjectCd ")
                    .AppendLine("     ,B.TangenCd ")
                    .AppendLine("     ,B.Syosetsu ")
                End If
                ' Fill runs the SQL text; SelectList disposes the returned DataTable through its
                ' Using blocks.
                DT = prmDB.Fill(.ToString)
            End With
            Return DT
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region " Find "

    ''' <summary>
    ''' Returns every row of prmJidoId, because SubjectCd -1 and an empty TangenCd are wildcards in
    ''' Find.
    ''' </summary>
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_GAKUTORE)
        Try
            Return FindList(prmJidoId, -1, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Returns rows of one JidoId and subject, for any unit and any Syosetsu.
    ''' </summary>
    Public Function FindList(ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As List(Of JD_GAKUTORE)
        Try
            Return FindList(prmJidoId, prmSubjectCd, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Syosetsu is set to -1, so rows of every Syosetsu come back. An empty prmJidoId matches every
    ''' JidoId, which is how the class-wide scoring methods use it. Example: FindList("", 3, "T1")
    ''' returns all rows with SubjectCd 3 and TangenCd T1; with no match the result is an empty
    ''' list.
    ''' </summary>
    Public Function FindList(ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As List(Of JD_GAKUTORE)
        Try
            '構造体にセット
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Syosetsu = -1

            'LIST内のデータを検索し合致したデータを返す
            '行がない場合は0件の空行が戻ります
            Return LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Compares all four keys unless a key holds its wildcard value. Only the first match in LIST
    ''' order is returned. On a miss a new JD_GAKUTORE is returned instead of Nothing, and SetManten
    ''' recognises that case by its empty JidoId.
    ''' </summary>
    Public Function FindData(ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmSyosetsu As Integer) As JD_GAKUTORE
        Try
            '構造体にセット
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Syosetsu = prmSyosetsu

            'LIST内のデータを検索し合致したデータを返す
            '行がない場合は0件の空行が戻ります
            Dim _LIST As List(Of JD_GAKUTORE) = LIST.FindAll(AddressOf Find)
            If _LIST.Count = 0 Then
                Return New JD_GAKUTORE
            Else
                Return _LIST.Item(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Returns True when every field either equals the key or the key holds its wildcard value.
    ''' Example: a key of JidoId "", SubjectCd 2, TangenCd "", Syosetsu -1 accepts any row with
    ''' SubjectCd 2. String.IsNullOrEmpty also treats a Nothing JidoId or TangenCd in the key as a
    ''' wildcard.
    ''' </summary>
    Private Function Find(ByVal x As JD_GAKUTORE) As Boolean
        Try
            '-------------------------------------------------------------------
            'LIST内のデータを検索します
            'Findメソッドデリゲート関数
            '引数：Find(データ１行)
            '戻値：条件に合えばTrue
            '-------------------------------------------------------------------
            If (x.JidoId <> _FindStructure.JidoId AndAlso Not String.IsNullOrEmpty(_FindStructure.JidoId)) OrElse _
                (x.SubjectCd <> _FindStructure.SubjectCd AndAlso _FindStructure.SubjectCd <> -1) OrElse _
                (x.TangenCd <> _FindStructure.TangenCd AndAlso Not String.IsNullOrEmpty(_FindStructure.TangenCd)) OrElse _
                (x.Syosetsu <> _FindStructure.Syosetsu AndAlso _FindStructure.Syosetsu <> -1) Then
            Else
                Return True
            End If
            Return False

        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region " Set "

    ''' <summary>
    ''' Adds or updates a row keyed by JidoId, SubjectCd, TangenCd and Syosetsu. On a miss, prmDAT
    ''' itself gets AddFlg 1 and is appended. On a hit, CopyProperty is called on the first match
    ''' with prmDAT, and any later matches are left alone. A key field at -1 or empty acts as a
    ''' wildcard here too, so such a prmDAT can hit a row with different values.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As JD_GAKUTORE)
        '-------------------------------------------------------------------
        'LIST内のデータを検索し合致したデータに値をセットする
        'データがなければ１行追加する
        '-------------------------------------------------------------------

        '構造体にセット
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.SubjectCd = prmDAT.SubjectCd
        _FindStructure.TangenCd = prmDAT.TangenCd
        _FindStructure.Syosetsu = prmDAT.Syosetsu

        '検索実行
        Dim _LIST As List(Of JD_GAKUTORE) = LIST.FindAll(AddressOf Find)
        If _LIST.Count = 0 Then
            'データがない場合
            prmDAT.AddFlg = 1
            LIST.Add(prmDAT)
        Else
            _LIST(0).CopyProperty(prmDAT)
        End If
    End Sub

#End Region

#Region " UPDATE "

    ''' <summary>
    ''' Writes each item through its own updateD_GAKUTORE with _DB, then drops items whose DelFlg is
    ''' 1 after that call. Walking from the last index down keeps RemoveAt from shifting items that
    ''' are not yet visited.
    ''' </summary>
    Public Sub updateD_GAKUTORE()
        Try
            For cnt As Integer = LIST.Count - 1 To 0 Step -1
                LIST(cnt).updateD_GAKUTORE(_DB)
                If LIST(cnt).DelFlg = 1 Then
                    LIST.RemoveAt(cnt)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub


#End Region

    ''' <summary>得点取得</summary>
    Public Function GetAllSubject(ByVal prmTCN As TCN, ByVal prmL_FX_TANGEN_GAKUTORE As ComTangen.LIST_FX_TANGEN_GAKUTORE, ByVal prmJidoId As String) As Integer

        '総合点を算出する
        Dim SUB_SuhiTokutenGokei As Integer = 0
        ' Sums one JidoId's TokutenA and TokutenB over the four codes in aryCode. Example: counted
        ' rows with scores 30/-1 in one subject and 20/15 in another give 65.
        Dim aryCode() As Integer = New Integer() _
                {CInt(CS.clsCst.教科コード.国語.ToID) _
                , CInt(CS.clsCst.教科コード.数学.ToID) _
                , CInt(CS.clsCst.教科コード.理科.ToID) _
                , CInt(CS.clsCst.教科コード.社会.ToID)}

        '2020.09.24 「A」50％＋「B」50％換算の総合点得点取得処理修正ここから
        Dim blnHasTokuten As Boolean = False
        ' Each subject uses the unit registered for G_Nendo and G_Nen; a subject with no unit is
        ' skipped and adds nothing.
        For Each subjectCd As Integer In aryCode
            '2020.09.24 「A」50％＋「B」50％換算の総合点得点取得処理修正ここまで
            Dim FX_TANGEN As FX_TANGEN_GAKUTORE = prmL_FX_TANGEN_GAKUTORE.FindData(GL.clsGlobal.G_Nendo, CInt(GL.clsGlobal.G_Nen), subjectCd)
            If String.IsNullOrEmpty(FX_TANGEN.TangenCd) Then
                Continue For
            End If
            '習熟度を取得する
            Dim TC_SYOSETSU As TC_SYOSETSU_GAKUTORE = prmTCN.L_TC_SYOSETSU_GAKUTORE.FindData(subjectCd, FX_TANGEN.TangenCd)
            ' A TCN status of -1 is treated as 0 before rows are compared with it.
            If TC_SYOSETSU.Status = -1 Then
                TC_SYOSETSU.Status = 0
            End If
            'LISTよりデータを取得
            Dim _Result As List(Of JD_GAKUTORE) = FindList(prmJidoId, subjectCd, FX_TANGEN.TangenCd)
            For Each _JDGR As JD_GAKUTORE In _Result
                ' Rows with Ketsu 1 or another Syosetsu are ignored. A -1 in TokutenA or TokutenB
                ' means that part has no score, so it is neither added nor counted as found.
                If _JDGR.Ketsu <> 1 AndAlso _JDGR.Syosetsu = TC_SYOSETSU.Status Then
                    If _JDGR.TokutenA <> -1 Then
                        SUB_SuhiTokutenGokei += _JDGR.TokutenA
                        '2020.09.24 「A」50％＋「B」50％換算の総合点得点取得処理修正ここから
                        blnHasTokuten = True
                        '2020.09.24 「A」50％＋「B」50％換算の総合点得点取得処理修正ここまで
                    End If
                    If _JDGR.TokutenB <> -1 Then
                        SUB_SuhiTokutenGokei += _JDGR.TokutenB
                        '2020.09.24 「A」50％＋「B」50％換算の総合点得点取得処理修正ここから
                        blnHasTokuten = True
                        '2020.09.24 「A」50％＋「B」50％換算の総合点得点取得処理修正ここまで
                    End If
                End If
            Next
        Next
        '2020.09.24 「A」50％＋「B」50％換算の総合点得点取得処理修正ここから
        If Not blnHasTokuten Then
            ' No score was found. -1 means "no score at all", while 0 means the pupil scored zero.
            Return -1
        End If
        Return SUB_SuhiTokutenGokei
        '2020.09.24 「A」50％＋「B」50％換算の総合点得点取得処理修正ここまで

    End Function

    ''' <summary>全教科取得</summary>
    Public Sub GetAllSubject(ByVal prmTCN As TCN, ByVal prmL_FX_TANGEN_GAKUTORE As LIST_FX_TANGEN_GAKUTORE, ByVal prmL_FX_GAKUTORE_SUBJECT As ComTangen.LIST_FX_GAKUTORE_SUBJECT, ByVal prmJidoId As String, _
                                ByRef TokutenA As Integer, _
                                ByRef TokutenB As Integer, _
                                ByRef TokutenGokei As Integer, _
                                ByRef TotasuRitu As Integer)

        '総合点を算出する
        Dim aryCode() As Integer = New Integer() _
                {CInt(CS.clsCst.教科コード.国語.ToID) _
                , CInt(CS.clsCst.教科コード.数学.ToID) _
                , CInt(CS.clsCst.教科コード.理科.ToID) _
                , CInt(CS.clsCst.教科コード.社会.ToID)}

        '変数
        Dim SuhiTokutenCntA As Integer = 0
        ' Fills the ByRef arguments for one JidoId over the four subjects: summed TokutenA and
        ' TokutenB, their total TokutenGokei, and TotasuRitu. Each output becomes -1 when its part
        ' had no counted score. SuhiTokutenGokeiA and SuhiTokutenGokeiB add the subject's HaitenA
        ' or HaitenB once per counted row, and together they form the TotasuRitu denominator.
        Dim SuhiTokutenCntB As Integer = 0
        Dim SuhiTokutenGokeiA As Integer = 0
        Dim SuhiTokutenGokeiB As Integer = 0
        '初期化
        TokutenA = 0
        TokutenB = 0
        For Each subjectCd As Integer In aryCode
            '配点を取得する
            Dim FX_GAKUTORE_SUBJECT As FX_GAKUTORE_SUBJECT = prmL_FX_GAKUTORE_SUBJECT.FindData(subjectCd)
            '担当単元データ
            Dim FX_TANGEN As FX_TANGEN_GAKUTORE = prmL_FX_TANGEN_GAKUTORE.FindData(GL.clsGlobal.G_Nendo, CInt(GL.clsGlobal.G_Nen), subjectCd)
            If String.IsNullOrEmpty(FX_TANGEN.TangenCd) Then
                Continue For
            End If
            '習熟度を取得する
            Dim TC_SYOSETSU As TC_SYOSETSU_GAKUTORE = prmTCN.L_TC_SYOSETSU_GAKUTORE.FindData(subjectCd, FX_TANGEN.TangenCd)
            If TC_SYOSETSU.Status = -1 Then
                TC_SYOSETSU.Status = 0
            End If
            'LISTよりデータを取得
            Dim _Result As List(Of JD_GAKUTORE) = FindList(prmJidoId, subjectCd, FX_TANGEN.TangenCd)
            For Each _JDGR As JD_GAKUTORE In _Result
                If _JDGR.Ketsu <> 1 AndAlso _JDGR.Syosetsu = TC_SYOSETSU.Status Then
                    If _JDGR.TokutenA <> -1 Then
                        TokutenA += _JDGR.TokutenA
                        ' Full marks are added per counted row rather than per subject, matching
                        ' the number of scores summed.
                        SuhiTokutenGokeiA += FX_GAKUTORE_SUBJECT.HaitenA
                        SuhiTokutenCntA += 1
                    End If
                    If _JDGR.TokutenB <> -1 Then
                        TokutenB += _JDGR.TokutenB
                        SuhiTokutenGokeiB += FX_GAKUTORE_SUBJECT.HaitenB
                        SuhiTokutenCntB += 1
                    End If
                End If
            Next
        Next

        ' The parts that had scores decide the total. If both did, they are added. If only one
        ' did, the total is that part and the other part is set to -1. If neither did, all three
        ' are set to -1.
        If SuhiTokutenCntA > 0 AndAlso SuhiTokutenCntB > 0 Then
            TokutenGokei = TokutenA + TokutenB
        Else
            If SuhiTokutenCntA > 0 Then
                TokutenGokei = TokutenA
                TokutenB = -1
            Else
                If SuhiTokutenCntB > 0 Then
                    TokutenGokei = TokutenB
                    TokutenA = -1
                Else
                    TokutenGokei = -1
                    TokutenA = -1
                    TokutenB = -1
                End If
            End If
        End If

        If TokutenGokei <> -1 Then
            ' Example: TokutenGokei 70 with HaitenA 50 and HaitenB 40, each counted once, gives
            ' 7000 / 90 = 77.8, which clsUtil.ToRoundDown then takes with 0 digits.
            TotasuRitu = CInt(clsUtil.ToRoundDown(CInt(TokutenGokei * 100) / CInt(SuhiTokutenGokeiA + SuhiTokutenGokeiB), 0))
        Else
            TotasuRitu = -1
        End If

    End Sub

    '2020.09.04 A不在も含めたすべての生徒を取得するためのオーバーロード追加ここから
    Public Sub GetAllSubject(ByVal prmTCN As TCN, ByVal prmL_FX_TANGEN_GAKUTORE As LIST_FX_TANGEN_GAKUTORE, ByVal prmL_FX_GAKUTORE_SUBJECT As ComTangen.LIST_FX_GAKUTORE_SUBJECT, _
                    ByRef TokutenA As Integer, _
                    ByRef TokutenB As Integer, _
                    ByRef TokutenGokei As Integer, _
                    ByRef TotasuRitu As Integer, _
                    ByRef AverageA As Integer, _
                    ByRef AverageB As Integer, _
                    ByRef AverageGokei As Integer, _
                    ByRef HaitenA As Integer, _
                    ByRef HaitenB As Integer, _
                    ByRef HaitenGokei As Integer)

        '総合点を算出する
        Dim aryCode() As Integer = New Integer() _
                {CInt(CS.clsCst.教科コード.国語.ToID) _
                , CInt(CS.clsCst.教科コード.数学.ToID) _
                , CInt(CS.clsCst.教科コード.理科.ToID) _
                , CInt(CS.clsCst.教科コード.社会.ToID)}

        '変数
        Dim SuhiTokutenGokeiA As Integer = 0
        ' The class-wide version calls FindList with an empty JidoId to gather every JidoId's rows
        ' per subject. TokutenA and TokutenB become score sums. AverageA and AverageB add each
        ' subject's average over distinct JidoIds. HaitenA and HaitenB add the subject's full
        ' marks once per subject that has any score, while SuhiTokutenGokeiA and SuhiTokutenGokeiB
        ' add them once per counted row.
        Dim SuhiTokutenGokeiB As Integer = 0
        '初期化
        AverageA = 0
        AverageB = 0
        HaitenA = 0
        HaitenB = 0
        TokutenA = 0
        TokutenB = 0
        For Each subjectCd As Integer In aryCode

            ' Distinct JidoIds with an A or B score in this subject serve as the averages'
            ' divisors, so a JidoId with several matching rows counts once.
            Dim arrListGakusei_TokutenA As New List(Of String)
            Dim arrListGakusei_TokutenB As New List(Of String)

            Dim SuhiTokutenA As Integer = 0
            Dim SuhiTokutenB As Integer = 0
            ' Set on the first scored row, so the subject's HaitenA and HaitenB enter the Haiten
            ' outputs only once.
            Dim SuhiTokuten As Boolean = False
            '配点を取得する
            Dim FX_GAKUTORE_SUBJECT As FX_GAKUTORE_SUBJECT = prmL_FX_GAKUTORE_SUBJECT.FindData(subjectCd)
            '担当単元データ
            Dim FX_TANGEN As FX_TANGEN_GAKUTORE = prmL_FX_TANGEN_GAKUTORE.FindData(GL.clsGlobal.G_Nendo, CInt(GL.clsGlobal.G_Nen), subjectCd)
            If String.IsNullOrEmpty(FX_TANGEN.TangenCd) Then
                Continue For
            End If
            '習熟度を取得する
            Dim TC_SYOSETSU As TC_SYOSETSU_GAKUTORE = prmTCN.L_TC_SYOSETSU_GAKUTORE.FindData(subjectCd, FX_TANGEN.TangenCd)
            ' Same treatment of a -1 status as in the overloads above.
            If TC_SYOSETSU.Status = -1 Then
                TC_SYOSETSU.Status = 0
            End If
            'LISTよりデータを取得
            Dim _Result As List(Of JD_GAKUTORE) = FindList(String.Empty, subjectCd, FX_TANGEN.TangenCd)
            For Each _JDGR As JD_GAKUTORE In _Result
                If _JDGR.Ketsu <> 1 AndAlso _JDGR.Syosetsu = TC_SYOSETSU.Status Then
                    If _JDGR.TokutenA <> -1 Then
                        SuhiTokutenA += _JDGR.TokutenA
                        If Not arrListGakusei_TokutenA.Contains(_JDGR.JidoId) Then
                            arrListGakusei_TokutenA.Add(_JDGR.JidoId)
                        End If
                        SuhiTokutenGokeiA += FX_GAKUTORE_SUBJECT.HaitenA
                    End If
                    If _JDGR.TokutenB <> -1 Then
                        SuhiTokutenB += _JDGR.TokutenB
                        If Not arrListGakusei_TokutenB.Contains(_JDGR.JidoId) Then
                            arrListGakusei_TokutenB.Add(_JDGR.JidoId)
                        End If
                        SuhiTokutenGokeiB += FX_GAKUTORE_SUBJECT.HaitenB
                    End If
                    If _JDGR.TokutenA <> -1 OrElse _JDGR.TokutenB <> -1 Then
                        If Not SuhiTokuten Then
                            HaitenA += FX_GAKUTORE_SUBJECT.HaitenA
                            HaitenB += FX_GAKUTORE_SUBJECT.HaitenB
                            SuhiTokuten = True
                        End If
                    End If
                End If
            Next

            If arrListGakusei_TokutenA.Count > 0 Then
                ' Example: A scores of 40, 50 and 60 from three JidoIds give 150 / 3 = 50 through
                ' clsUtil.ToHalfAdjust with 0 digits. The rounded subject averages are then summed
                ' across subjects.
                AverageA += CInt(clsUtil.ToHalfAdjust(SuhiTokutenA / arrListGakusei_TokutenA.Count, 0))
            End If
            If arrListGakusei_TokutenB.Count > 0 Then
                AverageB += CInt(clsUtil.ToHalfAdjust(SuhiTokutenB / arrListGakusei_TokutenB.Count, 0))
            End If

            TokutenA += SuhiTokutenA
            TokutenB += SuhiTokutenB

        Next

        ' Branches on whether the per-row full-mark sums are above zero. When only one part
        ' passes, the other part's Tokuten, Average and Haiten outputs are set to -1.
        If SuhiTokutenGokeiA > 0 AndAlso SuhiTokutenGokeiB > 0 Then
            TokutenGokei = TokutenA + TokutenB
            AverageGokei = AverageA + AverageB
            HaitenGokei = HaitenA + HaitenB
        Else
            If SuhiTokutenGokeiA > 0 Then
                TokutenGokei = TokutenA
                AverageGokei = AverageA
                HaitenGokei = HaitenA
                TokutenB = -1
                AverageB = -1
                HaitenB = -1
            Else
                If SuhiTokutenGokeiB > 0 Then
                    TokutenGokei = TokutenB
                    AverageGokei = AverageB
                    HaitenGokei = HaitenB
                    TokutenA = -1
                    AverageA = -1
                    HaitenA = -1
                Else
                    TokutenGokei = -1
                    AverageGokei = -1
                    HaitenGokei = -1
                    TokutenA = -1
                    AverageA = -1
                    TokutenB = -1
                    AverageB = -1
                    HaitenA = -1
                    HaitenB = -1
                End If
            End If
        End If

        If TokutenGokei <> -1 Then
            ' Example: 150 A points from three rows with HaitenA 60 give SuhiTokutenGokeiA 180.
            ' With no B scores the rate is 15000 / 180 = 83.3 before rounding down.
            TotasuRitu = CInt(clsUtil.ToRoundDown(CInt(TokutenGokei * 100) / CInt(SuhiTokutenGokeiA + SuhiTokutenGokeiB), 0))
        Else
            TotasuRitu = -1
        End If

    End Sub
    '2020.09.04 A不在も含めたすべての生徒を取得するためのオーバーロード追加ここまで
    '2020.09.15 総合得点集約ロジック修正ここから
    Public Function GetAllSubject(ByVal prmTCN As TCN, ByVal prmL_FX_TANGEN_GAKUTORE As LIST_FX_TANGEN_GAKUTORE, ByVal prmL_FX_GAKUTORE_SUBJECT As LIST_FX_GAKUTORE_SUBJECT) As JD_RESULT

        ' Computes the same class-wide totals as the ByRef overload but returns them in one
        ' JD_RESULT. Tokuten is the summed scores, TokutenAvg the summed per-subject averages, and
        ' Haiten the full marks counted once per subject. TotatuRitu is the total over full marks
        ' counted per row.
        Dim intTotalAverageA As Integer = 0
        Dim intTotalAverageB As Integer = 0
        Dim intTotalHaitenA As Integer = 0
        Dim intTotalHaitenB As Integer = 0
        ' The intCurrentHaiten sums count each scored subject once. The intTotalHaiten sums count
        ' each scored row, serve as the rate denominator, and decide which parts had scores.
        Dim intCurrentHaitenA As Integer = 0
        Dim intCurrentHaitenB As Integer = 0
        Dim jdr As JD_RESULT
        Dim intTotalTokutenA As Integer = 0
        Dim intTotalTokutenB As Integer = 0

        Dim aryCode() As Integer = New Integer() _
            {CInt(CS.clsCst.教科コード.国語.ToID) _
            , CInt(CS.clsCst.教科コード.数学.ToID) _
            , CInt(CS.clsCst.教科コード.理科.ToID) _
            , CInt(CS.clsCst.教科コード.社会.ToID)}

        For Each intSubjectCd As Integer In aryCode
            Dim arrListGakusei_TokutenA As New List(Of String)
            Dim arrListGakusei_TokutenB As New List(Of String)
            Dim lngAverageA As Integer = 0
            Dim lngAverageB As Integer = 0
            Dim blnIsHaiten As Boolean = False

            Dim stcTangen As FX_TANGEN_GAKUTORE = prmL_FX_TANGEN_GAKUTORE.FindData(GL.clsGlobal.G_Nendo, CInt(GL.clsGlobal.G_Nen), intSubjectCd)
            ' Subjects with no unit assigned for this year and grade are skipped entirely, as in
            ' the overloads above.
            If String.IsNullOrEmpty(stcTangen.TangenCd) Then
                Continue For
            End If
            Dim stcHaiten As FX_GAKUTORE_SUBJECT = prmL_FX_GAKUTORE_SUBJECT.FindData(intSubjectCd)
            Dim stcSyosetsu As TC_SYOSETSU_GAKUTORE = prmTCN.L_TC_SYOSETSU_GAKUTORE.FindData(intSubjectCd, stcTangen.TangenCd)
            If stcSyosetsu.Status = -1 Then
                stcSyosetsu.Status = 0
            End If

            ' Empty JidoId selects every JidoId's rows for this subject and unit, at any Syosetsu;
            ' the status filter follows inside.
            For Each objJDg In FindList(String.Empty, intSubjectCd, stcTangen.TangenCd)
                If objJDg.Ketsu <> 1 AndAlso objJDg.Syosetsu = stcSyosetsu.Status Then
                    If objJDg.TokutenA <> -1 Then
                        lngAverageA += objJDg.TokutenA
                        If Not arrListGakusei_TokutenA.Contains(objJDg.JidoId) Then
                            arrListGakusei_TokutenA.Add(objJDg.JidoId)
                        End If
                        intTotalHaitenA += stcHaiten.HaitenA
                    End If
                    If objJDg.TokutenB <> -1 Then
                        lngAverageB += objJDg.TokutenB
                        If Not arrListGakusei_TokutenB.Contains(objJDg.JidoId) Then
                            arrListGakusei_TokutenB.Add(objJDg.JidoId)
                        End If
                        intTotalHaitenB += stcHaiten.HaitenB
                    End If
                    If objJDg.TokutenA <> -1 OrElse _
                       objJDg.TokutenB <> -1 Then
                        If Not blnIsHaiten Then
                            intCurrentHaitenA += stcHaiten.HaitenA
                            intCurrentHaitenB += stcHaiten.HaitenB
                            blnIsHaiten = True
                        End If
                    End If
                End If
            Next
            If arrListGakusei_TokutenA.Count > 0 Then
                intTotalAverageA += CInt(clsUtil.ToHalfAdjust(lngAverageA / arrListGakusei_TokutenA.Count, 0))
            End If
            If arrListGakusei_TokutenB.Count > 0 Then
                intTotalAverageB += CInt(clsUtil.ToHalfAdjust(lngAverageB / arrListGakusei_TokutenB.Count, 0))
            End If
            ' lngAverageA and lngAverageB hold raw score sums. Only their rounded quotients go
            ' into the averages, while the sums themselves feed Tokuten.
            intTotalTokutenA += lngAverageA
            intTotalTokutenB += lngAverageB
        Next

        jdr = New JD_RESULT
        If intTotalHaitenA > 0 AndAlso intTotalHaitenB > 0 Then
            jdr.Tokuten = intTotalTokutenA + intTotalTokutenB
            jdr.TokutenAvg = intTotalAverageA + intTotalAverageB
            jdr.Haiten = intCurrentHaitenA + intCurrentHaitenB
        Else
            If intTotalHaitenA > 0 Then
                jdr.Tokuten = intTotalTokutenA
                jdr.TokutenAvg = intTotalAverageA
                jdr.Haiten = intCurrentHaitenA
            ElseIf intTotalHaitenB > 0 Then
                jdr.Tokuten = intTotalTokutenB
                jdr.TokutenAvg = intTotalAverageB
                jdr.Haiten = intCurrentHaitenB
            Else
                jdr.Tokuten = -1
                jdr.TokutenAvg = -1
                jdr.Haiten = -1
            End If
        End If

        ' The denominator uses per-row full marks, whereas jdr.Haiten holds per-subject full
        ' marks.
        If jdr.Tokuten <> -1 Then
            jdr.TotatuRitu = CInt(clsUtil.ToRoundDown(CInt(jdr.Tokuten * 100) / CInt(intTotalHaitenA + intTotalHaitenB), 0))
        Else
            jdr.TotatuRitu = -1
        End If
        Return jdr

    End Function
    '2020.09.15 総合得点集約ロジック修正ここまで

    ''' <summary>全教科平均点取得</summary>
    Public Sub GetSubjectAverage(ByVal prmTCN As TCN, _
                                 ByVal prmL_FX_TANGEN_GAKUTORE As LIST_FX_TANGEN_GAKUTORE, _
                                 ByVal prmFX_GAKUTORE_SUBJECT As ComTangen.FX_GAKUTORE_SUBJECT, _
                                 ByVal prmSubjectCd As Integer, _
                                 ByRef TokutenA As Integer, _
                                 ByRef TokutenB As Integer, _
                                 ByRef TokutenGokei As Integer, _
                                 ByRef TotasuRitu As Integer, _
                                 ByRef AverageA As Integer, _
                                 ByRef AverageB As Integer, _
                                 ByRef AverageGokei As Integer, _
                                 ByRef HaitenGokei As Integer)
        '得点
        Dim FX_TANGEN As FX_TANGEN_GAKUTORE
        ' Computes single-subject figures over all JidoIds, taking full marks from the given
        ' FX_GAKUTORE_SUBJECT. Unlike the four-subject methods, nothing is skipped when the unit
        ' is empty. An empty TangenCd is a wildcard in Find, so rows of every unit of the subject
        ' are then taken.
        Dim TC_SYOSETSU As TC_SYOSETSU_GAKUTORE
        Dim _Result As List(Of JD_GAKUTORE)
        Dim SuhiTokutenCntA As Integer = 0
        Dim SuhiTokutenCntB As Integer = 0
        Dim HaitenA As Integer = 0
        Dim HaitenB As Integer = 0

        '担当単元データ
        FX_TANGEN = prmL_FX_TANGEN_GAKUTORE.FindData(GL.clsGlobal.G_Nendo, CInt(GL.clsGlobal.G_Nen), prmSubjectCd)
        '習熟度を取得する
        TC_SYOSETSU = prmTCN.L_TC_SYOSETSU_GAKUTORE.FindData(prmSubjectCd, FX_TANGEN.TangenCd)
        If TC_SYOSETSU.Status = -1 Then
            TC_SYOSETSU.Status = 0
        End If
        'LISTよりデータを取得
        _Result = FindList(String.Empty, prmSubjectCd, FX_TANGEN.TangenCd)
        TokutenA = 0
        TokutenB = 0

        For Each _JDGR As JD_GAKUTORE In _Result
            If _JDGR.Ketsu <> 1 AndAlso _JDGR.Syosetsu = TC_SYOSETSU.Status Then
                If _JDGR.TokutenA <> -1 Then
                    TokutenA += _JDGR.TokutenA
                    HaitenA += prmFX_GAKUTORE_SUBJECT.HaitenA
                    SuhiTokutenCntA += 1
                End If
                If _JDGR.TokutenB <> -1 Then
                    TokutenB += _JDGR.TokutenB
                    HaitenB += prmFX_GAKUTORE_SUBJECT.HaitenB
                    SuhiTokutenCntB += 1
                End If
            End If
        Next

        ' Each average divides a part's sum by its counted rows, not by distinct JidoIds. Example:
        ' B scores of 12, 15 and 20 give 47 / 3, about 15.7, which is passed to
        ' clsUtil.ToHalfAdjust.
        If SuhiTokutenCntA > 0 Then
            AverageA = CInt(clsUtil.ToHalfAdjust(TokutenA / SuhiTokutenCntA, 0))
            '20120529 得点が空白の場合 -1 をセット
        Else
            TokutenA = -1
            AverageA = -1
        End If
        If SuhiTokutenCntB > 0 Then
            AverageB = CInt(clsUtil.ToHalfAdjust(TokutenB / SuhiTokutenCntB, 0))
            '20120529 得点が空白の場合 -1 をセット
        Else
            TokutenB = -1
            AverageB = -1
        End If

        ' HaitenGokei uses the subject's full marks once, while TotasuRitu below divides by full
        ' marks summed per counted row.
        If SuhiTokutenCntA > 0 AndAlso SuhiTokutenCntB > 0 Then
            TokutenGokei = TokutenA + TokutenB
            AverageGokei = AverageA + AverageB
            HaitenGokei = prmFX_GAKUTORE_SUBJECT.HaitenA + prmFX_GAKUTORE_SUBJECT.HaitenB
        Else
            If SuhiTokutenCntA > 0 Then
                TokutenGokei = TokutenA
                AverageGokei = AverageA
                HaitenGokei = prmFX_GAKUTORE_SUBJECT.HaitenA
            Else
                If SuhiTokutenCntB > 0 Then
                    TokutenGokei = TokutenB
                    AverageGokei = AverageB
                    HaitenGokei = prmFX_GAKUTORE_SUBJECT.HaitenB
                Else
                    TokutenGokei = -1
                    AverageGokei = -1
                    HaitenGokei = -1
                End If
            End If
        End If

        If TokutenGokei <> -1 Then
            ' A part with no scores leaves its per-row Haiten at 0, so the denominator covers only
            ' the part that was totalled.
            TotasuRitu = CInt(clsUtil.ToRoundDown(CInt(TokutenGokei * 100) / CInt(HaitenA + HaitenB), 0))
        Else
            TotasuRitu = -1
        End If
    End Sub
    ''' <summary>
    ''' Returns the sum of the rounded A and B averages of one subject over all JidoIds. A part with
    ''' no score adds 0, and the result is -1 when neither part has one. Example: A scores of 40 and
    ''' 50 with no B scores return 45.
    ''' </summary>
    Public Function GetSubjectAverage(ByVal prmTCN As TCN, _
                                      ByVal prmL_FX_TANGEN_GAKUTORE As LIST_FX_TANGEN_GAKUTORE, _
                                      ByVal prmSubjectCd As Integer) As Integer
        '得点
        Dim FX_TANGEN As FX_TANGEN_GAKUTORE
        Dim TC_SYOSETSU As TC_SYOSETSU_GAKUTORE
        Dim _Result As List(Of JD_GAKUTORE)
        Dim SuhiTokutenCntA As Integer = 0
        Dim SuhiTokutenCntB As Integer = 0
        Dim TokutenA As Integer = 0
        Dim TokutenB As Integer = 0
        Dim AverageA As Integer = 0
        Dim AverageB As Integer = 0

        '担当単元データ
        FX_TANGEN = prmL_FX_TANGEN_GAKUTORE.FindData(GL.clsGlobal.G_Nendo, CInt(GL.clsGlobal.G_Nen), prmSubjectCd)
        '習熟度を取得する
        TC_SYOSETSU = prmTCN.L_TC_SYOSETSU_GAKUTORE.FindData(prmSubjectCd, FX_TANGEN.TangenCd)
        If TC_SYOSETSU.Status = -1 Then
            TC_SYOSETSU.Status = 0
        End If
        'LISTよりデータを取得。"" = 全
        _Result = FindList(String.Empty, prmSubjectCd, FX_TANGEN.TangenCd)

        For Each _JDGR As JD_GAKUTORE In _Result
            If _JDGR.Ketsu <> 1 AndAlso _JDGR.Syosetsu = TC_SYOSETSU.Status Then
                If _JDGR.TokutenA <> -1 Then
                    TokutenA += _JDGR.TokutenA
                    SuhiTokutenCntA += 1
                End If
                If _JDGR.TokutenB <> -1 Then
                    TokutenB += _JDGR.TokutenB
                    SuhiTokutenCntB += 1
                End If
            End If
        Next
        If SuhiTokutenCntA = 0 AndAlso SuhiTokutenCntB = 0 Then
            Return -1
        End If

        If SuhiTokutenCntA > 0 Then
            AverageA = CInt(clsUtil.ToHalfAdjust(TokutenA / SuhiTokutenCntA, 0))
        End If
        If SuhiTokutenCntB > 0 Then
            AverageB = CInt(clsUtil.ToHalfAdjust(TokutenB / SuhiTokutenCntB, 0))
        End If

        Return AverageA + AverageB

    End Function
    ''' <summary>
    ''' For one JidoId and subject, sums A and B scores of rows at the expected Syosetsu. If any
    ''' such row has Ketsu 1, the result carries only Ketsu 1, whatever the other rows hold.
    ''' Otherwise Tokuten is the sum, or -1 when no part was scored; TokutenAvg, Haiten and
    ''' TotatuRitu are not assigned here.
    ''' </summary>
    Public Function GetSubjectTotal(ByVal prmTCN As TCN,
                                    ByVal prmL_FX_TANGEN_GAKUTORE As LIST_FX_TANGEN_GAKUTORE,
                                    ByVal prmJidoId As String,
                                    ByVal prmSubjectCd As Integer) As JD_RESULT

        Dim tangen As FX_TANGEN_GAKUTORE = prmL_FX_TANGEN_GAKUTORE.FindData(GL.clsGlobal.G_Nendo, CInt(GL.clsGlobal.G_Nen), prmSubjectCd)
        Dim tcs As TC_SYOSETSU_GAKUTORE = prmTCN.L_TC_SYOSETSU_GAKUTORE.FindData(prmSubjectCd, tangen.TangenCd)
        If tcs.Status = -1 Then
            tcs.Status = 0
        End If

        Dim result As List(Of JD_GAKUTORE) = FindList(prmJidoId, prmSubjectCd, tangen.TangenCd)

        Dim tokutenCountA As Integer = 0
        Dim tokutenCountB As Integer = 0
        Dim tokutenTotalA As Integer = 0
        Dim tokutenTotalB As Integer = 0
        Dim blnIsKetsu As Boolean = False
        For Each jdr In result
            ' Syosetsu is checked first, so a Ketsu flag on a row of another status has no effect.
            If jdr.Syosetsu = tcs.Status Then
                If Not jdr.Ketsu = 1 Then
                    If jdr.TokutenA <> -1 Then
                        tokutenTotalA += jdr.TokutenA
                        tokutenCountA += 1
                    End If
                    If jdr.TokutenB <> -1 Then
                        tokutenTotalB += jdr.TokutenB
                        tokutenCountB += 1
                    End If
                Else
                    blnIsKetsu = True
                End If
            End If
        Next

        '加工する
        Dim jdReuslt As New JD_RESULT
        ' Ketsu takes precedence over scores; this early return leaves Tokuten at the value a new
        ' JD_RESULT holds.
        If blnIsKetsu Then
            jdReuslt.Ketsu = 1
            Return jdReuslt
        Else
            If tokutenCountA = 0 AndAlso tokutenCountB = 0 Then
                jdReuslt.Tokuten = -1
                Return jdReuslt
            Else
                jdReuslt.Tokuten = tokutenTotalA + tokutenTotalB
                Return jdReuslt
            End If
        End If

    End Function

    ''' <summary>
    ''' Resets in memory every row of the subject for every JidoId, unit and Syosetsu: TokutenA,
    ''' TokutenB, Goukei and Totatsu go to -1 and Ketsu goes to 0. The prmCL lookup inside the loop
    ''' does not change what is reset.
    ''' </summary>
    Public Sub ClearTokuten(ByVal prmCL As CL, ByVal prmSubjectCd As Integer)

        Dim jdgrCol As List(Of JD_GAKUTORE) = FindList(String.Empty, prmSubjectCd)

        Dim jdk As JD_BASE
        For Each jdGakutore As JD_GAKUTORE In jdgrCol
            jdk = prmCL.L_JD_BASE.FindData(jdGakutore.JidoId)
            jdGakutore.TokutenA = -1
            jdGakutore.TokutenB = -1
            jdGakutore.Goukei = -1
            jdGakutore.Totatsu = -1
            jdGakutore.Ketsu = 0
        Next

    End Sub

    ''' <summary>手入力で配点設定をする</summary>
    ''' <param name="prmCL"> CL </param>
    ''' <param name="prmSubjectCd"> 教科コード </param>
    ''' <param name="prmTangenCd"> 単元コード </param>
    ''' <param name="HaitenA"> A配点 </param>
    ''' <param name="HaitenB"> B配点 </param>
    Public Sub SetManten(ByVal prmCL As CL, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal HaitenA As Integer, ByVal HaitenB As Integer)

        ' Skips entries with TenFlg 1. For each other entry, the row at Syosetsu 0 for the given
        ' subject and unit is looked up, added through SetData with AddFlg 1 when missing, and
        ' then given the passed HaitenA and HaitenB as its scores.
        For Each JDK As JD_BASE In prmCL.L_JD_BASE.LIST
            If JDK.TenFlg = 1 Then
                Continue For
            End If

            Dim jdgr As JD_GAKUTORE = FindData(JDK.JidoId, prmSubjectCd, prmTangenCd, 0)
            ' An empty JidoId marks the blank JD_GAKUTORE that FindData returns on a miss; its key
            ' fields are filled before SetData so the new row can be found by later searches.
            If String.IsNullOrEmpty(jdgr.JidoId) Then
                jdgr.JidoId = JDK.JidoId
                jdgr.SubjectCd = prmSubjectCd
                jdgr.TangenCd = prmTangenCd
                jdgr.Syosetsu = 0
                SetData(jdgr)
            End If

            jdgr.TokutenA = HaitenA
            jdgr.TokutenB = HaitenB
            jdgr.Ketsu = 0
            ' Called with the same HaitenA and HaitenB after the scores and Ketsu have been set.
            jdgr.SetGokeiAndTotatsuRitu(HaitenA, HaitenB)

        Next

    End Sub

End Class
