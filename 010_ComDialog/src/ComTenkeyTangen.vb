' Implements a floating keypad dialog that writes scores, absence marks, full marks and A/B/C
' ratings into the active cell of a parent ComSpread and then moves the cursor on. A child combo
' box and one name/score label pair mirror the parent's active row, kept in step through the
' parent's CustomActiveCellChanged event and the two Refresh overloads. Button clicks go to
' SetOyaValueEx or SetOyaHyokaEx, which check P_Status, cell locking and cell type, write through
' the ComSpread helpers, move the cell and call TenkeyMoved. A small calculator keeps its state in
' private fields and sends its result down the same path. P_CL, the spreads, JidoIdCol, AllMaxFlg
' and Hojobo must be set before Load, because ProcInit reads them to lay out buttons, attach
' handlers and fill the combo.
Option Strict Off
Option Explicit On

Imports ComSpread.CS_Tanpen
Imports ComSpread.CS_Sansu

Imports ComShare
Imports ComShare.CS
Imports ComClass
Imports ComClass.CL
Imports ComClass.CL.児童並び順

Public Class ComTenkeyTangen
    Inherits ComControl.ComHimaSubForm

    ''' <summary>
    ''' Pending calculator operation, applied to _SaveValue and the displayed number when the next
    ''' operator, "=" or Enter is pressed.
    ''' </summary>
    Private Enum OperationMode
        None
        Add
        Subtract
        Multiply
        Divide
    End Enum

