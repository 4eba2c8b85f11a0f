''' <summary>
''' 時間割クラス（朝）
''' </summary>
''' <remarks></remarks>
Public Class JD_JIKANWARI_ASA

    ''' <summary>教員ＩＤ</summary>
    Public Property TeacherId() As String = String.Empty
    ''' <summary>年度</summary>
    Public Property Nendo() As Integer = -1
    ''' <summary>クラスＩＤ</summary>
    Public Property ClassId() As String = String.Empty
    ''' <summary>児童ID</summary>
    Public Property JidoId() As String = String.Empty
    ''' <summary>連番（連番単位）</summary>
    Public Property RenNo() As Integer = -1
    ''' <summary>月曜１限目</summary>
    Public Property Mon1() As Integer = -1
    ''' <summary>月曜２限目</summary>
    Public Property Mon2() As Integer = -1
    ''' <summary>月曜３限目</summary>
    Public Property Mon3() As Integer = -1
    ''' <summary>火曜１限目</summary>
    Public Property Tue1() As Integer = -1
    ''' <summary>火曜２限目</summary>
    Public Property Tue2() As Integer = -1
    ''' <summary>火曜３限目</summary>
    Public Property Tue3() As Integer = -1
    ''' <summary>水曜１限目</summary>
    Public Property Wed1() As Integer = -1
    ''' <summary>水曜２限目</summary>
    Public Property Wed2() As Integer = -1
    ''' <summary>水曜３限目</summary>
    Public Property Wed3() As Integer = -1
    ''' <summary>木曜１限目</summary>
    Public Property Thurs1() As Integer = -1
    ''' <summary>木曜２限目</summary>
    Public Property Thurs2() As Integer = -1
    ''' <summary>木曜３限目</summary>
    Public Property Thurs3() As Integer = -1
    ''' <summary>金曜１限目</summary>
    Public Property Fri1() As Integer = -1
    ''' <summary>金曜２限目</summary>
    Public Property Fri2() As Integer = -1
    ''' <summary>金曜３限目</summary>
    Public Property Fri3() As Integer = -1
    ''' <summary>予備科目名</summary>
    Public Property YobiNm() As String = String.Empty
    ''' <summary>表示フラグ</summary>
    Public Property HyojiFlg() As Decimal = -1
    ''' <summary>固定フラグ</summary>
    Public Property FixFlg() As Decimal = -1
    ''' <summary>時間割範囲（From）</summary>
    Public Property RangeF() As String = String.Empty
    ''' <summary>時間割範囲（To）</summary>
    Public Property RangeT() As String = String.Empty
    ''' <summary>時間割名</summary>
    Public Property JikanwariNm() As String = String.Empty

    ''' <summary>
    ''' 時間割（朝）の科目を取得します。
    ''' </summary>
    ''' <param name="intWeekDay">1:月 2:火 3:水 4:木 5:金</param>
    ''' <param name="intIndex">1:１時限 2:２時限 3:３時限</param>
    ''' <returns>科目番号</returns>
    ''' <remarks></remarks>
    Public Function GetJikanwariAsa(ByVal intWeekDay As Integer, ByVal intIndex As Integer) As Integer
        ' Starts at -1 so any weekday or period outside the handled cases returns -1. Every period
        ' property also defaults to -1, so a caller cannot tell an unassigned slot from an
        ' out-of-range argument.
        Dim intSubjectNo As Integer = -1

        ' The integer is compared against System.DayOfWeek values, where Monday is 1 through
        ' Friday 5, matching the documented 1:月 to 5:金 codes. Sunday (0) and Saturday (6) match no
        ' case and return -1.
        Select Case intWeekDay
            ' Each weekday branch maps period 1, 2 or 3 to that day's properties. For example,
            ' intWeekDay=1 and intIndex=2 returns Mon2.
            Case DayOfWeek.Monday
                '月曜の時
                Select Case intIndex
                    ' Periods are 1-based. An index of 0, or 4 and above, leaves the result at -1
                    ' without raising an error.
                    Case 1
                        '1時限目
                        intSubjectNo = Mon1
                    Case 2
                        '2時限目
                        intSubjectNo = Mon2
                    Case 3
                        '3時限目
                        intSubjectNo = Mon3
                End Select
            ' Tuesday is DayOfWeek value 2, and the inner selection uses the same 1 to 3 period
            ' mapping as Monday.
            Case DayOfWeek.Tuesday
                '火曜の時
                Select Case intIndex
                    Case 1
                        '1時限目
                        intSubjectNo = Tue1
                    Case 2
                        '2時限目
                        intSubjectNo = Tue2
                    Case 3
                        '3時限目
                        intSubjectNo = Tue3
                End Select
            ' Wednesday is DayOfWeek value 3.
            Case DayOfWeek.Wednesday
                '水曜の時
                Select Case intIndex
                    Case 1
                        '1時限目
                        intSubjectNo = Wed1
                    Case 2
                        '2時限目
                        intSubjectNo = Wed2
                    Case 3
                        '3時限目
                        intSubjectNo = Wed3
                End Select
            ' Thursday is DayOfWeek value 4. Its properties use the Thurs prefix rather than a
            ' three-letter one.
            Case DayOfWeek.Thursday
                '木曜の時
                Select Case intIndex
                    Case 1
                        '1時限目
                        intSubjectNo = Thurs1
                    Case 2
                        '2時限目
                        intSubjectNo = Thurs2
                    Case 3
                        '3時限目
                        intSubjectNo = Thurs3
                End Select
            ' Friday, DayOfWeek value 5, is the last handled day. This morning timetable has no
            ' Saturday slots, even though JD_JIKANWARI documents weekday 6 as Saturday.
            Case DayOfWeek.Friday
                '金曜の時
                Select Case intIndex
                    Case 1
                        '1時限目
                        intSubjectNo = Fri1
                    Case 2
                        '2時限目
                        intSubjectNo = Fri2
                    Case 3
                        '3時限目
                        intSubjectNo = Fri3
                End Select
        End Select

        ' Returns the stored subject number unchanged. Nothing is looked up or validated here, so
        ' whatever was assigned to the property, including a negative value, comes back as it is.
        Return intSubjectNo

    End Function

End Class
