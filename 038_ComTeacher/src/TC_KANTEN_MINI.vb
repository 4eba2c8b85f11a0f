Namespace Global.ComTeacher

    ''' <summary>
    ''' ミニテストの単元の観点と配点（M_KANTEN_MINI の1行）。表の KantenCd は親観点、RyoikiCd は子観点。
    ''' 見つからないときの行は PKantenCd が -1。
    ''' </summary>
    Public Class TC_KANTEN_MINI
        '先生ID
        Public Property TeacherId As String = String.Empty
        'ミニテスト区分
        Public Property MiniKbn As Integer = -1
        '単元コード
        Public Property TangenCd As String = String.Empty
        '導入順
        Public Property Nyujun As Integer = -1
        '親観点・子観点
        Public Property PKantenCd As Integer = -1
        ''' <summary>
        ''' A PKantenCd of -1 marks the not-found row, so callers should check PKantenCd rather than
        ''' KantenCd.
        ''' </summary>
        Public Property CKantenCd As Integer = -1
        '配点
        Public Property Haiten As Integer = 0

        ''' <summary>
        ''' 観点コード（親観点と子観点をまとめたもの）
        ''' </summary>
        Public Property KantenCd As Integer
            Get
                ' The combined code is rebuilt from the two parts on every read, the same way as
                ' in TC_KANTEN.
                Return ComShare.clsUtil.GetKanten(PKantenCd, CKantenCd)
            End Get
            Set(ByVal Value As Integer)
                ' The setter splits the value into the parent part and the child part.
                PKantenCd = ComShare.clsUtil.GetPKanten(Value)
                ' The child part is set from the same value, so both parts always come from one
                ' code.
                CKantenCd = ComShare.clsUtil.GetCKanten(Value)
            End Set
        End Property
    End Class

End Namespace