#Const UseLablePnl_ = False

    ''' <summary>
    ''' Raised by SetAllMaxEx before the all-full-marks action; a handler that sets Cancel to True
    ''' stops the cursor reset and sends focus back to the parent spread.
    ''' </summary>
    Public Event OnSetAllMax(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    Public Property P_CL() As ComClass.CL = Nothing
    Public Property P_TC_TANGEN() As ComTeacher.TC_TANGEN = Nothing
    Public Property P_Status() As Integer = 0

    Public Property 欠席設定エンターアクション() As Boolean = False

    ''' <summary>
    ''' Parent spread that receives every write. Its ActiveSpread, not the field itself, is the
    ''' target of input and focus. Handlers are attached by AddHandler in ProcInit and detached in
    ''' FormClosing.
    ''' </summary>
    Private WithEvents _OyaFpSpread1 As ComSpread.ComSpread = Nothing
    Public Property OyaFpSpread1() As ComSpread.ComSpread
        Get
            Return Me._OyaFpSpread1
        End Get
        Set(ByVal Value As ComSpread.ComSpread)
            Me._OyaFpSpread1 = Value
        End Set
    End Property
    ''' <summary>
    ''' Optional second parent spread. When it is Nothing, ProcInit and FormClosing skip it and the
    ''' row searches in SetActiveRow and CheckEditableCell pass over it.
    ''' </summary>
    Private WithEvents _OyaFpSpread2 As ComSpread.ComSpread = Nothing
    Public Property OyaFpSpread2() As ComSpread.ComSpread
        Get
            Return Me._OyaFpSpread2
        End Get
        Set(ByVal Value As ComSpread.ComSpread)
            Me._OyaFpSpread2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Each entry ties a viewpoint to a spreadsheet column (Col), a name and a code. Entry i pairs
    ''' with label i in _L_KantenNm and _L_Tokuten. The list is exposed read-only but stays mutable,
    ''' so the caller fills it before Load.
    ''' </summary>
    Private _KantenList As New List(Of TenkeyKantenTangen)
    Public ReadOnly Property KantenInfo() As List(Of TenkeyKantenTangen)
        Get
            Return Me._KantenList
        End Get
    End Property
    
    Private _Gengo As Boolean = False

    Public Property Gengo() As Boolean
        Get
            Return Me._Gengo
        End Get
        Set(ByVal value As Boolean)
            Me._Gengo = value
        End Set
    End Property

    ''' <summary>
    ''' Column whose cell Tag holds the row's JD_BASE record. It is -1 until set, and
    ''' SetKantenTokuten reads it during Load, so it must be assigned before the form is shown.
    ''' </summary>
    Private _JidoIdCol As Integer = -1
    Public Property JidoIdCol() As Integer
        Get
            Return Me._JidoIdCol
        End Get
        Set(ByVal Value As Integer)
            Me._JidoIdCol = Value
        End Set
    End Property

    ''' <summary>
    ''' Read only in ProcInit. Setting it after Load does not show or hide btnAllMax.
    ''' </summary>
    Private _AllMaxFlg As Boolean = False
    Public Property AllMaxFlg() As Boolean
        Get
            Return Me._AllMaxFlg
        End Get
        Set(ByVal Value As Boolean)
            Me._AllMaxFlg = Value
        End Set
    End Property

    Private _PrintTest As Boolean = False
    Public Property 国算プリント() As Boolean
        Get
            Return Me._PrintTest
        End Get
        Set(ByVal Value As Boolean)
            Me._PrintTest = Value
        End Set
    End Property

    Public Property CRT As Boolean = False

    ''' <summary>
    ''' Read in ProcInit and by the input routines. When True, the rating buttons are shown, the
    ''' viewpoint labels are hidden, and the cursor moves through GetHojoboNextCell instead of
    ''' CustomSetNextCell.
    ''' </summary>
    Private _Hojobo As Boolean = False
    Public Property Hojobo() As Boolean
        Get
            Return Me._Hojobo
        End Get
        Set(ByVal value As Boolean)
            Me._Hojobo = value
        End Set
    End Property

    Private _JidoOrder As ComClass.CL.児童並び順 = CL.児童並び順.昇順
    Public Property JidoOrder() As ComClass.CL.児童並び順
        Get
            Return Me._JidoOrder
        End Get
        Set(ByVal Value As ComClass.CL.児童並び順)
            Me._JidoOrder = Value
        End Set
    End Property

    ''' <summary>
    ''' While True, cmbJidoId's SelectedIndexChanged handler returns at once. It is raised around
    ''' every programmatic change to the combo selection, so those changes do not re-enter the
    ''' handler.
    ''' </summary>
    Private _LoadFlg As Boolean = False
    Private _L_KantenNm As List(Of Label) = Nothing
    Private _L_Tokuten As List(Of Label) = Nothing
    Private _TC_TANGEN As ComTeacher.TC_TANGEN = Nothing
    Private _JidoData As ComClass.JD_BASE = Nothing

    ''' <summary>
    ''' Calculator state. _SaveValue is the running total, _Decimal means a decimal point is waiting
    ''' for the next digit, _Number means a digit was typed since the last operator, and
    ''' _OperationKey means the next digit starts a new number. _TenkeyDisp records whether the
    ''' keypad panel is expanded.
    ''' </summary>
    Private _SaveValue As Decimal
    Private _Decimal As Boolean
    Private _Number As Boolean
    Private _OperationKey As Boolean
    Private _OperationMode As OperationMode
    Private _TenkeyDisp As Boolean

    ''' <summary>
    ''' Background for score labels: CLR_NoInput for inactive ones and CLR_Input for the one whose
    ''' column matches the parent's active column.
    ''' </summary>
    Private ReadOnly CLR_NoInput As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 255, 255)
    Private ReadOnly CLR_Input As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 255, 128)
    ''' <summary>
    ''' _LoadFlg stays raised while ProcInit fills the combo, so SelectedIndexChanged events raised
    ''' during setup return early. ProcInit clears the flag at its end, and Finally clears it again
    ''' if ProcInit throws.
    ''' </summary>
    Private Sub ComTenkeyTangen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            _LoadFlg = True
            Call ProcInit()
        Finally
            _LoadFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' Detaches the handlers that ProcInit attached, so the parent spreads stop calling into this
    ''' form after it closes. Focus then returns to the parent's active spread.
    ''' </summary>
    Private Sub ComTenkeyTangen_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler _OyaFpSpread1.CustomActiveCellChanged, AddressOf FpSpread_ActiveCellChanged
        If _OyaFpSpread2 IsNot Nothing Then
            RemoveHandler _OyaFpSpread2.CustomActiveCellChanged, AddressOf FpSpread_ActiveCellChanged
        End If

        _OyaFpSpread1.ActiveSpread.Focus()
    End Sub

    ''' <summary>
    ''' Clicking either label of a viewpoint pair moves the parent cursor to that viewpoint's column
    ''' in the current row. The click is ignored when P_Status is 1, when the name label is blank,
    ''' when the index has no _KantenList entry, when the target cell is locked, or when validation
    ''' of the pending cell fails.
    ''' </summary>
    Private Sub lblKanten_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles lblKantenNm1.Click, _
                                        lblTokuten1.Click
        If Me.P_Status = 1 Then
            Return
        End If
        Dim ActiveIndex As Integer = -1
        For intLoop As Integer = 0 To _L_KantenNm.Count - 1
            If sender Is _L_KantenNm.Item(intLoop) OrElse sender Is _L_Tokuten.Item(intLoop) Then
                If String.IsNullOrEmpty(_L_KantenNm.Item(intLoop).Text) Then
                    Exit Sub
                End If
                ActiveIndex = intLoop
            End If
        Next
        If ActiveIndex = -1 Then
            Exit Sub
        End If
        If ActiveIndex >= _KantenList.Count Then
            Exit Sub
        End If
        ' When the global subject code equals the ID of 算数 and _Gengo is True, the viewpoint whose
        ' KantenCd is 4 cannot be chosen here.
        If GL.clsGlobal.G_SubjectCd = InputCharTypeExtend.ToID(CS.clsCst.教科コード.算数) AndAlso _Gengo Then
            If _KantenList.Item(ActiveIndex).KantenCd = 4 Then
                Return
            End If
        End If
        Dim FpSpread As ComSpread.ComSpread = _OyaFpSpread1.ActiveSpread
        If FpSpread.ActiveSheet.Cells(FpSpread.ActiveSheet.ActiveRowIndex, _KantenList.Item(ActiveIndex).Col).Locked Then
            Exit Sub
        End If
        ' Same gate as the combo handler. The parent's pending value must pass CheckValue, and
        ' DoValidatingEvent must return False, before the cursor may move.
        If Not FpSpread.CheckValue() OrElse FpSpread.DoValidatingEvent() Then Exit Sub
        ' lblTokuten1's highlight is cleared first and the clicked pair is then highlighted, so
        ' only one label shows CLR_Input.
        lblTokuten1.BackColor = CLR_NoInput
        FpSpread.CustomSetActiveCell(FpSpread.ActiveSheet.ActiveRowIndex, _KantenList.Item(ActiveIndex).Col, True)
        _L_Tokuten.Item(ActiveIndex).BackColor = CLR_Input
    End Sub

    ''' <summary>
    ''' Choosing a child in the combo jumps the parent cursor to that child's row in the current
    ''' column. If validation of the pending cell fails, or the chosen record has TenFlg 1, the
    ''' combo is reset to the current child (_JidoData) with _LoadFlg raised, and focus returns to
    ''' the spread.
    ''' </summary>
    Private Sub cmbJidoId_CustomSelectedIndexChangedd(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) _
                                                      Handles cmbJidoId.SelectedIndexChanged
        If _LoadFlg Then Exit Sub
        If cmbJidoId.SelectedIndex < 0 Then Exit Sub

        Dim FpSpread As ComSpread.ComSpread = _OyaFpSpread1.ActiveSpread
        Dim NowSelectedIndex As Integer = cmbJidoId.SelectedIndex

        If Not FpSpread.CheckValue() OrElse FpSpread.DoValidatingEvent() Then
            _LoadFlg = True
            If _JidoData IsNot Nothing Then
                cmbJidoId.SelectedValue = _JidoData.JidoId
            End If
            _LoadFlg = False
            FpSpread.Focus()
            Exit Sub
        End If
        ' Reapplies the index captured before validation, with events suppressed, so the combo
        ' shows the child that was chosen.
        _LoadFlg = True
        cmbJidoId.SelectedIndex = NowSelectedIndex
        _LoadFlg = False

        Dim JidoData As ComClass.JD_BASE = P_CL.L_JD_BASE.FindData(CStr(cmbJidoId.SelectedValue))
        If JidoData.TenFlg = 1 Then
            _LoadFlg = True
            If _JidoData IsNot Nothing Then
                cmbJidoId.SelectedValue = _JidoData.JidoId
            End If
            _LoadFlg = False
            FpSpread.Focus()
            Exit Sub
        End If

        lblMeiboNo.Text = JidoData.MeiboNo.ToString()
        ' When P_Status is 1, only the roster number is updated and the parent cursor stays where
        ' it is.
        If P_Status = 1 Then
            FpSpread.Focus()
            Exit Sub
        End If
        ' SetActiveRow's Boolean result is not used here. If no unlocked row matches, the cursor
        ' stays put and SetKantenTokuten resyncs the display from the current row.
        Call Me.SetActiveRow(cmbJidoId.SelectedValue)
        Call Me.SetKantenTokuten(_OyaFpSpread1.ActiveSpread)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#Region "テンキーボタン操作"

    ''' <summary>
    ''' 特典ボタンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnTokuten_Click(sender As System.Object, e As System.EventArgs)
        ' Maps the clicked step button to its score text, from "0" to "95" in steps of 5. These
        ' handlers are attached in ProcInit, not through Handles. A sender that matches no button
        ' sends an empty string.
        Dim Value As String = String.Empty
        Select Case True
            Case sender.Equals(btn0) : Value = "0"
            Case sender.Equals(btn5) : Value = "5"
            Case sender.Equals(btn10) : Value = "10"
            Case sender.Equals(btn15) : Value = "15"
            Case sender.Equals(btn20) : Value = "20"
            Case sender.Equals(btn25) : Value = "25"
            Case sender.Equals(btn30) : Value = "30"
            Case sender.Equals(btn35) : Value = "35"
            Case sender.Equals(btn40) : Value = "40"
            Case sender.Equals(btn45) : Value = "45"
            Case sender.Equals(btn50) : Value = "50"
            Case sender.Equals(btn55) : Value = "55"
            Case sender.Equals(btn60) : Value = "60"
            Case sender.Equals(btn65) : Value = "65"
            Case sender.Equals(btn70) : Value = "70"
            Case sender.Equals(btn75) : Value = "75"
            Case sender.Equals(btn80) : Value = "80"
            Case sender.Equals(btn85) : Value = "85"
            Case sender.Equals(btn90) : Value = "90"
            Case sender.Equals(btn95) : Value = "95"
        End Select
        Me.SetOyaValueEx(CS.clsCst.テンキーモード.通常入力, Value)
    End Sub

    ''' <summary>
    ''' 欠席ボタンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnKetsu_Click(sender As System.Object, e As System.EventArgs) Handles btnKetsu.Click
        Me.SetOyaValueEx(CS.clsCst.テンキーモード.欠席入力, String.Empty)
    End Sub

    ''' <summary>
    ''' 空白ボタンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnBlank_Click(sender As System.Object, e As System.EventArgs) Handles btnBlank.Click
        Me.SetOyaValueEx(CS.clsCst.テンキーモード.空白入力, String.Empty)
    End Sub

    ''' <summary>
    ''' 満点ボタン操作
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnManten_Click(sender As System.Object, e As System.EventArgs) Handles btnManten.Click
        Me.SetOyaValueEx(CS.clsCst.テンキーモード.満点入力, String.Empty)
    End Sub
    ''' <summary>
    ''' Same action as btnManten: writes full marks through SetOyaValueEx.
    ''' </summary>
    Private Sub btnMax_Click(sender As System.Object, e As System.EventArgs) Handles btnMax.Click
        Me.SetOyaValueEx(CS.clsCst.テンキーモード.満点入力, String.Empty)
    End Sub
    Private Sub btnAllMax_Click(sender As System.Object, e As System.EventArgs) Handles btnAllMax.Click
        If Me.P_Status = 1 Then
            Return
        End If
        Call SetAllMaxEx()
    End Sub

    ''' <summary>
    ''' Toggles the keypad panel. ControlTenkeyDisp then resizes the form to match.
    ''' </summary>
    Private Sub btnTenkey_Click(sender As System.Object, e As System.EventArgs) Handles btnTenkey.Click
        If Not _TenkeyDisp Then
            _TenkeyDisp = True
        Else
            _TenkeyDisp = False
        End If
        Call ControlTenkeyDisp()
    End Sub

    ''' <summary>
    ''' テンキーボタンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnNumPad_Click(sender As System.Object, e As System.EventArgs)
        ' Each digit is appended or starts a new number in CalcPutNumber. _Number is then raised
        ' so the next operator applies the pending operation.
        Select Case True
            Case sender.Equals(btnNumPad0) : Call CalcPutNumber(0)
            Case sender.Equals(btnNumPad1) : Call CalcPutNumber(1)
            Case sender.Equals(btnNumPad2) : Call CalcPutNumber(2)
            Case sender.Equals(btnNumPad3) : Call CalcPutNumber(3)
            Case sender.Equals(btnNumPad4) : Call CalcPutNumber(4)
            Case sender.Equals(btnNumPad5) : Call CalcPutNumber(5)
            Case sender.Equals(btnNumPad6) : Call CalcPutNumber(6)
            Case sender.Equals(btnNumPad7) : Call CalcPutNumber(7)
            Case sender.Equals(btnNumPad8) : Call CalcPutNumber(8)
            Case sender.Equals(btnNumPad9) : Call CalcPutNumber(9)
        End Select
        _Number = True
    End Sub

    ''' <summary>
    ''' 演算ボタンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnOperationKey_Click(sender As System.Object, e As System.EventArgs) _
                                     Handles btnAdd.Click, btnSubtract.Click, btnMultiply.Click, btnDivide.Click, btnEqual.Click
        ' Applies the pending operation only when a digit was typed since the last operator, so
        ' pressing "+" twice does not add twice. Example: 12 + 3 = gives _SaveValue 12 on "+",
        ' then 15 on "=". Division by zero is skipped, leaving _SaveValue unchanged, so 8 / 0 =
        ' shows 8. The display text is numeric by construction, so CDec succeeds.
        Dim DisplayValue As Decimal = CDec(lblDisplay.Text)
        If _Number Then
            Select Case _OperationMode
                Case OperationMode.Add
                    _SaveValue = Decimal.Add(_SaveValue, DisplayValue)
                Case OperationMode.Subtract
                    _SaveValue = Decimal.Subtract(_SaveValue, DisplayValue)
                Case OperationMode.Multiply
                    _SaveValue = Decimal.Multiply(_SaveValue, DisplayValue)
                Case OperationMode.Divide
                    If DisplayValue <> 0 Then
                        _SaveValue = Decimal.Divide(_SaveValue, DisplayValue)
                    End If
                Case OperationMode.None
                    _SaveValue = DisplayValue
            End Select
        End If
        ' The pressed key becomes the next pending operation. "=" sets None, so a later digit
        ' followed by an operator replaces _SaveValue.
        Select Case True
            Case sender.Equals(btnAdd) : _OperationMode = OperationMode.Add
            Case sender.Equals(btnSubtract) : _OperationMode = OperationMode.Subtract
            Case sender.Equals(btnMultiply) : _OperationMode = OperationMode.Multiply
            Case sender.Equals(btnDivide) : _OperationMode = OperationMode.Divide
            Case sender.Equals(btnEqual) : _OperationMode = OperationMode.None
        End Select
        ' The result is shown through ToRoundDown with 6 digits. The flags are then reset so the
        ' next digit begins a fresh number.
        lblDisplay.Text = ComShare.clsUtil.ToRoundDown(Convert.ToDouble(_SaveValue), 6).ToString()
        _OperationKey = True
        _Decimal = False
        _Number = False
    End Sub

    ''' <summary>
    ''' 小数ボタンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnDecimal_Click(sender As System.Object, e As System.EventArgs) Handles btnDecimal.Click
        ' A point is queued only when the display has no "." yet, or when an operator was just
        ' pressed, in which case the next digit shows as "0.n".
        If _OperationKey OrElse lblDisplay.Text.IndexOf("."c) < 0 Then
            _Decimal = True
        End If
    End Sub

    ''' <summary>
    ''' 確定ボタンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnEnter_Click(sender As System.Object, e As System.EventArgs) Handles btnEnter.Click
        ' A pending operation is completed first, as if "=" were pressed, so the written value is
        ' the result (for example 12 + 3 Enter writes 15).
        If _OperationMode <> OperationMode.None Then
            Call btnOperationKey_Click(btnEqual, New System.EventArgs())
        End If
        ' The calculator result goes through the same path as a step button, so P_Status, lock and
        ' cell-type checks apply. It then resets so the next digit starts a new number, while
        ' _SaveValue keeps the written value for chaining.
        Call SetOyaValueEx(CS.clsCst.テンキーモード.通常入力, lblDisplay.Text)
        _OperationMode = OperationMode.None
        _OperationKey = True
        _Decimal = False
        _Number = False
        _SaveValue = CDec(lblDisplay.Text)
    End Sub

    Private Sub btnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click
        ' Only a number being typed can be shortened. Remnants that would not parse, such as "-",
        ' "-0.", "0." or an empty string, become "0". Example: "0.5" becomes "0.", which is shown
        ' as "0".
        If _Number Then
            lblDisplay.Text = lblDisplay.Text.Substring(0, lblDisplay.Text.Length - 1)
            If "-".Equals(lblDisplay.Text) OrElse "-0.".Equals(lblDisplay.Text) OrElse _
                "".Equals(lblDisplay.Text) OrElse "0.".Equals(lblDisplay.Text) Then
                lblDisplay.Text = "0"
            End If
        End If
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        Call ClearTenkey()
    End Sub

    Private Sub btnHyoka_Click(sender As System.Object, e As System.EventArgs) _
                               Handles btnHyokaA.Click, btnHyokaB.Click, btnHyokaC.Click
        ' The letter written is the button's own Text, passed unchanged to SetOyaHyokaEx.
        Dim btn As ComControl.ComButton = DirectCast(sender, ComControl.ComButton)
        Call Me.SetOyaHyokaEx(btn.Text)
    End Sub

    Private Sub btnABC_Click(sender As System.Object, e As System.EventArgs) Handles btnA.Click, btnB.Click, btnC.Click
        Dim Hyoka As String
        ' Any sender other than btnA or btnB is treated as C.
        If sender Is btnA Then
            Hyoka = "A"
        ElseIf sender Is btnB Then
            Hyoka = "B"
        Else
            Hyoka = "C"
        End If
        Call Me.SetOyaHyokaEx(Hyoka)
    End Sub
#End Region

#Region ""

    ''' <summary>
    ''' Attached in ProcInit to the parent spreads' CustomActiveCellChanged event, so the combo and
    ''' labels follow every cursor move in the parent.
    ''' </summary>
    Private Sub FpSpread_ActiveCellChanged(ByVal sender As Object, ByVal e As ComSpread.CustomCellEventArgs)
        Call Me.SetKantenTokuten(_OyaFpSpread1.ActiveSpread)
    End Sub
#End Region
    ''' <summary>
    ''' Rebinds the dialog to a new unit, era flag, child order and status. The combo is rebuilt and
    ''' the labels are refilled with _LoadFlg raised, so selection changes made during the rebuild
    ''' do not move the parent cursor.
    ''' </summary>
    Public Overloads Sub Refresh(ByVal prmTC_TANGEN As ComTeacher.TC_TANGEN, _
                                 ByVal prmGengo As Boolean, _
                                 ByVal prmJidoOrder As CL.児童並び順, _
                                 ByVal prmStatus As Integer)
        Try
            _LoadFlg = True
            _TC_TANGEN = prmTC_TANGEN
            _Gengo = prmGengo
            _JidoOrder = prmJidoOrder
            P_Status = prmStatus
            ClearJidoInfo()
            MyBase.Refresh()
        Finally
            _LoadFlg = False
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the four-argument overload, this one takes status from prmTC_TANGEN.Status and keeps
    ''' the current P_Status when prmTC_TANGEN is Nothing. _JidoOrder is left as it is.
    ''' </summary>
    Public Overloads Sub Refresh(ByVal prmTC_TANGEN As ComTeacher.TC_TANGEN, _
                                 ByVal prmGengo As Boolean)
        Try
            _LoadFlg = True
            _TC_TANGEN = prmTC_TANGEN
            _Gengo = prmGengo
            If prmTC_TANGEN IsNot Nothing Then
                P_Status = prmTC_TANGEN.Status
            End If
            ClearJidoInfo()
            MyBase.Refresh()
        Finally
            _LoadFlg = False
        End Try
    End Sub

#Region "フォームの初期設定"

    ''' <summary>
    ''' Places the dialog to the right of objFrm, kept inside the primary screen's working width,
    ''' and just below objFrm's close button. Example: objFrm Left 100 and Width 800 give 900; with
    ''' a working width of 1920 and a dialog width of 400 the limit is 1520, so Left is 900.
    ''' </summary>
    Public Sub SetStartPosition(ByVal objFrm As ComControl.ComHimaFormB)
        Dim HonnPoint As Point = objFrm.PointToScreen(objFrm.btnClose.Location)

        'フォームの位置を設定
        Me.StartPosition = FormStartPosition.Manual

        Dim intLeft As Integer = objFrm.Left + objFrm.Width
        Dim intScreen As Integer = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
        Me.Left = Math.Min(intLeft, intScreen)
        Me.Top = HonnPoint.Y + objFrm.btnClose.Height + 10
    End Sub

    Private Sub ProcInit()

        _LoadFlg = True

        Me.TopMost = True

        ' With btnAllMax shown, btnKetsu shrinks to btn55's row. Otherwise it spans from
        ' btnAllMax's top to btn55's bottom and takes over the hidden button's space.
        If _AllMaxFlg Then
            Me.btnAllMax.Visible = True
            Me.btnKetsu.Top = Me.btn55.Location.Y
            Me.btnKetsu.Height = Me.btn55.Height
        Else
            Me.btnAllMax.Visible = False
            Me.btnKetsu.Top = Me.btnAllMax.Location.Y
            Me.btnKetsu.Height = (Me.btn55.Location.Y + Me.btn55.Size.Height) - Me.btnAllMax.Location.Y
        End If

        ' Lays out the collapsed or expanded keypad before the form is first shown. _TenkeyDisp
        ' starts False, so the keypad starts collapsed.
        Call Me.ControlTenkeyDisp()

        _TC_TANGEN = Me.P_TC_TANGEN

        Call ClearTenkey()

        ' The A/B/C rating buttons replace the viewpoint labels, the all-full-marks button and the
        ' absence button when Hojobo is True. Otherwise the rating buttons are hidden.
        If _Hojobo Then
            btnHyokaA.Location = New System.Drawing.Point(21, 53)
            btnHyokaB.Location = New System.Drawing.Point(155, 53)
            btnHyokaC.Location = New System.Drawing.Point(287, 53)
            lblKantenNm1.Visible = False
            lblTokuten1.Visible = False
            btnAllMax.Visible = False
            btnKetsu.Visible = False
        Else
            btnHyokaA.Visible = False
            btnHyokaB.Visible = False
            btnHyokaC.Visible = False
        End If

        _L_KantenNm = New List(Of Label)
        _L_Tokuten = New List(Of Label)

#If UseLablePnl_ = False Then

        ' Only one label pair is registered. Code that indexes _L_KantenNm or _L_Tokuten by a
        ' _KantenList position relies on this pairing.
        _L_KantenNm.Add(lblKantenNm1)
        _L_Tokuten.Add(lblTokuten1)
#End If
        AddHandler btn0.Click, AddressOf btnTokuten_Click
        AddHandler btn5.Click, AddressOf btnTokuten_Click
        AddHandler btn10.Click, AddressOf btnTokuten_Click
        AddHandler btn15.Click, AddressOf btnTokuten_Click
        AddHandler btn20.Click, AddressOf btnTokuten_Click
        AddHandler btn25.Click, AddressOf btnTokuten_Click
        AddHandler btn30.Click, AddressOf btnTokuten_Click
        AddHandler btn35.Click, AddressOf btnTokuten_Click
        AddHandler btn40.Click, AddressOf btnTokuten_Click
        AddHandler btn45.Click, AddressOf btnTokuten_Click
        AddHandler btn50.Click, AddressOf btnTokuten_Click
        AddHandler btn55.Click, AddressOf btnTokuten_Click
        AddHandler btn60.Click, AddressOf btnTokuten_Click
        AddHandler btn65.Click, AddressOf btnTokuten_Click
        AddHandler btn70.Click, AddressOf btnTokuten_Click
        AddHandler btn75.Click, AddressOf btnTokuten_Click
        AddHandler btn80.Click, AddressOf btnTokuten_Click
        AddHandler btn85.Click, AddressOf btnTokuten_Click
        AddHandler btn90.Click, AddressOf btnTokuten_Click
        AddHandler btn95.Click, AddressOf btnTokuten_Click

        AddHandler btnNumPad0.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad1.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad2.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad3.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad4.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad5.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad6.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad7.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad8.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad9.Click, AddressOf btnNumPad_Click

        ' Keeps the dialog in step with cursor moves made directly in the parent spreads.
        ' FormClosing removes these handlers.
        AddHandler _OyaFpSpread1.CustomActiveCellChanged, AddressOf FpSpread_ActiveCellChanged
        If _OyaFpSpread2 IsNot Nothing Then
            AddHandler _OyaFpSpread2.CustomActiveCellChanged, AddressOf FpSpread_ActiveCellChanged
        End If

        _LoadFlg = True
        Call ClearJidoInfo()
        _LoadFlg = False
    End Sub

    Private Sub CreateComboBox()
        ' コンボボックス作成
        Call P_CL.SetJidoCombo(cmbJidoId, _JidoOrder)
    End Sub

    ''' <summary>
    ''' Collapsing hides pnlTenkey and fits the client height to pnlMain's bottom plus pnlBottom
    ''' plus BorderWidth, moving pnlBottom directly under pnlMain. Expanding does the same below
    ''' pnlTenkey. btnA, btnB and btnC appear only when the panel is expanded and CRT is True.
    ''' </summary>
    Private Sub ControlTenkeyDisp()
        If Not _TenkeyDisp Then
            btnTenkey.Text = "▼テンキー"
            pnlTenkey.Visible = False
            Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, pnlMain.Location.Y + pnlMain.Size.Height + pnlBottom.Size.Height + BorderWidth)
            pnlBottom.Location = New System.Drawing.Point(pnlBottom.Location.X, pnlMain.Location.Y + pnlMain.Size.Height)
            btnA.Visible = False
            btnB.Visible = False
            btnC.Visible = False
        Else
            btnTenkey.Text = "▲テンキー"
            pnlTenkey.Visible = True
            Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, pnlTenkey.Location.Y + pnlTenkey.Size.Height + pnlBottom.Size.Height + BorderWidth)
            pnlBottom.Location = New System.Drawing.Point(pnlBottom.Location.X, pnlTenkey.Location.Y + pnlTenkey.Size.Height)
            If Me.CRT Then
                btnA.Visible = True
                btnB.Visible = True
                btnC.Visible = True
            Else
                btnA.Visible = False
                btnB.Visible = False
                btnC.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the calculator to 0 with no pending operation. A following digit replaces the "0" in
    ''' CalcPutNumber.
    ''' </summary>
    Private Sub ClearTenkey()
        _Decimal = False
        _Number = False
        _SaveValue = 0D
        _OperationMode = OperationMode.None
        _OperationKey = False
        lblDisplay.Text = "0"
    End Sub

    ''' <summary>
    ''' Rebuilds the child combo, reselects the current child (or the first entry when none is
    ''' held), fills the viewpoint names from _KantenList, and then loads the active row's scores.
    ''' Callers raise _LoadFlg first, so the combo changes here do not move the parent cursor.
    ''' </summary>
    Private Sub ClearJidoInfo()
        lblTokuten1.BackColor = CLR_NoInput
        Call Me.CreateComboBox()
        If _JidoData IsNot Nothing Then
            cmbJidoId.SelectedValue = _JidoData.JidoId
            lblMeiboNo.Text = _JidoData.MeiboNo
        Else
            cmbJidoId.SelectedIndex = 0
            _JidoData = P_CL.L_JD_BASE.FindData(CStr(cmbJidoId.SelectedValue))
            lblMeiboNo.Text = _JidoData.MeiboNo
        End If
        If Not _Hojobo Then
            lblKantenNm1.Text = String.Empty
            lblTokuten1.Text = String.Empty

            For intLoop As Integer = 0 To _KantenList.Count - 1
                _L_KantenNm.Item(intLoop).Text = _KantenList.Item(intLoop).KantenNm
            Next
        End If
        Me.SetKantenTokuten(_OyaFpSpread1.ActiveSpread)
    End Sub
