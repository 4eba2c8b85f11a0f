''' <summary>
''' 個別小分類イベントパラメーター
''' </summary>
Public Class ComTenkeySyoEventArgs
    Inherits EventArgs

    ''' <summary>Value</summary>
    Private _Value As String = String.Empty

    ''' <summary>Value</summary>
    Public ReadOnly Property Value() As String
        Get
            ' Returns the string passed to the constructor, unchanged.
            Return _Value
        End Get
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal Value As String)
        ' The value is set only here, so it stays fixed after construction, and passing Nothing
        ' replaces the empty-string default.
        Me._Value = Value
    End Sub
End Class
