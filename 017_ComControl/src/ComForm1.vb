' Frame form with top, bottom and right panels and two combo boxes. Its designer properties store
' a value in a backing field and apply it to the matching control at once. On Load it raises the
' combos above the panels and runs TitleReflash and MenuReflash, and on Shown it repeats these
' steps only in design mode. A bottom-menu click is forwarded to screens through
' CustomBottomMenuClick.
Imports System.ComponentModel

Public Class ComForm1

    ''' <summary>
    ''' Subscribers receive the original sender, so they can tell which menu control was clicked.
    ''' </summary>
    Public Event CustomBottomMenuClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Getters return these backing fields, not the live control state, so a change made directly
    ''' on a control is not seen through the properties.
    ''' </summary>
    Private _Title As String
    Private _TopVisible As Boolean
    Private _TopSize As Size
    Private _BottomVisible As Boolean
    Private _BottomSize As Size
    Private _RightVisible As Boolean
    Private _RightSize As Size
    Private _ClassVisible As Boolean
    Private _GakiVisible As Boolean
    Private _BottomMenuVisible As Boolean

    <Description("タイトル")>
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            Me._Title = value
            ' Every Title assignment runs TitleReflash right away.
            Me.TitleReflash()
        End Set
    End Property

    <Description("上パネル表示")>
    Public Property TopVisible() As Boolean
        Get
            Return _TopVisible
        End Get
        Set(ByVal value As Boolean)
            Me._TopVisible = value
            ' Applies the setting to the panel at once rather than waiting for Load.
            Me.pnlTop.Visible = Me._TopVisible
        End Set
    End Property

    <Description("上パネルサイズ")>
    Public Property TopSize() As Size
        Get
            Return _TopSize
        End Get
        Set(ByVal value As Size)
            Me._TopSize = value
            Me.pnlTop.Size = Me._TopSize
        End Set
    End Property

    <Description("下パネル表示")>
    Public Property BottomVisible() As Boolean
        Get
            Return _BottomVisible
        End Get
        Set(ByVal value As Boolean)
            Me._BottomVisible = value
            Me.pnlBottom.Visible = Me._BottomVisible
        End Set
    End Property

    <Description("下パネルサイズ")>
    Public Property BottomSize() As Size
        Get
            Return _BottomSize
        End Get
        Set(ByVal value As Size)
            Me._BottomSize = value
            Me.pnlBottom.Size = Me._BottomSize
        End Set
    End Property

    <Description("右パネル表示")>
    Public Property RightVisible() As Boolean
        Get
            Return _RightVisible
        End Get
        Set(ByVal value As Boolean)
            Me._RightVisible = value
            Me.pnlRight.Visible = Me._RightVisible
        End Set
    End Property

    <Description("右パネルサイズ")>
    Public Property RightSize() As Size
        Get
            Return _RightSize
        End Get
        Set(ByVal value As Size)
            Me._RightSize = value
            Me.pnlRight.Size = Me._RightSize
        End Set
    End Property

    <Description("クラス表示")>
    Public Property ClassVisible() As Boolean
        Get
            Return _ClassVisible
        End Get
        Set(ByVal value As Boolean)
            Me._ClassVisible = value
            Me.cmbClass.Visible = Me._ClassVisible
        End Set
    End Property

    <Description("学期表示")>
    Public Property GakiVisible() As Boolean
        Get
            Return _GakiVisible
        End Get
        Set(ByVal value As Boolean)
            Me._GakiVisible = value
            Me.cmbGaki.Visible = Me._GakiVisible
        End Set
    End Property

    <Description("フッタメニュー表示")>
    Public Property BottomMenuVisible() As Boolean
        Get
            Return _BottomMenuVisible
        End Get
        Set(ByVal value As Boolean)
            ' Only stores the value; MenuReflash reads it, so a change shows only when MenuReflash
            ' runs next, as on Load.
            Me._BottomMenuVisible = value
        End Set
    End Property

    ''' <summary>
    ''' Runs once when the form first loads, after the designer has created the controls.
    ''' </summary>
    Private Sub ComForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Raising the combos in z-order keeps the panels from drawing over them.
            Me.cmbClass.BringToFront()
            Me.cmbGaki.BringToFront()
            Call TitleReflash()
            Call MenuReflash()

        Catch ex As Exception
            ' A bare Throw rethrows the same exception and keeps its original stack trace.
            Throw

        End Try

    End Sub

    Private Sub ComForm1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' At run time Load has already done this work, so Shown repeats it only in design
            ' mode.
            If Me.DesignMode = True Then
                Me.cmbClass.BringToFront()
                Me.cmbGaki.BringToFront()
                Call TitleReflash()
                Call MenuReflash()

            End If

        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this runs only after it is attached to a control with
    ''' AddHandler.
    ''' </summary>
    Private Sub TabBottomMenu1_Click(sender As Object, e As EventArgs)

        Try
            RaiseEvent CustomBottomMenuClick(sender, e)

        Catch ex As Exception
            Throw

        End Try

    End Sub

    Public Sub TitleReflash()

        Try

        Catch ex As Exception
            Throw

        End Try

    End Sub
    Public Sub MenuReflash()
        Try
            ' The flag comes from BottomMenuVisible, which does not call this method when it is
            ' set.
            If _BottomMenuVisible = True Then

            End If

        Catch ex As Exception
            Throw

        End Try

    End Sub

End Class
