' Part of the F_CLASS form: it turns the form's grade checkboxes, grade combo, group text box and
' spread grid into teacher, class and subject records, and lays out the panels and grid cells for
' the current teacher kind. ProcExecute runs the input check and an optional confirmation before
' any write. It then takes one of two branches, single-class registration or the per-grade grid
' walk, and both call SetTC_SAIYOKANTEN for each subject they handle. The Control* routines set
' grid column visibility and cell locking. ProcExecute reads the same visibility and locking
' later, so a hidden grade column means that grade's classes are saved as logically deleted.
' Shared state includes D_TC_INFO, _UpdMode, FpSpread1_Sheet1 and the C_TC and L_CL_INFO lists.
Option Explicit On


Imports System.Collections.Generic

Imports ComVb = ComLib.MCLib.MCLib
Imports ComConst = ComLib.MCLib.MCLib.Consts
Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.GL.clsGlobal
Imports ComShare.MS.clsMsg
Imports ComShare.MS.clsMsg.メッセージID

Imports ComClass
Imports ComClass.CL_INFO
Imports ComTeacher
Imports ComTeacher.TC_SYOSETSU_GAKUTORE
Imports ComTeacher.TC_SINDAN_BUNMATSU
Imports ComTeacher.TC_SAIYOKANTEN
Imports ComTeacher.TC_SENKA
Imports ComTeacher.TC_FNC
Imports ComTeacher.TC_CLASS

Imports ComTangen

Imports ComDB.DBGlobal
Imports TaldeLix
Imports TaldeLix.SY
Imports ComControl.ComClassicComboBox

