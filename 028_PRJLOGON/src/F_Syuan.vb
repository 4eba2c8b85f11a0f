' Shows the weekly-plan entry for one date and one class period: subject names go in the title
' label, and textbook units and comments go in the comment label. The caller must set P_Date,
' P_DateString, P_Time and the four lists before the form loads, because OnLoad calls ShowSyuuan
' and it reads all of them. The previous and next buttons change P_Time, raise JikanChanged with
' the new value, and then redraw. Each part of the display takes one of two paths, depending on
' whether G_TeacherKbn matches the ID of the 担任 teacher category.
Option Explicit On
Option Strict On

Imports ComShare.GL.clsGlobal
Public Class F_Syuan
    Inherits ComControl.ComHimaSubFormA


#Region "イベント"
    '''<summary>
    ''' 時間変更処理
    ''' </summary>
    Public Event JikanChanged(ByVal Jikan As Integer)

#End Region

#Region "プロパティ"
    '''<summary>
    ''' 日時
    ''' </summary>
    Public Property P_Date As DateTime

    '''<summary>
    ''' 日時
    ''' </summary>
    Public Property P_DateString As String = String.Empty

    '''<summary>
    ''' 時間
    ''' </summary>
    Public Property P_Time As Integer = 1

#End Region

#Region "コレクション"
    '''<summary>
    ''' 週案リスト
    ''' </summary>
    Public Property L_JD_SYUUAN As ComClass.LIST_JD_SYUUAN = Nothing

    '''<summary>
    ''' 授業マスタリスト
    ''' </summary>
    Public Property L_JD_MSUBJECT As ComClass.LIST_JD_MSUBJECT = Nothing

    '''<summary>
    ''' クラスマスタリスト
    ''' </summary>
    Public Property L_JD_MSUBJECT_MASTER As ComClass.LIST_JD_MSUBJECT_MASTER = Nothing

    '''<summary>
    ''' 教科書単元リスト
    ''' </summary>
    Public Property L_TC_KYOKASHO_TANEGEN As ComTeacher.LIST_TC_KYOUKASHO_TANGEN = Nothing

#End Region



