' Runs a small topmost keypad window that builds a number like a calculator and pushes it, or the
' caption of a grade or ear button, into whatever input the parent screen has active. The
' calculator keeps its running total in _SaveValue and the pending operator in _OperationMode.
' Three flags decide whether the next digit replaces lblDisplay or extends it. Enter, the grade
' buttons and the ear buttons each end in a SetOya*Ex method. When both spread properties are
' Nothing, that method writes to the active ComEdit or ComNumber on F_JidouBody; otherwise it
' writes to a ComNumber or the active spread cell on F_Ikkatsu. The caller must set OyaForm, or
' OyaFormAll with the spreads, before the keypad is used, and may call SetStartPosition to place
' the window.
Option Explicit On

Imports GrapeCity.Win.Input
Imports ComControl
Imports System.Windows.Forms
Imports FarPoint
Imports FarPoint.Win.Spread.CellType
Public Class F_TenkeySin

    '******************************************************************************
    '*                          イベント定義                                      *
    '******************************************************************************

    Public Sub New()

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#Region "各変数定義"
    ''↓初期化する必要のある変数をここに集める↓
    ''▼電卓テンキー関連

    Private _LoadFlg As Boolean = False
    ''' <summary>
    ''' Running result of the calculation; Nothing gives a Decimal 0. Each operator, Equal or Enter
    ''' folds the displayed number into it according to the pending mode.
    ''' </summary>
    Private _SaveValue As Decimal = Nothing
    ''' <summary>
    ''' Set by the decimal key and consumed by the next digit, which inserts the point just before
    ''' itself, so the point is not shown until a digit follows.
    ''' </summary>
    Private _Decimal As Boolean = False
    ''' <summary>
    ''' True once a digit has been typed since the last operator. Without it an operator only
    ''' changes the pending mode, so pressing + and then × after 12 does not add 12 to itself.
    ''' </summary>
    Private _Number As Boolean = False
    ''' <summary>
    ''' True right after an operator, Equal or Enter, so the next digit replaces the display instead
    ''' of being appended.
    ''' </summary>
    Private _OperationKey As Boolean = False

    ''▼演算モード(現在の演算操作を表したEnum)
    Private _OperationMode As OperationMode = OperationMode.None
    ''' <summary>
    ''' None means no operator is pending: the next operator copies the display into _SaveValue
    ''' instead of combining it.
    ''' </summary>
    Private Enum OperationMode
        None        '何もなし
        Add         '加算。
        Subtract    '減算。
        Multiply    '乗算。
        Divide      '除算。
    End Enum
#End Region

    ''' <summary>
    ''' Target in single-entry mode, which is used only while both spread properties are Nothing.
    ''' </summary>
    Private WithEvents _OyaForm As F_JidouBody = Nothing
    Public Property OyaForm() As F_JidouBody
        Get
            Return _OyaForm
        End Get
        Set(ByVal Value As F_JidouBody)
            _OyaForm = Value
        End Set
    End Property

    ''' <summary>
    ''' Target in batch mode, which is used when either spread property is set; its ActiveControl
    ''' decides between writing a ComNumber and writing a spread cell.
    ''' </summary>
    Private WithEvents _OyaFormAll As F_Ikkatsu = Nothing
    Public Property OyaFormAll() As F_Ikkatsu
        Get
            Return _OyaFormAll
        End Get
        Set(ByVal Value As F_Ikkatsu)
            _OyaFormAll = Value
        End Set
    End Property
    ''' <summary>
    ''' First batch spread. It is tested for Activate before the second, and its Name picks which
    ''' spread the Eye, Ear and SMemo column checks apply to, so it is read even when the second
    ''' spread is the active one.
    ''' </summary>
    Private WithEvents _OyaFpSpread1 As ComSpread.ComSpread = Nothing
    Public Property OyaFpSpread1() As ComSpread.ComSpread
        Get
            Return _OyaFpSpread1
        End Get
        Set(ByVal value As ComSpread.ComSpread)
            _OyaFpSpread1 = value
        End Set
    End Property
    ''' <summary>
    ''' Second batch spread, chosen only when the first does not report Activate. Its cells never
    ''' receive grade or ear captions, because those paths skip any spread whose Name differs from
    ''' the first; numbers can still be written to it.
    ''' </summary>
    Private WithEvents _OyaFpSpread2 As ComSpread.ComSpread = Nothing
    Public Property OyaFpSpread2() As ComSpread.ComSpread
        Get
            Return _OyaFpSpread2
        End Get
        Set(ByVal value As ComSpread.ComSpread)
            _OyaFpSpread2 = value
        End Set
    End Property

    '******************************************************************************
    '*                            メソッド定義                                    *
    '******************************************************************************
    Private Sub F_TenkeySin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' _LoadFlg is True only while ProcInit runs, and Finally clears it even if initialization
        ' throws.
        Try
            _LoadFlg = True
            ProcInit()
        Finally
            _LoadFlg = False
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The clicked button's caption itself is the value written, so changing a caption changes what
    ''' gets stored.
    ''' </summary>
    Private Sub btnHyoka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHyokaA.Click, btnHyokaB.Click, btnHyokaC.Click, btnHyokaD.Click, btnHyokaE.Click
        Dim bt As ComButton = CType(sender, ComButton)
        Call SetOyaHyokaEx(bt.Text)
    End Sub
    ''' <summary>
    ''' As with the grade buttons, the caption text of the ear button is passed on unchanged.
    ''' </summary>
    Private Sub btnEar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEar1.Click, btnEar2.Click
        Dim bt As ComButton = CType(sender, ComButton)
        Call SetOyaEarEx(bt.Text)
    End Sub

