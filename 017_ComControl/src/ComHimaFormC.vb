''' <summary>
''' Extends ComHimaFormB with an optional ten-key button placed just right of pnlBase, with
''' pnlUndoRedo following it. The テンキー使用 flag, stored in _UseTenkey, sets the button's visibility
''' and where pnlUndoRedo goes: right after the button, or 14 pixels past pnlRight's left edge. The
''' property setter, OnShown and OnSizeChanged each apply that same rule. Subclasses add behaviour
''' by overriding OnTenkeyButton, which runs on a button click, and GetTenkey, whose form GetWindow
''' returns in place of this one.
''' </summary>
Public Class ComHimaFormC

    Inherits ComHimaFormB

    '**********************************************************************************
    '*　クラス名　：ComHimaFormC
    '*　機能　　　：「ComHimaFormB」にテンキー処理を追加したクラス
    '*　　　　　　：ログインや入力だけのフォームはこのクラスを継承する
    '*
    '*　補足説明　：【利用可能基本プロパティ】
    '*　　　　　　：
    '*　　　　　　：【利用可能応用プロパティ】
    '*　　　　　　：
    '*　　　　　　：【その他】
    '**********************************************************************************

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
#End Region

#Region "変数"
    '----------フォーム項目----------
    Private _UseTenkey As Boolean = False '-- テンキー使用有or無
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' テンキー使用有無
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property テンキー使用() As Boolean
        Get
            Return _UseTenkey
        End Get
        Set(ByVal value As Boolean)
            _UseTenkey = value
            btnTenkey.Visible = value
            If _UseTenkey Then
                pnlUndoRedo.Location = New Point(btnTenkey.Location.X + btnTenkey.Size.Width, pnlUndoRedo.Location.Y)
            Else
                pnlUndoRedo.Location = New Point(pnlRight.Location.X + 14, pnlUndoRedo.Location.Y)
            End If
        End Set
    End Property
#End Region

#Region "イベント"
    Private Sub btnTenkey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTenkey.Click
        OnTenkeyButton()
    End Sub

    ''' <summary>
    ''' テンキーボタン押下時処理
    ''' </summary>
    Protected Overridable Sub OnTenkeyButton()
    End Sub
#End Region

#Region "オーバーライド"
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        ' In design mode nothing runs, not even MyBase.OnShown, so the designer never raises Shown
        ' or moves these controls.
        If Me.DesignMode Then
        Else
            MyBase.OnShown(e)
            ' Example: pnlBase at X 10 with width 500 puts the button at X 516 and fixed Y 63;
            ' with a button width of 40, pnlUndoRedo goes to X 556, Y 65.
            btnTenkey.Location = New Point(pnlBase.Location.X + pnlBase.Size.Width + 6, 63)
            If _UseTenkey Then
                pnlUndoRedo.Location = New Point(btnTenkey.Location.X + btnTenkey.Size.Width, 65)
            Else
                pnlUndoRedo.Location = New Point(pnlRight.Location.X + 14, 65)
            End If
        End If
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        If Me.DesignMode Then
        Else
            If _LoadFlag Then
                Exit Sub
            End If
            btnTenkey.Location = New Point(pnlBase.Location.X + pnlBase.Size.Width + 6, btnTenkey.Location.Y)
            ' pnlRight must move before the Else branch below reads its X; all three controls line
            ' up 6 pixels past pnlBase's right edge and keep their own Y.
            pnlRight.Location = New Point(pnlBase.Location.X + pnlBase.Size.Width + 6, pnlRight.Location.Y)
            pnlOther.Location = New Point(pnlBase.Location.X + pnlBase.Size.Width + 6, pnlOther.Location.Y)
            If _UseTenkey Then
                pnlUndoRedo.Location = New Point(btnTenkey.Location.X + btnTenkey.Size.Width, pnlUndoRedo.Location.Y)
            Else
                pnlUndoRedo.Location = New Point(pnlRight.Location.X + 14, pnlUndoRedo.Location.Y)
            End If
        End If
    End Sub

    Protected Overrides Sub OnResizeBegin(ByVal e As System.EventArgs)
        ' Pairs with ResumeLayout(True) in OnResizeEnd, so layout is deferred during a drag and
        ' done once when it ends.
        Me.SuspendLayout()
        MyBase.OnResizeBegin(e)
    End Sub

    Protected Overrides Sub OnResizeEnd(ByVal e As System.EventArgs)
        MyBase.OnResizeEnd(e)
        Me.ResumeLayout(True)
    End Sub
#End Region

#Region "ウィンドウ取得"
    ''' <summary>
    ''' 表示中のウィンドウを取得する
    ''' </summary>
    Public Function GetWindow() As Form
        Dim frmTenkey As Form
        ' Falls back to this form when the ten-key is off or GetTenkey returns Nothing, which the
        ' base GetTenkey always does.
        If Not テンキー使用 Then
            Return Me
        Else
            frmTenkey = GetTenkey()
            If frmTenkey Is Nothing Then
                Return Me
            Else
                Return frmTenkey
            End If
        End If
    End Function

    ''' <summary>
    ''' テンキーフォームを取得する
    ''' </summary>
    Protected Overridable Function GetTenkey() As Form
        Return Nothing
    End Function
#End Region

End Class
