Imports ComShare.MS
Imports ComDB

''' <summary>
''' Print and export settings for one class: which pupils (the one on screen, or a range of
''' register numbers) plus the options of the screen that inherits it. ModuleInitialize fills those
''' options on load; OK saves the row that SetTC_PRINT_DEFAULT builds to M_PRINT_DEFAULT.
''' </summary>
Public Class ComHimaSubFormP
    Inherits ComHimaSubFormA

#Region "変数定義"
    Public Property C_TCN As ComTeacher.TCN = Nothing
    ''' <summary>
    ''' Must be set before the form loads; its pupils bound the register-number range.
    ''' </summary>
    Public Property C_CL As ComClass.CL = Nothing
    ''' <summary>
    ''' 画面で選択中の児童
    ''' </summary>
    Public Property JidoId As String = String.Empty
    Public Property Gaki As Integer = -1
    Public Property GakusyuMode As Boolean = False

    ''' <summary>
    ''' False switches the icon and titles to export wording in ProcInit.
    ''' </summary>
    Public Property PrintMode As Boolean = True

#Region "Property"
    ''' <summary>
    '''表示している児童のみのチェックボックス
    ''' </summary>
    Public ReadOnly Property SelectedJidoOnly As Boolean
        Get
            Return rdbDisp1.Checked
        End Get
    End Property

    ''' <summary>
    ''' 出力開始番号
    ''' </summary>
    Public ReadOnly Property MinMeiboNo As Integer
        Get
            Return txtSyusekiF.Value
        End Get
    End Property

    ''' <summary>
    ''' 出力終了番号
    ''' </summary>
    Public ReadOnly Property MaxMeiboNo As Integer
        Get
            Return txtSyusekiT.Value
        End Get
    End Property
#End Region

#End Region

#Region "Form Events"
    ''' <summary>
    ''' Form Load
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In the designer C_CL is Nothing, so ProcInit would fail there.
        If Me.DesignMode Then
        Else
            ProcInit()
            ' Runs after ProcInit, so saved defaults replace the range and titles set there.
            ModuleInitialize()
        End If
    End Sub

    ''' <summary>
    ''' OKボタン押下時処理
    ''' </summary>
    ''' <returns>
    ''' True:OK処理へ進む
    ''' False:フォームへ戻る
    ''' </returns>
    Protected Overrides Function OnOkButton() As Boolean

        If rdbDisp2.Checked Then
            If Val(Me.txtSyusekiF.Text) > Val(Me.txtSyusekiT.Text) Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.M0031, "出席番号")
                Me.txtSyusekiF.Focus()
                Return False
            End If
        End If

        ProcExecute()

        Return True

    End Function
#End Region

#Region "ユーザー定義関数"
    ''' <summary>
    ''' モジュール専用の初期処理を行う
    ''' </summary>
    Protected Overridable Sub ModuleInitialize()
    End Sub

    ''' <summary>
    ''' 保存する印刷設定を返す（Nothing なら保存しない）
    ''' </summary>
    Protected Overridable Function SetTC_PRINT_DEFAULT() As ComTeacher.TC_PRINT_DEFAULT
        Return Nothing
    End Function

    ''' <summary>
    ''' 初期化処理
    ''' </summary>
    Private Sub ProcInit()
        ' The class list is read in register order, so the first and last pupils set the bounds.
        Dim jidp1 = C_CL.L_JD_BASE.LIST(0)
        Dim jidp2 = C_CL.L_JD_BASE.LIST(C_CL.L_JD_BASE.LIST.Count - 1)

        Me.txtSyusekiF.MinValue = jidp1.MeiboNo
        Me.txtSyusekiF.MaxValue = jidp2.MeiboNo
        Me.txtSyusekiF.Value = jidp1.MeiboNo.ToString

        Me.txtSyusekiT.MinValue = jidp1.MeiboNo
        Me.txtSyusekiT.MaxValue = jidp2.MeiboNo
        Me.txtSyusekiT.Value = jidp2.MeiboNo.ToString

        ' rdbDisp1_CheckedChanged keeps the range boxes in step from here on.
        Me.txtSyusekiF.Enabled = Not Me.rdbDisp1.Checked
        Me.txtSyusekiT.Enabled = Not Me.rdbDisp1.Checked
        If PrintMode = False Then
            Me.IconImage = "アイコン_Excel出力"
            Me.TitleString = "出力の設定"
            Me.pnlJido.Title = "出力範囲の指定"
        Else
            Me.IconImage = "アイコン_印刷"
            Me.TitleString = "印刷の設定"
            Me.pnlJido.Title = "印刷範囲の指定"
        End If

    End Sub

    ''' <summary>
    ''' 画面表示チェックボックスチェック状態反映処理　実行する時、チェックボックス状態を変化する
    ''' </summary>
    Private Sub rdbDisp1_CheckedChanged(sender As Object, e As EventArgs) Handles rdbDisp1.CheckedChanged
        Me.txtSyusekiF.Enabled = Not Me.rdbDisp1.Checked
        Me.txtSyusekiT.Enabled = Not Me.rdbDisp1.Checked

    End Sub

    ''' <summary>
    ''' 設定の保存処理
    ''' </summary>
    Private Sub ProcExecute()

        ' プロパティに保存
        Dim TC_PRINT_DEFAULT As ComTeacher.TC_PRINT_DEFAULT = SetTC_PRINT_DEFAULT()
        If TC_PRINT_DEFAULT Is Nothing Then Return
        DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(TC_PRINT_DEFAULT)

        Try
            DBGlobal.G_DB.Connect()
            Try
                ' トランザクション開始
                DBGlobal.G_DB.BeginTransaction()

                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()

                ' コミット
                DBGlobal.G_DB.Commit()

            Catch ee As Exception
                ' ロールバック
                DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            ' 切断
            DBGlobal.G_DB.DisConnect(True)
        End Try

    End Sub

#End Region

End Class
