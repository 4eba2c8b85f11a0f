' A small always-on-top keypad window that types evaluation letters or rating digits into the
' active cell of a parent form's spreadsheet grid. The parent sets the launch mode, step mode,
' step count, column count, parent form and grid references through the properties, then shows the
' window. Load runs ProcInit, which lays out the buttons through ControlDankai. Each key click
' goes through SetOyaHyokaEx or SetOyaHyoteiEx: they pick the grid, reject locked or wrong cells
' by handing focus back to the parent, and otherwise write the value, run validation, raise the
' parent's TenkeySet flag and move to the next cell. The clear buttons ask for confirmation and
' then call the parent's own clear methods.
Imports ComShare

Public Class F_TenkeyGak
    Inherits ComControl.ComHimaSubForm
#Region " 定数 "
    Private ReadOnly ROW_GAK_TITLE As Integer = 0
    Private ReadOnly COL_GAK_KakuteiFlg As Integer = 0
    Private ReadOnly COL_GAK_SubjectNm As Integer = 1
    Private ReadOnly COL_GAK_KantenNm As Integer = 2      '教科書観点名称
    Private ReadOnly COL_GAK_Komoku As Integer = 3         '項目
    Private ReadOnly COL_GAK_TestHyoka As Integer = 4     'テスト評価
    Private ReadOnly COL_GAK_HojoHyoka As Integer = 5      '補助評価
    ''' <summary>
    ''' The composite evaluation column (6) is the only column of the evaluation grid that
    ''' SetOyaHyokaEx will write a letter into in 通知表 mode.
    ''' </summary>
    Private ReadOnly COL_GAK_Hyoka As Integer = 6      '合成評価

    Private ReadOnly ROW_HYO_TITLE As Integer = 0
    Private ReadOnly ROW_HYO_KakuteiFlg As Integer = 1
    Private ReadOnly ROW_HYO_SubjectNm As Integer = 2
    ''' <summary>
    ''' The rating row (3) is the only row of the rating grid that SetOyaHyoteiEx will write a digit
    ''' into in 通知表 mode.
    ''' </summary>
    Private ReadOnly ROW_HYO_Hyotei As Integer = 3

    Private ReadOnly COL_HYO_TITLE As Integer = 0
