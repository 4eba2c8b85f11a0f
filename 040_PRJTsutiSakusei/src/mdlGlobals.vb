''' <summary>
''' 通知表の書式（学年ごと）と、通知表を作るときのデータ
''' </summary>
''' <remarks>添字は学年（1～6）。書式を読み込むまでは標準の書式が入っている。</remarks>
Public Module mdlGlobals

    ''' <summary>学年ごとの通知表のページの書式</summary>
    Public G_Page As List(Of TsutiPage) = Enumerable.Range(0, 7).Select(Function(nen) TsutiSyoshiki.CreatePage(nen)).ToList()

    ''' <summary>学年ごとの予備項目の書式</summary>
    Public G_Yobi As List(Of TsutiYobi) = Enumerable.Range(0, 7).Select(Function(nen) New TsutiYobi).ToList()

    ''' <summary>通知表を作るクラスのデータ</summary>
    Public G_Manager As New TsutiManager

    ''' <summary>書式の作られた学期制</summary>
    Public G_System As New TsutiSystem

End Module

''' <summary>
''' 書式のシステム情報
''' </summary>
Public Class TsutiSystem
    ''' <summary>
    ''' CheckSyoshiki writes the format name and 学期制 into this one shared instance.
    ''' </summary>
    Public Property SYSTEM As New TsutiSystemInfo
End Class

''' <summary>
''' Both values keep their defaults (0 and empty) until CheckSyoshiki runs.
''' </summary>
Public Class TsutiSystemInfo
    ''' <summary>学期制</summary>
    Public Property Gakisei As Integer = 0
    ''' <summary>書式名</summary>
    Public Property SyoshikiMei As String = String.Empty
End Class
