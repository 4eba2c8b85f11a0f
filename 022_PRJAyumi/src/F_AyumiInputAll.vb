' Lets the user choose one subject or subject group and one evaluation letter, and returns both to
' the caller through SubjectCd and Hyoka. On load, ProcInit changes the hint labels in 校務連携 mode
' and fills both combo boxes. The length of the evaluation list comes from GetGakDankai, which
' reads either the layout in G_Page or a saved print default, depending on ExecMode. Pressing OK
' runs ProcExecute, which copies the current selections into the result fields. The caller must
' set ExecMode before the form loads, because ProcInit and GetGakDankai read it during Load, and
' should read the results only after OK.
Imports PRJ_Ayumi.mdlGlobal
Imports ComLib
Imports ComLib.clsReportMain
Imports ComDB
Imports TaldeLix
Imports ComTeacher
Imports ComDialog
Imports ComShare
Imports ComShare.GL
Imports ComShare.CS
Imports PRJ_TsutiSakusei
Imports PRJ_TsutiSakusei.mdlDefine

Public Class F_AyumiInputAll
    Inherits ComControl.ComHimaSubFormA

    Public Enum 起動モード
        通知表
        校務連携
    End Enum

    '画面Property定義
    Private _ExecMode As 起動モード = 起動モード.通知表
    ''' <summary>
    ''' This is read during Form_Load, so setting it after the form is shown does not change the
    ''' labels or the evaluation list.
    ''' </summary>
    Public WriteOnly Property ExecMode() As 起動モード
        Set(ByVal value As 起動モード)
            _ExecMode = value
        End Set
    End Property
    Private _外国語使用 As Boolean = False
    Public WriteOnly Property 外国語使用() As Boolean
        Set(ByVal value As Boolean)
            _外国語使用 = value
        End Set
    End Property

    '処理結果Property定義

    Private _SubjectCd As String = String.Empty
    Public ReadOnly Property SubjectCd() As String
        Get
            Return _SubjectCd
        End Get
    End Property
    Private _Hyoka As String = String.Empty
    ''' <summary>
    ''' Holds the ValueMember of the chosen evaluation row, a single letter from "A" to "E", and
    ''' stays empty until OK is pressed.
    ''' </summary>
    Public ReadOnly Property Hyoka() As String
        Get
            Return _Hyoka
        End Get
    End Property

    '内部変数定義 
    Private _LoadFlg As Boolean = False '初期処理実行中フラグ

    ''' <summary>
    ''' These sentinel subject codes are placed ahead of the real subjects in the subject list.
    ''' ProcExecute returns them as text, so choosing the 2-subject entry gives SubjectCd "-2" and
    ''' the all-subjects entry gives "-1".
    ''' </summary>
    Private ReadOnly _AL_SUBJECT As Integer = -1
    Private ReadOnly _AL_SUBJECT_4 As Integer = -4
    Private ReadOnly _AL_SUBJECT_2 As Integer = -2
    Private ReadOnly _外国語教科コード As Integer = 11

#Region " 画面イベントの制御 "

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Finally resets the flag even when ProcInit throws, so the form is never left marked
        ' as initialising.
        Try
            '初期処理開始
            _LoadFlg = True '初期処理開始

            ProcInit()

        Finally
            '初期処理終了
            _LoadFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' [OK]ボタン押下
    ''' </summary>
    ''' <remarks>実行処理を行う</remarks>
    Protected Overrides Function OnOkButton() As Boolean
        ' ProcExecute always returns True, so OK is never refused here once the selections are
        ' captured.
        Return ProcExecute()
    End Function
#End Region

#Region " 初期表示 "
    ''' <summary>
    ''' 初期処理
    ''' </summary>
    Private Sub ProcInit()
        '校務連携起動時は画面のラベルのみ変更する
        If _ExecMode = 起動モード.校務連携 Then
            lblTitle1.Text = "(チェックボックスにチェックが入っている教科・観点には貼り付きません。)"
            lblTitle2.Text = "(注意)すでに評価を編集している場合は上書きされます。"
        End If

        CreateComboBox()    'コンボBOXの作成

    End Sub

#End Region

#Region " 実行処理 "
    Private Function ProcExecute() As Boolean

        ' Every entry in the subject list, sentinels included, is a SY_SUBJECT, so this cast
        ' covers every selectable entry; the code is turned into text for the caller.
        Dim subject As SY_SUBJECT = CType(cmbSubjectCd.SelectedItem, SY_SUBJECT)
        _SubjectCd = CStr(subject.SubjectCd)
        _Hyoka = CStr(cmbHyoka.SelectedValue)

        Return True
    End Function

