''' <summary>
''' Holds in memory the D_CRT score rows for the students of one class, or, when no class id is
''' given, of every 国語会話クラス class in the G_Nen year, and serves lookups, edits, write-back and
''' averages over them. The constructor loads LIST through SelectList and SelectData. FindList,
''' FindData, SetData and every average routine filter LIST by writing the shared _FindStructure and
''' handing the private Find predicate to List.FindAll, so each search sets all three filter fields
''' first. SetData and ClearTokuten change records only in memory; updateD_CRT then passes each
''' record to the database and drops those flagged for deletion.
''' </summary>
Public Class LIST_JD_CRT
#Region "コンストラクタ"
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, _
                   ByVal prmClassId As String)
        Try
            ' _DB has to be set before SelectList runs, because SelectData reads it to fill the
            ' table.
            _DB = prmDB

            Call SelectList(prmClassId)
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "プロパティ定義"
    ''' <summary>
    ''' Filled by the constructor in the order chosen by SelectData; SetData appends to it and
    ''' updateD_CRT removes records from it.
    ''' </summary>
    Public Property LIST As List(Of JD_CRT) = Nothing
#End Region

#Region "メンバー変数定義"
    Private _DB As ComLib.DB.clsDB = Nothing

    ''' <summary>
    ''' Shared filter read by Find. Being a structure, Nothing gives a default instance, so its
    ''' fields can be assigned without creating it. Each search overwrites all three fields, so Find
    ''' always sees the most recent search.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing
#End Region

#Region "データ選択"
    Private Sub SelectList(ByVal prmClassId As String)
        Dim Dt As DataTable = Nothing
        Dim DRow As DataRow = Nothing
        Dim Dat As JD_CRT = Nothing

        Try
            ' The list is created before the query, so a query with no rows leaves LIST empty
            ' rather than Nothing.
            LIST = New List(Of JD_CRT)
            Dt = SelectData(prmClassId)

            For Each DRow In Dt.Rows
                Dat = New JD_CRT()
                Dat.JidoId = DRow("JidoId").ToString()
                Dat.SubjectCd = ComShare.clsUtil.gfncNullDefInt(DRow("SubjectCd").ToString())
                Dat.KantenCd = ComShare.clsUtil.gfncNullDefInt(DRow("KantenCd").ToString())
                Dat.Tokuten = ComShare.clsUtil.gfncNullDefInt(DRow("Tokuten").ToString())
                Dat.Hyoka = DRow("Hyoka").ToString()
                Dat.Goukei = ComShare.clsUtil.gfncNullDefInt(DRow("Goukei").ToString())
                Dat.Hyotei = DRow("Hyotei").ToString()
                Dat.Ketsu = ComShare.clsUtil.gfncNullDefInt(DRow("Ketsu").ToString())

                ' Loaded records start with both flags cleared, unlike records added by SetData,
                ' which get AddFlg 1.
                Dat.AddFlg = 0
                Dat.ModFlg = 0

                LIST.Add(Dat)
            Next
        Catch ex As Exception
            Throw
        Finally
            If (Dt Is Nothing = False) Then Dt.Dispose()
        End Try
    End Sub

    Private Function SelectData(ByVal prmClassId As String) As DataTable
        Dim ReturnVal As DataTable = Nothing
        Dim SQL As System.Text.StringBuilder = Nothing

        Try
            ReturnVal = Nothing
            SQL = New System.Text.StringBuilder

            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      B.JidoId")
            SQL.AppendLine("     ,B.SubjectCd")
            SQL.AppendLine("     ,B.KantenCd")
            SQL.AppendLine("     ,B.Tokuten")
            SQL.AppendLine("     ,B.Hyoka")
            SQL.AppendLine("     ,B.Goukei")
            SQL.AppendLine("     ,B.Hyotei")
            SQL.AppendLine("     ,B.Ketsu")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     D_JIDO_CLASS A ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_CRT B ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.JidoId = B.JidoId ")

            ' With no class id, M_CLASS is joined so the filter below can select by class kind and
            ' year instead of by a single class.
            If (String.IsNullOrEmpty(prmClassId)) Then
                SQL.AppendLine(" INNER JOIN ")
                SQL.AppendLine("     M_CLASS C ")
                SQL.AppendLine(" ON ")
                SQL.AppendLine("     A.ClassId = C.ClassId ")
            End If

            SQL.AppendLine(" WHERE ")
            ' The always-true condition lets every following filter begin with AND.
            SQL.AppendLine("     0 = 0 ")
            If (String.IsNullOrEmpty(prmClassId) = False) Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     A.ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmClassId))
            Else
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     C.ClassKbn = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.国語会話クラス)))
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     C.Nen = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nen.ToString()))
            End If

            SQL.AppendLine(" ORDER BY ")
            ' Without a class id several classes are mixed, so rows are grouped by Kumi and
            ' ClassId before roster number, subject and kanten.
            If (String.IsNullOrEmpty(prmClassId) = False) Then
                SQL.AppendLine("      A.MeiboNo ")
                SQL.AppendLine("     ,B.SubjectCd ")
                SQL.AppendLine("     ,B.KantenCd ")
            Else
                SQL.AppendLine("      C.Kumi ")
                SQL.AppendLine("     ,C.ClassId ")
                SQL.AppendLine("     ,A.MeiboNo ")
                SQL.AppendLine("     ,B.SubjectCd ")
                SQL.AppendLine("     ,B.KantenCd ")
            End If

            ReturnVal = _DB.Fill(SQL.ToString())

            Return ReturnVal
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "データ検索"
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_CRT)
        Try
            ' -1 is the wildcard subject code, so this returns every record of the student; an
            ' empty id matches all students.
            Return (FindList(prmJidoId, -1))
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindList(ByVal prmJidoId As String, _
                             ByVal prmSubjectCd As Integer) As List(Of JD_CRT)
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            ' KantenCd -1 makes Find ignore the kanten code.
            _FindStructure.KantenCd = -1

            FindList = Me.LIST.FindAll(AddressOf Me.Find)

            Return FindList
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindData(ByVal prmJidoId As String, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal prmKantenCd As Integer) As JD_CRT
        Dim LL As List(Of JD_CRT) = Nothing

        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.KantenCd = prmKantenCd

            LL = Me.LIST.FindAll(AddressOf Me.Find)

            ' A miss yields a new JD_CRT that is not in LIST rather than Nothing, so callers can
            ' read it directly, but changes to it stay out of LIST unless it is passed to SetData.
            If (LL.Count = 0) Then
                FindData = New JD_CRT()
            Else
                FindData = LL(0)
            End If

            Return FindData
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function Find(ByVal x As JD_CRT) As Boolean
        Try
            ' An empty or Nothing JidoId in the filter matches every student; otherwise the ids
            ' must be equal.
            If (x.JidoId <> _FindStructure.JidoId) AndAlso (String.IsNullOrEmpty(_FindStructure.JidoId) = False) Then
                Return (False)
            End If

            ' -1 in SubjectCd or KantenCd means any value. For example, the filter ("", 3, -1)
            ' keeps every record with SubjectCd 3.
            If ((x.SubjectCd <> _FindStructure.SubjectCd) AndAlso (_FindStructure.SubjectCd <> -1)) OrElse ((x.KantenCd <> _FindStructure.KantenCd) AndAlso (_FindStructure.KantenCd <> -1)) Then
                Return (False)
            End If

            Return (True)
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "データセット"
    Public Sub SetData(ByVal prmDAT As JD_CRT)
        Dim LL As List(Of JD_CRT) = Nothing

        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.SubjectCd = prmDAT.SubjectCd
        _FindStructure.KantenCd = prmDAT.KantenCd

        ' All three keys of prmDAT are matched, but -1 or an empty id in prmDAT acts as a
        ' wildcard, and only the first of several matches is updated.
        LL = Me.LIST.FindAll(AddressOf Me.Find)

        If (LL.Count = 0) Then
            ' An unmatched record is added as the passed object itself, flagged AddFlg 1.
            prmDAT.AddFlg = 1
            LIST.Add(prmDAT)
        Else
            LL(0).CopyProperty(prmDAT)
        End If
    End Sub
#End Region

#Region "データ更新"
    Public Sub updateD_CRT()
        Try
            ' Walking from the end lets RemoveAt drop the current item without shifting the
            ' indexes still to be visited.
            For i As Integer = (LIST.Count - 1) To 0 Step -1
                Call LIST(i).updateD_CRT(_DB)

                If (LIST(i).DelFlg = 1) Then
                    LIST.RemoveAt(i)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "特定データクリア"
    Public Sub ClearTokuten(ByVal prmCL As CL, ByVal prmSubjectCd As Integer)
        Dim LL As List(Of JD_CRT) = Nothing
        Dim CRT As JD_CRT = Nothing

        ' The empty id selects every student's records for the subject.
        LL = FindList(String.Empty, prmSubjectCd)

        For Each CRT In LL
            Dim BASE As JD_BASE = prmCL.L_JD_BASE.FindData(CRT.JidoId)

            CRT.Tokuten = -1
            CRT.Hyoka = String.Empty
            CRT.Ketsu = 0
            ' Values are blanked and DelFlg is set, so the next updateD_CRT call processes these
            ' records and then removes them from LIST.
            CRT.DelFlg = 1
        Next
    End Sub
#End Region

#Region "授業計画特定科目平均得点"
    Public Function GetTotalTokuten(ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As Integer
        Dim LL As List(Of JD_CRT) = Nothing
        Dim CRT As JD_CRT = Nothing
        Dim Goukei As Integer = Nothing
        Dim CNT As Integer = Nothing
        Dim TotalTokuten As Integer = -1
        Dim chk As Boolean = False

        LL = FindList(prmJidoId, prmSubjectCd)

        Goukei = 0
        CNT = 0

        For Each CRT In LL
            ' Absent (Ketsu 1), unscored (Tokuten -1) and kanten 99 records are left out of the
            ' average.
            chk = ((CRT.Ketsu <> 1) AndAlso (CRT.Tokuten <> -1) AndAlso (CRT.KantenCd <> 99))

            If (chk = True) Then
                Goukei += CRT.Tokuten
                CNT += 1
            End If
        Next

        If (CNT = 0) Then
            ' -1 means the student has no counted score for the subject.
            TotalTokuten = -1
        Else
            ' Goukei / CNT is floating division, passed to ToHalfAdjust with 0 digits. For
            ' example, scores 80, 75 and 90 give 245 / 3 = 81.67.
            TotalTokuten = ComShare.clsUtil.ToHalfAdjust(Goukei / CNT, 0)
        End If

        Return (TotalTokuten)
    End Function

    Public Function GetTotalTokutenEx(ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As JD_RESULT
        Dim LL As List(Of JD_CRT) = Nothing
        Dim CRT As JD_CRT = Nothing
        Dim Goukei As Integer = Nothing
        Dim CNT As Integer = Nothing
        Dim Ketsu As Integer = Nothing
        Dim ResultDat As JD_RESULT = Nothing

        LL = FindList(prmJidoId, prmSubjectCd)

        Goukei = 0
        CNT = 0
        Ketsu = 0

        For Each CRT In LL
            ' One absence marks the whole subject absent and stops the scan; any sum gathered so
            ' far is discarded.
            If (CRT.Ketsu = 1) Then
                Ketsu = 1
                Exit For
            End If

            If ((CRT.Tokuten <> -1) AndAlso (CRT.KantenCd <> 99)) = True Then
                Goukei += CRT.Tokuten
                CNT += 1
            End If
        Next

        ResultDat = New JD_RESULT()

        If (Ketsu = 1) Then
            ResultDat.Ketsu = 1
            Return (ResultDat)
        End If

        ' With nothing counted, the result keeps JD_RESULT's defaults.
        If (CNT = 0) Then
            Return (ResultDat)
        End If

        ResultDat.Tokuten = ComShare.clsUtil.ToHalfAdjust(Goukei / CNT, 0)

        Return (ResultDat)
    End Function
#End Region

#Region "授業計画特定科目平均得点"
    Public Sub GetSubjectAverage(ByVal prmSubjectCd As Integer, ByRef KantenAvg() As Integer, ByRef TotalAvg As Integer)
        Dim LL As List(Of JD_CRT) = Nothing
        Dim CRT As JD_CRT = Nothing
        Dim Goukei As Integer = Nothing
        Dim CNT As Integer = Nothing
        Dim SL As List(Of String) = Nothing
        Dim Tokuten As Integer = Nothing

        ' Slots 0 to 3 hold kanten codes 1 to 4; -1 stays where a kanten has no counted score.
        KantenAvg = {-1, -1, -1, -1}
        LL = FindList(String.Empty, prmSubjectCd)

        '観点平均
        Goukei = 0
        CNT = 0

        For KantenCd As Integer = 1 To 4
            Goukei = 0
            CNT = 0

            For Each CRT In LL
                If ((CRT.Ketsu <> 1) AndAlso (CRT.Tokuten <> -1) AndAlso (CRT.KantenCd = KantenCd)) = True Then
                    Goukei += CRT.Tokuten
                    CNT += 1
                End If
            Next

            If (CNT <> 0) Then
                KantenAvg(KantenCd - 1) = ComShare.clsUtil.ToHalfAdjust(Goukei / CNT, 0)
            End If
        Next

        SL = New List(Of String)

        '全員最新のデータで総評平均を求める。
        Goukei = 0
        CNT = 0
        ' LL is a separate list returned by FindAll, so GetTotalTokuten overwriting the filter
        ' inside this loop does not disturb the iteration. SL ensures each student's own subject
        ' average is counted once.
        For Each CRT In LL
            If (SL.Contains(CRT.JidoId) = False) Then
                Tokuten = GetTotalTokuten(CRT.JidoId, prmSubjectCd)

                If (Tokuten <> -1) Then
                    Goukei += Tokuten
                    CNT += 1
                End If

                SL.Add(CRT.JidoId)
            End If
        Next

        If (CNT <> 0) Then
            TotalAvg = ComShare.clsUtil.ToHalfAdjust(Goukei / CNT, 0)
        Else
            TotalAvg = -1
        End If
    End Sub
#End Region

#Region "観点平均"
    Public Function GetKantenAverage(ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As JD_RESULT
        Dim LL As List(Of JD_CRT) = Nothing
        Dim CRT As JD_CRT = Nothing
        Dim Goukei As Integer = Nothing
        Dim CNT As Integer = Nothing
        Dim ResultDat As JD_RESULT = Nothing

        LL = FindList(String.Empty, prmSubjectCd)

        Goukei = 0
        CNT = 0

        For Each CRT In LL
            ' Kanten 99 records never count, even when prmKantenCd is 99.
            If (CRT.KantenCd = 99) Then
                Continue For
            End If

            ' prmKantenCd 99 widens the match to every other kanten. For example, scores of 70 in
            ' kanten 1 and 90 in kanten 2 average 80 for a request of 99, and 70 for a request of
            ' 1.
            If ((CRT.Ketsu <> 1) AndAlso (CRT.Tokuten <> -1) AndAlso ((CRT.KantenCd = prmKantenCd) OrElse (prmKantenCd = 99))) = True Then
                Goukei += CRT.Tokuten
                CNT += 1
            End If
        Next

        ResultDat = New JD_RESULT()

        If (CNT = 0) Then
            Return (ResultDat)
        End If

        ResultDat.Tokuten = ComShare.clsUtil.ToHalfAdjust(Goukei / CNT, 0)

        Return (ResultDat)
    End Function
#End Region

#Region "内部構造体定義"
    ''' <summary>
    ''' Search keys used by Find; -1 in the integer fields and an empty JidoId act as wildcards.
    ''' </summary>
    Private Structure FindStructure
        Public JidoId As String
        Public SubjectCd As Integer
        Public KantenCd As Integer
    End Structure
#End Region
End Class
