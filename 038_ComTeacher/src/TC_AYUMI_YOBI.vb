Namespace Global.ComTeacher

    ''' <summary>
    ''' 通知表の予備欄の設定（M_AYUMI_YOBI の1行）。先生・学年ごとに1行。Yobi1Flg〜Yobi10Flg は予備欄 1〜10 を使うか、
    ''' YobiLong は長い予備欄（11〜20）のどれを使うか、KigoC / KigoX / KigoZ は記号。
    ''' </summary>
    Public Class TC_AYUMI_YOBI
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '予備欄を使うか
        Public Property Yobi1Flg As Integer = -1
        ''' <summary>
        ''' Yobi2Flg through Yobi10Flg are read by name through YobiFlag, which builds the property
        ''' name as a string. Renaming any of them breaks that lookup without a compile error. Each
        ''' flag starts at -1 until a row is loaded.
        ''' </summary>
        Public Property Yobi2Flg As Integer = -1
        Public Property Yobi3Flg As Integer = -1
        Public Property Yobi4Flg As Integer = -1
        Public Property Yobi5Flg As Integer = -1
        Public Property Yobi6Flg As Integer = -1
        Public Property Yobi7Flg As Integer = -1
        Public Property Yobi8Flg As Integer = -1
        Public Property Yobi9Flg As Integer = -1
        Public Property Yobi10Flg As Integer = -1
        '長い予備欄
        Public Property YobiLong As Integer = -1
        '記号
        Public Property KigoC As String = String.Empty
        ''' <summary>
        ''' KigoX is a symbol string that defaults to empty, like KigoC.
        ''' </summary>
        Public Property KigoX As String = String.Empty
        ''' <summary>
        ''' KigoZ is the third symbol string and the last column in 列.
        ''' </summary>
        Public Property KigoZ As String = String.Empty

        ''' <summary>M_AYUMI_YOBI の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "Yobi1Flg", "Yobi2Flg", "Yobi3Flg", "Yobi4Flg", "Yobi5Flg", _
                                                 "Yobi6Flg", "Yobi7Flg", "Yobi8Flg", "Yobi9Flg", "Yobi10Flg", "YobiLong", "KigoC", "KigoX", "KigoZ"}

        ''' <summary>
        ''' 予備欄 1〜10 を使うか（Yobi1Flg〜Yobi10Flg）
        ''' </summary>
        Public Function YobiFlag(ByVal prmIndex As Integer) As Integer
            ' The property name is built from the index, so prmIndex 3 gives "Yobi3Flg" and
            ' returns that property's value through late-bound CallByName. An index outside 1 to
            ' 10 names no property and fails at run time. The result is converted with CInt, so
            ' callers get -1 when the flag is unset.
            Return CInt(CallByName(Me, "Yobi" & prmIndex.ToString & "Flg", CallType.Get))
        End Function
    End Class

End Namespace
