' A strip of comBtn buttons that act as tabs, laid out in one row or one column from a list of
' item strings. Each button's Tag holds its item string. Setting the items or any layout property
' calls MakeControl, which removes the buttons, resizes the control, rebuilds one button per item
' and reapplies the font and colours. MakeControl also restores the previous selection by matching
' Tag. Colour, font and alignment setters only store their value, so they take effect at the next
' rebuild. Clicking a tab marks it as selected and raises this control's Click.
Imports System.ComponentModel
Imports System.Windows.Forms

Partial Public Class comTab

#Region "内部変数"
    ''' <summary>選択タブ</summary>
    Private _SelectTab As comBtn
    ''' <summary>タブの数</summary>
    Private _TabCount As Integer
    ''' <summary>タブの項目詳細</summary>
    Private _tabItems() As String
    ''' <summary>タブの使用可否</summary>
    Private _tabItemEnabled() As Boolean

    ''' <summary>タブ間のマージン</summary>
    Private _tabMargin As Integer
    ''' <summary>左側のマージン</summary>
    Private _LeftMargin As Integer
    ''' <summary>上側のマージン</summary>
    Private _TopMargin As Integer
    ''' <summary>タブの向き</summary>
    Private _tabMode As enumTabMode
    ''' <summary>タブひとつのサイズ</summary>
    Private _btnSize As Size

    ''' <summary> フォント </summary>
    Private _btnFont As Font
    ''' <summary> テキスト表示位置 </summary>
    Private _btnTextAlign As ContentAlignment


    ''' <summary> テキスト色：通常表示 </summary>
    Private _btnTextColorNormal As Color
    ''' <summary> テキスト色：コントロール上にマウスカーソルがある状態 </summary>
    Private _btnTextColorMouseOn As Color
    ''' <summary> テキスト色：マウスが押され続けている状態 </summary>
    Private _btnTextColorMouseDown As Color
    ''' <summary> テキスト色：マウスがクリックされた状態 </summary>
    Private _btnTextColorMouseClick As Color
    ''' <summary> 背景色：通常表示 </summary>
    Private _btnBackColorNormal As Color
    ''' <summary> 背景色：コントロール上にマウスカーソルがある状態 </summary>
    Private _btnBackColorMouseOn As Color
    ''' <summary> 背景色：マウスが押され続けている状態 </summary>
    Private _btnBackColorMouseDown As Color
    ''' <summary> 背景色：マウスがクリックされた状態 </summary>
    Private _btnBackColorMouseClick As Color

#End Region

    <Browsable(False)> _
    Public Default ReadOnly Property SubjectAvailable(ByVal intSubjectCd As Integer) As Boolean
        Get
            ' Returns the enabled flag of the first item whose text equals the number's decimal
            ' string, so an item "12" matches 12. If no item matches, it returns False.
            For i As Integer = 0 To _tabItems.Length - 1
                If intSubjectCd.ToString = _tabItems(i) Then Return _tabItemEnabled(i)
            Next
            Return False
        End Get
    End Property

    <Description("選択タブ" & vbCrLf & "ボタンコントロールのID")> _
    Public Property exTabSelect() As String
        Get
            ' Returns the selected button's Tag, which is its item string, or Nothing when no tab
            ' is selected.
            If _SelectTab Is Nothing Then
                Return Nothing
            Else
                Return _SelectTab.Tag.ToString
            End If
        End Get
        Set(ByVal Value As String)
            ' Any assignment clears the selection; the value passed in is not used.
            SelectTab(Nothing)
        End Set
    End Property

    <Description("作成タブ" & vbCrLf & "ボタンコントロールの名前")> _
    Public Property exItems() As String()
        Get
            Return _tabItems
        End Get
        Set(ByVal Value As String())
            ReDim _tabItems(-1)
            ' The array is cloned, so later changes to the caller's array do not affect the tabs.
            ' Every item starts enabled.
            _tabItems = CType(Value.Clone, String())
            ReDim _tabItemEnabled(-1)
            ReDim Preserve _tabItemEnabled(_tabItems.Length)
            For i As Integer = 0 To _tabItems.Length - 1
                _tabItemEnabled(i) = True
            Next
            _TabCount = Value.Length
            ' A rebuild keeps the old selection only if an item with the same text still exists.
            MakeControl()
        End Set
    End Property

    <Description("タブ間のマージン" & vbCrLf & "ピクセル単位")> _
    Public Property exMarginTab() As Integer
        Get
            Return _tabMargin
        End Get
        Set(ByVal Value As Integer)
            _tabMargin = Value
            MakeControl()
        End Set
    End Property

    <Description("左側のマージン" & vbCrLf & "最初のタブが開始される位置" & vbCrLf & "ピクセル単位")> _
    Public Property exMarginLeft() As Integer
        Get
            Return _LeftMargin
        End Get
        Set(ByVal Value As Integer)
            _LeftMargin = Value
            MakeControl()
        End Set
    End Property

    <Description("上側のマージン" & vbCrLf & "最初のタブが開始される位置" & vbCrLf & "ピクセル単位")> _
    Public Property exMarginTop() As Integer
        Get
            Return _TopMargin
        End Get
        Set(ByVal Value As Integer)
            _TopMargin = Value
            MakeControl()
        End Set
    End Property

    <Description("タブのサイズ" & vbCrLf & "ピクセル単位")> _
    Public Property exTabSize() As Size
        Get
            Return _btnSize
        End Get
        Set(ByVal Value As Size)
            _btnSize = Value
            MakeControl()
        End Set
    End Property

    <Description("タブの配置モード" & vbCrLf & "縦横")> _
    Public Property exTabMode() As enumTabMode
        Get
            Return _tabMode
        End Get
        Set(ByVal Value As enumTabMode)
            _tabMode = Value
            MakeControl()
        End Set
    End Property

    <Description("テキスト表示位置")> _
    Public Property exTextAlign() As ContentAlignment
        Get
            Return _btnTextAlign
        End Get
        Set(ByVal Value As ContentAlignment)
            _btnTextAlign = Value
        End Set
    End Property

    <Description("テキスト色" & vbCrLf & "通常表示")> _
    Public Property exTextColorNormal() As Color
        Get
            Return _btnTextColorNormal
        End Get
        Set(ByVal Value As Color)
            _btnTextColorNormal = Value
        End Set
    End Property

    <Description("テキスト色" & vbCrLf & "コントロール上にマウスカーソルがある状態")> _
    Public Property exTextColorMouseOn() As Color
        Get
            Return _btnTextColorMouseOn
        End Get
        Set(ByVal Value As Color)
            _btnTextColorMouseOn = Value
        End Set
    End Property

    <Description("テキスト色" & vbCrLf & "マウスが押され続けている状態")> _
    Public Property exTextColorMouseDown() As Color
        Get
            Return _btnTextColorMouseDown
        End Get
        Set(ByVal Value As Color)
            _btnTextColorMouseDown = Value
        End Set
    End Property

    <Description("テキスト色" & vbCrLf & "マウスがクリックされた状態")> _
    Public Property exTextColorMouseClick() As Color
        Get
            Return _btnTextColorMouseClick
        End Get
        Set(ByVal Value As Color)
            _btnTextColorMouseClick = Value
        End Set
    End Property

    <Description("背景色" & vbCrLf & "通常表示")> _
    Public Property exBackColorNormal() As Color
        Get
            Return _btnBackColorNormal
        End Get
        Set(ByVal Value As Color)
            _btnBackColorNormal = Value
        End Set
    End Property

    <Description("背景色" & vbCrLf & "コントロール上にマウスカーソルがある状態")> _
    Public Property exBackColorMouseOn() As Color
        Get
            Return _btnBackColorMouseOn
        End Get
        Set(ByVal Value As Color)
            _btnBackColorMouseOn = Value
        End Set
    End Property

    <Description("背景色" & vbCrLf & "マウスが押され続けている状態")> _
    Public Property exBackColorMouseDown() As Color
        Get
            Return _btnBackColorMouseDown
        End Get
        Set(ByVal Value As Color)
            _btnBackColorMouseDown = Value
        End Set
    End Property

    <Description("背景色" & vbCrLf & "マウスがクリックされた状態")> _
    Public Property exBackColorMouseClick() As Color
        Get
            Return _btnBackColorMouseClick
        End Get
        Set(ByVal Value As Color)
            _btnBackColorMouseClick = Value
        End Set
    End Property

    <Description("テキストのフォント")> _
    Public Overrides Property Font() As Font
        Get
            Return _btnFont
        End Get
        Set(ByVal Value As Font)
            _btnFont = Value
        End Set
    End Property

    Private Sub Tab_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim btnSelected As comBtn = DirectCast(sender, comBtn)
        If Not (_SelectTab Is Nothing) Then
            ' Clicking the tab that is already selected does nothing and does not raise Click.
            If _SelectTab Is btnSelected Then
                Return
            End If
        End If
        SelectTab(btnSelected)
        ' Click is raised only after _SelectTab has changed, so handlers that read exTabSelect see
        ' the new tab.
        MyBase.OnClick(e)
    End Sub

    Public Sub ItemsClear()
        ReDim _tabItems(-1)
        ReDim _tabItemEnabled(-1)
        ' With no items, the rebuild creates no buttons and shrinks the control to the size of a
        ' single tab.
        _TabCount = _tabItems.Length
        MakeControl()
    End Sub

    Public Sub ItemsAdd(ByVal strItemNm As String, ByVal Enabled As Boolean)
        ' Each call grows both arrays by one and appends at index _TabCount, so repeated calls
        ' keep the order of addition. A duplicate text produces a second tab with the same Tag.
        ReDim Preserve _tabItems(_TabCount)
        ReDim Preserve _tabItemEnabled(_TabCount)
        _tabItems(_TabCount) = strItemNm
        _tabItemEnabled(_TabCount) = Enabled
        _TabCount = _tabItems.Length

        MakeControl()
    End Sub

    Private Sub MakeControl()
        Dim strSelected As String = Nothing
        ' The Tag is read before DelButtonControl disposes the buttons. After the rebuild, the
        ' first new button with the same Tag is reselected; if none exists, nothing stays
        ' selected.
        If _SelectTab IsNot Nothing Then strSelected = CStr(_SelectTab.Tag)
        _SelectTab = Nothing
        'コントロールの削除
        DelButtonControl()
        'ベースコントロールの設定
        InitBaseControl()
        If _TabCount < 1 Then
            'タブ数が０以下なら何もしない
        Else
            'タブの数だけボタンコントロールを作成
            For i As Integer = 0 To _TabCount - 1
                MakeButtonControl(i)
            Next

            '色の設定
            ColorSetButtonControl()

            If strSelected IsNot Nothing Then
                For Each ctl As Control In Me.Controls
                    If TypeOf ctl Is comBtn AndAlso CStr(ctl.Tag) = strSelected Then
                        SelectTab(DirectCast(ctl, comBtn))
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' ベースコントロールの初期化
    ''' </summary>
    Private Sub InitBaseControl()
        Dim SetWidth As Integer = 0                             'ユーザコントロールの幅
        Dim SetHeight As Integer = 0                            'ユーザコントロールの高さ

        ' With no tabs, the control keeps the size of one tab so it stays visible in the designer.
        If _TabCount < 1 Then
            'タブ数が０以下なら最低1個はコントロールを作っていたものとみなす
            '同時にタブの数によるユーザコントロールの幅と高さを設定
            Me.Size = New Size(_btnSize.Width, _btnSize.Height)
            Me.Refresh()
        Else
            '幅と長さを予め設定
            Select Case _tabMode
                Case enumTabMode.Horizon
                    ' For example, three horizontal tabs 80 wide, with margin 4 and left margin
                    ' 10, give 10 + 240 + 8 = 258. The margin counts only between tabs.
                    SetWidth = _LeftMargin + _TabCount * _btnSize.Width + (_TabCount - 1) * _tabMargin
                    SetHeight = _TopMargin + _btnSize.Height
                Case enumTabMode.Vertical
                    SetWidth = _LeftMargin + _btnSize.Width
                    SetHeight = _TopMargin + _TabCount * _btnSize.Height + (_TabCount - 1) * _tabMargin
            End Select
            Me.Size = New Size(SetWidth, SetHeight)
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' タブの数だけボタンコントロールを設定する
    ''' </summary>
    Private Sub MakeButtonControl(ByVal intCnt As Integer)
        Dim _strName As String = String.Empty
        Dim _x As Integer = 0
        Dim _y As Integer = 0
        Dim _comBtn As New comBtn

        _comBtn.exEnabled = _tabItemEnabled(intCnt)
        _comBtn.Tag = _tabItems(intCnt)

        _comBtn.Size = _btnSize
        Select Case _tabMode
            Case enumTabMode.Horizon
                ' The step is tab size plus margin, so the last tab's far edge matches the size
                ' from InitBaseControl. For example, index 2 starts at 10 + 2 × 84 = 178 and ends
                ' at 258.
                _x = _LeftMargin + intCnt * (_btnSize.Width + _tabMargin)
                _y = _TopMargin
            Case enumTabMode.Vertical
                _x = _LeftMargin
                _y = _TopMargin + intCnt * (_btnSize.Height + _tabMargin)
        End Select
        _comBtn.Location = New Point(_x, _y)
        Me.Controls.Add(_comBtn)
        ' This handler is the one DelButtonControl removes, so each rebuild leaves one handler per
        ' live button.
        AddHandler _comBtn.Click, AddressOf Tab_Click
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' タブ色、フォントサイズ、フォント色等の設定
    ''' </summary>
    Private Sub ColorSetButtonControl()
        ' Only comBtn children are styled; other controls on the tab strip are left as they are.
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is comBtn Then
                Dim btn As comBtn = DirectCast(ctl, comBtn)
                btn.Font = _btnFont
                btn.exTextAlign = _btnTextAlign

                btn.exTextColorNormal = _btnTextColorNormal
                btn.exTextColorMouseOn = _btnTextColorMouseOn
                btn.exTextColorMouseDown = _btnTextColorMouseDown
                btn.exTextColorMouseClick = _btnTextColorMouseClick
                btn.exBackColorNormal = _btnBackColorNormal
                btn.exBackColorMouseOn = _btnBackColorMouseOn
                btn.exBackColorMouseDown = _btnBackColorMouseDown
                btn.exBackColorMouseClick = _btnBackColorMouseClick
            End If
        Next
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Controlsからボタン要素を削除する
    ''' </summary>
    Private Sub DelButtonControl()
        Dim intCnt As Integer
        Dim IntCtlCnt As Integer
        Dim ctrButton As comControl.comBtn

        'コントロール数の取得
        IntCtlCnt = Me.Controls.Count

        If IntCtlCnt = 0 Then
            Return
        End If

        intCnt = 0
        ' Removing a control shifts later controls down, so intCnt advances only past controls
        ' that are not buttons. The loop runs once per original control, which visits each one
        ' exactly once.
        For i As Integer = 0 To IntCtlCnt - 1
            Dim ctl As Control = Me.Controls(intCnt)
            If TypeOf ctl Is comBtn Then
                'ボタンコントロールの場合
                ctrButton = DirectCast(ctl, comControl.comBtn)
                Me.Controls.Remove(ctrButton)
                ' The Click handler is detached before Dispose, so the removed button no longer
                ' reaches Tab_Click.
                RemoveHandler ctrButton.Click, AddressOf Tab_Click
                ctrButton.Dispose()
            Else
                'ボタンコントロールではない場合
                '次のコントロールへ
                intCnt += 1
            End If
        Next
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' 選択されたタブに応じて、各タブの表示状態を切り替える
    ''' </summary>
    Private Sub SelectTab(ByVal btn As comBtn)

        If _SelectTab IsNot Nothing Then
            _SelectTab.exViewMode = comBtn.enumViewMode.Normal
        End If

        ' Every button, including the previous selection, ends in view mode Non. Only the chosen
        ' button is then set to MouseClick, so at most one tab looks selected. Passing Nothing
        ' leaves every tab in Non.
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is comBtn Then
                Dim button As comBtn = DirectCast(ctl, comBtn)
                button.exViewMode = comBtn.enumViewMode.Non
            End If
        Next

        If btn IsNot Nothing Then
            btn.exViewMode = comBtn.enumViewMode.MouseClick
        End If

        '選択タブに設定
        _SelectTab = btn
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' Horizon places the tabs left to right along the top margin. Vertical stacks them top to
    ''' bottom along the left margin.
    ''' </summary>
    Public Enum enumTabMode
        Horizon
        Vertical

    End Enum

End Class
