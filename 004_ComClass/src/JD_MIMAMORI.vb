''' <summary>
''' Holds one record: teacher and child identities, a comment, and a posting date and time split
''' into separate integer parts, plus a flag string. The date parts feed the display strings through
''' GetWeekDay. TagFlag is read position by position in GetTagOnOff and written back by UpdateTags,
''' which runs an UPDATE keyed on TokoNo through the supplied DB object.
''' </summary>
Public Class JD_MIMAMORI
    Property TeacherId As String = String.Empty    'ログインで確定しそこから取得する（先生）
    Property JidoId As String = String.Empty 'ログインで確定しそこから取得する（保護者）
    Property Comment As String = String.Empty
    Property TokoNen As Integer = -1
    ''' <summary>
    ''' -1 marks an unset date or time part; the date parts must hold a valid date before any
    ''' display string is read, because GetWeekDay builds a DateTime from them.
    ''' </summary>
    Property TokoTuki As Integer = -1
    Property TokoHi As Integer = -1
    Property TokoJi As Integer = -1
    Property TokoHun As Integer = -1
    Property RenNo As Integer = -1
    Property TokoNo As String = String.Empty
    Property TeacherNm As String = String.Empty
    Property Icon As String = String.Empty
    Property JidoNm As String = String.Empty
    Property Nen As Integer = -1
    Property Kumi As String = String.Empty
    Property ImagePath As String = String.Empty
    ''' <summary>
    ''' One character per auto-reply number, where "1" means that reply is on.
    ''' </summary>
    Property TagFlag As String = String.Empty
    ''' <summary>
    '''登校日一致時判定
    ''' </summary>
    ''' <param name="prmContents"></param>
    ''' <returns></returns>
    Public Function IsSameTokobi(ByVal prmContents As JD_MIMAMORI) As Boolean
        ' Only the calendar day is compared, so hour and minute may differ; prmContents must not
        ' be Nothing.
        If (TokoNen <> prmContents.TokoNen OrElse _
            TokoTuki <> prmContents.TokoTuki OrElse _
            TokoHi <> prmContents.TokoHi) Then Return False
        Return True
    End Function
    ''' <summary>
    ''' 登校日文字列（表示用）
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property TokobiString1 As String
        Get
            ' PadLeft(2) pads with spaces, so month 3, day 5 gives " 3月 5日" followed by the
            ' weekday.
            Return TokoTuki.ToString().PadLeft(2) & "月" & _
                TokoHi.ToString().PadLeft(2) & "日" & _
                GetWeekDay()
        End Get
    End Property
    ''' <summary>
    ''' あたかも送信されたような文書
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property TokobiString2 As String
        Get
            Return TokoNen.ToString() & "年" & _
                TokoTuki.ToString().PadLeft(2) & "月" & _
                TokoHi.ToString().PadLeft(2) & "日" & _
                GetWeekDay() & _
                TokoJi.ToString().PadLeft(2, "0"c) & ":" & _
                TokoHun.ToString().PadLeft(2, "0"c) & " " & _
                "送信"
        End Get
    End Property
    ''' <summary>
    ''' 曜日を取得
    ''' </summary>
    ''' <returns></returns>
    Private Function GetWeekDay() As String
        Dim dtmDate As New DateTime(TokoNen, TokoTuki, TokoHi)
        Dim strWeekDay As String
        strWeekDay = String.Empty
        Select Case dtmDate.DayOfWeek
            Case DayOfWeek.Monday : strWeekDay = "月"
            Case DayOfWeek.Tuesday : strWeekDay = "火"
            Case DayOfWeek.Wednesday : strWeekDay = "水"
            Case DayOfWeek.Thursday : strWeekDay = "木"
            Case DayOfWeek.Friday : strWeekDay = "金"
            Case DayOfWeek.Saturday : strWeekDay = "土"
            ' Sunday is the only value left at this point.
            Case Else : strWeekDay = "日"
        End Select
        Return "（" & strWeekDay & "）"
    End Function
    ''' <summary>
    ''' TagFlagから自動返信の利用を返す
    ''' </summary>
    ''' <param name="intRenNo">自動返信メッセージ連番</param>
    ''' <returns></returns>
    Public Function GetTagOnOff(ByVal intRenNo As Integer) As Boolean
        Dim blnOnOff As Boolean = False
        ' intRenNo is 1-based and must be at least 1. With TagFlag "101", number 2 reads "0" and
        ' gives False, and number 4 is past the length and also gives False.
        If TagFlag.Length >= intRenNo Then
            If TagFlag.Substring(intRenNo - 1, 1) = "1" Then blnOnOff = True
        End If
        Return blnOnOff
    End Function
    ''' <summary>
    ''' DBに自動返信の利用情報を更新
    ''' </summary>
    ''' <param name="prmDB">DBオブジェクト</param>
    Public Sub UpdateTags(ByVal prmDB As ComLib.DB.clsDB)
        Dim sbd As New Text.StringBuilder
        With sbd
            .AppendLine(" UPDATE D_MIMAMORI")
            .AppendLine(" SET")
            ' Doubling each single quote keeps the value inside the SQL string literal.
            .AppendLine("     TagFlag = '" & TagFlag.Replace("'", "''") & "'")
            .AppendLine(" WHERE")
            ' This always-true condition lets every real filter start with AND.
            .AppendLine("     0 = 0")
            .AppendLine(" AND")
            ' A TokoNo that is not numeric becomes "TokoNo = NULL", which matches no row under
            ' standard SQL null comparison.
            .AppendLine("     TokoNo = " & If(IsNumeric(TokoNo), TokoNo.ToString(), "NULL"))
        End With
        prmDB.Execute(sbd.ToString(), False)
    End Sub
End Class
