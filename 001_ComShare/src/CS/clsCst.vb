' Defines the program-wide constants, enumerations and lookup arrays that other code reads by
' name. These cover viewpoint and subject codes, term dates, menu and button numbers, colors,
' paper sizes, Excel line and alignment values, and groups of database table names. Values are
' either Const, fixed at compile time, or fields set when the module is first used; three ReadOnly
' fields get their values by calling clsUtil.GetKanten. Many enums end with alias members that
' reuse an existing value, so several names compare equal, and Enum.ToString or GetName on such a
' value may return any of them. The bar-chart colors and table-name arrays are writable Public
' fields shared by every caller, and C_DateTime lists table and column names in alternating pairs.
Imports System.Drawing

Namespace CS
''' <summary>
''' As a Module, every member is shared and reachable unqualified wherever CS is imported, so
''' callers can write C_知技 instead of clsCst.C_知技.
''' </summary>
Public Module clsCst
    ''' <summary>タイトル</summary>
    Public Const C_Title As String = "ひまわり先生"

    ''' <summary>末年度</summary>
    Public Const C_Nendo As Integer = 2016

    ''' <summary>ﾊﾟｽﾜｰﾄﾞ</summary>
    Public Const C_Password As String = "YOUR_PASSWORD"

    ''' <summary>学期初期値</summary>
    Public Const C_GakiNen As Integer = 9
    ''' <summary>選択学期初期値</summary>
    Public Const C_GakiSel As Integer = 0
    '/*** 観点関連 ***/
    '知技
    Public Const C_知技 As Integer = 11

    '思判表
    Public Const C_思判表 As Integer = 12

    '態度
    Public Const C_態度 As Integer = 13

    '粘り強さ
    Public Const C_粘り強さ As Integer = 51
    '自己調整
    Public Const C_自己調整 As Integer = 52
    'その他
    Public Const C_その他 As Integer = 53

    '漢字
    Public Const C_漢字 As Integer = 14

    '言葉
    Public Const C_言葉 As Integer = 15

    ''' <summary>
    ''' These are ReadOnly rather than Const because their values come from a run-time call to
    ''' clsUtil.GetKanten. The three calls pass C_知技 (11) together with 11, 14 and 15, and each
    ''' result stays fixed once the module has initialized.
    ''' </summary>
    Public ReadOnly C_知技知技 As Integer = clsUtil.GetKanten(C_知技, C_知技)
    Public ReadOnly C_知技漢字 As Integer = clsUtil.GetKanten(C_知技, C_漢字)
    Public ReadOnly C_知技言葉 As Integer = clsUtil.GetKanten(C_知技, C_言葉)

    '外国語補助簿(外国語)分類表記用
    Public Const C_外国語補助簿親観点1 As Integer = 11
    ''' <summary>
    ''' Each parent/child pair repeats a viewpoint code from above: pair 1 is 11 like C_知技, pair 2
    ''' is 12 like C_思判表 and pair 3 is 13 like C_態度.
    ''' </summary>
    Public Const C_外国語補助簿子観点1 As Integer = 11
    Public Const C_外国語補助簿親観点2 As Integer = 12
    Public Const C_外国語補助簿子観点2 As Integer = 12
    Public Const C_外国語補助簿親観点3 As Integer = 13
    Public Const C_外国語補助簿子観点3 As Integer = 13
    ''' <summary>
    ''' 14 equals 教科コード.外国語, and it is also the number C_漢字 uses, so a bare 14 only has meaning
    ''' together with the field it came from.
    ''' </summary>
    Public Const C_外国語補助簿教科 As Integer = 14

    '書写
    Public Const C_書写教科 As Integer = 13

    '道徳
    Public Const C_道徳教科 As Integer = 11

    '総合
    Public Const C_総合教科 As Integer = 17

    ''' <summary>
    ''' 15 is the value 教科コード gives 特別活動 and 特活, and it is also the number of C_言葉.
    ''' </summary>
    Public Const C_学級活動 As Integer = 15

    Public Const C_その他教科 As Integer = 99

    ''' <summary>
    ''' Holds 5, while the zero-based 学年コード enum gives 五年生 the value 4, so the two cannot be
    ''' compared without adjusting by one.
    ''' </summary>
    Public Const C_外国語テスト学年 As Integer = 5


    ''' <summary>単元評価観点</summary>
    Public Const C_単元評価観点 As Integer = 61
    ''' <summary>
    ''' The text ZENKO is also the suffix on every table name in C_Tables_Syuuan_Zenko except
    ''' M_SYUUAN_OPEN.
    ''' </summary>
    Public Const C_全校週案先生ID As String = "ZENKO"


    ''' <summary>外国語活動準拠単元</summary>
    Public Const C_準拠外国語活動 As String = "99"

    ''' <summary>専科準拠単元</summary>
    Public Const C_準拠専科 As String = "SN"

    ''' <summary>専科実施確認文字</summary>
    Public Const C_専科実施 As String = "「専科で実施」"


    '----------------------------------------------------------------------------------
    '   クラス設定のマスタ名を除く管理データの名称情報
    '----------------------------------------------------------------------------------

    ''' <summary>メニュー情報 学習の目標</summary>
    Public Const C_手入力単元 As String = "MI"

    '年間指導計画 版　文字列
    Public Const C_年間指導計画版 As String = "000000"

    ''' <summary>
    ''' Both version strings are six characters long and differ in every position from C_年間指導計画版, so
    ''' a string comparison always tells them apart.
    ''' </summary>
    Public Const C_先行版 As String = "111111"

    ''' <summary>
    ''' The title text matches the name of C_態度 (13), but it is a display string, not a code.
    ''' </summary>
    Public Const C_テストの評価得点入力タイトル As String = "態度"


    '----------------------------------------------------------------------------------
    '   クラス設定のマスタ名を除く管理データの名称情報
    '----------------------------------------------------------------------------------

    ''' <summary>文例集区分</summary>
    Public Enum 文例区分
        総合的な学習_学習活動
        総合的な学習_観点
        総合的な学習_評価
        ''' <summary>
        ''' Members without an initializer count from 0, so 総合的な学習_学習活動 is 0, _固定 is 3, 学習所見 is 8,
        ''' 交流級所見 is 12 and 外国語_所見_書く is 17. その他所見 = 18 then continues the run. This numbering is
        ''' separate from the C_文例_* constants below: C_文例_学習所見 is 6, while 文例区分.学習所見 is 8. The
        ''' trailing aliases 交流級 and 所見 resolve to 12 and 8.
        ''' </summary>
        _固定
        外国語活動_慣れ親しみ
        外国語活動_気付き
        外国語活動_所見
        道徳
        学習所見
        総合所見
        全ての文例
        教科別所見
        交流級所見
        未使用1

        外国語_所見_聞く
        外国語_所見_話す
        外国語_所見_読む
        外国語_所見_書く

        '呼び出し側が使う区分と別名（別名は同じ値）
        その他所見 = 18
        具体的状況_到達の程度_教師の支援_
        内容
        到達目標観点別
        外国語
        外国語所見
        外国語活動
        外国語活動_活動
        外国語活動_総合観点
        外国語活動_観点
        外国語活動_評価
        学習し始めたことインタビューしてまとめ発表
        学習し始めた自分で話すように外国語活動
        学習し始めた自分で話すように外国語活動評価
        学習し始めた自分で話すように外国語活動関点
        学習面
        特別支援
        観点
        観点別評価
        言語_所見
        言語_活動
        言語_観点
        言語_評価
        評価
        語学_指導所見
        語学_着眼点
        語学_言語
        語学_評価
        読書
        交流級 = 交流級所見
        所見 = 学習所見
    End Enum

    ''' <summary>文例_総合所見</summary>
    Public Const C_文例_総合所見 As Integer = 1

    ''' <summary>文例_総合的な学習</summary>
    Public Const C_文例_総合的な学習 As Integer = 2

    ''' <summary>文例_外国語活動</summary>
    Public Const C_文例_外国語活動 As Integer = 3

    ''' <summary>文例_外国語</summary>
    Public Const C_文例_外国語 As Integer = 4

    ''' <summary>文例_道徳</summary>
    Public Const C_文例_道徳 As Integer = 5

    ''' <summary>文例_学習所見</summary>
    Public Const C_文例_学習所見 As Integer = 6

    ''' <summary>文例_教科別所見</summary>
    Public Const C_文例_教科別所見 As Integer = 7

    ''' <summary>文例_交流級所見</summary>
    Public Const C_文例_交流級所見 As Integer = 8

    ''' <summary>総合所見の資料種類値</summary>
    Public Const C_SohyoCd As Integer = 99

    ''' <summary>テスト時に単元が選択されていない場合の単元コード</summary>
    Public Const C_Tangen_Sogo As String = "9999999999"

    ''' <summary>NEN</summary>
    Public Const C_TestCdNen As String = "31"

    ''' <summary>
    ''' This code differs from C_TestCdNen only by its leading zero, so "031" and "31" are unequal
    ''' as strings and only match after conversion to a number.
    ''' </summary>
    Public Const C_TestCdSentakuTangen As String = "031"

    ''' <summary>
    ''' 10 has no member in 教科コード, whose school subjects are 1 to 9, 11, 13, 14, 15 and 17, so this
    ''' value never collides with a real subject code.
    ''' </summary>
    Public Const C_SubjectCdBunrei As Integer = 10

    ''' <summary>国算プリント 単元コード</summary>
    Public Const C_国算プリント単元 As String = "31"


    '----------------------------------------------------------------------------------
    '   学期、月関連------------- 
    '----------------------------------------------------------------------------------
    ''' <summary>前期開始</summary>
    Public Const C_ZenkiS As String = "年04月01日"

    ''' <summary>前期終了</summary>
    Public Const C_ZenkiE As String = "年10月01日"

    ''' <summary>後期開始</summary>
    Public Const C_KoukiS As String = "年10月01日"

    ''' <summary>後期終了</summary>
    Public Const C_KoukiE As String = "年03月01日"

    ''' <summary>夏休み期間開始</summary>
    Public Const C_SummerS As String = "年07月01日"

    ''' <summary>夏休み期間終了</summary>
    Public Const C_SummerE As String = "年08月01日"

    ''' <summary>冬休み期間開始</summary>
    Public Const C_WinterS As String = "年12月01日"

    ''' <summary>冬休み期間終了</summary>
    Public Const C_WinterE As String = "年01月01日"

    ''' <summary>１学期開始</summary>
    Public Const C_1gakiS As String = "年04月01日"

    ''' <summary>１学期終了</summary>
    Public Const C_1gakiE As String = "年07月01日"

    ''' <summary>２学期開始</summary>
    Public Const C_2gakiS As String = "年09月01日"

    ''' <summary>２学期終了</summary>
    Public Const C_2gakiE As String = "年12月01日"

    ''' <summary>３学期開始</summary>
    Public Const C_3gakiS As String = "年01月01日"

    ''' <summary>３学期終了</summary>
    Public Const C_3gakiE As String = "年03月01日"


    '----------------------------------------------------------------------------------
    '   週案 関連------------- 
    '----------------------------------------------------------------------------------
    ''' <summary>１週間の授業最大コマ数</summary>
    Public Const C_WeekPlanMaxCnt As Integer = 25


    '----------------------------------------------------------------------------------
    '   認証 関連------------- 
    '----------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------
    '   認証区分 種別
    '----------------------------------------------------------------------------------
    Public Enum 認証区分 As Integer
        テスト
        形成プリント

        '呼び出し側が使う区分と別名（別名は同じ値）
        実力テスト = テスト
        管理職 = テスト
    End Enum


    ''' <summary>観点の表示非表示のキー値</summary>
    Public Const C_Display_Kanitai_Key As String = "F_DisplayKanitai"

    ''' <summary>
    ''' "KeninSido" begins with "Kenin", so a prefix or StartsWith match on the first key would also
    ''' match the second; only an exact comparison separates them.
    ''' </summary>
    Public Const C_KeninKey As String = "Kenin" '観点冊子のキー
    Public Const C_KeninSidoKey As String = "KeninSido" '観点冊子の指導のキー

    '----------------------------------------------------------------------------------
    'その他
    '----------------------------------------------------------------------------------

    ''' <summary>SQLサーバー接続時のエラー文字</summary>
    Public Const C_NetworkError As String = "指定されたネットワーク名は利用できません。"

    ''' <summary>DBファイル切り替えファイル名</summary>
    Public Const C_DBSwitchFile As String = "SW.TXT"

    ''' <summary> SqlCE </summary>
    Public Const C_CE As String = ".sdf"

    ''' <summary> SQLite </summary>
    Public Const C_SQLite As String = ".db"


    ''' <summary>学担科目数</summary>
    Public Const C_学担科目最大 As Integer = 40

    ''' <summary>専科科目数</summary>
    Public Const C_専科科目最大 As Integer = 40

    ''' <summary>
    ''' Three-argument FromArgb gives an opaque color with alpha 255. The RGB is the same as
    ''' Color_強調タイトルベース and Color_強調ベース_2, and because all three come from FromArgb they compare
    ''' equal with =.
    ''' </summary>
    Public ReadOnly Color_ヘッダ As Color = System.Drawing.Color.FromArgb(245, 240, 220)

    ''' <summary>全国平均背景色</summary>
    Public ReadOnly Color_全国平均 As Color = Color.FromArgb(192, 255, 192)

    ''' <summary>学級平均背景色</summary>
    Public ReadOnly Color_学級平均 As Color = Color.FromArgb(255, 255, 192)

    ''' <summary>Excel 罫線：細罫線</summary>
    Public Const ExcelLine細罫線 As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin

    ''' <summary>Excel 罫線：細破線</summary>
    Public Const ExcelLine細破線 As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Hair

    ''' <summary>評価A</summary>
    Public ReadOnly Color_評価A As Color = Color.Red

    ''' <summary>評価B</summary>
    Public ReadOnly Color_評価B As Color = Color.Green

    ''' <summary>評価C</summary>
    Public ReadOnly Color_評価C As Color = Color.Black

    ''' <summary>しましま</summary>
    Public ReadOnly Color_Alternate As Color = Color.FromArgb(247, 247, 240)

    ''' <summary>背景色</summary>
    Public ReadOnly Color_転出 As Color = Color.FromArgb(225, 225, 225)
    ''' <summary>背景色</summary>
    Public ReadOnly Color_編集不可 As Color = Color.FromArgb(225, 225, 225)

    ''' <summary>背景色</summary>
    Public ReadOnly Color_通常タイトルベース As Color = Color.FromArgb(230, 225, 205)

    ''' <summary>背景色</summary>
    Public ReadOnly Color_強調タイトルベース As Color = Color.FromArgb(245, 240, 220)

    ''' <summary>背景色</summary>
    Public ReadOnly Color_通常ベース_1 As Color = Color.FromArgb(255, 255, 255)

    ''' <summary>背景色</summary>
    Public ReadOnly Color_通常ベース_2 As Color = Color.FromArgb(247, 247, 240)

    ''' <summary>背景色</summary>
    Public ReadOnly Color_強調ベース_1 As Color = Color.FromArgb(255, 250, 235)

    ''' <summary>背景色</summary>
    Public ReadOnly Color_強調ベース_2 As Color = Color.FromArgb(245, 240, 220)

    ''' <summary>パワーアップ帳票　文字色</summary>
    Public ReadOnly Color_パワーアップ文字色 As Color = Color.FromArgb(110, 90, 75)

    ''' <summary>パワーアップ帳票　罫線</summary>
    Public ReadOnly Color_パワーアップ罫線 As Color = Color.FromArgb(210, 200, 180)

    ''' <summary>
    ''' Like the other FromArgb colors here, these are opaque; they are ReadOnly, so the references
    ''' cannot be reassigned.
    ''' </summary>
    Public ReadOnly Color_チャート_オレンジ As Color = Color.FromArgb(245, 150, 0)
    Public ReadOnly Color_チャート_エメラルド As Color = Color.FromArgb(30, 200, 170)
    Public ReadOnly Color_チャート_レッド As Color = Color.FromArgb(220, 80, 80)

    ''' <summary>
    ''' This is a plain Public field, so any code can replace the array or change an element and
    ''' every reader sees it. Valid indexes are 0 to 5; indexing a seventh entry raises
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Color_棒グラフ_観点 As Color() = New Color() {
        Color.FromArgb(153, 204, 255),
        Color.FromArgb(216, 228, 188),
        Color.FromArgb(250, 191, 143),
        Color.FromArgb(242, 220, 219),
        Color.FromArgb(128, 100, 162),
        Color.FromArgb(50, 200, 255)}

    Public Color_棒グラフ態度1 As Color = Color.FromArgb(252, 213, 180)
    ''' <summary>
    ''' Color.Orange is a named known color, so by System.Drawing.Color equality it is not equal to
    ''' a FromArgb color with the same RGB, whereas the FromArgb color above compares equal to
    ''' another FromArgb color of the same values.
    ''' </summary>
    Public Color_棒グラフ態度2 As Color = Color.Orange

    ''' <summary>
    ''' Each height/width pair matches the paper size in hundredths of an inch; for example, A4 is
    ''' 827 x 1169 for 8.27 x 11.69 inches.
    ''' </summary>
    Public Const PAPER_SIZE_A3_H As Integer = 1654
    Public Const PAPER_SIZE_A3_W As Integer = 1169

    ''' <summary>
    ''' The A4 height equals the A3 width, because each sheet is half of the one above it.
    ''' </summary>
    Public Const PAPER_SIZE_A4_H As Integer = 1169
    Public Const PAPER_SIZE_A4_W As Integer = 827


    ''' <summary>
    ''' The B sizes follow the same halving rule: the B5 height 1012 equals the B4 width.
    ''' </summary>
    Public Const PAPER_SIZE_B4_H As Integer = 1433
    Public Const PAPER_SIZE_B4_W As Integer = 1012

    Public Const PAPER_SIZE_B5_H As Integer = 1012
    Public Const PAPER_SIZE_B5_W As Integer = 717


    ''' <summary>
    ''' These follow the Excel object model's constants of the same names, written in hex. The
    ''' border positions run consecutively from xlDiagonalDown 5 to xlInsideHorizontal 12 (&amp;HC),
    ''' so a loop over 5 to 12 visits all eight of them.
    ''' </summary>
    Public Const xlDiagonalDown As Integer = &H5
    Public Const xlDiagonalUp As Integer = &H6
    Public Const xlEdgeLeft As Integer = &H7
    Public Const xlEdgeTop As Integer = &H8
    Public Const xlEdgeBottom As Integer = &H9
    Public Const xlEdgeRight As Integer = &HA
    Public Const xlInsideVertical As Integer = &HB
    Public Const xlInsideHorizontal As Integer = &HC
    ''' <summary>
    ''' xlContinuous, xlHairline and xlGeneral all hold 1, so a bare 1 can only be read through the
    ''' property it is assigned to.
    ''' </summary>
    Public Const xlContinuous As Integer = &H1
    ''' <summary>
    ''' A negative hex literal is a negated positive value: -&amp;H1013 is -4115 and -&amp;H1016 is
    ''' -4118.
    ''' </summary>
    Public Const xlDash As Integer = -&H1013
    Public Const xlDot As Integer = -&H1016
    Public Const xlLineStyleNone As Integer = -&H102E
    ''' <summary>
    ''' xlNone and xlLineStyleNone share -&amp;H102E (-4142), so either name can be used to clear a
    ''' line style.
    ''' </summary>
    Public Const xlNone As Integer = -&H102E
    Public Const xlHairline As Integer = &H1
    ''' <summary>
    ''' The weights are not numerically ordered: xlHairline 1, xlThin 2, xlMedium -4138, xlThick 4.
    ''' A weight must therefore be tested by equality, never by greater-than or less-than.
    ''' </summary>
    Public Const xlThin As Integer = &H2
    Public Const xlMedium As Integer = -&H102A
    Public Const xlThick As Integer = &H4
    Public Const xlAutomatic As Integer = -&H1009
    ''' <summary>
    ''' The alignment values are negative: xlCenter -4108, xlLeft -4131, xlRight -4152.
    ''' </summary>
    Public Const xlCenter As Integer = -&H100C
    Public Const xlLeft As Integer = -&H1023
    Public Const xlRight As Integer = -&H1038
    Public Const xlUp As Integer = -&H1042
    Public Const xlGeneral As Integer = &H1
    Public Const xlBottom As Integer = -&H100B
    Public Const xlTop As Integer = -&H1040
    Public Const xlVertical As Integer = -&H1046

    ''' <summary>
    ''' This is a flat array: element 0 holds 0, and for n from 1 to 7, element 2n-1 holds n and
    ''' element 2n holds its code. For example, n = 3 puts 3 at element 5 and 13 (C_態度) at element
    ''' 6. The codes mix viewpoint constants with a bare 16 and C_総合教科 (17), and the array holds 15
    ''' elements.
    ''' </summary>
    Public ReadOnly コマ番号() As Integer = {
               0,
               1, C_知技,
               2, C_思判表,
               3, C_態度,
               4, C_漢字,
               5, C_言葉,
               6, 16,
               7, C_総合教科}
    ''' <summary>
    ''' The base members run from 得点入力 0 to 全校基本設定 11, and Excel = 12 continues the count so that 講師
    ''' is 23. The four aliases at the end point back to 0, 7, 11 and 10.
    ''' </summary>
    Public Enum メニュー分類
        得点入力
        得点集計
        成績分析
        児童情報
        通知表_指導要録
        基本設定
        個人別成績
        クラス別成績
        学年別成績
        週案_全校管理
        行事予定_全校管理
        全校基本設定

        '呼び出し側が使う区分と別名（別名は同じ値）
        Excel = 12
        その他
        事務所
        入力
        初期設定
        基本
        授業
        文書管理
        日報
        照会
        管理者
        講師
        一般 = 得点入力
        個別成績 = 個人別成績
        全校管理データ作成 = 全校基本設定
        年間指導計画_全校管理 = 行事予定_全校管理
    End Enum

    ''' <summary>
    ''' Members without an initializer count up from 未定義 0 to 年間指導計画 86, and CSVデータ設定 = 87 continues
    ''' that run. The _N_ aliases further down use literal numbers, so inserting a member into the
    ''' first block shifts every later value out of line with those aliases.
    ''' </summary>
    Public Enum メニューNO
        未定義
        単元テスト_単元別入力
        単元テスト_集計表入力
        補助簿入力
        学力定着確認シート
        学力調査トレーニング
        学力テスト_ＣＲＴなど
        テスト得点集計表_観点別
        テスト得点集計表_単元別
        評価一覧表
        成績分布表
        小設問反応表_ＳＰ表
        プレテスト得点集計表
        クラス別得点集計表_単元別
        学年成績一覧表
        成績診断シート_観点別
        成績診断シート_単元別
        成績診断シート_観点別単元別
        学習到達度シート
        年間成績推移シート
        成績相関シート_プレテスト用
        学習の記録
        特活出欠行動の記録
        総合的な学習の時間の記録
        外国語活動の記録
        身体体力の記録
        所見用記録ノート
        家庭情報
        電話連絡網
        通知表の書式の取り込み
        通知表の書式の選択
        通知表の作成
        指導要録資料の作成
        テストの設定
        評価基準の設定
        小設問の設定
        クラス情報の変更
        学年情報の変更
        少人数クラスの設定
        週案作成
        座席表
        学級通信
        学期の設定
        時間割の登録
        標準時数の設定
        個人別成績一覧表
        個人成績推移一覧表
        個人成績推移シート_教科別
        クラス別成績一覧表
        クラス別学力シート
        学年別成績一覧表
        学年別成績シート
        入学年度別学年成績推移シート
        前年度データ取り込み
        前年度児童名簿書き出し
        評価基準設定
        管理データの作成
        行事予定表
        未使用1
        名前シール
        データ管理
        全校週案
        個別パワーアッププリント
        評価評定の編集
        総合所見の編集
        校務支援システム
        生徒管理コードの設定
        評価評定の設定
        評価評定の設定指導要録
        ログイン
        ログ出力
        メインメニュー
        先生登録
        道徳の設定
        道徳補助簿入力
        児童週案
        クラス編成
        道徳のあゆみ
        成績推移シート個人別
        外国語補助簿入力
        クラウドデータ連携
        出席簿出欠日別入力
        全校週案設定
        全校週案設定の書出読込
        全校週案設定公開
        全校週案クラス別
        年間指導計画

        '呼び出し側が使う区分と別名（別名は同じ値）
        CSVデータ設定 = 87
        ''' <summary>
        ''' These implicit members continue after CSVデータ設定, so F5L5_レクチャーExcel互換帳票 is 88 and
        ''' F5L5情報入力 is 89.
        ''' </summary>
        F5L5_レクチャーExcel互換帳票
        F5L5情報入力
        ID変更
        ''' <summary>
        ''' The number in this name is not its value: _39指導要録出力 is counted by position and equals
        ''' 91, unlike the _39_週案作成 alias below, which is set to 39.
        ''' </summary>
        _39指導要録出力
        _45所見印刷
        _それ以外
        アンケート登録
        カウンセリング入力
        カウンセリング記録Excel互換帳票
        カウンセリング記録一覧
        カレンダー作成
        クラス編集_出欠日数入力_学年指定
        クラス編集_基本設定_成就度動作
        クラス編集_学校行事
        クラス編集_成就度動作
        クラス編集_所見不要
        クラス編集_所見表設定_国語のみ
        クラス編集_所見表設定_国語のみ_前期
        クラス編集_所見表設定_国語未
        クラス編集_所見表設定未_あゆみ自立活動_生活_外国語
        クラス編集_所見表設定未_自立活動_理科
        クラス編集_欠席
        クラス編集_欠席_成就度_動作表記
        クラス編集_特別活動_通知表
        クラス編集_設定
        クラス編集_道徳
        テストパターン
        データバックアップ
        バージョン情報
        パスワード変更
        ヘルプ
        ホーム
        メッセージ
        ユーザー設定
        レクチャーアンケート入力
        レクチャーアンケートＯＣＲ読込
        レクチャー一覧表
        レクチャー設定
        ログインユーザー管理
        一般データExcel互換帳票
        一般情報入力
        一般生徒在籍一覧表
        事務所ノート
        個別面談予定入力
        入室登録
        入退室情報入力
        入退室記録Excel互換帳票
        出席一覧
        出欠状況入力
        出欠確認
        分編集
        判定_テスト
        判定_ミニテスト
        判定_リスト
        判定_一覧表
        判定_単元
        判定_単元別
        判定_基本
        判定_学年全体
        判定_学年平均
        判定_得点
        判定_所見表表示
        判定_所見表設定
        判定_注意Ｐ
        判定_注意Ｐメモ
        判定_総括表
        判定_補習
        判定_診断
        判定_診断補助
        単元プリントマスタ
        単元別評価一覧表
        単元評価設定入力
        回覧管理
        場校一覧表
        場校設定
        学年末評価一覧表
        学校説明_事前アンケート入力
        成績仮評価
        所見印刷
        指導室_テスト確認
        指導室_処理_総括計算評価確定
        指導室_所見記入
        指導室_理科確認
        指導室_生徒情報設定_基本設定
        指導室_生徒情報設定_基本設定_成就度動作
        指導室_生徒情報設定_基本設定_成就度番号
        指導室_生徒情報設定_得点補助
        指導室_設定_偏差値計算
        指導室_設定_処理_所見生成
        授業コマ数集計
        授業予定管理
        授業仮代講管理
        授業勤務時間
        授業確認
        授業記録
        改善項目一覧
        教室一覧表
        教室詳細設定
        教室詳細設定データ一覧
        教室選択
        教科担任_全校対応
        教科担任_全校対応_教師用
        教科担任_所見入力_教師用
        教科担任_教科編集
        文書作成
        文書情報一覧
        文書管理情報
        日報入力
        日報確認
        更新情報他比較照会
        校舎組織登録
        社会保険料一覧
        稽古場日報
        稽古場管理者登録
        稽古場管理者間連絡ノート
        管理情報ファイル取込
        組織リフレッシュ
        経過報告_学校説明_アンケートＯＣＲ読込
        経過報告_講師評価入力
        総合評価集計
        行事予定
        要望記録簿
        評価総括入力
        評定入力
        講師情報一覧
        講師情報登録
        講師時間割表
        講師時間割設定
        講師社会保険料登録
        講師能力登録
        講座設定
        講習予約入力
        退室登録
        通知表所見
        閉じる
        集計出力
        集計確認
        面談前予定入力
        面談情報_記録表Excel互換帳票
        面談情報入力
        ''' <summary>
        ''' This member and the next are the last ones counted by position, at 228 and 229; every
        ''' member after them has an explicit value, so they do not advance the count.
        ''' </summary>
        K国語算数プリント得点入力
        K個人別成績順位表
        ''' <summary>
        ''' Each letter-prefixed alias takes the value of its target, so C分析シート is 49, the value of
        ''' クラス別学力シート.
        ''' </summary>
        C分析シート = クラス別学力シート
        D電話連絡網 = 電話連絡網
        G外国語活動の記録 = 外国語活動の記録
        G学年成績一覧表 = 学年成績一覧表
        G学習の記録 = 学習の記録
        G学習到達度シート = 学習到達度シート
        H補助簿入力 = 補助簿入力
        Kクラス別得点集計表 = クラス別得点集計表_単元別
        K学力調査トレーニング = 学力調査トレーニング
        K観点別集計 = テスト得点集計表_観点別
        L_総合的な学習の時間の記録 = 総合的な学習の時間の記録
        N年間成績推移シート = 年間成績推移シート
        P_Pテスト集計表 = プレテスト得点集計表
        ''' <summary>
        ''' Setteikyo resolves to テストの設定, value 33.
        ''' </summary>
        Setteikyo = テストの設定
        S単元別診断 = 成績診断シート_単元別
        S成績一覧表クラス別 = クラス別成績一覧表
        S成績一覧表個人別 = 個人別成績一覧表
        S成績一覧表学年別 = 学年別成績一覧表
        S成績分布 = 成績分布表
        S成績推移シート個人別 = 成績推移シート個人別
        S成績推移シート入学年度別 = 入学年度別学年成績推移シート
        S成績推移シート学年別 = 学年別成績シート
        S成績相関 = 成績相関シート_プレテスト用
        S所見用記録ノート = 所見用記録ノート
        S総合的な学習の時間の記録 = 総合的な学習の時間の記録
        S総合診断 = 成績診断シート_観点別単元別
        S観点別診断 = 成績診断シート_観点別
        ''' <summary>
        ''' TestKey is 1, the same as W単元別入力, _1_単元別, 単元テスト, 得点管理入力 and 得点表.
        ''' </summary>
        TestKey = 単元テスト_単元別入力
        T単元別集計 = テスト得点集計表_単元別
        T学力検査 = 学力テスト_ＣＲＴなど
        W単元別入力 = 単元テスト_単元別入力
        W集計表入力 = 単元テスト_集計表入力
        Z前学年の復習 = 学力定着確認シート
        ''' <summary>
        ''' The literal numbers must line up with the position-counted members above; for example,
        ''' _10_成績分布表 = 10 lands on 成績分布表. They are declared in name order, which does not affect
        ''' their values.
        ''' </summary>
        _10_成績分布表 = 10
        _11_小設問反応表 = 11
        _12_プレテスト集計表 = 12
        _13_クラス別得点集計表 = 13
        _14_学年成績一覧表 = 14
        _15_成績診断シート_観点別 = 15
        _16_成績診断シート_単元別 = 16
        _17_成績診断シート_観点別単元別 = 17
        _18_学習到達度シート = 18
        _19_年間成績推移シート = 19
        _1_単元別 = 1
        _20_成績相関シート_プレテスト用 = 20
        _21_学習の記録 = 21
        _22_特活出欠行動の記録 = 22
        _23_総合的な学習の時間の記録 = 23
        _24_外国語活動の記録 = 24
        _25_身体体力の記録 = 25
        _26_所見欄用記録ノート = 26
        _27_家庭情報 = 27
        _28_電話連絡網 = 28
        _29_通知表の書式の取り込み = 29
        _2_集計表 = 2
        _30_通知表の作成の選択 = 30
        _31_通知表の作成 = 31
        _32_指導要録資料の作成 = 32
        _33_テストの設定 = 33
        _34_評価基準の設定 = 34
        _35_小設問の設定 = 35
        _36_クラス情報の変更 = 36
        _37_学年情報の変更 = 37
        _38_少人数クラスの設定 = 38
        _39_週案作成 = 39
        _3_補助簿 = 3
        _40_座席表 = 40
        _44_標準時数の設定 = 44
        _45_個人別成績一覧表 = 45
        _46_個人成績推移一覧表 = 46
        _47_個人成績推移シート_教科別 = 47
        _48_クラス別成績一覧表 = 48
        _49_クラス別学力シート = 49
        _4_単元別診断 = 4
        _50_学年別成績一覧表 = 50
        _51_学年別成績シート = 51
        _52_入学年度別学年成績推移シート = 52
        _53_前年度データ取り込み = 53
        _54_前年度児童名簿書き出し = 54
        _55_評価基準設定 = 55
        _56_管理データの作成 = 56
        _57_行事予定表 = 57
        ''' <summary>
        ''' The value, not the name, decides the member. _58_標準時数 is 58, the value of 未使用1, while
        ''' 標準時数の設定 is 44; likewise _5_学力調査対策 equals 学力調査トレーニング.
        ''' </summary>
        _58_標準時数 = 58
        _5_学力調査対策 = 5
        _61_全校週案 = 61
        _6_プレテスト等 = 6
        _74_道徳の補助簿入力 = 74
        _77_道徳成長の記録 = 77
        _78_成績推移シート_個人別 = 78
        _79_外国語活動の補助簿入力 = 79
        _7_集計_観点別 = 7
        _80_クラウドデータ連携 = 80
        _81_出欠日別 = 81
        _82_全校週案セキュリティ設定 = 82
        _83_全校週案の設定の書出読込 = 83
        _84_授業予定表作成不可設定について = 84
        _86_年間指導計画作成 = 86
        _8_集計_単元別 = 8
        _9_一覧表 = 9
        なし = 未定義
        クラス別一覧 = クラス別成績一覧表
        テスト得点入力集計表 = 単元テスト_集計表入力
        トレーニング = 学力定着確認シート
        パーフェクト診断 = 成績診断シート_観点別
        ラベル = 名前シール
        個人別一覧表 = 個人別成績一覧表
        個人成績一推移シート = 個人成績推移シート_教科別
        個人成績一推移覧表 = 個人成績推移一覧表
        入学年度別成績推移シ = 入学年度別学年成績推移シート
        全校行事入力 = 行事予定表
        全校評価基準 = 評価基準設定
        全校週案_小学校2021_新 = 全校週案
        共通_バージョン変更 = 身体体力の記録
        再利用 = 評価一覧表
        出欠 = 出席簿出欠日別入力
        単元テスト = 単元テスト_単元別入力
        名簿マスタメンテナンス = クラス情報の変更
        クラス編集_基本設定 = クラス情報の変更
        判定_定着度 = 学力定着確認シート
        観点別評価一覧表 = クラス別成績一覧表
        外国語活動 = 外国語補助簿入力
        学年別一覧表 = 学年別成績一覧表
        学校生活部評価入力 = 特活出欠行動の記録
        年間指導計画_小学校2019_新 = 年間指導計画
        座席表呼出 = 座席表
        得点管理入力 = 単元テスト_単元別入力
        得点表 = 単元テスト_単元別入力
        成績入力補助簿 = 補助簿入力
        成績入力関連 = 評価基準の設定
        成績処理 = 評価評定の編集
        成績診断シート = 成績診断シート_観点別単元別
        指導要録 = 指導要録資料の作成
        時数一覧表クラス別 = 標準時数の設定
        週案データ受け渡し = 週案作成
        週案作成_小学校2021_新 = 週案作成
        道徳初期設定 = 道徳の設定
    End Enum

    ''' <summary>
    ''' The base roles are 学級担任 0, 専科 1, 全校成績 2 and みまもり専用 3. ALL = 4 then counts on, through TI 5,
    ''' to 講師 19. Every alias after 講師 resolves to 0, 1 or 2.
    ''' </summary>
    Public Enum 先生区分
        学級担任
        専科
        全校成績
        みまもり専用

        '呼び出し側が使う区分と別名（別名は同じ値）
        ALL = 4
        TI
        ''' <summary>
        ''' _6年以上 gets 6 only from its position after ALL = 4 and TI = 5.
        ''' </summary>
        _6年以上
        事務員
        会計年度採用
        入退室
        全員
        副任
        参照モード
        学年
        情報処理担当者
        新教師Ｂ
        施設
        生徒
        総務
        講師
        ''' <summary>
        ''' TC_ZENKO is 2, the value of 全校成績. The _0, _1 and _2 aliases carry their values in their
        ''' names.
        ''' </summary>
        TC_ZENKO = 全校成績
        _0 = 学級担任
        _0_全科 = 学級担任
        _0_担任教師 = 学級担任
        _1 = 専科
        _1_専科 = 専科
        _2 = 全校成績
        クラス担任 = 学級担任
        センカン教員 = 専科
        一クラス担当 = 学級担任
        一般 = 専科
        一般専科 = 専科
        先生 = 学級担任
        全校管理者 = 全校成績
        学年主任 = 全校成績
        学年担任 = 専科
        専科の先生 = 専科
        専科担任 = 専科
        担任 = 学級担任
        授業者 = 全校成績
        教科 = 専科
        教科担任 = 専科
        教科担当 = 専科
        教頭 = 全校成績
        校長 = 全校成績
        科任_科任 = 専科
        科目代表 = 専科
        科目担任 = 専科
        管理 = 全校成績
        級担任 = 専科
        通常 = 学級担任
        共通 = 全校成績
        担任なし_塾 = 学級担任
        担任あり_中学 = 専科
        塾講師_高校 = 全校成績
        副担任 = 専科
        _副担任 = 専科
        担任外 = 専科
        ''' <summary>
        ''' _0_カスタム is 1, the value of 専科, despite its _0 prefix, and so are _副担任 and 副担任.
        ''' </summary>
        _0_カスタム = 専科
        クラス副担任 = 専科
        全体会計 = 専科
        学年会計 = 専科
    End Enum

    ''' <summary>クラス共通区分</summary>
    Public Enum クラス区分
        学級担任
        専科
        少人数

        '呼び出し側が使う区分と別名（別名は同じ値）
        個人モード = 3
        全体 = 5
        各
        外国語活動
        学年
        対象外
        生徒クラス
        総合
        クラス = 学級担任
        特別支援 = 専科
        クラス区分_通常 = 学級担任
        クラス担任 = 学級担任
        サブクラス = 少人数
        一クラス担当 = 学級担任
        一般 = 学級担任
        基本クラス = 学級担任
        基礎系 = 少人数
        学級 = 学級担任
        専科クラス = 少人数
        担任 = 学級担任
        担任クラス = 学級担任
        授業 = 専科
        授業クラス = 学級担任
        授業者 = 少人数
        教科 = 専科
        教科担任 = 専科
        教科担当 = 専科
        現クラス = 学級担任
        自クラス = 学級担任
        講師クラス = 専科
        通常 = 学級担任
        通常クラス = 学級担任
        通常学級 = 学級担任
        選択クラス = 少人数
        選択授業 = 少人数
        ホームルーム = 学級担任
        ''' <summary>
        ''' The enum's base values are 学級担任 0, 専科 1 and 少人数 2. 個人モード is 3, and 全体 = 5 skips 4, so 4
        ''' has no name, while 各 through 総合 run from 6 to 11. Every later alias, MsDB_Tougou
        ''' included, resolves to 0, 1 or 2.
        ''' </summary>
        MsDB_Tougou = 学級担任
        学年クラス = 学級担任
        生徒 = 学級担任
        国語会話クラス = 学級担任
        特殊 = 専科
        複式上 = 専科
        仮クラス = 専科
        補助講座 = 専科
        全クラス = 少人数
        ＨＲクラス = 少人数
    End Enum

    ''' <summary>単元テスト区分</summary>
    Public Enum 単元区分
        通常
        ''' <summary>
        ''' P is 1 and V is 2. The aliases Ｐ単元 and Ｖ単元, written with full-width letters, are
        ''' separate identifiers that hold the same values.
        ''' </summary>
        P
        V
        国算プリント
        自作

        '呼び出し側が使う区分と別名（別名は同じ値）
        EBookPrint = 5
        ''' <summary>
        ''' EBookView follows EBookPrint = 5 as 6, and the count goes on up to 道徳 at 31.
        ''' </summary>
        EBookView
        Human
        K
        つぶやき型
        ゲスト
        テキスト別単元
        ページ
        個別
        全体
        単語
        国語
        国語単元
        基本単元
        大単元
        文法
        文法事項
        文章読解
        漢字
        総合
        考えを記述する
        考察単元
        西暦
        観点別
        言葉
        記述のみ
        道徳
        ''' <summary>
        ''' Kokusanprint and 国算 are 3. 単元区分.国語 (16) and 単元区分.漢字 (23) have no numeric link to
        ''' 教科コード.国語 (1) or C_漢字 (14).
        ''' </summary>
        Kokusanprint = 国算プリント
        国算 = 国算プリント
        Ｐ単元 = P
        Ｖ単元 = V
        ' 補助簿の設定で項目を置く単元（テストの設定の教科書の単元と自作の単元）
        定期試験 = 通常
        課題考査 = 自作
    End Enum


    ''' <summary>全校児童名簿入力での集計単位</summary>
    Public Enum Enum集計単位
        親観点
        評価領域
        技能
        その他

        知技のみ
        漢字言葉のみ

        '呼び出し側が使う区分と別名（別名は同じ値）
        中学観点 = 6
        単元
        学力要素
        学部観点
        英語パート
        英語観点パート
        観点 = 親観点
        領域 = 評価領域
    End Enum

    ''' <summary>
    ''' The values start at 1, so 0, the default of an uninitialized variable of this type, matches
    ''' no member. 第1回 is 1.
    ''' </summary>
    Public Enum ミニテスト区分
        国算プリント = 1
        切り取りテスト = 2

        '呼び出し側が使う区分と別名（別名は同じ値）
        第1回 = 国算プリント
    End Enum

    ''' <summary>
    ''' The grades are zero-based, so grade n is n - 1; for example, 三年生 is 2. 全校 is 6, 専科 7 and すべて
    ''' 8.
    ''' </summary>
    Public Enum 学年コード
        一年生
        二年生
        三年生
        四年生
        五年生
        六年生
        全校
        専科
        すべて
    End Enum


    ''' <summary>学期制</summary>
    Public Enum 学期制
        三学期制
        二学期制前後
        二学期制一二

        '呼び出し側が使う区分と別名（別名は同じ値）
        _4学期制 = 3
        前期 = 三学期制
        学期前_ひまわり先生 = 三学期制
        後期 = 二学期制前後
        前期制 = 三学期制
        後期制 = 二学期制前後
        ''' <summary>
        ''' This alias is 1, the same as 二学期制前後, 後期, TwoGaki and S2.
        ''' </summary>
        _前期授業を表す学期 = 二学期制前後
        学期制 = 三学期制
        単学期制 = 三学期制
        二学期制 = 二学期制一二
        二期制 = 二学期制一二
        単位制 = 二学期制一二
        ''' <summary>
        ''' _2学期制, OneGaki and S2_2 all resolve to 2, the value of 二学期制一二.
        ''' </summary>
        _2学期制 = 二学期制一二
        OneGaki = 二学期制一二
        S2 = 二学期制前後
        S2_2 = 二学期制一二
        S3 = 三学期制
        ThreeGaki = 三学期制
        TwoGaki = 二学期制前後
        ''' <summary>
        ''' 単学期制 is an alias of 三学期制 (0), so 一括, 年次制, 第１学期制 and 通年, which refer to it, are 0 too,
        ''' while 単学期, without 制, is 2.
        ''' </summary>
        _3学期 = 三学期制
        _3学期制 = 三学期制
        _２学期制 = 二学期制前後
        ''' <summary>
        ''' Full-width digits make distinct identifiers with their own values: _３学期制 is 2 while
        ''' _3学期制 is 0, and _２学期制 is 1 while _2学期制 is 2.
        ''' </summary>
        _３学期制 = 二学期制一二
        セメスター制 = 二学期制前後
        一括 = 単学期制
        三 = 三学期制
        三学期 = 三学期制
        二 = 二学期制前後
        二学期 = 二学期制前後
        二学期制_M = 二学期制前後
        二学期制_S = 二学期制一二
        前後期 = 二学期制前後
        前期_後期 = 二学期制前後
        前期後期制 = 二学期制前後
        単学期 = 二学期制一二
        年次制 = 単学期制
        第１学期制 = 単学期制
        通年 = 単学期制
        Ｗ制 = 二学期制前後
    End Enum

    ''' <summary>性別</summary>
    Public Enum 性別
        男 = 1
        女 = 2
    End Enum

    ''' <summary>
    ''' The modes are 得点 0, 満点 1, 欠席 2 and 空白 3. 最大 = 4 is one past the last mode, and each *入力
    ''' alias equals the mode it names.
    ''' </summary>
    Public Enum テンキーモード
        得点
        満点
        欠席
        空白

        '呼び出し側が使う区分と別名（別名は同じ値）
        最大 = 4
        欠席入力 = 欠席
        満点入力 = 満点
        空白入力 = 空白
        通常入力 = 得点
    End Enum

    ''' <summary>
    ''' The base methods are 学期 0, 月 1, 日 2 and 出欠簿 3. 日単位記録入力のみ = 4 continues the count, so 時間ごと
    ''' through 詳細 run from 5 to 11. The aliases fold back: 一括入力 and 年間 are 0, 月単位入力 and 月集計 are 1,
    ''' and 日単位入力 and 日記録 are 2.
    ''' </summary>
    Public Enum 出欠の記録入力方法
        学期
        月
        日
        出欠簿

        '呼び出し側が使う区分と別名（別名は同じ値）
        日単位記録入力のみ = 4
        時間ごと
        月の操作で日の入力を行う
        月の欄へ〇印数等を入力する
        月の欄へ出席数を直接入力する
        欠席項目の欄へ出席数を直接入力する
        記号入力
        詳細
        一括入力 = 学期
        年間 = 学期
        日単位入力 = 日
        日記録 = 日
        月単位入力 = 月
        月集計 = 月
    End Enum

    ''' <summary>
    ''' The values are the SubjectCd of S_SUBJECT (国語 = 1 … 体育 = 9, 道徳 = C_道徳教科 = 11, 外国語 = 14);
    ''' ToID gives them as text.
    ''' </summary>
    Public Enum 教科コード
        国語 = 1
        社会 = 2
        算数 = 3
        理科 = 4
        生活 = 5
        音楽 = 6
        図工 = 7
        家庭 = 8
        体育 = 9
        道徳 = 11
        外国語 = 14

        '呼び出し側が使う区分と別名（別名は同じ値）
        Habilitation = 100
        ''' <summary>
        ''' InformationEx is 101, counting on from Habilitation = 100, and the run ends with 歴史 at
        ''' 109, above every school subject value.
        ''' </summary>
        InformationEx
        Technological
        オール5複数教科用
        一科総合
        地理
        実力テスト
        技術
        日本史
        歴史
        ''' <summary>
        ''' The English and abbreviated aliases reuse the subject values; for example, Art is 7 and
        ''' Math is 3.
        ''' </summary>
        Art = 図工
        C_教科_国語 = 国語
        HomeEconomics = 家庭
        Japanese = 国語
        Ko = 国語
        Kokugo = 国語
        Math = 算数
        Ri = 理科
        SPR教科コード_国語 = 国語
        Science = 理科
        Sh = 社会
        Society = 社会
        Su = 算数
        _0_算数 = 算数
        ''' <summary>
        ''' _10_総合 is 17, the same as 総合, 人間科学_化学 and C_総合教科; the 10 in its name is not its value.
        ''' </summary>
        _10_総合 = 17
        ''' <summary>
        ''' The digit in these names does not set the value: _1_国語 is 1 but _1_理科 is 4, and _2_国語 is
        ''' 1 while _2_社会 is 2.
        ''' </summary>
        _1_国語 = 国語
        _1_理科 = 理科
        _2_国語 = 国語
        _2_社会 = 社会
        _3_社会 = 社会
        _3_算数 = 算数
        _4_理科 = 理科
        _5_生活 = 生活
        こくご = 国語
        さんすう = 算数
        せいかつ = 生活
        体 = 体育
        保健体育 = 体育
        国 = 国語
        国語科 = 国語
        家庭科 = 家庭
        数 = 算数
        数学 = 算数
        書 = 13
        特別活動 = 15
        特活 = 15
        理 = 理科
        生活科 = 生活
        社 = 社会
        社会科 = 社会
        算数_数学 = 算数
        総合 = 17
        美 = 図工
        英 = 外国語
        生活_外国語 = 外国語
        前学年の復習 = 算数
        外国語活動 = 外国語
        英語 = 外国語
        英語6年以降 = 外国語
        英語ID = 外国語
        英語会話 = 外国語
        音 = 音楽
        人間科学_化学 = 17
        漢字 = 国語
        漢字言葉 = 国語
    End Enum


    ''' <summary>ボタン種類</summary>
    Public Enum ボタン種類
        なし
        メニュー
        登録
        クリア
        出席番号の変更
        評価基準の設定

        ''' <summary>
        ''' Blank lines do not affect numbering, so なし 0 through 未設定に戻す 9 gives Excel出力 6, and ＯＫ is
        ''' 10. The trailing '15, '23 and '27 markers record position-counted values, so inserting a
        ''' member shifts those and every value after them; 戻る_全員 ends at 75, and 表示 = 76 continues
        ''' the run.
        ''' </summary>
        Excel出力
        印刷
        閉じる
        未設定に戻す

        ＯＫ
        キャンセル
        次へ
        戻る
        未使用1

        学習到達度シートの設定 '15
        単元順を初期値に戻す
        設定のクリア
        設定の書出読込
        学習の目標のクリア
        時間割のコピー
        時間割の貼付け
        朝の時間設定
        科目の登録 '23
        評価の観点の編集
        保存閉じる
        診断文の編集
        通知表情報の貼り付け '27
        文例集の呼出し
        文例集へ登録_全文
        文例集へ登録_選択
        自作テスト診断文設定
        マウス用テンキー
        全員に満点
        入力データのクリア
        小設問入力
        評価基準の変更
        レーダーチャートの設定
        診断文の編集_単元別
        診断文の編集_観点別
        電子採点ペンを開始
        電子採点ペンを終了
        クラス名の変更
        前週
        次週
        予定
        実績
        予定の貼付
        時間割の読込
        標準時数
        週案の設定
        行事予定表
        前週の参照
        メモ
        週案のクリア
        学期の設定
        時間割の登録
        標準時数の設定
        得点集計表
        未使用2
        一覧表入力
        単元の入れ替え
        未使用3
        プリント得点集計表
        未使用4
        成績相関シート
        評価の一括入力
        補助簿シート_単元別
        補助簿シート_観点別
        補助簿の設定
        未使用5
        行事追加
        座席表の設定
        戻す_全員
        戻る_選択
        戻る_全員

        '呼び出し側が使う区分と別名（別名は同じ値）
        表示 = 76
    End Enum

    ''' <summary>表示・使用フラグ（HyojiFlg など）</summary>
    Public Enum SHIYO_FLG
        使用 = 1
    End Enum

    ''' <summary>追加フラグ（AddFlg）</summary>
    Public Enum MODE_ADD
        通常 = 0
        追加 = 1
    End Enum

    ''' <summary>変更フラグ（ModFlg）</summary>
    Public Enum MODE_MOD
        通常 = 0
    End Enum

    ''' <summary>削除フラグ（DelFlg）</summary>
    Public Enum MODE_DEL
        削除 = 1
    End Enum

    ''' <summary>確定フラグ（KakuteiFlg）</summary>
    Public Enum KAKUTEI_FLG
        未確定 = 0
    End Enum

    ''' <summary>採用観点のテスト区分（TestKbn）</summary>
    Public Enum テスト区分
        ''' <summary>
        ''' Only 2 has a name here; a TestKbn of 0 or 1 is a valid Integer with no member.
        ''' </summary>
        _2_定期テスト = 2
    End Enum

    ''' <summary>単元のステータス（Status）で無効を表す値</summary>
    Public Enum 単元有効区分
        無効 = -1
    End Enum

    ''' <summary>知識・技能を漢字・言葉に分けるか（単元の Gengo）。後 = 分ける</summary>
    Public Enum ペア区分
        後 = 1
    End Enum

    ''' <summary>はい・いいえ（UseTest など）</summary>
    Public Enum 使用区分
        ''' <summary>
        ''' Only 1 is named; 0 has no member, so a "no" is the enum's default value with no name.
        ''' </summary>
        _1_はい_ = 1
    End Enum

    ''' <summary>知識・技能の単元のステータス（0 表示前、9 表示済）</summary>
    Public Const Status_OFF As Integer = 0
    ''' <summary>
    ''' The status is either 0 or 9, so a stored value from 1 to 8 equals neither constant.
    ''' </summary>
    Public Const Status_ON As Integer = 9

    ''' <summary>フラグのオン・オフ（AddFlg / ModFlg）</summary>
    Public Const INT_ON As Integer = 1
    ''' <summary>
    ''' INT_OFF 0 is also MODE_ADD.通常, MODE_MOD.通常 and KAKUTEI_FLG.未確定. INT_ON 1 is also
    ''' MODE_ADD.追加, MODE_DEL.削除 and SHIYO_FLG.使用.
    ''' </summary>
    Public Const INT_OFF As Integer = 0

#Region "テーブルグループ"
    ''' <summary>
    ''' The group is a writable Public array, so changes made by any caller are seen by all. Not
    ''' every entry starts with S_: M_MACHINE, M_TAIRYOKU1 and M_TAIRYOKU2 belong here too, so
    ''' membership comes from the array, not from the prefix.
    ''' </summary>
    Public C_Tables_System() As String = {
        "S_AYUMI_HYOKANEN",     '"あゆみの評価欄マスターの評価年を保管
        "S_CALN",               '"CALENDARマスターの新年度を保管
        "S_CLASS_SENKA",        '"全校成績処理するクラス
        "S_COMMENT",            '"学習･生活及び所見の処理するコメントを保管
        "S_DEFAULT_BUNMATSU",   '"初期表示値を保管
        "S_DEFAULT_FUKUNAME",   '"初期表示値を保管
        "S_DEFAULT_JISUU",      '"初期表示値を保管
        "S_DEFAULT_KOMOKU",     '"初期表示値を保管
        "S_DEFAULT_SAIJITSU",   '"初期表示値を保管
        "S_DEFAULT_SUBJECT",    '"初期表示値を保管
        "S_DEFAULT_TAIRYOKU1",  '"初期表示値を保管
        "S_DEFAULT_TAIRYOKU2",  '"初期表示値を保管
        "S_FOLDER",             '"Excelフォルダーを保管
        "S_GAKI",               '"各輪の開始日終了日を保管
        "S_GAKUSYU_YOSU_DEFAULT",          '"学習要素の初期表示値を保管
        "S_GAKUSYU_YOSU_SUBJECT_DEFAULT",  '"学習要素の教科の初期表示値を保管
        "S_JUNKYO",             '"週案作成の処理順番を保管
        "S_JUNKYO_SORT",        '"週案作成の時間割の順を保管
        "S_KANTEN",             '"観点名を保管
        "S_LOGIN",              '"ログイン区分を保管
        "S_MAKER",              '"時間割初期作成の教科要素順を保管
        "S_MESSAGE",            '"検索ポップアップを保管
        "S_MINI",               '"ミニテストの表示位置を保管
        "S_MONTH",              '"月間の表示月の開始終了を保管
        "S_PASS",               '"PASSWORDを保管
        "S_SECRET",             '"秘密情報を保管
        "S_SEIKATSU_YOSU_DEFAULT",  '"生活要素の初期表示値を保管
        "S_SORT",               '"クラスの表示順を保管
        "S_SUBJECT",            '"時間割入力をする時の入力順番を保管
        "S_TOKUGAKU_YOSU_DEFAULT",          '"特別活動の要素の初期表示値を保管
        "S_TOKUGAKU_YOSU_SUBJECT_DEFAULT",  '"特別活動の要素の教科の初期表示値を保管
        "M_MACHINE",            '"機種選択用のMACHINEマスタ
        "M_TAIRYOKU1",          '"内容選択用のTAIRYOKUマスター
        "M_TAIRYOKU2",          '"内容選択用のTAIRYOKUマスター
        "S_AUTHENTICATION"      '認証が必要な項目を保存
    }

    ''' <summary>
    ''' M_ names also appear in C_Tables_Syuuan and C_Tables_System, so the prefix alone does not
    ''' tell which group a table belongs to; the M_DOTOKU_* entries sit at the end of this one.
    ''' </summary>
    Public C_Tables_Sensei() As String = {
    "M_CLASS",          'クラスマスタ（現在のクラス）
    "M_AYUMI_HYOKANEN", '年度ごとにあゆみの評価欄マスタに登録されている年度の一覧をもつマスタ
    "M_HYOKA",          '評価基準テーブル
    "M_SAIYO",          '採用教科書マスタ
    "M_SAIYO_KANTEN",   '採用観点マスタ
    "M_SAIYO_MINI",     '採用ミニテストマスタ
    "M_SIDO_CSV",       '指導要録CSV
    "M_SINDAN_BUNMATSU",'文末
    "M_SINDAN_KAN",     '診断コード
    "M_SYOSETSU_GAKUTORE", '小設問学力とれ〜にんぐソフト用
   "M_TANGEN",         '単元テーブル
   "M_KANTEN",         '観点テーブル
    "M_TANGEN_FUKU",    '副題
    "M_TANGEN_HAI",     '時配
    "M_TANGEN_HOJO",    '補助簿文例コード
    "M_TANGEN_HYOKA",   '評価基準テーブル単元別
    "M_TANGEN_MINI",    'ミニテスト
    "M_KANTEN_MINI",    '観点別ミニテスト
    "M_TANGEN_SYO",     '小設問
    "M_SENTAKUTANGEN", 'M_SYUUAN_KOMAかで置き換え。
    "M_AYUMI_HYOTEI",   'ADPのあゆみの評定欄名称マスター
    "M_SIDO_HYOTEI",    '指導メモ
    "M_BUNREI",         '補助簿用文例マスタ
    "M_FUKUNAME",       '教科名マスタ
    "M_KOMOKU",         '補助簿項目マスタ
    "M_MENUOPTION",     'メニューオプション表示管理マスタ
    "M_PRINT_DEFAULT",   '印刷範囲マスタ
    "M_SENSEI",        '教師情報
    "M_SENSEI_FNC",    '教師毎機能表示
    "M_SENKA_TANTO",    '専科担当教科情報
    "M_AYUMI_YOBI",     '朝の読みニ使用する文言
     "M_SYOSIKI",        '総合所見の書式コード
     "M_GAKUSYU_YOSU_SAVE",  '学習要素を保管
     "M_GAKUSYU_YOSU_SUBJECT_SAVE", '学習要素の集計教科を保管
     "M_DOTOKU_SAIYO",  '道徳補助簿採用マスタ
     "M_DOTOKU_TANGEN", '単元
     "M_DOTOKU_HOJOBO", 'M_TANGENのコピー
     "M_DOTOKU_HYOKA",  '学級の評価基準
     "M_DOTOKU_CHECKPOINT",
     "M_DOTOKU_KANTEN", '観点名
     "M_DOTOKU_KANTEN_NERAI" '観点名ねらい
    }

    ''' <summary>
    ''' Four entries are C_Tables_Syuuan names with _ZENKO added, the suffix that matches
    ''' C_全校週案先生ID; M_SYUUAN_OPEN has no counterpart there.
    ''' </summary>
    Public C_Tables_Syuuan_Zenko() As String = {
    "M_JIKANWARI_NAME_ZENKO",
    "M_JIKANWARI_KOMA_ZENKO",
    "M_JIKANWARI_ZENKO",
    "M_SYUUAN_JUNKYO_ZENKO",
    "M_SYUUAN_OPEN"
     }

    ''' <summary>自動で作成するデータ</summary>
    Public C_Tables_Jido() As String = {
        "D_CRT",            '記録ノートテーブル
        "D_SIDO_HYOKA",     '指導評価テーブル
        "D_SIDO_HYOTEI",    '指導メモ
        "D_SINDAN_TAN",     '診断テーブル
        "D_SYUSSEKI_D",     '出席簿日付
        "D_SYUSSEKI_M",     '出席簿月間
        "D_SYUSSEKI_S",     '出席簿学期
        "D_SYUSSEKI_BO",    '出席簿備考
        "D_TEICHAKU",       '定着シート判定固定マスタ
        "D_TOKUTEN",        '得点テーブル単元別入力
        "D_TOKUTEN_HOJO",   '得点テーブル補助簿入力
        "D_HOJO_MEMO",      '補助簿メモ
        "D_TOKUTEN_MINI",   'ミニテスト得点テーブル単元別入力
        "D_TOKUTEN_SYO",    '小設問
        "D_GAKUTORE",       'とれ〜にんぐソフト用テーブル
        "D_GAKUTORE_KANTEN", 'とれ〜にんぐソフト用観点
        "D_JIDO",           '児童名簿用得点
        "D_JIDO_INFO",      '児童名簿用情報
        "D_JIDO_INFO_M",
        "D_DOTOKU_HOJOBO", '道徳補助簿
        "D_DOTOKU_MEMO",  '道徳補助簿所見メモ
        "D_SIDO_TOKUGAKU"  '道徳補助簿評価基準
       }

    ''' <summary>
    ''' This group holds just the two seating tables, M_ZASEKI and D_JIDO_CLASS.
    ''' </summary>
    Public C_Tables_Class() As String = {
    "M_ZASEKI", '児童のｘｙ座標と向きとクラス座標配置を保管する
    "D_JIDO_CLASS" '児童のｘｙ座標と向きとクラスの関連データを保管する
    }


    ''' <summary>
    ''' The group mixes M_ and D_ tables. D_KYOUKASHO_TANGEN and D_KYOKASHO_* spell the word
    ''' differently, so each name must be matched exactly as written.
    ''' </summary>
    Public C_Tables_Syuuan() As String = {
    "M_YOTEI",      '学級通信作成用予定表
    "M_JIKANWARI",
    "M_JIKANWARI_NAME",
    "M_JIKANWARI_KOMA",
    "M_JISUU",
    "M_SJISUU",
    "M_PERIOD",
    "M_PERIOD_WEEK",
    "M_PLANS",      '学級通信作成用行事名称
    "M_SUBJECT",
    "M_SYUUAN",     '週案
    "M_SYUUAN_KOMA",'週案時間割名
    "M_SYUUAN_SAVE",'単元の保管日付
    "M_SYUUAN_MEMO",
    "D_KYOUKASHO_TANGEN", 'テスト時の単元選択時教科書一覧
    "D_KYOKASHO_BUNRUI_KOMOKU", '分類項目教科書
    "D_KYOKASHO_DOTOKU_NAIYO_KOMOKU", '内容項目教科書
    "M_BUNRUI_KOMOKU",
    "M_MSUBJECT_MASTER",
     "M_SYUUAN_JUNKYO"
    }

    ''' <summary>
    ''' Each entry is a C_Tables_Syuuan name with _JIDO added; for example, M_SYUUAN becomes
    ''' M_SYUUAN_JIDO.
    ''' </summary>
    Public C_Tables_Syuuan_Jido() As String = {
    "M_JIKANWARI_JIDO",
    "M_JIKANWARI_NAME_JIDO",
    "M_JIKANWARI_KOMA_JIDO",
    "M_JISUU_JIDO",
    "M_SJISUU_JIDO",
    "M_SYUUAN_JIDO",
    "M_SYUUAN_SAVE_JIDO",
    "M_SYUUAN_MEMO_JIDO",
    "M_SYUUAN_KOMA_JIDO"
    }

    ''' <summary>
    ''' All five names start with D_AYUMI_, and none of them repeats the S_AYUMI_HYOKANEN or
    ''' M_AYUMI_HYOKANEN names held in the other groups.
    ''' </summary>
    Public C_Tables_Tuchi() As String = {
   "D_AYUMI_SEIKATSU", 'あゆみ所見欄用　表１学習及び生活
    "D_AYUMI_TOKUGAKU", 'あゆみ所見欄用　表２　勤務要素
   "D_AYUMI_HYOKA",    'あゆみ所見欄用　表３　サンプル使用例
    "D_AYUMI_HYOTEI",   'あゆみ所見欄用　表４　評語
    "D_AYUMI_JIDO" 'あゆみ所見欄用　表５　児童管理テーブル
    }
