''' <summary>
''' 通知表のページの書式（学年１つ分）
''' </summary>
Public Class TsutiPage
    ''' <summary>学習のようす</summary>
    Public Property GAKUSYU As New TsutiGakusyu
    ''' <summary>生活のようす</summary>
    Public Property SEIKATSU As New TsutiSeikatsu
End Class

''' <summary>
''' 学習のようすのページ
''' </summary>
Public Class TsutiGakusyu
    ''' <summary>欄の作り</summary>
    Public Property Report As EnumReport = EnumReport.学期毎
    ''' <summary>学期ごとの列数（添字は学期）</summary>
    Public Property GakusyuRetsuSu As Integer() = New Integer(3) {}
    ''' <summary>学習のようすの欄</summary>
    Public Property GakusyuYosu As New TsutiGakusyuYosu
    ''' <summary>教科別所見の欄</summary>
    Public Property TokuGakuYosu As New TsutiTokuGakuYosu
End Class

''' <summary>
''' 学習のようすの欄
''' </summary>
Public Class TsutiGakusyuYosu
    Public Property HeaderKihon As New TsutiGakusyuHeaderKihon
    ''' <summary>学期ごとの設定（添字は学期）</summary>
    Public Property DetailGakki As TsutiGakusyuDetailGaki() = {New TsutiGakusyuDetailGaki, New TsutiGakusyuDetailGaki, New TsutiGakusyuDetailGaki, New TsutiGakusyuDetailGaki}
End Class

Public Class TsutiGakusyuHeaderKihon
    ''' <summary>評定の段階（0:評定なし）</summary>
    Public Property HyoteiDankai As Integer = 0
End Class

Public Class TsutiGakusyuDetailGaki
    ''' <summary>評価の段階</summary>
    Public Property Dankai As Integer = 3
End Class

''' <summary>
''' 教科別所見の欄
''' </summary>
Public Class TsutiTokuGakuYosu
    Public Property HeaderKihon As New TsutiTokuGakuHeaderKihon
End Class

Public Class TsutiTokuGakuHeaderKihon
    ''' <summary>所見を教科ごとに書く</summary>
    Public Property KobetsuOption As Boolean = False
End Class

''' <summary>
''' 生活のようすのページ
''' </summary>
Public Class TsutiSeikatsu
    ''' <summary>欄の作り</summary>
    Public Property Report As EnumReport = EnumReport.学期毎
    ''' <summary>学期ごとの列数（添字は学期）</summary>
    Public Property SeikatsuRetsuSu As Integer() = New Integer(3) {}
    ''' <summary>生活のようすの欄</summary>
    Public Property SeikatsuYosu As New TsutiSeikatsuYosu
    ''' <summary>外国語活動の欄</summary>
    Public Property Gaikokugo As New TsutiGaikokugo
End Class

''' <summary>
''' 生活のようすの欄
''' </summary>
Public Class TsutiSeikatsuYosu
    Public Property HeaderKihon As New TsutiSeikatsuHeaderKihon
    ''' <summary>学期ごとの設定（添字は学期）</summary>
    Public Property DetailGakki As TsutiSeikatuDetailGaki() = {New TsutiSeikatuDetailGaki, New TsutiSeikatuDetailGaki, New TsutiSeikatuDetailGaki, New TsutiSeikatuDetailGaki}
End Class

Public Class TsutiSeikatsuHeaderKihon
    ''' <summary>欄の見出し</summary>
    Public Property Title As String = String.Empty
End Class

''' <summary>
''' 生活のようすの学期の設定
''' </summary>
Public Class TsutiSeikatuDetailGaki
    ''' <summary>評価の記号（添字 1～3）</summary>
    Public Property HyokaKigo As String() = New String(3) {}
End Class

''' <summary>
''' 外国語活動の欄
''' </summary>
Public Class TsutiGaikokugo
    ''' <summary>観点（３つ）</summary>
    Public Property Detail As TsutiGaikokugoDetail() = {New TsutiGaikokugoDetail, New TsutiGaikokugoDetail, New TsutiGaikokugoDetail}
End Class

Public Class TsutiGaikokugoDetail
    Public Property Title As String = String.Empty
End Class

''' <summary>
''' 予備項目の書式（学年１つ分）
''' </summary>
Public Class TsutiYobi
    ''' <summary>学期ごとの予備項目（添字は学期）</summary>
    Public Property Gakki As TsutiYobiGakki() = {New TsutiYobiGakki, New TsutiYobiGakki, New TsutiYobiGakki, New TsutiYobiGakki}
End Class

Public Class TsutiYobiGakki
    ''' <summary>予備項目（20）</summary>
    Public Property YobiDetail As TsutiYobiDetail() = Enumerable.Range(0, 21).Select(Function(i) New TsutiYobiDetail).ToArray()
End Class

Public Class TsutiYobiDetail
    ''' <summary>項目名</summary>
    Public Property Komoku As String = String.Empty
End Class
