''' <summary>
''' 通知表の定義
''' </summary>
Public Module mdlDefine

    ''' <summary>
    ''' 通知表のページ（表紙・学習のようす・生活のようす・修了証）
    ''' </summary>
    ''' <remarks>画面ごとに呼び名が違うものは、同じ値の別名にしている。</remarks>
    Public Enum EnumPage
        表紙 = 0
        学習 = 1
        生活 = 2
        修了証書 = 3

        '呼び出し側が使う別名（別名は同じ値）
        HYOSHI = 表紙
        ''' <summary>
        ''' Each alias holds the same value as its target, so EnumPage.HYOUSI = EnumPage.表紙 is True.
        ''' Select Case cannot tell them apart, and ToString on such a value may return any of the
        ''' names that share it.
        ''' </summary>
        HYOUSI = 表紙
        Hyoushi = 表紙
        通知表 = 表紙
        ヘッダー = 表紙
        Syokenn = 表紙
        P_１ = 表紙
        GAKUSYU = 学習
        Gaku = 学習
        Gakushu = 学習
        学習の記録 = 学習
        P_学習の記録 = 学習
        p学習 = 学習
        LMN学習 = 学習
        学習指導 = 学習
        Mokuhyou = 学習
        ECO = 学習
        特活成績 = 学習
        成長の記録 = 学習
        No2 = 学習
        GROUP_ID = 学習
        個表 = 学習
        TokuGaku = 学習
        Tokubetu = 学習
        P_２ = 学習
        ''' <summary>
        ''' Page_All has the value 1, the same as 学習; it does not stand for every page.
        ''' </summary>
        Page_All = 学習
        SEIKATSU = 生活
        Seikastu = 生活
        生活の記録 = 生活
        行動活動 = 生活
        SEIKATSU_ID = 生活
        P_３ = 生活
        SYURYOSYO = 修了証書
        Syuryo = 修了証書
        Syuryojo = 修了証書
        終了式 = 修了証書
        終了式所見 = 修了証書
        終了所見 = 修了証書
        P_４ = 修了証書
    End Enum

    ''' <summary>
    ''' ページの欄の作り（学期ごとに別の欄か、１年で１つの欄か）
    ''' </summary>
    ''' <remarks>１年で１つの欄のときは、１学期の書式とデータを使う。</remarks>
    Public Enum EnumReport
        学期別 = 0
        年間 = 1

        '呼び出し側が使う別名（別名は同じ値）
        zyugyo = 学期別
        学期毎 = 年間
        ''' <summary>
        ''' These aliases all equal 年間 (1). 学期毎 on the line above also equals 年間, not 学期別. Only
        ''' zyugyo maps to 学期別 (0).
        ''' </summary>
        Sigle = 年間
        未使用 = 年間
        指導 = 年間
        指導で = 年間
        _１ = 年間
        Tukinami = 年間
        学期末 = 年間
        前期 = 年間
        通信票 = 年間
        Zenki = 年間
        NORMAL = 年間
        No = 年間
        hokoku = 年間
        yotei = 年間
        全学期 = 年間
    End Enum

    ''' <summary>
    ''' 出欠の集計（学期ごと・月ごと）
    ''' </summary>
    Public Enum EnumSyukeiType
        ''' <summary>
        ''' Gakibetsu (0) is the default SyukeiType for TsutiSyukketsu, so totals are per term
        ''' unless the format changes it.
        ''' </summary>
        Gakibetsu = 0
        Tukibetsu = 1

        '呼び出し側が使う別名（別名は同じ値）
        回で = Gakibetsu
        月で = Tukibetsu
    End Enum

    ''' <summary>
    ''' 評価を２列で出すときの２列目（なし・記号・文章）
    ''' </summary>
    Public Enum Enum2RetsuType
        ''' <summary>
        ''' None (0) is the default for every per-term detail, meaning there is no second column.
        ''' </summary>
        None = 0
        Kigo = 1
        Syoken = 2
    End Enum

    ''' <summary>
    ''' 外国語の観点の種類
    ''' </summary>
    Public Enum EnumKantenType
        小 = 0
        小５英語 = 1
        小５小６英語 = 2
        小５小６英語以外の外国語 = 3
    End Enum

End Module
