''' <summary>
''' 通知表の定義
''' </summary>
Public Module mdlDefine

    ''' <summary>
    ''' 通知表の欄の作り（学期ごとの欄か、年間で１つの欄か）
    ''' </summary>
    Public Enum EnumReport
        学期毎 = 0
        年間 = 1
    End Enum

End Module