#End Region
    ''' <summary>
    ''' Chooses the button layout: 三段階 shows three buttons per row, 四五段階 shows five.
    ''' </summary>
    Public Enum 段階モード
        三段階
        四五段階
    End Enum
    ''' <summary>
    ''' 通知表 drives OyaForm and both of its grids; the two list modes drive OyaFormL and use only
    ''' OyaFpSpreadGak.
    ''' </summary>
    Public Enum 起動モード
        通知表
        通知表一覧表
        指導要録一覧表
    End Enum

#Region " プロパティ "
    ''' <summary>
    ''' Must be set before any key is pressed in 通知表 mode, because the handlers dereference it
    ''' without a Nothing check.
    ''' </summary>
    Private WithEvents _OyaForm As F_AyumiSeikatsu = Nothing
    Public Property OyaForm() As F_AyumiSeikatsu
        Set(ByVal Value As F_AyumiSeikatsu)
            Me._OyaForm = Value
        End Set
        Get
            Return Me._OyaForm
        End Get
    End Property
    ''' <summary>
    ''' Must be set before any key is pressed in the two list modes, for the same reason as OyaForm.
    ''' </summary>
    Private WithEvents _OyaFormL As F_AyumiL = Nothing
    Public Property OyaFormL() As F_AyumiL
        Set(ByVal Value As F_AyumiL)
            Me._OyaFormL = Value
        End Set
        Get
            Return Me._OyaFormL
        End Get
    End Property
    ''' <summary>
    ''' Write-only and read on Load by ProcInit, so it has to be assigned before the window is
    ''' shown.
    ''' </summary>
    Private _ExecMode As 起動モード = 起動モード.通知表
    Public WriteOnly Property ExecMode() As 起動モード
        Set(ByVal vData As 起動モード)
            Me._ExecMode = vData
        End Set
    End Property
    ''' <summary>
    ''' In the list modes this is the only grid used, for both letters and digits.
    ''' </summary>
    Private WithEvents _OyaFpSpreadGak As ComSpread.ComSpread = Nothing
    Public Property OyaFpSpreadGak() As ComSpread.ComSpread
        Set(ByVal Value As ComSpread.ComSpread)
            Me._OyaFpSpreadGak = Value
        End Set
        Get
            Return Me._OyaFpSpreadGak
        End Get
    End Property
    ''' <summary>
    ''' Consulted only in 通知表 mode, as the grid that accepts digits.
    ''' </summary>
    Private WithEvents _OyaFpSpreadHyo As ComSpread.ComSpread = Nothing
    Public Property OyaFpSpreadHyo() As ComSpread.ComSpread
        Set(ByVal Value As ComSpread.ComSpread)
            Me._OyaFpSpreadHyo = Value
        End Set
        Get
            Return Me._OyaFpSpreadHyo
        End Get
    End Property
    ''' <summary>
    ''' Starting layout; btnDankai flips it and ReDisp redraws from it.
    ''' </summary>
    Private _DankaiMode As 段階モード = 段階モード.三段階
    Public WriteOnly Property DankaiMode() As 段階モード
        Set(ByVal vData As 段階モード)
            Me._DankaiMode = vData
        End Set
    End Property
    ''' <summary>
    ''' Step count: D is enabled at 4 or more and E at 5 or more, so a value of 4 enables D but
    ''' leaves E disabled.
    ''' </summary>
    Private _Dankai As Integer
    Public WriteOnly Property Dankai() As Integer
        Set(ByVal vData As Integer)
            Me._Dankai = vData
        End Set
    End Property
    ''' <summary>
    ''' Enables rating keys 3, 4 and 5 at values of at least 3, 4 and 5. For example, 3 leaves keys
    ''' 4 and 5 visible in the five-step layout but disabled.
    ''' </summary>
    Private _RetsuSu As Integer
    Public WriteOnly Property RetsuSu() As Integer
        Set(ByVal vData As Integer)
            Me._RetsuSu = vData
        End Set
    End Property
#End Region

#Region " 変数 "
    ''' <summary>
    ''' True only while ProcInit runs during Load. The Finally block resets it even if
    ''' initialisation throws.
    ''' </summary>
    Private _LoadFlg As Boolean = False
#End Region

#Region " 初期処理 "

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化処理を追加してください。

    End Sub

    Private Sub F_TenkeyGak_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me._LoadFlg = True

            Call Me.ProcInit()  '初期処理

        Finally
            Me._LoadFlg = False
        End Try

    End Sub

#End Region

#Region " コントロールイベント "
    ''' <summary>
    ''' One handler serves all five letter keys. The button caption is the value written, so each
    ''' caption must be exactly the text the grid expects.
    ''' </summary>
    Private Sub btnHyoka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHyokaA.Click, btnHyokaB.Click, btnHyokaC.Click, btnHyokaE.Click, btnHyokaD.Click
        Dim btn As ComControl.ComButton
        btn = sender

        Call Me.SetOyaHyokaEx(btn.Text)
    End Sub
    ''' <summary>
    ''' One handler serves all five digit keys, again writing the caption itself.
    ''' </summary>
    Private Sub btnHyotei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHyotei1.Click, btnHyotei2.Click, btnHyotei3.Click, btnHyotei4.Click, btnHyotei5.Click
        Dim btn As ComControl.ComButton
        btn = sender

        Call Me.SetOyaHyoteiEx(btn.Text)
    End Sub
    Private Sub btnHyokaClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHyokaClear.Click
        ' Only an explicit No cancels; any other dialog result goes on to clear.
        If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.確認_クリア, "評価") = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Call Me.SetOyaHyokaClearEx()

    End Sub
    Private Sub btnHyoteiClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHyoTeiClear.Click
        ' In the two report-card modes, clearing is refused when the parent's _HyoteiAutoFlg is
        ' set. 指導要録一覧表 mode skips this check, although its clear call does nothing.
        Select Case Me._ExecMode
            Case 起動モード.通知表

                If Me._OyaForm._HyoteiAutoFlg Then
                    '関心・意欲・態度にて自動連動設定された教科の場合メッセージを表示する。（2015/04/22）
                    ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.指定教科の評語はクリアできません)
                    Exit Sub
                End If
            Case 起動モード.通知表一覧表
                If Me._OyaFormL._HyoteiAutoFlg Then
                    '関心・意欲・態度にて自動連動設定された教科の場合メッセージを表示する。（2015/04/22）
                    ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.指定教科の評語はクリアできません)
                    Exit Sub
                End If

        End Select

        If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.確認_クリア, "評定") = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Call Me.SetOyaHyoteiClearEx()

    End Sub
    Private Sub btnDankai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDankai.Click
        ' Flips the mode and redraws. ReDispFlg False shifts Left by 30 px, so the right edge
        ' stays put: 311 px wide at L+30 and 341 px wide at L both end at L+341.
        Call Me.ControlDankai(True, False)
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

