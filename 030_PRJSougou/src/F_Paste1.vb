''' <summary>
''' Modal options dialog for pasting integrated-study data, with two layouts chosen by where the
''' copy comes from. The caller sets ExecMode before the form loads. Form_Load runs ProcInit, which
''' sets default ticks, names the term checkboxes from the school's term table and lays out the
''' controls for that mode. When OK is pressed, OnOkButton runs ProcExecute, which validates the
''' choices and copies them into fields. The caller then reads those fields through Jido, Gaki,
''' Sougou, SKanten and SHyouka.
''' </summary>
Public Class F_Paste1

#Region "列挙体"

    ''' <summary>
    ''' コピー元を区別します
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum 起動モード
        ''' <summary>総合的な学習の時間個人表</summary>
        総合的な学習の時間個人表
        ''' <summary>総合的な学習の時間一覧表</summary>
        総合的な学習の時間一覧表
    End Enum

    ''' <summary>
    ''' 読込み範囲の選択
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum 児童
        ''' <summary>現在選択中児童</summary>
        選択中
        ''' <summary>何年何組全員</summary>
        全児童
    End Enum

#End Region

#Region "メンバー変数"

    ''' <summary>
    ''' ProcInit reads this once, during Load, to pick the layout, so it must be set through
    ''' ExecMode before the form is shown.
    ''' </summary>
    Private _ExecMode As 起動モード = 起動モード.総合的な学習の時間個人表
    Private _Jido As F_Paste1.児童 = F_Paste1.児童.選択中
    ''' <summary>
    ''' Term numbers chosen by the user, in ascending order of checkbox: 1, 2, 3, then 9 for
    ''' chkGaki9. Filled only by a successful ProcExecute.
    ''' </summary>
    Private _Gaki As New List(Of Integer)
    Private _Sougou As Boolean = False
    Private _SKanten As Boolean = False
    Private _SHyouka As Boolean = False

    '初期表示中であることを示すフラグ
    Private _LoadFlg As Boolean = False

#End Region

#Region "プロパティー"
    ''' <summary>
    ''' 起動モード
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property ExecMode() As 起動モード
        Set(ByVal value As 起動モード)
            Me._ExecMode = value
        End Set
    End Property

    Public ReadOnly Property Jido() As F_Paste1.児童
        Get
            Return _Jido
        End Get
    End Property

#End Region

#Region "公開プロシージャー"

    Public ReadOnly Property Gaki() As List(Of Integer)
        Get
            Return Me._Gaki
        End Get
    End Property

    Public ReadOnly Property Sougou() As Boolean
        Get
            Return Me._Sougou
        End Get
    End Property

    Public ReadOnly Property SKanten() As Boolean
        Get
            Return Me._SKanten
        End Get
    End Property

    Public ReadOnly Property SHyouka() As Boolean
        Get
            Return Me._SHyouka
        End Get
    End Property

#End Region

#Region "プライベートプロシージャー"

