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
        '処理後の一覧が無い（Excel を起動する前に止まった）ときは終了させるものも無い
        If prmAfter Is Nothing Then Return
        For Each id As Integer In prmAfter
            If prmBefore.Contains(id) Then Continue For
            Try
                Process.GetProcessById(id).Kill()
            Catch ex As ArgumentException
                ' 既に終了している
            End Try
        Next
    End Sub

    ' *************************************************
    ' 機能―　Excel のオブジェクトを解放する（COM のオブジェクトだけ。Excel の代わりに動く普通の
    ' 　　　　オブジェクトは Marshal.ReleaseComObject が受け付けないので、解放するものが無い）
    ' 引数　－　解放するオブジェクト
    ' 戻値－　残りの参照の数（COM でなければ 0）
    ' *************************************************
    Public Shared Function ReleaseComObject(ByVal prmObject As Object) As Integer
        If Not Runtime.InteropServices.Marshal.IsComObject(prmObject) Then Return 0
        Return Runtime.InteropServices.Marshal.ReleaseComObject(prmObject)
    End Function

End Class
