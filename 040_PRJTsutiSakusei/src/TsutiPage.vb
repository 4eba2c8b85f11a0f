''' <summary>
''' 通知表のページの書式（学年１つ分）
''' </summary>
Public Class TsutiPage
    ''' <summary>表紙</summary>
    Public Property HYOSHI As New TsutiHyoshi
    ''' <summary>学習のようす</summary>
    Public Property GAKUSYU As New TsutiGakusyu
    ''' <summary>生活のようす</summary>
    Public Property SEIKATSU As New TsutiSeikatsu
    ''' <summary>修了証</summary>
    Public Property SYURYOSYO As New TsutiSyuryosyo
End Class

''' <summary>
''' 表紙のページ
''' </summary>
Public Class TsutiHyoshi
    ''' <summary>欄の作り</summary>
    Public Property Report As EnumReport = EnumReport.学期別
End Class

''' <summary>
''' 修了証のページ
''' </summary>
Public Class TsutiSyuryosyo
    ''' <summary>欄の作り</summary>
    Public Property Report As EnumReport = EnumReport.学期別
End Class

''' <summary>
''' 学習のようすのページ
''' </summary>
Public Class TsutiGakusyu
    ''' <summary>欄の作り</summary>
    Public Property Report As EnumReport = EnumReport.学期別
    ''' <summary>学期ごとの列数（添字は学期）</summary>
    Public Property GakusyuRetsuSu As Integer() = {1, 1, 1, 1}
    ''' <summary>学期ごとの評価の段階（列数が１でないとき。添字は学期）</summary>
    Public Property GakusyuRetsuSuSave As Integer() = {3, 3, 3, 3}
    ''' <summary>学習のようすの欄</summary>
    Public Property GakusyuYosu As New TsutiGakusyuYosu
    ''' <summary>教科別所見の欄</summary>
    Public Property TokuGakuYosu As New TsutiTokuGakuYosu
    ''' <summary>学習所見の欄</summary>
    Public Property GakusyuSyoken As New TsutiGakusyuSyoken
End Class

''' <summary>
''' 学習のようすの欄
''' </summary>
Public Class TsutiGakusyuYosu
    ''' <summary>
    ''' CreatePage sets HyoteiDankai in this header to 3 from grade 3 up. IsHyoteiEnabled reads it
    ''' to decide whether the 評定 column appears.
    ''' </summary>
    Public Property HeaderKihon As New TsutiGakusyuHeaderKihon
    ''' <summary>学期ごとの設定（添字は学期）</summary>
    Public Property DetailGakki As TsutiGakusyuDetailGaki() = {New TsutiGakusyuDetailGaki, New TsutiGakusyuDetailGaki, New TsutiGakusyuDetailGaki, New TsutiGakusyuDetailGaki}
End Class

''' <summary>
''' Settings shared by every term of the 学習のようす field. A HyoteiDankai of 0 means there is no 評定
''' column; any value above 0 turns it on.
''' </summary>
Public Class TsutiGakusyuHeaderKihon
    ''' <summary>欄の見出し</summary>
    Public Property Title As String = "【学習のようす】"
    ''' <summary>観点の見出し</summary>
    Public Property Kanten As String = "観点"
    ''' <summary>要素の見出し</summary>
    Public Property Komoku As String = "学習の要素"
    ''' <summary>評定の段階（0:評定なし）</summary>
    Public Property HyoteiDankai As Integer = 0
    ''' <summary>年間の評価を出す</summary>
    Public Property NenkanHyokaFlg As Boolean = False
End Class

''' <summary>
''' Each term gets its own instance, and the initializers run per instance, so each term's symbol
''' and text arrays can be changed without affecting other terms. Index 0 is empty, so an evaluation
''' value indexes the arrays directly; for example, 3 gives "A" and "十分満足".
''' </summary>
Public Class TsutiGakusyuDetailGaki
    ''' <summary>評価の段階</summary>
    Public Property Dankai As Integer = 3
    ''' <summary>評価の記号（添字 1～5。1:C 2:B 3:A、4・5 は２列のときの記号）</summary>
    Public Property HyokaKigo As String() = {String.Empty, "C", "B", "A", "△", "○"}
    ''' <summary>評価の文章（添字は HyokaKigo と同じ）</summary>
    Public Property HyokaText As String() = {String.Empty, "努力を要する", "おおむね満足", "十分満足", "もう少し", "よくできる"}
    ''' <summary>２列目の種類</summary>
    Public Property Retsu2Type As Enum2RetsuType = Enum2RetsuType.None
End Class

''' <summary>
''' 教科別所見の欄
''' </summary>
Public Class TsutiTokuGakuYosu
    ''' <summary>
    ''' Heading settings for the per-subject remarks field.
    ''' </summary>
    Public Property HeaderKihon As New TsutiTokuGakuHeaderKihon
    ''' <summary>
    ''' Holds only the guideline length for each subject's remark.
    ''' </summary>
    Public Property DetailKihon As New TsutiTokuGakuDetailKihon
End Class

''' <summary>
''' With KobetsuOption False, remarks are not written separately per subject.
''' </summary>
Public Class TsutiTokuGakuHeaderKihon
    ''' <summary>欄の見出し</summary>
    Public Property Title As String = "【教科の所見】"
    ''' <summary>所見を教科ごとに書く</summary>
    Public Property KobetsuOption As Boolean = False
