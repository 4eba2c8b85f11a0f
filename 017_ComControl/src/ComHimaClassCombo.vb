''' <summary>
''' Fills a ComHimaCombobox with TC_CLASS entries taken from a TC object and keeps the shared global
''' G_ClassId in step with the chosen class. Initialize must run first. Its overloads all reach the
''' five-argument form, which clears the list and then picks entries in one of two ways: by probing
''' database lists (the 全校週案 kind), or by filtering FindList results with the global teacher, class
''' and grade settings. It then selects an item and writes that item's ClassId back to G_ClassId.
''' SelectedValue reads and sets the selection by ClassId and also updates that global, and nothing
''' here raises the base control's selection events.
''' </summary>
Public Class ComHimaClassCombo
	Inherits ComControl.ComHimaCombobox

    ''' <summary>
    ''' Gives a two-pixel border and eight visible drop-down rows; the BorderWidth setter redraws at
    ''' once.
    ''' </summary>
    Public Sub New()

        Me.BorderWidth = 2
        Me.DisplayItems = 8

    End Sub

    ''' <summary>
    ''' Items are cast to TC_CLASS, and no selection reads as an empty string. Setting a value
    ''' selects the first item whose ClassId matches and updates G_ClassId; a value with no match
    ''' leaves both the selection and the global unchanged. In 全校週案 mode several items can share one
    ''' ClassId, so the setter lands on the earliest added of them.
    ''' </summary>
    Public Property SelectedValue() As String
        Get
            Dim clsTC As Global.ComTeacher.TC_CLASS = CType(Me.SelectedItem, Global.ComTeacher.TC_CLASS)
            If clsTC Is Nothing Then
                Return String.Empty
            Else
                Return clsTC.ClassId
            End If
        End Get
        Set(ByVal Value As String)
            For i As Integer = 0 To Me.Items.Count - 1
                Dim clsTC As Global.ComTeacher.TC_CLASS = CType(Me.Items(i), Global.ComTeacher.TC_CLASS)
                If clsTC.ClassId = Value Then
                    Me.SelectedIndex = i
                    Global.ComShare.GL.clsGlobal.G_ClassId = Value
                    Exit For
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Defaults the class kind to 児童のいる学級のみ, so classes whose Ninzu is zero or less are left out.
    ''' </summary>
    Public Sub Initialize(ByVal prmTC As Global.ComTeacher.TC, ByVal prmUseSubjectCombo As Boolean, ByVal cmbSubject As ComControl.ComHimaSubjectCombo)
        Initialize(prmTC, prmUseSubjectCombo, cmbSubject, Global.ComControl.ComHimaFormB.学級種類.児童のいる学級のみ)
    End Sub

    Public Sub Initialize(ByVal prmTC As Global.ComTeacher.TC, ByVal prmUseSubjectCombo As Boolean, ByVal cmbSubject As ComControl.ComHimaSubjectCombo, ByVal prmClassComboType As Global.ComControl.ComHimaFormB.学級種類)
        ' Passes Nothing as the database, and the 全校週案 branch hands that value to every list it
        ' loads.
        Initialize(prmTC, prmUseSubjectCombo, cmbSubject, prmClassComboType, Nothing)
    End Sub

    Public Sub Initialize(ByVal prmTC As Global.ComTeacher.TC, ByVal prmUseSubjectCombo As Boolean, ByVal cmbSubject As ComControl.ComHimaSubjectCombo, ByVal prmClassComboType As Global.ComControl.ComHimaFormB.学級種類, ByVal prmDB As Global.ComLib.DB.clsDB)

        ' Holds the listed entry whose ClassId equals G_ClassId on entry, so the previous class
        ' can be reselected after the list is rebuilt.
        Dim dropstartclass As ComTeacher.TC_CLASS = Nothing
        Me.Items.Clear()


        ' 全校週案 lists 担任 classes of kind 通常 that have data, plus at most one entry per 専科 teacher,
        ' and ignores the global grade and subject filters.
        If prmClassComboType = ComHimaFormB.学級種類.全校週案 Then
            For Each clsTC As Global.ComTeacher.TC_CLASS In prmTC.L_TC_CLASS.FindList(ComShare.CS.clsCst.先生区分.担任, ComShare.CS.clsCst.クラス区分.通常)

                ' Marks the object returned by FindList even when the checks below then skip the
                ' class.
                clsTC.ZenkoSyuuan = True


                'グレー解除などは、クラスは非表示、教科だけ表示とする
                '標準の時間割に担任する教科がなければ、クラスを表示しない
                '自動週案が存在すれば、無条件で表示する
                '標準の時間割に担任する教科があればクラス表示する

                'まず標準の時間割に存在するかしらべる
                Dim 自動週案あり As Boolean = False

                ' A class is listed only if its teacher has period rows and a 標準 subject list
                ' exists for its Nen and ClassId.
                Dim clsTC_PERIOD As New ComTeacher.LIST_TC_PERIOD(prmDB, clsTC.TeacherId)
                If clsTC_PERIOD.LIST.Count > 0 Then
                    Dim LIST_JD_MSUBJECT As New Global.ComClass.LIST_JD_MSUBJECT(prmDB, clsTC.TeacherId, Global.ComClass.LIST_JD_MSUBJECT.Enum週案種別.標準, clsTC.Nen, clsTC.ClassId)
                    If LIST_JD_MSUBJECT.LIST.Count > 0 Then
                        自動週案あり = True
                    End If
                End If
                If 自動週案あり = False Then
                    '標準の時間割に担任するクラスの教科がない場合
                    'クラスは表示しない。

                Else
                    Me.Items.Add(clsTC)

                    ' Only the first period row's JidoSyuuan is checked; when it is 1, each
                    ' JD_BASE of the class may add an extra entry.
                    If clsTC_PERIOD.LIST(0).JidoSyuuan = 1 Then

                        Dim LIST_JD_BASE As Global.ComClass.LIST_JD_BASE = New Global.ComClass.LIST_JD_BASE(prmDB, prmTC, clsTC.ClassId)

                        For Each JD_BASE As Global.ComClass.JD_BASE In LIST_JD_BASE.LIST

                            Dim LIST_JD_JIKANWARI As New Global.ComClass.LIST_JD_JIKANWARI(prmDB, clsTC.TeacherId, Global.ComClass.LIST_JD_JIKANWARI.Enum週案種別.自動, JD_BASE.JidoId)
                            Dim LIST_JD_SYUUAN_標準 As New Global.ComClass.LIST_JD_SYUUAN(prmDB, clsTC.TeacherId, Global.ComClass.LIST_JD_SYUUAN.Enum週案種別.自動, JD_BASE.JidoId)
                            Dim LIST_JD_SYUUAN_SAVE As New Global.ComClass.LIST_JD_SYUUAN_SAVE(prmDB, clsTC.TeacherId, Global.ComClass.LIST_JD_SYUUAN_SAVE.Enum週案種別.自動, JD_BASE.JidoId)
                            ' An extra entry needs rows in at least one of the three 自動 lists for
                            ' that JidoId. It copies the teacher and class fields and carries the
                            ' JD_BASE, so a class with N such bases appears up to 1 + N times with
                            ' the same ClassId.
                            If LIST_JD_JIKANWARI.LIST.Count > 0 OrElse LIST_JD_SYUUAN_標準.LIST.Count > 0 OrElse LIST_JD_SYUUAN_SAVE.LIST.Count > 0 Then

                                Dim tc_classA As New ComTeacher.TC_CLASS
                                tc_classA.ZenkoSyuuan = True
                                tc_classA.TeacherId = clsTC.TeacherId
                                tc_classA.TeacherKbn = clsTC.TeacherKbn
                                tc_classA.TeacherNm = clsTC.TeacherNm
                                tc_classA.Nen = clsTC.Nen
                                tc_classA.Kumi = clsTC.Kumi
                                tc_classA.ClassId = clsTC.ClassId
                                tc_classA.JD_BASE = JD_BASE

                                Me.Items.Add(tc_classA)

                            End If

                        Next

                    End If


                End If


            Next

            ' Keyed by TeacherId, so a teacher found under several 専科 classes is listed once,
            ' under the first class that qualifies.
            Dim DouseiCol As New Microsoft.VisualBasic.Collection()


            For Each clsTC As Global.ComTeacher.TC_CLASS In prmTC.L_TC_CLASS.FindList(ComShare.CS.clsCst.先生区分.専科, ComShare.CS.clsCst.クラス区分.特殊)

                clsTC.ZenkoSyuuan = True

                '専科の自動週案をもっている
                '専科の自動週案をもっていない
                '両方ある場合は、２クラス入る

                If DouseiCol.Contains(clsTC.TeacherId) Then
                    '専科はクラスがちがっても、同じ先生ならすでにいれているからとりにがす　 

                Else
                    '同じ先生がいたら、すでにはいっている

                    Dim 専科教科のみあり As Boolean = False

                    Dim clsTC_periond As New ComTeacher.LIST_TC_PERIOD(prmDB, clsTC.TeacherId)
                    If clsTC_periond.LIST.Count > 0 Then

                        ' The subject lookup here uses the 自動 kind with grade 0 and a blank class,
                        ' unlike the class-based 標準 lookup above.
                        Dim LIST_JD_MSUBJECT As New Global.ComClass.LIST_JD_MSUBJECT(prmDB, clsTC.TeacherId, Global.ComClass.LIST_JD_MSUBJECT.Enum週案種別.自動, 0, " ")
                        If LIST_JD_MSUBJECT.LIST.Count > 0 Then
                            専科教科のみあり = True
                        End If
                    End If
                    If 専科教科のみあり = False Then
                        '標準の時間割に担任するクラスの教科がない場合
                        'クラスは表示しない。

                        GoTo NextTeacherRecord

                    Else
                    End If

                    ' The key is recorded only for listed teachers, so a skipped teacher's later
                    ' classes are probed again with the same TeacherId-only queries.
                    Me.Items.Add(clsTC)
                    DouseiCol.Add(clsTC.TeacherId, clsTC.TeacherId)

                End If


