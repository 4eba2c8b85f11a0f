''' <summary>
''' Holds the M_CLASS rows of the current G_Nendo as a list of CL_INFO, lets callers look up or
''' stage entries in memory, and then writes every staged entry back to the database. A constructor
''' fills LIST through SelectList, which maps the rows returned by SelectData. FindData and SetData
''' work on LIST only, and both pass their search key to Find through the shared _FindStructure
''' field. The first updateM_CLASS overload raises prmTC_INFO.ClassIdSbn above every numeric ClassId
''' suffix already in LIST, and only then sends each entry to delete, insert or update. This order
''' lets SbnClassId hand out ids that do not collide with ids already loaded. GetNen reads LIST to
''' give the distinct, sorted Nen values of entries not flagged for deletion.
''' </summary>
Public Class LIST_CL_INFO
    Public Property LIST As List(Of CL_INFO) = Nothing
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Search key shared by FindData, SetData and Find, because a FindAll predicate passed with
    ''' AddressOf takes no extra argument. Set it right before each FindAll, and do not let lookups
    ''' on one instance interleave.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing
    Private Structure FindStructure
        Dim ClassId As String
    End Structure

    ''' <summary>
    ''' With blnLoad True this loads every class of G_Nendo, whatever its TeacherId. With False it
    ''' starts from an empty list and touches no database.
    ''' </summary>
    Public Sub New(prmDB As ComLib.DB.clsDB, blnLoad As Boolean)
        _DB = prmDB
        If blnLoad Then
            Call SelectList(String.Empty, True)
        Else
            LIST = New List(Of CL_INFO)
        End If
    End Sub

    ''' <summary>
    ''' Loads the classes of G_Nendo that belong to prmTeacherId. An empty or Nothing id loads only
    ''' the rows whose TeacherId IS NULL, because prmAll is passed as False.
    ''' </summary>
    Public Sub New(prmDB As ComLib.DB.clsDB, prmTeacherId As String)
        Try
            _DB = prmDB
            Call SelectList(prmTeacherId, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList(prmTeacherId As String, prmAll As Boolean)
        Try
            ' LIST is replaced before the query runs, so a failing query leaves an empty list
            ' rather than stale rows.
            LIST = New List(Of CL_INFO)
            Using dt = SelectData(prmTeacherId, prmAll)
                For Each r As DataRow In dt.Rows
                    Dim DAT As New CL_INFO

                    DAT.ClassId = r("ClassId").ToString()
                    DAT.TeacherId = r("TeacherId").ToString()
                    ' Integer columns are read as strings and converted by gfncNullDefInt. String
                    ' columns use ToString, which turns a DBNull value into an empty string.
                    DAT.ClassKbn = ComShare.clsUtil.gfncNullDefInt(r("ClassKbn").ToString())
                    DAT.SubjectCd = ComShare.clsUtil.gfncNullDefInt(r("SubjectCd").ToString())
                    DAT.Nen = ComShare.clsUtil.gfncNullDefInt(r("Nen").ToString())
                    DAT.Kumi = r("Kumi").ToString()
                    DAT.ClassNo = ComShare.clsUtil.gfncNullDefInt(r("ClassNo").ToString())
                    DAT.NenkanHyojiFlg = ComShare.clsUtil.gfncNullDefInt(r("NenkanHyojiFlg").ToString())
                    DAT.Biko = r("Biko").ToString()
                    DAT.PassWord = r("PassWord").ToString()
                    DAT.PublicFlg = ComShare.clsUtil.gfncNullDefInt(r("PublicFlg").ToString())
                    DAT.PrintKumi = r("PrintKumi").ToString()
                    DAT.PrintKumiNm = r("PrintKumiNm").ToString()

                    LIST.Add(DAT)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData(prmTeacherId As String, prmAll As Boolean) As DataTable
        Try
            SelectData = Nothing
            Dim SQL As New System.Text.StringBuilder

            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      ClassId ")
            SQL.AppendLine("     ,TeacherId ")
            SQL.AppendLine("     ,ClassKbn ")
            SQL.AppendLine("     ,SubjectCd ")
            SQL.AppendLine("     ,Nen ")
            SQL.AppendLine("     ,Kumi ")
            SQL.AppendLine("     ,ClassNo ")
            SQL.AppendLine("     ,NenkanHyojiFlg ")
            SQL.AppendLine("     ,Biko ")
            SQL.AppendLine("     ,PassWord ")
            SQL.AppendLine("     ,PublicFlg ")
            SQL.AppendLine("     ,PrintKumi")
            SQL.AppendLine("     ,PrintKumiNm ")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     M_CLASS ")
            SQL.AppendLine(" WHERE ")
            ' The constant true condition lets every optional filter below start with AND,
            ' whichever branches are taken.
            SQL.AppendLine("     0 = 0 ")
            ' A teacher id wins over prmAll. With no id, prmAll True adds no teacher filter, and
            ' prmAll False restricts the query to rows without a teacher.
            If Not String.IsNullOrEmpty(prmTeacherId) Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(prmTeacherId))
            ElseIf Not prmAll Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     TeacherId IS NULL ")
            End If
            SQL.AppendLine(" AND ")
            ' Every load is limited to the year held in the global G_Nendo. Changing that global
            ' changes which rows any later load returns.
            SQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString()))
            ' This sort order is the order of LIST, so it also decides which entry FindData
            ' returns first when several match.
            SQL.AppendLine(" ORDER BY ")
            SQL.AppendLine("      Nen ")
            SQL.AppendLine("     ,ClassNo ")
            SQL.AppendLine("     ,ClassKbn ")
            SQL.AppendLine("     ,SubjectCd ")

            Return _DB.Fill(SQL.ToString())

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Never returns Nothing. An empty key or a key with no match yields a new, blank CL_INFO, so
    ''' callers must check its ClassId to tell a miss from a hit.
    ''' </summary>
    Public Function FindData(prmClassId As String) As CL_INFO
        Try
            If String.IsNullOrEmpty(prmClassId) Then
                Return New CL_INFO
            End If
            _FindStructure.ClassId = prmClassId
            Dim ret As List(Of CL_INFO) = LIST.FindAll(AddressOf Find)
            If ret.Count = 0 Then
                Return New CL_INFO
            End If
            ' Returns the first match in list order.
            Return ret(0)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function Find(x As CL_INFO) As Boolean
        Try
            ' An empty key makes every entry match. FindData and SetData both guard against empty
            ' keys before they search.
            If x.ClassId <> _FindStructure.ClassId AndAlso Not String.IsNullOrEmpty(_FindStructure.ClassId) Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Works only in memory. An entry without a ClassId is always appended, even when it repeats
    ''' another. An entry with a ClassId replaces the first entry holding the same id, or is
    ''' appended if none has it.
    ''' </summary>
    Public Sub SetData(prmDAT As CL_INFO)
        If String.IsNullOrEmpty(prmDAT.ClassId) Then
            LIST.Add(prmDAT)
            Exit Sub
        End If
        _FindStructure.ClassId = prmDAT.ClassId
        Dim ret As List(Of CL_INFO) = LIST.FindAll(AddressOf Find)
        If ret.Count = 0 Then
            LIST.Add(prmDAT)
            Exit Sub
        End If
        LIST(LIST.IndexOf(ret(0))) = prmDAT
    End Sub

    ''' <summary>
    ''' Persists the whole list. The first loop only raises the counter, and it must finish before
    ''' any insert so that new ids continue above the highest suffix. For example, ids T01C003 and
    ''' T01C010 with ClassIdSbn 5 raise it to 10, so the next generated id ends in 011.
    ''' </summary>
    Public Sub updateM_CLASS(prmTC_INFO As ComTeacher.TC_INFO)
        For Each DAT In LIST
            If Not String.IsNullOrEmpty(DAT.ClassId) Then
                ' CInt throws when the last three characters of a non-empty ClassId are not
                ' numeric, and the save stops before anything is written.
                Dim WK As Integer = CInt(Right(DAT.ClassId, 3))
                If WK > prmTC_INFO.ClassIdSbn Then
                    prmTC_INFO.ClassIdSbn = WK
                End If
            End If
        Next
        Try
            ' Items are handled one at a time. A failure partway through leaves the earlier items
            ' already written, unless the caller wraps the call in a transaction.
            For Each DAT In LIST
                updateM_CLASS(prmTC_INFO, DAT)
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' DelFlg 1 deletes the class and its dependent rows. Otherwise the database decides: no row
    ''' with this ClassId means insert, and an existing row means update. Deleted entries are not
    ''' removed from LIST.
    ''' </summary>
    Public Sub updateM_CLASS(prmTC_INFO As ComTeacher.TC_INFO, prmDAT As CL_INFO)
        Try
            If prmDAT.DelFlg = 1 Then
                DeleteData(prmDAT)
            ElseIf Not ExistData(prmDAT) Then
                InsertData(prmTC_INFO, prmDAT)
            Else
                UpdateData(prmDAT)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Checks by ClassId alone, with no Nendo filter, so a row of another year with the same id
    ''' counts as existing and leads to an update.
    ''' </summary>
    Private Function ExistData(prmDAT As CL_INFO) As Boolean
        Dim ret As Boolean = False
        Try
            Dim SQL As New System.Text.StringBuilder

            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      ClassId ")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     M_CLASS ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.ClassId))

            Using DT As DataTable = _DB.Fill(SQL.ToString())
                Return DT.Rows.Count > 0
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Sub InsertData(prmTC_INFO As ComTeacher.TC_INFO, prmDAT As CL_INFO)
        Try
            ' Generating the id here also writes it back into prmDAT. The seeded TC_YOTEI rows
            ' below and any caller holding the entry see the new id.
            If String.IsNullOrEmpty(prmDAT.ClassId) Then
                prmDAT.ClassId = SbnClassId(prmTC_INFO)
            End If

            Dim SQL As New System.Text.StringBuilder

            SQL.AppendLine(" INSERT INTO M_CLASS ( ")
            SQL.AppendLine("      ClassId ")
            SQL.AppendLine("     ,TeacherId ")
            SQL.AppendLine("     ,Nendo ")
            SQL.AppendLine("     ,ClassKbn ")
            SQL.AppendLine("     ,SubjectCd ")
            SQL.AppendLine("     ,Nen ")
            SQL.AppendLine("     ,Kumi ")
            SQL.AppendLine("     ,ClassNo ")
            SQL.AppendLine("     ,NenkanHyojiFlg ")
            SQL.AppendLine("     ,Biko ")
            SQL.AppendLine("     ,PassWord ")
            SQL.AppendLine("     ,PublicFlg ")
            SQL.AppendLine("     ,PrintKumi ")
            SQL.AppendLine("     ,PrintKumiNm ")
            SQL.AppendLine(" ) VALUES ( ")
            SQL.AppendLine("      " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.ClassId))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(prmDAT.TeacherId))
            ' Nendo is not stored in CL_INFO. It is always taken from G_Nendo at the time of
            ' saving.
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString()))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.ClassKbn.ToString()))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.SubjectCd.ToString()))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Nen.ToString()))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Kumi))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.ClassNo.ToString()))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.NenkanHyojiFlg.ToString()))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Biko))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(prmDAT.PassWord))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.PublicFlg.ToString()))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(prmDAT.PrintKumi))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(prmDAT.PrintKumiNm))
            SQL.AppendLine(" ) ")

            _DB.Execute(SQL.ToString(), True)

            ' Only classes whose ClassKbn equals the id of 教科 get the default holidays. Each entry
            ' in L_SY_DEFAULT_SAIJITSU becomes one TC_YOTEI for this teacher and class, with
            ' KyujitsuFlg 1 and AddFlg 1, and each is saved through updateM_YOTEI.
            If prmDAT.ClassKbn.ToString() = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.教科) Then
                '初期登録の休日を登録する
                For Each DAT In ComDB.DBGlobal.G_SY.L_SY_DEFAULT_SAIJITSU.LIST
                    Dim DATA As New ComTeacher.TC_YOTEI
                    DATA.TeacherId = prmDAT.TeacherId
                    DATA.ClassId = prmDAT.ClassId
                    DATA.Nendo = ComShare.GL.clsGlobal.G_Nendo
                    ' Dates are stored as eight-digit text. For example, a SaijitsuDate of the 3rd
                    ' of May in year 2000 becomes "20000503".
                    DATA.datDate = DAT.SaijitsuDate.ToString("yyyyMMdd")
                    DATA.Yotei = DAT.Yotei
                    DATA.KyujitsuFlg = 1
                    DATA.AddFlg = 1
                    DATA.updateM_YOTEI(_DB)
                Next
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub UpdateData(prmDAT As CL_INFO)
        Try
            Dim SQL As New System.Text.StringBuilder

            SQL.AppendLine(" UPDATE M_CLASS ")
            SQL.AppendLine(" SET ")
            SQL.AppendLine("      TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.TeacherId))
            ' An update also moves the row to the current G_Nendo, overwriting whatever year it
            ' had.
            SQL.AppendLine("     ,Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString()))
            SQL.AppendLine("     ,ClassKbn = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.ClassKbn.ToString()))
            SQL.AppendLine("     ,SubjectCd = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.SubjectCd.ToString()))
            SQL.AppendLine("     ,Nen = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Nen.ToString()))
            SQL.AppendLine("     ,Kumi = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Kumi))
            SQL.AppendLine("     ,ClassNo = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.ClassNo.ToString()))
            SQL.AppendLine("     ,NenkanHyojiFlg = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.NenkanHyojiFlg.ToString()))
            SQL.AppendLine("     ,Biko = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Biko))
            SQL.AppendLine("     ,PassWord = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.PassWord))
            SQL.AppendLine("     ,PublicFlg = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.PublicFlg.ToString()))
            SQL.AppendLine("     ,PrintKumi = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.PrintKumi))
            SQL.AppendLine("     ,PrintKumiNm = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.PrintKumiNm))
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.ClassId))

            _DB.Execute(SQL.ToString(), True)
        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Removes dependent rows before the M_CLASS row itself. Each pupil-related DELETE embeds the
    ''' D_JIDO_CLASS subquery and runs it again when it executes, so its reach depends on the
    ''' D_JIDO_CLASS rows still present at that moment.
    ''' </summary>
    Private Sub DeleteData(prmDAT As CL_INFO)
        Try

            Dim strSql As String
            Dim Jido_SQL As New System.Text.StringBuilder
            Jido_SQL.AppendLine("SELECT ")
            Jido_SQL.AppendLine("     JidoId")
            Jido_SQL.AppendLine("FROM ")
            Jido_SQL.AppendLine("     D_JIDO_CLASS")
            Jido_SQL.AppendLine("WHERE")
            Jido_SQL.AppendLine("     ClassIdJido = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.ClassId))

            '児童先生名簿
            For Each Table In ComShare.CS.clsCst.C_Tables_Jido
                strSql = String.Format("DELETE FROM {0} WHERE JidoId IN ({1})", Table, Jido_SQL.ToString)
                _DB.Execute(strSql, True)
            Next
            '通知表
            For Each Table In ComShare.CS.clsCst.C_Tables_Tuchi
                strSql = String.Format("DELETE FROM {0} WHERE JidoId IN ({1})", Table, Jido_SQL.ToString)
                _DB.Execute(strSql, True)
            Next
            'クラス 年間計画表
            For Each Table In ComShare.CS.clsCst.C_Tables_Syuuan
                ' In these tables, rows are matched by the logged-in G_TeacherId together with the
                ' class id, not by prmDAT.TeacherId. The listed tables are skipped.
                Select Case Table
                    Case "M_PERIOD", "M_PERIOD_WEEK"
                        '削除しない
                    Case "M_PLANS"
                        '削除しない
                    Case "D_KYOUKASHO_TANGEN"
                        '削除しない
                    Case "M_MSUBJECT_MASTER"
                        '削除しない
                    Case "M_SYUUAN_JUNKYO"
                        '削除しない
                    Case "M_BUNRUI_KOMOKU"
                        '削除しない
                    Case "M_YOTEI"
                        ' M_YOTEI rows are deleted only when G_TeacherKbn equals the id of
                        ' 先生区分.ALL. For any other teacher kind they stay.
                        If ComShare.GL.clsGlobal.G_TeacherKbn.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.ALL) Then
                            '削除しない
                        Else
                            _DB.Execute(String.Format("DELETE FROM {0} WHERE TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(ComShare.GL.clsGlobal.G_TeacherId) & " AND ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.ClassId), Table), True)
                        End If
                    Case Else
                        _DB.Execute(String.Format("DELETE FROM {0} WHERE TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(ComShare.GL.clsGlobal.G_TeacherId) & " AND ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.ClassId), Table), True)
                End Select
            Next

            For Each Table In ComShare.CS.clsCst.C_Tables_Class
                strSql = String.Format("DELETE FROM {0} WHERE ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.ClassId), Table)
                _DB.Execute(strSql, True)
            Next

            Dim SQL As New System.Text.StringBuilder
            SQL.AppendLine(" DELETE FROM M_CLASS ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.ClassId))

            _DB.Execute(SQL.ToString(), True)

            ' D_MIMAMORI is cleared only for the 先生区分.ALL teacher kind. It goes through
            ' ExecuteServer rather than Execute, and it runs after the other deletes.
            If ComShare.GL.clsGlobal.G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.ALL) Then
                'マネジメント削除
                SQL = New System.Text.StringBuilder
                SQL.AppendLine(" DELETE FROM D_MIMAMORI ")
                SQL.AppendLine(" WHERE ")
                SQL.AppendLine("     0 = 0 ")
                SQL.AppendLine(" AND ")
                ' This subquery again reads D_JIDO_CLASS, so it finds rows only if no earlier
                ' delete removed the class's entries from that table.
                SQL.AppendLine("     JidoId In (SELECT JidoId FROM D_JIDO_CLASS WHERE ClassIdJido = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.ClassId) & ")")
                _DB.ExecuteServer(SQL.ToString())
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Increments the shared counter on prmTC_INFO before building the id, so successive calls on
    ''' one TC_INFO never repeat a number. For example, TeacherId "T01" with ClassIdSbn 7 gives
    ''' "T01C008" and leaves the counter at 8. Numbers above 999 take four digits, and updateM_CLASS
    ''' reads back only the last three.
    ''' </summary>
    Private Function SbnClassId(prmTC_INFO As ComTeacher.TC_INFO) As String
        Try
            SbnClassId = String.Empty
            Dim DT As DataTable = Nothing
            prmTC_INFO.ClassIdSbn += 1
            SbnClassId = prmTC_INFO.TeacherId & "C" & prmTC_INFO.ClassIdSbn.ToString.PadLeft(3, "0"c)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Collects each distinct Nen once from entries whose DelFlg is not 1, then sorts the values in
    ''' ascending order with a pairwise exchange. For example, Nen values 3, 1, 3, 2 give 1, 2, 3,
    ''' and an empty list gives an empty result.
    ''' </summary>
    Public Function GetNen() As List(Of Integer)
        Dim NEN As New List(Of Integer)
        For Each DAT In LIST
            If DAT.DelFlg = 1 Then
                Continue For
            End If
            If Not NEN.Contains(DAT.Nen) Then
                NEN.Add(DAT.Nen)
            End If
        Next
        For I As Integer = 0 To NEN.Count - 1
            For J As Integer = I + 1 To NEN.Count - 1
                If NEN(I) > NEN(J) Then
                    Dim SWAP = NEN(I)
                    NEN(I) = NEN(J)
                    NEN(J) = SWAP
                End If
            Next
        Next
        Return NEN
    End Function

End Class
