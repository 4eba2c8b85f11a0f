' Recomputes attendance totals and copies timetable and subject data between this object's lists.
' SyusekiHanei runs SyusekiHaneiEx on this instance for one class. For a class-homeroom teacher
' with several normal classes in the grade, it also builds a CL for each other class, recomputes
' it and writes it in one transaction. CopyFromZenko replaces the subject, timetable and hour
' lists with whole-school rows of the current grade. CopyJikanwari copies slot and timetable rows
' between timetable-name numbers, picking the source list by schedule type. CheckSenkaKamoku
' inserts missing specialist-subject rows inside a transaction and then reloads this object.
Option Strict Off
Imports ComShare
Imports ComDB
Imports ComLib
Imports ComControl


Partial Public Class CL

    ''' <summary>
    ''' Totals for ClassId are only changed in this instance's lists here; the database writes in
    ''' this method cover only the teacher's other classes.
    ''' </summary>
    Public Sub SyusekiHanei(ByVal prmTC As ComTeacher.TC, _
                            ByVal HaneiMode As 出欠の記録反映, _
                            ByVal ClassId As String)

        SyusekiHaneiEx(prmTC, HaneiMode, ClassId)

        ' Only a teacher whose kind matches the class-homeroom ID gets the extra pass; every other
        ' kind stops after the recompute above.
        Select Case prmTC.D_TC_INFO.TeacherKbn.ToString()
            Case CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.クラス担任)
                ' Collects the classes where this teacher is homeroom of a normal class in grade
                ' GL.G_Nen.
                Dim LTC As List(Of ComTeacher.TC_CLASS) = prmTC.L_TC_CLASS.FindList(CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.クラス担任), _
                                                                         CS.InputCharTypeExtend.ToID(CS.clsCst.クラス区分.通常クラス), _
                                                                         GL.G_Nen)
                ' With zero or one entry nothing more is done, even if that single entry is not
                ' ClassId.
                If LTC.Count > 1 Then
                    G_DB.Connect()

                    Try
                        ' All other classes share one transaction, so a failure in any of them
                        ' rolls back every class's update and rethrows; the Finally disconnects in
                        ' both cases.
                        G_DB.BeginTransaction()
                        For Each TCW As ComTeacher.TC_CLASS In LTC
                            ' ClassId is skipped because this instance already recomputed it at
                            ' the start of the method.
                            If TCW.ClassId = ClassId Then Continue For
                            ' A separate CL loaded for that class under the attendance menu
                            ' supplies the lists that SyusekiHaneiEx works on.
                            Dim CLW As New CL(G_DB, G_SY, prmTC, Nothing, GL.G_TeacherId, TCW.ClassId, CS.clsCst.メニューNO.出欠)
                            CLW.SyusekiHaneiEx(prmTC, HaneiMode, TCW.ClassId)

                            ' Monthly rows are written before term rows, and both are written
                            ' whatever HaneiMode was.
                            CLW.L_JD_SYUSSEKI_M.updateD_SYUSSEKI_M()
                            CLW.L_JD_SYUSSEKI_S.updateD_SYUSSEKI_S()
                        Next
                        G_DB.Commit()
                    Catch ex As Exception
                        G_DB.RollBack()
                        Throw
                    Finally
                        G_DB.DisConnect(True)
                    End Try
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Works only on in-memory lists through SetData and persists nothing. A HaneiMode other than
    ''' the three cases does nothing.
    ''' </summary>
    Public Sub SyusekiHaneiEx(ByVal prmTC As ComTeacher.TC, _
                              ByVal HaneiMode As 出欠の記録反映, _
                              ByVal ClassId As String)
        Select Case HaneiMode
            Case 出欠の記録反映.学期に全体日数を反映
                '学期ごとの全体日数
                For Each SyGaki As TaldeLix.SY_GAKI In SY.L_SY_GAKI.FindList(TC.D_TC_INFO.Gakisei)
                    For Each BASE As JD_BASE In L_JD_BASE.FindList(ClassId)
                        'SyuseekiDataの月計を反映
                        Dim Jnichi As Integer = 0
                        Dim Teishi As Integer = 0
                        Dim Kibiki As Integer = 0
                        Dim Byouki As Integer = 0
                        Dim Jiko As Integer = 0
                        Dim Chikoku As Integer = 0
                        Dim Soutai As Integer = 0

                        ' The existing term row is reused, and every count is overwritten below,
                        ' so earlier values are discarded rather than added to.
                        Dim JD_SYUSSEKI_S As JD_SYUSSEKI_S = L_JD_SYUSSEKI_S.FindData(BASE.JidoId, SyGaki.Gaki)
                        '月の開始、終了を越えていない場合のみ計算
                        For Each JD_SYUSSEKI_M As JD_SYUSSEKI_M In L_JD_SYUSSEKI_M.FindList(BASE.JidoId, SyGaki.Gaki)
                            ' Only months that prmTC marks valid are summed. Example: monthly
                            ' Jnichi of 20, 18 and 22 with the third month not valid gives a term
                            ' Jnichi of 38.
                            If prmTC.SyuketsuMonthYuko(JD_SYUSSEKI_M.Month) Then
                                ' Each stored value passes through gfncZeroCnvInt before it is
                                ' added.
                                Jnichi += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_M.Jnichi)
                                Teishi += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_M.Teishi)
                                Kibiki += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_M.Kibiki)
                                Byouki += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_M.Byouki)
                                Jiko += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_M.Jiko)
                                Chikoku += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_M.Chikoku)
                                Soutai += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_M.Soutai)
                            End If
                        Next
                        ' The keys are reassigned so the row stored by SetData matches this
                        ' student and term.
                        JD_SYUSSEKI_S.JidoId = BASE.JidoId
                        JD_SYUSSEKI_S.Gaki = SyGaki.Gaki
                        '合計に設定
                        JD_SYUSSEKI_S.Jnichi = Jnichi
                        JD_SYUSSEKI_S.Teishi = Teishi
                        JD_SYUSSEKI_S.Kibiki = Kibiki
                        JD_SYUSSEKI_S.Byouki = Byouki
                        JD_SYUSSEKI_S.Jiko = Jiko
                        JD_SYUSSEKI_S.Chikoku = Chikoku
                        JD_SYUSSEKI_S.Soutai = Soutai

                        ' Stores the recomputed row back into the term list; the database write
                        ' happens in the caller.
                        L_JD_SYUSSEKI_S.SetData(JD_SYUSSEKI_S)
                    Next
                Next
            ' Same as the previous case, but the term totals come straight from the daily rows
            ' instead of the monthly rows.
            Case 出欠の記録反映.学期に日別合計を反映
                '学期ごとの全体日数
                For Each SyGaki As TaldeLix.SY_GAKI In SY.L_SY_GAKI.FindList(TC.D_TC_INFO.Gakisei)
                    For Each BASE As JD_BASE In L_JD_BASE.FindList(ClassId)
                        'SyuseekiDataの月計を反映
                        Dim Jnichi As Integer = 0
                        Dim Teishi As Integer = 0
                        Dim Kibiki As Integer = 0
                        Dim Byouki As Integer = 0
                        Dim Jiko As Integer = 0
                        Dim Chikoku As Integer = 0
                        Dim Soutai As Integer = 0

                        Dim JD_SYUSSEKI_S As JD_SYUSSEKI_S = L_JD_SYUSSEKI_S.FindData(BASE.JidoId, SyGaki.Gaki)
                        '月の開始、終了を越えていない場合のみ計算
                        For Each JD_SYUSSEKI_D As JD_SYUSSEKI_D In L_JD_SYUSSEKI_D.FindList(BASE.JidoId, SyGaki.Gaki)
                            If prmTC.SyuketsuMonthYuko(JD_SYUSSEKI_D.Month) Then
                                Jnichi += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_D.Jnichi)
                                Teishi += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_D.Teishi)
                                Kibiki += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_D.Kibiki)
                                Byouki += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_D.Byouki)
                                Jiko += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_D.Jiko)
                                Chikoku += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_D.Chikoku)
                                Soutai += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_D.Soutai)
                            End If
                        Next
                        JD_SYUSSEKI_S.JidoId = BASE.JidoId
                        JD_SYUSSEKI_S.Gaki = SyGaki.Gaki
                        '合計に設定
                        JD_SYUSSEKI_S.Jnichi = Jnichi
                        JD_SYUSSEKI_S.Teishi = Teishi
                        JD_SYUSSEKI_S.Kibiki = Kibiki
                        JD_SYUSSEKI_S.Byouki = Byouki
                        JD_SYUSSEKI_S.Jiko = Jiko
                        JD_SYUSSEKI_S.Chikoku = Chikoku
                        JD_SYUSSEKI_S.Soutai = Soutai

                        L_JD_SYUSSEKI_S.SetData(JD_SYUSSEKI_S)
                    Next
                Next
            ' Rebuilds one monthly row per month in the term's month range from the daily rows.
            Case 出欠の記録反映.学期月別合計を反映
                '学期ごとの全体日数
                For Each SyGaki As TaldeLix.SY_GAKI In SY.L_SY_GAKI.FindList(TC.D_TC_INFO.Gakisei)
                    ' A -1 stays in both variables when the term number matches none of the three
                    ' cases.
                    Dim fromMonth As Integer = -1
                    Dim toMonth As Integer = -1
                    Select Case SyGaki.Gaki
                        Case 1
                            '前期
                            If String.IsNullOrEmpty(ComShare.clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F1)) Then
                                fromMonth = 1
                            Else
                                fromMonth = CInt(ComShare.clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F1))
                            End If
                            If String.IsNullOrEmpty(ComShare.clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T1)) Then
                                toMonth = 4
                            Else
                                toMonth = CInt(ComShare.clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T1))
                            End If
                        ' The defaults for term 2 are months 5 to 9.
                        Case 2
                            '後期
                            If String.IsNullOrEmpty(ComShare.clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F2)) Then
                                fromMonth = 5
                            Else
                                fromMonth = CInt(ComShare.clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F2))
                            End If
                            If String.IsNullOrEmpty(ComShare.clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T2)) Then
                                toMonth = 9
                            Else
                                toMonth = CInt(ComShare.clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T2))
                            End If
                        ' The defaults for term 3 are months 10 to 12.
                        Case 3
                            '３期
                            If String.IsNullOrEmpty(ComShare.clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F3)) Then
                                fromMonth = 10
                            Else
                                fromMonth = CInt(ComShare.clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F3))
                            End If
                            If String.IsNullOrEmpty(ComShare.clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T3)) Then
                                toMonth = 12
                            Else
                                toMonth = CInt(ComShare.clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T3))
                            End If
                    End Select

                    For Each BASE As JD_BASE In L_JD_BASE.FindList(ClassId)
                        ' The range is inclusive. If fromMonth is greater than toMonth, no month
                        ' is processed for that student.
                        For wMonth As Integer = fromMonth To toMonth
                            'SyuseekiDataの月計を反映
                            Dim Jnichi As Integer = 0
                            Dim Teishi As Integer = 0
                            Dim Kibiki As Integer = 0
                            Dim Byouki As Integer = 0
                            Dim Jiko As Integer = 0
                            Dim Chikoku As Integer = 0
                            Dim Soutai As Integer = 0

                            ' The existing monthly row for this student, term and month is
                            ' overwritten with the new totals.
                            Dim JD_SYUSSEKI_M As JD_SYUSSEKI_M = L_JD_SYUSSEKI_M.FindData(BASE.JidoId, SyGaki.Gaki, wMonth)

                            ' Unlike the two term modes, this case applies no month-validity
                            ' check, so every daily row of the month is counted.
                            For Each JD_SYUSSEKI_D As JD_SYUSSEKI_D In L_JD_SYUSSEKI_D.FindList(BASE.JidoId, SyGaki.Gaki, wMonth)
                                Jnichi += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_D.Jnichi)
                                Teishi += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_D.Teishi)
                                Kibiki += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_D.Kibiki)
                                Byouki += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_D.Byouki)
                                Jiko += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_D.Jiko)
                                Chikoku += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_D.Chikoku)
                                Soutai += ComShare.clsUtil.gfncZeroCnvInt(JD_SYUSSEKI_D.Soutai)
                            Next
                            ' Term and month are set on the row as well, so the row stored below
                            ' matches the keys it was fetched with.
                            JD_SYUSSEKI_M.JidoId = BASE.JidoId
                            JD_SYUSSEKI_M.Gaki = SyGaki.Gaki
                            JD_SYUSSEKI_M.Month = wMonth
                            '合計に設定
                            JD_SYUSSEKI_M.Jnichi = Jnichi
                            JD_SYUSSEKI_M.Teishi = Teishi
                            JD_SYUSSEKI_M.Kibiki = Kibiki
                            JD_SYUSSEKI_M.Byouki = Byouki
                            JD_SYUSSEKI_M.Jiko = Jiko
                            JD_SYUSSEKI_M.Chikoku = Chikoku
                            JD_SYUSSEKI_M.Soutai = Soutai

                            ' Stores the rebuilt month back into the monthly list, which
                            ' SyusekiHanei later writes per class.
                            L_JD_SYUSSEKI_M.SetData(JD_SYUSSEKI_M)
                        Next
                    Next
                Next
        End Select

    End Sub


    '***********************************************************************
    '***　概要　年間予定へコピー
    '***　備考　全校の時間割名称を弄らない場合
    '***********************************************************************
    Public Sub CopyFromZenko(ByVal prmDB As ComLib.DB.clsDB)

        ' Loads the whole-school rows under the "ZENKO" key for each of the five kinds of data.
        Dim ZENKO_JD_MSUBJECT As New LIST_JD_MSUBJECT(prmDB, "ZENKO", LIST_JD_MSUBJECT.Enum週案種別.全校, 0, String.Empty)
        Dim ZENKO_JD_JIKANWARI As New LIST_JD_JIKANWARI(prmDB, "ZENKO", LIST_JD_JIKANWARI.Enum週案種別.全校, String.Empty)
        Dim ZENKO_JD_JIKANWARI_NAME As New LIST_JD_JIKANWARI_NAME(prmDB, "ZENKO", LIST_JD_JIKANWARI_NAME.Enum週案種別.全校, String.Empty)
        Dim ZENKO_JD_JIKANWARI_KOMA As New LIST_JD_JIKANWARI_KOMA(prmDB, "ZENKO", LIST_JD_JIKANWARI_KOMA.Enum週案種別.全校, String.Empty)
        Dim ZENKO_JD_JISUU As New LIST_JD_JISUU(prmDB, "ZENKO", LIST_JD_JISUU.Enum週案種別.全校, 0, String.Empty)

        ' The current lists are emptied first, so afterwards they hold only the copied rows, with
        ' no merge of earlier entries.
        L_JD_MSUBJECT.LIST.Clear()
        L_JD_JIKANWARI.LIST.Clear()
        ' The name and slot lists are cleared and added to directly, while the other three go
        ' through their LIST member.
        L_JD_JIKANWARI_NAME.Clear()
        L_JD_JIKANWARI_KOMA.Clear()
        L_JD_JISUU.LIST.Clear()

        For Each DA As JD_MSUBJECT In ZENKO_JD_MSUBJECT.LIST
            ' Only rows of grade GL.G_Nen are taken, and their teacher, year and class are reset
            ' to the current global values before they are added.
            If DA.Nen = GL.G_Nen Then
                DA.TeacherId = GL.G_TeacherId
                DA.Nendo = GL.G_Nendo
                DA.ClassId = GL.G_ClassId
                L_JD_MSUBJECT.LIST.Add(DA)
            End If
        Next
        For Each DA As JD_JIKANWARI In ZENKO_JD_JIKANWARI.LIST
            If DA.Nen = GL.G_Nen Then
                DA.TeacherId = GL.G_TeacherId
                DA.Nendo = GL.G_Nendo
                DA.ClassId = GL.G_ClassId
                L_JD_JIKANWARI.LIST.Add(DA)
            End If
        Next

        ' The name and slot lists are enumerated directly rather than through a LIST member.
        For Each DA As JD_JIKANWARI_NAME In ZENKO_JD_JIKANWARI_NAME
            If DA.Nen = GL.G_Nen Then
                DA.TeacherId = GL.G_TeacherId
                DA.Nendo = GL.G_Nendo
                DA.ClassId = GL.G_ClassId
                L_JD_JIKANWARI_NAME.Add(DA)
            End If
        Next
        For Each DA As JD_JIKANWARI_KOMA In ZENKO_JD_JIKANWARI_KOMA
            If DA.Nen = GL.G_Nen Then
                DA.TeacherId = GL.G_TeacherId
                DA.Nendo = GL.G_Nendo
                DA.ClassId = GL.G_ClassId
                L_JD_JIKANWARI_KOMA.Add(DA)
            End If
        Next
        For Each DA As JD_JISUU In ZENKO_JD_JISUU.LIST
            If DA.Nen = GL.G_Nen Then
                DA.TeacherId = GL.G_TeacherId
                DA.Nendo = GL.G_Nendo
                DA.ClassId = GL.G_ClassId
                L_JD_JISUU.LIST.Add(DA)
            End If
        Next

    End Sub

    '********************************************************************************
    '*　機能　時間割のコピー
    '*　引数　SRC　:SourceId
    '*　　　　DST　:DestinationId、DST=Nothingの場合、SRCからコピー、DST<>Nothingの時、DSTを更新
    '*　　　　prmNen:コピー対象年
    '*　　　　BlnALL:時間割名称コピーの時、すべての時間割もコピーする場合 true
    '*　戻値　DST
    '*　備考　時間割名称で時間割種別が「クラス単位」以下で
    '*　　　　コマ名欄、コマが新規作成の場合は「全校」
    '********************************************************************************
    Public Function CopyJikanwari(ByVal SRC As JD_JIKANWARI_NAME, _
                                  ByVal DST As JD_JIKANWARI_NAME, _
                                  ByVal prmNen As Integer, _
                                  ByVal blnAll As Boolean) As JD_JIKANWARI_NAME
        ' When no destination is given, a new name is created with this list's schedule type and
        ' SRC's name, grade and range. It gets a RenNo from GetMaxRenNo for SRC's grade and is
        ' added before the rows are copied.
        If DST Is Nothing Then
            DST = New JD_JIKANWARI_NAME()
            DST.SyuuanType = L_JD_JIKANWARI_NAME._SyuuanType
            DST.Name = SRC.Name
            DST.Nen = SRC.Nen
            DST.RenNo = L_JD_JIKANWARI_NAME.GetMaxRenNo(SRC.Nen)
            DST.RangeF = SRC.RangeF
            DST.RangeT = SRC.RangeT
            L_JD_JIKANWARI_NAME.Add(DST)
        End If
        ' Whole-school and teacher-level lists copy slots within their own list. A class-level
        ' list copies from Z_JD_JIKANWARI_KOMA when SRC is whole-school, and a child-level list
        ' copies from C_JD_JIKANWARI_KOMA when SRC is class-level. Example: a class-level list
        ' with a whole-school SRC of RenNo 3 and a new DST of RenNo 5 copies Z_ rows under RenNo 3
        ' into L_ as RenNo 5.
        If Me.L_JD_JIKANWARI_NAME._SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.全校 Then
            L_JD_JIKANWARI_KOMA.Copy(prmNen, Me.L_JD_JIKANWARI_KOMA, SRC.RenNo, DST.RenNo)
        ElseIf L_JD_JIKANWARI_NAME._SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.先生単位 Then
            L_JD_JIKANWARI_KOMA.Copy(prmNen, Me.L_JD_JIKANWARI_KOMA, SRC.RenNo, DST.RenNo)
        ElseIf L_JD_JIKANWARI_NAME._SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.クラス単位 Then
            If SRC.SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.全校 Then
                L_JD_JIKANWARI_KOMA.Copy(prmNen, Me.Z_JD_JIKANWARI_KOMA, SRC.RenNo, DST.RenNo)
            Else
                L_JD_JIKANWARI_KOMA.Copy(prmNen, Me.L_JD_JIKANWARI_KOMA, SRC.RenNo, DST.RenNo)
            End If
        ElseIf L_JD_JIKANWARI_NAME._SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.児童単位 Then
            If SRC.SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.クラス単位 Then
                L_JD_JIKANWARI_KOMA.Copy(prmNen, Me.C_JD_JIKANWARI_KOMA, SRC.RenNo, DST.RenNo)
            Else
                L_JD_JIKANWARI_KOMA.Copy(prmNen, Me.L_JD_JIKANWARI_KOMA, SRC.RenNo, DST.RenNo)
            End If
        End If

        ' The timetable rows themselves are copied only when blnAll is set, using the same choice
        ' of source list as the slots.
        If blnAll Then
            If Me.L_JD_JIKANWARI_NAME._SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.全校 Then
                L_JD_JIKANWARI.Copy(prmNen, Me.L_JD_JIKANWARI, SRC.RenNo, DST.RenNo)
            ElseIf L_JD_JIKANWARI_NAME._SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.先生単位 Then
                L_JD_JIKANWARI.Copy(prmNen, Me.L_JD_JIKANWARI, SRC.RenNo, DST.RenNo)
            ElseIf L_JD_JIKANWARI_NAME._SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.クラス単位 Then
                If SRC.SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.全校 Then
                    L_JD_JIKANWARI.Copy(prmNen, Me.Z_JD_JIKANWARI, SRC.RenNo, DST.RenNo)
                Else
                    L_JD_JIKANWARI.Copy(prmNen, Me.L_JD_JIKANWARI, SRC.RenNo, DST.RenNo)
                End If
            ElseIf L_JD_JIKANWARI_NAME._SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.児童単位 Then
                If SRC.SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.クラス単位 Then
                    L_JD_JIKANWARI.Copy(prmNen, Me.C_JD_JIKANWARI, SRC.RenNo, DST.RenNo)
                Else
                    L_JD_JIKANWARI.Copy(prmNen, Me.L_JD_JIKANWARI, SRC.RenNo, DST.RenNo)
                End If
            End If
        End If
        ' Returns either the new name or the DST that was passed in, so callers get the
        ' destination's RenNo either way.
        Return DST
    End Function

    ''' <summary>
    ''' For each specialist subject of prmTC and each of its classes matching the specialist-teacher
    ''' and combined-upper kinds in that subject's grade, a subject row is added if none exists.
    ''' Returns True when at least one row was inserted.
    ''' </summary>
    Public Function CheckSenkaKamoku(ByVal prmTC As ComTeacher.TC, _
                                     ByVal prmGakisei As Integer) As Boolean

        Dim ret As Boolean = False
        G_DB.Connect()
        Try
            Dim ADDSeq As Integer
            Try
                ' The next sequence number is read once, before the transaction, and raised after
                ' each insert. Example: a current maximum of 12 gives the new rows 13, 14 and so
                ' on.
                ADDSeq = L_JD_MSUBJECT.GetMaxSeqNo(0) + 1
                G_DB.BeginTransaction()
                For Each TC_SENKA As ComTeacher.TC_SENKA In prmTC.L_TC_SENKA.LIST
                    For Each TC_CLASS As ComTeacher.TC_CLASS In prmTC.L_TC_CLASS.FindList(CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.専科担任), _
                                                                 CS.InputCharTypeExtend.ToID(CS.clsCst.クラス区分.複式上), _
                                                                 TC_SENKA.Nen)
                        'クラスにListOKの科目があるか調べる
                        Dim BlnFind As Boolean = False
                        For Each DA As JD_MSUBJECT In L_JD_MSUBJECT.LIST
                            ' Rows with KeiHyojiFlg = 1 are ignored, so they never count as an
                            ' existing match.
                            If DA.KeiHyojiFlg = 1 Then Continue For
                            ' A row matches when the subject code, specialist grade and kumi all
                            ' agree.
                            If DA.SubjectCd = TC_SENKA.SubjectCd AndAlso DA.SenkaNen = TC_SENKA.Nen AndAlso DA.Kumi = TC_CLASS.Kumi Then
                                BlnFind = True
                                Exit For
                            End If
                        Next

                        If BlnFind = False Then
                            Dim JD_MSUBJECT As JD_MSUBJECT
                            Dim SY_KAMOKU As TaldeLix.SY_KAMOKU
                            SY_KAMOKU = G_SY.L_SY_KAMOKU.FindData(TC_SENKA.SubjectCd)
                            JD_MSUBJECT = New JD_MSUBJECT
                            JD_MSUBJECT.ClassId = " "
                            JD_MSUBJECT.SubjectSeqNo = ADDSeq
                            JD_MSUBJECT.Nen = 0
                            JD_MSUBJECT.SubjectCd = TC_SENKA.SubjectCd
                            ' The display and print names join grade, "-", kumi and the first
                            ' character of the master subject name. Example: grade 5, kumi "2" and
                            ' a master name starting with X give "5-2X".
                            JD_MSUBJECT.SubjectNm = TC_SENKA.Nen.ToString() + "-" + TC_CLASS.Kumi + SY_KAMOKU.SubjectNm.Substring(0, 1)
                            JD_MSUBJECT.PrintSubNm = TC_SENKA.Nen.ToString() + "-" + TC_CLASS.Kumi + SY_KAMOKU.SubjectNm.Substring(0, 1)
                            JD_MSUBJECT.ChangeFlg = 0
                            ' Sort takes the same value as the sequence number given to the new
                            ' row.
                            JD_MSUBJECT.Sort = ADDSeq
                            JD_MSUBJECT.SenkaNen = TC_SENKA.Nen
                            JD_MSUBJECT.KeiHyojiFlg = 0
                            JD_MSUBJECT.KeiKbn = String.Empty
                            JD_MSUBJECT.Kumi = TC_CLASS.Kumi
                            JD_MSUBJECT.ParentSeqNo = 0
                            L_JD_MSUBJECT.Insert(JD_MSUBJECT, GL.G_TeacherId)

                            ' Default hour entries are created for each new sequence number; they
                            ' are saved together once both loops finish.
                            L_JD_JISUU.DefaultSettingEx(TC_SENKA.Nen, prmGakisei, TC_SENKA.SubjectCd, ADDSeq, String.Empty)
                            ADDSeq += 1

                            ret = True
                        End If
                    Next
                Next
                ' Hours are saved inside the same transaction as the subject inserts, so a failure
                ' undoes both.
                L_JD_JISUU.Save()

                G_DB.Commit()

                ' The reload after the commit refreshes every list from the database for this
                ' instance's teacher, class and menu, so the in-memory state includes the new
                ' rows.
                Me.LoadData(GL.G_TeacherId, _ClassId, _MenuNo)

                ' The Return sits inside Try, and the outer Finally still disconnects afterwards.
                Return ret
            Catch ex As Exception
                ' On failure the transaction is rolled back and the exception rethrown without a
                ' reload, so the lists may still hold rows inserted during the failed attempt.
                G_DB.RollBack()
                Throw
            End Try
        Finally
            G_DB.DisConnect(True)
        End Try

    End Function

End Class
