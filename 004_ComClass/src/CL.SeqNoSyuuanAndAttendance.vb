' Keeps a teacher's or class's weekly-plan and attendance data consistent. ExchangeAllSeqNo
' renumbers subject sequence numbers across the saved timetable, plan and hour-count lists.
' CopyClassSyuuan copies a class week (C_ lists) into the working lists (L_ lists) for the current
' child. The two transfer methods mark or restore days before or after a given date in the daily
' (L_JD_SYUSSEKI_D) or month-unit (L_JD_SYUSSEKI_BO) attendance lists. GetGakiValue and
' GetNenkanValue total attendance per term and per year. All methods read clsGlobal for the
' current teacher, class, child, grade and school year; only ExchangeAllSeqNo calls Save.
Option Strict Off
Option Explicit On

Imports TaldeLix.clsSys
Imports TaldeLix.Count
Imports TaldeLix.Config.TyuCnf
Imports ComClass.CL.TaisyouGakunen
Imports ComTangen.CL.Error
Imports ComTangen.CL.ErrorStr
Imports ComClass.CL.TangenAction
Imports ComTangen.CL
Imports ComClass.CL
Imports ComShare
Imports ComShare.GL

Partial Public Class CL

    ''' <summary>
    ''' SeqNoの更新
    ''' </summary>
    ''' <param name="DB"></param>
    Public Sub ExchangeAllSeqNo(ByVal DB As ComLib.DB.clsDB, ByVal dic As Dictionary(Of Integer, Integer))

        '担任の場合はクラス・児童単位の処理
        If clsGlobal.G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.担任) Then

            'クラス週案
            Dim ListKomas = New LIST_JD_JIKANWARI(DB, clsGlobal.G_TeacherId, LIST_JD_JIKANWARI.Enum週案種別.クラス単位, clsGlobal.G_ClassId)
            ' Homeroom teachers get class- and child-level lists. Only the first module's
            ' SubjectSeqNo is remapped through dic; numbers absent from dic stay as they are. For
            ' example, with dic {5→3}, 5 becomes 3 and 7 stays 7. The loop walks backward like the
            ' teacher-level loop below, though nothing is removed here.
            For i As Integer = ListKomas.LIST.Count - 1 To 0 Step -1
                Dim DATA As JD_JIKANWARI = ListKomas.LIST(i)
                If DATA.Modules IsNot Nothing AndAlso DATA.Modules.Count > 0 Then
                    Dim objWrk As JD_MSUBJECT = L_JD_MSUBJECT.FindData(DATA.Modules(0).SubjectSeqNo)
                    If dic.ContainsKey(DATA.Modules(0).SubjectSeqNo) Then DATA.Modules(0).SubjectSeqNo = dic(DATA.Modules(0).SubjectSeqNo)
                End If
            Next
            ' Each list is saved once after all of its entries are remapped; timetable lists take
            ' the teacher id on Save.
            ListKomas.Save(clsGlobal.G_TeacherId)

            '児童週案
            For Each cBASE As JD_BASE In L_JD_BASE.LIST
                ' One timetable list is loaded per child in L_JD_BASE, then remapped and saved
                ' independently of the others.
                Dim Lists = New LIST_JD_JIKANWARI(DB, clsGlobal.G_TeacherId, LIST_JD_JIKANWARI.Enum週案種別.児童単位, cBASE.JidoId)
                For i As Integer = Lists.LIST.Count - 1 To 0 Step -1
                    Dim DATA As JD_JIKANWARI = Lists.LIST(i)
                    If DATA.Modules IsNot Nothing AndAlso DATA.Modules.Count > 0 Then
                        Dim objWrk As JD_MSUBJECT = L_JD_MSUBJECT.FindData(DATA.Modules(0).SubjectSeqNo)
                        If dic.ContainsKey(DATA.Modules(0).SubjectSeqNo) Then DATA.Modules(0).SubjectSeqNo = dic(DATA.Modules(0).SubjectSeqNo)
                    End If
                Next
                Lists.Save(clsGlobal.G_TeacherId)
            Next

            'クラス習得
            Dim L_JD_SYUUAN As New LIST_JD_SYUUAN(DB, clsGlobal.G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.クラス単位, clsGlobal.G_ClassId)
            ' Plan entries can hold several modules, so every module is remapped, not just the
            ' first. Modules with SubjectSeqNo 0 or below are skipped.
            For i As Integer = L_JD_SYUUAN.LIST.Count - 1 To 0 Step -1
                For Each module1 As JD_MODULE In L_JD_SYUUAN.LIST(i).Modules
                    If module1.SubjectSeqNo > 0 Then
                        If dic.ContainsKey(module1.SubjectSeqNo) Then module1.SubjectSeqNo = dic(module1.SubjectSeqNo)
                    End If
                Next
            Next
            ' Plan and hour-count lists are saved without a teacher id argument, unlike the
            ' timetable lists.
            L_JD_SYUUAN.Save()

            '児童習得
            For Each cBASE As JD_BASE In L_JD_BASE.LIST
                ' The per-child plan lists follow the same rules as the class plan: all modules
                ' are remapped, and numbers not in dic or at or below 0 are untouched.
                Dim Lists = New LIST_JD_SYUUAN(DB, clsGlobal.G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.児童単位, cBASE.JidoId)
                For i As Integer = Lists.LIST.Count - 1 To 0 Step -1
                    For Each module1 As JD_MODULE In Lists.LIST(i).Modules
                        If module1.SubjectSeqNo > 0 Then
                            If dic.ContainsKey(module1.SubjectSeqNo) Then module1.SubjectSeqNo = dic(module1.SubjectSeqNo)
                        End If
                    Next
                Next
                Lists.Save()
            Next

            'クラス実時数
            Dim L_JD_JISUU As New LIST_JD_JISUU(DB, clsGlobal.G_TeacherId, LIST_JD_JISUU.Enum週案種別.クラス単位, clsGlobal.G_Nen, clsGlobal.G_ClassId)
            ' Hour-count records are loaded by grade (G_Nen) plus class id, and each holds a
            ' single SubjectSeqNo, so there is no module loop.
            For i As Integer = L_JD_JISUU.LIST.Count - 1 To 0 Step -1
                Dim data As JD_JISUU = L_JD_JISUU.LIST(i)
                If dic.ContainsKey(data.SubjectSeqNo) Then data.SubjectSeqNo = dic(data.SubjectSeqNo)
            Next
            L_JD_JISUU.Save()

            '児童実時数
            For Each cBASE As JD_BASE In L_JD_BASE.LIST
                ' The per-child hour counts use the grade and the child's JidoId, and each child's
                ' list is saved on its own.
                Dim Lists = New LIST_JD_JISUU(DB, clsGlobal.G_TeacherId, LIST_JD_JISUU.Enum週案種別.児童単位, clsGlobal.G_Nen, cBASE.JidoId)
                For i As Integer = Lists.LIST.Count - 1 To 0 Step -1
                    Dim data As JD_JISUU = Lists.LIST(i)
                    If dic.ContainsKey(data.SubjectSeqNo) Then data.SubjectSeqNo = dic(data.SubjectSeqNo)
                Next
                Lists.Save()
            Next

        Else
            ' Other teachers get teacher-level lists loaded with an empty target id, and only the
            ' timetable and plans are touched; hour counts are not.
            Dim ListKomas = New LIST_JD_JIKANWARI(DB, clsGlobal.G_TeacherId, LIST_JD_JIKANWARI.Enum週案種別.先生単位, String.Empty)
            For i As Integer = ListKomas.LIST.Count - 1 To 0 Step -1
                Dim DATA As JD_JIKANWARI = ListKomas.LIST(i)
                If DATA.Modules IsNot Nothing AndAlso DATA.Modules.Count > 0 Then
                    Dim objWrk As JD_MSUBJECT = L_JD_MSUBJECT.FindData(DATA.Modules(0).SubjectSeqNo)
                    ' Unlike the homeroom branch, a timetable entry whose first subject has no
                    ' mapping is removed, so the saved timetable keeps only subjects that survive
                    ' the renumbering. Entries with no modules are kept. Walking i downward keeps
                    ' RemoveAt from shifting entries not yet visited.
                    If dic.ContainsKey(DATA.Modules(0).SubjectSeqNo) = True Then
                        DATA.Modules(0).SubjectSeqNo = dic(DATA.Modules(0).SubjectSeqNo)
                    Else
                        ListKomas.LIST.RemoveAt(i)
                    End If
                End If
            Next
            ListKomas.Save(clsGlobal.G_TeacherId)

            ' In the teacher-level plans, modules without a mapping are kept unchanged rather than
            ' removed.
            Dim L_JD_SYUUAN As New LIST_JD_SYUUAN(DB, clsGlobal.G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.先生単位, String.Empty)
            For i As Integer = L_JD_SYUUAN.LIST.Count - 1 To 0 Step -1
                For Each module1 As JD_MODULE In L_JD_SYUUAN.LIST(i).Modules
                    If module1.SubjectSeqNo > 0 Then
                        If dic.ContainsKey(module1.SubjectSeqNo) Then module1.SubjectSeqNo = dic(module1.SubjectSeqNo)
                    End If
                Next
            Next
            L_JD_SYUUAN.Save()
        End If

    End Sub

    ''' <summary>
    ''' クラス週案をコピーする
    ''' </summary>
    ''' <param name="strMonday"></param>
    ''' <param name="strWeekF"></param>
    ''' <param name="strWeekT"></param>
    ''' <param name="prmYJ">予実区分</param>
    ''' <remarks></remarks>
    Public Sub CopyClassSyuuan(ByVal strMonday As String, ByVal strWeekF As String, ByVal strWeekT As String, ByVal prmYJ As Integer)

        '１週間の授業の削除
        For io As Integer = L_JD_SYUUAN_KOMA.Count - 1 To 0 Step -1
            ' The current child's lessons for this Monday and plan/actual kind are cleared first,
            ' so the copy replaces the week instead of adding duplicates. Rows of the other kind
            ' are left alone.
            Dim DATA As JD_SYUUAN_KOMA = L_JD_SYUUAN_KOMA.Item(io)
            If DATA.Monday = strMonday AndAlso DATA.YojitsuKbn = prmYJ Then
                L_JD_SYUUAN_KOMA.RemoveAt(io)
            End If
        Next
        For i As Integer = L_JD_SYUUAN.LIST.Count - 1 To 0 Step -1
            Dim DATA As JD_SYUUAN = L_JD_SYUUAN.LIST.Item(i)
            ' The week range check is inclusive at both ends, and only entries of the requested
            ' plan/actual kind are dropped.
            If DATA.datDate >= strWeekF AndAlso DATA.datDate <= strWeekT Then
                If DATA.YojitsuKbn = prmYJ Then L_JD_SYUUAN.LIST.RemoveAt(i)
            End If
        Next

        'クラス週案の授業をコピー
        For Each cHATI As JD_SYUUAN_KOMA In C_JD_SYUUAN_KOMA
            ' Only class lessons for the same Monday and kind are copied. The new row is stamped
            ' with the current teacher, class, child and school year, and only minutes, name and
            ' time come from the source row.
            If cHATI.Monday = strMonday AndAlso cHATI.YojitsuKbn = prmYJ Then
                Dim NEW_data As New JD_SYUUAN_KOMA
                NEW_data.TeacherId = clsGlobal.G_TeacherId
                NEW_data.ClassId = clsGlobal.G_ClassId
                NEW_data.JidoId = clsGlobal.G_JidoId
                NEW_data.Nendo = clsGlobal.G_Nendo
                NEW_data.Monday = strMonday
                NEW_data.YojitsuKbn = cHATI.YojitsuKbn
                NEW_data.Minutes = cHATI.Minutes
                NEW_data.Name = cHATI.Name
                NEW_data.Time = cHATI.Time
                L_JD_SYUUAN_KOMA.Add(NEW_data)
            End If
        Next

        'クラス週案の単元からコピー
        For Each cTANG As JD_SYUUAN In C_JD_SYUUAN.LIST
            If cTANG.datDate >= strWeekF AndAlso cTANG.datDate <= strWeekT Then
                If cTANG.YojitsuKbn = prmYJ Then
                    ' Copy takes every field from the class entry, and JidoId is then overwritten
                    ' so the copied plan belongs to the current child.
                    Dim NEW_DATA As JD_SYUUAN = cTANG.Copy
                    NEW_DATA.JidoId = clsGlobal.G_JidoId

                    L_JD_SYUUAN.LIST.Add(NEW_DATA)
                End If
            End If
        Next

        'コメントコピー
        Dim objSave As JD_SYUUAN_SAVE = L_JD_SYUUAN_SAVE.FindData(strMonday)
        ' The week's comment record is found by Monday in both lists. Its owner ids and both memos
        ' come from the class record, while the school year and kind come from the current context
        ' and prmYJ; SetData then stores the result.
        Dim cobjSave As JD_SYUUAN_SAVE = C_JD_SYUUAN_SAVE.FindData(strMonday)
        objSave.TeacherId = cobjSave.TeacherId
        objSave.Nendo = clsGlobal.G_Nendo
        objSave.ClassId = cobjSave.ClassId
        objSave.JidoId = cobjSave.JidoId
        objSave.Monday = strMonday
        objSave.YojitsuKbn = prmYJ
        objSave.YMemo = cobjSave.YMemo
        objSave.JMemo = cobjSave.JMemo

        L_JD_SYUUAN_SAVE.SetData(objSave)

        ' Daily memos inside the week are copied one per date.
        For Each cmemo As JD_SYUUAN_MEMO In C_JD_SYUUAN_MEMO.LIST
            If cmemo.Date >= strWeekF AndAlso cmemo.Date <= strWeekT Then
                Dim objData As JD_SYUUAN_MEMO = L_JD_SYUUAN_MEMO.FindData(cmemo.Date)
                ' A memo record with an empty TeacherId is treated as new: it is filled from the
                ' class memo and added to the list. Existing and new records then both get the
                ' class memo texts.
                If String.IsNullOrEmpty(objData.TeacherId) Then
                    '全くデータが無い
                    objData.TeacherId = cmemo.TeacherId
                    objData.Nendo = cmemo.Nendo
                    objData.Date = cmemo.Date
                    objData.JidoId = clsGlobal.G_JidoId
                    L_JD_SYUUAN_MEMO.LIST.Add(objData)
                End If

                objData.YMemo = cmemo.YMemo
                objData.JMemo = cmemo.JMemo
            End If
        Next

    End Sub

    ''' <summary>
    ''' 転入前日、転出後日を設定する
    ''' </summary>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmMonthVal"></param>
    ''' <param name="prmDay"></param>
    ''' <param name="blnAfter">true:指定日より後 false:指定日より前</param>
    ''' <remarks></remarks>
    Public Sub 転入前転出後の設定(ByVal prmJidoId As String, ByVal prmMonthVal As Integer, ByVal prmDay As Integer, ByVal blnAfter As Boolean)
        ' Month values run through the school year and are turned into calendar months by
        ' clsUtil.MonthValToMonth. A month value of 10 or more falls in the next calendar year.
        ' For example, with school year N, month values 1 to 9 use year N and 10 to 12 use year
        ' N+1.
        Dim nendo As Integer = clsGlobal.G_Nendo
        If blnAfter Then
            ' With blnAfter true, days are walked forward from prmDay of prmMonthVal up to the end
            ' of month value 12.
            For intMonthVal As Integer = prmMonthVal To 12
                Dim intMonth As Integer = clsUtil.MonthValToMonth(intMonthVal)

                Dim intStartDay As Integer = 1
                If intMonthVal >= 10 Then
                    nendo = clsGlobal.G_Nendo + 1
                Else
                    nendo = clsGlobal.G_Nendo
                End If
                ' Only the starting month begins at prmDay; every later month starts at day 1.
                If intMonthVal = prmMonthVal Then
                    intStartDay = prmDay

                End If

                ' Each month uses the daily records if any exist for it; otherwise the month-unit
                ' records are marked instead.
                Dim blnExist As Boolean = L_JD_SYUSSEKI_D.ExistData(intMonthVal)
                For intDay As Integer = intStartDay To System.DateTime.DaysInMonth(nendo, intMonth)
                    Dim datWrk As New DateTime(nendo, intMonth, intDay)

                    If blnExist Then
                        '休日除く、該当期間除く
                        If (TCN.GetKyujitsuFlgEx(datWrk.ToString("yyyyMMdd"))) Then Continue For
                        ' Holidays and days outside the configured period are skipped and left
                        ' unchanged.
                        If (TCN.L_TC_PERIOD_WEEK.Is期間外(datWrk.ToString("yyyyMMdd"))) Then Continue For

                        '1日単位
                        Dim objData As JD_SYUSSEKI_D = L_JD_SYUSSEKI_D.FindData(prmJidoId, -1, intMonthVal, intDay)
                        ' FindData hands back a record with an empty JidoId when none exists. That
                        ' record is filled in (term from TCN.GetGakiEx) and registered with
                        ' SetData before being marked.
                        If String.IsNullOrEmpty(objData.JidoId) Then
                            objData.JidoId = prmJidoId
                            objData.Gaki = TCN.GetGakiEx(datWrk.ToString("yyyyMMdd"))
                            objData.Month = intMonthVal
                            objData.Day = intDay
                            L_JD_SYUSSEKI_D.SetData(objData)
                        End If

                        ' Reaching a day that is already marked ends this month's day loop only;
                        ' the month loop still goes on to the next month.
                        If objData.TenNyuSyu = 1 Then Exit For

                        ' All attendance counts are zeroed, and the day is flagged TenNyuSyu 1
                        ' with BoValue "8". UpdFlg 1 flags the record as changed.
                        objData.Jnichi = 0
                        objData.Syuseki = 0
                        objData.Teishi = 0
                        objData.Kibiki = 0
                        objData.Byouki = 0
                        objData.YouSyuseki = 0
                        objData.Jiko = 0
                        objData.Chikoku = 0
                        objData.Soutai = 0
                        objData.TenNyuSyu = 1 '転入前日
                        objData.BoValue = "8"
                        objData.UpdFlg = 1

                    Else
                        '1月単位(未入力)
                        Dim objData As JD_SYUSSEKI_BO = L_JD_SYUSSEKI_BO.FindData(prmJidoId, intMonthVal, intDay)

                        ' Month-unit FindData can return Nothing, in which case a new record is
                        ' created and appended before being flagged.
                        If objData Is Nothing Then
                            objData = New JD_SYUSSEKI_BO
                            objData.JidoId = prmJidoId
                            objData.Month = intMonthVal
                            objData.Day = intDay
                            L_JD_SYUSSEKI_BO.LIST.Add(objData)
                        End If

                        objData.TenNyuSyu = 1 '転入前日
                    End If
                Next
            Next
        Else
            ' With blnAfter false, the walk runs backward from prmDay of prmMonthVal down to day 1
            ' of month value 1, using the same marking rules as the forward branch.
            For intMonthVal As Integer = prmMonthVal To 1 Step -1
                Dim intMonth As Integer = clsUtil.MonthValToMonth(intMonthVal)
                Dim intStartDay As Integer = System.DateTime.DaysInMonth(nendo, intMonth)

                If intMonthVal >= 10 Then
                    nendo = clsGlobal.G_Nendo + 1
                Else
                    nendo = clsGlobal.G_Nendo
                End If
                If intMonthVal = prmMonthVal Then
                    intStartDay = prmDay
                End If

                Dim blnExist As Boolean = L_JD_SYUSSEKI_D.ExistData(intMonthVal)
                ' Days are counted downward, so reaching an already-marked day stops further
                ' marking toward the start of that month only.
                For intDay As Integer = intStartDay To 1 Step -1
                    Dim datWrk As New DateTime(nendo, intMonth, intDay)

                    If blnExist Then
                        '休日除く、該当期間除く
                        If (TCN.GetKyujitsuFlgEx(datWrk.ToString("yyyyMMdd"))) Then Continue For
                        If (TCN.L_TC_PERIOD_WEEK.Is期間外(datWrk.ToString("yyyyMMdd"))) Then Continue For

                        '1日単位
                        Dim objData As JD_SYUSSEKI_D = L_JD_SYUSSEKI_D.FindData(prmJidoId, -1, intMonthVal, intDay)
                        If String.IsNullOrEmpty(objData.JidoId) Then
                            objData.JidoId = prmJidoId
                            objData.Gaki = TCN.GetGakiEx(datWrk.ToString("yyyyMMdd"))
                            objData.Month = intMonthVal
                            objData.Day = intDay
                            L_JD_SYUSSEKI_D.SetData(objData)
                        End If

                        ' As in the forward walk, an already-marked day ends just the current
                        ' month's day loop.
                        If objData.TenNyuSyu = 1 Then Exit For

                        objData.Jnichi = 0
                        objData.Syuseki = 0
                        objData.Teishi = 0
                        objData.Kibiki = 0
                        objData.Byouki = 0
                        objData.YouSyuseki = 0
                        objData.Jiko = 0
                        objData.Chikoku = 0
                        objData.Soutai = 0
                        objData.TenNyuSyu = 1 '転入前日
                        objData.BoValue = "8"
                        objData.UpdFlg = 1

                    Else
                        '1月単位(未入力)
                        Dim objData As JD_SYUSSEKI_BO = L_JD_SYUSSEKI_BO.FindData(prmJidoId, intMonthVal, intDay)

                        If objData Is Nothing Then
                            objData = New JD_SYUSSEKI_BO
                            objData.JidoId = prmJidoId
                            objData.Month = intMonthVal
                            objData.Day = intDay
                            L_JD_SYUSSEKI_BO.LIST.Add(objData)
                        End If

                        ' Month-unit records only carry the TenNyuSyu flag; they have no counts to
                        ' clear.
                        objData.TenNyuSyu = 1 '転入前日
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' 転入前日、転出後日を解除する
    ''' </summary>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmMonthVal"></param>
    ''' <param name="prmDay"></param>
    ''' <param name="blnAfter">true:指定日より後 false:指定日より前</param>
    ''' <remarks></remarks>
    Public Sub 転入前転出後の解除(ByVal prmJidoId As String, ByVal prmMonthVal As Integer, ByVal prmDay As Integer, ByVal blnAfter As Boolean)
        Dim nendo As Integer = clsGlobal.G_Nendo

        ' The clearing walk covers the same days, in the same directions, as 転入前転出後の設定.
        If blnAfter Then
            For intMonthVal As Integer = prmMonthVal To 12
                Dim intMonth As Integer = clsUtil.MonthValToMonth(intMonthVal)

                Dim intStartDay As Integer = 1
                If intMonthVal = prmMonthVal Then
                    intStartDay = prmDay
                End If

                If intMonthVal >= 10 Then
                    nendo = clsGlobal.G_Nendo + 1
                Else
                    nendo = clsGlobal.G_Nendo
                End If

                Dim blnExist As Boolean = L_JD_SYUSSEKI_D.ExistData(intMonthVal)
                For intDay As Integer = intStartDay To System.DateTime.DaysInMonth(nendo, intMonth)
                    Dim datWrk As New DateTime(nendo, intMonth, intDay)

                    If blnExist Then
                        '休日除く、該当期間除く
                        If (TCN.GetKyujitsuFlgEx(datWrk.ToString("yyyyMMdd"))) Then Continue For
                        If (TCN.L_TC_PERIOD_WEEK.Is期間外(datWrk.ToString("yyyyMMdd"))) Then Continue For

                        '1日単位
                        Dim objData As JD_SYUSSEKI_D = L_JD_SYUSSEKI_D.FindData(prmJidoId, -1, intMonthVal, intDay)
                        ' Any existing daily record not flagged TenNyuSyu 1 ends the whole method,
                        ' not just the month. Days cleared before that point stay cleared.
                        If (Not String.IsNullOrEmpty(objData.JidoId)) AndAlso objData.TenNyuSyu <> 1 Then
                            'データがすでにあって、更新する転入前日に設定されているわけではない場合、処理中断
                            Exit Sub
                        End If

                        '値の復元
                        objData.Jnichi = 1
                        ' An ordinary attended day is restored: Jnichi, Syuseki and YouSyuseki are
                        ' set to 1, the other counts to 0, TenNyuSyu to 0 and BoValue to "1".
                        objData.Syuseki = 1
                        objData.YouSyuseki = 1
                        objData.Teishi = 0
                        objData.Kibiki = 0
                        objData.Byouki = 0
                        objData.Jiko = 0
                        objData.Chikoku = 0
                        objData.Soutai = 0
                        objData.TenNyuSyu = 0
                        objData.BoValue = "1"
                        objData.UpdFlg = 1

                    Else
                        '1月単位(未入力)
                        Dim objData As JD_SYUSSEKI_BO = L_JD_SYUSSEKI_BO.FindData(prmJidoId, intMonthVal, intDay)
                        ' Month-unit records are only cleared when they exist; missing ones are
                        ' not created.
                        If objData IsNot Nothing Then
                            objData.TenNyuSyu = 0
                        End If
                    End If
                Next
            Next
        Else
            ' The backward clearing walk uses the same early-exit rule as the forward one.
            For intMonthVal As Integer = prmMonthVal To 1 Step -1
                Dim intMonth As Integer = clsUtil.MonthValToMonth(intMonthVal)

                Dim intStartDay As Integer = System.DateTime.DaysInMonth(nendo, intMonth)
                If intMonthVal = prmMonthVal Then
                    intStartDay = prmDay
                End If

                If intMonthVal >= 10 Then
                    nendo = clsGlobal.G_Nendo + 1
                Else
                    nendo = clsGlobal.G_Nendo
                End If

                Dim blnExist As Boolean = L_JD_SYUSSEKI_D.ExistData(intMonthVal)
                For intDay As Integer = intStartDay To 1 Step -1
                    Dim datWrk As New DateTime(nendo, intMonth, intDay)

                    If blnExist Then
                        '休日除く、該当期間除く
                        If (TCN.GetKyujitsuFlgEx(datWrk.ToString("yyyyMMdd"))) Then Continue For
                        If (TCN.L_TC_PERIOD_WEEK.Is期間外(datWrk.ToString("yyyyMMdd"))) Then Continue For

                        '1日単位
                        Dim objData As JD_SYUSSEKI_D = L_JD_SYUSSEKI_D.FindData(prmJidoId, -1, intMonthVal, intDay)
                        ' As in the forward branch, hitting an existing unflagged day stops all
                        ' further clearing.
                        If (Not String.IsNullOrEmpty(objData.JidoId)) AndAlso objData.TenNyuSyu <> 1 Then
                            'データがすでにあって、更新する転入前日に設定されているわけではない場合、処理中断
                            Exit Sub
                        End If

                        '値の復元
                        objData.Jnichi = 1
                        objData.Syuseki = 1
                        objData.YouSyuseki = 1
                        objData.Teishi = 0
                        objData.Kibiki = 0
                        objData.Byouki = 0
                        objData.Jiko = 0
                        objData.Chikoku = 0
                        objData.Soutai = 0
                        objData.TenNyuSyu = 0
                        objData.BoValue = "1"
                        objData.UpdFlg = 1

                    Else
                        '1月単位(未入力)
                        Dim objData As JD_SYUSSEKI_BO = L_JD_SYUSSEKI_BO.FindData(prmJidoId, intMonthVal, intDay)
                        If objData IsNot Nothing Then
                            objData.TenNyuSyu = 0
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' 学期の合計値を求める
    ''' </summary>
    ''' <param name="prmTC"></param>
    ''' <param name="strJidoId"></param>
    ''' <param name="intGaki"></param>
    ''' <returns></returns>
    Public Function GetGakiValue(ByVal prmTC As ComTeacher.TC, ByVal strJidoId As String, ByVal intGaki As Integer) As JD_SYUSSEKI_S
        GetGakiValue = Nothing

        ' The current teacher's settings for the current grade choose which attendance input
        ' method the totals are read from.
        Dim tcnFnc As ComTeacher.TC_FNC = prmTC.L_TC_FNC.FindData(clsGlobal.G_TeacherId, clsGlobal.G_Nen)

        ''出欠集計
        Select Case tcnFnc.Syuseki.ToString
            ' With bulk input, the stored term totals are returned directly. With month or day
            ' input, records are summed between the term's start and end bounds from D_TC_INFO. A
            ' term outside 1 to 3 selects nothing, and an unmatched input method also leaves the
            ' result Nothing.
            Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.出欠の記録入力方法.一括入力)
                GetGakiValue = L_JD_SYUSSEKI_S.FindData(strJidoId, intGaki)
            Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.出欠の記録入力方法.月単位入力)
                Select Case intGaki
                    Case 1
                        GetGakiValue = L_JD_SYUSSEKI_M.GakiValue(strJidoId, intGaki, prmTC.D_TC_INFO.F1, prmTC.D_TC_INFO.T1)
                    Case 2
                        GetGakiValue = L_JD_SYUSSEKI_M.GakiValue(strJidoId, intGaki, prmTC.D_TC_INFO.F2, prmTC.D_TC_INFO.T2)
                    Case 3
                        GetGakiValue = L_JD_SYUSSEKI_M.GakiValue(strJidoId, intGaki, prmTC.D_TC_INFO.F3, prmTC.D_TC_INFO.T3)
                End Select
            Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.出欠の記録入力方法.日単位入力), _
                 ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.出欠の記録入力方法.日単位記録入力のみ)
                Select Case intGaki
                    Case 1
                        GetGakiValue = L_JD_SYUSSEKI_D.GakiValue(strJidoId, intGaki, prmTC.D_TC_INFO.F1, prmTC.D_TC_INFO.T1)
                    Case 2
                        GetGakiValue = L_JD_SYUSSEKI_D.GakiValue(strJidoId, intGaki, prmTC.D_TC_INFO.F2, prmTC.D_TC_INFO.T2)
                    Case 3
                        GetGakiValue = L_JD_SYUSSEKI_D.GakiValue(strJidoId, intGaki, prmTC.D_TC_INFO.F3, prmTC.D_TC_INFO.T3)
                End Select
        End Select

        ' A missing result, a result with no JidoId, or one with no school days is replaced by an
        ' empty JD_SYUSSEKI_S, so callers never receive Nothing.
        If GetGakiValue Is Nothing Then
            Return New JD_SYUSSEKI_S
        End If

        If String.IsNullOrEmpty(GetGakiValue.JidoId) Then
            Return New JD_SYUSSEKI_S
        End If
        If GetGakiValue.Jnichi <= 0 Then
            Return New JD_SYUSSEKI_S
        End If
        ' Required attendance and attendance are recomputed from the counts rather than trusted as
        ' stored. For example, Jnichi 70, Teishi 1 and Kibiki 2 give YouSyuseki 67; then Byouki 3
        ' and Jiko 1 give Syuseki 63. Chikoku and Soutai do not take part.
        GetGakiValue.YouSyuseki = GetGakiValue.Jnichi - GetGakiValue.Teishi - GetGakiValue.Kibiki
        GetGakiValue.Syuseki = GetGakiValue.YouSyuseki - GetGakiValue.Byouki - GetGakiValue.Jiko
    End Function

    ''' <summary>
    ''' 年間の合計値
    ''' </summary>
    ''' <param name="prmTC"></param>
    ''' <param name="strJidoId"></param>
    ''' <returns></returns>
    Public Function GetNenkanValue(ByVal prmTC As ComTeacher.TC, ByVal strJidoId As String) As JD_SYUSSEKI_S
        GetNenkanValue = Nothing
        Dim objData1 As JD_SYUSSEKI_S = Nothing
        Dim objData2 As JD_SYUSSEKI_S = Nothing
        Dim objData3 As JD_SYUSSEKI_S = Nothing

        ' A three-term school combines terms 1 to 3; any other setting combines only terms 1 and
        ' 2.
        If prmTC.D_TC_INFO.Gakisei.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.三学期制) Then
            objData1 = GetGakiValue(prmTC, strJidoId, 1)
            objData2 = GetGakiValue(prmTC, strJidoId, 2)
            objData3 = GetGakiValue(prmTC, strJidoId, 3)

            ' The later terms are folded into the first term's object through Addionnal. Because
            ' GetGakiValue never returns Nothing, objData1 always exists here.
            objData1.Addionnal(objData2)
            objData1.Addionnal(objData3)

        Else
            objData1 = GetGakiValue(prmTC, strJidoId, 1)
            objData2 = GetGakiValue(prmTC, strJidoId, 2)
            objData1.Addionnal(objData2)
        End If

        ' The first term's object, with the other terms folded into it, is returned as the year's
        ' total.
        Return objData1
    End Function

End Class
