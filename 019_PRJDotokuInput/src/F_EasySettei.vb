'*********************************************************************************
'　処理概要：かんたん入力設定【読込タイプ　設定】の設定
'*********************************************************************************

Imports System.Data.SqlClient

Imports ComDB
Imports ComShare
Imports TaldeLix
Imports ComClass
Imports ComTeacher

''' <summary>
''' Shows a confirmation dialog that runs in one of two modes set by FormType: loading the initial
''' evaluation items, or setting up easy input. Form_Shown sets the titles, which include the
''' current term name, and blocks the first option when no unit is selected. OnOkButton shows a
''' Yes/No prompt suited to the mode and chosen option. On Yes it sets DialogResult to OK and
''' records the scope in SetteiMode: 単元 for the first option, 教科 otherwise. On No it sets Cancel, so
''' the caller should read SetteiMode only after an OK result.
''' </summary>
Public Class F_EasySettei

#Region "プロパティ"
    Public Property C_CL As CL = Nothing
    ''' <summary>
    ''' When False, Form_Shown disables the first option and checks the second, so the unit scope
    ''' cannot be chosen.
    ''' </summary>
    Public Property TangenSelected As Boolean = True
    ''' <summary>
    ''' Must be set before the form is shown, because both the titles and the prompt in OnOkButton
    ''' depend on it.
    ''' </summary>
    Public Property FormType As 画面タイプ = 画面タイプ.初期値の読込
    ''' <summary>
    ''' Defaults to 教科 and changes only after a Yes answer, so a cancelled dialog leaves the earlier
    ''' value.
    ''' </summary>
    Private _SetteiMode As 設定モード = 設定モード.教科

    Public ReadOnly Property SetteiMode As 設定モード
        Get
            Return _SetteiMode
        End Get
    End Property

#End Region

    Private Sub Form_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        '現在の学期名称を取得
        Dim ks As SY_GAKI = DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, GL.G_Gaki)

        If FormType = 画面タイプ.初期値の読込 Then
            Me.TitleString = "光文書院の評価項目の読込" & "  ( " & ks.NmGaki & " ) "
            Me.pnlSentaku.Title = "「光文書院の評価項目の読込」を行う範囲の選択"
            ' Only the loading mode changes the title colour; the easy-input mode keeps the
            ' default.
            Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.赤
        Else
            Me.TitleString = "かんたん入力設定" & " ( " & ks.NmGaki & " ) "
            Me.pnlSentaku.Title = "「かんたん入力」に設定する範囲の選択"
        End If

        If TangenSelected Then
        Else
            ' Without a selected unit the unit scope makes no sense, so the second option is
            ' forced on.
            Me.rdbType1.Enabled = False
            Me.rdbType2.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' OKボタン押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean

        ' In loading mode the overwrite prompt names its target: the unit shown now for the first
        ' option, the current term name for the second.
        If FormType = 画面タイプ.初期値の読込 Then
            If Me.rdbType1.Checked Then
                Dim st_msg As DialogResult = ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.問_000_上書き, "現在表示中の単元")
                If st_msg = DialogResult.Yes Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    _SetteiMode = 設定モード.単元
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If
            Else
                '現在の学期名称を取得
                Dim ks As SY_GAKI = DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, GL.G_Gaki)
                Dim gakimei As String = ks.NmGaki
                Dim st_msg As DialogResult = ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.問_000_上書き, gakimei)
                If st_msg = DialogResult.Yes Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    _SetteiMode = 設定モード.教科
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If
            End If
        Else
            ' Easy-input mode uses one prompt for both options and picks the mode from the checked
            ' option only after Yes.
            Dim st_msg As DialogResult = ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.問_002_かんたん入力設定)
            If st_msg = DialogResult.Yes Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                If Me.rdbType1.Checked Then
                    _SetteiMode = 設定モード.単元
                Else
                    _SetteiMode = 設定モード.教科
                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        End If

        ' Returns True whatever the answer; the outcome is carried by DialogResult and SetteiMode.
        Return True

    End Function

#Region "列挙体"
    Enum 画面タイプ As Integer
        初期値の読込
        かんたん入力設定
    End Enum

    Enum 設定モード As Integer
        単元
        教科
    End Enum
#End Region

End Class
