Partial Public Class F_YobiS
    Inherits ComControl.ComHimaFormC

#Region "プロパティ"
    ''' <summary>
    ''' Holds whether the preview checkbox starts checked. ModuleInitialize reads it and
    ''' OnCloseButton updates it.
    ''' </summary>
    Public Property Preview() As Boolean          ' プレビュー表示フラグ

        Get
            Return _Preview
        End Get
        Set(ByVal Value As Boolean)
            _Preview = Value
        End Set
    End Property

    ''' <summary>
    ''' ProcExecute sets this after each commit from the preview window's PreviewMove.
    ''' </summary>
    Public Property PreviewMove() As Boolean          ' プレビュー表示フラグ

        Get
            Return _PreviewMove
        End Get
        Set(ByVal Value As Boolean)
            _PreviewMove = Value
        End Set
    End Property
    ''' <summary>
    ''' PreviewX and PreviewY hold the preview window's left and top location, copied by ProcExecute
    ''' after each commit.
    ''' </summary>
    Public Property PreviewX() As Decimal          ' プレビュー表示左カーソル位置

        Get
            Return _PreviewX
        End Get
        Set(ByVal Value As Decimal)
            _PreviewX = Value
        End Set
    End Property
    Public Property PreviewY() As Decimal          ' プレビュー表示上カーソル位置

        Get
            Return _PreviewY
        End Get
        Set(ByVal Value As Decimal)
            _PreviewY = Value
        End Set
    End Property
#End Region

End Class
