Namespace Global.ComTeacher

    ''' <summary>
    ''' 週案の教科書の単元に付けた道徳の内容項目（D_KYOKASHO_DOTOKU_NAIYO_KOMOKU の1行）。
    ''' </summary>
    Public Class TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU
        ''' <summary>
        ''' This class has no column list or save method, and its fields match
        ''' TC_KYOKASHO_BUNRUI_KOMOKU except for the last one.
        ''' </summary>
        Public Property TeacherId As String = String.Empty
        Public Property Nendo As Integer = ComShare.GL.clsGlobal.G_Nendo
        Public Property Nen As Integer = -1
        Public Property ClassId As String = String.Empty
        Public Property SubjectSeqNo As Integer = -1
        Public Property KyoukashoTangenCd As String = String.Empty
        Public Property BunkatuNo As Integer = 0
        ''' <summary>
        ''' DotokuId replaces BunruiId, and -1 means no content item has been chosen.
        ''' </summary>
        Public Property DotokuId As Integer = -1
    End Class

End Namespace
