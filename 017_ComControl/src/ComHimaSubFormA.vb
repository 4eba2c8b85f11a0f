' Provides a popup form on top of ComHimaSubForm that picks which bottom-panel buttons show,
' places them, turns their clicks into a DialogResult and closes, and stacks supplied controls
' vertically to size the form. Setting ボタン or ボタン間隔 re-runs ResizePanel right away, and
' ResizePanel reads both values to lay out btnOK, btnClose and btnDelete inside pnlBottom. Each
' click handler first calls an overridable hook, so a derived form can keep the window open by
' returning False.
Option Strict On
Option Explicit On
Public Class ComHimaSubFormA
    Inherits ComHimaSubForm
    ''' <summary>
    ''' Alias members share the value of an earlier kind, so 戻る or Close釦ONLY take exactly the 閉じる
    ''' path below; OKのみ, 保存ボタン, なし and 繰り返照会有り match no branch in the setter and reach the Else
    ''' branch of ResizePanel.
    ''' </summary>
    Public Enum ボタン種類
        ＯＫ＿キャンセル
        閉じる
        閉じる_移動なし
        EXCEL_閉じる
        ＯＫ＿削除＿キャンセル
        EXCEL＿キャンセル＿受渡
        ' Kinds of their own that the screens name.
        OKのみ
        保存ボタン
        なし
        繰り返照会有り
        ' Names the screens use for the same kinds.
        閉じるのみ = 閉じる
        Close釦ONLY = 閉じる
        戻る = 閉じる
        キャンセルOK = ＯＫ＿キャンセル
        OK_Only = OKのみ
    End Enum
    Private _ButtonType As ボタン種類 = ボタン種類.ＯＫ＿キャンセル
    ''' <summary>ボタン間隔の初期値を取得また設定します。</summary>
    Private _ButtonInterval As Integer = 40

    ''' <summary>前面にあるボタン種類を取得また設定します。</summary>
    <System.ComponentModel.DefaultValue(GetType(ComHimaSubFormA.ボタン種類), "ＯＫ＿キャンセル")> _
    Public Property ボタン() As ボタン種類
        Get
            Return _ButtonType
        End Get
        Set(ByVal value As ボタン種類)
            _ButtonType = value
            ' A kind that matches no branch leaves the buttons' visibility and images as they
            ' were; btnClose's visibility is never changed here.
            If _ButtonType = ボタン種類.ＯＫ＿キャンセル Then
                btnOK.Visible = True
                btnOK.ImageName = "ポップアップOK"
                btnClose.ImageName = "ポップアップキャンセル"
                btnDelete.Visible = False
            ElseIf _ButtonType = ボタン種類.閉じる OrElse _ButtonType = ボタン種類.閉じる_移動なし Then
                btnOK.Visible = False
                btnClose.ImageName = "ポップアップ閉じる"
                btnDelete.Visible = False
            ElseIf _ButtonType = ボタン種類.EXCEL_閉じる Then
                btnOK.Visible = True
                btnOK.ImageName = "Excel出力"
                btnClose.ImageName = "ポップアップ閉じる"
                btnDelete.Visible = False
            ElseIf _ButtonType = ボタン種類.ＯＫ＿削除＿キャンセル Then
                btnOK.Visible = True
                btnOK.ImageName = "ポップアップOK"
                btnClose.ImageName = "ポップアップキャンセル"
                btnDelete.Visible = True
            ElseIf _ButtonType = ボタン種類.EXCEL＿キャンセル＿受渡 Then
                btnOK.Visible = True
                btnOK.ImageName = "設定の書出_読込"
                ' In this kind btnClose shows the Excel image and btnDelete the close image, yet
                ' the handlers still give Cancel for btnClose and OK for btnDelete.
                btnClose.ImageName = "Excel出力"
                btnDelete.Visible = True
                btnDelete.ImageName = "ポップアップ閉じる"
            End If
            ' Must follow the assignment, because ResizePanel branches on _ButtonType.
            ResizePanel()
        End Set
    End Property
    ''' <summary>ボタン間隔の初期値を取得また設定します。</summary>
    <System.ComponentModel.DefaultValue(40)> _
    Public Property ボタン間隔() As Integer
        Get
            Return _ButtonInterval
        End Get
        Set(ByVal value As Integer)
            _ButtonInterval = value
            ResizePanel()
        End Set
    End Property
    ''' <summary>
    ''' 表示したウィンドウがモーダルだった場合にこのボタンを押すとOKボタンを押したものとみなしてウィンドウを閉じます。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        ' Reset first so an override of OnOkButton can set its own DialogResult, which is kept;
        ' only a result still None becomes OK.
        DialogResult = Windows.Forms.DialogResult.None

        ' On False the form stays open with DialogResult None.
        If Me.OnOkButton() = False Then
            Exit Sub    'チェックエラー等の場合
        End If

        If DialogResult = Windows.Forms.DialogResult.None Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If

        Me.Close()
    End Sub
    ''' <summary>[OK]ボタンが押された場合に実行されます。オーバーライドでdiEvents.NextProcを実行しない場合は、Falseを返してください。</summary>
    Protected Overridable Function OnOkButton() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' 表示したウィンドウがモーダルだった場合にこのボタンを押すと閉じるボタンを押したものとみなしてウィンドウを閉じます。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClose_Click(sender As Object, e As System.EventArgs) Handles btnClose.Click
        If Me.OnCloseButton() = False Then
            Exit Sub    'チェックエラー等の場合
        End If

        ' If the hook hid the form, Cancel is not set and Close is not called.
        If Not Visible Then Exit Sub

        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>[閉じる]ボタンが押された場合に実行されます。オーバーライドでdiEvents.NextProcを実行しない場合は、Falseを返してください。</summary>
    Protected Overridable Function OnCloseButton() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' [Delete] ボタンが押された場合に実行されます。
    ''' </summary>
    ''' <remarks>
    ''' 初期状態では不可視です。
    ''' </remarks>
    Private Sub btnDelete_Click() Handles btnDelete.Click

        ' Unlike the close button, a successful delete closes with OK, so callers must tell delete
        ' from OK by other means.
        If OnDeleteButton() = False Then
            Return      'チェックエラー等の場合
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ''' <summary>[Delete]ボタンが押された場合に実行されます。オーバーライドでtrueを返してください。</summary>
    Protected Overridable Function OnDeleteButton() As Boolean
        Return True
    End Function

    Protected Overrides Sub ResizePanel()
        ' Pins pnlBottom to the bottom edge, inset by BorderWidth on each side; with ClientSize
        ' 400x300, BorderWidth 2 and panel height 50 it sits at (2, 248) with width 396.
        pnlBottom.Location = New Point(BorderWidth, ClientSize.Height - BorderWidth - pnlBottom.Size.Height)
        pnlBottom.Size = New Size(ClientSize.Width - 2 * BorderWidth, pnlBottom.Size.Height)

        Dim iLeft As Integer
        ' This kind keeps the buttons where the designer put them.
        If _ButtonType = ボタン種類.閉じる_移動なし Then

        ElseIf _ButtonType = ボタン種類.ＯＫ＿キャンセル OrElse _ButtonType = ボタン種類.EXCEL_閉じる Then
            ' Centres the pair around the panel's middle with the interval between them; with
            ' width 396, btnOK width 100 and interval 40, btnOK goes to 78 and btnClose to
            ' 78+140=218.
            iLeft = CInt(pnlBottom.Size.Width / 2 - btnOK.Size.Width - _ButtonInterval / 2)
            btnOK.Location = New Point(iLeft, btnOK.Location.Y)
            iLeft = iLeft + (btnOK.Width + _ButtonInterval)
            btnClose.Location = New Point(iLeft, btnClose.Location.Y)
        ElseIf _ButtonType = ボタン種類.ＯＫ＿削除＿キャンセル Then
            ' Centres delete, OK and close as one block with two gaps; three 100-wide buttons,
            ' interval 40 and width 396 give (396-300-80)/2=8.
            iLeft = CInt((pnlBottom.Size.Width - btnOK.Width - btnClose.Width - btnDelete.Width - _ButtonInterval * 2) / 2)
            btnDelete.Location = New Point(iLeft, btnDelete.Location.Y)
            iLeft = iLeft + (btnDelete.Width + _ButtonInterval)
            btnOK.Location = New Point(iLeft, btnOK.Location.Y)
            iLeft = iLeft + (btnOK.Width + _ButtonInterval)
            btnClose.Location = New Point(iLeft, btnClose.Location.Y)
        ElseIf _ButtonType = ボタン種類.EXCEL＿キャンセル＿受渡 Then
            ' Uses fixed 20-pixel margins and ignores _ButtonInterval; btnDelete is right-aligned
            ' and vertically centred on btnOK.
            iLeft = 20
            btnOK.Location = New Point(iLeft, btnOK.Location.Y)
            iLeft = iLeft + (btnOK.Width + 20)
            btnClose.Location = New Point(iLeft, btnClose.Location.Y)
            iLeft = pnlBottom.Width - btnDelete.Width - 20
            btnDelete.Location = New Point(iLeft, btnOK.Top + CInt((btnOK.Height - btnDelete.Height) / 2))
        Else
            ' Covers 閉じる, its aliases and the kinds with no branch of their own, centring btnClose
            ' alone.
            iLeft = CInt(pnlBottom.Size.Width / 2 - btnClose.Size.Width / 2)
            btnClose.Location = New Point(iLeft, btnClose.Location.Y)
        End If
    End Sub

    ''' <summary>
    ''' コントロールの配置をする
    ''' </summary>
    ''' <remarks>画面内にコントロールを縦に並べます。</remarks>
    Public Sub ArrangeControlEx(ParamArray c As Object())
        ' c holds alternating control and margin pairs; an odd count fails at c(i + 1), and each
        ' margin must be a boxed Integer for DirectCast; a Nothing control adds only its margin as
        ' blank space.
        Dim intTop As Integer

        ' Top-left anchoring keeps the size change below from moving pnlBottom along with the
        ' bottom edge.
        pnlBottom.Anchor = AnchorStyles.Top Or AnchorStyles.Left

        intTop = TitleHeight
        For i As Integer = 0 To c.Length - 1 Step 2
            Dim ctrl As Control = DirectCast(c(i), Control)
            Dim partsMargin As Integer = DirectCast(c(i + 1), Integer)
            If ctrl IsNot Nothing Then
                '配置
                ctrl.Top = intTop
                ' GroupBoxes keep their own Left and Width; other controls are stretched between
                ' the borders.
                If TypeOf ctrl IsNot GroupBox Then
                    '幅をあわせる
                    ctrl.Left = BorderWidth
                    ctrl.Width = ClientSize.Width - BorderWidth * 2
                End If
                intTop = intTop + (ctrl.Height + partsMargin)
            Else
                intTop += partsMargin
            End If
        Next
        Dim pnlPos As Point = pnlBottom.Location
        ' The height is the last running top plus BorderWidth; TitleHeight 30, one 100-high
        ' control and margin 10 give 140, so 142 with BorderWidth 2.
        Me.Size = New Size(ClientSize.Width, intTop + BorderWidth)
    End Sub

    ''' <summary>
    ''' コントロールの配置をする
    ''' </summary>
    ''' <remarks>画面内にコントロールを縦に並べます。</remarks>
    Public Sub ArrangeControlEx(intTop As Integer, ParamArray c As Object())
        pnlBottom.Anchor = AnchorStyles.Top Or AnchorStyles.Left

        ' Starts from the caller's top instead of TitleHeight and never changes Left or Width.
        Dim iTop As Integer = intTop
        For i As Integer = 0 To c.Length - 1 Step 2
            Dim ctrl As Control = DirectCast(c(i), Control)
            Dim partsMargin As Integer = DirectCast(c(i + 1), Integer)
            ' A hidden control is skipped together with its margin, so it leaves no gap.
            If ctrl IsNot Nothing AndAlso Not ctrl.Visible Then Continue For
            If ctrl IsNot Nothing Then
                '配置
                ctrl.Top = iTop
                iTop = iTop + (ctrl.Height + partsMargin)
            Else
                iTop += partsMargin
            End If
        Next
        Me.Size = New Size(ClientSize.Width, iTop + BorderWidth)
    End Sub
End Class
