''' <summary>
''' 通知表の書式（学年ごと）
''' </summary>
''' <remarks>キーは学年。通知表の画面が書式を読み込んで入れる。</remarks>
Public Module mdlGlobals

    ''' <summary>学年ごとの通知表のページの書式</summary>
    Public G_Page As New Dictionary(Of Integer, TsutiPage)

    ''' <summary>学年ごとの予備項目の書式</summary>
    Public G_Yobi As New Dictionary(Of Integer, TsutiYobi)

End Module
