''' <summary>
''' Excel のプロセス管理。帳票作成の前後でプロセス ID を取り、その間に起動した Excel だけを終了させる。
''' </summary>
Public Class clsExcel

    ' *************************************************
    ' 機能―　起動中の Excel のプロセス ID 一覧を取得する
    ' 戻値－　プロセス ID（Integer）の ArrayList
    ' *************************************************
    Public Shared Function GetProcessIdList() As ArrayList
        Dim lst As New ArrayList
        For Each p As Process In Process.GetProcessesByName("EXCEL")
            lst.Add(p.Id)
        Next
        Return lst
    End Function

    ' *************************************************
    ' 機能―　処理前にはなく処理後にある Excel のプロセスを終了する
    ' 引数　－　処理前と処理後のプロセス ID 一覧（GetProcessIdList の結果）
    ' *************************************************
    Public Shared Sub EndProcess(ByVal prmBefore As ArrayList, ByVal prmAfter As ArrayList)
        For Each id As Integer In prmAfter
            If prmBefore.Contains(id) Then Continue For
            Try
                Process.GetProcessById(id).Kill()
            Catch ex As ArgumentException
                ' 既に終了している
            End Try
        Next
    End Sub

End Class