#Region "電卓テンキー関連"
    ''電卓テンキー関連
    ''▼キー操作
    Private Sub btnNumPad_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Maps the clicked button to its digit by object identity. This handler is attached in
        ' ProcInit with AddHandler rather than with Handles.
        Select Case True
            Case sender.Equals(btnNumPad0)
                Call CalcPutNumber(0)
            Case sender.Equals(btnNumPad1)
                Call CalcPutNumber(1)
            Case sender.Equals(btnNumPad2)
                Call CalcPutNumber(2)
            Case sender.Equals(btnNumPad3)
                Call CalcPutNumber(3)
            Case sender.Equals(btnNumPad4)
                Call CalcPutNumber(4)
            Case sender.Equals(btnNumPad5)
                Call CalcPutNumber(5)
            Case sender.Equals(btnNumPad6)
                Call CalcPutNumber(6)
            Case sender.Equals(btnNumPad7)
                Call CalcPutNumber(7)
            Case sender.Equals(btnNumPad8)
                Call CalcPutNumber(8)
            Case sender.Equals(btnNumPad9)
                Call CalcPutNumber(9)
        End Select
        ' Marks that an operand has been typed, so the next operator applies the pending operation
        ' and Back is allowed to delete characters.
        _Number = True
    End Sub
    Private Sub btnOperationKey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click, btnSubtract.Click, btnMultiply.Click, btnDivide.Click, btnEqual.Click
        Dim YoshinValue As Decimal = CDec(lblDisplay.Text)
        ' Arithmetic runs only when a digit was typed since the previous operator. Example: 12 + 3
        ' =. The + folds 12 into _SaveValue under None and sets Add; the = adds 3, giving 15.
        If _Number Then
            Select Case _OperationMode
                Case OperationMode.Add
                    _SaveValue += YoshinValue
                Case OperationMode.Subtract
                    _SaveValue -= YoshinValue
                Case OperationMode.Multiply
                    _SaveValue *= YoshinValue
                Case OperationMode.Divide
                    ' Dividing by zero leaves _SaveValue unchanged, so 8 ÷ 0 = shows 8.
                    If YoshinValue = 0 Then
                    Else
                        _SaveValue /= YoshinValue
                    End If
                Case OperationMode.None
                    _SaveValue = YoshinValue
            End Select
        End If

        ' The pressed key becomes the pending operator. Equal resets the mode to None, so a number
        ' typed after it starts a new calculation instead of combining with the total.
        Select Case True
            Case sender.Equals(btnAdd)
                _OperationMode = OperationMode.Add
            Case sender.Equals(btnSubtract)
                _OperationMode = OperationMode.Subtract
            Case sender.Equals(btnMultiply)
                _OperationMode = OperationMode.Multiply
            Case sender.Equals(btnDivide)
                _OperationMode = OperationMode.Divide
            Case sender.Equals(btnEqual)
                _OperationMode = OperationMode.None
        End Select

        ' After every operator the display shows the total, not the typed operand. The total goes
        ' through Double and through ToRoundDown with 6 as its digit argument before it is turned
        ' back into text.
        lblDisplay.Text = ComShare.clsUtil.ToRoundDown(Convert.ToDouble(_SaveValue), 6).ToString
        ' These flags make the next digit start a fresh operand, and they cancel a point that was
        ' pressed but not yet followed by a digit.
        _OperationKey = True
        _Decimal = False
        _Number = False
    End Sub
    Private Sub btnDecimal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecimal.Click
        ' A point is accepted right after an operator, because the next digit replaces the display
        ' anyway, or when the display has no point yet; a second point in the same number is
        ' ignored.
        If _OperationKey OrElse lblDisplay.Text.IndexOf("."c) < 0 Then _Decimal = True
    End Sub
    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        ' A pending operator is completed first by simulating Equal, so 7 + 5 Enter sends 12
        ' rather than 5.
        If _OperationMode <> OperationMode.None Then Call btnOperationKey_Click(btnEqual, New EventArgs)
        ' The parent receives the display text, not _SaveValue.
        Call SetOyaValueEx(lblDisplay.Text)
        ' Afterwards the sent value stays on the display, but the next digit replaces it and the
        ' total restarts at 0.
        _OperationMode = OperationMode.None
        _OperationKey = True
        _Decimal = False
        _Number = False
        _SaveValue = Nothing
    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click

        ' Back only edits digits typed since the last operator, so a displayed result cannot be
        ' shortened. If removing the last character leaves only a sign, a bare point or nothing,
        ' the display resets to 0. So 0.5 becomes 0, while 125 simply becomes 12.
        If _Number Then
            lblDisplay.Text = lblDisplay.Text.Substring(0, lblDisplay.Text.Length - 1)
            If "-".Equals(lblDisplay.Text) Then
            ElseIf "-0.".Equals(lblDisplay.Text) Then
            ElseIf "".Equals(lblDisplay.Text) Then
            ElseIf "0.".Equals(lblDisplay.Text) Then
            Else
                Exit Sub
            End If

            lblDisplay.Text = "0"
        End If
    End Sub
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Call ClearTenkey()
    End Sub

    ''▼電卓テンキー処理
    Private Sub ProcInit()

        ' Topmost keeps the keypad above the parent form, because focus is handed back to the
        ' parent after each entry.
        Me.TopMost = True
        Call ClearTenkey()
        ' Handlers are added on each call, so running ProcInit twice on one instance would enter
        ' every digit twice.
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
    End Sub
    ''' <summary>
    ''' Returns to the starting state: display 0, total 0 and no pending operator. Because
    ''' _OperationKey is False, the first digit goes through the append branch of CalcPutNumber,
    ''' where a lone 0 is replaced.
    ''' </summary>
    Private Sub ClearTenkey()
        _Decimal = False
        _Number = False
        _SaveValue = Nothing
        _OperationMode = OperationMode.None
        _OperationKey = False
        lblDisplay.Text = "0"
    End Sub
    Private Sub CalcPutNumber(ByVal intNumber As Integer)

        ' After an operator the digit starts a new operand; with a pending point it shows as 0.d,
        ' so ÷ . 5 displays 0.5.
        If _OperationKey Then
            If _Decimal Then
                lblDisplay.Text = "0." & intNumber.ToString
                _Decimal = False
            Else
                lblDisplay.Text = intNumber.ToString
            End If
            _OperationKey = False
        Else
            ' Otherwise the digit is appended, with any pending point inserted first. A lone 0 is
            ' replaced, so 0 then 7 shows 7, but 0 . 7 gives 0. and then 0.7, because the display
            ' is no longer exactly 0.
            If _Decimal Then
                lblDisplay.Text &= "."
                _Decimal = False
            End If
            If lblDisplay.Text = "0" Then
                lblDisplay.Text = intNumber.ToString
            Else
                lblDisplay.Text &= intNumber.ToString
            End If
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Writes a grade caption into the eye fields only. Any other target is passed over by moving
    ''' focus on as Enter would, so pressing buttons repeatedly walks through the form.
    ''' </summary>
    Private Sub SetOyaHyokaEx(ByVal Value As String)
        '対象フォームでのアクティコントロールをみて値を設定
        If _OyaFpSpread1 Is Nothing AndAlso _OyaFpSpread2 Is Nothing Then
            ' A control that is neither ComEdit nor ComNumber cannot take a value, so focus just
            ' moves to the next control.
            If Not (TypeOf _OyaForm.ActiveControl Is ComEdit OrElse TypeOf _OyaForm.ActiveControl Is ComNumber) Then
                _OyaForm.SelectNextControl(_OyaForm.ActiveControl, True, False, True, True)
                _OyaForm.Focus()
            Else
                ' Only txtEyeR, txtEyeL and txtEyeB accept grades; any other input is left
                ' unchanged and skipped.
                If _OyaForm.ActiveControl IsNot _OyaForm.txtEyeR AndAlso _
                   _OyaForm.ActiveControl IsNot _OyaForm.txtEyeL AndAlso _
                   _OyaForm.ActiveControl IsNot _OyaForm.txtEyeB Then
                    _OyaForm.SelectNextControl(_OyaForm.ActiveControl, True, False, True, True)
                    _OyaForm.Focus()
                    Exit Sub
                End If

                If TypeOf _OyaForm.ActiveControl Is ComEdit Then
                    Dim prt As ComEdit = CType(_OyaForm.ActiveControl, ComEdit)
                    prt.SetValue(Value)
                Else
                    Dim prt As ComNumber = CType(_OyaForm.ActiveControl, ComNumber)

                    prt.SetValue(Value)
                End If
                ' Focus advances after writing, so consecutive presses fill successive fields;
                ' focusing the parent returns keyboard input from the keypad to it.
                _OyaForm.SelectNextControl(_OyaForm.ActiveControl, True, False, True, True)
                _OyaForm.Focus()
            End If
        Else
            ' In batch mode a focused ComNumber never takes a grade; focus only moves on.
            If TypeOf _OyaFormAll.ActiveControl Is ComNumber Then
                _OyaFormAll.SelectNextControl(_OyaFormAll.ActiveControl, True, False, True, True)
                _OyaFormAll.Focus()
                Exit Sub
            Else
                Dim ComSpread As ComSpread.ComSpread = Nothing
                ' Picks the spread that reports Activate, checking the first spread before the
                ' second.
                Select Case True
                    Case _OyaFpSpread1.Activate
                        ComSpread = _OyaFpSpread1
                    Case _OyaFpSpread2.Activate
                        ComSpread = _OyaFpSpread2
                End Select
                Dim iRow As Integer = ComSpread.ActiveSheet.ActiveRowIndex
                Dim iCol As Integer = ComSpread.ActiveSheet.ActiveColumnIndex

                'ロックされている場所ならとばす
                If ComSpread.ActiveSheet.Cells(iRow, iCol).Locked Then Exit Sub

                ' The locked-cell check above returns without moving the active cell. Any other
                ' cell outside columns 9 to 11 of the first spread is skipped by advancing with
                ' the spread's own Enter-key action.
                If ComSpread.Name <> _OyaFpSpread1.Name OrElse _
                   (iCol <> COL_EyeR AndAlso iCol <> COL_EyeL AndAlso iCol <> COL_EyeB) Then
                    _OyaFormAll.Focus()
                    ComSpread.Focus()
                    ComSpread.CustomSetNextCell(ComSpread.EnterKeyAction, iRow, iCol, True, True)
                    Exit Sub
                End If

                ComSpread.SetValue(iRow, iCol, Value)

                ' Running the spread's validation before leaving the cell lets it react to the new
                ' value. Focusing the batch form and then the spread brings input back from the
                ' keypad to the grid.
                ComSpread.DoValidatingEvent()
                _OyaFormAll.Focus()
                ComSpread.Focus()
                ComSpread.CustomSetNextCell(ComSpread.EnterKeyAction, iRow, iCol, True, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Follows the same flow as SetOyaHyokaEx, but for txtEarR, txtEarL and txtEarB and for columns
    ''' 12 to 14. One difference: in batch mode a focused ComNumber is not checked first, so the
    ''' spread path runs whenever either spread is set.
    ''' </summary>
    Private Sub SetOyaEarEx(ByVal Value As String)
        If _OyaFpSpread1 Is Nothing AndAlso _OyaFpSpread2 Is Nothing Then
            '対象フォームでのアクティコントロールをみて値を設定
            If Not (TypeOf _OyaForm.ActiveControl Is ComEdit OrElse TypeOf _OyaForm.ActiveControl Is ComNumber) Then
                _OyaForm.SelectNextControl(_OyaForm.ActiveControl, True, False, True, True)
                _OyaForm.Focus()
            Else
                If _OyaForm.ActiveControl IsNot _OyaForm.txtEarR AndAlso _
                   _OyaForm.ActiveControl IsNot _OyaForm.txtEarL AndAlso _
                   _OyaForm.ActiveControl IsNot _OyaForm.txtEarB Then
                    _OyaForm.SelectNextControl(_OyaForm.ActiveControl, True, False, True, True)
                    _OyaForm.Focus()
                    Exit Sub
                End If
                If TypeOf _OyaForm.ActiveControl Is ComEdit Then
                    Dim prt As ComEdit = CType(_OyaForm.ActiveControl, ComEdit)
                    prt.SetValue(Value)
                Else
                    Dim prt As ComNumber = CType(_OyaForm.ActiveControl, ComNumber)

                    prt.SetValue(Value)
                End If
                _OyaForm.SelectNextControl(_OyaForm.ActiveControl, True, False, True, True)
                _OyaForm.Focus()
            End If
            ' Ends single-entry mode here, so the spread code below runs only when a spread
            ' property is set.
            Return
        End If


        Dim ComSpread As ComSpread.ComSpread = Nothing
        Select Case True
            Case _OyaFpSpread1.Activate
                ComSpread = _OyaFpSpread1
            Case _OyaFpSpread2.Activate
                ComSpread = _OyaFpSpread2
        End Select
        Dim iRow As Integer = ComSpread.ActiveSheet.ActiveRowIndex
        Dim iCol As Integer = ComSpread.ActiveSheet.ActiveColumnIndex

        'ロックされている場所ならとばす
        If ComSpread.ActiveSheet.Cells(iRow, iCol).Locked Then Exit Sub

        ' Non-ear cells, and every cell of the second spread, are skipped without writing by
        ' moving to the next cell.
        If ComSpread.Name <> _OyaFpSpread1.Name OrElse _
           (iCol <> COL_EarR AndAlso iCol <> COL_EarL AndAlso iCol <> COL_EarB) Then
            _OyaFormAll.Focus()
            ComSpread.Focus()
            ComSpread.CustomSetNextCell(ComSpread.EnterKeyAction, iRow, iCol, True, True)
            Exit Sub
        End If

        ComSpread.SetValue(iRow, iCol, Value)

        ComSpread.DoValidatingEvent()
        _OyaFormAll.Focus()
        ComSpread.Focus()
        ComSpread.CustomSetNextCell(ComSpread.EnterKeyAction, iRow, iCol, True, True)
    End Sub
    ''' <summary>
    ''' Writes the calculator result. Ear fields and the SMemo field are excluded; eye fields are
    ''' not, so they accept either a grade or a number. A value outside the target's limits is not
    ''' written, and focus still advances.
    ''' </summary>
    Private Sub SetOyaValueEx(ByVal Value As String)
        If _OyaFpSpread1 Is Nothing AndAlso _OyaFpSpread2 Is Nothing Then
            '対象フォームでのアクティコントロールをみて値を設定

            If Not (TypeOf _OyaForm.ActiveControl Is ComEdit OrElse TypeOf _OyaForm.ActiveControl Is ComNumber) Then
                _OyaForm.SelectNextControl(_OyaForm.ActiveControl, True, False, True, True)
                _OyaForm.Focus()
            Else
                If _OyaForm.ActiveControl Is _OyaForm.txtEarR OrElse _
                   _OyaForm.ActiveControl Is _OyaForm.txtEarL OrElse _
                   _OyaForm.ActiveControl Is _OyaForm.txtEarB OrElse _
                   _OyaForm.ActiveControl Is _OyaForm.txtSMemo Then
                    _OyaForm.SelectNextControl(_OyaForm.ActiveControl, True, False, True, True)
                    _OyaForm.Focus()
                    Exit Sub
                End If

                If TypeOf _OyaForm.ActiveControl Is ComNumber Then
                    ' The range is inclusive: with MinValue 0 and MaxValue 200, the value 200 is
                    ' written and 200.5 is skipped. CDec parses the display text here.
                    If CType(_OyaForm.ActiveControl, ComNumber).MinValue <= CDec(Value) AndAlso _
                    CDec(Value) <= CType(_OyaForm.ActiveControl, ComNumber).MaxValue Then
                    Else
                        Call _OyaForm.SelectNextControl(_OyaForm.ActiveControl, True, False, True, True)
                        Call _OyaForm.Focus()
                        Exit Sub
                    End If
                End If

                If TypeOf _OyaForm.ActiveControl Is ComEdit Then
                    Dim prt As ComEdit = CType(_OyaForm.ActiveControl, ComEdit)
                    prt.SetValue(Value)
                Else
                    Dim prt As ComNumber = CType(_OyaForm.ActiveControl, ComNumber)
                    prt.SetValue(Value)
                End If
                _OyaForm.SelectNextControl(_OyaForm.ActiveControl, True, False, True, True)
                _OyaForm.Focus()
            End If

        Else
            ' A focused ComNumber on the batch form gets the same inclusive range check, then
            ' receives the text through its Value property rather than SetValue.
            If TypeOf _OyaFormAll.ActiveControl Is ComNumber Then
                If CType(_OyaFormAll.ActiveControl, ComNumber).MinValue <= CDec(Value) AndAlso _
                CDec(Value) <= CType(_OyaFormAll.ActiveControl, ComNumber).MaxValue Then
                Else
                    _OyaFormAll.SelectNextControl(_OyaFormAll.ActiveControl, True, False, True, True)
                    _OyaFormAll.Focus()
                    Exit Sub
                End If
            End If
            If TypeOf _OyaFormAll.ActiveControl Is ComNumber Then
                CType(_OyaFormAll.ActiveControl, ComNumber).Value = Value
                _OyaFormAll.SelectNextControl(_OyaFormAll.ActiveControl, True, False, True, True)
                _OyaFormAll.Focus()
            Else

                Dim ComSpread As ComSpread.ComSpread = Nothing
                Select Case True
                    Case _OyaFpSpread1.Activate
                        ComSpread = _OyaFpSpread1
                    Case _OyaFpSpread2.Activate
                        ComSpread = _OyaFpSpread2
                End Select
                Dim iRow As Integer = ComSpread.ActiveSheet.ActiveRowIndex
                Dim iCol As Integer = ComSpread.ActiveSheet.ActiveColumnIndex
                'ロックされている場所ならとばす
                If ComSpread.ActiveSheet.Cells(iRow, iCol).Locked Then Exit Sub

                ' The Ear and SMemo exclusions apply to the first spread only; the same column
                ' indices on the second spread are written normally.
                If ComSpread.Name = _OyaFpSpread1.Name Then
                    Select Case iCol
                        Case COL_EarR, COL_EarL, COL_EarB, COL_SMemo
                            Call _OyaFormAll.Focus()
                            Call ComSpread.Focus()
                            Call ComSpread.CustomSetNextCell(ComSpread.EnterKeyAction, iRow, iCol, True, True)
                            Exit Sub
                    End Select
                End If

                ' A cell whose type is not NumberCellType is written without any range check; a
                ' NumberCellType cell must lie within MinimumValue to MaximumValue inclusive.
                If TypeOf ComSpread.ActiveSheet.Cells(iRow, iCol).CellType Is NumberCellType Then
                    If CDec(Value) < CType(ComSpread.ActiveSheet.Cells(iRow, iCol).CellType, NumberCellType).MinimumValue OrElse _
                     CType(ComSpread.ActiveSheet.Cells(iRow, iCol).CellType, NumberCellType).MaximumValue < CDec(Value) Then
                        Call _OyaFormAll.Focus()
                        Call ComSpread.Focus()
                        Call ComSpread.CustomSetNextCell(ComSpread.EnterKeyAction, iRow, iCol, True, True)
                        Exit Sub
                    End If
                End If

                ' Writing, validating and advancing follow the same order as the grade and ear
                ' paths.
                ComSpread.SetValue(iRow, iCol, Value)

                ComSpread.DoValidatingEvent()
                _OyaFormAll.Focus()
                ComSpread.Focus()
                ComSpread.CustomSetNextCell(ComSpread.EnterKeyAction, iRow, iCol, True, True)
            End If
        End If
    End Sub
    ''▼各表示項目列定義
    'データ部_列位置の定義
    Private ReadOnly COL_MeiboNo As Integer = 0               '名簿No
    Private ReadOnly COL_JidoNm As Integer = 1                '児童名
    Private ReadOnly COL_Seinen As Integer = 2                '性年
    Private ReadOnly COL_Seituki As Integer = 3               '性月
    Private ReadOnly COL_Seihi As Integer = 4                 '性日
    Private ReadOnly COL_Dokusho As Integer = 5               '年齢
    Private ReadOnly COL_Hight As Integer = 6                 '身長
    Private ReadOnly COL_Weight As Integer = 7                '体重
    Private ReadOnly COL_Zako As Integer = 8                  '座高
    ''' <summary>
    ''' The Eye (9 to 11), Ear (12 to 14) and SMemo (15) positions are compared with the first
    ''' spread's ActiveColumnIndex to decide which kind of value a cell accepts.
    ''' </summary>
    Private ReadOnly COL_EyeR As Integer = 9                  '視力（右）
    Private ReadOnly COL_EyeL As Integer = 10                 '視力（左）
    Private ReadOnly COL_EyeB As Integer = 11                 '視力（両）
    Private ReadOnly COL_EarR As Integer = 12                 '聴力（右）
    Private ReadOnly COL_EarL As Integer = 13                 '聴力（左）
    Private ReadOnly COL_EarB As Integer = 14                 '聴力（両）
    Private ReadOnly COL_SMemo As Integer = 15                '所見

    'データ部_列位置の定義
    Private ReadOnly COL_Tai11R As Integer = 2                  '体位11
    Private ReadOnly COL_Tai12R As Integer = 3                  '体位12
    Private ReadOnly COL_Tai11L As Integer = 4                  '体位21
    Private ReadOnly COL_Tai12L As Integer = 5                  '体位22

    Private ReadOnly COL_Tai1 As Integer = 6                   '体位3
    Private ReadOnly COL_Tai2 As Integer = 7                   '体位3
    Private ReadOnly COL_Tai31 As Integer = 8                   '体位3
    Private ReadOnly COL_Tai32 As Integer = 9                   '体位3
    Private ReadOnly COL_Tai41 As Integer = 10                   '体位4
    Private ReadOnly COL_Tai42 As Integer = 11                   '体位4
    Private ReadOnly COL_Tai5 As Integer = 12                  '体位4
    Private ReadOnly COL_Tai6 As Integer = 13                  '体位4
    Private ReadOnly COL_Tai71 As Integer = 14                   '体位6
    Private ReadOnly COL_Tai72 As Integer = 15                   '体位6

    Private ReadOnly COL_Tai81 As Integer = 16                   '体位8
    Private ReadOnly COL_Tai82 As Integer = 17                   '体位8
    Private ReadOnly COL_TaiVal As Integer = 18                   '体位リテラル
    Private ReadOnly COL_Taisou As Integer = 19                   '体位総合

    ''' <summary>
    ''' Places the keypad at the right edge of the primary screen's working area, just below the
    ''' given form's close button. StartPosition Manual makes WinForms keep these coordinates, so
    ''' call this before showing the form.
    ''' </summary>
    Public Sub SetStartPosition(ByVal objFrm As ComHimaFormB)
        Dim p As System.Drawing.Point = objFrm.btnClose.PointToScreen(New System.Drawing.Point(0, 0))
        Me.StartPosition = FormStartPosition.Manual

        Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
        ' The close button's top-left corner is converted to screen coordinates. Example: working
        ' area width 1920 and form width 300 give Left 1620; a button at screen Y 40 with height
        ' 30 gives Top 80.
        Me.Top = p.Y + objFrm.btnClose.Height + 10
    End Sub

End Class
