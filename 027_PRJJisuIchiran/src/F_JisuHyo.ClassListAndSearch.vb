' Builds the grid of hour labels and the list of classes, students and non-homeroom teachers for
' F_JisuHyo, and reloads the data whenever the list selection changes. subSetlblHyou creates the
' label grid in three panels. subSetClass fills lstNenClass from the database, selects the first
' entry, sets the term combo and month range, and then calls getData. getData reads the selected
' row and loads schedule, subject and hours lists into a fresh C_CL, plus the teacher's period
' record into D_TC_PERIOD. _LoadFlg is shared: it stays set for the whole of subSetClass and of
' the selection handler, so list events raised while binding or reloading are ignored, and it is
' cleared in Finally blocks next to the database disconnect.
Option Explicit On

Imports GL = ComShare.GL.clsGlobal
Imports CS = ComShare.CS.clsCst


Partial Public Class F_JisuHyo
    Inherits ComControl.ComHimaFormB

#Region "メンバ変数定義"

    '初期ロード中の処理スキップフラグ


#End Region

    ''' <summary>月、学期、年に応じたラベルにデータをセット</summary>
    Private Sub subSetlblHyou()
        Try
            Dim lblMonth As ComControl.ComHimaLabel
            Dim lblGakki As ComControl.ComHimaLabel
            Dim lblNen As ComControl.ComHimaLabel
            Dim lblJisu As ComControl.ComHimaLabel
            Dim lblSubj As Label

            ' Holds the five name prefixes for the current panel; indexes 0 to 4 map to the five
            ' columns built below, and the list is emptied at the end of each panel pass.
            Dim setlblarray As New ArrayList
            Dim pnlcnt As Integer
            ' Three passes, one per panel: pass 1 uses the month prefixes and panGlaff1, pass 2
            ' the term prefixes and panGlaff2, pass 3 the year prefixes and panGlaff3.
            For pnlcnt = 1 To 3
                Dim pnlFlg As Integer = 0
                Select Case pnlcnt
                    Case 1
                        For i = 0 To 4
                            setlblarray.Add(Me.strlblMonth(i))
                        Next
                        ' Only the first panel shifts its columns right, by 79 pixels; panels 2
                        ' and 3 keep pnlFlg at 0, so their column x positions are -1, 30, 61, 92
                        ' and 123.
                        pnlFlg = 79
                    Case 2
                        For i = 0 To 4
                            setlblarray.Add(Me.strlblGakki(i))
                        Next
                    Case 3
                        For i = 0 To 4
                            setlblarray.Add(Me.strlblNen(i))
                        Next
                End Select

                '授業時数指導要録ラベル設定
                For i = 0 To 39
                    '月・学期・年ラベル
                    lblMonth = New ComControl.ComHimaLabel
                    lblGakki = New ComControl.ComHimaLabel
                    lblNen = New ComControl.ComHimaLabel
                    lblJisu = New ComControl.ComHimaLabel
                    lblSubj = New Label

                    With lblMonth
                        ' Each control name is the column prefix followed by the row index 0 to
                        ' 39, so every row gets a distinct name for each column within a panel.
                        .Name = setlblarray(0).ToString() & i
                        ' Columns sit 31 pixels apart with width 32, and rows 23 apart with height
                        ' 24, so neighbouring FixedSingle borders overlap by one pixel and draw as
                        ' single grid lines; for example, row 10 of panel 1 starts at x 78, y 229.
                        .Location = New Point(-1 + pnlFlg, -1 + (23 * i))
                        .Size = New Size(32, 24)
                        .BorderStyle = BorderStyle.FixedSingle
                        .TextAlign = ContentAlignment.MiddleRight
                        .Text = ""
                    End With
                    ' -1 marks the font size as not yet recorded; the first label created supplies
                    ' it, and every later label and pass leaves it unchanged.
                    If _FontSize = -1 Then _FontSize = lblMonth.Font.Size
                    With lblGakki
                        .Name = setlblarray(1).ToString() & i
                        .Location = New Point(30 + pnlFlg, -1 + (23 * i))
                        .Size = New Size(32, 24)
                        .BorderStyle = BorderStyle.FixedSingle
                        .TextAlign = ContentAlignment.MiddleRight
                        .Text = ""
                    End With
                    With lblNen
                        .Name = setlblarray(2).ToString() & i
                        .Location = New Point(61 + pnlFlg, -1 + (23 * i))
                        .Size = New Size(32, 24)
                        .BorderStyle = BorderStyle.FixedSingle
                        .TextAlign = ContentAlignment.MiddleRight
                        .Text = ""
                    End With
                    With lblJisu
                        .Name = setlblarray(3).ToString() & i
                        .Location = New Point(92 + pnlFlg, -1 + (23 * i))
                        .Size = New Size(32, 24)
                        .BorderStyle = BorderStyle.FixedSingle
                        .TextAlign = ContentAlignment.MiddleRight
                        .Text = ""
                    End With
                    ' The last column is a plain Label, 117 pixels wide and left aligned, unlike
                    ' the four right-aligned number cells before it.
                    With lblSubj
                        .Name = setlblarray(4).ToString() & i
                        .Location = New Point(123 + pnlFlg, -1 + (23 * i))
                        .Size = New Size(117, 24)
                        .BorderStyle = BorderStyle.FixedSingle
                        .TextAlign = ContentAlignment.MiddleLeft
                        .Text = ""
                    End With

                    ' Each pass adds its five labels per row to its own panel, which gives 200
                    ' controls per panel and 600 in all.
                    Select Case pnlcnt
                        Case 1
                            With Me.panGlaff1.Controls
                                .Add(lblMonth)
                                .Add(lblGakki)
                                .Add(lblNen)
                                .Add(lblJisu)
                                .Add(lblSubj)
                            End With
                        Case 2
                            With Me.panGlaff2.Controls
                                .Add(lblMonth)
                                .Add(lblGakki)
                                .Add(lblNen)
                                .Add(lblJisu)
                                .Add(lblSubj)
                            End With
                        Case 3
                            With Me.panGlaff3.Controls
                                .Add(lblMonth)
                                .Add(lblGakki)
                                .Add(lblNen)
                                .Add(lblJisu)
                                .Add(lblSubj)
                            End With
                    End Select
                Next
                ' Clearing is required: without it, the next pass would append its prefixes at
                ' indexes 5 to 9, and indexes 0 to 4 would still hold the first panel's names.
                setlblarray.Clear()
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

#Region "初回処理"

    ''' <summary>
    ''' 初期表示処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetClass()

        Try

            '初期ロード処理中フラグ更新
            Me._LoadFlg = True

            ' The flag set above stops lstNenClass_SelectedIndexChanged from acting while the
            ' DataSource is bound and index 0 is selected below; the connection opened here is
            ' closed in Finally whatever happens.
            ComDB.DBGlobal.G_DB.Connect()

            ' The class list is read once and filtered twice below: first for homeroom teachers
            ' with their classes, then for non-homeroom subject teachers.
            Dim LIST_TC_CLASS As New ComTeacher.LIST_TC_CLASS(ComDB.DBGlobal.G_DB, "")     '職員担任クラスリスト
            Dim dtSet As DataTable                                                     'データテーブル

            'データテーブル作成
            dtSet = New DataTable

            'データテーブルのテーブル構成作成
            dtSet.Columns.Add("TeacherId", Type.GetType("System.String"))
            dtSet.Columns.Add("TeacherKbn", Type.GetType("System.Int32"))
            dtSet.Columns.Add("TeacherNm", Type.GetType("System.String"))
            dtSet.Columns.Add("Nen", Type.GetType("System.String"))
            dtSet.Columns.Add("Kumi", Type.GetType("System.String"))
            dtSet.Columns.Add("ClassId", Type.GetType("System.String"))
            dtSet.Columns.Add("ClassKbn", Type.GetType("System.Int32"))
            dtSet.Columns.Add("JidoId", Type.GetType("System.String"))
            dtSet.Columns.Add("JidoNm", Type.GetType("System.String"))
            dtSet.Columns.Add("HyoujiNM", Type.GetType("System.String"))
            dtSet.Columns.Add("HyoujiNM2", Type.GetType("System.String"))
            dtSet.Columns.Add("HyoujiNM3", Type.GetType("System.String"))
            ' id equals the running row counter, which starts at 1, and serves as the ListBox
            ' ValueMember; HyoujiNM is the text the list shows, and HyoujiNM2 and HyoujiNM3 are
            ' alternative labels.
            dtSet.Columns.Add("id", Type.GetType("System.Int32"))               '一意
            dtSet.Columns.Add("Gakisei", Type.GetType("System.Int32"))          '1・2学期制
            dtSet.Columns.Add("Period1F", Type.GetType("System.String"))
            dtSet.Columns.Add("Period1T", Type.GetType("System.String"))
            dtSet.Columns.Add("Period2F", Type.GetType("System.String"))
            dtSet.Columns.Add("Period2T", Type.GetType("System.String"))
            dtSet.Columns.Add("Period3F", Type.GetType("System.String"))
            dtSet.Columns.Add("Period3T", Type.GetType("System.String"))
            dtSet.Columns.Add("Period4F", Type.GetType("System.String"))
            dtSet.Columns.Add("Period4T", Type.GetType("System.String"))

            ' One counter is shared by all three kinds of row, so ids and display numbers run on
            ' without gaps across classes, students and subject teachers.
            Dim workRowCount As Integer = 1                                             'データテーブル行数

            'クラスの分だけループ
            For Each clsTeacherClass As ComTeacher.TC_CLASS In LIST_TC_CLASS.FindList(CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.先生区分.クラス担任)), CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.クラス区分.クラス担任)))

                'クラスの授業期間を取得
                Dim LIST_TC_PERIOD As ComTeacher.LIST_TC_PERIOD = Nothing                   '職員授業期間リスト
                LIST_TC_PERIOD = New ComTeacher.LIST_TC_PERIOD(ComDB.DBGlobal.G_DB, clsTeacherClass.TeacherId)
                ' Teachers with no period record, shown by an empty TeacherId in FindData, are
                ' skipped, and so are their students.
                If LIST_TC_PERIOD Is Nothing = False AndAlso _
                    String.IsNullOrEmpty(LIST_TC_PERIOD.FindData.TeacherId) = False Then

                    'マスター科目データ読込
                    Dim LIST_JD_MSUBJECT As New ComClass.LIST_JD_MSUBJECT(ComDB.DBGlobal.G_DB, clsTeacherClass.TeacherId, ComClass.LIST_JD_MSUBJECT.Enum週案種別.クラス, clsTeacherClass.Nen, clsTeacherClass.ClassId)
                    ' A class row is added only when the class has at least one subject, and its
                    ' student rows are considered only inside this branch.
                    If LIST_JD_MSUBJECT.LIST.Count > 0 Then
                        Dim drNew As DataRow = dtSet.NewRow()
                        '新しい列へ値をセット
                        drNew("TeacherId") = clsTeacherClass.TeacherId
                        drNew("TeacherKbn") = clsTeacherClass.TeacherKbn
                        drNew("TeacherNm") = clsTeacherClass.TeacherNm
                        drNew("Nen") = clsTeacherClass.Nen
                        drNew("Kumi") = clsTeacherClass.Kumi
                        drNew("ClassId") = clsTeacherClass.ClassId
                        drNew("ClassKbn") = clsTeacherClass.ClassKbn
                        drNew("JidoId") = String.Empty
                        drNew("JidoNm") = String.Empty
                        ' For row 3 with Nen 4 and Kumi 2, this gives " 3  4年 2組 " followed by the
                        ' teacher name and " 先生"; PadLeft(2) right-aligns numbers up to 99.
                        drNew("HyoujiNM") = workRowCount.ToString.PadLeft(2) & "  " & clsTeacherClass.Nen & "年 " & clsTeacherClass.Kumi & "組 " & clsTeacherClass.TeacherNm & " 先生"
                        drNew("HyoujiNM2") = clsTeacherClass.Nen & "年 " & clsTeacherClass.Kumi & "組" & clsTeacherClass.TeacherNm & " 先生"
                        '_▲_を文字列として検索するため
                        drNew("HyoujiNM3") = clsTeacherClass.Nen & "年 " & clsTeacherClass.Kumi & "組_" & clsTeacherClass.TeacherNm & "先生"
                        drNew("id") = workRowCount
                        ' Each row carries its own copy of the teacher's term system and period
                        ' dates, so later code can read them from the selected row without another
                        ' query.
                        drNew("Gakisei") = LIST_TC_PERIOD.FindData.Gakisei
                        drNew("Period1F") = LIST_TC_PERIOD.FindData.Period1F
                        drNew("Period1T") = LIST_TC_PERIOD.FindData.Period1T
                        drNew("Period2F") = LIST_TC_PERIOD.FindData.Period2F
                        drNew("Period2T") = LIST_TC_PERIOD.FindData.Period2T
                        drNew("Period3F") = LIST_TC_PERIOD.FindData.Period3F
                        drNew("Period3T") = LIST_TC_PERIOD.FindData.Period3T
                        drNew("Period4F") = LIST_TC_PERIOD.FindData.Period4F
                        drNew("Period4T") = LIST_TC_PERIOD.FindData.Period4T
                        'データテーブルにADD
                        dtSet.Rows.Add(drNew)
                        workRowCount += 1

                        'クラスの時、児童で処理、児童周案取得
                        If LIST_TC_PERIOD.LIST(0).JidoSyuuan = 1 Then
                            'マスタークラスデータ読込
                            Dim LIST_JD_BASE As New ComClass.LIST_JD_BASE(ComDB.DBGlobal.G_DB, Nothing, clsTeacherClass.ClassId)
                            For Each clsClass As ComClass.JD_BASE In LIST_JD_BASE.LIST
                                'マスター科目データ読込
                                Dim LIST_JD_JISUU As New ComClass.LIST_JD_JISUU(ComDB.DBGlobal.G_DB, clsTeacherClass.TeacherId, ComClass.LIST_JD_JISUU.Enum週案種別.児童, clsTeacherClass.Nen, clsClass.JidoId)
                                If LIST_JD_JISUU.LIST.Count > 0 Then
                                    Dim drNew2 As DataRow = dtSet.NewRow()
                                    '新しい列へ値をセット
                                    drNew2("TeacherId") = clsTeacherClass.TeacherId
                                    drNew2("TeacherKbn") = clsTeacherClass.TeacherKbn
                                    drNew2("TeacherNm") = clsTeacherClass.TeacherNm
                                    drNew2("Nen") = clsTeacherClass.Nen
                                    drNew2("Kumi") = clsTeacherClass.Kumi
                                    drNew2("ClassId") = clsTeacherClass.ClassId
                                    drNew2("ClassKbn") = clsTeacherClass.ClassKbn
                                    drNew2("JidoId") = clsClass.JidoId
                                    drNew2("JidoNm") = clsClass.Name
                                    ' Student rows show only the number and the student name, and
                                    ' HyoujiNM2 indents the name so it reads under its class row.
                                    drNew2("HyoujiNM") = workRowCount.ToString.PadLeft(2) & "  " & clsClass.Name
                                    drNew2("HyoujiNM2") = " 　 " & clsClass.Name
                                    '_▲_を文字列として検索するため
                                    drNew2("HyoujiNM3") = clsTeacherClass.Nen & "年 " & clsTeacherClass.Kumi & "組_" & clsTeacherClass.TeacherNm & "先生_児童名_" & clsClass.Name
                                    drNew2("id") = workRowCount
                                    drNew2("Gakisei") = LIST_TC_PERIOD.FindData.Gakisei
                                    drNew2("Period1F") = LIST_TC_PERIOD.FindData.Period1F
                                    drNew2("Period1T") = LIST_TC_PERIOD.FindData.Period1T
                                    drNew2("Period2F") = LIST_TC_PERIOD.FindData.Period2F
                                    drNew2("Period2T") = LIST_TC_PERIOD.FindData.Period2T
                                    drNew2("Period3F") = LIST_TC_PERIOD.FindData.Period3F
                                    drNew2("Period3T") = LIST_TC_PERIOD.FindData.Period3T
                                    drNew2("Period4F") = LIST_TC_PERIOD.FindData.Period4F
                                    drNew2("Period4T") = LIST_TC_PERIOD.FindData.Period4T
                                    'データテーブルにADD
                                    dtSet.Rows.Add(drNew2)
                                    workRowCount += 1

                                End If

                            Next clsClass

                        End If

                    End If

                End If

            Next clsTeacherClass

            'EXCEL出力用データ格納パラメータ
            Dim tcSei As New Collection
            '先生区分 = 1　　クラス区分 = 1
            For Each clsTC As ComTeacher.TC_CLASS In LIST_TC_CLASS.FindList(CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.先生区分.担任外)), CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.クラス区分.教科担任)))

                ' A teacher is recorded in tcSei only after a row is added, so one whose subject
                ' list was empty is checked again on any later match.
                If tcSei.Contains(clsTC.TeacherId) = True Then
                    Continue For
                End If

                'クラスの授業期間を取得
                Dim LIST_TC_PERIOD As ComTeacher.LIST_TC_PERIOD = Nothing       '職員授業期間リスト
                LIST_TC_PERIOD = New ComTeacher.LIST_TC_PERIOD(ComDB.DBGlobal.G_DB, clsTC.TeacherId)
                If LIST_TC_PERIOD Is Nothing = False AndAlso _
                    String.IsNullOrEmpty(LIST_TC_PERIOD.FindData.TeacherId) = False Then
                    '職員
                    'マスター科目データ読込
                    Dim LIST_JD_MSUBJECT As New ComClass.LIST_JD_MSUBJECT(ComDB.DBGlobal.G_DB, clsTC.TeacherId, ComClass.LIST_JD_MSUBJECT.Enum週案種別.職員, 0, " ")
                    If LIST_JD_MSUBJECT.LIST.Count > 0 Then
                        Dim drNew As DataRow = dtSet.NewRow()
                        '新しい列へ値をセット
                        drNew("TeacherId") = clsTC.TeacherId
                        drNew("TeacherKbn") = clsTC.TeacherKbn
                        drNew("TeacherNm") = clsTC.TeacherNm
                        drNew("Nen") = clsTC.Nen
                        drNew("Kumi") = clsTC.Kumi
                        drNew("ClassId") = clsTC.ClassId
                        drNew("ClassKbn") = clsTC.ClassKbn
                        ' Subject-teacher rows leave JidoId and JidoNm unset, so those cells stay
                        ' DBNull and read back as an empty string in getData.
                        drNew("HyoujiNM") = workRowCount.ToString.PadLeft(2) & "  " & clsTC.TeacherNm & " 先生"
                        drNew("HyoujiNM2") = clsTC.TeacherNm & " 先生"
                        '_▲_を文字列として検索するため
                        drNew("HyoujiNM3") = clsTC.TeacherNm & "先生"
                        drNew("id") = workRowCount
                        drNew("Gakisei") = LIST_TC_PERIOD.FindData.Gakisei
                        drNew("Period1F") = LIST_TC_PERIOD.FindData.Period1F
                        drNew("Period1T") = LIST_TC_PERIOD.FindData.Period1T
                        drNew("Period2F") = LIST_TC_PERIOD.FindData.Period2F
                        drNew("Period2T") = LIST_TC_PERIOD.FindData.Period2T
                        drNew("Period3F") = LIST_TC_PERIOD.FindData.Period3F
                        drNew("Period3T") = LIST_TC_PERIOD.FindData.Period3T
                        drNew("Period4F") = LIST_TC_PERIOD.FindData.Period4F
                        drNew("Period4T") = LIST_TC_PERIOD.FindData.Period4T
                        'データテーブルにADD
                        dtSet.Rows.Add(drNew)
                        tcSei.Add(clsTC.TeacherId, clsTC.TeacherId)
                        workRowCount += 1
                    End If

                End If

            Next clsTC
            tcSei = Nothing

            ' Binding the DataTable fills the list; each item shows its HyoujiNM and yields its id
            ' as the value.
            lstNenClass.Items.Clear()
            'ListBoxにデータテーブル読込
            lstNenClass.DataSource = dtSet
            lstNenClass.ValueMember = "id"
            lstNenClass.DisplayMember = "HyoujiNM"

            Dim _TeacherId As String

            ' With no rows, nothing is selected, the combos keep their previous contents and
            ' getData is not called.
            If dtSet.Rows.Count > 0 Then
                lstNenClass.SelectedIndex = 0

                ' SelectedIndex was just set to 0, so this reads the TeacherId of the first row.
                _TeacherId = CType(lstNenClass.DataSource, DataTable).Rows(lstNenClass.SelectedIndex).Item("TeacherId").ToString()

                Dim tc As New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, _TeacherId)
                Dim LIST_TC_PERIOD As ComTeacher.LIST_TC_PERIOD = Nothing                 '職員授業期間リスト
                LIST_TC_PERIOD = New ComTeacher.LIST_TC_PERIOD(ComDB.DBGlobal.G_DB, _TeacherId)

                ' The term combo is built from this teacher's record and period list before a term
                ' value is chosen below.
                cmbGaki.Initialize(tc, False, False, False, True, LIST_TC_PERIOD)

                '今日の日付が処理するクラスの期間1ならば1学期、期間2であれば2学期、3ならば3学期
                If Now.ToString("yyyyMMdd") >= dtSet.Rows(lstNenClass.SelectedIndex)("Period1F") And _
                  Now.ToString("yyyyMMdd") <= dtSet.Rows(lstNenClass.SelectedIndex)("Period1T") Then
                    cmbGaki.SelectedValue = 1
                ElseIf Now.ToString("yyyyMMdd") >= dtSet.Rows(lstNenClass.SelectedIndex)("Period2F") And _
                  Now.ToString("yyyyMMdd") <= dtSet.Rows(lstNenClass.SelectedIndex)("Period2T") Then
                    cmbGaki.SelectedValue = 2
                ElseIf Now.ToString("yyyyMMdd") >= dtSet.Rows(lstNenClass.SelectedIndex)("Period3F") And _
                  Now.ToString("yyyyMMdd") <= dtSet.Rows(lstNenClass.SelectedIndex)("Period3T") Then
                    cmbGaki.SelectedValue = 3
                Else
                    cmbGaki.SelectedValue = 1
                End If

                ' The month range is chosen by GL.G_Gaki: a value of 1, 2 or 3 passes that term's
                ' From and To dates to setmonthcmb, and any other value makes no call.
                Select Case GL.G_Gaki
                    Case 1
                        setmonthcmb(dtSet.Rows(lstNenClass.SelectedIndex)("Period1F"), dtSet.Rows(lstNenClass.SelectedIndex)("Period1T"))
                    Case 2
                        setmonthcmb(dtSet.Rows(lstNenClass.SelectedIndex)("Period2F"), dtSet.Rows(lstNenClass.SelectedIndex)("Period2T"))
                    Case 3
                        setmonthcmb(dtSet.Rows(lstNenClass.SelectedIndex)("Period3F"), dtSet.Rows(lstNenClass.SelectedIndex)("Period3T"))
                End Select

                'SQL再度取得
                getData()
            End If

        Catch ex As Exception
            Throw
        Finally
            ' This runs on success and on failure alike, so the connection is released and the
            ' list handler is re-enabled even if loading throws.
            ComDB.DBGlobal.G_DB.DisConnect(True)

            '初期ロード処理中フラグ更新
            _LoadFlg = False

        End Try

    End Sub

#End Region

#Region "共通処理"

    ''' <summary>
    ''' 検索判定処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub ProcSearch(ByVal Reason As 画面表示理由, ByVal ParamArray params() As Object)
        ' The labels are cleared and the scroll reset first; the month, term and year sets are
        ' then filled in that order.
        lblsbjClear()
        subResetScroll()
        subSetMonthSpr()
        subSetGakkiSpr()
        subSetNenSpr()
    End Sub

    ''' <summary>
    ''' 共通データ取得処理(クラス、児童)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getData()

        ' Everything is read from the row at the list's current index, so SelectedIndex must point
        ' at a valid row when this runs.
        Dim dt As DataTable = CType(lstNenClass.DataSource, DataTable)
        Dim ClassId As String
        Dim JidoId As String
        Dim TeacherId As String

        ' WorkNen is a form-level value that outlives this call; for a 担任外 teacher it is reset to
        ' 0 just below.
        WorkNen = CInt(dt.Rows(lstNenClass.SelectedIndex()).Item("Nen").ToString())
        ClassId = dt.Rows(lstNenClass.SelectedIndex()).Item("ClassId").ToString()
        JidoId = dt.Rows(lstNenClass.SelectedIndex()).Item("JidoId").ToString()
        TeacherId = dt.Rows(lstNenClass.SelectedIndex()).Item("TeacherId").ToString()

        ' Non-homeroom rows are recognised by TeacherKbn; Nen 0 and ClassId " " then route them to
        ' the staff branch and match the keys used when the list was built.
        If dt.Rows(lstNenClass.SelectedIndex()).Item("TeacherKbn").ToString() = ComShare.CS.InputCharTypeExtend.ToID(CS.先生区分.担任外) Then
            WorkNen = 0
            ClassId = " "
        End If

        'クラス変更時は初期処理を行う
        C_CL = New ComClass.CL

        ' C_CL is replaced on every call, so no list from an earlier selection survives. The
        ' branch picks the data kind: Nen 0 means a staff row, an empty JidoId means a class row,
        ' and anything else is a student row.
        If WorkNen = 0 Then
            C_CL.L_JD_SYUUAN = New ComClass.LIST_JD_SYUUAN(ComDB.DBGlobal.G_DB, TeacherId, ComClass.LIST_JD_SYUUAN.Enum週案種別.職員, "")
            C_CL.L_JD_MSUBJECT = New ComClass.LIST_JD_MSUBJECT(ComDB.DBGlobal.G_DB, TeacherId, ComClass.LIST_JD_MSUBJECT.Enum週案種別.職員, WorkNen, ClassId)
            C_CL.L_JD_JISUU = New ComClass.LIST_JD_JISUU(ComDB.DBGlobal.G_DB, TeacherId, ComClass.LIST_JD_JISUU.Enum週案種別.職員, WorkNen, ClassId)

        ElseIf String.IsNullOrEmpty(JidoId) Then
            C_CL.L_JD_SYUUAN = New ComClass.LIST_JD_SYUUAN(ComDB.DBGlobal.G_DB, TeacherId, ComClass.LIST_JD_SYUUAN.Enum週案種別.クラス, ClassId)
            C_CL.L_JD_MSUBJECT = New ComClass.LIST_JD_MSUBJECT(ComDB.DBGlobal.G_DB, TeacherId, ComClass.LIST_JD_MSUBJECT.Enum週案種別.クラス, WorkNen, ClassId)
            C_CL.L_JD_JISUU = New ComClass.LIST_JD_JISUU(ComDB.DBGlobal.G_DB, TeacherId, ComClass.LIST_JD_JISUU.Enum週案種別.クラス, WorkNen, ClassId)

        Else
            C_CL.L_JD_SYUUAN = New ComClass.LIST_JD_SYUUAN(ComDB.DBGlobal.G_DB, TeacherId, ComClass.LIST_JD_SYUUAN.Enum週案種別.児童, JidoId)
            ' For a student, the schedule and hours lists are per student, while the subject list
            ' stays at class level, keyed by Nen and ClassId.
            C_CL.L_JD_MSUBJECT = New ComClass.LIST_JD_MSUBJECT(ComDB.DBGlobal.G_DB, TeacherId, ComClass.LIST_JD_MSUBJECT.Enum週案種別.クラス, WorkNen, ClassId)
            C_CL.L_JD_JISUU = New ComClass.LIST_JD_JISUU(ComDB.DBGlobal.G_DB, TeacherId, ComClass.LIST_JD_JISUU.Enum週案種別.児童, WorkNen, JidoId)

        End If

        'クラスの授業期間を取得
        Dim LIST_TC_PERIOD As ComTeacher.LIST_TC_PERIOD = Nothing                 '職員授業期間リスト
        ' D_TC_PERIOD receives the period record of the selected row's teacher, whichever branch
        ' ran above.
        LIST_TC_PERIOD = New ComTeacher.LIST_TC_PERIOD(ComDB.DBGlobal.G_DB, TeacherId)
        D_TC_PERIOD = LIST_TC_PERIOD.FindData()

    End Sub

#End Region

#Region "プロパティ変更"

    ''' <summary>
    ''' プロパティ変更処理 (Change)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub lstNenClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstNenClass.SelectedIndexChanged

        '初期ロード時はスキップ
        If _LoadFlg = True Then
            ' Changes raised while subSetClass binds the list, or while this handler is itself
            ' reloading, end here.
            Exit Sub
        End If

        Try
            '初期ロード処理中フラグ更新
            _LoadFlg = True

            ' Because the flag is set before connecting, any SelectedIndexChanged raised during
            ' the rebuild below exits at once.
            ComDB.DBGlobal.G_DB.Connect()

            Dim dt As DataTable = CType(lstNenClass.DataSource, DataTable)
            Dim TeacherId As String

            TeacherId = dt.Rows(lstNenClass.SelectedIndex()).Item("TeacherId").ToString()

            Dim LIST_TC_PERIOD As ComTeacher.LIST_TC_PERIOD = Nothing                 '職員授業期間リスト
            LIST_TC_PERIOD = New ComTeacher.LIST_TC_PERIOD(ComDB.DBGlobal.G_DB, TeacherId)
            Dim tc As New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, TeacherId)
            ' The term combo is rebuilt for the newly selected teacher, whose term system may
            ' differ from the previous one.
            cmbGaki.Initialize(tc, False, False, False, True, LIST_TC_PERIOD)
            ' The previously used term is kept when the new combo has at least that many items;
            ' for example, G_Gaki 3 against a two-item combo falls back to 1.
            If GL.G_Gaki > cmbGaki.Items.Count Then
                cmbGaki.SelectedValue = 1
            Else
                cmbGaki.SelectedValue = GL.G_Gaki
            End If

            ' As in subSetClass, the month range follows GL.G_Gaki, and values other than 1, 2 or
            ' 3 leave the month combo unchanged.
            Select Case GL.G_Gaki
                Case 1
                    setmonthcmb(dt.Rows(lstNenClass.SelectedIndex)("Period1F"), dt.Rows(lstNenClass.SelectedIndex)("Period1T"))
                Case 2
                    setmonthcmb(dt.Rows(lstNenClass.SelectedIndex)("Period2F"), dt.Rows(lstNenClass.SelectedIndex)("Period2T"))
                Case 3
                    setmonthcmb(dt.Rows(lstNenClass.SelectedIndex)("Period3F"), dt.Rows(lstNenClass.SelectedIndex)("Period3T"))
            End Select

            'SQL再度取得
            getData()

        Catch ex As Exception
            Throw
        Finally
            '初期ロード処理中フラグ更新
            _LoadFlg = False
            ' The disconnect sits in Finally after the flag is cleared, so both steps run even
            ' when loading throws.
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try

        ' This call is outside the Try, so the grid is refreshed only after a successful reload,
        ' with the connection already closed; an early exit during loading skips it as well.
        Call ProcSearch(画面表示理由.再表示)

    End Sub

#End Region


End Class
