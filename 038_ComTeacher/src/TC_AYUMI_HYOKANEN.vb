Namespace Global.ComTeacher

    ''' <summary>
    ''' 通知表の年間の評価の換算表（M_AYUMI_HYOKANEN の1行）。学期の評価(Hyoka1〜3)の組み合わせから年間の評価(Hyoka9)を引く。
    ''' </summary>
    Public Class TC_AYUMI_HYOKANEN
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '学習・生活の区分
        Public Property GSKbn As Integer = -1
        '学期制
        Public Property Gakisei As Integer = -1
        '連番
        Public Property RenNo As Integer = -1
        '学期の評価
        Public Property Hyoka1 As String = String.Empty
        ''' <summary>
        ''' Hyoka2 is the second-term evaluation. Together with Hyoka1 and Hyoka3 it forms the
        ''' combination that picks out the yearly evaluation in Hyoka9, so a row only applies when
        ''' all three terms match.
        ''' </summary>
        Public Property Hyoka2 As String = String.Empty
        ''' <summary>
        ''' Hyoka3 is the third-term evaluation. Like the other evaluation fields, it starts as an
        ''' empty string and is listed in 列, so it is read and written with the table.
        ''' </summary>
        Public Property Hyoka3 As String = String.Empty
        '年間の評価
        Public Property Hyoka9 As String = String.Empty

        ''' <summary>M_AYUMI_HYOKANEN の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "GSKbn", "Gakisei", "RenNo", "Hyoka1", "Hyoka2", "Hyoka3", "Hyoka9"}
    End Class

End Namespace
