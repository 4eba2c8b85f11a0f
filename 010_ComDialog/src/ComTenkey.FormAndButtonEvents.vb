' A floating ten-key form that writes scores, A/B/C evaluations, absence and blank marks into
' cells of a parent spreadsheet, and has a small calculator whose result can be written the same
' way. Buttons hand a mode and a value to SetOyaValueEx, SetOyaHyokaEx or SetAllMaxEx. Clicking a
' viewpoint label stores its index in _TenkeyPos and moves the parent sheet's active cell to that
' viewpoint's column in the current row. CustomActiveCellChanged on the parent sheets calls
' FpSpread_ActiveCellChanged to redraw the viewpoint scores, and FormClosing unhooks it. _LoadFlg
' is raised during load, refresh and programmatic combo changes so the combo handler ignores those
' events, and P_Status = 1 blocks column selection, fill-all and row moves.
Partial Public Class ComTenkey
    Inherits ComControl.ComHimaSubForm

#Region " 定義・宣言 "

    ''' <summary>
    ''' The combo handler searches its L_JD_BASE list by the selected pupil ID to read TenFlg and
    ''' MeiboNo.
    ''' </summary>
    Public Property P_CL As ComClass.CL = Nothing                     ''' <summary>CLインスタンス</summary>
    Public Property P_TC_TANGEN As ComTeacher.TC_TANGEN = Nothing     ''' <summary>TC_TANGEN</summary>
    ''' <summary>
    ''' A value of 1 is treated as reference mode. RefreshEx overwrites this from the unit's Status
    ''' for every key type except 外国語補助簿 and 補助簿.
    ''' </summary>
    Public Property P_Status As Integer = 0                           ''' <summary>采配ステータス</summary>
    Public Property 欠席設定エンターアクション As Boolean = False

    ''' <summary>テンキー種別</summary>
    Public Property テンキー種別 As Enumテンキー種別 = Enumテンキー種別.得点入力単元別

    ''' <summary>評定・所見スプレッドシート</summary>
    Private WithEvents _OyaFpSpread1 As ComSpread.ComSpread = Nothing
    ''' <summary>評定・所見スプレッドシート</summary>
    Public Property OyaFpSpread1() As ComSpread.ComSpread
        Get
            Return _OyaFpSpread1
        End Get
        Set(ByVal Value As ComSpread.ComSpread)
            ' Only the field is replaced here. FormClosing removes the handler from whichever
            ' sheet is held at close time, so this must be set before the form closes, because
            ' sheet 1 is used there without a Nothing check.
            _OyaFpSpread1 = Value
        End Set
    End Property

    ''' <summary>評定・所見スプレッドシート</summary>
    Private WithEvents _OyaFpSpread2 As ComSpread.ComSpread = Nothing
    ''' <summary>評定・所見スプレッドシート</summary>
    Public Property OyaFpSpread2() As ComSpread.ComSpread
        Get
            Return _OyaFpSpread2
        End Get
        Set(ByVal Value As ComSpread.ComSpread)
            ' This sheet is optional: FormClosing tests it for Nothing before unhooking.
            _OyaFpSpread2 = Value
        End Set
    End Property

    ''' <summary>観点情報</summary>
    Private _KantenList As New List(Of TenkeyKanten)
    ''' <summary>観点情報</summary>
    Public Property KantenInfo() As List(Of TenkeyKanten)
        Get
            Return _KantenList
        End Get
        Set(ByVal Value As List(Of TenkeyKanten))
            ' Entries run parallel to the viewpoint labels: position i of _L_KantenNm and
            ' _L_Tokuten maps to entry i, whose Col is the sheet column to activate. Entry 0's
            ' Tangen also supplies the unit in RefreshEx.
            _KantenList = Value
        End Set
    End Property

    ''' <summary>補助簿情報（国、社、算、理、生活、音楽、図工、家庭、体育、道徳、英語、外国語、外国語活動、総合、特活）</summary>
    Public Property P_HOJOBO As ComTeacher.TC_TANGEN_HOJO = Nothing
    ''' <summary>補助簿表示有無（国、社、算、理、生活、音楽、図工、家庭、体育、道徳、英語、外国語、外国語活動、総合、特活）</summary>
    Private _Gengo As Boolean = False
    ''' <summary>補助簿表示有無（国、社、算、理、生活、音楽、図工、家庭、体育、道徳、英語、外国語、外国語活動、総合、特活）</summary>
    Public Property Gengo() As Boolean
        Get
            Return _Gengo
        End Get
        Set(ByVal Value As Boolean)
            _Gengo = Value
        End Set
    End Property
    ''' <summary>児童IDの列番号</summary>
    Private _JidoIdCol As Integer = -1
    ''' <summary>児童IDの列番号</summary>
    Public Property JidoIdCol() As Integer
        Get
            Return _JidoIdCol
        End Get
        Set(ByVal Value As Integer)
            _JidoIdCol = Value
        End Set
    End Property
    ''' <summary>各種スプレッドに全て最大値を入力するフラグ</summary>
    Private _AllMaxFlg As Boolean = False
    ''' <summary>各種スプレッドに全て最大値を入力するフラグ</summary>
    Public Property AllMaxFlg() As Boolean
        Get
            Return _AllMaxFlg
        End Get
        Set(ByVal Value As Boolean)
            _AllMaxFlg = Value
        End Set
    End Property
    Public Property CRT As Boolean = False
    ''' <summary>補助簿用テンキー呼び出しは true。所見、評定表から呼び出す場合は false。</summary>
    Private _Hojobo As Boolean = False
    ''' <summary>補助簿用テンキー呼び出しは true。所見、評定表から呼び出す場合は false。</summary>
    Public Property Hojobo() As Boolean
        Get
            Return _Hojobo
        End Get
        Set(ByVal Value As Boolean)
            _Hojobo = Value
        End Set
    End Property
    ''' <summary>児童氏名表示順</summary>
    Public Property JidoOrder() As ComClass.CL.児童並び順
        Get
            Return _JidoOrder
        End Get
        Set(ByVal Value As ComClass.CL.児童並び順)
            ' RefreshEx(prmJidoOrder) also writes the backing field directly.
            _JidoOrder = Value
        End Set
    End Property