NextTeacherRecord:

            Next

            DouseiCol = Nothing

            ' Selects the first entry and stores its ClassId globally; an empty list clears
            ' G_ClassId.
            If Me.Items.Count > 0 Then
                Me.SelectedIndex = 0
                Global.ComShare.GL.clsGlobal.G_ClassId = Me.SelectedValue
            Else
                Me.SelectedIndex = -1
                Global.ComShare.GL.clsGlobal.G_ClassId = String.Empty
            End If

        Else
            Dim l As List(Of Global.ComTeacher.TC_CLASS)
            ' Unless the global class kind is 専科, the list is filtered by the global teacher kind,
            ' class kind and grade.
            If Global.ComShare.GL.clsGlobal.G_ClassKbn.ToString <> Global.ComShare.CS.InputCharTypeExtend.ToID(Global.ComShare.CS.clsCst.クラス区分.専科) Then
                l = prmTC.L_TC_CLASS.FindList( _
                        Global.ComShare.GL.clsGlobal.G_TeacherKbn, _
                        Global.ComShare.GL.clsGlobal.G_ClassKbn, _
                        Global.ComShare.GL.clsGlobal.G_Nen)

            Else
                ' For 専科, the filter either adds the global subject code or, without a subject
                ' combo, keeps only entries for which cmbSubject returns True for their SubjectCd.
                If prmUseSubjectCombo Then
                    l = prmTC.L_TC_CLASS.FindList( _
                            Global.ComShare.GL.clsGlobal.G_TeacherKbn, _
                            Global.ComShare.GL.clsGlobal.G_ClassKbn, _
                            Global.ComShare.GL.clsGlobal.G_Nen, _
                            Global.ComShare.GL.clsGlobal.G_SubjectCd)

                Else
                    l = prmTC.L_TC_CLASS.FindList( _
                            Global.ComShare.GL.clsGlobal.G_TeacherKbn, _
                            Global.ComShare.GL.clsGlobal.G_ClassKbn, _
                            Global.ComShare.GL.clsGlobal.G_Nen)

                    ' Runs backwards so that each RemoveAt shifts only entries already checked.
                    For i As Integer = l.Count - 1 To 0 Step -1
                        If cmbSubject(l(i).SubjectCd) = False Then
                            l.RemoveAt(i)
                        End If
                    Next
                End If
            End If


            For Each clsTC_CLASS As Global.ComTeacher.TC_CLASS In l

                ' Unless 全ての学級 is asked for, classes with Ninzu of zero or less are dropped, and
                ' such a class can never become dropstartclass.
                If prmClassComboType <> ComHimaFormB.学級種類.全ての学級 AndAlso clsTC_CLASS.Ninzu <= 0 Then Continue For
                ' If several listed entries match, the last one wins.
                If Global.ComShare.GL.clsGlobal.G_ClassId = clsTC_CLASS.ClassId Then
                    dropstartclass = clsTC_CLASS
                End If
                Me.Items.Add(clsTC_CLASS)
            Next

            ' Example: if G_ClassId matches the third listed class, that class is reselected. If
            ' that class was filtered out, the first item is taken and G_ClassId is overwritten
            ' with its ClassId.
            If Me.Items.Count > 0 Then
                If dropstartclass Is Nothing = False Then
                    Me.SelectedItem = dropstartclass
                Else
                    Me.SelectedIndex = 0
                End If
                Global.ComShare.GL.clsGlobal.G_ClassId = Me.SelectedValue
            Else
                Me.SelectedIndex = -1
                Global.ComShare.GL.clsGlobal.G_ClassId = String.Empty
            End If

        End If

    End Sub

End Class