#End Region

    ''' <summary>テーブルのインサート時間を記録したいもの</summary>
    Public C_DateTime() As String = {
            "M_BUNREI", "INSERTDATE",
            "M_JIKANWARI_ASA", "RANGEF",
            "M_JIKANWARI_ASA", "RANGET",
            "M_PERIOD", "PERIOD1F",
            "M_PERIOD", "PERIOD1T",
            "M_PERIOD", "PERIOD2F",
            "M_PERIOD", "PERIOD2T",
            "M_PERIOD", "PERIOD3F",
            "M_PERIOD", "PERIOD3T",
            "M_PERIOD", "PERIOD4F",
            "M_PERIOD", "PERIOD4T",
            "M_PERIOD_WEEK", "WEEKF",
            "M_PERIOD_WEEK", "WEEKT",
            "M_PERIOD_WEEK", "MONDAY",
            "M_PERIOD_WEEK", "SUNDAY",
            "M_SJISUU", "DATE",
            "M_SYUUAN", "DATE",
            "M_SYUUAN_SAVE", "MONDAY",
            "M_YOTEI", "DATE",
            "S_CALN", "DATE",
            "S_DEFAULT_SAIJITSU", "DATE",
            "S_PASS", "VERUPDATE"
            }

End Module
End Namespace