#Region "定数"

#Region "プライベート"

    ''' <summary>初期表示か否かのフラグ</summary>
    Private _LoadFlg As Boolean = False

    ''' <summary>テンキー選択位置</summary>
    Private _TenkeyPos As Integer = -1
    ''' <summary>
    ''' The calculator's pending operator. None means the next operator key stores the displayed
    ''' number as-is instead of combining it.
    ''' </summary>
    Private _OperationMode As OperationMode = OperationMode.None

    ''' <summary>
    ''' White marks unselected score labels. The pale yellow below marks the one score label whose
    ''' column was chosen last.
    ''' </summary>
    Private CLR_NoInput As Color = Color.FromArgb(255, 255, 255)
    Private CLR_Input As Color = Color.FromArgb(255, 255, 128)

#End Region

#End Region

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Form固有イベント "

    ''' <summary>
    ''' 初期表示
    ''' </summary>
    Private Sub ComTenkey_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Any SelectedIndexChanged raised while ProcInit runs is ignored. The Finally clears
            ' the flag even if ProcInit throws.
            Me._LoadFlg = True

            'スプレッド関連初期化処理
            Me.ProcInit()

        Finally
            Me._LoadFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' フォームクロージング(このフォームを閉じる前にする)
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub ComTenkey_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'アクティブセル変更通知の登録解除
        RemoveHandler Me._OyaFpSpread1.CustomActiveCellChanged, AddressOf FpSpread_ActiveCellChanged
        ' Only sheet 2 is optional here. Sheet 1 is unhooked and then focused unconditionally.
        If Me._OyaFpSpread2 IsNot Nothing Then
            RemoveHandler Me._OyaFpSpread2.CustomActiveCellChanged, AddressOf FpSpread_ActiveCellChanged
        End If

        'フォーカスセット
        Me._OyaFpSpread1.ActiveSpread.Focus()

    End Sub

#End Region

#Region " テンキーイベント(Spread非依存) "

    ''' <summary>
    ''' 順位入力テンキー部科目押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub lblKanten_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                           Handles lblKantenNm1.Click, lblKantenNm2.Click, lblKantenNm3.Click, lblKantenNm4.Click, lblKantenNm5.Click, lblKantenNm6.Click, _
                                   lblTokuten1.Click, lblTokuten2.Click, lblTokuten3.Click, lblTokuten4.Click, lblTokuten5.Click, lblTokuten6.Click

        '参照モードの場合
        If Me.P_Status = 1 Then
            ' In reference mode, the column selection and highlight stay unchanged.
            Exit Sub
        End If


        '<<現在のスプレッドをチェック>> 
        Dim objFpSpread As ComSpread.ComSpread
        ' ActiveSpread of sheet 1 is both the sheet that is validated and the sheet that is
        ' changed. The other handlers follow the same pattern.
        objFpSpread = Me._OyaFpSpread1.ActiveSpread

        ' The column switch is refused while CheckValue is False or DoValidatingEvent is True, so
        ' the active cell stays where the entry is.
        If objFpSpread.CheckValue = False OrElse _
           objFpSpread.DoValidatingEvent = True Then
            Exit Sub
        End If

        ' _TenkeyPos is reset before searching. An early exit on an empty name label therefore
        ' leaves it at -1 while the old yellow highlight stays. A match on either the name label
        ' or the score label at index i selects i.
        Me._TenkeyPos = -1
        For i As Integer = 0 To Me._L_KantenNm.Count - 1
            If sender Is Me._L_KantenNm(i) OrElse sender Is Me._L_Tokuten(i) Then
                If String.IsNullOrEmpty(Me._L_KantenNm(i).Text) Then
                    Exit Sub
                End If

                Me._TenkeyPos = i
            End If
        Next

        ' The sender was in neither label list.
        If Me._TenkeyPos = -1 Then
            Exit Sub
        End If

        ' A locked target cell leaves the highlight and active cell as they were, though
        ' _TenkeyPos already holds the new index.
        If objFpSpread.ActiveSheet.Cells(objFpSpread.ActiveSheet.ActiveRowIndex, Me._KantenList(Me._TenkeyPos).Col).Locked Then
            Exit Sub
        End If

        ' All six labels are reset first, so exactly one score label ends up yellow.
        Me.lblTokuten1.BackColor = Me.CLR_NoInput
        Me.lblTokuten2.BackColor = Me.CLR_NoInput
        Me.lblTokuten3.BackColor = Me.CLR_NoInput
        Me.lblTokuten4.BackColor = Me.CLR_NoInput
        Me.lblTokuten5.BackColor = Me.CLR_NoInput
        Me.lblTokuten6.BackColor = Me.CLR_NoInput


        ' Moves the active cell to the chosen column in the same row, then highlights that
        ' position's score label.
        objFpSpread.CustomSetActiveCell(objFpSpread.ActiveSheet.ActiveRowIndex, Me._KantenList(Me._TenkeyPos).Col, True)
        Me._L_Tokuten(Me._TenkeyPos).BackColor = Me.CLR_Input

    End Sub


#Region "テンキーフォーム上段ボタン動作"

    ''' <summary>
    ''' 閉じるボタン押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing raises FormClosing, which unhooks the sheet events and returns focus to sheet 1.
        Me.Close()
    End Sub

    ''' <summary>
    ''' コンボボックス動作
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub cmbJidoId_CustomSelectedIndexChangedd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbJidoId.SelectedIndexChanged
        '<< 初期処理中はイベントを処理しない >>
        If Me._LoadFlg = True Then
            ' Selections made by code under the flag (load, refresh, reverts below) are skipped.
            Exit Sub
        End If

        ' An index of -1 (nothing selected) is ignored.
        If Me.cmbJidoId.SelectedIndex < 0 Then
            Exit Sub
        End If

        '<<現在のスプレッドをチェック>> 
        Dim objFpSpread As ComSpread.ComSpread
        objFpSpread = Me._OyaFpSpread1.ActiveSpread
        ' The index is captured before validation, because the error path below changes the
        ' selection.
        Dim SelectIndex As Integer = Me.cmbJidoId.SelectedIndex

        ' On a validation failure, the combo reverts to the pupil held in _JidoData with the flag
        ' raised, so the revert does not re-enter this handler. If _JidoData is Nothing, the new
        ' selection stays.
        If objFpSpread.CheckValue = False OrElse _
           objFpSpread.DoValidatingEvent = True Then
            '<<エラーの場合>>

            '直前のインデックスに戻る
            Me._LoadFlg = True
            If Me._JidoData Is Nothing = False Then
                Me.cmbJidoId.SelectedValue = Me._JidoData.JidoId
            End If
            Me._LoadFlg = False

            objFpSpread.Focus()

        Else
            '<<エラーでない場合>>

            Me._LoadFlg = True
            Me.cmbJidoId.SelectedIndex = SelectIndex
            Me._LoadFlg = False

            '選択した児童が得点入力対象外なら無視する
            Dim JD_BASE As ComClass.JD_BASE = Me.P_CL.L_JD_BASE.FindData(CStr(Me.cmbJidoId.SelectedValue))
            ' FindData's result is used without a Nothing check, so every combo value must exist
            ' in L_JD_BASE. A pupil with TenFlg 1 is reverted the same way as on the error path.
            If JD_BASE.TenFlg = 1 Then

                Me._LoadFlg = True
                If Me._JidoData Is Nothing = False Then
                    Me.cmbJidoId.SelectedValue = Me._JidoData.JidoId
                End If
                Me._LoadFlg = False

                objFpSpread.Focus()
            Else
                '名簿番号をセット
                Me.lblMeiboNo.Text = JD_BASE.MeiboNo.ToString

                '参照モードの場合
                If Me.P_Status = 1 Then
                    'フォーカスセットのみ
                    objFpSpread.Focus()
                Else
                    ' Moves the sheet to the pupil's row, then rebuilds the viewpoint scores from
                    ' that row.
                    Call SetActiveRow(CStr(Me.cmbJidoId.SelectedValue))
                    Call SetKantenTokuten(Me._OyaFpSpread1.ActiveSpread)
                End If
            End If

        End If

    End Sub

#End Region

#Region "テンキー数字ボタン動作"

    ''' <summary>
    ''' 得点ボタン押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnTokuten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each of btn0 through btn95 maps to its multiple of 5. A sender matching none leaves the
        ' empty string, which is still sent in score mode.
        Dim str得点 As String = String.Empty

        Select Case True
            Case sender.Equals(Me.btn0)
                str得点 = "0"
            Case sender.Equals(Me.btn5)
                str得点 = "5"
            Case sender.Equals(Me.btn10)
                str得点 = "10"
            Case sender.Equals(Me.btn15)
                str得点 = "15"
            Case sender.Equals(Me.btn20)
                str得点 = "20"
            Case sender.Equals(Me.btn25)
                str得点 = "25"
            Case sender.Equals(Me.btn30)
                str得点 = "30"
            Case sender.Equals(Me.btn35)
                str得点 = "35"
            Case sender.Equals(Me.btn40)
                str得点 = "40"
            Case sender.Equals(Me.btn45)
                str得点 = "45"
            Case sender.Equals(Me.btn50)
                str得点 = "50"
            Case sender.Equals(Me.btn55)
                str得点 = "55"
            Case sender.Equals(Me.btn60)
                str得点 = "60"
            Case sender.Equals(Me.btn65)
                str得点 = "65"
            Case sender.Equals(Me.btn70)
                str得点 = "70"
            Case sender.Equals(Me.btn75)
                str得点 = "75"
            Case sender.Equals(Me.btn80)
                str得点 = "80"
            Case sender.Equals(Me.btn85)
                str得点 = "85"
            Case sender.Equals(Me.btn90)
                str得点 = "90"
            Case sender.Equals(Me.btn95)
                str得点 = "95"
        End Select

        ' All twenty score buttons share this one call, differing only in the text.
        Me.SetOyaValueEx(ComShare.CS.clsCst.テンキーモード.得点, str得点)

    End Sub

    ''' <summary>
    ''' 欠席ボタン押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnKetsu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKetsu.Click
        ' Absence mode carries no value, so an empty string is passed.
        Me.SetOyaValueEx(ComShare.CS.clsCst.テンキーモード.欠席, String.Empty)
    End Sub

    ''' <summary>
    ''' 空白ボタン押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnBlank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlank.Click, btnSpace2.Click
        ' btnBlank and btnSpace2 both clear in blank mode.
        Me.SetOyaValueEx(ComShare.CS.clsCst.テンキーモード.空白, String.Empty)
    End Sub

    ''' <summary>
    ''' 満点ボタン押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnManten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManten.Click
        ' At position 5, the sixth viewpoint, this writes the evaluation "A" instead of a maximum.
        ' Example: _TenkeyPos 5 gives SetOyaHyokaEx("A"), while -1 or 0 through 4 gives 最大 mode.
        If _TenkeyPos = 5 Then
            Me.SetOyaHyokaEx("A")
        Else
            Me.SetOyaValueEx(ComShare.CS.clsCst.テンキーモード.最大, String.Empty)
        End If
    End Sub

    ''' <summary>
    ''' 最大ボタン押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMax.Click
        ' Same branching as btnManten, so both buttons behave identically.
        If _TenkeyPos = 5 Then
            Me.SetOyaHyokaEx("A")
        Else
            Me.SetOyaValueEx(ComShare.CS.clsCst.テンキーモード.最大, String.Empty)
        End If
    End Sub

    ''' <summary>
    ''' 全て最大値ボタン押下
    ''' </summary>
    Private Sub btnAllMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAllMax.Click

        '参照モードの場合
        If Me.P_Status = 1 Then
            Exit Sub
        End If

        ' Unlike the single-cell buttons, this one checks reference mode itself before filling.
        Me.SetAllMaxEx()

    End Sub

    ''' <summary>
    ''' テンキー表示切替ボタン押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnTenkey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTenkey.Click
        ' Flips the flag, then applies it.
        If Not Me._TenkeyDisp Then
            Me._TenkeyDisp = True
        Else
            Me._TenkeyDisp = False
        End If

        Call Me.ControlTenkeyDisp()
    End Sub

    ''' <summary>
    ''' 電卓数字キー押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnNumPad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Senders other than the ten digit keys add nothing but still set _Number.
        Select Case True
            Case sender.Equals(Me.btnNumPad0)
                Call Me.CalcPutNumber(0)
            Case sender.Equals(Me.btnNumPad1)
                Call Me.CalcPutNumber(1)
            Case sender.Equals(Me.btnNumPad2)
                Call Me.CalcPutNumber(2)
            Case sender.Equals(Me.btnNumPad3)
                Call Me.CalcPutNumber(3)
            Case sender.Equals(Me.btnNumPad4)
                Call Me.CalcPutNumber(4)
            Case sender.Equals(Me.btnNumPad5)
                Call Me.CalcPutNumber(5)
            Case sender.Equals(Me.btnNumPad6)
                Call Me.CalcPutNumber(6)
            Case sender.Equals(Me.btnNumPad7)
                Call Me.CalcPutNumber(7)
            Case sender.Equals(Me.btnNumPad8)
                Call Me.CalcPutNumber(8)
            Case sender.Equals(Me.btnNumPad9)
                Call Me.CalcPutNumber(9)
        End Select

        ' _Number records that digits were typed since the last operator. It gates both the
        ' arithmetic below and backspace.
        Me._Number = True
    End Sub

    ''' <summary>
    ''' 電卓四則演算キー押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnOperationKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                      Handles btnAdd.Click, btnSubtract.Click, btnMultiply.Click, btnDivide.Click, btnEqual.Click
        ' The display text must parse as Decimal, or CDec throws.
        Dim decValue As Decimal = CDec(Me.lblDisplay.Text)

        ' The pending operator is applied only after fresh digits, so pressing + then × just swaps
        ' the operator. Example: 8 + 2 × makes _SaveValue 8, then 10, shows 10 and leaves ×
        ' pending.
        If Me._Number Then
            Select Case Me._OperationMode
                Case OperationMode.Add
                    Me._SaveValue = Me._SaveValue + decValue
                Case OperationMode.Subtract
                    Me._SaveValue = Me._SaveValue - decValue
                Case OperationMode.Multiply
                    Me._SaveValue = Me._SaveValue * decValue
                Case OperationMode.Divide
                    ' Dividing by zero leaves _SaveValue unchanged instead of throwing.
                    If decValue <> 0 Then
                        Me._SaveValue = Me._SaveValue / decValue
                    End If
                ' With nothing pending (first number, or after =), the typed number becomes the
                ' stored value.
                Case OperationMode.None
                    Me._SaveValue = decValue
            End Select
        End If

        ' The key just pressed becomes the pending operator. = leaves none pending.
        Select Case True
            Case sender.Equals(Me.btnAdd)
                Me._OperationMode = OperationMode.Add
            Case sender.Equals(Me.btnSubtract)
                Me._OperationMode = OperationMode.Subtract
            Case sender.Equals(Me.btnMultiply)
                Me._OperationMode = OperationMode.Multiply
            Case sender.Equals(Me.btnDivide)
                Me._OperationMode = OperationMode.Divide
            Case sender.Equals(Me.btnEqual)
                Me._OperationMode = OperationMode.None
        End Select

        ' Display text comes from ToRoundDown on the Double conversion with 6, while _SaveValue
        ' keeps its Decimal value.
        Me.lblDisplay.Text = ComShare.clsUtil.ToRoundDown(CDbl(Me._SaveValue), 6).ToString()
        ' _OperationKey lets btnDecimal accept a point even if the shown result already contains
        ' one.
        Me._OperationKey = True
        Me._Decimal = False
        Me._Number = False
    End Sub

    ''' <summary>
    ''' 電卓小数点キー押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnDecimal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecimal.Click
        ' A point is allowed after an operator or when the display has none. Example: display
        ' "3.5" with no operator since is refused.
        If Me._OperationKey OrElse Me.lblDisplay.Text.IndexOf("."c) < 0 Then
            Me._Decimal = True
        End If
    End Sub

    ''' <summary>
    ''' 電卓確定キー押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        ' A pending operator is finished first by simulating =. Example: 7 × 3 then Enter writes
        ' "21".
        If Me._OperationMode <> OperationMode.None Then
            Call Me.btnOperationKey_Click(Me.btnEqual, New System.EventArgs())
        End If

        ' The displayed text, not _SaveValue, is what is written in score mode.
        Me.SetOyaValueEx(ComShare.CS.clsCst.テンキーモード.得点, Me.lblDisplay.Text)

        ' The calculator is reset after writing, so the next digit starts a fresh number and no
        ' operator is pending. The stored value is the shown result, so an operator pressed next
        ' works on it.
        Me._OperationMode = OperationMode.None
        Me._OperationKey = True
        Me._Decimal = False
        Me._Number = False
        Me._SaveValue = CDec(Me.lblDisplay.Text)
    End Sub

    ''' <summary>
    ''' 電卓一文字削除キー押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Backspace edits only typed digits, not a shown result. Remainders "-", "-0.", "" and
        ' "0." collapse to "0". Example: "-5" becomes "-", then "0", and "0.5" becomes "0.", then
        ' "0".
        If Me._Number Then
            Me.lblDisplay.Text = Me.lblDisplay.Text.Substring(0, Me.lblDisplay.Text.Length - 1)

            If "-".Equals(Me.lblDisplay.Text) OrElse "-0.".Equals(Me.lblDisplay.Text) OrElse _
               "".Equals(Me.lblDisplay.Text) OrElse "0.".Equals(Me.lblDisplay.Text) Then
                Me.lblDisplay.Text = "0"
            End If
        End If
    End Sub

    ''' <summary>
    ''' 電卓クリアキー押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Reset is delegated entirely to ClearTenkey.
        Call Me.ClearTenkey()
    End Sub
