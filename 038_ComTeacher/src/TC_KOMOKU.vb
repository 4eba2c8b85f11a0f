Namespace Global.ComTeacher

    ''' <summary>
    ''' 特別活動などの選択肢（M_KOMOKU の1行）。RenNo 番目の学級活動・児童会活動・クラブ活動・学校行事を持つ。
    ''' </summary>
    Public Class TC_KOMOKU
        '先生ID
        Public Property TeacherId As String = String.Empty
        '連番
        Public Property RenNo As Integer = -1
        '学級活動
        Public Property Gkatsu As String = String.Empty
        '児童会活動
        Public Property Jkatsu As String = String.Empty
        'クラブ活動
        Public Property Ckatsu As String = String.Empty
        '学校行事
        Public Property Gyoji As String = String.Empty

        ''' <summary>M_KOMOKU の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "RenNo", "Gkatsu", "Jkatsu", "Ckatsu", "Gyoji"}
    End Class

End Namespace