#Region "初期処理"
    Private Sub ProcInit()
        ' Keeps the keypad above the parent while the user clicks into the parent's grid.
        Me.TopMost = True   '他のウィンドウの最前面に
        ' The toggle is enabled only when the window starts in five-step mode. ControlDankai never
        ' recomputes it, so once enabled it stays enabled across toggles.
        Me.btnDankai.Enabled = (Me._DankaiMode = 段階モード.四五段階)

        ' ChangeFlg False applies the mode as passed in. ReDispFlg False still applies the ±30 px
        ' horizontal shift.
        Call Me.ControlDankai(False, False)             '初期段階表示モードは親フォームから渡される
        ' In 指導要録一覧表 mode the two clear buttons and the step toggle are all hidden.
        Me.btnHyokaClear.Visible = (Me._ExecMode = 起動モード.通知表 OrElse Me._ExecMode = 起動モード.通知表一覧表)
        Me.btnHyoTeiClear.Visible = (Me._ExecMode = 起動モード.通知表 OrElse Me._ExecMode = 起動モード.通知表一覧表)
        Me.btnDankai.Visible = (Me._ExecMode = 起動モード.通知表 OrElse Me._ExecMode = 起動モード.通知表一覧表)

        ' The clear captions are replaced only when a 通知表 parent is set.
        If Not Me._OyaForm Is Nothing Then
            Me.btnHyokaClear.Text = "評価のクリア"
            Me.btnHyoTeiClear.Text = "評定のクリア"
        Else
            '通知表からのコールでない場合の処理
        End If

    End Sub