#End Region

#Region "テンキー評価ボタン動作"

    ''' <summary>
    ''' 評価キー押下
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnHyoka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHyokaA.Click, btnHyokaB.Click, btnHyokaC.Click

        '<<押下されたボタンの文字列を取得する>>
        Dim ctlButton As ComControl.ComButton = CType(sender, ComControl.ComButton)
        ' The button's Text is written as the evaluation, so the A/B/C buttons must carry exactly
        ' those letters. A sender that is not a ComButton throws in CType.
        Call Me.SetOyaHyokaEx(ctlButton.Text)

    End Sub

    ''' <summary>
    ''' 評価表示英数字キー押下（１行3列）
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnABC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                             Handles btnA.Click, btnB.Click, btnC.Click

        ' Any sender other than btnA or btnB yields "C".
        Dim strHyoka As String

        If sender Is Me.btnA Then
            strHyoka = "A"
        ElseIf sender Is Me.btnB Then
            strHyoka = "B"
        Else
            strHyoka = "C"
        End If

        Call Me.SetOyaHyokaEx(strHyoka)

    End Sub

#End Region

#Region "アクティブセル変更事由"

    ''' <summary>
    ''' フォーカス変更通知に対応する処理（アクティブセル変更処理）
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub FpSpread_ActiveCellChanged(ByVal sender As System.Object, ByVal e As ComSpread.CustomCellEventArgs)

        ' The sender is ignored: every change in either hooked sheet redraws from sheet 1's
        ' ActiveSpread.
        Call Me.SetKantenTokuten(Me._OyaFpSpread1.ActiveSpread)

    End Sub