#Region "メソッド"
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' The date label is set only here, so it stays the same while the buttons move between
        ' periods.
        lblDate.Text = Me.P_DateString

        '週案データを表示
        Me.ShowSyuuan()
    End Sub

    ''' <summary>
    ''' 前の時間
    ''' </summary>
    Private Sub btnPrev_Click(sender As System.Object, e As System.EventArgs) Handles btnPrev.Click
        ' Nothing here stops P_Time from dropping below 1; the lower limit holds only because
        ' ShowSyuuan hides this button when P_Time is 1.
        Me.P_Time -= 1
        '時間が変わった通知
        RaiseEvent JikanChanged(Me.P_Time)
        ' The event is raised before the redraw, so the owner learns the new period first.
        Me.ShowSyuuan()
    End Sub

    ''' <summary>
    ''' 後の時間
    ''' </summary>
    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click
        ' Nothing here stops P_Time from going above 7; the upper limit holds only because
        ' ShowSyuuan hides this button when P_Time is 7.
        Me.P_Time += 1
        '時間が変わった通知
        RaiseEvent JikanChanged(Me.P_Time)
        Me.ShowSyuuan()
    End Sub

    ''' <summary>
    ''' 週案を表示
    ''' </summary>
    Private Sub ShowSyuuan()
        ' The plan is looked up with 0, the date formatted as an eight-digit yyyyMMdd string, and
        ' the period number. Both text labels are then cleared, so each call rebuilds the display
        ' from scratch.
        Dim Syuan As ComClass.JD_SYUUAN = Me.L_JD_SYUUAN.FindData(0, Me.P_Date.ToString("yyyyMMdd"), Me.P_Time)
        lblTime.Text = Me.P_Time.ToString & "時間目"
        lblTitle.Text = String.Empty
        lblComment.Text = String.Empty
        Dim item As New List(Of Integer)
        For Each Jyugyou As ComClass.JD_MODULE In Syuan.Modules
            If Jyugyou.SubjectSeqNo <> 0 Then
                ' For the 担任 category, the subject is found by grade G_Nen and sequence number,
                ' and its SubjectNm is added with "・" between names. There is no duplicate check
                ' here, so two modules for the same subject show its name twice; modules named A
                ' and B give "A・B".
                If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.担任) Then
                    '授業名
                    Dim syugyou As ComClass.JD_MSUBJECT = Me.L_JD_MSUBJECT.FindDataEx(G_Nen, Jyugyou.SubjectSeqNo)
                    Dim kyouka As TaldeLix.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(syugyou.SubjectCd)
                    If Not String.IsNullOrEmpty(Me.lblTitle.Text) Then
                        Me.lblTitle.Text &= "・"
                    End If
                    Me.lblTitle.Text &= syugyou.SubjectNm
                Else
                    ' For other teachers, the list item keeps each module's SubjectCd once it is
                    ' added, so later modules with the same code are skipped. Subject code 99
                    ' shows the subject's own name; any other code shows the name from the shared
                    ' subject list.
                    If Not item.Contains(Jyugyou.SubjectCd) Then
                        Dim syugyou As ComClass.JD_MSUBJECT = Me.L_JD_MSUBJECT.FindData(Jyugyou.SubjectSeqNo)
                        If syugyou.SubjectCd = 99 Then
                            If Not String.IsNullOrEmpty(Me.lblTitle.Text) Then
                                Me.lblTitle.Text &= "・"
                            End If
                            Me.lblTitle.Text &= syugyou.SubjectNm
                        Else
                            Dim kyouka As TaldeLix.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(syugyou.SubjectCd)
                            If Not String.IsNullOrEmpty(Me.lblTitle.Text) Then
                                Me.lblTitle.Text &= "・"
                            End If
                            Me.lblTitle.Text &= kyouka.SubjectNm
                        End If
                        item.Add(Jyugyou.SubjectCd)
                    End If
                End If
            End If
        Next

        '単元があるか確認
        If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.担任) Then
            '教科書単元
            For Each Jyugyou As ComClass.JD_MODULE In Syuan.Modules
                If Jyugyou.SubjectSeqNo <> 0 AndAlso Not String.IsNullOrEmpty(Jyugyou.TangenCd) Then
                    Dim syugyou As ComClass.JD_MSUBJECT = Me.L_JD_MSUBJECT.FindDataEx(G_Nen, Jyugyou.SubjectSeqNo)
                    If Not String.IsNullOrEmpty(Me.lblComment.Text) Then
                        Me.lblComment.Text &= vbCrLf
                    End If
                    If Jyugyou.TangenCd <> "MI" Then
                        Dim tangen As ComTeacher.TC_KYOUKASHO_TANGEN = Me.L_TC_KYOKASHO_TANEGEN.FindData(syugyou.SubjectCd, Jyugyou.TangenCd)
                        If tangen IsNot Nothing Then
                            Me.lblComment.Text &= tangen.GetTangenName(Jyugyou.Kaisuu)
                        End If
                    Else
                        Me.lblComment.Text &= Jyugyou.GetTangenName()
                    End If
                End If
                ' A module's comment goes on its own line after its unit line.
                If Not String.IsNullOrEmpty(Jyugyou.Comment) Then
                    If Not String.IsNullOrEmpty(Me.lblComment.Text) Then
                        Me.lblComment.Text &= vbCrLf
                    End If
                    Me.lblComment.Text &= Jyugyou.Comment
                End If
            Next
        Else
            ' For non-担任 teachers, the comment label starts with the classes, written as
            ' grade-class and joined by commas; grade 3, class 2 gives "3-2". Modules whose
            ' subject code is 99 are skipped.
            For Each hyou As ComClass.JD_MODULE In Syuan.Modules
                If hyou.SubjectSeqNo <> 0 AndAlso hyou.SubjectCd <> 99 Then
                    If Not String.IsNullOrEmpty(Me.lblComment.Text) Then
                        Me.lblComment.Text &= ","
                    End If
                    Dim syugyou As ComClass.JD_MSUBJECT_MASTER = Me.L_JD_MSUBJECT_MASTER.FindData(-1, hyou.SubjectSeqNo)
                    Me.lblComment.Text &= syugyou.Nen.ToString & "-" & syugyou.Kumi
                End If
            Next
            '教科書単元
            For Each Jyugyou As ComClass.JD_MODULE In Syuan.Modules
                If Jyugyou.SubjectSeqNo <> 0 AndAlso Not String.IsNullOrEmpty(Jyugyou.TangenCd) Then
                    Dim syugyou As ComClass.JD_MSUBJECT = Me.L_JD_MSUBJECT.FindData(Jyugyou.SubjectSeqNo)
                    If Not String.IsNullOrEmpty(Me.lblComment.Text) Then
                        Me.lblComment.Text &= vbCrLf
                    End If
                    If Jyugyou.TangenCd <> "MI" Then
                        Dim tangen As ComTeacher.TC_KYOUKASHO_TANGEN = Me.L_TC_KYOKASHO_TANEGEN.FindData(syugyou.SubjectCd, Jyugyou.TangenCd)
                        If tangen IsNot Nothing Then
                            Me.lblComment.Text &= tangen.GetTangenName(Jyugyou.Kaisuu)
                        End If
                    Else
                        ' In this path, an "MI" unit shows the module's TangenNm instead of
                        ' calling GetTangenName.
                        Me.lblComment.Text &= Jyugyou.TangenNm
                    End If
                End If
                If Not String.IsNullOrEmpty(Jyugyou.Comment) Then
                    If Not String.IsNullOrEmpty(Me.lblComment.Text) Then
                        Me.lblComment.Text &= vbCrLf
                    End If
                    Me.lblComment.Text &= Jyugyou.Comment
                End If
            Next
        End If


        ' Hiding the buttons at periods 1 and 7 keeps button navigation within periods 1 to 7.
        If Me.P_Time = 1 Then
            btnPrev.Visible = False
        Else
            btnPrev.Visible = True
        End If

        If Me.P_Time = 7 Then
            btnNext.Visible = False
        Else
            btnNext.Visible = True
        End If
    End Sub

#End Region


End Class
