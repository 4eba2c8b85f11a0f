''' <summary>
''' 新テンキー
''' </summary>
''' <remarks>得点入力（F_Tokuten）がこの名前で持つテンキー。テンキーそのものは ComTenkey。</remarks>
Public Class ComTenkeySin
    Inherits ComTenkey

End Class
