Namespace Global.ComTeacher

    ''' <summary>
    ''' 週案の教科書の単元に付けた分類項目（D_KYOKASHO_BUNRUI_KOMOKU の1行）。
    ''' </summary>
    Public Class TC_KYOKASHO_BUNRUI_KOMOKU
        ''' <summary>
        ''' This class has no 列 or キー array and no save method, so it only carries values for the
        ''' code that reads and writes this table.
        ''' </summary>
        Public Property TeacherId As String = String.Empty
        Public Property Nendo As Integer = ComShare.GL.clsGlobal.G_Nendo
        Public Property Nen As Integer = -1
        Public Property ClassId As String = String.Empty
        Public Property SubjectSeqNo As Integer = -1
        Public Property KyoukashoTangenCd As String = String.Empty
        ''' <summary>
        ''' BunkatuNo starts at 0, while the other key-like fields start at -1 or empty.
        ''' </summary>
        Public Property BunkatuNo As Integer = 0
        Public Property BunruiId As Integer = -1
    End Class

End Namespace