End Class

''' <summary>
''' HyokaMojisu is a guideline count of 100 characters; nothing here cuts text to that length.
''' </summary>
Public Class TsutiTokuGakuDetailKihon
    ''' <summary>評価の文字数の目安</summary>
    Public Property HyokaMojisu As Integer = 100
End Class

''' <summary>
''' 学習所見の欄
''' </summary>
Public Class TsutiGakusyuSyoken
    ''' <summary>欄の見出し</summary>
    Public Property TitleGak As String = "【学習の所見】"
    ''' <summary>文字数の目安</summary>
    Public Property MojiSu As Integer = 150
End Class

''' <summary>
''' 生活のようすのページ
''' </summary>
Public Class TsutiSeikatsu
    ''' <summary>欄の作り</summary>
    Public Property Report As EnumReport = EnumReport.学期別
    ''' <summary>学期ごとの列数（添字は学期。9 は年間）</summary>
    Public Property SeikatsuRetsuSu As Integer() = Enumerable.Repeat(1, 10).ToArray()
    ''' <summary>生活のようすの欄</summary>
    Public Property SeikatsuYosu As New TsutiSeikatsuYosu
    ''' <summary>特別活動の欄（Detail 0～3 は活動、4 は活動のようす）</summary>
    Public Property Tokkatsu As New TsutiRan("【特別活動の記録】",
                                              New TsutiRanDetail("学級活動", "学級活動", 20),
                                              New TsutiRanDetail("児童会活動", "児童会活動", 20),
                                              New TsutiRanDetail("クラブ活動", "クラブ活動", 20),
                                              New TsutiRanDetail("学校行事", "学校行事", 20),
                                              New TsutiRanDetail("活動のようす", "活動のようす", 100))
    ''' <summary>出欠の欄</summary>
    Public Property Syukketsu As New TsutiSyukketsu
    ''' <summary>総合的な学習の時間の欄（Detail 0:学習活動 1:観点 2:評価）</summary>
    Public Property SogoGakusyu As New TsutiRan("【総合的な学習の時間】",
                                                 New TsutiRanDetail("学習活動", "学習活動", 60),
                                                 New TsutiRanDetail("観点", "観点", 60),
                                                 New TsutiRanDetail("評価", "評価", 150))
    ''' <summary>外国語活動の欄（Detail 0:活動 1:観点 2:評価 3:所見）</summary>
    Public Property Gaikokugo As New TsutiGaikokugo
    ''' <summary>総合所見の欄</summary>
    Public Property SogoSyoken As New TsutiRan("【総合所見】", 200)
    ''' <summary>交流級の所見の欄</summary>
    Public Property KoryuSyoken As New TsutiRan("【交流学級の所見】", 150)
    ''' <summary>道徳の欄</summary>
    Public Property Dotoku As New TsutiRan("【特別の教科 道徳】", 150)
    ''' <summary>読書の欄</summary>
    Public Property DokusyoSatsusu As New TsutiRan("【読書の記録】", 0)
End Class

''' <summary>
''' 生活のようすの欄
''' </summary>
Public Class TsutiSeikatsuYosu
    ''' <summary>
    ''' Heading of the 生活のようす field; the per-term settings follow in DetailGakki.
    ''' </summary>
    Public Property HeaderKihon As New TsutiSeikatsuHeaderKihon
    ''' <summary>学期ごとの設定（添字は学期。9 は年間）</summary>
    Public Property DetailGakki As TsutiSeikatuDetailGaki() = Enumerable.Range(0, 10).Select(Function(i) New TsutiSeikatuDetailGaki).ToArray()
End Class

''' <summary>
''' Only the field title lives here. The symbols and legend are per term, in TsutiSeikatuDetailGaki.
''' </summary>
Public Class TsutiSeikatsuHeaderKihon
    ''' <summary>欄の見出し</summary>
    Public Property Title As String = "【生活のようす】"
End Class

''' <summary>
''' 生活のようすの学期の設定
''' </summary>
Public Class TsutiSeikatuDetailGaki
    ''' <summary>評価の記号（添字 1～3。1:C 2:B 3:A）</summary>
    Public Property HyokaKigo As String() = {String.Empty, "△", "○", "◎"}
    ''' <summary>評価の文章（添字は HyokaKigo と同じ）</summary>
    Public Property HyokaText As String() = {String.Empty, "もう少し", "できる", "よくできる"}
    ''' <summary>２列目の種類</summary>
    Public Property Retsu2Type As Enum2RetsuType = Enum2RetsuType.None
    ''' <summary>評価の説明を出す</summary>
    Public Property HyokaSetsumeiUmu As Boolean = True
    ''' <summary>評価の説明</summary>
    Public Property HyokaSetsumei As String = "◎よくできる　○できる　△もう少し"
End Class