''' <summary>クラス登録一覧画面クラス</summary>
Partial Public Class F_CLASS
    Inherits ComControl.ComHimaSubFormA

#Region "処理"

    ''' <summary>
    ''' [機能]  各処理の実行直前に行う処理。
    ''' </summary>
    ''' <returns>Boolean  TRUE:正常終了 False:エラー終了</returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Function ProcExecute() As Boolean

        '入力チェック
        If checkInputExecute() = False Then Return False


        '修正の場合
        If _UpdMode = True Then
            ' In update mode, each of the six grades and each class row is scanned. A row counts
            ' if it is checked or already has a class ID. The flag is raised when such a row is
            ' unchecked or its grade column is hidden, meaning an existing class would be switched
            ' off.
            Dim blnAllNenFlg As Boolean = False
            For i As Integer = 1 To 6
                For j As Integer = ROW_CLASS_1 To ROW_CLASS_8
                    Dim Chk_Col As Integer = GetChkCol(i)
                    Dim ClassId_Col As Integer = GetClassIdCol(i)

                    ' The checkbox cell or the class-ID cell marks the row as in use. The class-ID
                    ' cell covers rows that were saved before but are now unchecked.
                    If FpSpread1_Sheet1.Cells(j, Chk_Col).Value = True OrElse Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(j, ClassId_Col).Text) Then
                        If FpSpread1_Sheet1.Cells(j, Chk_Col).Value = False OrElse FpSpread1_Sheet1.Columns(Chk_Col).Visible = False Then
                            blnAllNenFlg = True
                            ' Exit For leaves only the row loop for the current grade, so the
                            ' grade loop continues. Setting the flag is idempotent, so the outcome
                            ' is the same.
                            Exit For
                        End If
                    End If
                Next j
            Next i

            '全て無効にする場合、処理を中止する。
            If blnAllNenFlg = True Then
                'メッセージ表示
                If ShowMessage(Me, 371) = MsgBoxResult.No Then
                    ' Answering No to message 371 aborts before any record is changed, so
                    ' cancelling leaves every list untouched.
                    Return False
                End If
            End If
        End If

        ' The term value is stored on the teacher record before either branch runs, so it is in
        ' place whichever path is taken.
        D_TC_INFO.Gakisei = GetGakisei()


        '1クラス先生(新規登録)
        If D_TC_INFO.TeacherKbn.ToString = InputCharTypeExtend.ToID(先生区分.一クラス担当) AndAlso rdbSingle.Checked = True Then
            ' As in the subject-teacher path, the display names and HojoHyokaFlg defaults are set
            ' only when no record exists yet.
            Dim objFNC As ComTeacher.TC_FNC = C_TC.L_TC_FNC.FindData(D_TC_INFO.TeacherId, CType(cmbNen.SelectedValue, Integer))
            ' The lookup always returns an object. An empty TeacherId on it marks a record that
            ' does not exist yet, and only then are the display names A/B/C and HojoHyokaFlg = 1
            ' seeded, so existing customisations survive re-saving.
            Dim blnNewFnc As Boolean = String.IsNullOrEmpty(objFNC.TeacherId)
            objFNC.TeacherId = D_TC_INFO.TeacherId
            objFNC.Nen = CType(cmbNen.SelectedValue, Integer)
            If blnNewFnc = True Then
                objFNC.AHyoji = "A"    '表示名称
                objFNC.BHyoji = "B"    '表示名称
                objFNC.CHyoji = "C"    '表示名称
                objFNC.HojoHyokaFlg = 1
            End If
            ' DelFlg is cleared unconditionally, which revives a grade record that was logically
            ' deleted earlier.
            objFNC.DelFlg = 0
            C_TC.L_TC_FNC.SetData(objFNC)

            Dim blnExist As Boolean 'データの存在

            '1クラス先生の場合は、全科目、全単元、全指標文発を登録する
            Dim subject As SY_SUBJECT
            ' Every test subject for the selected grade is offered. CheckUseSubject then filters
            ' it, so only subjects it accepts get units, phrases and viewpoints.
            For Each subject In ComDB.DBGlobal.G_SY.L_SY_SUBJECT.GetTestSubject(False, CType(cmbNen.SelectedValue, Integer))
                Dim bUse As Boolean = ComShare.clsUtil.CheckUseSubject(CType(cmbNen.SelectedValue, Integer),
                                                                       subject.SubjectCd.ToString)
                If bUse Then
                    Dim objTangen As FX_TANGEN_GAKUTORE
                    ' Units are listed for the current school year, the selected grade and this
                    ' subject. The inner Nen comparison additionally keeps only units whose own
                    ' grade equals the combo value.
                    For Each objTangen In _L_FX_TANGEN_GAKUTORE.FindList(ComShare.GL.clsGlobal.G_Nendo, CType(cmbNen.SelectedValue, Integer), subject.SubjectCd)

                        '学期が選択された科目が開講する学年の値に等しいとき
                        If objTangen.Nen = cmbNen.SelectedValue Then
                            ' blnExist is shared across the unit and phrase loops and must be
                            ' reset before each existence scan. Otherwise a hit from the previous
                            ' unit would suppress creation for this one.
                            blnExist = False
                            Dim objSyosetsu_Gakutore As TC_SYOSETSU_GAKUTORE
                            ' Existing unit records are matched on teacher and grade within the
                            ' subject/unit list. A unit is therefore created at most once per
                            ' teacher and grade, and re-saving never duplicates it.
                            For Each objSyosetsu_Gakutore In C_TC.L_TC_SYOSETSU_GAKUTORE.FindList(objTangen.SubjectCd, objTangen.TangenCd)
                                If objSyosetsu_Gakutore.TeacherId = D_TC_INFO.TeacherId _
                                    AndAlso objSyosetsu_Gakutore.Nen = cmbNen.SelectedValue Then
                                    blnExist = True
                                    Exit For
                                End If
                            Next objSyosetsu_Gakutore
                            If blnExist = False Then
                                '文節学力(単元)の作成
                                Dim objSYO_G As TC_SYOSETSU_GAKUTORE _
                                   = C_TC.L_TC_SYOSETSU_GAKUTORE.FindData(objTangen.SubjectCd, objTangen.TangenCd)
                                ' Every key field is overwritten on the object returned by
                                ' FindData, and Gengo, Status and DelFlg are set to 0. The saved
                                ' record is therefore a fresh, active unit for this teacher and
                                ' grade.
                                objSYO_G.TeacherId = D_TC_INFO.TeacherId
                                objSYO_G.Nen = CType(cmbNen.SelectedValue, Integer)
                                objSYO_G.SubjectCd = objTangen.SubjectCd
                                objSYO_G.TangenCd = objTangen.TangenCd
                                objSYO_G.Gengo = 0
                                objSYO_G.Status = 0     '通知ステータス
                                objSYO_G.DelFlg = 0     '削除フラグ
                                C_TC.L_TC_SYOSETSU_GAKUTORE.SetData(objSYO_G)
                            End If
                        End If
                    Next

                    '指標文発を登録
                    Dim objDefaultBunmatsu As SY_DEFAULT_BUNMATSU
                    ' Default phrases are copied per subject. Each one is keyed by subject and
                    ' evaluation (Hyoka), and is created only if this teacher has none yet for the
                    ' same grade.
                    For Each objDefaultBunmatsu In ComDB.DBGlobal.G_SY.L_SY_DEFAULT_BUNMATSU.FindList(subject.SubjectCd)
                        blnExist = False
                        Dim objSINDAN_BUNMATSU As TC_SINDAN_BUNMATSU
                        For Each objSINDAN_BUNMATSU In C_TC.L_TC_SINDAN_BUNMATSU.FindList(objDefaultBunmatsu.SubjectCd, objDefaultBunmatsu.Hyoka)
                            If objSINDAN_BUNMATSU.TeacherId = D_TC_INFO.TeacherId _
                                AndAlso objSINDAN_BUNMATSU.Nen = cmbNen.SelectedValue Then
                                blnExist = True
                                Exit For
                            End If
                        Next
                        If blnExist = False Then
                            ' Unlike the unit records, phrase records are always built with New,
                            ' and their Bunmatsu text is copied verbatim from the default.
                            Dim objSIN_B As New TC_SINDAN_BUNMATSU
                            objSIN_B.TeacherId = D_TC_INFO.TeacherId
                            objSIN_B.Nen = CType(cmbNen.SelectedValue, Integer)
                            objSIN_B.SubjectCd = objDefaultBunmatsu.SubjectCd
                            objSIN_B.Hyoka = objDefaultBunmatsu.Hyoka
                            objSIN_B.Bunmatsu = objDefaultBunmatsu.Bunmatsu
                            objSIN_B.DelFlg = 0
                            C_TC.L_TC_SINDAN_BUNMATSU.SetData(objSIN_B)
                        End If
                    Next

                    '採用観点の登録(各教科毎に)
                    SetTC_SAIYOKANTEN(CType(cmbNen.SelectedValue, Integer), subject.SubjectCd)
                End If
            Next subject

            'クラスの作成
            Dim objCLASS As ComClass.CL_INFO = L_CL_INFO.FindData(String.Empty)
            ' The class record is filled entirely from the form here. Nothing from the grid is
            ' read on this path.
            objCLASS.TeacherId = D_TC_INFO.TeacherId
            objCLASS.ClassKbn = CType(InputCharTypeExtend.ToID(クラス区分.一クラス担当), Integer)
            objCLASS.Nen = CType(cmbNen.SelectedValue, Integer)
            objCLASS.Kumi = txtKumi.Text
            objCLASS.ClassNo = 1
            L_CL_INFO.SetData(objCLASS)

        Else
            '教科担任の場合

            '各学年毎の教科書・学力系統・診断文節を削除する

            '教科書・学力系統
            Dim obj1 As ComTeacher.TC_SYOSETSU_GAKUTORE
            ' Branch for subject teachers, and for single-class teachers who chose the multi-class
            ' option. First, every unit record for which DataExist returns False is flagged
            ' deleted; the grade loop below then recreates or keeps what is still selected.
            For Each obj1 In C_TC.L_TC_SYOSETSU_GAKUTORE.LIST
                If DataExist(obj1.TeacherId, obj1.Nen, obj1.SubjectCd) = False Then
                    obj1.DelFlg = 1
                End If
            Next

            '診断文節
            Dim obj2 As ComTeacher.TC_SINDAN_BUNMATSU
            ' The same pre-deletion pass runs for diagnostic phrase records, using the same
            ' DataExist test on teacher, grade and subject.
            For Each obj2 In C_TC.L_TC_SINDAN_BUNMATSU.LIST
                If DataExist(obj2.TeacherId, obj2.Nen, obj2.SubjectCd) = False Then
                    obj2.DelFlg = 1
                End If
            Next

            '採用観点
            Dim obj3 As ComTeacher.TC_SAIYOKANTEN
            ' The adopted-viewpoint pass uses the same rule, except that records with SubjectCd 14
            ' are never flagged here.
            For Each obj3 In C_TC.L_TC_SAIYOKANTEN.LIST
                '修正時、英語以外で担当なしならば全ての分類の採用観点を削除する
                If obj3.SubjectCd <> 14 AndAlso DataExist(obj3.TeacherId, obj3.Nen, obj3.SubjectCd) = False Then
                    obj3.DelFlg = 1
                End If
            Next


            Dim blnAllNenFlg As Boolean = False       '全学年削除確認

            '担当クラス情報の待避配列
            Dim aryObjCIData As New List(Of Integer)

            ' objFNC carries one grade record across iterations of the grade loop. It is written
            ' at the start of the next grade, or after the loop, once every class row of its grade
            ' has been seen.
            Dim objFNC As ComTeacher.TC_FNC = Nothing

            ' bolFncProcFlg says the current grade's record has been built, and blnTeacherExistFlg
            ' says at least one of its classes stays active. Together they decide whether and how
            ' the record is saved.
            Dim bolFncProcFlg As Boolean = False    '学年・クラス情報・科目のコントロール管理フラグ
            Dim blnTeacherExistFlg As Boolean = False       '自分の担当しているクラスの存在有無

            For intNen As Integer = 1 To 6
                '学年BOの作成

                'クラス情報BOの作成

                If Not objFNC Is Nothing AndAlso bolFncProcFlg = True Then
                    ' Example: grade 2 has two rows with class IDs, both unchecked. At intNen = 3,
                    ' bolFncProcFlg is True and blnTeacherExistFlg is False, so the grade-2 record
                    ' is saved with DelFlg = 1.
                    If blnTeacherExistFlg = False Then objFNC.DelFlg = 1
                    C_TC.L_TC_FNC.SetData(objFNC)
                End If

                ' Both flags are reset only after the previous grade's record has been written.
                ' Doing it earlier would lose the pending save.
                bolFncProcFlg = False
                blnTeacherExistFlg = False
                ' The same rule as the update-mode check applies: a class row is handled when it
                ' is checked or already has a class ID. Untouched empty rows are skipped entirely.
                For intPos As Integer = ROW_CLASS_1 To ROW_CLASS_8
                    Dim Chk_Col As Integer = GetChkCol(intNen)
                    Dim Kumi_Col As Integer = GetKumiCol(intNen)
                    Dim ClassId_Col As Integer = GetClassIdCol(intNen)

                    If FpSpread1_Sheet1.Cells(intPos, Chk_Col).Value = True OrElse Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intPos, ClassId_Col).Text) Then

                        ' The grade record and its units, phrases and viewpoints are built once
                        ' per grade, on the first class row in use. Later rows of the same grade
                        ' only write their class record.
                        If bolFncProcFlg = False Then
                            objFNC = C_TC.L_TC_FNC.FindData(D_TC_INFO.TeacherId, intNen)
                            Dim blnSaveFlg As Boolean = String.IsNullOrEmpty(objFNC.TeacherId)
                            objFNC.TeacherId = D_TC_INFO.TeacherId
                            objFNC.Nen = intNen
                            If blnSaveFlg = True Then
                                objFNC.AHyoji = "A"    '表示名称
                                objFNC.BHyoji = "B"    '表示名称
                                objFNC.CHyoji = "C"    '表示名称
                                objFNC.HojoHyokaFlg = 1
                            End If
                            objFNC.DelFlg = 0

                            ' Units, phrases and viewpoints are generated only while the grade
                            ' column is visible, which follows the grade checkbox via ControlNen.
                            ' A hidden grade still gets its grade and class records written.
                            If FpSpread1_Sheet1.Columns(Chk_Col).Visible = True Then
                                Dim strTemp As String
                                '学年に科目が一つもない時は、学年の単元や指標文発は作成しない
                                Dim objSubject As SY_SUBJECT
                                For Each objSubject In ComDB.DBGlobal.G_SY.L_SY_SUBJECT.GetTestSubject(False, intNen)
                                    Dim blnSubjectExist As Boolean = False
                                    ' How a subject counts as taught depends on the teacher kind.
                                    ' Single-class teachers use CheckUseSubject; subject teachers
                                    ' need a checked, or previously saved, subject row in this
                                    ' grade's column. Any other kind leaves every subject
                                    ' untaught.
                                    strTemp = D_TC_INFO.TeacherKbn.ToString
                                    If strTemp = InputCharTypeExtend.ToID(先生区分.一クラス担当) Then
                                        blnSubjectExist = ComShare.clsUtil.CheckUseSubject(intNen, objSubject.SubjectCd.ToString)
                                    ElseIf strTemp = InputCharTypeExtend.ToID(先生区分.教科担当) Then
                                        ' Subject rows ROW_KKG to ROW_ENG are mapped to subject
                                        ' codes by GetSubjectCd. The first matching row that is
                                        ' checked or has a class ID settles the answer.
                                        For i As Integer = ROW_KKG To ROW_ENG
                                            Dim intSubjectCd As Integer = GetSubjectCd(i)
                                            If intSubjectCd = objSubject.SubjectCd Then
                                                If FpSpread1_Sheet1.Cells(i, Chk_Col).Value = True OrElse Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(i, ClassId_Col).Text) Then
                                                    blnSubjectExist = True
                                                    Exit For
                                                End If
                                            End If
                                        Next i
                                    End If
                                    If blnSubjectExist = True Then
                                        '科目が開講する学年の値に等しいとき
                                        Dim objTangen As FX_TANGEN_GAKUTORE
                                        ' From here on, the per-subject generation repeats the
                                        ' single-class branch with intNen in place of the combo
                                        ' grade: units, then default phrases, then viewpoints,
                                        ' each created only if missing for this teacher and grade.
                                        For Each objTangen In _L_FX_TANGEN_GAKUTORE.FindList(G_Nendo, intNen, objSubject.SubjectCd)
                                            '学期が選択された科目が開講する学年の値に等しいとき
                                            If objTangen.Nen = intNen Then
                                                '既存チェック
                                                Dim blnExistData As Boolean = False
                                                Dim objSyosetsu_Gakutore As TC_SYOSETSU_GAKUTORE
                                                For Each objSyosetsu_Gakutore In C_TC.L_TC_SYOSETSU_GAKUTORE.FindList(objTangen.SubjectCd, objTangen.TangenCd)
                                                    If objSyosetsu_Gakutore.TeacherId = D_TC_INFO.TeacherId _
                                                        AndAlso objSyosetsu_Gakutore.Nen = intNen Then
                                                        blnExistData = True
                                                        Exit For
                                                    End If
                                                Next objSyosetsu_Gakutore
                                                ' A unit is created only when no record for this
                                                ' teacher, grade, subject and unit was found in the
                                                ' scan above.
                                                If blnExistData = False Then
                                                    '文節学力(単元)の作成
                                                    Dim objSYO_G As TC_SYOSETSU_GAKUTORE _
                                                        = C_TC.L_TC_SYOSETSU_GAKUTORE.FindData(objTangen.SubjectCd, objTangen.TangenCd)
                                                    objSYO_G.TeacherId = D_TC_INFO.TeacherId
                                                    objSYO_G.Nen = intNen
                                                    objSYO_G.SubjectCd = objTangen.SubjectCd
                                                    objSYO_G.TangenCd = objTangen.TangenCd
                                                    objSYO_G.Gengo = 0
                                                    objSYO_G.Status = 0     '通知ステータス
                                                    objSYO_G.DelFlg = 0     '削除フラグ
                                                    C_TC.L_TC_SYOSETSU_GAKUTORE.SetData(objSYO_G)
                                                End If
                                            End If
                                        Next

                                        '指標文発を登録
                                        Dim objDefaultBunmatsu As SY_DEFAULT_BUNMATSU
                                        ' blnExistData is declared inside each loop, so it starts
                                        ' False for every default phrase without an explicit
                                        ' reset.
                                        For Each objDefaultBunmatsu In ComDB.DBGlobal.G_SY.L_SY_DEFAULT_BUNMATSU.FindList(objSubject.SubjectCd)
                                            Dim blnExistData As Boolean = False
                                            Dim objSINDAN_BUNMATSU As TC_SINDAN_BUNMATSU
                                            For Each objSINDAN_BUNMATSU In C_TC.L_TC_SINDAN_BUNMATSU.FindList(objDefaultBunmatsu.SubjectCd, objDefaultBunmatsu.Hyoka)
                                                If objSINDAN_BUNMATSU.TeacherId = D_TC_INFO.TeacherId _
                                                    AndAlso objSINDAN_BUNMATSU.Nen = intNen Then
                                                    blnExistData = True
                                                    Exit For
                                                End If
                                            Next
                                            If blnExistData = False Then
                                                Dim objSIN_B As New TC_SINDAN_BUNMATSU
                                                objSIN_B.TeacherId = D_TC_INFO.TeacherId
                                                objSIN_B.Nen = intNen
                                                objSIN_B.SubjectCd = objDefaultBunmatsu.SubjectCd
                                                objSIN_B.Hyoka = objDefaultBunmatsu.Hyoka
                                                objSIN_B.Bunmatsu = objDefaultBunmatsu.Bunmatsu
                                                objSIN_B.DelFlg = 0
                                                C_TC.L_TC_SINDAN_BUNMATSU.SetData(objSIN_B)
                                            End If
                                        Next

                                        '採用観点の登録(各教科毎に)
                                        SetTC_SAIYOKANTEN(intNen, objSubject.SubjectCd)
                                    End If    'If blnSubjectExist = True Then
                                Next objSubject
                            End If
                            ' The flag is set even when the grade column is hidden. The grade
                            ' record is therefore still saved, and deleted unless some class of
                            ' the grade stays active.
                            bolFncProcFlg = True
                        End If

                        ' The class record is found by the class ID held in the row's cell. Its
                        ' owner, class kind, grade, group text and ClassNo (from the row position
                        ' via GetClassNo) are then overwritten from the grid.
                        Dim objClass As CL_INFO = L_CL_INFO.FindData(FpSpread1_Sheet1.Cells(intPos, ClassId_Col).Text)
                        objClass.ClassId = FpSpread1_Sheet1.Cells(intPos, ClassId_Col).Text
                        objClass.TeacherId = D_TC_INFO.TeacherId
                        ' The class kind follows the teacher kind. For any other teacher kind,
                        ' ClassKbn keeps whatever the lookup returned.
                        Select Case D_TC_INFO.TeacherKbn.ToString
                            Case InputCharTypeExtend.ToID(先生区分.一クラス担当)
                                objClass.ClassKbn = CType(InputCharTypeExtend.ToID(クラス区分.一クラス担当), Integer)
                            Case InputCharTypeExtend.ToID(先生区分.教科担当)
                                objClass.ClassKbn = CType(InputCharTypeExtend.ToID(クラス区分.教科担当), Integer)
                        End Select
                        objClass.Nen = intNen
                        objClass.Kumi = FpSpread1_Sheet1.Cells(intPos, Kumi_Col).Text
                        objClass.ClassNo = GetClassNo(intPos)

                        '非表示の場合
                        If FpSpread1_Sheet1.Cells(intPos, Chk_Col).Value = False _
                            OrElse FpSpread1_Sheet1.Columns(Chk_Col).Visible = False Then
                            objClass.DelFlg = 1
                        Else
                            'クラス情報の存在
                            blnTeacherExistFlg = True
                        End If
                        L_CL_INFO.SetData(objClass)

                        ' For subject teachers, every subject row of this grade is synchronised on
                        ' each pass through a class row. A subject record is written when its row
                        ' is checked or has a class ID, and its DelFlg mirrors the checkbox and
                        ' the grade visibility.
                        If D_TC_INFO.TeacherKbn.ToString = InputCharTypeExtend.ToID(先生区分.教科担当) Then
                            For intPos2 As Integer = ROW_KKG To ROW_ENG
                                Dim intSubjectCd As Integer = GetSubjectCd(intPos2)
                                If FpSpread1_Sheet1.Cells(intPos2, Chk_Col).Value = True _
                                    OrElse Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intPos2, ClassId_Col).Text) Then
                                    Dim objS As TC_SENKA = C_TC.L_TC_SENKA.FindData(intNen, intSubjectCd)
                                    objS.TeacherId = D_TC_INFO.TeacherId
                                    objS.Nen = intNen
                                    objS.SubjectCd = intSubjectCd
                                    If FpSpread1_Sheet1.Cells(intPos2, Chk_Col).Value = False _
                                    OrElse FpSpread1_Sheet1.Columns(Chk_Col).Visible = False Then
                                        '削除(論理)
                                        objS.DelFlg = 1
                                    Else
                                        objS.DelFlg = 0
                                    End If
                                    C_TC.L_TC_SENKA.SetData(objS)
                                End If

                                'チェックが外れた教科のクラスを削除する
                                If FpSpread1_Sheet1.Cells(intPos2, Chk_Col).Value = False OrElse FpSpread1_Sheet1.Columns(Chk_Col).Visible = False Then
                                    If C_TC.L_TC_CLASS Is Nothing = False Then
                                        For Each obj As ComTeacher.TC_CLASS In _
                                         C_TC.L_TC_CLASS.FindList(CType(InputCharTypeExtend.ToID(先生区分.教科担当), Integer), CType(InputCharTypeExtend.ToID(クラス区分.授業者), Integer), intNen, intSubjectCd)

                                            Dim objCl As CL_INFO = L_CL_INFO.FindData(obj.ClassId)
                                            If String.IsNullOrEmpty(objCl.ClassId) = False Then
                                                objCl.DelFlg = 1
                                                L_CL_INFO.SetData(objCl)
                                            End If
                                        Next
                                    End If
                                End If
                            Next intPos2
                        End If
                    End If
                Next intPos

            Next intNen

            ' The loop saves a grade only when the next grade starts, so the last grade processed
            ' is flushed here with the same DelFlg rule.
            If Not objFNC Is Nothing AndAlso bolFncProcFlg = True Then
                If blnTeacherExistFlg = False Then objFNC.DelFlg = 1
                C_TC.L_TC_FNC.SetData(objFNC)
            End If

        End If

        Return True
    End Function

#End Region

#Region "コントロール制御"

    ''' <summary>
    ''' [機能]    ComboBoxを設定する。
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub CreateComboBox()
        '学年コンボの作成
        ComDB.DBGlobal.G_SY.SetNenCombo(cmbNen)
    End Sub

    ''' <summary>
    ''' [機能]    コントロールの表示位置を制御する。
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub ControlPanel()

        ' The panel layout depends on teacher kind and mode. For a single-class teacher in new
        ' mode, pnlTop is shown and every panel below it moves down 54 pixels (Top 93 and 180
        ' instead of 39 and 126).
        Select Case D_TC_INFO.TeacherKbn.ToString
            Case InputCharTypeExtend.ToID(先生区分.一クラス担当)
                If _UpdMode = False Then
                    pnlTop.Visible = True
                    pnlGakisei.Top = 93
                    pnlSingle.Top = 180
                    pnlMulti.Top = 180
                    pnlMulti.Height = 341
                Else
                    pnlTop.Visible = False
                    pnlGakisei.Top = 39
                    pnlSingle.Top = 126
                    pnlMulti.Top = 126
                    pnlMulti.Height = 341
                End If

                ' The first checked radio button decides the layout. If neither is checked, the
                ' panel visibility, bottom position and form size are left unchanged.
                Select Case True
                    Case rdbSingle.Checked
                        pnlSingle.Visible = True
                        pnlMulti.Visible = False
                        pnlBottom.Top = 272
                        FpSpread1.Size = New System.Drawing.Size(530, 200)
                        Me.Size = New System.Drawing.Size(582, 339)
                    Case rdbMulti.Checked
                        pnlSingle.Visible = False
                        pnlMulti.Visible = True
                        ' The multi-class layout keeps the same 54-pixel offset between modes. The
                        ' bottom panel sits at 526 or 472 and the form is 593 or 539 high, in new
                        ' or update mode.
                        If Me._UpdMode = False Then
                            pnlBottom.Top = 526
                        Else
                            pnlBottom.Top = 472
                        End If
                        FpSpread1.Size = New System.Drawing.Size(530, 200)
                        If Me._UpdMode = False Then
                            Me.Size = New System.Drawing.Size(582, 593)
                        Else
                            Me.Size = New System.Drawing.Size(582, 539)
                        End If
                End Select
            ' Subject teachers always get the tall layout. pnlMulti is 560 high, the grid 419 high
            ' and the form 758 high, so the subject rows fit below the class rows.
            Case InputCharTypeExtend.ToID(先生区分.教科担当)
                pnlTop.Visible = False
                pnlGakisei.Top = 39
                pnlSingle.Top = 126
                pnlMulti.Top = 126
                pnlMulti.Height = 560
                pnlSingle.Visible = False
                pnlMulti.Visible = True
                pnlBottom.Top = 691
                FpSpread1.Size = New System.Drawing.Size(530, 419)
                Me.Size = New System.Drawing.Size(582, 758)
            ' For this teacher kind no position or size is changed, and the designer layout stays.
            Case InputCharTypeExtend.ToID(先生区分.授業者)
        End Select
    End Sub

    ''' <summary>
    ''' [機能]    FarPoint、その他関連コントロールを設定する。
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub ControlFpSpread()
        ' The row count and processed row range are set from the teacher kind. Grade column
        ' visibility is applied first, then each row in StaRow..EndRow is styled for every grade.
        Dim intNen As Integer
        Select Case D_TC_INFO.TeacherKbn.ToString
            Case InputCharTypeExtend.ToID(先生区分.一クラス担当)
                ' The single-class layout uses 9 rows, 0 to 8, so no subject rows are styled. The
                ' subject-teacher layout has 20 rows, of which rows 0 to 18 are styled.
                FpSpread1_Sheet1.RowCount = 9
                StaRow = 0
                EndRow = 8
            Case InputCharTypeExtend.ToID(先生区分.教科担当)
                FpSpread1_Sheet1.RowCount = 20
                StaRow = 0
                EndRow = 18
            Case InputCharTypeExtend.ToID(先生区分.授業者)
                FpSpread1_Sheet1.RowCount = 0
                StaRow = 0
                EndRow = 0
        End Select
        For intNen = 1 To 6
            '学年ごとのチェックボックス表示制御
            ControlNen(intNen)
        Next
        Dim intPos As Integer
        For intPos = StaRow To EndRow
            For intNen = 1 To 6
                ' Title rows get no per-cell control. Class rows get group-cell locking, and
                ' subject rows get subject-cell control.
                If intPos = ROW_TTL_1 OrElse intPos = ROW_TTL_2 Then
                ElseIf ROW_CLASS_1 <= intPos AndAlso intPos <= ROW_CLASS_8 Then
                    'クラス組コントロール制御
                    ControlKumi(intPos, intNen)
                ElseIf ROW_KKG <= intPos AndAlso intPos <= ROW_ENG Then
                    '教科名コントロール制御
                    ControlSubject(intPos, intNen)
                End If
            Next intNen
        Next intPos
    End Sub

    ''' <summary>
    ''' [機能]    学年毎にコントロール制御を行う。
    ''' </summary>
    ''' <param name="Nen">学年</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub ControlNen(ByVal Nen As Integer)

        ' The check and group columns of a grade are shown only while its grade checkbox is
        ' ticked. ProcExecute treats a hidden check column as deselection. A Nen outside 1 to 6
        ' changes nothing.
        Select Case Nen
            Case 1
                FpSpread1_Sheet1.Columns(COL_CHK_1).Visible = chkNen1.Checked
                FpSpread1_Sheet1.Columns(COL_KUMI_1).Visible = chkNen1.Checked
            Case 2
                FpSpread1_Sheet1.Columns(COL_CHK_2).Visible = chkNen2.Checked
                FpSpread1_Sheet1.Columns(COL_KUMI_2).Visible = chkNen2.Checked
            Case 3
                FpSpread1_Sheet1.Columns(COL_CHK_3).Visible = chkNen3.Checked
                FpSpread1_Sheet1.Columns(COL_KUMI_3).Visible = chkNen3.Checked
            Case 4
                FpSpread1_Sheet1.Columns(COL_CHK_4).Visible = chkNen4.Checked
                FpSpread1_Sheet1.Columns(COL_KUMI_4).Visible = chkNen4.Checked
            Case 5
                FpSpread1_Sheet1.Columns(COL_CHK_5).Visible = chkNen5.Checked
                FpSpread1_Sheet1.Columns(COL_KUMI_5).Visible = chkNen5.Checked
            Case 6
                FpSpread1_Sheet1.Columns(COL_CHK_6).Visible = chkNen6.Checked
                FpSpread1_Sheet1.Columns(COL_KUMI_6).Visible = chkNen6.Checked
        End Select
    End Sub

    ''' <summary>
    ''' [機能]    クラスコントロールの表示位置を制御する。
    ''' </summary>
    ''' <param name="intPos">位置</param>
    ''' <param name="Nen">学年</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub ControlKumi(ByVal intPos As Integer, ByVal Nen As Integer)
        ' The column pair for the grade comes from GetChkCol and GetKumiCol and is then set again
        ' from the COL_* constants for grades 1 to 6.
        Dim Chk_Col As Integer = GetChkCol(Nen)
        Dim Kumi_Col As Integer = GetKumiCol(Nen)

        Select Case Nen
            Case 1
                Chk_Col = COL_CHK_1
                Kumi_Col = COL_KUMI_1
            Case 2
                Chk_Col = COL_CHK_2
                Kumi_Col = COL_KUMI_2
            Case 3
                Chk_Col = COL_CHK_3
                Kumi_Col = COL_KUMI_3
            Case 4
                Chk_Col = COL_CHK_4
                Kumi_Col = COL_KUMI_4
            Case 5
                Chk_Col = COL_CHK_5
                Kumi_Col = COL_KUMI_5
            Case 6
                Chk_Col = COL_CHK_6
                Kumi_Col = COL_KUMI_6
        End Select

        ' A group cell can be edited only while its class checkbox is ticked. Otherwise it is
        ' locked and painted in the system control colour. The group text is then read by
        ' ProcExecute only from checked or previously saved rows.
        If FpSpread1_Sheet1.Cells(intPos, Chk_Col).Value = True Then
            FpSpread1_Sheet1.Cells(intPos, Kumi_Col).ResetBackColor()
            FpSpread1_Sheet1.Cells(intPos, Kumi_Col).Locked = False
        Else
            FpSpread1_Sheet1.Cells(intPos, Kumi_Col).BackColor = System.Drawing.SystemColors.Control
            FpSpread1_Sheet1.Cells(intPos, Kumi_Col).Locked = True
        End If
    End Sub

#End Region

End Class
