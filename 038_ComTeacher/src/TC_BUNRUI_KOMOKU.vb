Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生が付けた年間指導計画の分類項目の名前（M_BUNRUI_KOMOKU の1行）。
    ''' </summary>
    Public Class TC_BUNRUI_KOMOKU
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '分類ID（D_KYOKASHO_BUNRUI_KOMOKU.BunruiId が指す）
        Public Property ID As Integer = -1
        '名前
        Public Property NAME As String = String.Empty
    End Class

End Namespace
