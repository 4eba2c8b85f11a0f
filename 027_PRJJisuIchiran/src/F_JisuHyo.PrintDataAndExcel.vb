' Prepares the hours summary for a range of entries in the lstNenClass list. GetPrintData turns
' each selected teacher, class or child entry into one wide DataTable row that holds up to 41
' subject slots, each with month, term and year figures. ProcExcel asks the user for an entry
' range and a file name, then passes them to MakeExcelFile. Both methods treat FromID and ToID as
' inclusive zero-based indices into the DataTable bound to lstNenClass. GetPrintData opens G_DB
' once for the whole range and reuses one CL instance, reloading its lists for each entry so that
' each entry's lookups see only that entry's data.
Imports ComClass
Imports ComDB.DBGlobal
Imports ComShare
Imports ComShare.CS
Imports ComTeacher

Partial Public Class F_JisuHyo

    Inherits ComControl.ComHimaFormB

#Region "                                  ＊＊＊ パラメータ ＊＊＊                                  "

#End Region

#Region "                                   ＊＊＊ データ取得 ＊＊＊          "

#Region "                                   ＊＊＊ データテーブル ＊＊＊          "
    ''' <summary>
    ''' Builds one output row for each list entry vCnt from FromID to ToID. For each entry it picks
    ''' the teacher kind and key, loads subject, hours and weekly-plan lists into L_CL, and derives
    ''' month, term and year aggregates from them. It then writes subjects into numbered slots,
    ''' followed by a grand total. printkbn does not affect the result.
    ''' </summary>
    Private Function GetPrintData(ByVal printkbn As Integer, ByVal FromID As Integer, ByVal ToID As Integer) As DataTable
        Dim dt As DataTable
        Dim i As Integer


        '取得
        Dim L_CL As ComClass.CL
        Dim drInfo As DataRow
        Dim vCnt As Integer
        Dim RetMjisu As ComClass.JD_SYUUAN_PRINT
        Dim RetGjisu As ComClass.JD_SYUUAN_PRINT
        Dim RetNjisu As ComClass.JD_SYUUAN_PRINT
        Dim P_Nen As Integer
        Dim P_ClassID As String
        Dim P_JidoId As String
        Dim P_TeacherID As String
        Dim oMSubject As ComClass.JD_MSUBJECT
        Dim intR時数計画 As Integer

        Dim L_JD_MSUBJECT As ComClass.LIST_JD_MSUBJECT
        Dim L_JD_JISUU As ComClass.LIST_JD_JISUU
        Dim L_JD_SYUUAN As ComClass.LIST_JD_SYUUAN
        Dim L_TC_PERIOD As ComTeacher.LIST_TC_PERIOD
        Dim TC_PERIOD As ComTeacher.TC_PERIOD
        Dim JD_SYUUANMON As ComClass.LIST_JD_SYUUAN_PRINT
        Dim JD_SYUUANGAKI As ComClass.LIST_JD_SYUUAN_PRINT
        Dim JD_SYUUANNEN As ComClass.LIST_JD_SYUUAN_PRINT

        dt = New DataTable
        ' All columns are strings. Figures are therefore stored already formatted, and progress
        ' values carry a trailing "%".
        dt.Columns.Add("Title", System.Type.GetType("System.String"))
        dt.Columns.Add("ClassName", System.Type.GetType("System.String"))
        dt.Columns.Add("OutputDate", System.Type.GetType("System.String"))

        '2010-04-16 修正
        dt.Columns.Add("Teacher", System.Type.GetType("System.String"))
        dt.Columns.Add("Nen", System.Type.GetType("System.String"))
        dt.Columns.Add("Kumi", System.Type.GetType("System.String"))


        ' Slots are numbered from 1 to 41. Each slot has a name, a parent-kamoku label, group
        ' size, group-start flag, four month, four term and four year figures, and a total-display
        ' flag. A row that needs more than 41 slots has no column to write to.
        For i = 1 To 41
            dt.Columns.Add("Subject" & i.ToString(), System.Type.GetType("System.String"))
            dt.Columns.Add("Kamoku" & i.ToString(), System.Type.GetType("System.String"))          '2010-04-19 修正
            dt.Columns.Add("SubCount" & i.ToString(), System.Type.GetType("System.String"))
            dt.Columns.Add("SubFlag" & i.ToString(), System.Type.GetType("System.String"))
            '月集計
            dt.Columns.Add("MHyouzyun" & i.ToString(), System.Type.GetType("System.String"))
            dt.Columns.Add("MZissi" & i.ToString(), System.Type.GetType("System.String"))
            dt.Columns.Add("MNokori" & i.ToString(), System.Type.GetType("System.String"))
            dt.Columns.Add("MSintyoku" & i.ToString(), System.Type.GetType("System.String"))
            '学期集計
            dt.Columns.Add("GHyouzyun" & i.ToString(), System.Type.GetType("System.String"))
            dt.Columns.Add("GZissi" & i.ToString(), System.Type.GetType("System.String"))
            dt.Columns.Add("GNokori" & i.ToString(), System.Type.GetType("System.String"))
            dt.Columns.Add("GSintyoku" & i.ToString(), System.Type.GetType("System.String"))
            '年間集計
            dt.Columns.Add("NHyouzyun" & i.ToString(), System.Type.GetType("System.String"))
            dt.Columns.Add("NZissi" & i.ToString(), System.Type.GetType("System.String"))
            dt.Columns.Add("NNokori" & i.ToString(), System.Type.GetType("System.String"))
            dt.Columns.Add("NSintyoku" & i.ToString(), System.Type.GetType("System.String"))

            dt.Columns.Add("bolKeihyoji" & i.ToString(), System.Type.GetType("System.String"))
        Next i
        dt.Columns.Add("ClassNm", System.Type.GetType("System.String"))
        dt.Columns.Add("SheetNm", System.Type.GetType("System.String"))     'シート名
        dt.Columns.Add("BKey", System.Type.GetType("System.String"))
        ' KamokuCount holds the number of the last slot used, which is the grand-total slot.
        dt.Columns.Add("KamokuCount", System.Type.GetType("System.String")) '科目数

        Try
            'データベースへ接続
            L_CL = New ComClass.CL

            ' One connection serves every entry in the range. The Finally block below closes it on
            ' both success and failure.
            G_DB.Connect()
            ' FromID and ToID are inclusive row indices into the bound table. For example, 0 to 2
            ' produces three output rows, in list order.
            For vCnt = FromID To ToID
                Dim workdt As DataTable = lstNenClass.DataSource
                ' P_Nen is an Integer, so the Nen value must convert to a number or this line
                ' throws.
                P_Nen = workdt.Rows(vCnt).Item("Nen").ToString()
                P_ClassID = workdt.Rows(vCnt).Item("ClassId").ToString()
                P_JidoId = workdt.Rows(vCnt).Item("JidoId").ToString()
                P_TeacherID = workdt.Rows(vCnt).Item("TeacherId").ToString()

                '2010-04-16 修正
                If workdt.Rows(vCnt).Item("TeacherKbn").ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.専科) Then
                    P_Nen = 0
                    P_ClassID = " "
                End If

                L_JD_MSUBJECT = Nothing
                L_JD_JISUU = Nothing
                L_JD_SYUUAN = Nothing

                ''教科マスタを取得（担任が１以下）
                If P_Nen = 0 Then
                    ' This branch runs for specialist entries and for any entry whose Nen is
                    ' already 0. The lists are keyed by teacher, and the weekly-plan list gets an
                    ' empty class key.
                    L_CL.L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, P_TeacherID, LIST_JD_MSUBJECT.Enum週案種別.専科, P_Nen, P_ClassID)
                    L_CL.L_JD_JISUU = New LIST_JD_JISUU(G_DB, P_TeacherID, LIST_JD_JISUU.Enum週案種別.専科, P_Nen, P_ClassID)
                    L_CL.L_JD_SYUUAN = New LIST_JD_SYUUAN(G_DB, P_TeacherID, LIST_JD_SYUUAN.Enum週案種別.専科, "")
                Else
                    ' Without a child ID, the hours and weekly-plan lists are class-wide and keyed
                    ' by class. With a child ID, they are per child and keyed by JidoId, while the
                    ' subject master is still loaded by grade and class.
                    If String.IsNullOrEmpty(P_JidoId) Then
                        L_CL.L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, P_TeacherID, LIST_JD_MSUBJECT.Enum週案種別.担任, P_Nen, P_ClassID)
                        L_CL.L_JD_JISUU = New LIST_JD_JISUU(G_DB, P_TeacherID, LIST_JD_JISUU.Enum週案種別.全学級で１つ, P_Nen, P_ClassID)
                        L_CL.L_JD_SYUUAN = New LIST_JD_SYUUAN(G_DB, P_TeacherID, LIST_JD_SYUUAN.Enum週案種別.全学級で１つ, P_ClassID)

                    Else
                        L_CL.L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, P_TeacherID, LIST_JD_MSUBJECT.Enum週案種別.担任, P_Nen, P_ClassID)
                        L_CL.L_JD_JISUU = New LIST_JD_JISUU(G_DB, P_TeacherID, LIST_JD_JISUU.Enum週案種別.児童毎, P_Nen, P_JidoId)
                        L_CL.L_JD_SYUUAN = New LIST_JD_SYUUAN(G_DB, P_TeacherID, LIST_JD_SYUUAN.Enum週案種別.児童毎, P_JidoId)
                    End If

                End If

                L_TC_PERIOD = New LIST_TC_PERIOD(G_DB, P_TeacherID)

                ' The teacher's period settings feed all three aggregations below.
                TC_PERIOD = L_TC_PERIOD.FindData()

                drInfo = dt.NewRow()
                ' The key joins the three IDs with no separator. For example, teacher "T1", class
                ' "C2" and no child give "T1C2".
                drInfo("BKey") = P_TeacherID & P_ClassID & P_JidoId

                ' The year is not padded, while the month and day are zero-padded to two digits.
                drInfo("OutputDate") = "出力日:" & String.Format("{0}/{1}/{2}", Now.Year, Now.Month.ToString.PadLeft(2, "0"c), Now.Day.ToString.PadLeft(2, "0"c))

                ' Homeroom entries show grade, class and teacher, and add the child name when
                ' JidoId is set. Other entries show only the teacher name. SheetNm starts with the
                ' 1-based list position, so entry 0 gives "1 ...".
                If workdt.Rows(vCnt).Item("TeacherKbn") = InputCharTypeExtend.ToID(clsCst.先生区分.担任) Then


                    If String.IsNullOrEmpty(P_JidoId) Then
                        drInfo("ClassNm") = workdt.Rows(vCnt).Item("Nen") & "年 " & workdt.Rows(vCnt).Item("Kumi") & "組 " & _
                                                                                workdt.Rows(vCnt).Item("TeacherNm")
                        drInfo("SheetNm") = (vCnt + 1).ToString + " " + workdt.Rows(vCnt).Item("Nen") & "年 " & workdt.Rows(vCnt).Item("Kumi") & "組 " & _
                                                                                workdt.Rows(vCnt).Item("TeacherNm")
                    Else
                        drInfo("ClassNm") = workdt.Rows(vCnt).Item("Nen") & "年 " & workdt.Rows(vCnt).Item("Kumi") & "組 " & _
                                                                workdt.Rows(vCnt).Item("TeacherNm") + "　児童名：" + workdt.Rows(vCnt).Item("JidoNm")
                        drInfo("SheetNm") = (vCnt + 1).ToString + " " + workdt.Rows(vCnt).Item("Nen") & "年 " & workdt.Rows(vCnt).Item("Kumi") & _
                                                                                "組 " + workdt.Rows(vCnt).Item("JidoNm")

                    End If

                Else
                    drInfo("ClassNm") = workdt.Rows(vCnt).Item("TeacherNm")
                    drInfo("SheetNm") = (vCnt + 1).ToString + " " + workdt.Rows(vCnt).Item("TeacherNm")
                End If
                drInfo("Teacher") = workdt.Rows(vCnt).Item("TeacherNm")
                drInfo("Nen") = workdt.Rows(vCnt).Item("Nen")
                drInfo("Kumi") = workdt.Rows(vCnt).Item("Kumi")
                ' These calls must come after the L_CL lists above are reloaded, because they read
                ' the current entry's lists through L_CL.
                JD_SYUUANMON = JisuuMonth(TC_PERIOD, L_CL)
                JD_SYUUANGAKI = JisuuGaki(TC_PERIOD, L_CL)
                JD_SYUUANNEN = JisuuNenkan(TC_PERIOD, L_CL)
                ' Slot numbering restarts at 1 for every output row.
                RetMjisu = Nothing
                RetGjisu = Nothing
                RetNjisu = Nothing
                i = 1

                ' A subject without sub-kamoku uses one slot. A subject with n sub-kamoku uses n+1
                ' slots: one per sub-kamoku, then a 合計 slot. For example, A with no subs plus B
                ' with two subs fills slots 1 to 4, and the grand total goes in slot 5.
                For Each oMSubject In L_CL.L_JD_MSUBJECT.LIST

                    ''集計行ではない場合
                    If oMSubject.GetSubKamokuCount = 0 Then


                        ' This is the plain-subject case, with no sub-kamoku. Kamoku stays empty,
                        ' and SubCount and SubFlag are "0".
                        drInfo("Subject" & i.ToString()) = oMSubject.SubjectNm
                        drInfo("Kamoku" & i.ToString()) = String.Empty


                        '2010-04-19 修正
                        drInfo("SubCount" & i.ToString()) = "0"
                        drInfo("SubFlag" & i.ToString()) = "0"

                        drInfo("bolKeihyoji" & i.ToString()) = oMSubject.KeiHyojiFlg.ToString()


                        ' Subjects not flagged as totals are looked up by their converted sequence
                        ' number. Flagged ones use the aggregate lookup keyed by SubjectSeqNo.
                        If oMSubject.KeiHyojiFlg <> 1 Then
                            ' Specialist entries skip the clsUtil conversion below and use the raw
                            ' SubjectSeqNo as the lookup key.
                            intR時数計画 = clsUtil.科目連番変換(oMSubject.SubjectCd, oMSubject.SubjectSeqNo, oMSubject.BaseFlg)
                            '2014/02/14 追加 ST
                            If workdt.Rows(vCnt).Item("TeacherKbn").ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.専科) Then
                                intR時数計画 = oMSubject.SubjectSeqNo

                            End If
                            '2014/02/14 追加 ED
                            RetMjisu = JD_SYUUANMON.FindData(intR時数計画)
                            RetGjisu = JD_SYUUANGAKI.FindData(intR時数計画)
                            RetNjisu = JD_SYUUANNEN.FindData(intR時数計画)
                        Else
                            RetMjisu = JD_SYUUANMON.FindSyukei(oMSubject.SubjectSeqNo)
                            RetGjisu = JD_SYUUANGAKI.FindSyukei(oMSubject.SubjectSeqNo)
                            RetNjisu = JD_SYUUANNEN.FindSyukei(oMSubject.SubjectSeqNo)
                        End If

                        '月区分
                        SetJisuu(drInfo, "MHyouzyun" & i.ToString(), RetMjisu.RHyojun)
                        ' Month slot columns take the R-prefixed fields, term columns the
                        ' G-prefixed fields, and year columns the N-prefixed fields. The same
                        ' mapping is repeated for every slot kind below.
                        SetJisuu(drInfo, "MZissi" & i.ToString(), RetMjisu.RRuikei)
                        SetJisuu(drInfo, "MNokori" & i.ToString(), RetMjisu.RZansu)
                        drInfo("MSintyoku" & i.ToString()) = SintyokuWaru(RetMjisu.RTasseiValue, True).ToString() & "%"


                        SetJisuu(drInfo, "GHyouzyun" & i.ToString(), RetGjisu.GHyojun)
                        SetJisuu(drInfo, "GZissi" & i.ToString(), RetGjisu.GRuikei)
                        SetJisuu(drInfo, "GNokori" & i.ToString(), RetGjisu.GZansu)
                        drInfo("GSintyoku" & i.ToString()) = SintyokuWaru(RetGjisu.GTasseiValue, True).ToString() & "%"

                        SetJisuu(drInfo, "NHyouzyun" & i.ToString(), RetNjisu.NHyojun)
                        SetJisuu(drInfo, "NZissi" & i.ToString(), RetNjisu.NRuikei)
                        SetJisuu(drInfo, "NNokori" & i.ToString(), RetNjisu.NZansu)
                        drInfo("NSintyoku" & i.ToString()) = SintyokuWaru(RetNjisu.NTasseiValue, True).ToString() & "%"

                        i = i + 1

                    Else
                        ' Each sub-kamoku gets its own slot. Its Kamoku column repeats the
                        ' sub-kamoku name.
                        For k As Integer = 0 To oMSubject.SubKamoku.Count - 1
                            Dim itemS As JD_MSUBJECT = oMSubject.SubKamoku(k)


                            drInfo("Subject" & i.ToString()) = itemS.SubjectNm
                            drInfo("Kamoku" & i.ToString()) = itemS.SubjectNm


                            '2010-04-19 修正
                            drInfo("SubCount" & i.ToString()) = (oMSubject.SubKamoku.Count + 1).ToString()
                            ' SubCount, set just above, counts the sub-kamoku plus the 合計 slot
                            ' that follows. Two sub-kamoku give "3" on all three slots.
                            drInfo("bolKeihyoji" & i.ToString()) = "0"

                            ' SubFlag "1" marks only the first slot of a parent's group, so the
                            ' group's start can be told apart from its other slots.
                            If k = 0 Then
                                drInfo("SubFlag" & i.ToString()) = "1"
                            Else
                                drInfo("SubFlag" & i.ToString()) = "0"
                            End If

                            ' Sub-kamoku always use the direct lookup, with no total-flag check.
                            ' They follow the same specialist rule of using the raw sequence
                            ' number.
                            intR時数計画 = clsUtil.科目連番変換(itemS.SubjectCd, itemS.SubjectSeqNo, itemS.BaseFlg)
                            '2014/02/14 追加 ST
                            If workdt.Rows(vCnt).Item("TeacherKbn").ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.専科) Then
                                intR時数計画 = itemS.SubjectSeqNo

                            End If
                            '2014/02/14 追加 ED
                            RetMjisu = JD_SYUUANMON.FindData(intR時数計画)
                            RetGjisu = JD_SYUUANGAKI.FindData(intR時数計画)
                            RetNjisu = JD_SYUUANNEN.FindData(intR時数計画)

                            '月区分
                            SetJisuu(drInfo, "MHyouzyun" & i.ToString(), RetMjisu.RHyojun)
                            SetJisuu(drInfo, "MZissi" & i.ToString(), RetMjisu.RRuikei)
                            SetJisuu(drInfo, "MNokori" & i.ToString(), RetMjisu.RZansu)
                            drInfo("MSintyoku" & i.ToString()) = SintyokuWaru(RetMjisu.RTasseiValue, True).ToString() & "%"


                            SetJisuu(drInfo, "GHyouzyun" & i.ToString(), RetGjisu.GHyojun)
                            SetJisuu(drInfo, "GZissi" & i.ToString(), RetGjisu.GRuikei)
                            SetJisuu(drInfo, "GNokori" & i.ToString(), RetGjisu.GZansu)
                            drInfo("GSintyoku" & i.ToString()) = SintyokuWaru(RetGjisu.GTasseiValue, True).ToString() & "%"

                            SetJisuu(drInfo, "NHyouzyun" & i.ToString(), RetNjisu.NHyojun)
                            SetJisuu(drInfo, "NZissi" & i.ToString(), RetNjisu.NRuikei)
                            SetJisuu(drInfo, "NNokori" & i.ToString(), RetNjisu.NZansu)
                            drInfo("NSintyoku" & i.ToString()) = SintyokuWaru(RetNjisu.NTasseiValue, True).ToString() & "%"

                            i = i + 1
                        Next k

                        '合計行・・・計行数分
                        drInfo("Subject" & i.ToString()) = "合計"
                        ' The 合計 slot stores the parent name in Kamoku. Its figures come from the
                        ' parent-level total keyed by the parent's SubjectSeqNo.
                        drInfo("Kamoku" & i.ToString()) = oMSubject.SubjectNm
                        '2010-04-19 修正
                        drInfo("SubCount" & i.ToString()) = (oMSubject.SubKamoku.Count + 1).ToString()
                        drInfo("SubFlag" & i.ToString()) = "0"
                        ' Group-total slots keep bolKeihyoji at "0". Only the grand-total slot
                        ' below is set to "1".
                        drInfo("bolKeihyoji" & i.ToString()) = "0"

                        RetMjisu = JD_SYUUANMON.FindKyokaGokei(oMSubject.SubjectSeqNo)
                        RetGjisu = JD_SYUUANGAKI.FindKyokaGokei(oMSubject.SubjectSeqNo)
                        RetNjisu = JD_SYUUANNEN.FindKyokaGokei(oMSubject.SubjectSeqNo)
                        '月区分
                        SetJisuu(drInfo, "MHyouzyun" & i.ToString(), RetMjisu.RHyojun)
                        SetJisuu(drInfo, "MZissi" & i.ToString(), RetMjisu.RRuikei)
                        SetJisuu(drInfo, "MNokori" & i.ToString(), RetMjisu.RZansu)
                        drInfo("MSintyoku" & i.ToString()) = SintyokuWaru(RetMjisu.RTasseiValue, True).ToString() & "%"

                        SetJisuu(drInfo, "GHyouzyun" & i.ToString(), RetGjisu.GHyojun)
                        SetJisuu(drInfo, "GZissi" & i.ToString(), RetGjisu.GRuikei)
                        SetJisuu(drInfo, "GNokori" & i.ToString(), RetGjisu.GZansu)
                        drInfo("GSintyoku" & i.ToString()) = SintyokuWaru(RetGjisu.GTasseiValue, True).ToString() & "%"

                        SetJisuu(drInfo, "NHyouzyun" & i.ToString(), RetNjisu.NHyojun)
                        SetJisuu(drInfo, "NZissi" & i.ToString(), RetNjisu.NRuikei)
                        SetJisuu(drInfo, "NNokori" & i.ToString(), RetNjisu.NZansu)
                        drInfo("NSintyoku" & i.ToString()) = SintyokuWaru(RetNjisu.NTasseiValue, True).ToString() & "%"


                        i = i + 1
                    End If
                Next

                '総合計
                drInfo("Subject" & i.ToString()) = "総計"
                ' The grand-total slot follows the last subject slot and takes its figures from
                ' FindAllTotal on each of the three aggregates.
                drInfo("Kamoku" & i.ToString()) = String.Empty
                '2010-04-19 修正
                drInfo("SubCount" & i.ToString()) = "0"
                drInfo("SubFlag" & i.ToString()) = "0"
                drInfo("bolKeihyoji" & i.ToString()) = "1"

                RetMjisu = JD_SYUUANMON.FindAllTotal()
                RetGjisu = JD_SYUUANGAKI.FindAllTotal()
                RetNjisu = JD_SYUUANNEN.FindAllTotal()
                '月区分
                SetJisuu(drInfo, "MHyouzyun" & i.ToString(), RetMjisu.RHyojun)
                SetJisuu(drInfo, "MZissi" & i.ToString(), RetMjisu.RRuikei)
                SetJisuu(drInfo, "MNokori" & i.ToString(), RetMjisu.RZansu)
                drInfo("MSintyoku" & i.ToString()) = SintyokuWaru(RetMjisu.RTasseiValue, True).ToString() & "%"


                SetJisuu(drInfo, "GHyouzyun" & i.ToString(), RetGjisu.GHyojun)
                SetJisuu(drInfo, "GZissi" & i.ToString(), RetGjisu.GRuikei)
                SetJisuu(drInfo, "GNokori" & i.ToString(), RetGjisu.GZansu)
                drInfo("GSintyoku" & i.ToString()) = SintyokuWaru(RetGjisu.GTasseiValue, True).ToString() & "%"

                SetJisuu(drInfo, "NHyouzyun" & i.ToString(), RetNjisu.NHyojun)
                SetJisuu(drInfo, "NZissi" & i.ToString(), RetNjisu.NRuikei)
                SetJisuu(drInfo, "NNokori" & i.ToString(), RetNjisu.NZansu)
                drInfo("NSintyoku" & i.ToString()) = SintyokuWaru(RetNjisu.NTasseiValue, True).ToString() & "%"

                ' After the grand total, i is the number of slots used. In the example above this
                ' is "5".
                drInfo("KamokuCount") = i.ToString()
                dt.Rows.Add(drInfo)

            Next

            Return dt

        Catch ex As Exception
            ' The exception is rethrown unchanged, and the Finally block still disconnects G_DB.
            Throw
        Finally
            G_DB.DisConnect(True)
        End Try

    End Function
