' Handles the input events of a form that records a child's body and fitness measurements. Leaving
' the birth-date fields runs ControlAge, and leaving the measurement fields runs SetJD_INFO(True)
' and then ControlTai. The vision fields take at most eight integer digits and one decimal digit;
' the hearing fields hold only ○, △ or empty, set by key or by mouse click. txt_Enter and
' txt_Leave keep _ActiveControl, so that OnTenkeyButton can put focus back on the last field after
' it opens the single tenkey window. _LoadFlag makes the reload and list events return early while
' the child list is being refilled.
Imports ComShare

Partial Public Class F_JidouBody
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' These are declared WithEvents so that the Handles clauses below can attach handlers to them.
    ''' </summary>
    Friend WithEvents txtTai2 As ComControl.ComNumber
    Friend WithEvents txtTai1Avg As ComControl.ComNumber
    Friend WithEvents txtTai1 As ComControl.ComNumber
    Friend WithEvents txtTai1LAvg As ComControl.ComNumber
    Friend WithEvents txtTai12L As ComControl.ComNumber
    Friend WithEvents txtTai11L As ComControl.ComNumber
    Friend WithEvents txtTaihi As ComControl.ComNumber
    Friend WithEvents txtTaituki As ComControl.ComNumber
    Friend WithEvents txtTainen As ComControl.ComNumber
    Friend WithEvents btnHyokaFnc As ComControl.ComHimaButton
    Friend WithEvents btnAllInput As ComControl.ComHimaButton
    Friend WithEvents btnClear As ComControl.ComHimaButton
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents txtEyeB As ComControl.ComEdit
    Friend WithEvents txtEyeL As ComControl.ComEdit
    Friend WithEvents txtEyeR As ComControl.ComEdit
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label

#Region "クラス変数"

    '支援プリンタ設定クラス(サンプル)
    Private _TC_PRINT_DEFAULT As ComTeacher.TC_PRINT_DEFAULT = Nothing

#End Region

#Region "共通変数"

    ''' <summary>
    ''' Holds lstJido.SelectedValue, taken after the list is refilled and after each selection
    ''' change.
    ''' </summary>
    Private _JidoId As String = String.Empty    '生徒ID

#End Region


#Region "コンストラクタ"

    '''/// <summary>
    '''/// 児童身体・体力記録画面
    '''/// </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

#End Region


#Region "子画面"

    '''/// <summary>
    '''/// テンキー画面
    '''/// </summary>
    Private WithEvents _ComTenkey As F_TenkeySin = Nothing

    '''/// <summary>
    '''/// 入力項目移動用
    '''/// </summary>
    Private _ActiveControl As Control = Nothing

    '''/// <summary>
    '''/// 右クリック検出
    '''/// </summary>
    Private _RightClick As Boolean = False

#End Region

#Region "FORMイベント"

    ''' <summary>
    ''' Closing the tenkey window here raises its FormClosed event, which disposes it and clears
    ''' _ComTenkey.
    ''' </summary>
    Private Sub F_JidouBody_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        'テンキー画面
        If _ComTenkey IsNot Nothing Then _ComTenkey.Close()

    End Sub

#End Region


#Region "テンキーイベント"

    '''/// <summary>
    '''/// テンキー画面クロースイベント
    '''/// </summary>
    '''/// <param name="sender"></param>
    '''/// <param name="e"></param>
    Private Sub ComTenkey_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _ComTenkey.FormClosed

        ' Clearing the field lets the Nothing check in OnTenkeyButton open a new tenkey window
        ' next time.
        If _ComTenkey IsNot Nothing Then
            _ComTenkey.Dispose()
            _ComTenkey = Nothing
        End If

    End Sub

#End Region

