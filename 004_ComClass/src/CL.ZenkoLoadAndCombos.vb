' Loads school-wide and per-teacher lists into the CL instance, then builds combo-box data and
' scores from them. LoadZenko fills the Z_ lists under the fixed key "ZENKO". LoadData fills
' L_JD_BASE and the L_ lists per teacher, class or child, depending on the teacher kind and
' whether a child id is given. Each combo method builds a two-column DataTable of code and name,
' passes it to CreateList, then sets ValueMember and DisplayMember to those columns. The combo
' methods, MiniTestHanei and ZenkokuTotatsu read L_JD_BASE, L_JD_TEST and lists on TCN, TC and SY,
' so these must already be set when they run.
Option Explicit On

Imports ComLib
Imports ComShare
Imports ComShare.GL
Imports ComShare.clsUtil
Imports ComTeacher
Imports TaldeLix
Imports ComTangen
Imports ComControl

Partial Public Class CL

    ''' <summary>
    ''' Creates every Z_ list with the key "ZENKO" and the 全校 kind, passing 0 or String.Empty where
    ''' the per-teacher loads in LoadData pass a year or an id. Each call replaces whatever the
    ''' matching field held before.
    ''' </summary>
    Public Sub LoadZenko()

        ' Z_JD_MSUBJECT and Z_JD_JISUU take a numeric argument of 0 here, in the position where
        ' the クラス単位 loads pass G_Nen.
        Me.Z_JD_MSUBJECT = New LIST_JD_MSUBJECT(_DB, "ZENKO", LIST_JD_MSUBJECT.Enum週案種別.全校, 0, String.Empty)
        Me.Z_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(_DB, "ZENKO", 0, String.Empty)
        Me.Z_JD_JISUU = New LIST_JD_JISUU(_DB, "ZENKO", LIST_JD_JISUU.Enum週案種別.全校, 0, String.Empty)

        '時間割情報
        Me.Z_JD_JIKANWARI = New LIST_JD_JIKANWARI(_DB, "ZENKO", LIST_JD_JIKANWARI.Enum週案種別.全校, String.Empty)
        ' The three timetable lists are built with the same key and kind, so they describe one
        ' consistent timetable set.
        Me.Z_JD_JIKANWARI_NAME = New LIST_JD_JIKANWARI_NAME(_DB, "ZENKO", LIST_JD_JIKANWARI_NAME.Enum週案種別.全校, String.Empty)
        Me.Z_JD_JIKANWARI_KOMA = New LIST_JD_JIKANWARI_KOMA(_DB, "ZENKO", LIST_JD_JIKANWARI_KOMA.Enum週案種別.全校, String.Empty)

        '宿泊等展開
        Me.Z_JD_SYUUAN_JUNKYO = New LIST_JD_SYUUAN_JUNKYO(_DB, String.Empty, LIST_JD_SYUUAN_JUNKYO.Enum週案種別.全校)

        ' Z_JD_SYUUAN_OPEN takes only the database handle, with no key or kind.
        Me.Z_JD_SYUUAN_OPEN = New LIST_JD_SYUUAN_OPEN(_DB)

    End Sub

    ''' <summary>
    ''' Reloads L_JD_BASE for the class, then rebuilds the L_ lists. The teacher kind on prmTC picks
    ''' per-teacher loading; otherwise prmJidoId picks between class and child scope. The lists
    ''' always use G_TeacherId as the teacher key.
    ''' </summary>
    Public Sub LoadData(
    ByVal prmTeacherId As String,
    ByVal prmTC As ComTeacher.TC,
    ByVal prmClassId As String,
    ByVal prmJidoId As String
    )

        '担当しているクラス単位で児童一覧及びその他の情報を取得する
        Me.L_JD_BASE = New LIST_JD_BASE(_DB, Me.TC, prmClassId, True)

        ' The branch compares the string form of TeacherKbn with the id of 先生区分.一般, so the two
        ' must match as text, not as numbers.
        Select Case prmTC.D_TC_INFO.TeacherKbn.ToString
            ' For this kind every list is loaded with 先生単位 and neither prmClassId nor prmJidoId is
            ' used. L_JD_JIKANWARI gets a single space as its last argument, where the sibling
            ' lists get String.Empty.
            Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.一般)    '一般の場合

                Me.L_JD_MSUBJECT = New LIST_JD_MSUBJECT(_DB, G_TeacherId, LIST_JD_MSUBJECT.Enum週案種別.先生単位, 0, String.Empty)
                Me.L_JD_SYUUAN = New LIST_JD_SYUUAN(_DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.先生単位, "")
                Me.L_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(_DB, G_TeacherId, LIST_JD_SYUUAN_SAVE.Enum週案種別.先生単位, String.Empty)
                Me.L_JD_JISUU = New LIST_JD_JISUU(_DB, G_TeacherId, LIST_JD_JISUU.Enum週案種別.先生単位, 0, String.Empty)
                Me.L_JD_JIKANWARI = New LIST_JD_JIKANWARI(_DB, G_TeacherId, LIST_JD_JIKANWARI.Enum週案種別.先生単位, " ")
                Me.L_JD_JIKANWARI_NAME = New LIST_JD_JIKANWARI_NAME(_DB, G_TeacherId, LIST_JD_JIKANWARI_NAME.Enum週案種別.先生単位, String.Empty)
                Me.L_JD_JIKANWARI_KOMA = New LIST_JD_JIKANWARI_KOMA(_DB, G_TeacherId, LIST_JD_JIKANWARI_KOMA.Enum週案種別.先生単位, String.Empty)
                Me.L_JD_SYUUAN_KOMA = New LIST_JD_SYUUAN_KOMA(_DB, G_TeacherId, LIST_JD_SYUUAN_KOMA.Enum週案種別.先生単位, String.Empty)

            ' Any other teacher kind loads L_JD_MSUBJECT by class and year first, whatever
            ' prmJidoId holds.
            Case Else   'その他

                Me.L_JD_MSUBJECT = New LIST_JD_MSUBJECT(_DB, G_TeacherId, LIST_JD_MSUBJECT.Enum週案種別.クラス単位,
                                        G_Nen, prmClassId)

                ' A null or empty child id means class scope. Any other value switches the
                ' remaining lists to 児童単位, keyed by that child id.
                If String.IsNullOrEmpty(prmJidoId) Then

                    Me.L_JD_SYUUAN = New LIST_JD_SYUUAN(_DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.クラス単位, prmClassId)
                    Me.L_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(_DB, G_TeacherId, LIST_JD_SYUUAN_SAVE.Enum週案種別.クラス単位, prmClassId)
                    Me.L_JD_JISUU = New LIST_JD_JISUU(_DB, G_TeacherId, LIST_JD_JISUU.Enum週案種別.クラス単位, G_Nen, prmClassId)
                    Me.L_JD_JIKANWARI = New LIST_JD_JIKANWARI(_DB, G_TeacherId, LIST_JD_JIKANWARI.Enum週案種別.クラス単位, prmClassId)
                    Me.L_JD_JIKANWARI_NAME = New LIST_JD_JIKANWARI_NAME(_DB, G_TeacherId, LIST_JD_JIKANWARI_NAME.Enum週案種別.クラス単位, prmClassId)
                    Me.L_JD_JIKANWARI_KOMA = New LIST_JD_JIKANWARI_KOMA(_DB, G_TeacherId, LIST_JD_JIKANWARI_KOMA.Enum週案種別.クラス単位, prmClassId)
                    Me.L_JD_SYUUAN_KOMA = New LIST_JD_SYUUAN_KOMA(_DB, G_TeacherId, LIST_JD_SYUUAN_KOMA.Enum週案種別.クラス単位, prmClassId)

                Else

                    ' L_JD_MSUBJECT stays class-scoped from above, while these lists are loaded
                    ' for one child.
                    Me.L_JD_SYUUAN = New LIST_JD_SYUUAN(_DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.児童単位, prmJidoId)
                    Me.L_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(_DB, G_TeacherId, LIST_JD_SYUUAN_SAVE.Enum週案種別.児童単位, prmJidoId)
                    Me.L_JD_JISUU = New LIST_JD_JISUU(_DB, G_TeacherId, LIST_JD_JISUU.Enum週案種別.児童単位, G_Nen, prmJidoId)
                    Me.L_JD_JIKANWARI = New LIST_JD_JIKANWARI(_DB, G_TeacherId, LIST_JD_JIKANWARI.Enum週案種別.児童単位, prmJidoId)
                    Me.L_JD_JIKANWARI_NAME = New LIST_JD_JIKANWARI_NAME(_DB, G_TeacherId, LIST_JD_JIKANWARI_NAME.Enum週案種別.児童単位, prmJidoId)
                    Me.L_JD_JIKANWARI_KOMA = New LIST_JD_JIKANWARI_KOMA(_DB, G_TeacherId, LIST_JD_JIKANWARI_KOMA.Enum週案種別.児童単位, prmJidoId)
                    Me.L_JD_SYUUAN_KOMA = New LIST_JD_SYUUAN_KOMA(_DB, G_TeacherId, LIST_JD_SYUUAN_KOMA.Enum週案種別.児童単位, prmJidoId)

                End If

        End Select

    End Sub

    ''' <summary>
    ''' 児童コンボボックスにデータ設定
    ''' </summary>
    ''' <param name="cmbObj"></param>
    ''' <remarks></remarks>
    Public Sub SetJidoCombo(ByRef cmbObj As ComControl.ComClassicComboBox)

        ' Uses ascending order by default. The Catch only rethrows with Throw, which keeps the
        ' original stack trace, so callers see the exception unchanged.
        Try
            Me.SetJidoCombo(cmbObj, 児童並び順.昇順)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Fills the child combo from L_JD_BASE.LIST, keeping the list's own order for 昇順 and reversing
    ''' it for 降順. Any other JidoOrder leaves the table empty, so the combo is given an empty list.
    ''' </summary>
    Public Sub SetJidoCombo(ByRef cmbObj As ComControl.ComClassicComboBox, ByVal JidoOrder As 児童並び順)

        Try
            Dim dt As New DataTable
            Dim dr As DataRow

            ' The column names must match the ValueMember and DisplayMember strings set at the
            ' end, or the combo cannot bind them.
            dt.Columns.Add("JidoId", Type.GetType("System.String"))
            dt.Columns.Add("JidoNm", Type.GetType("System.String"))

            Select Case JidoOrder
                Case Is = 児童並び順.昇順
                    ' Walks indexes 0 to Count-1. An empty L_JD_BASE.LIST produces no rows.
                    For j As Integer = 0 To Me.L_JD_BASE.LIST.Count - 1
                        '名前を取得

                        dr = dt.NewRow()
                        dr("JidoId") = Me.L_JD_BASE.LIST(j).JidoId
                        dr("JidoNm") = Me.L_JD_BASE.LIST(j).Name
                        dt.Rows.Add(dr)
                    Next
                Case Is = 児童並び順.降順
                    ' Same copy, walking from the last index down to 0. For three children A, B, C
                    ' the rows come out C, B, A.
                    For j As Integer = Me.L_JD_BASE.LIST.Count - 1 To 0 Step -1
                        '名前を取得

                        dr = dt.NewRow()
                        dr("JidoId") = Me.L_JD_BASE.LIST(j).JidoId
                        dr("JidoNm") = Me.L_JD_BASE.LIST(j).Name
                        dt.Rows.Add(dr)
                    Next


            End Select

            ' CreateList receives the table before the member names are set.
            cmbObj.CreateList(dt)
            cmbObj.ValueMember = "JidoId"
            cmbObj.DisplayMember = "JidoNm"

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 単元コンボボックスにデータ設定
    ''' </summary>
    ''' <param name="cmbObj">コンボボックス</param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <param name="prmTangenComboKbn">単元コンボ区分(1:表示のみ)</param>
    ''' <remarks></remarks>
    Public Sub SetTangenCombo(ByRef cmbObj As ComControl.ComClassicComboBox, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenComboKbn As 単元コンボ区分)

        ' Lists the tangens of one term and subject for the combo. Tangens whose kind is switched
        ' off for this teacher are dropped. The 単元コンボ区分 decides whether tangens without a usable
        ' test are hidden or shown without a star.
        Try

            '単元マスタ
            Dim dt As New DataTable
            Dim dr As DataRow

            dt.Columns.Add("TangenCd", Type.GetType("System.String"))
            dt.Columns.Add("TangenNm", Type.GetType("System.String"))

            Dim pHanFlg As Boolean = False
            Dim vHanFlg As Boolean = False

            ' When FindData finds no adoption record, TeacherId is empty and both flags stay
            ' False. Tangens of kind 個別 and 全体 are then all skipped, while other kinds still pass.
            Dim Saiyo As ComTeacher.TC_SAIYO = Me.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)
            If Not String.IsNullOrEmpty(Saiyo.TeacherId) Then
                pHanFlg = (Saiyo.PHanFlg = 1)
                vHanFlg = (Saiyo.VHanFlg = 1)
            End If

            ' The Select below only acts on the two listed kinds. A tangen of any other kind is
            ' never filtered by the flags.
            For Each cTangen As ComTeacher.TC_TANGEN In Me.TCN.L_TC_TANGEN.FindList(prmGaki, prmSubjectCd)

                Select Case cTangen.TangenKbn

                    Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.単元区分.個別)
                        If pHanFlg = False Then
                            Continue For
                        End If

                    Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.単元区分.全体)
                        If vHanFlg = False Then
                            Continue For
                        End If

                End Select

                '名前を取得

                Dim Jisseki As Boolean = False

                ' Jisseki becomes True at the first test that counts. A test is skipped when it is
                ' marked deleted, or when it is not absent (Ketsu <> 1) yet has no score (Tokuten
                ' -1).
                For Each testDate As JD_TEST In Me.L_JD_TEST.FindList(prmGaki, String.Empty, prmSubjectCd, cTangen.TangenCd, cTangen.Status)

                    ' Example: Ketsu 1 and Tokuten -1 with DelFlg 0 counts as a result; Ketsu 0
                    ' and Tokuten -1 does not.
                    If (testDate.Ketsu <> 1 AndAlso testDate.Tokuten = -1) OrElse testDate.DelFlg = 1 Then
                        'やりなおし
                        Continue For
                    Else
                        Jisseki = True
                        Exit For
                    End If

                Next

                ' Under 全て only tangens with Jisseki get a row. Any value other than the two
                ' handled adds no row at all.
                Select Case prmTangenComboKbn
                    Case Is = 単元コンボ区分.全て

                        If Jisseki = True Then
                            dr = dt.NewRow()
                            dr("TangenCd") = cTangen.TangenCd
                            dr("TangenNm") = cTangen.TangenNm
                            dt.Rows.Add(dr)
                        End If

                    ' Every tangen that passed the kind filter gets a row, and Jisseki only
                    ' changes the prefix of its name.
                    Case Is = 単元コンボ区分.教研対象設定

                        If Jisseki = True Then
                            dr = dt.NewRow()
                            dr("TangenCd") = cTangen.TangenCd
                            ' A star marks a tangen with a counted test, e.g. "★" followed by the
                            ' TangenNm.
                            dr("TangenNm") = String.Concat("★", cTangen.TangenNm)
                            dt.Rows.Add(dr)
                        Else
                            dr = dt.NewRow()
                            dr("TangenCd") = cTangen.TangenCd
                            ' Tangens without a counted test get a full-width space instead, so
                            ' every name carries a one-character prefix.
                            dr("TangenNm") = String.Concat("　", cTangen.TangenNm)
                            dt.Rows.Add(dr)
                        End If

                End Select

            Next


            cmbObj.CreateList(dt)
            cmbObj.ValueMember = "TangenCd"
            cmbObj.DisplayMember = "TangenNm"

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 小節用単元コンボボックスにデータ設定
    ''' </summary>
    ''' <param name="cmbObj">コンボボックス</param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <param name="prmTangenComboKbn">単元コンボ区分(1:表示のみ)</param>
    ''' <remarks></remarks>
    Public Sub SetSyosetsuTangenCombo(ByRef cmbObj As ComControl.ComClassicComboBox, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenComboKbn As 単元コンボ区分)

        Try

            '単元マスタ
            Dim dt As New DataTable
            Dim dr As DataRow

            dt.Columns.Add("TangenCd", Type.GetType("System.String"))
            dt.Columns.Add("TangenNm", Type.GetType("System.String"))

            Dim pHanFlg As Boolean = False
            Dim vHanFlg As Boolean = False

            ' Same flag and kind filtering as SetTangenCombo.
            Dim Saiyo As ComTeacher.TC_SAIYO = Me.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)
            If Not String.IsNullOrEmpty(Saiyo.TeacherId) Then
                pHanFlg = (Saiyo.PHanFlg = 1)
                vHanFlg = (Saiyo.VHanFlg = 1)
            End If

            For Each cTangen As ComTeacher.TC_TANGEN In Me.TCN.L_TC_TANGEN.FindList(prmGaki, prmSubjectCd)

                Select Case cTangen.TangenKbn

                    Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.単元区分.個別)
                        If pHanFlg = False Then
                            Continue For
                        End If

                    Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.単元区分.全体)
                        If vHanFlg = False Then
                            Continue For
                        End If

                End Select

                '名前を取得

                Dim Jisseki As Boolean = False

                ' The tests are looked up with the fixed status 本試 rather than each tangen's own
                ' Status.
                For Each testDate As JD_TEST In Me.L_JD_TEST.FindList(prmGaki, String.Empty, prmSubjectCd, cTangen.TangenCd, TaldeLix.clsSysConst.Status区分.本試)

                    If (testDate.Ketsu <> 1 AndAlso testDate.Tokuten = -1) OrElse testDate.DelFlg = 1 Then
                        'やりなおし
                        Continue For
                    Else
                        Jisseki = True
                        Exit For
                    End If

                Next

                Select Case prmTangenComboKbn
                    Case Is = 単元コンボ区分.全て

                        If Jisseki = True Then
                            dr = dt.NewRow()
                            dr("TangenCd") = cTangen.TangenCd
                            dr("TangenNm") = cTangen.TangenNm
                            dt.Rows.Add(dr)
                        End If

                    Case Is = 単元コンボ区分.教研対象設定

                        If Jisseki = True Then
                            dr = dt.NewRow()
                            dr("TangenCd") = cTangen.TangenCd
                            dr("TangenNm") = String.Concat("★", cTangen.TangenNm)
                            dt.Rows.Add(dr)
                        Else
                            dr = dt.NewRow()
                            dr("TangenCd") = cTangen.TangenCd
                            ' Unlike SetTangenCombo, a tangen without a counted test keeps its
                            ' name with no prefix; Concat of one string returns that string.
                            dr("TangenNm") = String.Concat(cTangen.TangenNm)
                            dt.Rows.Add(dr)
                        End If

                End Select

            Next


            cmbObj.CreateList(dt)
            cmbObj.ValueMember = "TangenCd"
            cmbObj.DisplayMember = "TangenNm"

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Builds the tangen combo for one subject. For 道徳 the rows come from L_TC_DOTOKU_TANGEN; for
    ''' other subjects they come from L_TC_TANGEN, looked up with a term of -1 held in maxGaki.
    ''' </summary>
    Public Sub SetZasekiTangenCombo(ByRef cmbObj As ComControl.ComClassicComboBox,
                                ByVal prmSubjectCd As Integer,
                                Optional ByRef prmException As Boolean = False)

        Dim maxGaki As Integer = -1

        Try

            Dim dt As New DataTable
            dt.Columns.Add("TangenCd", Type.GetType("System.String"))
            dt.Columns.Add("TangenNm", Type.GetType("System.String"))

            ' The subject code is compared as text with the id of 教科コード.道徳.
            If prmSubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.道徳) Then

                ' Every entry except those with HoryuFlg 1 becomes a row, using KyozaiCd and
                ' KyozaiNm as code and name.
                For Each Dotoku As ComTeacher.TC_DOTOKU_TANGEN In Me.TCN.L_TC_DOTOKU_TANGEN.LIST

                    If Dotoku.HoryuFlg <> 1 Then
                        Dim dr As DataRow
                        dr = dt.NewRow
                        dr("TangenCd") = Dotoku.KyozaiCd
                        dr("TangenNm") = Dotoku.KyozaiNm
                        dt.Rows.Add(dr)
                    End If

                Next

            Else


                Dim pHanFlg As Boolean = False
                Dim vHanFlg As Boolean = False

                ' For 英語 with G_Nen below 5, prmSubjectCd is replaced by the code of 英語6年以降 before
                ' any lookup. Every later FindData and FindList call therefore uses the replaced
                ' code.
                If prmSubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.英語) Then
                    If G_Nen < 5 Then
                        '5年未満の場合、六年と同じ設定を使用する
                        prmSubjectCd = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.英語6年以降)
                    End If
                End If

                ' maxGaki is still -1 here and is passed as the term to every lookup in this
                ' branch.
                Dim Saiyo As ComTeacher.TC_SAIYO = Me.TCN.L_TC_SAIYO.FindData(maxGaki, prmSubjectCd)
                If Not String.IsNullOrEmpty(Saiyo.TeacherId) Then
                    pHanFlg = (Saiyo.PHanFlg = 1)
                    vHanFlg = (Saiyo.VHanFlg = 1)
                End If

                ' A row is added for each tangen FindList returns, without the kind filter used by
                ' the other tangen combos.
                For Each cTangen As ComTeacher.TC_TANGEN In Me.TCN.L_TC_TANGEN.FindList(maxGaki, prmSubjectCd)

                    Dim Jisseki As Boolean = False

                    For Each testDate As JD_TEST In Me.L_JD_TEST.FindList(maxGaki, String.Empty, prmSubjectCd, cTangen.TangenCd, cTangen.Status)

                        If (testDate.Ketsu <> 1 AndAlso testDate.Tokuten = -1) OrElse testDate.DelFlg = 1 Then
                            'やりなおし
                            Continue For
                        Else
                            Jisseki = True
                            Exit For
                        End If

                    Next

                    Dim subjectFlg As Boolean = False

                    subjectFlg = False

                    If subjectFlg = False Then

                        Dim dr As DataRow
                        dr = dt.NewRow
                        dr("TangenCd") = cTangen.TangenCd
                        dr("TangenNm") = cTangen.TangenNm
                        dt.Rows.Add(dr)
                    End If

                Next
            End If

            ' Both branches end here, so the combo gets whichever table was filled.
            cmbObj.CreateList(dt)
            cmbObj.ValueMember = "TangenCd"
            cmbObj.DisplayMember = "TangenNm"

        Catch ex As Exception
            Throw
        End Try



    End Sub


    ''' <summary>
    ''' 名簿番号FullのMaxを返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMaxMeiboNo() As Integer

        ' Returns the highest MeiboNo among children whose number is not -1. If the list is empty
        ' or every number is -1, it returns -1.
        Try
            Dim Max As Integer = -1
            For Each jdBase As JD_BASE In Me.L_JD_BASE.LIST
                ' Numbers 3, -1 and 7 give Max -1 → 3 → 3 → 7.
                If jdBase.MeiboNo <> -1 AndAlso (Max = -1 OrElse (Max < jdBase.MeiboNo)) Then
                    Max = jdBase.MeiboNo
                End If
            Next
            Return Max

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when the child is found and its TenFlg is 1. An unknown JidoId gives
    ''' False.
    ''' </summary>
    Public Function GetTenFlg(ByVal JidoId As String) As Boolean

        Try
            Dim rtn As Boolean

            Dim dr As JD_BASE
            rtn = False
            ' A not-found result is recognised by an empty JidoId on the returned record, which
            ' the next check relies on.
            dr = Me.L_JD_BASE.FindData(JidoId)
            If Not String.IsNullOrEmpty(dr.JidoId) Then
                rtn = (dr.TenFlg = 1)
            End If

            Return rtn

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' ミニテスト評定を教科評価に連動
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MiniTestHanei()

        ' MiniTestMode is set on the tangen list before any mini-test tangen is inserted, and it
        ' is not reset in this method.
        Me.TCN.L_TC_TANGEN.MiniTestMode = True

        ' Only these two subject codes are processed.
        Dim subjectList() As Integer = {CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.国語), CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.算数)}

        For Each subjectCd As Integer In subjectList

            ' Walks every term that SY lists for the teacher's Gakisei.
            For Each syGaki As SY_GAKI In Me.SY.L_SY_GAKI.FindList(Me.TC.D_TC_INFO.Gakisei)

                ' Only the 第1回 mini-test setting is read. Terms whose HaneiFlg is not 1 are
                ' skipped with nothing written.
                Dim miniTest As ComTeacher.TC_SAIYO_MINI = Me.TCN.L_TC_SAIYO_MINI.FindData(syGaki.Gaki, TaldeLix.clsSysConst.ミニテスト区分.第1回, subjectCd)
                If Not miniTest.HaneiFlg = 1 Then Continue For

                miniTest.OmomiRitu = clsUtil.ToHalfAdjust(miniTest.OmomiRitu, 2)    '小数点第ニまで有効とする

                '単元の登録
                Dim tangen As ComTeacher.TC_TANGEN = Me.TCN.L_TC_TANGEN.InsertMiniTestTangen(syGaki.Gaki, CS.clsCst.ミニテスト区分.第1回, subjectCd)

                'ミニテスト評定観点単位での評定取得
                Dim kantenBase As Integer = 0
                Dim kantenHyotei As Integer = 0

                ' Called with kanten code -1 and an empty string. The tangen totals are read from
                ' kantenBase and kantenHyotei after this call, so the call is expected to fill
                ' them.
                Me.TC.L_TC_KANTEN_MINI.GetHaitenTotal(Me.TCN, syGaki.Gaki, CS.clsCst.ミニテスト区分.第1回, subjectCd,
                                    String.Empty, -1, kantenBase, kantenHyotei)

                ' The weight stored on the tangen is the one already rounded to two decimal places
                ' above, and each kanten's Ex values use it.
                tangen.MiniTestOmomi = miniTest.OmomiRitu
                tangen.BaseHaitenGoukei = kantenBase    '最小問題数の扱い
                tangen.HaitenGoukei = kantenHyotei

                '元々選択した観点で算出する

                Dim lstKanteCd As List(Of Integer) = Me.TC.L_TC_TANGEN_MINI.GetAllKanten(syGaki.Gaki, clsSysConst.ミニテスト区分.第1回, subjectCd, ComShare.CS.clsCst.Enum集計単位.観点)
                ' The kanten codes are numbered 1, 2, 3 in the order GetAllKanten returns them,
                ' and that number is stored as Nyujun.
                Dim nyujun As Integer = 1   '理科観点の場合導入順を１からセットする
                For Each kantenCd As Integer In lstKanteCd
                    ' Each kanten record is built from scratch, with HoryuFlg and DelFlg 0, and
                    ' tied to the tangen created above.
                    Dim kanten As New ComTeacher.TC_KANTEN
                    kanten.TeacherId = G_TeacherId
                    kanten.Nen = G_Nen
                    kanten.Gaki = syGaki.Gaki
                    kanten.SubjectCd = subjectCd
                    kanten.TangenCd = tangen.TangenCd
                    kanten.TangenKbn = tangen.TangenKbn
                    kanten.KantenCd = kantenCd
                    kanten.HoryuFlg = 0
                    kanten.Nyujun = nyujun
                    kanten.DelFlg = 0

                    'ミニテスト評定観点単位での評定取得
                    Me.TC.L_TC_KANTEN_MINI.GetHaitenTotal(Me.TCN, syGaki.Gaki, clsSysConst.ミニテスト区分.第1回, subjectCd,
                                       String.Empty, kantenCd, kantenBase, kantenHyotei)

                    ' kantenBase and kantenHyotei are reused here, refilled for this kanten code
                    ' by the call just above.
                    kanten.Haiten = kantenBase
                    ' Example: Haiten 20 with PerA 80 gives 16 and with PerB 50 gives 10.
                    ' ToRoundUp is applied to 0 places before the CInt.
                    kanten.HyokaA = CInt(clsUtil.ToRoundUp(kanten.Haiten * miniTest.PerA / 100, 0))
                    kanten.HyokaB = CInt(clsUtil.ToRoundUp(kanten.Haiten * miniTest.PerB / 100, 0))
                    kanten.HaitenEx = CDec(kantenHyotei)
                    ' The Ex values scale HyokaA and HyokaB by the tangen weight, e.g. HyokaA 16
                    ' with MiniTestOmomi 50 gives 8.
                    kanten.HyokaAEx = CDec(kanten.HyokaA * tangen.MiniTestOmomi / 100)
                    kanten.HyokaBEx = CDec(kanten.HyokaB * tangen.MiniTestOmomi / 100)
                    ' The kanten is stored before ConvertToTokuten runs for it, so the conversion
                    ' sees this kanten's values.
                    Me.TCN.L_TC_KANTEN.SetData(kanten)

                    '児童分の変換を行う
                    L_JD_TOKUTEN_MINI.ConvertToTokuten(syGaki.Gaki, clsSysConst.ミニテスト区分.第1回, subjectCd, tangen, kanten)

                    nyujun += 1

                Next

                ' Runs once per term and subject, after every kanten of the tangen has been stored
                ' and converted.
                Me.L_JD_TOKUTEN_MINI.ConvertToTangenKanten(syGaki.Gaki, clsSysConst.ミニテスト区分.第1回, subjectCd, tangen.TangenCd)

            Next

        Next

    End Sub

    ''' <summary>
    ''' Returns the weighted percentage of the national average against the national maximum over
    ''' the term's picked tangens, rounded down. Only children's test entries that have matching
    ''' FX_KANTEN data count.
    ''' </summary>
    Public Function ZenkokuTotatsu(ByVal prmL_FX_KANTEN As ComTangen.LIST_FX_KANTEN,
                            ByVal prmGaki As Integer,
                            ByVal prmSubjectCd As Integer
    ) As Integer

        ' Running totals across tangens, each tangen's sum already scaled by its OmomiRitsu.
        ' ikitatta records whether any tangen contributed.
        Dim HaitenGoukei As Integer = 0       '重み付き配点合計
        Dim AvgAllGoukei As Integer = 0
        Dim ikitatta As Boolean = False

        '学期の児童教材取得
        For Each Tangen As TC_TANGEN In Me.TCN.L_TC_TANGEN.PickupTangen(Me.TCN, prmGaki, prmSubjectCd)

            ' Here a test is dropped when the child was absent or has no score, a stricter rule
            ' than the combos use.
            Dim testList As List(Of JD_TEST) = Me.L_JD_TEST.FindList(prmGaki, String.Empty, prmSubjectCd, Tangen.TangenCd)

            ' Removes from the end backwards, so RemoveAt never shifts an entry that has not been
            ' checked yet.
            For i As Integer = testList.Count - 1 To 0 Step -1
                If testList(i).Ketsu = 1 OrElse testList(i).Tokuten = -1 Then
                    'やりなおし
                    testList.RemoveAt(i)
                End If
            Next

            '該当データがない場合、スキップする
            If testList.Count = 0 Then Continue For

            Dim Haiten As Integer = 0
            Dim AvgAll As Integer = 0
            Dim jisseki As Boolean = False

            For Each jdTest As JD_TEST In testList
                '2004.0302　１０／１２未実装観点ロジックをaspjより反映

                '①保留の場合
                If prmSubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語) Then
                    ' For 国語, kanten codes 5 and 6 are skipped.
                    If jdTest.KantenCd = 5 OrElse jdTest.KantenCd = 6 Then Continue For
                End If

                Dim FxKanten As ComTangen.FX_KANTEN

                ' The national data is matched on G_Nendo, the tangen, and the test's Nyujun and
                ' KantenCd. A result with an empty TangenCd, or with AvgAll -1, adds nothing.
                FxKanten = prmL_FX_KANTEN.FindData(G_Nendo, Tangen.TangenCd, _
                                                                     jdTest.Nyujun, jdTest.KantenCd)

                '該当データがない場合、スキップする
                If String.IsNullOrEmpty(FxKanten.TangenCd) Then
                    '2004.0302　１０／１２以下ロジックをaspjより反映
                    '②実施該当が未入力の場合
                ElseIf FxKanten.AvgAll <> -1 Then
                    '  シーケンス③合計得点,合計平均点に加算
                    AvgAll = AvgAll + FxKanten.AvgAll
                    Haiten = Haiten + FxKanten.Haiten
                    jisseki = True
                End If

            Next

            ' A tangen contributes only if at least one of its entries found national data.
            If Not jisseki Then Continue For

            ' Example: Haiten 40 and AvgAll 30 at OmomiRitsu 50 add 20 and 15 to the totals. If
            ' that is the only tangen, the result is 15 × 100 / 20 = 75.
            HaitenGoukei = HaitenGoukei + CInt(ComShare.clsUtil.ToRoundDown((Haiten * Tangen.OmomiRitsu) / 100, 0))
            AvgAllGoukei = AvgAllGoukei + CInt(ComShare.clsUtil.ToRoundDown((AvgAll * Tangen.OmomiRitsu) / 100, 0))
            ikitatta = True

        Next

        ' -1 means no unit had usable national data, or the weighted maximum is 0. Callers must
        ' keep this apart from a real rate of 0.
        If Not ikitatta OrElse HaitenGoukei = 0 Then Return -1

        ' The average total is multiplied by 100 before the division and rounded down, giving a
        ' whole-number percentage.
        Return CInt(ComShare.clsUtil.ToRoundDown((AvgAllGoukei * 100) / HaitenGoukei, 0))

    End Function

End Class