#End Region


#Region "Excel出力"
    ''' <summary>
    ''' Lets the user choose an entry range and an output kind, builds a default file name from the
    ''' chosen entries, asks for a save path, and writes the workbook only when a path is returned.
    ''' </summary>
    Private Sub ProcExcel()
        Dim strSaveFileName As String
        Dim strFileName As String
        Dim PrintAction As Integer
        Dim FromID As Integer
        Dim ToID As Integer


        ' The dialog receives a copy of the bound table, not the table itself. The copy is
        ' disposed in Finally, which also runs when Cancel leaves through Exit Sub.
        Dim dt As DataTable = CType(lstNenClass.DataSource, DataTable).Copy()

        ' Gakisei always comes from the currently selected entry, read before the dialog opens,
        ' whatever range is chosen afterwards. A selection must exist.
        Dim Gakisei As String = dt.Rows(lstNenClass.SelectedIndex).Item("Gakisei").ToString()
        Try
            Using frm As New F_WHERE
                frm.dt1 = dt
                frm.PrintMode = False
                ' Cancel ends the method before any file name is built or any dialog for saving is
                ' shown.
                If frm.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                FromID = frm.FromID
                ToID = frm.ToID
                PrintAction = frm.SelectRptKbn

            End Using
        Catch ex As Exception
            Throw
        Finally
            dt.Dispose()
        End Try


        ' Kind 0 names the file after the selected entry. Any other kind joins the first and last
        ' entries of the range. For example, "A" and "B" give "A）～（B", which is then inserted into
        ' EXL_SAVE_FILE.
        If PrintAction = 0 Then
            strFileName = CType(lstNenClass.DataSource, DataTable).Rows(lstNenClass.SelectedIndex).Item("HyoujiNM3").ToString()
        Else
            strFileName = CType(lstNenClass.DataSource, DataTable).Rows(FromID).Item("HyoujiNM3").ToString() & "）～（" & CType(lstNenClass.DataSource, DataTable).Rows(ToID).Item("HyoujiNM3").ToString()
        End If

        strSaveFileName = String.Format(EXL_SAVE_FILE, strFileName)


        ' The suggested name and EXL_TMP_FILE go to the save dialog. An empty result means no file
        ' is written and no message is shown.
        strSaveFileName = clsUtil.ExcelSaveFileDialog(Me, EXL_TMP_FILE, strSaveFileName)


        If Not String.IsNullOrEmpty(strSaveFileName) Then

            ' The range, the kind and the Gakisei read earlier are passed on. The completion
            ' message appears only after MakeExcelFile returns.
            MakeExcelFile(strSaveFileName, PrintAction, FromID, ToID, Gakisei)
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.出力完了)

        End If

    End Sub


#End Region

#End Region


End Class