#Region "セルValidate"

    '''/// <summary>
    '''/// セルValidate制御（生年月日）
    '''/// </summary>
    '''/// <param name="sender"></param>
    '''/// <param name="e"></param>
    Private Sub txtSei_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtSeihi.Validating, txtSeituki.Validating, txtSeinen.Validating
        '年齢計算はテキストボックスのvalidatingで行う
        ControlAge()
    End Sub

    '''/// <summary>
    '''/// セルValidate制御（体重・身長）
    '''/// </summary>
    '''/// <param name="sender"></param>
    '''/// <param name="e"></param>
    Private Sub txtTai_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtTai12R.Validating, txtTai11R.Validating, txtTai82.Validating, txtTai81.Validating, txtTai72.Validating, txtTai71.Validating, txtTai6.Validating, txtTai5.Validating, txtTai42.Validating, txtTai41.Validating, txtTai32.Validating, txtTai31.Validating, txtTai2.Validating, txtTai12L.Validating, txtTai11L.Validating
        '標数更新は直接更新されているから大丈夫
        Call SetJD_INFO(True)
        ' ControlTai runs only after SetJD_INFO(True) has returned, for each of the measurement
        ' fields listed.
        Call ControlTai()
    End Sub

    '''/// <summary>
    '''/// 視力共通KeyPressイベント
    '''/// </summary>
    '''/// <param name="sender"></param>
    '''/// <param name="e"></param>
    Private Sub txtEye_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEyeB.KeyPress, txtEyeL.KeyPress, txtEyeR.KeyPress

        '視力は数字、ピリオド、バックスペースまで
        If e.KeyChar = "+"c Or e.KeyChar = "-"c Or e.KeyChar = "\"c Or e.KeyChar = "$"c Or e.KeyChar = "%"c Or e.KeyChar = ","c Then
            ' These characters are swallowed at once, before any length check runs.
            e.Handled = True
            Exit Sub
        End If

        '-------コピー・ペースト時の項目桁数制御---------
        'Ctrl + V
        If e.KeyChar = CStr(ChrW(22)) Then

            '範囲指定が無い場合
            If CType(sender, ComControl.ComEdit).SelectionLength = 0 Then

                ' On Ctrl+V (char 22) the clipboard text is inserted at the caret into a copy of
                ' the current text, and that candidate is checked; setting Handled on any failed
                ' rule blocks the whole paste.
                Dim clip As IDataObject = Clipboard.GetDataObject()
                Dim paste As String = CType(clip.GetData(DataFormats.Text), String)

                'クリップボードがNULLの場合
                If paste Is Nothing Then
                    ' If the clipboard holds no text, the paste is suppressed.
                    e.Handled = True
                    Exit Sub
                End If

                Dim disp As String = CType(sender, ComControl.ComEdit).Text

                Dim sIntI As Integer
                Dim sDec As Integer

                '選択開始文字位置！！
                sIntI = CType(sender, ComControl.ComEdit).SelectionStart
                ' For example, with text "1." and the caret at 2, pasting "25" gives "1.25", which
                ' splits into "1" and "25"; the decimal part has two digits, so the paste is
                ' blocked.
                disp = disp.Insert(sIntI, paste)

                '選択開始文字位置！！
                CType(sender, ComControl.ComEdit).SelectionStart = sIntI

                ' Splitting on "." yields one more part than there are periods, so cnt - 1 is the
                ' period count.
                Dim wStr() As String = disp.Split(".")

                Dim i As String
                Dim cnt As Integer = 0

                For Each i In wStr
                    cnt += 1
                Next

                'ピリオドの個数カウント！！
                If cnt - 1 > 1 Then
                    ' A second period is never allowed.
                    e.Handled = True
                    Exit Sub
                End If

                '----------------------------
                Dim intI As Integer
                ' The part before the period may hold at most 8 characters, so a candidate such as
                ' "123456789" is rejected.
                intI = wStr(0).Length

                If intI > 8 Then
                    e.Handled = True
                    Exit Sub
                End If
                '----------------------------
                Dim dec As Integer
                ' wStr(1) is read only when a period exists; the single decimal part may hold at
                ' most one character.
                If cnt - 1 <> 0 Then
                    dec = wStr(1).Length
                    If dec > 1 Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If
                '----------------------------

            Else

                ' With a selection, the pasted text replaces the selected range instead of being
                ' inserted. A missing clipboard text counts as empty, so the rules are checked on
                ' the text with the selection removed.
                Dim clip As IDataObject = Clipboard.GetDataObject()
                Dim paste As String = CType(clip.GetData(DataFormats.Text), String)

                Dim disp As String = CType(sender, ComControl.ComEdit).Text

                disp = disp.Remove(CType(sender, ComControl.ComEdit).SelectionStart, CType(sender, ComControl.ComEdit).SelectionLength).Insert(CType(sender, ComControl.ComEdit).SelectionStart, If(paste, String.Empty))

                Dim wStr() As String = disp.Split(".")

                Dim i As String
                Dim cnt As Integer = 0

                For Each i In wStr
                    cnt += 1
                Next

                'ピリオドの個数カウント！！
                If cnt - 1 > 1 Then
                    e.Handled = True
                    Exit Sub
                End If

                '----------------------------
                Dim intI As Integer
                intI = wStr(0).Length

                If intI > 8 Then
                    e.Handled = True
                    Exit Sub
                End If
                '----------------------------
                Dim dec As Integer
                If cnt - 1 <> 0 Then
                    dec = wStr(1).Length
                    If dec > 1 Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If
                '----------------------------

            End If

            '-----------------------------------------

        End If

        '数字・ピリオド入力時の項目桁数制御
        If IsNumeric(e.KeyChar) Or e.KeyChar = "." Then

            '範囲指定が無い場合
            If CType(sender, ComControl.ComEdit).SelectionLength = 0 Then

                ' A typed digit or period is checked the same way, by inserting it at the caret
                ' into a copy of the text. For example, typing "4" at the end of "12.3" gives
                ' "12.34", and typing "." gives "12.3.", so both keys are blocked.
                Dim disp As String = CType(sender, ComControl.ComEdit).Text

                Dim sIntI As Integer
                Dim sDec As Integer

                '選択開始文字位置！！
                sIntI = CType(sender, ComControl.ComEdit).SelectionStart
                disp = disp.Insert(sIntI, e.KeyChar)

                '選択開始文字位置！！
                CType(sender, ComControl.ComEdit).SelectionStart = sIntI

                Dim wStr() As String = disp.Split(".")

                Dim i As String
                Dim cnt As Integer = 0

                For Each i In wStr
                    cnt += 1
                Next

                'ピリオドの個数カウント！！
                If cnt - 1 > 1 Then
                    e.Handled = True
                    Exit Sub
                End If

                '----------------------------
                Dim intI As Integer
                intI = wStr(0).Length

                If intI > 8 Then
                    e.Handled = True
                    Exit Sub
                End If

                If cnt - 1 <> 0 Then
                    sDec = wStr(1).Length
                    If sDec > 1 Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If

                '----------------------------

            Else

                Dim disp As String = CType(sender, ComControl.ComEdit).Text

                ' With a selection, the typed key replaces the selected range in the candidate
                ' text before the checks run.
                disp = disp.Remove(CType(sender, ComControl.ComEdit).SelectionStart, CType(sender, ComControl.ComEdit).SelectionLength).Insert(CType(sender, ComControl.ComEdit).SelectionStart, e.KeyChar)

                Dim wStr() As String = disp.Split(".")

                Dim cnt As Integer = 0

                Dim i As String

                For Each i In wStr
                    cnt += 1
                Next

                'ピリオドの個数カウント！！
                If cnt - 1 > 1 Then
                    e.Handled = True
                    Exit Sub
                End If

                '----------------------------
                Dim intI As Integer
                intI = wStr(0).Length

                If intI > 8 Then
                    e.Handled = True
                    Exit Sub
                End If
                '----------------------------
                Dim sDec As Integer
                If cnt - 1 <> 0 Then
                    sDec = wStr(1).Length
                    If sDec > 1 Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If
                '----------------------------

            End If

        End If

    End Sub


    '''/// <summary>
    '''/// 聴力共通KeyDownイベント
    '''/// </summary>
    '''/// <param name="sender"></param>
    '''/// <param name="e"></param>
    Private Sub txtEar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEarB.KeyDown, txtEarL.KeyDown, txtEarR.KeyDown

        ' X sets △, Z sets ○, and Back, Delete or Space clears the field, each only without
        ' modifiers. Every one of these then moves focus forward to the next control, wrapping at
        ' the end and not limited to tab stops.
        Dim cTemp As ComControl.ComEdit = CType(sender, ComControl.ComEdit)

        If (e.KeyCode = Keys.X And e.Modifiers = Keys.None) Then
            cTemp.Text = "△"
            SelectNextControl(cTemp, True, False, True, True)

        ElseIf (e.KeyCode = Keys.Z And e.Modifiers = Keys.None) Then
            cTemp.Text = "○"
            SelectNextControl(cTemp, True, False, True, True)

        ElseIf (e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space) And e.Modifiers = Keys.None Then '削除ボタン
            cTemp.Text = String.Empty
            SelectNextControl(cTemp, True, False, True, True)

        ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then '従来通り
            ' Left and Right keep their normal caret behaviour.
            Exit Sub

        ElseIf (e.KeyCode = Keys.C And e.Modifiers = Keys.Control) Or (e.KeyCode = Keys.V And e.Modifiers = Keys.Control) Or (e.KeyCode = Keys.X And e.Modifiers = Keys.Control) Then
            '右クリック処理を認識
            _RightClick = True
            ' Ctrl+C, Ctrl+V and Ctrl+X set _RightClick, so the KeyPress that follows is not
            ' cancelled; every other key reaching the end of this handler has its KeyPress
            ' suppressed.
            Exit Sub
        End If

        '入力キーそのもの無効
        e.SuppressKeyPress = True

    End Sub


    '''/// <summary>
    '''/// 聴力共通KeyPressイベント
    '''/// </summary>
    '''/// <param name="sender"></param>
    '''/// <param name="e"></param>
    Private Sub txtEar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEarB.KeyPress, txtEarL.KeyPress, txtEarR.KeyPress

        ' KeyPress lets "%" and "'" through. Any other character is cancelled unless the preceding
        ' KeyDown set _RightClick. The flag is reset after every KeyPress, so it covers a single
        ' keystroke.
        If (e.KeyChar = "%"c Or e.KeyChar = "'"c) Then '制御キー対応

        Else

            If _RightClick = False Then
                e.Handled = True
            End If

        End If

        '右クリックを解除
        _RightClick = False

    End Sub

    '''/// <summary>
    '''/// 聴力共通MouseDownイベント
    '''/// </summary>
    '''/// <param name="sender"></param>
    '''/// <param name="e"></param>
    Private Sub txtEar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtEarB.MouseDown, txtEarL.MouseDown, txtEarR.MouseDown

        ' Each mouse press cycles the mark: ○ becomes △, △ becomes empty, and empty becomes ○. Any
        ' other text is left unchanged.
        Dim cTemp As ComControl.ComEdit = CType(sender, ComControl.ComEdit)

        If "○".Equals(cTemp.Text) Then '値が異常とマッチする場合
            cTemp.Text = "△"

        ElseIf "△".Equals(cTemp.Text) Then '値が異常とマッチする場合
            cTemp.Text = String.Empty

        ElseIf "".Equals(cTemp.Text) Then '値が異常とマッチする場合
            cTemp.Text = "○"

        End If

    End Sub