#End Region
    ''' <summary>
    ''' ChangeFlg flips the mode before laying out. ReDispFlg suppresses the 30 px shift so that
    ''' repeated redraws from ReDisp do not make the window drift sideways.
    ''' </summary>
    Private Sub ControlDankai(ByVal ChangeFlg As Boolean, ByVal ReDispFlg As Boolean)
        If ChangeFlg Then
            Select Case Me._DankaiMode
                Case 段階モード.三段階
                    Me._DankaiMode = 段階モード.四五段階
                Case 段階モード.四五段階
                    Me._DankaiMode = 段階モード.三段階
            End Select
        End If
        Select Case Me._DankaiMode
            Case 段階モード.三段階
                Me.Width = 311
                Me.pnlMain.Width = 302
                Me.pnlBottom.Width = 302
                If Not ReDispFlg Then
                    Me.Left = Me.Left + 30
                End If
                Me.btnClose.Left = 106
                ' Every key is hidden first, then resized, repositioned and selectively shown. In
                ' this layout the columns sit at 12, 104 and 196 with width 90 (12+90+2=104), and
                ' digits read 3, 2, 1 from left to right.
                Me.btnHyokaA.Visible = False
                Me.btnHyokaB.Visible = False
                Me.btnHyokaC.Visible = False
                Me.btnHyokaD.Visible = False
                Me.btnHyokaE.Visible = False
                Me.btnHyotei5.Visible = False
                Me.btnHyotei4.Visible = False
                Me.btnHyotei3.Visible = False
                Me.btnHyotei2.Visible = False
                Me.btnHyotei1.Visible = False
                Me.btnHyokaA.Left = 12
                Me.btnHyokaB.Left = 104
                Me.btnHyokaC.Left = 196
                Me.btnHyokaA.Width = 90
                Me.btnHyokaB.Width = 90
                Me.btnHyokaC.Width = 90
                Me.btnHyokaD.Width = 90
                Me.btnHyokaE.Width = 90
                Me.btnHyotei3.Left = 12
                Me.btnHyotei2.Left = 104
                Me.btnHyotei1.Left = 196
                Me.btnHyotei5.Width = 90
                Me.btnHyotei4.Width = 90
                Me.btnHyotei3.Width = 90
                Me.btnHyotei2.Width = 90
                Me.btnHyotei1.Width = 90
                Me.btnHyokaA.Visible = True
                Me.btnHyokaB.Visible = True
                Me.btnHyokaC.Visible = True
                Me.btnHyokaD.Visible = False
                Me.btnHyokaE.Visible = False
                Me.btnHyotei5.Visible = False
                Me.btnHyotei4.Visible = False
                Me.btnHyotei3.Visible = True
                Me.btnHyotei2.Visible = True
                Me.btnHyotei1.Visible = True
                Me.btnDankai.Text = "４・５段階"
            Case 段階モード.四五段階
                ' Here the shift comes before the resize, whereas the three-step branch resizes
                ' first; the order does not change the resulting position.
                If Not ReDispFlg Then
                    Me.Left = Me.Left - 30
                End If
                Me.Width = 341
                Me.pnlMain.Width = 333
                Me.pnlBottom.Width = 333
                Me.btnClose.Left = 121
                Me.btnHyokaA.Visible = False
                Me.btnHyokaB.Visible = False
                Me.btnHyokaC.Visible = False
                Me.btnHyokaD.Visible = False
                Me.btnHyokaE.Visible = False
                Me.btnHyotei5.Visible = False
                Me.btnHyotei4.Visible = False
                Me.btnHyotei3.Visible = False
                Me.btnHyotei2.Visible = False
                Me.btnHyotei1.Visible = False
                ' The five-step pitch is 62 px (60 width plus a 2 px gap): 12, 74, 136, 198, 260,
                ' with digits running 5 down to 1.
                Me.btnHyokaA.Left = 12
                Me.btnHyokaB.Left = 74
                Me.btnHyokaC.Left = 136
                Me.btnHyokaD.Left = 198
                Me.btnHyokaE.Left = 260
                Me.btnHyokaA.Width = 60
                Me.btnHyokaB.Width = 60
                Me.btnHyokaC.Width = 60
                Me.btnHyokaD.Width = 60
                Me.btnHyokaE.Width = 60
                Me.btnHyotei5.Left = 12
                Me.btnHyotei4.Left = 74
                Me.btnHyotei3.Left = 136
                Me.btnHyotei2.Left = 198
                Me.btnHyotei1.Left = 260
                Me.btnHyotei5.Width = 60
                Me.btnHyotei4.Width = 60
                Me.btnHyotei3.Width = 60
                Me.btnHyotei2.Width = 60
                Me.btnHyotei1.Width = 60
                Me.btnHyokaA.Visible = True
                Me.btnHyokaB.Visible = True
                Me.btnHyokaC.Visible = True
                Me.btnHyokaD.Visible = True
                Me.btnHyokaE.Visible = True
                Me.btnHyotei5.Visible = True
                Me.btnHyotei4.Visible = True
                Me.btnHyotei3.Visible = True
                Me.btnHyotei2.Visible = True
                Me.btnHyotei1.Visible = True
                Me.btnDankai.Text = "３段階"
        End Select
        ' Enabled states are applied after the layout in both modes, whether or not the key is
        ' visible.
        Me.btnHyokaD.Enabled = (Me._Dankai >= 4)
        Me.btnHyokaE.Enabled = (Me._Dankai >= 5)
        Me.btnHyotei3.Enabled = (Me._RetsuSu >= 3)
        Me.btnHyotei4.Enabled = (Me._RetsuSu >= 4)
        Me.btnHyotei5.Enabled = (Me._RetsuSu >= 5)
    End Sub
    Private Sub SetOyaHyokaEx(ByVal Value As String)
        Dim FpSpread As ComSpread.ComSpread = Nothing
        Dim Col As Integer
        Dim Row As Integer

        Select Case Me._ExecMode
            Case 起動モード.通知表

                ' The target is whichever parent grid is the parent form's ActiveControl; clicking
                ' this separate window does not change that value. Any other control means the
                ' click is ignored.
                Select Case Me._OyaForm.ActiveControl.Name
                    Case Me._OyaFpSpreadGak.Name
                        FpSpread = Me._OyaFpSpreadGak
                    Case Me._OyaFpSpreadHyo.Name
                        FpSpread = Me._OyaFpSpreadHyo
                    Case Else
                        Exit Sub
                End Select

                Row = FpSpread.ActiveSheet.ActiveRowIndex
                Col = FpSpread.ActiveSheet.ActiveColumnIndex

                ' Locked cells are left untouched, and focus is not moved.
                If FpSpread.ActiveSheet.Cells(Row, Col).Locked = True Then Exit Sub 'ロックされている場合なにもできない

                If FpSpread.Name = Me._OyaFpSpreadGak.Name AndAlso Col = Me.COL_GAK_Hyoka Then
                Else

                    ' Focusing the parent form before the grid makes the grid its active control
                    ' again, so the next key press still finds it.
                    Me._OyaForm.Focus()
                    FpSpread.Focus()
                    Exit Sub
                End If

                FpSpread.Focus()
                ' Only this path enters edit mode before writing; the other three write directly.
                FpSpread.StartCellEditing(EventArgs.Empty, False)
                FpSpread.SetValue(Row, Col, Value)
                FpSpread.DoValidatingEvent()
                ' Set only after DoValidatingEvent returns, so during validation the flag still
                ' holds its earlier value.
                Me._OyaForm.TenkeySet = True

                ' Advances with the grid's Enter-key action, as if Enter had been pressed after
                ' typing.
                FpSpread.CustomSetNextCell(FpSpread.EnterKeyAction, Row, Col, True, True)

            Case 起動モード.通知表一覧表, 起動モード.指導要録一覧表

                ' In the list modes the grid is fixed and focus on the parent is not checked.
                FpSpread = Me._OyaFpSpreadGak
                Row = FpSpread.ActiveSheet.ActiveRowIndex
                Col = FpSpread.ActiveSheet.ActiveColumnIndex

                If FpSpread.ActiveSheet.Cells(Row, Col).Locked = True Then Exit Sub 'ロックされている場合なにもできない

                '教科以外の場合と評価欄でない場合の例外チェック

                If Me._OyaFormL.GetHyokaHyotei(Row, Col) <> Me._OyaFormL.HYOKA_KBN OrElse _
                   TypeOf FpSpread.ActiveSheet.Cells(Row, Col).CellType IsNot ComSpread.CustomTextCellType Then

                    ' Reached when the parent's GetHyokaHyotei classifies the cell as other than
                    ' HYOKA_KBN, or the cell is not a CustomTextCellType. Focus goes back to the
                    ' grid and nothing is written.
                    Me._OyaFormL.Focus()
                    FpSpread.Focus()
                    Exit Sub
                End If

                FpSpread.SetValue(Row, Col, Value)
                FpSpread.DoValidatingEvent()
                Me._OyaFormL.TenkeySet = True

                FpSpread.CustomSetNextCell(FpSpread.EnterKeyAction, Row, Col, True, True)
        End Select

    End Sub
    ''' <summary>
    ''' Mirrors SetOyaHyokaEx, but accepts digits and gates on the rating row rather than the
    ''' evaluation column.
    ''' </summary>
    Private Sub SetOyaHyoteiEx(ByVal Value As String)
        Dim FpSpread As ComSpread.ComSpread = Nothing
        Dim Col As Integer
        Dim Row As Integer

        Select Case Me._ExecMode
            Case 起動モード.通知表

                Select Case Me._OyaForm.ActiveControl.Name
                    Case Me._OyaFpSpreadGak.Name
                        FpSpread = Me._OyaFpSpreadGak
                    Case Me._OyaFpSpreadHyo.Name
                        FpSpread = Me._OyaFpSpreadHyo
                    Case Else
                        Exit Sub
                End Select

                Row = FpSpread.ActiveSheet.ActiveRowIndex
                Col = FpSpread.ActiveSheet.ActiveColumnIndex

                If FpSpread.ActiveSheet.Cells(Row, Col).Locked = True Then Exit Sub 'ロックされている場合なにもできない

                ' Both the grid and the row must match: row 3 of the evaluation grid is still
                ' rejected.
                If FpSpread.Name = Me._OyaFpSpreadHyo.Name AndAlso Row = Me.ROW_HYO_Hyotei Then

                Else

                    Me._OyaForm.Focus()
                    FpSpread.Focus()
                    Exit Sub
                End If


                FpSpread.SetValue(Row, Col, Value)
                FpSpread.DoValidatingEvent()

                ' Set after validation, as for letters; focus then returns to the grid before
                ' advancing.
                Me._OyaForm.TenkeySet = True

                FpSpread.Focus()

                FpSpread.CustomSetNextCell(FpSpread.EnterKeyAction, Row, Col, True, True)
            Case 起動モード.通知表一覧表, 起動モード.指導要録一覧表

                ' The same grid as for letters, but here GetHyokaHyotei must return HYOTEI_KBN for
                ' the cell.
                FpSpread = Me._OyaFpSpreadGak

                Row = FpSpread.ActiveSheet.ActiveRowIndex
                Col = FpSpread.ActiveSheet.ActiveColumnIndex

                If FpSpread.ActiveSheet.Cells(Row, Col).Locked = True Then Exit Sub 'ロックされている場合なにもできない

                '教科以外の場合と評価欄でない場合の例外チェック

                If Me._OyaFormL.GetHyokaHyotei(Row, Col) <> Me._OyaFormL.HYOTEI_KBN OrElse _
                   TypeOf FpSpread.ActiveSheet.Cells(Row, Col).CellType IsNot ComSpread.CustomTextCellType Then

                    Me._OyaFormL.Focus()
                    FpSpread.Focus()
                    Exit Sub
                End If

                FpSpread.SetValue(Row, Col, Value)
                FpSpread.DoValidatingEvent()

                Me._OyaFormL.TenkeySet = True

                FpSpread.Focus()

                FpSpread.CustomSetNextCell(FpSpread.EnterKeyAction, Row, Col, True, True)
        End Select
    End Sub
    ''' <summary>
    ''' Delegates to the parent for the current mode; 指導要録一覧表 mode does nothing.
    ''' </summary>
    Private Sub SetOyaHyokaClearEx()
        Select Case Me._ExecMode
            Case 起動モード.通知表
                Me._OyaForm.HyokaClear()
            Case 起動モード.通知表一覧表
                Me._OyaFormL.HyokaClear()
            Case 起動モード.指導要録一覧表
        End Select
    End Sub
    ''' <summary>
    ''' Same delegation for ratings, again with nothing done in 指導要録一覧表 mode.
    ''' </summary>
    Private Sub SetOyaHyoteiClearEx()
        Select Case Me._ExecMode
            Case 起動モード.通知表
                Me._OyaForm.HyoteiClear()
            Case 起動モード.通知表一覧表
                Me._OyaFormL.HyoteiClear()
            Case 起動モード.指導要録一覧表
        End Select
    End Sub
    ''' <summary>
    ''' For the parent to call after changing DankaiMode, Dankai or RetsuSu while the keypad is
    ''' open. It relayouts without moving the window.
    ''' </summary>
    Public Sub ReDisp()
        Me.btnDankai.Enabled = (Me._DankaiMode = 段階モード.四五段階)
        Call Me.ControlDankai(False, True)
    End Sub
    ''' <summary>
    ''' Right-aligns the window on the primary screen's working area, 10 px below the bottom of the
    ''' given form's close button. For example, a button at screen Y 40 with height 25 gives Top 75.
    ''' </summary>
    Public Sub SetStartPosition(ByVal objFrm As ComControl.ComHimaFormB)
        'フォームの位置を決定
        Dim p As Point = objFrm.btnClose.PointToScreen(Point.Empty)
        ' Manual start position keeps Show from overriding the Left and Top set here.
        Me.StartPosition = FormStartPosition.Manual
        ' Uses the current Width, so the right edge lines up with the working area only for the
        ' width at the time of the call.
        Me.Left = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width
        Me.Top = p.Y + objFrm.btnClose.Height + 10
    End Sub
End Class