#End Region

#End Region

#Region " 外部公開処理 "

    ''' <summary>
    ''' 表示を更新する
    ''' </summary>
    Public Overloads Sub RefreshEx(ByVal prmJidoOrder As ComClass.CL.児童並び順)
        Try
            ' The order is store the pupil order, clear pupil info, then repaint, all under the
            ' flag so combo changes are ignored.
            Me._LoadFlg = True
            Me._JidoOrder = prmJidoOrder

            Call Me.ClearJidoInfo()

            MyBase.Refresh()
        Finally
            Me._LoadFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' 表示を更新する
    ''' </summary>
    Public Overloads Sub RefreshEx()
        Try

            Me._LoadFlg = True

            '< オプション情報を取得する >
            If Me.テンキー種別 <> Enumテンキー種別.外国語補助簿 AndAlso _
               Me.テンキー種別 <> Enumテンキー種別.補助簿 Then
                ' _KantenList(0) is read without a count check, so an empty list throws here.
                ' Entry 0's unit decides P_Status for the whole form, while the supplementary
                ' types keep the caller's P_Status.
                If Me._KantenList(0) Is Nothing Then
                    Me._TC_TANGEN = Nothing
                Else
                    Me._TC_TANGEN = Me._KantenList(0).Tangen
                End If

                If Me._TC_TANGEN Is Nothing = False Then
                    Me.P_Status = Me._TC_TANGEN.Status
                End If
            End If

            '表示を更新する
            '  （スプレッドの内容に左右されるのでスプレッドロード後に実施）

            Call Me.ClearJidoInfo()

            MyBase.Refresh()

        Finally
            Me._LoadFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' フォームの開始位置を設定する
    ''' </summary>
    ''' <param name="objFrm">起点となるフォームオブジェクト</param>
    Public Sub SetStartPosition(ByVal objFrm As ComControl.ComHimaFormB)

        ' The parent's close button is used only for the vertical position, converted to screen
        ' coordinates.
        Dim pntSt As Point = objFrm.PointToScreen(objFrm.btnClose.Location)

        Dim nLeft As Integer
        Dim maxLeft As Integer

        ' Manual is needed for the Left and Top below to take effect.
        Me.StartPosition = FormStartPosition.Manual

        nLeft = (objFrm.Left + objFrm.Width)
        maxLeft = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width)
        ' Places the form at the parent's right edge, clamped so it does not cross the primary
        ' screen's working-area width. Example: parent Left 100, Width 800 gives 900; with area
        ' 1280 and this form 300 wide the limit is 980, so Left is 900. A parent at Left 600 gives
        ' 1400, clamped to 980.
        Me.Left = CInt(Math.Min(nLeft, maxLeft))
        ' Top is 10 pixels below the bottom of the parent's close button and is not clamped.
        Me.Top = pntSt.Y + objFrm.btnClose.Height + 10

    End Sub

#End Region


End Class