#End Region

#Region " コンボボックスの作成 "

    ''' <summary>
    ''' コンボボックスの作成
    ''' </summary>
    Private Sub CreateComboBox()

        '教科のコンボボックスの作成
        SetSubjectCombo(Me.cmbSubjectCd)
        '評価のコンボボックスの作成
        SetHyokaCombo(Me.cmbHyoka)

    End Sub

    ''' <summary>
    ''' 教科のコンボボックスの作成
    ''' </summary>
    Private Sub SetSubjectCombo(ByVal cmbObj As ComControl.ComClassicComboBox)

        ' The all-subjects entry is always added first, and it becomes the default selection at
        ' the end of this method.
        Dim SYItem As New SY_SUBJECT
        SYItem.SubjectCd = _AL_SUBJECT
        SYItem.SubjectNm = "全教科"
        Me.cmbSubjectCd.Items.Add(SYItem)

        ' The group entry appears when at least one of Japanese, social studies, arithmetic or
        ' science is in use for the current grade.
        If clsUtil.CheckUseSubject(clsGlobal.G_Nen, CS.clsCst.教科コード.国語.ToID) OrElse _
           clsUtil.CheckUseSubject(clsGlobal.G_Nen, CS.clsCst.教科コード.社会.ToID) OrElse _
           clsUtil.CheckUseSubject(clsGlobal.G_Nen, CS.clsCst.教科コード.算数.ToID) OrElse _
           clsUtil.CheckUseSubject(clsGlobal.G_Nen, CS.clsCst.教科コード.理科.ToID) Then
            Dim SYItem4 As New SY_SUBJECT
            ' From grade 5 the code stays -4 but the label names five subjects, adding foreign
            ' language. For example, G_Nen = 5 shows "5教科(国社算理外)" and G_Nen = 3 shows "4教科(国社算理)".
            If clsGlobal.G_Nen >= 5 Then
                SYItem4.SubjectCd = _AL_SUBJECT_4
                SYItem4.SubjectNm = "5教科(国社算理外)"
            Else
                SYItem4.SubjectCd = _AL_SUBJECT_4
                SYItem4.SubjectNm = "4教科(国社算理)"
            End If
            Me.cmbSubjectCd.Items.Add(SYItem4)
        End If

        ' The 2-subject entry needs only Japanese or arithmetic to be in use.
        If clsUtil.CheckUseSubject(clsGlobal.G_Nen, CS.clsCst.教科コード.国語.ToID) OrElse _
           clsUtil.CheckUseSubject(clsGlobal.G_Nen, CS.clsCst.教科コード.算数.ToID) Then
            Dim SYItem2 As New SY_SUBJECT
            SYItem2.SubjectCd = _AL_SUBJECT_2
            SYItem2.SubjectNm = "2教科(国算)"
            Me.cmbSubjectCd.Items.Add(SYItem2)
        End If

        '対象テストの教科取得
        For Each testItem As SY_SUBJECT In DBGlobal.G_SY.L_SY_SUBJECT.GetTestSubject(False, clsGlobal.G_Nen)

            ' For a subject teacher (専科), subjects that fail CheckSenkaSubject are left out of
            ' the list.
            If clsGlobal.G_TeacherKbn.ToString() = CS.clsCst.先生区分.専科.ToID() Then
                If Not DBGlobal.G_TC.CheckSenkaSubject(clsGlobal.G_Nen, testItem.SubjectCd) Then
                    Continue For
                End If
            End If

            Me.cmbSubjectCd.Items.Add(testItem)
        Next

        Me.cmbSubjectCd.SelectedItem = SYItem

    End Sub

    ''' <summary>
    ''' 評価のコンボボックスの作成
    ''' </summary>
    Private Sub SetHyokaCombo(ByVal cmbObj As ComControl.ComClassicComboBox)

        'コンボデータ保持用のDataTable作成
        Dim dt As DataTable = New DataTable
        dt.Columns.Add("Hyoka", System.Type.GetType("System.String"))
        dt.Columns.Add("HyokaNm", System.Type.GetType("System.String"))
        Dim Dandai As Integer = 0
        ' Any level other than 4 or 5 falls back to three letters, so a level of 2 or 0 still
        ' gives A, B and C.
        Select Case GetGakDankai(clsGlobal.G_Gaki)
            Case 5
                Dandai = 5
            Case 4
                Dandai = 4
            Case Else
                Dandai = 3
        End Select
        ' Rows are added in order, so row 0 is always "A" and the letters stop at the chosen
        ' level; level 4 gives A to D.
        For i As Integer = 1 To Dandai
            Dim dr As DataRow = dt.NewRow
            Select Case i
                Case 1
                    dr.Item("Hyoka") = "A"
                    dr.Item("HyokaNm") = "A"
                Case 2
                    dr.Item("Hyoka") = "B"
                    dr.Item("HyokaNm") = "B"
                Case 3
                    dr.Item("Hyoka") = "C"
                    dr.Item("HyokaNm") = "C"
                Case 4
                    dr.Item("Hyoka") = "D"
                    dr.Item("HyokaNm") = "D"
                Case 5
                    dr.Item("Hyoka") = "E"
                    dr.Item("HyokaNm") = "E"
            End Select
            dt.Rows.Add(dr)
        Next
        Me.cmbHyoka.CreateList(dt)
        Me.cmbHyoka.ValueMember = "Hyoka"
        Me.cmbHyoka.DisplayMember = "HyokaNm"

        ' The first row, "A", is preselected, so Hyoka has a value even if the user never touches
        ' the list.
        Me.cmbHyoka.SelectedIndex = 0

    End Sub

#End Region

#Region "学期座席表画面のように学期と観点数に関するメソッド"
    ''' <summary>
    ''' Returns the current term, except that a listed page whose report setting is Sigle maps to
    ''' term 1; any other page keeps the current term.
    ''' </summary>
    Private Function GetSyoshikiGaki(ByVal Page As EnumPage) As Integer

        Dim selGaki As Integer = clsGlobal.G_Gaki

        Select Case Page
            Case EnumPage.HYOSHI
                If G_Page(clsGlobal.G_Nen).HYOSHI.Report = EnumReport.Sigle Then
                    selGaki = 1
                End If
            Case EnumPage.GAKUSYU
                If G_Page(clsGlobal.G_Nen).GAKUSYU.Report = EnumReport.Sigle Then
                    selGaki = 1
                End If
            Case EnumPage.SEIKATSU
                If G_Page(clsGlobal.G_Nen).SEIKATSU.Report = EnumReport.Sigle Then
                    selGaki = 1
                End If
            Case EnumPage.SYURYOSYO
                If G_Page(clsGlobal.G_Nen).SYURYOSYO.Report = EnumReport.Sigle Then
                    selGaki = 1
                End If
        End Select

        Return selGaki

    End Function

    ''' <summary>
    ''' Returns how many evaluation levels to offer for the given term, taking the value from a
    ''' source chosen by ExecMode.
    ''' </summary>
    Private Function GetGakDankai(ByVal Gaki As Integer) As Integer
        Select Case _ExecMode
            '通常起動の場合
            Case 起動モード.通知表
                ' When the first column setting is 1, the level comes from the per-term detail
                ' setting; otherwise the saved column count for the term is used.
                If G_Page(clsGlobal.G_Nen).GAKUSYU.GakusyuRetsuSu(1) = 1 Then
                    '1列目決定
                    Return G_Page(clsGlobal.G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(Gaki).Dankai
                Else
                    Return G_Page(clsGlobal.G_Nen).GAKUSYU.GakusyuRetsuSuSave(Gaki)
                End If
                '校務支援連携起動の場合
            Case 起動モード.校務連携
                ' The key joins a fixed prefix with the current year and term, taken from G_Gaki
                ' rather than the Gaki argument. For example, year 3 and term 2 give
                ' "F_KantenSettei32".
                Dim tmpTidPrintDefaultMst As TC_PRINT_DEFAULT = _
                    DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("F_KantenSettei" & clsGlobal.G_Nen.ToString() & clsGlobal.G_Gaki.ToString())
                ' A record with an empty TeacherId counts as not saved and gives the default of
                ' three levels; otherwise S01 holds the level count.
                If Not String.IsNullOrEmpty(tmpTidPrintDefaultMst.TeacherId) Then
                    Return CInt(tmpTidPrintDefaultMst.S01)
                Else
                    Return 3
                End If
        End Select
    End Function
#End Region

End Class
