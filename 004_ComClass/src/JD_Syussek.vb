''' <summary>
''' JD_SYUSSEKI_Dデータクラス
''' </summary>
Public Class JD_SYUSSEKI_D

    ''' <summary>児童ID</summary>
    Public Property JidoId As String = String.Empty
    ''' <summary>学期</summary>
    Public Property Gaki As Integer = -1
    ''' <summary>月</summary>
    Public Property Month As Integer = -1
    ''' <summary>日</summary>
    Public Property Day As Integer = -1
    ''' <summary>授業日数</summary>
    Public Property Jnichi As Integer = -1
    ''' <summary>停止</summary>
    Public Property Teishi As Integer = -1
    ''' <summary>忌引</summary>
    Public Property Kibiki As Integer = -1
    ''' <summary>要出席停止</summary>
    Public Property YouSyuseki As Integer = -1
    ''' <summary>病気</summary>
    Public Property Byouki As Integer = -1
    ''' <summary>事故偶発</summary>
    Public Property Jiko As Integer = -1
    ''' <summary>出席しなければならない日数</summary>
    Public Property Syuseki As Integer = -1
    ''' <summary>欠課遅刻</summary>
    Public Property Chikoku As Integer = -1
    ''' <summary>早退</summary>
    Public Property Soutai As Integer = -1
    ''' <summary>転入前出席日数</summary>
    Public Property TenNyuSyu As Integer = -1
    ''' <summary>出席記号</summary>
    Public Property SyusekiKigo As String = String.Empty
    ''' <summary>停止記号</summary>
    Public Property TeishiKigo As String = String.Empty
    ''' <summary>忌引記号</summary>
    Public Property KibikiKigo As String = String.Empty
    ''' <summary>病気記号</summary>
    Public Property ByoukiKigo As String = String.Empty
    ''' <summary>事故記号</summary>
    Public Property JikoKigo As String = String.Empty
    ''' <summary>遅刻記号</summary>
    Public Property ChikokuKigo As String = String.Empty
    ''' <summary>早退記号</summary>
    Public Property SoutaiKigo As String = String.Empty
    ''' <summary>ボーダー値</summary>
    Public Property BoValue As String = String.Empty
    ''' <summary>削除フラグ</summary>
    Public Property DelFlg As Integer = -1
    ''' <summary>データを１件でも更新したらフラグON</summary>
    Public Property UpdFlg As Integer = -1

End Class

''' <summary>
''' JD_SYUSSEKI_Mデータクラス
''' </summary>
Public Class JD_SYUSSEKI_M

    ''' <summary>児童ID</summary>
    Public Property JidoId As String = String.Empty
    ''' <summary>学期</summary>
    Public Property Gaki As Integer = -1
    ''' <summary>月</summary>
    Public Property Month As Integer = -1
    ''' <summary>授業日数</summary>
    Public Property Jnichi As Integer = -1
    ''' <summary>停止</summary>
    Public Property Teishi As Integer = -1
    ''' <summary>忌引</summary>
    Public Property Kibiki As Integer = -1
    ''' <summary>要出席停止</summary>
    Public Property YouSyuseki As Integer = -1
    ''' <summary>病気</summary>
    Public Property Byouki As Integer = -1
    ''' <summary>事故偶発</summary>
    Public Property Jiko As Integer = -1
    ''' <summary>出席しなければならない日数</summary>
    Public Property Syuseki As Integer = -1
    ''' <summary>欠課遅刻</summary>
    Public Property Chikoku As Integer = -1
    ''' <summary>早退</summary>
    Public Property Soutai As Integer = -1

End Class

''' <summary>
''' JD_SYUSSEKI_Sデータクラス
''' </summary>
Public Class JD_SYUSSEKI_S

    ''' <summary>児童ID</summary>
    Public Property JidoId As String = String.Empty
    ''' <summary>学期</summary>
    Public Property Gaki As Integer = -1
    ''' <summary>授業日数</summary>
    Public Property Jnichi As Integer = -1
    ''' <summary>停止</summary>
    Public Property Teishi As Integer = -1
    ''' <summary>忌引</summary>
    Public Property Kibiki As Integer = -1
    ''' <summary>要出席停止</summary>
    Public Property YouSyuseki As Integer = -1
    ''' <summary>病気</summary>
    Public Property Byouki As Integer = -1
    ''' <summary>事故偶発</summary>
    Public Property Jiko As Integer = -1
    ''' <summary>出席しなければならない日数</summary>
    Public Property Syuseki As Integer = -1
    ''' <summary>欠課遅刻</summary>
    Public Property Chikoku As Integer = -1
    ''' <summary>早退</summary>
    Public Property Soutai As Integer = -1

    '------------------------------------------------------------------------------
    ' JD_SYUSSEKI_Sの１レコードを加算用に足します
    '------------------------------------------------------------------------------
    Public Sub Addionnal(DAT As JD_SYUSSEKI_S)
        ' A missing record leaves the running total unchanged, so callers can pass terms that have
        ' no data.
        If (DAT Is Nothing) Then
            Exit Sub
        Else
            ' Only Jnichi decides whether to add. If both sides have no lesson days (-1), the
            ' whole record is skipped, even when its other counts hold values.
            If (Jnichi <> -1 OrElse DAT.Jnichi <> -1) = False Then
                Exit Sub
            Else

                ' The sums are kept in this instance, so it serves as the running total across
                ' terms. JidoId and Gaki are not changed, so the total keeps its own pupil and
                ' term.
                Jnichi = AddValue(Jnichi, DAT.Jnichi)
                Teishi = AddValue(Teishi, DAT.Teishi)
                Kibiki = AddValue(Kibiki, DAT.Kibiki)
                Byouki = AddValue(Byouki, DAT.Byouki)
                Jiko = AddValue(Jiko, DAT.Jiko)
                Chikoku = AddValue(Chikoku, DAT.Chikoku)
                Soutai = AddValue(Soutai, DAT.Soutai)
                YouSyuseki = AddValue(YouSyuseki, DAT.YouSyuseki)
                Syuseki = AddValue(Syuseki, DAT.Syuseki)
            End If
        End If
    End Sub

    '------------------------------------------------------------------------------
    ' 値を足す
    '------------------------------------------------------------------------------
    Public Function AddValue(intValue1 As Integer, intValue2 As Integer) As Integer
        ' -1 means "no value", so it never enters a sum. Examples: AddValue(-1, 5) = 5,
        ' AddValue(3, -1) = 3, AddValue(3, 5) = 8. If both are -1, the result stays -1, so a total
        ' with no data is not turned into 0 or -2.
        If intValue1 = -1 Then
            Return intValue2
        End If
        If intValue2 = -1 Then
            Return intValue1
        End If
        ' Only -1 is treated as empty. Any other negative number is added as it is.
        Return intValue1 + intValue2
    End Function


End Class