''' <summary>
''' 見出しと文字数の目安を持つ欄
''' </summary>
Public Class TsutiRan
    ''' <summary>欄の見出し</summary>
    Public Property Title As String = String.Empty
    ''' <summary>文字数の目安</summary>
    Public Property MojiSu As Integer = 0
    ''' <summary>欄の中の項目</summary>
    Public Property Detail As New List(Of TsutiRanDetail)

    ''' <summary>
    ''' Leaves Title empty, MojiSu at 0 and Detail as an empty list.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Used for single-text fields such as 総合所見 (200) or 道徳 (150). These fields have no details, so
    ''' the guideline sits on the field itself.
    ''' </summary>
    Public Sub New(ByVal prmTitle As String, ByVal prmMojiSu As Integer)
        Title = prmTitle
        MojiSu = prmMojiSu
    End Sub

    ''' <summary>
    ''' Details are added in argument order, so Detail(0) is the first one passed. The index
    ''' meanings noted on the TsutiSeikatsu fields depend on that order. MojiSu stays 0 here; each
    ''' detail carries its own count.
    ''' </summary>
    Public Sub New(ByVal prmTitle As String, ByVal ParamArray prmDetail As TsutiRanDetail())
        Title = prmTitle
        Detail.AddRange(prmDetail)
    End Sub
End Class

''' <summary>
''' 欄の中の項目
''' </summary>
Public Class TsutiRanDetail
    ''' <summary>項目の見出し</summary>
    Public Property Title As String = String.Empty
    ''' <summary>項目の種類（データの列）</summary>
    Public Property Field As String = String.Empty
    ''' <summary>文字数の目安</summary>
    Public Property MojiSu As Integer = 0

    ''' <summary>
    ''' Both Title and Field stay empty and MojiSu stays 0.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Field names the data column the item's value comes from, so it can differ from the displayed
    ''' Title, as in TsutiGaikokugo.
    ''' </summary>
    Public Sub New(ByVal prmTitle As String, ByVal prmField As String, ByVal prmMojiSu As Integer)
        Title = prmTitle
        Field = prmField
        MojiSu = prmMojiSu
    End Sub
End Class

''' <summary>
''' 外国語活動の欄
''' </summary>
Public Class TsutiGaikokugo
    Inherits TsutiRan

    ''' <summary>観点の種類</summary>
    Public Property KantenType As EnumKantenType = EnumKantenType.小５小６英語

    ''' <summary>
    ''' The four details are fixed in this order, so Detail(0) to Detail(3) are always 活動, 観点, 評価
    ''' and 所見.
    ''' </summary>
    Public Sub New()
        ' Field values such as "LKanten" are column names and are kept as they stand; the titles
        ' are what is shown.
        MyBase.New("【外国語活動】",
                   New TsutiRanDetail("活動", "Language", 60),
                   New TsutiRanDetail("観点", "LKanten", 60),
                   New TsutiRanDetail("評価", "LHyouka", 100),
                   New TsutiRanDetail("所見", "LSyoken", 150))
    End Sub
End Class

''' <summary>
''' 出欠の欄
''' </summary>
Public Class TsutiSyukketsu
    ''' <summary>欄の見出し</summary>
    Public Property Title As String = "【出欠の記録】"
    ''' <summary>備考の見出し</summary>
    Public Property BikoTitle As String = "【出欠の備考】"
    ''' <summary>集計の単位</summary>
    Public Property SyukeiType As EnumSyukeiType = EnumSyukeiType.Gakibetsu
End Class

''' <summary>
''' 予備項目の書式（学年１つ分）
''' </summary>
Public Class TsutiYobi
    ''' <summary>学期ごとの予備項目（添字は学期）</summary>
    Public Property Gakki As TsutiYobiGakki() = {New TsutiYobiGakki, New TsutiYobiGakki, New TsutiYobiGakki, New TsutiYobiGakki}
End Class

''' <summary>
''' Holds 21 entries so that items 1 to 20 can be indexed by their own number. Entry 0 is built with
''' prmNo 0, so it has an empty name and a guideline of 0.
''' </summary>
Public Class TsutiYobiGakki
    ''' <summary>予備項目（添字 1～20。1～10 は記号、11～20 は文章）</summary>
    Public Property YobiDetail As TsutiYobiDetail() = Enumerable.Range(0, 21).Select(Function(i) New TsutiYobiDetail(i)).ToArray()
End Class

''' <summary>
''' One spare item, with its label and guideline length.
''' </summary>
Public Class TsutiYobiDetail
    ''' <summary>項目名</summary>
    Public Property Komoku As String = String.Empty
    ''' <summary>文字数の目安</summary>
    Public Property MojiSu As Integer = 0

    ''' <summary>
    ''' Leaves Komoku empty and MojiSu at 0.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Worked cases: prmNo 3 gives "予備項目3" with MojiSu 0 (a symbol item). prmNo 12 gives "予備項目12"
    ''' with MojiSu 100 (a text item). A value of 0 or below keeps both defaults.
    ''' </summary>
    Public Sub New(ByVal prmNo As Integer)
        If prmNo > 0 Then Komoku = "予備項目" & prmNo.ToString
        If prmNo > 10 Then MojiSu = 100
    End Sub
End Class
