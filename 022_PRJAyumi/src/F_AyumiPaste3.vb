' Shows the options dialog for a paste operation and returns what the user chose. The caller sets
' ExecMode before the form loads and assigns C_TCN before OK is pressed. Form_Load runs ProcInit,
' which sets the defaults and enables the subject boxes. OK goes through OnOkButton to
' ProcExecute. ProcExecute validates the choices, stores them in the private fields that the
' read-only properties return, and can reset the automatic flag on C_TCN's hyotei records for the
' current term.
Imports ComShare
Imports ComDB

Public Class F_AyumiPaste3
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>
    ''' Stays Nothing unless the caller assigns it, yet ProcExecute and SetTC_SIDO_HYOTEI read
    ''' L_TC_SIDO_HYOTEI from it.
    ''' </summary>
    Public Property C_TCN As ComTeacher.TCN = Nothing

#Region "インターフェース定義"
    '起動時プロパティ用
    Public WriteOnly Property ExecMode() As 起動モード
        Set(ByVal value As 起動モード)
            ' Takes effect only if set before Load, because ProcInit reads it there.
            _ExecMode = value
        End Set
    End Property
    '戻り値プロパティ用
    Public ReadOnly Property Jido() As 児童
        Get
            Return _Jido
        End Get
    End Property
    '戻り値プロパティ用
    Public ReadOnly Property Hyoka() As Boolean
        Get
            Return _Hyoka
        End Get
    End Property
    '戻り値プロパティ用
    Public ReadOnly Property Hyotei() As Boolean
        Get
            Return _Hyotei
        End Get
    End Property
    '戻り値プロパティ用
    Public ReadOnly Property SubjectCd() As List(Of String)
        Get
            ' Returns the list instance itself, filled only when OK succeeds.
            Return _SubjectCd
        End Get
    End Property
#End Region

#Region "列挙体定義"
    Enum 起動モード
        指導要録
        指導要録一覧表
    End Enum

    Enum 児童
        選択中
        全児童
    End Enum

#End Region

#Region "定数定義"

#End Region

#Region "変数定義"
    Private _ExecMode As 起動モード = 起動モード.指導要録

    Private _Jido As 児童 = 児童.選択中
    Private _Hyoka As Boolean = False
    Private _Hyotei As Boolean = False
    ''' <summary>
    ''' Codes are appended and never cleared, so entries build up across successive successful OKs
    ''' on one instance.
    ''' </summary>
    Private _SubjectCd As New List(Of String)
    ''' <summary>
    ''' True only while Form_Load runs ProcInit.
    ''' </summary>
    Private _LoadFlg As Boolean = False
#End Region

#Region "フォームイベント"
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            _LoadFlg = True

            ProcInit() 'データ取得処理

        Finally
            _LoadFlg = False
        End Try
    End Sub
#End Region

#Region "オーバーライド処理"
    Protected Overrides Function OnOkButton() As Boolean

        ' A False result means validation failed or the user declined the confirmation.
        Return ProcExecute()
    End Function
#End Region

#Region "入力チェック処理"
    Private Function checkInputExecute() As Boolean
        Dim chk As ComControl.ComCheckBox
        '対象項目例外処理
        If chkHyoka.Checked = False AndAlso chkHyotei.Checked = False Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.未入力エラー, "貼り付けする項目")
            chkHyoka.Focus()
            Return False
        End If
        '対象項目必須チェック
        Dim b As Boolean = False
        ' At least one of the ten subject boxes must be checked. ControlSubjectCd leaves disabled
        ' boxes unchecked, so only enabled boxes can satisfy this.
        For i As Integer = 1 To 10
            '教科分ループ
            chk = Me.Controls.Find("chkSubjectCd" & i.ToString, True)(0)
            If chk.Checked Then
                b = True
                Exit For
            End If
        Next
        If b = False Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.未入力エラー, "貼り付けする項目")
            ' Focus goes to the first enabled subject box; if none is enabled, focus is not moved.
            For i As Integer = 1 To 10
                chk = Me.Controls.Find("chkSubjectCd" & i.ToString, True)(0)
                If chk.Enabled Then
                    chk.Focus()
                    Exit For
                End If
            Next
            Return False
        End If
        Return True
    End Function
#End Region

#Region "コントロール初期化処理"
    Private Sub ProcInit()
        '処理コントロール初期化    
        chkHyoka.Checked = True
        chkHyotei.Checked = True
        Select Case _ExecMode
            Case 起動モード.指導要録
                rdbJido1.Checked = True
            Case 起動モード.指導要録一覧表
                ' List mode allows only the all-children choice.
                rdbJido2.Checked = True
                rdbJido1.Enabled = False
        End Select
        '教科コントロール
        ControlSubjectCd()
    End Sub