#End Region

#Region "セル↑↓イベント"

    Private Sub txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSinhi.Enter, txtSintuki.Enter, txtSinnen.Enter, txtSeihi.Enter, txtSeituki.Enter, txtSeinen.Enter, txtSMemo.Enter, txtEarB.Enter, txtEarL.Enter, txtEarR.Enter, txtZako.Enter, txtWeight.Enter, txtHight.Enter, txtTai12R.Enter, txtTai11R.Enter, txtTai82.Enter, txtTai81.Enter, txtTai72.Enter, txtTai71.Enter, txtTai6.Enter, txtTai5.Enter, txtTai42.Enter, txtTai41.Enter, txtTai32.Enter, txtTai31.Enter, txtTai2.Enter, txtTai12L.Enter, txtTai11L.Enter, txtTaihi.Enter, txtTaituki.Enter, txtTainen.Enter, txtEyeB.Enter, txtEyeL.Enter, txtEyeR.Enter
        ' Records the input field that last received focus, for OnTenkeyButton.
        _ActiveControl = CType(sender, Control)
    End Sub


    '''/// <summary>
    '''/// セルイベント
    '''/// </summary>
    '''/// <param name="sender"></param>
    '''/// <param name="e"></param>
    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSinhi.Leave, txtSintuki.Leave, txtSinnen.Leave, txtSeihi.Leave, txtSeituki.Leave, txtSeinen.Leave, txtSMemo.Leave, txtEarB.Leave, txtEarL.Leave, txtEarR.Leave, txtZako.Leave, txtWeight.Leave, txtHight.Leave, txtTai12R.Leave, txtTai11R.Leave, txtTai82.Leave, txtTai81.Leave, txtTai72.Leave, txtTai71.Leave, txtTai6.Leave, txtTai5.Leave, txtTai42.Leave, txtTai41.Leave, txtTai32.Leave, txtTai31.Leave, txtTai2.Leave, txtTai12L.Leave, txtTai11L.Leave, txtTaihi.Leave, txtTaituki.Leave, txtTainen.Leave, txtEyeB.Leave, txtEyeL.Leave, txtEyeR.Leave

        ' The recorded field survives only when focus has moved to btnTenkey, so pressing that
        ' button can return focus to the field.
        If Me.ActiveControl IsNot btnTenkey Then _ActiveControl = Nothing
        Dim varSender As String = CType(sender, Control).Name

        Select Case varSender

            Case txtEyeR.Name, _
                 txtEyeL.Name, _
                 txtEyeB.Name

                '視力
                Dim eTmp As ComControl.ComEdit = CType(sender, ComControl.ComEdit)

                ' When IsDigit accepts the text, it is passed through strDotoSerch and then
                ' rounded by ToHalfAdjust to one decimal place. The "0.0" format always shows one
                ' decimal digit, so "1" becomes "1.0".
                If IsDigit(eTmp.Text) Then

                    '"."のあるところの0を削除
                    eTmp.Text = strDotoSerch(eTmp.Text)

                    ' The empty and IsNumeric checks keep the Decimal conversion from running on
                    ' text that cannot be converted.
                    If Not String.IsNullOrEmpty(eTmp.Text) AndAlso IsNumeric(eTmp.Text) Then
                        '小数点第1位にする 
                        eTmp.Text = String.Format("{0:0.0}", clsUtil.ToHalfAdjust(CType(eTmp.Text, Decimal), 1))
                    End If

                End If

        End Select

    End Sub

#End Region

#Region "画面制御"

    ''' <summary>
    ''' During loading this returns True without running ProcExecute; otherwise the result of
    ''' ProcExecute is returned to the base form.
    ''' </summary>
    Protected Overrides Function OnPreClassDataReload() As Boolean
        If _LoadFlag Then Return True
        Return ProcExecute()
    End Function

    Protected Overrides Sub OnPostClassDataReload()
        If _LoadFlag Then Exit Sub
        ' _LoadFlag stays set while SetListJido refills the list, so the SelectedIndexChanged
        ' events raised by the refill return early.
        _LoadFlag = True
        Call SetListJido()
        _JidoId = lstJido.SelectedValue
        _LoadFlag = False
    End Sub

    ''' <summary>
    ''' Outside loading, SetJD_BASE and then SetJD_INFO(False) run before True is returned.
    ''' </summary>
    Protected Overrides Function OnPreGakiChanged() As Boolean
        If _LoadFlag Then Return True
        Call SetJD_BASE()
        Call SetJD_INFO(False)
        Return True
    End Function

    ''' <summary>
    ''' SetJD_BASE and SetJD_INFO(False) run before _JidoId takes the new selection, so at that
    ''' point _JidoId still holds the previous child. ProcSearch then runs for the new child, and
    ''' focus goes back to the list.
    ''' </summary>
    Private Sub lstJido_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstJido.SelectedIndexChanged
        If _LoadFlag Then Exit Sub
        Call SetJD_BASE()
        Call SetJD_INFO(False)
        _JidoId = lstJido.SelectedValue
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.児童選択, Nothing)
        lstJido.Focus()
    End Sub

    '''/// <summary>
    '''/// テンキーボタン
    '''/// </summary>
    Protected Overrides Sub OnTenkeyButton()
        ' At most one tenkey window exists; pressing the button again while it is open does
        ' nothing.
        If _ComTenkey IsNot Nothing Then Exit Sub

        _ComTenkey = New F_TenkeySin()
        _ComTenkey.SetStartPosition(Me)
        _ComTenkey.OyaForm = Me
        ' Only OyaForm is set; the other owner references are cleared.
        _ComTenkey.OyaFormAll = Nothing
        _ComTenkey.OyaFpSpread1 = Nothing
        _ComTenkey.OyaFpSpread2 = Nothing
        _ComTenkey.Show(Me)

        ' After the window is shown, focus returns to the last ComEdit or ComNumber field recorded
        ' by txt_Enter, instead of staying on the button.
        If _ActiveControl IsNot Nothing Then
            If TypeOf _ActiveControl Is ComControl.ComEdit OrElse TypeOf _ActiveControl Is ComControl.ComNumber Then
                _ActiveControl.Focus()
            End If
        End If
    End Sub

#End Region


End Class