#Region "Form関連"
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me._LoadFlg = True
            Call ProcInit()
        Finally
            Me._LoadFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' Passes the outcome of validation and capture back to the base form's OK handling. A False
    ''' means a message was already shown and nothing was stored.
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        Return ProcExecute()
    End Function

#End Region

#Region "入力チェック"

    ''' <summary>
    ''' 実行時入力チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function checkInputExecute() As Boolean

        '学期
        If Panel2.Visible = True AndAlso _
            chkGaki1.Checked = False AndAlso _
            chkGaki2.Checked = False AndAlso _
            chkGaki3.Checked = False AndAlso _
            chkGaki9.Checked = False Then
            ' The term check applies only while Panel2 is visible. In list mode ProcInit hides
            ' Panel2, so no term needs to be ticked.
            Call ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.未選択エラー, "学期")
            Return False
        End If

        '項目
        If chkSougou.Checked = False AndAlso _
           chkSKanten.Checked = False AndAlso _
           chkSHyouka.Checked = False Then
            ' At least one of the three paste items must be ticked, whatever the mode.
            Call ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.未選択エラー, "貼り付けする項目")
            Return False
        End If

        Return True
    End Function

#End Region

#Region "初期処理"
    ''' <summary>
    ''' 初期処理を行います
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcInit()
        Dim udtWk As TaldeLix.SY_GAKI

        '標準値設定
        rdbJido1.Checked = True '現在の児童
        chkSougou.Checked = True    '総合的な学習の時間
        chkSKanten.Checked = True   '観点の総括
        chkSHyouka.Checked = True   '評価の総括

        'コントロール初期化
        For Each udtWk In ComDB.DBGlobal.G_SY.L_SY_GAKI.FindList(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei)
            ' Only terms 1 to 3 rename a checkbox; any other Gaki value in the table is ignored.
            Select Case udtWk.Gaki
                Case 1
                    chkGaki1.Text = udtWk.NmGaki
                Case 2
                    chkGaki2.Text = udtWk.NmGaki
                Case 3
                    chkGaki3.Text = udtWk.NmGaki
            End Select
        Next


        ' If the term-system ID matches neither case, the term boxes keep their designer state.
        Select Case ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei
            Case ComShare.CS.InputCharTypeExtend.ToID( _
                    ComShare.CS.clsCst.学期制.学期制)
                chkGaki1.Checked = True
                chkGaki2.Checked = True
                chkGaki3.Checked = True
                chkGaki3.Visible = True
            Case ComShare.CS.InputCharTypeExtend.ToID( _
                    ComShare.CS.clsCst.学期制.二期制), ComShare.CS.InputCharTypeExtend.ToID( _
                    ComShare.CS.clsCst.学期制.前期後期制)
                chkGaki1.Checked = True
                chkGaki2.Checked = True
                chkGaki3.Checked = False
                chkGaki3.Visible = False
        End Select

        Select Case _ExecMode

            Case 起動モード.総合的な学習の時間一覧表
                ' 総合的な学習の時間一覧表からコピー
                rdbJido1.Text = "現在選択中の児童"
                Panel1.BorderStyle = BorderStyle.None

                Panel2.Visible = False

            ' Personal-sheet mode also offers chkGaki9. With three terms shown, chkGaki2 and
            ' chkGaki3 are spread evenly between chkGaki1 and chkGaki9.
            Case 起動モード.総合的な学習の時間個人表
                ' 総合的な学習の時間個人表からコピー
                chkGaki9.Checked = True
                chkGaki9.Visible = True
                Me.lblNenkan.Visible = True
                If chkGaki3.Visible = True Then
                    ' Example: chkGaki1.Left = 10 and chkGaki9.Left = 310 give 300, so chkGaki2
                    ' moves to 10 + 100 = 110 and chkGaki3 to 10 + 600 \ 3 = 210. The product is
                    ' taken before the integer division.
                    Dim スペース As Integer = _
                        chkGaki9.Left - chkGaki1.Left
                    chkGaki2.Left = chkGaki1.Left _
                        + スペース \ 3
                    chkGaki3.Left = chkGaki1.Left _
                        + スペース * 2 \ 3
                End If
        End Select

    End Sub

    '------------------------------------------------------
    ' 実行
    '------------------------------------------------------
    Private Function ProcExecute() As Boolean

        ' Validation runs before any field is written, so a rejected OK leaves the fields
        ' unchanged.
        If checkInputExecute() = False Then
            Return False
        End If

        ' The first checked radio button wins. If neither is checked, _Jido keeps its previous
        ' value, which starts as 選択中.
        Select Case True
            Case rdbJido1.Checked
                _Jido = 児童.選択中
            Case rdbJido2.Checked
                _Jido = 児童.全児童
        End Select

        '----------------------------------------
        '  値をメンバ変数に保持
        '----------------------------------------
        '学期
        If chkGaki1.Checked = True Then
            ' Checked is read even for hidden boxes, so in list mode the term defaults set by
            ' ProcInit still reach _Gaki.
            _Gaki.Add(1)
        End If
        If chkGaki2.Checked = True Then
            _Gaki.Add(2)
        End If
        If chkGaki3.Checked = True Then
            _Gaki.Add(3)
        End If
        If chkGaki9.Checked = True Then
            _Gaki.Add(9)
        End If

        '総合的な学習の時間
        Me._Sougou = chkSougou.Checked
        '観点の総括
        Me._SKanten = chkSKanten.Checked
        '評価の総括
        Me._SHyouka = chkSHyouka.Checked

        ' The three item flags are overwritten, not accumulated, so they always mirror the
        ' checkboxes at the moment OK was accepted.
        Return True

    End Function

#End Region

#End Region

End Class