#End Region

#Region "貼り付け処理"
    Private Function ProcExecute() As Boolean

        '入力チェック処理
        If checkInputExecute() = False Then
            Return False
        End If

        ' 自動設定済みかどうかをチェック
        Dim blnFlg As Boolean = False
        ' Looks through the current term's (G_Gaki) records for any that have AutoFlg set to 1.
        For Each SidoHYOTEI As ComTeacher.TC_SIDO_HYOTEI In C_TCN.L_TC_SIDO_HYOTEI.FindList(ComShare.GL.clsGlobal.G_Gaki)
            If SidoHYOTEI.AutoFlg = 1 Then
                blnFlg = True
                Exit For
            End If
        Next

        ' The overwrite confirmation appears only when such a record exists and hyotei is being
        ' pasted. Answering No cancels before any field is stored.
        If blnFlg = True AndAlso chkHyotei.Checked AndAlso ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.貼り付け処理確認1) = Windows.Forms.DialogResult.No Then
            Return False
        End If

        ' Select Case True takes the first checked radio button. If neither is checked, _Jido
        ' keeps its earlier value.
        Select Case True
            Case rdbJido1.Checked
                _Jido = 児童.選択中
            Case rdbJido2.Checked
                _Jido = 児童.全児童
        End Select

        _Hyoka = chkHyoka.Checked
        _Hyotei = chkHyotei.Checked

        Dim chk As ComControl.ComCheckBox
        For i As Integer = 1 To 10
            '教科分ループ
            chk = Me.Controls.Find("chkSubjectCd" & i.ToString, True)(0)
            If chk.Checked Then
                ' Tag holds the subject number that ControlSubjectCd assigned, so checked box 3
                ' adds "3".
                _SubjectCd.Add(chk.Tag.ToString)
            End If
        Next

        If chkHyotei.Checked = True Then
            SetTC_SIDO_HYOTEI()
        End If

        Return True

    End Function
#End Region

#Region "処理"
    '-----------------------------------------------
    '   教科コントロールを設定します。
    '-----------------------------------------------
    Private Sub ControlSubjectCd()

        '教科設定
        Dim b As Boolean

        Dim chk As ComControl.ComCheckBox
        For i As Integer = 1 To 10
            '教科分ループ
            chk = Me.Controls.Find("chkSubjectCd" & i.ToString, True)(0)
            ' A box is enabled only if its subject is used in grade G_Nen. A teacher whose kind is
            ' 教科担任 is further limited by CheckSenkaSubject. Enabled boxes start checked.
            b = ComShare.clsUtil.CheckUseSubject(ComShare.GL.clsGlobal.G_Nen, i)
            If b = True AndAlso DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.教科担任) Then
                b = DBGlobal.G_TC.CheckSenkaSubject(ComShare.GL.clsGlobal.G_Nen, i)
            End If
            If b = True Then
                chk.Enabled = True
                chk.Checked = True
            Else
                chk.Enabled = False
                chk.Checked = False
            End If
            chk.Tag = i.ToString
        Next

    End Sub
#End Region

#Region "評定データ処理"
    Private Sub SetTC_SIDO_HYOTEI()
        ' Covers every subject returned by GetTestSubject(True, -1), not only the checked ones.
        ' Each current-term record is stamped with the teacher, year, term and subject, its
        ' AutoFlg is set to 0, and it is written back with SetData.
        For Each sd As TaldeLix.SY_SUBJECT In ComDB.DBGlobal.G_SY.L_SY_SUBJECT.GetTestSubject(True, -1)
            Dim SIDO_HYOTEI As ComTeacher.TC_SIDO_HYOTEI = C_TCN.L_TC_SIDO_HYOTEI.FindData(ComShare.GL.clsGlobal.G_Gaki, sd.SubjectCd)
            SIDO_HYOTEI.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
            SIDO_HYOTEI.Nen = ComShare.GL.clsGlobal.G_Nen
            SIDO_HYOTEI.Gaki = ComShare.GL.clsGlobal.G_Gaki
            SIDO_HYOTEI.SubjectCd = sd.SubjectCd
            SIDO_HYOTEI.AutoFlg = 0
            C_TCN.L_TC_SIDO_HYOTEI.SetData(SIDO_HYOTEI)
        Next
    End Sub
#End Region

End Class
