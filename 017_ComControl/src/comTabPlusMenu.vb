''' <summary>
''' Shows a row or column of comBtnMenu buttons, one per stored item string, and reports which item
''' the user picked through this control's own Click event. Setting the items, a margin, the tab
''' size or the layout mode calls MakeControl. MakeControl removes the old buttons, resizes the
''' control to fit, places one new button per item and then copies the font and colors onto them.
''' The text alignment, colors and font setters only store values, so they reach the buttons at the
''' next rebuild. When a button is clicked, Tab_Click copies that button's selected ID and text into
''' exSelectId and exSelectText before raising Click.
''' </summary>
Public Class comTabPlusMenu
    Inherits System.Windows.Forms.UserControl
    ''' <summary>選択アイテムID</summary>
    <System.ComponentModel.Description("選択アイテムID")> _
    Public ReadOnly Property exSelectId() As String
        Get
            ' Set only in Tab_Click from the clicked button, so it holds nothing until a button
            ' has reported a non-blank ID; exSelectText is filled in the same step.
            Return _SelectItemId
        End Get
    End Property
    ''' <summary>選択アイテムText</summary>
    <System.ComponentModel.Description("選択アイテムText")> _
    Public ReadOnly Property exSelectText() As String
        Get
            Return _SelectItemText
        End Get
    End Property
    ''' <summary>選択されたID保存項目</summary>
    Private _SelectItemId As String
    ''' <summary>選択されたText保存項目</summary>
    Private _SelectItemText As String


    ''' <summary>作成タブ ボタンコントロールの名前</summary>
    <System.ComponentModel.Description("作成タブ" & vbCrLf & "ボタンコントロールの名前")> _
    Public Property exItems() As String()
        Get
            Return _tabItems
        End Get
        Set(value As String())
            ReDim _tabItems(-1)
            ' Stores a copy of the array, so later edits to the caller's array do not change the
            ' tabs. The count is set to the array length because MakeControl and ItemsAdd read
            ' _TabCount rather than the array.
            _tabItems = DirectCast(value.Clone, String())
            _TabCount = value.Length
            MakeControl()
        End Set
    End Property
    ''' <summary>
    ''' Must equal the length of _tabItems: MakeControl loops to it, InitBaseControl sizes from it,
    ''' and ItemsAdd uses it as the index for the next item.
    ''' </summary>
    Private _TabCount As Integer
    Private _tabItems() As String


    ''' <summary>タブ間のマージン ピクセル単位</summary>
    <System.ComponentModel.Description("タブ間のマージン" & vbCrLf & "ピクセル単位")> _
    Public Property exMarginTab() As Integer
        Get
            Return _tabMargin
        End Get
        Set(value As Integer)
            _tabMargin = value
            ' Each layout setter rebuilds every button at once. A new margin, size or mode
            ' therefore moves existing tabs as well as later ones.
            MakeControl()
        End Set
    End Property
    Private _tabMargin As Integer

    ''' <summary>左側のマージン 最初のタブが開始される位置 ピクセル単位</summary>
    <System.ComponentModel.Description("左側のマージン" & vbCrLf & "最初のタブが開始される位置" & vbCrLf & "ピクセル単位")> _
    Public Property exMarginLeft() As Integer
        Get
            Return _LeftMargin
        End Get
        Set(value As Integer)
            _LeftMargin = value
            MakeControl()
        End Set
    End Property
    Private _LeftMargin As Integer
    ''' <summary>上側のマージン 最初のタブが開始される位置 ピクセル単位</summary>
    <System.ComponentModel.Description("上側のマージン" & vbCrLf & "最初のタブが開始される位置" & vbCrLf & "ピクセル単位")> _
    Public Property exMarginTop() As Integer
        Get
            Return _TopMargin
        End Get
        Set(value As Integer)
            _TopMargin = value
            MakeControl()
        End Set
    End Property
    Private _TopMargin As Integer

    Public Enum enumTabMode
        ''' <summary>
        ''' Horizon places tabs left to right at one Y; Vertical stacks them top to bottom at one X.
        ''' </summary>
        Horizon
        Vertical
    End Enum


    ''' <summary>タブのサイズ ピクセル単位</summary>
    <System.ComponentModel.Description("タブのサイズ" & vbCrLf & "ピクセル単位")> _
    Public Property exTabSize() As Size
        Get
            Return _btnSize
        End Get
        Set(value As Size)
            _btnSize = value
            MakeControl()
        End Set
    End Property
    Private _btnSize As Size


    ''' <summary>タブの配置モード 縦横</summary>
    <System.ComponentModel.Description("タブの配置モード" & vbCrLf & "縦横")> _
    Public Property exTabMode() As enumTabMode
        Get
            Return _tabMode
        End Get
        Set(value As enumTabMode)
            _tabMode = value
            MakeControl()
        End Set
    End Property
    Private _tabMode As enumTabMode


    ''' <summary>テキスト表示位置</summary>
    <System.ComponentModel.Description("テキスト表示位置")> _
    Public Property exTextAlign() As ContentAlignment
        Get
            Return _btnTextAlign
        End Get
        Set(value As ContentAlignment)
            ' Alignment and the color properties below only store the value and do not rebuild.
            ' Buttons that already exist keep their old look until a layout change or item change
            ' runs ColorSetButtonControl.
            _btnTextAlign = value
        End Set
    End Property
    Private _btnTextAlign As ContentAlignment

    ''' <summary>テキスト色 通常表示</summary>
    <System.ComponentModel.Description("テキスト色" & vbCrLf & "通常表示")> _
    Public Property exTextColorNormal() As Color
        Get
            Return _btnTextColorNormal
        End Get
        Set(value As Color)
            _btnTextColorNormal = value
        End Set
    End Property
    Private _btnTextColorNormal As Color
    ''' <summary>テキスト色 コントロール上にマウスカーソルがある状態</summary>
    <System.ComponentModel.Description("テキスト色" & vbCrLf & "コントロール上にマウスカーソルがある状態")> _
    Public Property exTextColorMouseOn() As Color
        Get
            Return _btnTextColorMouseOn
        End Get
        Set(value As Color)
            _btnTextColorMouseOn = value
        End Set
    End Property
    Private _btnTextColorMouseOn As Color
    ''' <summary>テキスト色 マウスが押され続けている状態</summary>
    <System.ComponentModel.Description("テキスト色" & vbCrLf & "マウスが押され続けている状態")> _
    Public Property exTextColorMouseDown() As Color
        Get
            Return _btnTextColorMouseDown
        End Get
        Set(value As Color)
            _btnTextColorMouseDown = value
        End Set
    End Property
    Private _btnTextColorMouseDown As Color
    ''' <summary>テキスト色 マウスがクリックされた状態</summary>
    <System.ComponentModel.Description("テキスト色" & vbCrLf & "マウスがクリックされた状態")> _
    Public Property exTextColorMouseClick() As Color
        Get
            Return _btnTextColorMouseClick
        End Get
        Set(value As Color)
            _btnTextColorMouseClick = value
        End Set
    End Property
    Private _btnTextColorMouseClick As Color
    ''' <summary>背景色 通常表示</summary>
    <System.ComponentModel.Description("背景色" & vbCrLf & "通常表示")> _
    Public Property exBackColorNormal() As Color
        Get
            Return _btnBackColorNormal
        End Get
        Set(value As Color)
            _btnBackColorNormal = value
        End Set
    End Property
    Private _btnBackColorNormal As Color
    ''' <summary>背景色 コントロール上にマウスカーソルがある状態</summary>
    <System.ComponentModel.Description("背景色" & vbCrLf & "コントロール上にマウスカーソルがある状態")> _
    Public Property exBackColorMouseOn() As Color
        Get
            Return _btnBackColorMouseOn
        End Get
        Set(value As Color)
            _btnBackColorMouseOn = value
        End Set
    End Property
    Private _btnBackColorMouseOn As Color
    ''' <summary>背景色 マウスが押され続けている状態</summary>
    <System.ComponentModel.Description("背景色" & vbCrLf & "マウスが押され続けている状態")> _
    Public Property exBackColorMouseDown() As Color
        Get
            Return _btnBackColorMouseDown
        End Get
        Set(value As Color)
            _btnBackColorMouseDown = value
        End Set
    End Property
    Private _btnBackColorMouseDown As Color
    ''' <summary>背景色 マウスがクリックされた状態</summary>
    <System.ComponentModel.Description("背景色" & vbCrLf & "マウスがクリックされた状態")> _
    Public Property exBackColorMouseClick() As Color
        Get
            Return _btnBackColorMouseClick
        End Get
        Set(value As Color)
            _btnBackColorMouseClick = value
        End Set
    End Property
    Private _btnBackColorMouseClick As Color

    ''' <summary>テキストのフォント</summary>
    <System.ComponentModel.Description("テキストのフォント")> _
    Public Overrides Property Font() As System.Drawing.Font
        Get
            Return _btnFont
        End Get
        Set(value As System.Drawing.Font)
            ' The font is kept in this field and not passed to the base control. The buttons get
            ' it only when ColorSetButtonControl runs.
            _btnFont = value
        End Set
    End Property
    Private _btnFont As System.Drawing.Font


    Private Sub Tab_Click(sender As Object, e As EventArgs)
        'クリックされたタブ情報
        Dim udcSel As comBtnMenu = DirectCast(sender, comBtnMenu)
        ' A click that leaves the button with a blank ID changes nothing and raises no event.
        If udcSel.exSelectId.Trim = String.Empty Then
            Exit Sub
        End If

        _SelectItemId = udcSel.exSelectId
        _SelectItemText = udcSel.exSelectText
        ' Clearing the button's values after copying them means this click's selection is not
        ' reported again unless the button sets new values.
        udcSel.exSelectId = String.Empty
        udcSel.exSelectText = String.Empty
        ' Raises this control's Click, so a handler on it can read exSelectId and exSelectText,
        ' which are already updated at this point.
        MyBase.OnClick(e)
    End Sub

    ''' <summary>登録アイテムクリア</summary>
    Public Sub ItemsClear()
        '登録アイテムクリア
        ReDim _tabItems(-1)
        ' Keeps the count at zero to match the empty array, so the rebuild removes all buttons and
        ' shrinks the control to one tab size.
        _TabCount = _tabItems.Length
        Call MakeControl()
    End Sub
    ''' <summary>コントロールにアイテムを追加</summary>
    ''' <param name="strItemNm"></param>
    Public Sub ItemsAdd(ByVal strItemNm As String)

        ' Grows the array by one while keeping existing items. For example, with _TabCount 2 the
        ' array gets indexes 0 to 2, the new name goes at 2, and the count becomes 3.
        ReDim Preserve _tabItems(_TabCount)
        _tabItems(_TabCount) = strItemNm
        _TabCount = _tabItems.Length


        Call MakeControl()
    End Sub

    ''' <summary>コントロールのメニューアイテムをクリア</summary>
    Public Sub MenuItemClear()
        ' Clears the menu entries of every tab button; the tabs themselves and the item list stay
        ' as they are.
        For Each udcTab As Control In Me.Controls
            If TypeOf udcTab Is comBtnMenu Then
                With DirectCast(udcTab, comBtnMenu)
                    Call .ClearMenuItem()
                End With
            End If
        Next
    End Sub

    ''' <summary>コントロールのメニューアイテムを追加</summary>
    ''' <param name="strTabId">タブID</param>
    ''' <param name="strMenuItemNm">メニューアイテム名</param>
    ''' <param name="strMenuItemId">メニューアイテムID</param>
    Public Sub MenuItemsAdd(ByVal strTabId As String, ByVal strMenuItemNm As String, ByVal strMenuItemId As String)

    End Sub


    ''' <summary>コントロールの作成</summary>
    Private Sub MakeControl()
        '既存コントロール破棄
        Call DelButtonControl()

        '基本コントロール初期化
        Call InitBaseControl()

        '表示するコントロールがなければ処理終了
        If _TabCount < 1 Then
            ' With no items the control has already been sized to one tab by InitBaseControl, and
            ' no buttons are created.
            Exit Sub
        End If

        '追加されているアイテム数分
        For intCnt As Integer = 0 To _TabCount - 1

            'ボタンコントロールの作成
            Call MakeButtonControl(intCnt)

        Next

        'ボタンの色設定
        Call ColorSetButtonControl()

    End Sub
    ''' <summary>コントロールの初期化</summary>
    Private Sub InitBaseControl()
        Dim intWidth As Integer = 0
        Dim intHeight As Integer = 0

        If _TabCount < 1 Then
            ' With no tabs the control keeps the area of a single tab, and the margins are not
            ' added.
            Me.Size = New Size(_btnSize.Width, _btnSize.Height)
            Me.Refresh()
        Else
            Select Case _tabMode
                Case enumTabMode.Horizon '横配置
                    ' The width is the left margin plus all tab widths plus one gap between each
                    ' pair. For example, 3 tabs 80 wide with margin 5 and left 10 give 10 + 240 +
                    ' 10 = 260, and the height is the top margin plus one tab height.
                    intWidth = _LeftMargin + _TabCount * _btnSize.Width + (_TabCount - 1) * _tabMargin
                    intHeight = _TopMargin + _btnSize.Height
                Case enumTabMode.Vertical '縦配置
                    intWidth = _LeftMargin + _btnSize.Width
                    intHeight = _TopMargin + _TabCount * _btnSize.Height + (_TabCount - 1) * _tabMargin
            End Select

            Me.Size = New Size(intWidth, intHeight)
            Me.Refresh()
        End If
    End Sub
    ''' <summary>ボタンコントロールの作成</summary>
    ''' <param name="intCnt"></param>
    Private Sub MakeButtonControl(ByVal intCnt As Integer)
        Dim udcTab As comBtnMenu
        Dim strTag As String = String.Empty
        Dim intLoc_x As Integer = 0
        Dim intLoc_y As Integer = 0

        udcTab = New comBtnMenu
        ' The item string is stored in Tag; that is the only per-item value this control gives the
        ' button.
        udcTab.Tag = _tabItems(intCnt)
        udcTab.Size = _btnSize

        Select Case _tabMode
            Case enumTabMode.Horizon '横配置
                ' Each tab starts one tab width plus one gap after the previous one. For example,
                ' index 2 with width 80, margin 5 and left 10 is at X 180 and ends at 260,
                ' matching the width from InitBaseControl.
                intLoc_x = _LeftMargin + intCnt * (_btnSize.Width + _tabMargin)
                intLoc_y = _TopMargin
            Case enumTabMode.Vertical '縦配置
                intLoc_x = _LeftMargin
                intLoc_y = _TopMargin + intCnt * (_btnSize.Height + _tabMargin)
        End Select

        udcTab.Location = New Point(intLoc_x, intLoc_y)
        ' After adding the button, Tab_Click is attached to its Click, so every button reports
        ' through the same handler.
        Me.Controls.Add(udcTab)

        '名称毎のクリックイベントを付与
        AddHandler udcTab.Click, AddressOf Tab_Click

        Me.Refresh()

    End Sub
    ''' <summary>ボタンの色やフォントを設定</summary>
    Private Sub ColorSetButtonControl()
        ' Only comBtnMenu children get the settings; other child controls are skipped.
        For Each udcTab As Control In Me.Controls
            If TypeOf udcTab Is comBtnMenu Then
                With DirectCast(udcTab, comBtnMenu)
                    .Font = _btnFont
                    .exTextAlign = _btnTextAlign
                    .exTextColorNormal = _btnTextColorNormal
                    .exTextColorMouseOn = _btnTextColorMouseOn
                    .exTextColorMouseDown = _btnTextColorMouseDown
                    .exTextColorMouseClick = _btnTextColorMouseClick
                    .exBackColorNormal = _btnBackColorNormal
                    .exBackColorMouseOn = _btnBackColorMouseOn
                    .exBackColorMouseDown = _btnBackColorMouseDown
                    .exBackColorMouseClick = _btnBackColorMouseClick
                End With
            End If
        Next

        Me.Refresh()
    End Sub
    ''' <summary>ボタンコントロールの破棄</summary>
    Private Sub DelButtonControl()
        Dim udcTab As comBtnMenu
        Dim tmpCon As Control
        Dim intCnt As Integer
        Dim intCntTotal As Integer
        Dim intCntDel As Integer

        ' The total is read once, before removal, so the loop runs once per child that existed at
        ' the start.
        intCntTotal = Me.Controls.Count

        'コントロールがなければ処理終了
        If intCntTotal = 0 Then
            Exit Sub
        End If


        ' intCnt is the position of the next unchecked child. A removal shifts the following child
        ' into the same position, so intCnt only moves past children that are kept. For example,
        ' with [button, other, button]: the first button is removed at 0, the other child is kept
        ' at 0, and the last button is removed at 1.
        intCnt = 0
        For intCntDel = 0 To intCntTotal - 1
            tmpCon = Controls.Item(intCnt)
            If TypeOf tmpCon Is comBtnMenu Then

                udcTab = DirectCast(tmpCon, comBtnMenu)

                'フォームから削除
                Controls.Remove(udcTab)
                ' Detaching the handler stops a disposed button from reaching Tab_Click.
                RemoveHandler udcTab.Click, AddressOf Tab_Click
                udcTab.Dispose()
            Else
                intCnt = intCnt + 1
            End If
        Next

        Me.Refresh()
    End Sub

End Class
