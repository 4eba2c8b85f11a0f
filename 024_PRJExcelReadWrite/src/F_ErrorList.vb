''' <summary>
''' On load, hands P_Error to sprError.Initialize; P_起動モード has only one mode.
''' </summary>
Public Class F_ErrorList
    ''' <summary>
    ''' Set this before the form loads, because OnLoad passes it on unchanged.
    ''' </summary>
    Public P_Error As List(Of Object())

    ''' <summary>起動モード</summary>
    Public Enum Enum起動モード
        ''' <summary>Excel の読込みエラー</summary>
        データ読み込みエラー
    End Enum
    Public P_起動モード As Enum起動モード = Enum起動モード.データ読み込みエラー
    'ロードイベント
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        'スプレッド初期処理
        sprError.Initialize(P_Error)
    End Sub

End Class
