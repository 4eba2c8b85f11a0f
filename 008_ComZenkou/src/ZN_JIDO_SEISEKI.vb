''' <summary>
''' Holds one pupil's score for a subject and term. The viewpoint code is kept as two stored parts,
''' PKantenCd and CKantenCd, and is exposed as a single value through KantenCd.
''' </summary>
Public Class ZN_JIDO_SEISEKI

    '年度
    Public Property Nendo As Integer = -1
    '年
    Public Property Nen As Integer = -1
    '組
    Public Property Kumi As String = String.Empty
    '名簿番号
    Public Property MeiboNo As Integer = -1
    '学期
    Public Property Gaki As Integer = -1
    '科目コード
    Public Property SubjectCd As Integer = -1
    '観点１コード（前期）
    Public Property PKantenCd As Integer = -1
    '観点１コード（後期）
    Public Property CKantenCd As Integer = -1

    Private _KantenCd As Integer = -1
    '観点コード
    Public Property KantenCd() As Integer
        Get
            ' The value is not stored; it is computed on each read by ComShare.clsUtil.GetKanten
            ' from the two part codes.
            Return ComShare.clsUtil.GetKanten(Me.PKantenCd, Me.CKantenCd)
        End Get
        Set(value As Integer)
            ' Only when the new value differs from the combined one are both parts overwritten,
            ' with the value split by GetPKanten and GetCKanten.
            If value <> ComShare.clsUtil.GetKanten(Me.PKantenCd, Me.CKantenCd) Then Me.PKantenCd = ComShare.clsUtil.GetPKanten(value) : Me.CKantenCd = ComShare.clsUtil.GetCKanten(value)
        End Set
    End Property

    '到達度
    Public Property Totatsu As Decimal = -1
    '得点
    Public Property Tokuten As Integer = -1
    '配点
    Public Property Haiten As Integer = -1

    '***************************************************************
    ' 機能： 　児童成績クラス
    ' 引数： 　なし
    ' 戻値：   なし
    ' 機能説明：　児童成績クラス
    ' 備考: 　なし
    '**************************************************************
End Class
