Public Class F_ErrorList
    ''' <summary>
    ''' Must be assigned before the form loads, because OnLoad reads it.
    ''' </summary>
    Public P_Error As List(Of Object())
    'ロードイベント
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        'スプレッド初期処理
        sprError.Initialize(P_Error)
    End Sub

End Class
