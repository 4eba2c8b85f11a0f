''' <summary>
''' 得点入力（単元別）の共通定義
''' </summary>
''' <remarks>F_Tokuten.vb が Imports PRJ_Tokuten.TokutenPub で読む定義。</remarks>
Public Module TokutenPub

    ''' <summary>
    ''' 採点区分（D_TOKUTEN の Syosetsu、D_TOKUTEN_SYO の TGKbn）
    ''' </summary>
    Public Enum TokutenType As Integer
        ''' <summary>自動採点（直接入力の得点）</summary>
        JidoSaiten = 0
        ''' <summary>手採点（小設問の得点）</summary>
        HandSaiten = 1
    End Enum

    ''' <summary>
    ''' 単元のステータス（TC_TANGEN.Status）
    ''' </summary>
    Public Enum 単元ステータス As Integer
        ''' <summary>得点を直接入力</summary>
        直接入力 = 0
        ''' <summary>小設問の得点から集計（Excel連携）</summary>
        Excel連携 = 1
    End Enum

    ''' <summary>
    ''' 作問区分（TC_TANGEN.JisakuFlg）
    ''' </summary>
    Public Enum 作問区分 As Integer
        ''' <summary>教材の単元</summary>
        通常 = 0
        ''' <summary>自作の単元</summary>
        自作 = 1
        ''' <summary>記述の単元</summary>
        記 = 2
    End Enum

    ''' <summary>
    ''' 親観点コード
    ''' </summary>
    Public Enum KantenCd As Integer
        ''' <summary>主体的に学習に取り組む態度</summary>
        主体的態度 = ComShare.CS.clsCst.C_態度
    End Enum

    ''' <summary>
    ''' 態度の子観点コード
    ''' </summary>
    Public Enum TaidoCd As Integer
        ''' <summary>テストの態度評価</summary>
        態度評価 = ComShare.CS.clsCst.C_粘り強さ
    End Enum

End Module