#End Region
    ''' <summary>
    ''' Copies the parent's active row into the dialog: the child's combo entry, roster number and
    ''' each viewpoint's cell text, highlighting the label whose column is active. When the spread
    ''' has a PairSpread and Activate is False, nothing is updated.
    ''' </summary>
    Public Sub SetKantenTokuten(ByVal FpSpread As ComSpread.ComSpread)
        If FpSpread.PairSpread IsNot Nothing Then
            If Not FpSpread.Activate Then
                Exit Sub
            End If
        End If

        lblTokuten1.BackColor = CLR_NoInput

        _LoadFlg = True
        ' The row's child record comes from the Tag of the _JidoIdCol cell. Rows without a JD_BASE
        ' tag fall back to the first combo entry and show blank scores.
        Dim JidoData As ComClass.JD_BASE = DirectCast(FpSpread.ActiveSheet.Cells(FpSpread.ActiveSheet.ActiveRowIndex, _JidoIdCol).Tag, ComClass.JD_BASE)
        Dim ItemExist As Boolean = True
        If JidoData IsNot Nothing Then
            cmbJidoId.SelectedValue = JidoData.JidoId
            lblMeiboNo.Text = JidoData.MeiboNo.ToString()
        Else
            cmbJidoId.SelectedIndex = 0
            _JidoData = P_CL.L_JD_BASE.FindData(CStr(cmbJidoId.SelectedValue))
            ItemExist = False
            lblMeiboNo.Text = _JidoData.MeiboNo
        End If
        _LoadFlg = False
        ' _JidoData ends as the row's tag, so it is Nothing for a row without a child record, even
        ' after the fallback above assigned it.
        _JidoData = JidoData

        If Not _Hojobo Then
            For intLoop As Integer = 0 To _KantenList.Count - 1
                ' Scores are shown only when P_Status is not 1 and the row has a child record.
                ' Otherwise each label is blanked.
                If P_Status <> 1 AndAlso ItemExist Then
                    _L_Tokuten.Item(intLoop).Text = FpSpread.ActiveSheet.Cells(FpSpread.ActiveSheet.ActiveRowIndex, _KantenList.Item(intLoop).Col).Text
                    If FpSpread.ActiveSheet.ActiveColumnIndex = _KantenList.Item(intLoop).Col Then
                        _L_Tokuten.Item(intLoop).BackColor = CLR_Input
                    End If
                Else
                    _L_Tokuten.Item(intLoop).Text = String.Empty
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' テンキーボタンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CalcPutNumber(ByVal intNumber As Integer)
        ' After an operator the digit starts a new number, "0.n" if a point is queued. Otherwise a
        ' queued "." is appended first, and a lone "0" is replaced rather than extended. Example:
        ' "12", then ".", then 5 gives "12.5".
        If _OperationKey Then
            If _Decimal Then
                lblDisplay.Text = "0." & intNumber.ToString()
                _Decimal = False
            Else
                lblDisplay.Text = intNumber.ToString()
            End If
            _OperationKey = False
        Else
            If _Decimal Then
                lblDisplay.Text &= "."
                _Decimal = False
            End If
            If lblDisplay.Text = "0" Then
                lblDisplay.Text = intNumber.ToString()
            Else
                lblDisplay.Text &= intNumber.ToString()
            End If
        End If
    End Sub

    ''' <summary>
    ''' 点数入力処理
    ''' </summary>
    ''' <remarks>
    ''' tenflg・ｸﾘｯｸした値を設定
    ''' </remarks>
    Private Sub SetOyaValueEx(ByVal TenkeyMode As CS.clsCst.テンキーモード, _
                              ByVal Value As String)
        ' Nothing is written when P_Status is 1 or the active cell is locked.
        If Me.P_Status = 1 Then
            Return
        End If

        Dim FpSpread As ComSpread.ComSpread = _OyaFpSpread1.ActiveSpread
        Dim ActiveRowIndex As Integer = FpSpread.ActiveSheet.ActiveRowIndex
        Dim ActiveColumnIndex As Integer = FpSpread.ActiveSheet.ActiveColumnIndex
        If FpSpread.ActiveSheet.Cells(ActiveRowIndex, ActiveColumnIndex).Locked Then
            Exit Sub
        End If
        Dim EditableIndex As Integer = -1
        ' In the plain mode, where neither CRT nor Hojobo is set, the active column must belong to
        ' a viewpoint. Its index is kept so the matching label can show the new value afterwards.
        If Not CRT AndAlso Not _Hojobo Then
            For intLoop As Integer = 0 To _KantenList.Count - 1
                If _KantenList.Item(intLoop).Col = ActiveColumnIndex Then
                    EditableIndex = intLoop
                    Exit For
                End If
            Next
            If EditableIndex = -1 Then
                Exit Sub
            End If
        End If

        ' In Hojobo mode, a cell that is neither a score nor a rating cell is skipped: the cursor
        ' moves to the next cell and nothing is written. A rating cell accepts only the special
        ' modes, not numeric input.
        If _Hojobo Then
            If Not TypeOf FpSpread.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomTokutenCellType _
                AndAlso Not TypeOf FpSpread.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyokaCellType Then
                GetHojoboNextCell(ActiveRowIndex, ActiveColumnIndex)
                FpSpread.CustomSetActiveCell(ActiveRowIndex, ActiveColumnIndex, False)
                FpSpread.Focus()
                Exit Sub
            End If
            If TypeOf FpSpread.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyokaCellType Then
                If TenkeyMode = CS.clsCst.テンキーモード.通常入力 Then
                    FpSpread.Focus()
                    Return
                End If
            End If
        End If

        Select Case TenkeyMode
            Case CS.clsCst.テンキーモード.通常入力, CS.clsCst.テンキーモード.空白入力
                ' In CRT mode, numeric input into a rating cell becomes a letter: "1" becomes C,
                ' "2" becomes B, "3" becomes A, and anything else becomes blank.
                If CRT AndAlso TypeOf FpSpread.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyokaCellType Then
                    Select Case Value
                        Case "1"
                            Value = "C"
                        Case "2"
                            Value = "B"
                        Case "3"
                            Value = "A"
                        Case Else
                            Value = String.Empty
                    End Select
                End If
                ' Judgement cells take only values up to 3. Example: the "5" step button clears
                ' the cell, while "2" is kept. Blank input skips this check, so CInt never sees an
                ' empty string.
                If TypeOf FpSpread.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyoteiCellType Then
                    If TenkeyMode = CS.clsCst.テンキーモード.通常入力 AndAlso CInt(Value) > 3 Then
                        Value = String.Empty
                    End If
                End If

                ' When SetValueEx returns False, the labels are resynced from the sheet and the
                ' cursor stays on the cell. Only on success does SetValue store the value.
                If Not FpSpread.SetValueEx(FpSpread.ActiveSheet.ActiveRowIndex, FpSpread.ActiveSheet.ActiveColumnIndex, Value) Then
                    Call Me.SetKantenTokuten(FpSpread)
                    FpSpread.Focus()
                    Exit Sub
                Else
                    FpSpread.SetValue(FpSpread.ActiveSheet.ActiveRowIndex, FpSpread.ActiveSheet.ActiveColumnIndex, Value)
                End If
            Case CS.clsCst.テンキーモード.満点入力
                Call FpSpread.CustomSetManten(ActiveRowIndex, ActiveColumnIndex)
            Case CS.clsCst.テンキーモード.欠席入力
                ' The absence mark is written before CustomSetKesseki is called for the same cell.
                FpSpread.SetValue(FpSpread.ActiveSheet.ActiveRowIndex, FpSpread.ActiveSheet.ActiveColumnIndex, "欠")
                FpSpread.CustomSetKesseki(ActiveRowIndex, ActiveColumnIndex)
        End Select

        ' The label is repainted at once and the thread then blocks for 100 ms before the cursor
        ' moves, which fires the active-cell event that rewrites the labels.
        If EditableIndex <> -1 Then
            _L_Tokuten.Item(EditableIndex).Text = FpSpread.ActiveSheet.Cells(ActiveRowIndex, ActiveColumnIndex).Text
            _L_Tokuten.Item(EditableIndex).Refresh()
            System.Threading.Thread.Sleep(100)
        End If

        ' After absence input the cursor follows EnterKeyAction only when 欠席設定エンターアクション is True,
        ' and otherwise moves down. Other input moves through GetHojoboNextCell in Hojobo mode, or
        ' through EnterKeyAction with TangenWordWrap carried into UseTangenWrap.
        If TenkeyMode <> CS.clsCst.テンキーモード.欠席入力 Then
            If _Hojobo Then
                GetHojoboNextCell(ActiveRowIndex, ActiveColumnIndex)
                FpSpread.CustomSetActiveCell(ActiveRowIndex, ActiveColumnIndex, False)
            Else
                If FpSpread.TangenWordWrap Then
                    FpSpread.UseTangenWrap = True
                End If
                FpSpread.CustomSetNextCell(FpSpread.EnterKeyAction, ActiveRowIndex, ActiveColumnIndex, False, True)
            End If
        Else
            If 欠席設定エンターアクション Then
                FpSpread.CustomSetNextCell(FpSpread.EnterKeyAction, ActiveRowIndex, ActiveColumnIndex, False, True)
            Else
                FpSpread.CustomSetNextCell(ComSpread.ComSpread.移動方向.下, ActiveRowIndex, ActiveColumnIndex, False, True)
            End If
        End If

        ' The notification uses the position after the move, read from ActiveSpread again, because
        ' the move can change which spread is active.
        Dim e As New ComSpread.CustomCellEventArgs(FpSpread.ActiveSpread.ActiveSheet.ActiveRowIndex, FpSpread.ActiveSpread.ActiveSheet.ActiveColumnIndex)
        FpSpread.ActiveSpread.TenkeyMoved(FpSpread.ActiveSpread, e)
        FpSpread.ActiveSpread.Focus()
    End Sub

    ''' <summary>
    ''' Handlers of OnSetAllMax perform the all-full-marks action and may cancel it. If none
    ''' cancels, the parent cursor returns to its top-left cell.
    ''' </summary>
    Private Sub SetAllMaxEx()

        Dim e As System.ComponentModel.CancelEventArgs
        e = New System.ComponentModel.CancelEventArgs(False)

        RaiseEvent OnSetAllMax(Me, e)

        If e.Cancel Then
            _OyaFpSpread1.ActiveSpread.Focus()
            Exit Sub
        End If
        _OyaFpSpread1.ActiveSpread.CustomSetLeftTopCell(False)
    End Sub

    ''' <summary>
    ''' 評価入力処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetOyaHyokaEx(ByVal prmHyoka As String)
        ' Writes a rating letter. A rating cell takes it as is; a judgement cell, or a score cell
        ' in CRT mode, takes A as 3, B as 2 and C as 1. A score cell outside CRT mode is refused.
        ' DoValidatingEvent runs after each write.
        If Me.P_Status = 1 Then
            Return
        End If
        Dim FpSpread As ComSpread.ComSpread = _OyaFpSpread1.ActiveSpread
        Dim ActiveRowIndex As Integer = FpSpread.ActiveSheet.ActiveRowIndex
        Dim ActiveColumnIndex As Integer = FpSpread.ActiveSheet.ActiveColumnIndex

        If Not Me.CRT AndAlso TypeOf FpSpread.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomTokutenCellType Then
            FpSpread.Focus()
            Return
        End If
        If TypeOf FpSpread.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyokaCellType Then
            FpSpread.SetValue(FpSpread.ActiveSheet.ActiveRowIndex, _
                                FpSpread.ActiveSheet.ActiveColumnIndex, _
                                prmHyoka)
            FpSpread.DoValidatingEvent()
        ElseIf TypeOf FpSpread.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyoteiCellType _
            OrElse TypeOf FpSpread.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomTokutenCellType Then
            Select Case prmHyoka
                Case "A"
                    FpSpread.SetValue(FpSpread.ActiveSheet.ActiveRowIndex, _
                                FpSpread.ActiveSheet.ActiveColumnIndex, _
                                "3")
                Case "B"
                    FpSpread.SetValue(FpSpread.ActiveSheet.ActiveRowIndex, _
                                FpSpread.ActiveSheet.ActiveColumnIndex, _
                                "2")
                Case "C"
                    FpSpread.SetValue(FpSpread.ActiveSheet.ActiveRowIndex, _
                                FpSpread.ActiveSheet.ActiveColumnIndex, _
                                "1")
            End Select
            FpSpread.DoValidatingEvent()
        End If

        If _Hojobo Then
            ' With no columns past the frozen ones there is no cell to move to, so the method
            ' stops before the cursor moves and before TenkeyMoved.
            If FpSpread.ActiveSheet.ColumnCount <= FpSpread.ActiveSheet.FrozenColumnCount Then
                Exit Sub
            End If
            GetHojoboNextCell(ActiveRowIndex, ActiveColumnIndex)
            FpSpread.CustomSetActiveCell(ActiveRowIndex, ActiveColumnIndex, False)
        Else
            FpSpread.CustomSetNextCell(FpSpread.EnterKeyAction, ActiveRowIndex, ActiveColumnIndex, False, True)
        End If

        Dim e As New ComSpread.CustomCellEventArgs(FpSpread.ActiveSpread.ActiveSheet.ActiveRowIndex, FpSpread.ActiveSpread.ActiveSheet.ActiveColumnIndex)
        FpSpread.ActiveSpread.TenkeyMoved(FpSpread.ActiveSpread, e)

        ' The active spread is read again after the move so the labels come from the spread that
        ' now has the cursor.
        FpSpread = _OyaFpSpread1.ActiveSpread
        Call Me.SetKantenTokuten(FpSpread)
        FpSpread.Focus()
    End Sub

    ''' <summary>
    ''' Searches each parent spread's rows for an unlocked cell in the current column whose row Tag
    ''' is a JD_BASE with the given child ID. The first match becomes the active cell and _JidoData,
    ''' and True is returned. False means no match, and the cursor is left alone.
    ''' </summary>
    Private Function SetActiveRow(ByVal prmJidoId As String) As Boolean
        Dim ActiveColumnIndex As Integer = _OyaFpSpread1.ActiveSpread.ActiveSheet.ActiveColumnIndex
        For Each FpSpread As ComSpread.ComSpread In New ComSpread.ComSpread() {_OyaFpSpread1, _OyaFpSpread2}
            If FpSpread Is Nothing Then
                Continue For
            End If
            For intRow As Integer = 0 To FpSpread.ActiveSheet.RowCount - 1
                If Not FpSpread.ActiveSheet.Cells(intRow, ActiveColumnIndex).Locked Then
                    If FpSpread.ActiveSheet.Cells(intRow, _JidoIdCol).Tag Is Nothing OrElse _
                        Not TypeOf FpSpread.ActiveSheet.Cells(intRow, _JidoIdCol).Tag Is ComClass.JD_BASE Then
                        Continue For
                    End If
                    Dim jidoData As ComClass.JD_BASE = DirectCast(FpSpread.ActiveSheet.Cells(intRow, _JidoIdCol).Tag, ComClass.JD_BASE)

                    If jidoData.JidoId = prmJidoId Then
                        _JidoData = jidoData
                        lblMeiboNo.Text = jidoData.MeiboNo.ToString()
                        FpSpread.CustomSetActiveCell(intRow, ActiveColumnIndex, True)
                        Return True
                    End If
                End If
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns True at the first row in either spread that has an unlocked viewpoint column and a
    ''' JD_BASE in its _JidoIdCol Tag. Returns False when no such row exists, including an empty
    ''' _KantenList.
    ''' </summary>
    Private Function CheckEditableCell() As Boolean
        '入力可能セルがあるかを検索
        For Each FpSpread As ComSpread.ComSpread In New ComSpread.ComSpread() {_OyaFpSpread1, _OyaFpSpread2}
            If FpSpread Is Nothing Then
                Continue For
            End If
            For intRow As Integer = 0 To FpSpread.ActiveSheet.RowCount - 1
                For intCol As Integer = 0 To _KantenList.Count - 1
                    If Not FpSpread.ActiveSheet.Cells(intRow, _KantenList.Item(intCol).Col).Locked Then
                        If FpSpread.ActiveSheet.Cells(intRow, _JidoIdCol).Tag Is Nothing OrElse _
                            Not TypeOf FpSpread.ActiveSheet.Cells(intRow, _JidoIdCol).Tag Is ComClass.JD_BASE Then
                            Continue For
                        End If
                        Return True
                    End If
                Next
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Computes the next cell for Hojobo mode in place through the ByRef arguments. It works on
    ''' _OyaFpSpread1.ActiveSheet and checks the type of the current active cell, not of the cell at
    ''' intRow and intCol. A row inside the frozen header jumps to the first data row and keeps its
    ''' column.
    ''' </summary>
    Private Sub GetHojoboNextCell(ByRef intRow As Integer, ByRef intCol As Integer)

        If intRow < _OyaFpSpread1.ActiveSheet.FrozenRowCount Then
            intRow = _OyaFpSpread1.ActiveSheet.FrozenRowCount
        ElseIf _OyaFpSpread1.EnterKeyAction = ComSpread.ComSpread.移動方向.下 Then

            Dim EditableCellFind As Boolean = False
            ' On a cell that is neither score nor rating, the cursor moves to the first non-frozen
            ' column of the next row, wrapping to the first data row after the last row.
            If Not (TypeOf _OyaFpSpread1.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomTokutenCellType OrElse _
                TypeOf _OyaFpSpread1.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyokaCellType) Then

                If intCol = _OyaFpSpread1.ActiveSheet.FrozenColumnCount Then
                    intRow = intRow + 1
                    If intRow > (_OyaFpSpread1.ActiveSheet.RowCount - 1) Then
                        intRow = _OyaFpSpread1.ActiveSheet.FrozenRowCount
                    End If
                Else
                    intCol = _OyaFpSpread1.ActiveSheet.FrozenColumnCount
                    intRow = intRow + 1
                    If intRow > (_OyaFpSpread1.ActiveSheet.RowCount - 1) Then
                        intRow = _OyaFpSpread1.ActiveSheet.FrozenRowCount
                    End If
                End If
            Else
                EditableCellFind = False
                ' Before stepping, the data area is scanned for any unlocked cell. When none
                ' exists, intRow and intCol stay unchanged, so the stepping loop below has a cell
                ' to stop at.
                For intBufRow As Integer = _OyaFpSpread1.ActiveSheet.FrozenRowCount To _OyaFpSpread1.ActiveSheet.RowCount - 1
                    For intBufCol As Integer = _OyaFpSpread1.ActiveSheet.FrozenColumnCount To _OyaFpSpread1.ActiveSheet.ColumnCount - 1
                        If Not _OyaFpSpread1.ActiveSheet.Cells(intBufRow, intBufCol).Locked Then
                            EditableCellFind = True
                            Exit For
                        End If
                    Next
                    If EditableCellFind Then
                        Exit For
                    End If
                Next
                If Not EditableCellFind Then
                    Exit Sub
                End If

                ' Moves down the column to the next unlocked cell. Past the last row it returns to
                ' the first data row one column right, and a column reaching ColumnCount - 1
                ' resets to FrozenColumnCount. Example: FrozenRowCount 2, RowCount 10, from row 9
                ' column 3 the next try is row 2 column 4.
                Do
                    intRow = intRow + 1
                    If intRow > (_OyaFpSpread1.ActiveSheet.RowCount - 1) Then
                        intRow = _OyaFpSpread1.ActiveSheet.FrozenRowCount
                        intCol = intCol + 1
                        If intCol = _OyaFpSpread1.ActiveSheet.ColumnCount - 1 Then
                            intCol = _OyaFpSpread1.ActiveSheet.FrozenColumnCount
                        End If
                    End If
                    If Not _OyaFpSpread1.ActiveSheet.Cells(intRow, intCol).Locked Then
                        Exit Do
                    End If
                Loop
            End If
        Else
            If Not (TypeOf _OyaFpSpread1.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomTokutenCellType OrElse _
                TypeOf _OyaFpSpread1.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyokaCellType) Then

                If intCol = _OyaFpSpread1.ActiveSheet.FrozenColumnCount Then
                    intRow = intRow + 1
                    If intRow > (_OyaFpSpread1.ActiveSheet.RowCount - 1) Then
                        intRow = _OyaFpSpread1.ActiveSheet.FrozenRowCount
                    End If
                Else
                    intCol = _OyaFpSpread1.ActiveSheet.FrozenColumnCount
                    intRow = intRow + 1
                    If intRow > (_OyaFpSpread1.ActiveSheet.RowCount - 1) Then
                        intRow = _OyaFpSpread1.ActiveSheet.FrozenRowCount
                    End If
                End If
            Else
                ' Moves one column right. On reaching ColumnCount - 1 it goes to the next row's
                ' first non-frozen column, wrapping rows. Example: ColumnCount 8 and
                ' FrozenColumnCount 2, from row 5 column 6 the result is row 6 column 2.
                intCol = (intCol + 1)
                If intCol = _OyaFpSpread1.ActiveSheet.ColumnCount - 1 Then
                    intRow = intRow + 1
                    intCol = _OyaFpSpread1.ActiveSheet.FrozenColumnCount
                    If intRow > (_OyaFpSpread1.ActiveSheet.RowCount - 1) Then
                        intRow = _OyaFpSpread1.ActiveSheet.FrozenRowCount
                    End If
                End If
            End If
        End If

    End Sub
End Class
