''' <summary>
''' A subject combo box that fills itself from teacher data or class data and keeps the shared
''' global subject code in step with its selection. The TC overloads of Initialize list SY_SUBJECT
''' items filtered by the UseSubject flags and by year and teacher rules, preselect the item whose
''' code equals ComShare.GL.clsGlobal.G_SubjectCd, and write the chosen code back. The CL overload
''' switches the control into _Kamoku mode for good and lists JD_MSUBJECT items. SelectedValue reads
''' and writes codes according to that mode, so the item type in the list and _Kamoku must agree.
''' </summary>
Public Class ComHimaSubjectCombo
    Inherits ComHimaCombobox

    Public P_MenuNo As New ComShare.CS.clsCst.メニューNO
    ''' <summary>
    ''' Set to True by the CL overload of Initialize and never reset here; in that mode
    ''' SelectedValue works on SubjectSeqNo instead of SubjectCd.
    ''' </summary>
    Public _Kamoku As Boolean = False

#Region "定数定義"
    ''' <summary>
    ''' Indexed by subject code minus one, so codes 1 to 20 are accepted; only codes 1 to 10 start
    ''' enabled.
    ''' </summary>
    Private _UseSubject As Boolean() = {True, True, True, True, True, True, True, True, True, True, False, False, False, False, False, False, False, False, False, False}
    Private _少人数クラスモードチェック As Boolean = True
    Private _外国語使用 As Boolean = False
    Private _外国語教科変換コード As Integer = CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.外国語))
#End Region

#Region "プロパティ"

    Public Property SelectedValue As Integer
        Get
            ' In subject mode an empty selection yields -1, and the foreign language subject is
            ' reported as 外国語教科変換コード instead of its own code.
            If Not _Kamoku Then
                Dim sbj As TaldeLix.SY_SUBJECT = CType(MyBase.SelectedItem, TaldeLix.SY_SUBJECT)
                If sbj Is Nothing Then
                    Return -1
                End If
                If (sbj.SubjectCd = CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.外国語))) Then
                    Return 外国語教科変換コード
                Else
                    Return sbj.SubjectCd
                End If

            Else
                Dim jd_msubject As ComClass.JD_MSUBJECT = CType(MyBase.SelectedItem(), ComClass.JD_MSUBJECT)
                Return jd_msubject.SubjectSeqNo
            End If
        End Get
        Set(ByVal value As Integer)
            If Not _Kamoku Then

                ' The getter's mapping is reversed before the search. If no item
                ' matches, the selection and G_SubjectCd stay unchanged.
                If value = 外国語教科変換コード Then
                    value = CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.外国語))
                End If
                For i = 0 To Items.Count - 1
                    Dim sbj As TaldeLix.SY_SUBJECT = CType(Items(i), TaldeLix.SY_SUBJECT)
                    If sbj.SubjectCd = value Then
                        SelectedIndex = i
                        ComShare.GL.clsGlobal.G_SubjectCd = Me.SelectedValue
                        Exit For
                    End If
                Next
            Else
                ' In class mode the value is matched against SubjectSeqNo, and the global subject
                ' code is not updated.
                For i = 0 To Items.Count - 1
                    Dim jd_msubject As ComClass.JD_MSUBJECT = CType(Items(i), ComClass.JD_MSUBJECT)
                    If jd_msubject.SubjectSeqNo = value Then
                        SelectedIndex = i
                        Exit Property
                    End If
                Next
            End If
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Default Public Property UseSubject(ByVal prmSubjectCd As Integer) As Boolean
        Get
            Return _UseSubject(prmSubjectCd - 1)
        End Get
        Set(ByVal value As Boolean)
            _UseSubject(prmSubjectCd - 1) = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Public Property 少人数クラスモードチェック As Boolean
        Get
            Return _少人数クラスモードチェック
        End Get
        Set(ByVal value As Boolean)
            _少人数クラスモードチェック = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)> _
    Public Property 外国語使用 As Boolean
        Get
            Return _外国語使用
        End Get
        Set(ByVal value As Boolean)
            _外国語使用 = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(14)> _
    Public Property 外国語教科変換コード As Integer
        Get
            Return _外国語教科変換コード
        End Get
        Set(ByVal value As Integer)
            _外国語教科変換コード = value
        End Set
    End Property

#End Region

#Region "コンストラクタ"
    Public Sub New()
        MyBase.New

        BorderWidth = 2
        DisplayItems = 9
    End Sub
#End Region

#Region "パブリックメソッド"
    ''' <param name="prmTC">使用するTCを選択します。</param>
    Sub Initialize(ByVal prmTC As ComTeacher.TC)

        Dim selectTarget As TaldeLix.SY_SUBJECT = Nothing

        Items.Clear()

        For Each sbj As TaldeLix.SY_SUBJECT In prmTC.SY.L_SY_SUBJECT.LIST
            If Not UseSubject(sbj.SubjectCd) Then Continue For

            Dim select_target As Boolean = False


            With prmTC.D_TC_INFO
                ' Teachers in 参照モード see every enabled subject; all others must also pass
                ' CheckSubjectUse.
                If .TeacherKbn.ToString() <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.参照モード) AndAlso (Not CheckSubjectUse(prmTC, sbj.SubjectCd)) Then Continue For
            End With

            ' When the first authentication flag is off on the score entry menu, 日本史 is left out
            ' of the list.
            If Not ComShare.GL.clsGlobal.G_Authentication(0) AndAlso (P_MenuNo = ComShare.CS.clsCst.メニューNO.得点管理入力) Then
                If sbj.SubjectCd.ToString() = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.日本史) Then
                    Continue For
                End If
            End If

            ' Keeps the item matching the current global code so that a refill preserves the
            ' previous selection; if several match, the last one wins.
            If ComShare.GL.clsGlobal.G_SubjectCd = sbj.SubjectCd Then selectTarget = sbj

            Items.Add(sbj)

        Next sbj

        If (Items.Count > 0) Then
            If selectTarget IsNot Nothing Then
                SelectedItem = selectTarget
            Else
                SelectedIndex = 0
            End If
            ' Writes back through SelectedValue, so a foreign language selection is stored as
            ' 外国語教科変換コード.
            ComShare.GL.clsGlobal.G_SubjectCd = Me.SelectedValue
        Else

            SelectedIndex = -1
            ComShare.GL.clsGlobal.G_SubjectCd = -1

        End If

    End Sub

    Sub Initialize(ByVal prmCL As ComClass.CL)
        ' The width grows by 20 only on the first switch into class mode, so repeated calls do not
        ' keep widening the control.
        If Not _Kamoku Then Me.Width += 20
        _Kamoku = True
        Items.Clear()

        Dim subjectCdList As New List(Of Integer)
        Dim seqList As New List(Of String)

        For Each jd_msubject As ComClass.JD_MSUBJECT In prmCL.L_JD_MSUBJECT.LIST
            If (jd_msubject.KeiHyojiFlg <> 0) Then Continue For
            ' For 総務 teachers an entry that has sub-subjects is replaced by those sub-subjects;
            ' for everyone else, entries with code 99 are skipped.
            If (ComShare.GL.clsGlobal.G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.総務)) Then
                If (jd_msubject.GetSubKamokuCount() = 0) Then
                    Items.Add(jd_msubject)
                    subjectCdList.Add(jd_msubject.SubjectCd)
                Else
                    For Each subject As ComClass.JD_MSUBJECT In jd_msubject.SubKamoku
                        Items.Add(subject)
                        subjectCdList.Add(subject.SubjectCd)
                    Next
                End If
            Else
                If (jd_msubject.SubjectCd = 99) Then Continue For
                ' Duplicates are dropped by a key of code and SenkaNen: two entries with SubjectCd
                ' 3 and SenkaNen 1 both give "3_1", so only the first is listed.
                Dim strSeq As String = jd_msubject.SubjectCd.ToString & "_" & jd_msubject.SenkaNen.ToString
                If Not seqList.Contains(strSeq) Then
                    Items.Add(jd_msubject)
                    seqList.Add(strSeq)
                End If
            End If
        Next
        ' Unlike the TC overloads, this leaves the global subject code untouched.
        If Items.Count > 0 Then SelectedIndex = 0
    End Sub

    Sub Initialize(ByVal prmTC As ComTeacher.TC, ByVal prmNen As Integer)
        Dim selectTarget As TaldeLix.SY_SUBJECT = Nothing

        Items.Clear()

        For Each sbj As TaldeLix.SY_SUBJECT In prmTC.SY.L_SY_SUBJECT.LIST
            If Not UseSubject(sbj.SubjectCd) Then Continue For

            ' A year of 0 turns off the year check, so every enabled subject is listed.
            If prmNen <> 0 Then
                If Not ComShare.clsUtil.CheckUseSubject(prmNen, sbj.SubjectCd.ToString()) Then Continue For
            End If

            If ComShare.GL.clsGlobal.G_SubjectCd = sbj.SubjectCd Then selectTarget = sbj
            Items.Add(sbj)
        Next sbj

        If (Items.Count > 0) Then
            If selectTarget IsNot Nothing Then
                SelectedItem = selectTarget
            Else
                SelectedIndex = 0
            End If
            ComShare.GL.clsGlobal.G_SubjectCd = Me.SelectedValue
        Else

            SelectedIndex = -1
            ComShare.GL.clsGlobal.G_SubjectCd = -1

        End If
    End Sub


    ''' <summary>
    ''' Decides whether a teacher may use a subject in the global year; a null teacher passes once
    ''' the year check is satisfied.
    ''' </summary>
    Private Function CheckSubjectUse(ByVal prmTC As ComTeacher.TC, ByVal intSubjectCd As Integer) As Boolean

        ' On the 評定入力 menu a 科目代表 teacher gets the foreign language subject only when L_TC_SENKA
        ' has a teacher id for that year and subject, and the year check below is skipped.
        If (prmTC IsNot Nothing AndAlso intSubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.外国語) AndAlso prmTC.D_TC_INFO.TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.科目代表) AndAlso P_MenuNo = ComShare.CS.clsCst.メニューNO.評定入力) Then

            If (String.IsNullOrEmpty(prmTC.L_TC_SENKA.FindData(ComShare.GL.clsGlobal.G_Nen, intSubjectCd).TeacherId)) Then
                Return False
            End If

        Else

            ' Subjects that the year does not use are rejected, except the foreign language
            ' subject while 外国語使用 is True.
            If Not ComShare.clsUtil.CheckUseSubject(ComShare.GL.clsGlobal.G_Nen, intSubjectCd.ToString) Then
                If Not intSubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.外国語) Then
                    Return False
                End If
                If Not 外国語使用 Then Return False
            End If
        End If


        If prmTC Is Nothing Then Return True

        ' Only 科目代表 teachers go on to the remaining checks, and the first of these requires a
        ' teacher id for the year and subject.
        If prmTC.D_TC_INFO.TeacherKbn.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.科目代表) Then Return True

        If String.IsNullOrEmpty(prmTC.L_TC_SENKA.FindData(ComShare.GL.clsGlobal.G_Nen, intSubjectCd).TeacherId) Then Return False
        ' In small-class mode with the check on, the subject also needs one of the teacher's
        ' classes for the global kind and year with Ninzu above 0 and the same SubjectCd.
        If (ComShare.GL.clsGlobal.G_ClassKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.少人数) AndAlso _少人数クラスモードチェック) Then
            Dim tcNinzu As Boolean = False
            For Each crstcData As ComTeacher.TC_CLASS In prmTC.L_TC_CLASS.FindList(ComShare.GL.clsGlobal.G_TeacherKbn, ComShare.GL.clsGlobal.G_ClassKbn, ComShare.GL.clsGlobal.G_Nen)
                If crstcData.Ninzu > 0 Then
                    If crstcData.SubjectCd = intSubjectCd Then
                        tcNinzu = True
                        Exit For
                    End If
                End If
            Next crstcData
            If Not tcNinzu Then
                Return False
            End If
        End If
        Return True


    End Function

    ''' <summary>
    ''' Compares the raw SubjectCd of SY_SUBJECT items, so it fits the lists from the TC overloads
    ''' and applies no foreign language conversion.
    ''' </summary>
    Function ExistSubjectCd(ByVal prmSubjectCd As Integer) As Boolean
        For i As Integer = 0 To Items.Count - 1
            Dim sy As TaldeLix.SY_SUBJECT = CType(Items(i), TaldeLix.SY_SUBJECT)
            If sy.SubjectCd = prmSubjectCd Then Return True
        Next
        Return False
    End Function

#End Region
End Class
