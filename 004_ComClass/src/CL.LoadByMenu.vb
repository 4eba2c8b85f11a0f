' Loads, for one class and one menu screen, the list objects that screen works with and keeps them
' as fields of this CL instance. LoadData records the menu and class id, rebuilds the class-info
' list for the teacher, then branches on the menu id and constructs only the lists that branch
' names. Every list gets _DB as its first argument, and most get the class id. Lists a branch does
' not assign keep whatever an earlier call left in them. Several constructors receive Me, so they
' run against this partly loaded CL. After the branch, MiniTestHanei runs when TCN's unit list is
' in mini-test mode.
Option Explicit On
Option Strict On

Imports ComShare.CS.InputCharTypeExtend
Imports ComShare.CS.clsCst
Imports ComShare.GL.clsGlobal

Partial Public Class CL
    ''' <summary>データセットメソッド（個人設定を含む）</summary>
    ''' <param name="prmTeacherId">先生ID</param>
    ''' <param name="prmClassId">クラスID</param>
    ''' <param name="prmMenuNo">メニューNo</param>
    Public Sub LoadData(ByVal prmTeacherId As String, _
                        ByVal prmClassId As String, _
                        ByVal prmMenuNo As ComShare.CS.clsCst.メニューNO)

        '------------------------------------------------------------------------
        '============個人情報取得（クラス固有）処理============
        '------------------------------------------------------------------------

        'メニューNO
        _MenuNo = prmMenuNo

        'クラスＩＤ
        _ClassId = prmClassId

        ' _MenuNo and _ClassId are set before the Try. They therefore hold the new menu and class
        ' even when a constructor below throws and loading stops part way, so other code can see a
        ' menu number whose lists were never fully built.
        Try

            'クラス情報取得
            L_CL_INFO = New LIST_CL_INFO(_DB, prmTeacherId)

            ' L_CL_INFO is rebuilt on every call, and it must exist before this lookup because
            ' FindData is called on it. D_CL_INFO is looked up only when a class id is given. With
            ' a null or empty prmClassId, FindData is not called and D_CL_INFO keeps its value
            ' from any earlier call.
            If String.IsNullOrEmpty(prmClassId) = False Then
                'クラス情報データを取得
                D_CL_INFO = Me.L_CL_INFO.FindData(prmClassId)
            End If

            ' Each Case compares prmMenuNo.ToID with the ToID of one or more メニューNO members. VB
            ' runs only the first matching Case from the top. There is no Case Else, so a menu not
            ' listed here loads nothing past the class info and leaves every list from an earlier
            ' call in place.
            Select Case prmMenuNo.ToID
                ' 判定_基本 loads the base list, tests, the 特定 scores and the 特定・補助 scores, all for
                ' prmClassId. LIST_JD_TOKUTEN_SYO takes only _DB and the class id, while the test
                ' and 特定・補助 lists also take Me.
                Case メニューNO.判定_基本.ToID
                    ' Most branches begin with LIST_JD_BASE built from _DB, TC, the class id and
                    ' True. The branches that differ change only the class id (an empty string) or
                    ' the final flag (False).
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    ' Constructors that receive Me get this CL while the branch is still assigning
                    ' fields, so a list assigned later in the same branch is not yet set when they
                    ' run. Reordering lines inside a branch can change what these constructors
                    ' find on the instance.
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)            'テスト
                    L_JD_TOKUTEN_SYO = New LIST_JD_TOKUTEN_SYO(_DB, prmClassId)
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '特定・補助

                ' 判定_単元別 matches 判定_基本 except that it loads the 単元観点 list instead of the 特定 score
                ' list.
                Case メニューNO.判定_単元別.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)            'テスト
                    ' LIST_JD_TANGEN_KANTEN is built with only _DB and Me in every branch and is
                    ' never handed a class id here.
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)    '単元観点
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '特定・補助

                ' 判定_注意Ｐ adds the 補助メモ list. Here the 特定・補助 list is built before the test and 単元観点
                ' lists, the reverse of 判定_単元別.
                Case メニューNO.判定_注意Ｐ.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)          '特定・補助
                    L_JD_HOJO_MEMO = New LIST_JD_HOJO_MEMO(_DB, prmClassId)              '補助メモ
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)            'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)    '単元観点
                ' 判定_補習 loads the ミニテスト score list where 判定_単元別 loads the 特定・補助 list.
                Case メニューNO.判定_補習.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)            'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)    '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)         'ミニテスト

                ' 判定_注意Ｐメモ needs only the base and CRT lists, so no test or score lists are
                ' rebuilt for it.
                Case メニューNO.判定_注意Ｐメモ.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_CRT = New LIST_JD_CRT(_DB, prmClassId)                  'CRT
                ' 判定_定着度 loads just the base and 定着度 lists, both for prmClassId.
                Case メニューNO.判定_定着度.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEICHAKU = New LIST_JD_TEICHAKU(_DB, prmClassId)       '定着度
                ' 判定_リスト loads the base list, the 特定 scores and LIST_JD_GAKUTORE, with no test
                ' list.
                Case メニューNO.判定_リスト.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TOKUTEN_SYO = New LIST_JD_TOKUTEN_SYO(_DB, prmClassId)    '特定
                    L_JD_GAKUTORE = New LIST_JD_GAKUTORE(_DB, prmClassId)
                ' 判定_一覧表 is the widest 判定 branch. It loads tests, units, both score kinds and CRT
                ' for the class, plus the class-level 単元平均, 平均 and CRT平均 lists.
                Case メニューNO.判定_一覧表.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)            'ミニテスト
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '特定・補助
                    L_JD_CRT = New LIST_JD_CRT(_DB, prmClassId)               'CRT
                    ' The two average lists take Me.TCN and Me instead of a class id. TCN is read
                    ' here without the Nothing check made at the end of the method, so these
                    ' branches pass whatever TCN currently holds.
                    L_CL_AVERAGE_TANGEN = New LIST_CL_AVERAGE_TANGEN(_DB, Me.TCN, Me)     '単元平均
                    L_CL_AVERAGE = New LIST_CL_AVERAGE(_DB, Me.TCN, Me)                 '平均
                    L_CL_CRT = New LIST_CL_CRT(_DB, prmClassId)                 'CRT平均
                ' 判定_総括表 loads the same lists as 判定_一覧表 minus both CRT lists.
                Case メニューNO.判定_総括表.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)            'ミニテスト
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '特定・補助
                    L_CL_AVERAGE_TANGEN = New LIST_CL_AVERAGE_TANGEN(_DB, Me.TCN, Me)     '単元平均
                    L_CL_AVERAGE = New LIST_CL_AVERAGE(_DB, Me.TCN, Me)                 '平均
                ' 判定_所見表表示 loads base, test, 単元観点, ミニテスト and 補助 lists, with no averages.
                Case メニューNO.判定_所見表表示.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)            'ミニテスト
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '補助
                ' 判定_ミニテスト loads base, test, 単元観点 and ミニテスト lists.
                Case メニューNO.判定_ミニテスト.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)            'ミニテスト
                ' 判定_得点 pairs tests with the 特定 score list and does not load 単元観点.
                Case メニューNO.判定_得点.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TOKUTEN_SYO = New LIST_JD_TOKUTEN_SYO(_DB, prmClassId)    '特定
                ' 判定_テスト loads only the base, test and 単元観点 lists.
                Case メニューNO.判定_テスト.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                ' 判定_学年全体 passes "" in place of prmClassId to the base, test and 特定・補助 lists.
                ' D_CL_INFO is still looked up above whenever a class id was given.
                Case メニューNO.判定_学年全体.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, "", True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, "")           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, "")         '特定・補助
                ' 判定_学年平均 follows the same "" pattern as 判定_学年全体 and adds the ミニテスト list and the
                ' class 平均 list built from TCN.
                Case メニューNO.判定_学年平均.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, "", True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, "")           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, "")            'ミニテスト
                    L_CL_AVERAGE = New LIST_CL_AVERAGE(_DB, Me.TCN, Me)                 '平均
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, "")         '特定・補助
                ' 判定_所見表設定 is the first 判定 branch to load L_JD_INFO, together with the score lists
                ' and 単元平均.
                Case メニューNO.判定_所見表設定.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（仮）
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)            'ミニテスト
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '補助
                    L_CL_AVERAGE_TANGEN = New LIST_CL_AVERAGE_TANGEN(_DB, Me.TCN, Me)     '単元平均
                ' 判定_診断 adds LIST_JD_SINDAN_TAN for the class and both average lists, and leaves
                ' out the 特定・補助 list.
                Case メニューNO.判定_診断.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)            'ミニテスト
                    L_JD_SINDAN_TAN = New LIST_JD_SINDAN_TAN(_DB, prmClassId)
                    L_CL_AVERAGE = New LIST_CL_AVERAGE(_DB, Me.TCN, Me)                 '平均
                    L_CL_AVERAGE_TANGEN = New LIST_CL_AVERAGE_TANGEN(_DB, Me.TCN, Me)     '単元平均
                ' 判定_診断補助 loads the 判定_診断 set plus the 特定・補助 list, but only the 単元平均 average.
                Case メニューNO.判定_診断補助.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)            'ミニテスト
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '特定・補助
                    L_JD_SINDAN_TAN = New LIST_JD_SINDAN_TAN(_DB, prmClassId)
                    L_CL_AVERAGE_TANGEN = New LIST_CL_AVERAGE_TANGEN(_DB, Me.TCN, Me)     '単元平均
                ' 指導室_設定_偏差値計算 loads base, test, 単元観点 and ミニテスト lists. This is the same set as
                ' クラス編集_設定 and 指導室_生徒情報設定_基本設定.
                Case メニューNO.指導室_設定_偏差値計算.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)
                Case メニューNO.クラス編集_設定.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本

                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)            'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)
                ' 判定_単元 loads exactly the lists of 判定_テスト.
                Case メニューNO.判定_単元.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                ' This menu loads the same five lists as 判定_所見表表示 and クラス編集_出欠日数入力_学年指定.
                Case メニューNO.指導室_生徒情報設定_基本設定_成就度番号.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)            'ミニテスト
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)            '特定・補助

                ' クラス編集_基本設定 loads personal info, L_JD_INFO_M and the four attendance lists (D, M,
                ' S, BO) for the class. It then loads the 週案 and 時数 lists, whose scope depends on
                ' the teacher kind.
                Case メニューNO.クラス編集_基本設定.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（仮）通知表
                    L_JD_INFO_M = New LIST_JD_INFO_M(_DB, prmClassId)

                    L_JD_SYUSSEKI_D = New LIST_JD_SYUSSEKI_D(_DB, prmClassId)
                    L_JD_SYUSSEKI_M = New LIST_JD_SYUSSEKI_M(_DB, prmClassId)
                    L_JD_SYUSSEKI_S = New LIST_JD_SYUSSEKI_S(_DB, prmClassId)

                    L_JD_SYUSSEKI_BO = New LIST_JD_SYUSSEKI_BO(_DB, prmClassId)
                    ' The teacher kind from TC.D_TC_INFO is turned into a string with ToString and
                    ' compared with 先生区分.学級担任.ToID. On a match, the 週案, 週案保存本文 and 時数 lists are
                    ' built 先生単位 with an empty option. Any other kind gets クラス単位 with prmClassId.
                    ' All three use the global G_TeacherId, not prmTeacherId.
                    Select Case TC.D_TC_INFO.TeacherKbn.ToString()
                        Case 先生区分.学級担任.ToID
                            L_JD_SYUUAN = New LIST_JD_SYUUAN(_DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.先生単位, "")     '週案
                            L_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(_DB, G_TeacherId, LIST_JD_SYUUAN_SAVE.Enum週案種別.先生単位, "")   '週案保存本文
                            ' LIST_JD_JISUU takes a year before the option. The 先生単位 form passes 0
                            ' there, and the クラス単位 form below passes G_Nen.
                            L_JD_JISUU = New LIST_JD_JISUU(_DB, G_TeacherId, LIST_JD_JISUU.Enum週案種別.先生単位, 0, "")   '時数
                        Case Else
                            L_JD_SYUUAN = New LIST_JD_SYUUAN(_DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.クラス単位, prmClassId)     '週案
                            L_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(_DB, G_TeacherId, LIST_JD_SYUUAN_SAVE.Enum週案種別.クラス単位, prmClassId)   '週案保存本文

                            L_JD_JISUU = New LIST_JD_JISUU(_DB, G_TeacherId, LIST_JD_JISUU.Enum週案種別.クラス単位, G_Nen, prmClassId)   '時数
                    End Select
                ' クラス編集_基本設定_成就度動作 loads the クラス編集_基本設定 lists plus 指導評価 and 指導評定, in the same
                ' order.
                Case メニューNO.クラス編集_基本設定_成就度動作.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（仮）
                    L_JD_INFO_M = New LIST_JD_INFO_M(_DB, prmClassId)
                    L_JD_SYUSSEKI_D = New LIST_JD_SYUSSEKI_D(_DB, prmClassId)
                    L_JD_SYUSSEKI_M = New LIST_JD_SYUSSEKI_M(_DB, prmClassId)
                    L_JD_SYUSSEKI_S = New LIST_JD_SYUSSEKI_S(_DB, prmClassId)
                    L_JD_SYUSSEKI_BO = New LIST_JD_SYUSSEKI_BO(_DB, prmClassId)
                    L_JD_SIDO_HYOKA = New LIST_JD_SIDO_HYOKA(_DB, prmClassId)       '指導評価
                    L_JD_SIDO_HYOTEI = New LIST_JD_SIDO_HYOTEI(_DB, prmClassId)      '指導評定
                    ' This teacher-kind switch appears three times in LoadData with identical
                    ' bodies, so a change to one should be copied to the others.
                    Select Case TC.D_TC_INFO.TeacherKbn.ToString()
                        Case 先生区分.学級担任.ToID
                            L_JD_SYUUAN = New LIST_JD_SYUUAN(_DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.先生単位, "")     '週案
                            L_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(_DB, G_TeacherId, LIST_JD_SYUUAN_SAVE.Enum週案種別.先生単位, "")   '週案保存本文
                            L_JD_JISUU = New LIST_JD_JISUU(_DB, G_TeacherId, LIST_JD_JISUU.Enum週案種別.先生単位, 0, "")   '時数
                        Case Else
                            L_JD_SYUUAN = New LIST_JD_SYUUAN(_DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.クラス単位, prmClassId)     '週案
                            L_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(_DB, G_TeacherId, LIST_JD_SYUUAN_SAVE.Enum週案種別.クラス単位, prmClassId)   '週案保存本文
                            L_JD_JISUU = New LIST_JD_JISUU(_DB, G_TeacherId, LIST_JD_JISUU.Enum週案種別.クラス単位, G_Nen, prmClassId)   '時数
                    End Select
                ' This menu and the next one load the same three lists: base, personal info and
                ' LIST_JD_AYUMI_JIDO.
                Case メニューNO.クラス編集_所見表設定未_自立活動_理科.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（仮）

                    L_JD_AYUMI_JIDO = New LIST_JD_AYUMI_JIDO(_DB, prmClassId)
                Case メニューNO.クラス編集_所見表設定未_あゆみ自立活動_生活_外国語.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（仮）

                    L_JD_AYUMI_JIDO = New LIST_JD_AYUMI_JIDO(_DB, prmClassId)
                ' This menu and its 前期 variant both load only the base and personal-info lists.
                Case メニューNO.クラス編集_所見表設定_国語のみ.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（仮）

                Case メニューNO.クラス編集_所見表設定_国語のみ_前期.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（仮）
                ' クラス編集_所見不要 and クラス編集_所見表設定_国語未 rebuild only the base list.
                Case メニューNO.クラス編集_所見不要.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                Case メニューNO.クラス編集_所見表設定_国語未.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                ' 指導室_設定_処理_所見生成 is the widest クラス編集-style load. It covers personal info,
                ' attendance, every あゆみ list, the score, test and 単元観点 lists, and then the
                ' teacher-kind 週案 switch.
                Case メニューNO.指導室_設定_処理_所見生成.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（仮）
                    L_JD_INFO_M = New LIST_JD_INFO_M(_DB, prmClassId)
                    L_JD_SYUSSEKI_D = New LIST_JD_SYUSSEKI_D(_DB, prmClassId)
                    L_JD_SYUSSEKI_M = New LIST_JD_SYUSSEKI_M(_DB, prmClassId)
                    L_JD_SYUSSEKI_S = New LIST_JD_SYUSSEKI_S(_DB, prmClassId)
                    L_JD_SYUSSEKI_BO = New LIST_JD_SYUSSEKI_BO(_DB, prmClassId)
                    L_JD_AYUMI_HYOKA = New LIST_JD_AYUMI_HYOKA(_DB, prmClassId)     'あゆみ評価
                    L_JD_AYUMI_HYOTEI = New LIST_JD_AYUMI_HYOTEI(_DB, prmClassId)    'あゆみ評定
                    L_JD_AYUMI_JIDO = New LIST_JD_AYUMI_JIDO(_DB, prmClassId)
                    L_JD_AYUMI_SEIKATSU = New LIST_JD_AYUMI_SEIKATSU(_DB, prmClassId)  'あゆみ生活
                    L_JD_AYUMI_TOKUGAKU = New LIST_JD_AYUMI_TOKUGAKU(_DB, prmClassId)  'あゆみ特活

                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)           'ミニテスト
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)            'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)   '単元観点

                    ' The same teacher-kind switch as in クラス編集_基本設定, with G_TeacherId as owner in
                    ' both arms.
                    Select Case TC.D_TC_INFO.TeacherKbn.ToString()
                        Case 先生区分.学級担任.ToID
                            L_JD_SYUUAN = New LIST_JD_SYUUAN(_DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.先生単位, "")     '週案
                            L_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(_DB, G_TeacherId, LIST_JD_SYUUAN_SAVE.Enum週案種別.先生単位, "")   '週案保存本文

                            L_JD_JISUU = New LIST_JD_JISUU(_DB, G_TeacherId, LIST_JD_JISUU.Enum週案種別.先生単位, 0, "")   '時数
                        Case Else
                            L_JD_SYUUAN = New LIST_JD_SYUUAN(_DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.クラス単位, prmClassId)     '週案
                            L_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(_DB, G_TeacherId, LIST_JD_SYUUAN_SAVE.Enum週案種別.クラス単位, prmClassId)   '週案保存本文

                            L_JD_JISUU = New LIST_JD_JISUU(_DB, G_TeacherId, LIST_JD_JISUU.Enum週案種別.クラス単位, G_Nen, prmClassId)   '時数
                    End Select
                ' 指導室_所見記入 loads no L_JD_INFO, only the base list and the あゆみ 評価, 評定 and JIDO
                ' lists.
                Case メニューNO.指導室_所見記入.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_AYUMI_HYOKA = New LIST_JD_AYUMI_HYOKA(_DB, prmClassId)     'あゆみ評価
                    L_JD_AYUMI_HYOTEI = New LIST_JD_AYUMI_HYOTEI(_DB, prmClassId)    'あゆみ評定
                    L_JD_AYUMI_JIDO = New LIST_JD_AYUMI_JIDO(_DB, prmClassId)
                ' クラス編集_特別活動_通知表 loads three attendance lists without BO, and adds the あゆみ and 指導
                ' 特活 lists to the 指導評価 and 指導評定 lists.
                Case メニューNO.クラス編集_特別活動_通知表.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（仮）
                    L_JD_SYUSSEKI_D = New LIST_JD_SYUSSEKI_D(_DB, prmClassId)
                    L_JD_SYUSSEKI_M = New LIST_JD_SYUSSEKI_M(_DB, prmClassId)
                    L_JD_SYUSSEKI_S = New LIST_JD_SYUSSEKI_S(_DB, prmClassId)
                    L_JD_SIDO_HYOKA = New LIST_JD_SIDO_HYOKA(_DB, prmClassId)       '指導評価
                    L_JD_SIDO_HYOTEI = New LIST_JD_SIDO_HYOTEI(_DB, prmClassId)      '指導評定

                    L_JD_AYUMI_TOKUGAKU = New LIST_JD_AYUMI_TOKUGAKU(_DB, prmClassId)
                    L_JD_SIDO_TOKUGAKU = New LIST_JD_SIDO_TOKUGAKU(_DB, prmClassId)
                ' クラス編集_成就度動作 loads the attendance lists last, after the score, test and 単元観点
                ' lists that take Me.
                Case メニューNO.クラス編集_成就度動作.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（仮）
                    L_JD_AYUMI_HYOKA = New LIST_JD_AYUMI_HYOKA(_DB, prmClassId)     'あゆみ評価
                    L_JD_AYUMI_HYOTEI = New LIST_JD_AYUMI_HYOTEI(_DB, prmClassId)    'あゆみ評定
                    L_JD_SIDO_HYOKA = New LIST_JD_SIDO_HYOKA(_DB, prmClassId)       '指導評価
                    L_JD_SIDO_HYOTEI = New LIST_JD_SIDO_HYOTEI(_DB, prmClassId)      '指導評定
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)            'ミニテスト
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '特定・補助
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)            'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)   '単元観点
                    L_JD_SYUSSEKI_D = New LIST_JD_SYUSSEKI_D(_DB, prmClassId)
                    L_JD_SYUSSEKI_M = New LIST_JD_SYUSSEKI_M(_DB, prmClassId)
                    L_JD_SYUSSEKI_S = New LIST_JD_SYUSSEKI_S(_DB, prmClassId)
                ' クラス編集_学校行事 loads base, personal info and LIST_JD_AYUMI_JIDO.
                Case メニューNO.クラス編集_学校行事.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（仮）
                    L_JD_AYUMI_JIDO = New LIST_JD_AYUMI_JIDO(_DB, prmClassId)
                ' This branch builds L_JD_BASE with "" while the test and ミニテスト lists use
                ' prmClassId. Class-level lists are therefore built from two different class
                ' arguments.
                Case メニューNO.指導室_生徒情報設定_基本設定_成就度動作.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, "", True)     '基本
                    L_JD_SINDAN_TAN = New LIST_JD_SINDAN_TAN(_DB, "")
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)            'ミニテスト
                    L_JD_SINDAN_TAN = New LIST_JD_SINDAN_TAN(_DB, prmClassId)
                    L_CL_AVERAGE = New LIST_CL_AVERAGE(_DB, Me.TCN, Me)                 '平均
                    L_CL_AVERAGE_TANGEN = New LIST_CL_AVERAGE_TANGEN(_DB, Me.TCN, Me)     '単元平均
                ' This is the only branch that passes False as the last argument of LIST_JD_BASE,
                ' and it loads nothing else.
                Case メニューNO.指導室_処理_総括計算評価確定.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, False)     '基本
                ' クラス編集_出欠日数入力_学年指定 loads score and test lists but, despite its name, no
                ' attendance lists.
                Case メニューNO.クラス編集_出欠日数入力_学年指定.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)            'ミニテスト
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '特定・補助

                ' 指導室_理科確認 loads personal info with the test and 単元観点 lists.
                Case メニューNO.指導室_理科確認.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（仮）
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                ' クラス編集_欠席 loads personal info, three attendance lists and LIST_JD_AYUMI_JIDO.
                Case メニューNO.クラス編集_欠席.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)
                    L_JD_SYUSSEKI_D = New LIST_JD_SYUSSEKI_D(_DB, prmClassId)
                    L_JD_SYUSSEKI_M = New LIST_JD_SYUSSEKI_M(_DB, prmClassId)
                    L_JD_SYUSSEKI_S = New LIST_JD_SYUSSEKI_S(_DB, prmClassId)
                    L_JD_AYUMI_JIDO = New LIST_JD_AYUMI_JIDO(_DB, prmClassId)
                ' 指導室_テスト確認 needs only the base and test lists.
                Case メニューNO.指導室_テスト確認.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                ' クラス編集_欠席_成就度_動作表記 combines the あゆみ and 指導 評価/評定 lists with 特定・補助 scores and
                ' three attendance lists.
                Case メニューNO.クラス編集_欠席_成就度_動作表記.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（仮）
                    L_JD_AYUMI_HYOKA = New LIST_JD_AYUMI_HYOKA(_DB, prmClassId)     'あゆみ評価
                    L_JD_AYUMI_HYOTEI = New LIST_JD_AYUMI_HYOTEI(_DB, prmClassId)    'あゆみ評定
                    L_JD_SIDO_HYOKA = New LIST_JD_SIDO_HYOKA(_DB, prmClassId)       '指導評価
                    L_JD_SIDO_HYOTEI = New LIST_JD_SIDO_HYOTEI(_DB, prmClassId)      '指導評定
                    L_JD_AYUMI_JIDO = New LIST_JD_AYUMI_JIDO(_DB, prmClassId)
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '特定・補助
                    L_JD_SYUSSEKI_D = New LIST_JD_SYUSSEKI_D(_DB, prmClassId)
                    L_JD_SYUSSEKI_M = New LIST_JD_SYUSSEKI_M(_DB, prmClassId)
                    L_JD_SYUSSEKI_S = New LIST_JD_SYUSSEKI_S(_DB, prmClassId)

                ' For 学級担任 the inner Case is empty. This menu then loads no lists at all, not even
                ' the base list, and only L_CL_INFO and D_CL_INFO are refreshed. Any other teacher
                ' kind gets base, personal info and attendance lists.
                Case メニューNO.教科担任_所見入力_教師用.ToID
                    Select Case TC.D_TC_INFO.TeacherKbn.ToString()
                        Case 先生区分.学級担任.ToID
                        Case Else
                            L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)             '基本
                            L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（仮）
                            L_JD_SYUSSEKI_D = New LIST_JD_SYUSSEKI_D(_DB, prmClassId)
                            L_JD_SYUSSEKI_M = New LIST_JD_SYUSSEKI_M(_DB, prmClassId)
                            L_JD_SYUSSEKI_S = New LIST_JD_SYUSSEKI_S(_DB, prmClassId)
                    End Select

                ' This switch reads the teacher kind from ComDB.DBGlobal.G_TC rather than TC, and
                ' every list here is owned by prmTeacherId. The base list is built before the
                ' switch, so it is loaded for both teacher kinds.
                Case メニューNO.教科担任_教科編集.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)             '基本
                    Select Case ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString()
                        ' 学級担任 loads the whole subject, 週案, memo, 時数, 時間割 and コマ set at 先生単位
                        ' scope, with year 0 where a year is taken. The 準拠 list is the exception:
                        ' it uses 学担専科.
                        Case 先生区分.学級担任.ToID
                            'JD_MSUBJ
                            L_JD_MSUBJECT = New LIST_JD_MSUBJECT(_DB, prmTeacherId, LIST_JD_MSUBJECT.Enum週案種別.先生単位, 0, "")
                            'JD_SYUUAN
                            L_JD_SYUUAN = New LIST_JD_SYUUAN(_DB, prmTeacherId, LIST_JD_SYUUAN.Enum週案種別.先生単位, "")
                            'JD_SYUUAN_SAVE
                            L_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(_DB, prmTeacherId, LIST_JD_SYUUAN_SAVE.Enum週案種別.先生単位, "")
                            'JD_SYUUAN_MEMO 
                            L_JD_SYUUAN_MEMO = New LIST_JD_SYUUAN_MEMO(_DB, prmTeacherId, LIST_JD_SYUUAN_MEMO.Enum週案種別.先生単位, "")
                            'JD_JISUU
                            L_JD_JISUU = New LIST_JD_JISUU(_DB, prmTeacherId, LIST_JD_JISUU.Enum週案種別.先生単位, 0, "")
                            'JD_JIKANWARI 
                            L_JD_JIKANWARI = New LIST_JD_JIKANWARI(_DB, prmTeacherId, LIST_JD_JIKANWARI.Enum週案種別.先生単位, " ")
                            'JD_JIKANWARI_NAME
                            L_JD_JIKANWARI_NAME = New LIST_JD_JIKANWARI_NAME(_DB, prmTeacherId, LIST_JD_JIKANWARI_NAME.Enum週案種別.先生単位, "")
                            'JD_JIKANWARI_KOMA
                            L_JD_JIKANWARI_KOMA = New LIST_JD_JIKANWARI_KOMA(_DB, prmTeacherId, LIST_JD_JIKANWARI_KOMA.Enum週案種別.先生単位, "")
                            'JD_SYUUAN_KOMA
                            L_JD_SYUUAN_KOMA = New LIST_JD_SYUUAN_KOMA(_DB, prmTeacherId, LIST_JD_SYUUAN_KOMA.Enum週案種別.先生単位, "")
                            'JD_SYUUAN_JUNKYO
                            L_JD_SYUUAN_JUNKYO = New LIST_JD_SYUUAN_JUNKYO(_DB, prmTeacherId, LIST_JD_SYUUAN_JUNKYO.Enum週案種別.学担専科)
                            ' LIST_JD_MSUBJECT_MASTER takes no scope enum. This branch passes year
                            ' 0 and an empty class, while the other branch passes G_Nen and
                            ' G_ClassId.
                            L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(_DB, prmTeacherId, 0, "")

                            ' LoadZenko runs last in both teacher-kind branches, after the subject
                            ' and master lists are assigned.
                            LoadZenko() '教科用中項目マスタの取得
                        Case Else
                            ' With no G_JidoId, the lists are scoped to the class. With a
                            ' G_JidoId, they are scoped to that child (児童単位), and a parallel set
                            ' of C_ fields is loaded at class scope, so the screen holds both the
                            ' child's rows and the class rows.
                            If String.IsNullOrEmpty(G_JidoId) Then
                                L_JD_SYUUAN = New LIST_JD_SYUUAN(_DB, prmTeacherId, LIST_JD_SYUUAN.Enum週案種別.クラス単位, prmClassId)
                                L_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(_DB, prmTeacherId, LIST_JD_SYUUAN_SAVE.Enum週案種別.クラス単位, prmClassId)
                                L_JD_SYUUAN_MEMO = New LIST_JD_SYUUAN_MEMO(_DB, prmTeacherId, LIST_JD_SYUUAN_MEMO.Enum週案種別.クラス単位, prmClassId)
                                L_JD_JISUU = New LIST_JD_JISUU(_DB, prmTeacherId, LIST_JD_JISUU.Enum週案種別.クラス単位, G_Nen, prmClassId)
                                L_JD_JIKANWARI = New LIST_JD_JIKANWARI(_DB, prmTeacherId, LIST_JD_JIKANWARI.Enum週案種別.クラス単位, G_ClassId)
                                L_JD_JIKANWARI_NAME = New LIST_JD_JIKANWARI_NAME(_DB, prmTeacherId, LIST_JD_JIKANWARI_NAME.Enum週案種別.クラス単位, prmClassId)
                                L_JD_JIKANWARI_KOMA = New LIST_JD_JIKANWARI_KOMA(_DB, prmTeacherId, LIST_JD_JIKANWARI_KOMA.Enum週案種別.クラス単位, prmClassId)
                                L_JD_SYUUAN_KOMA = New LIST_JD_SYUUAN_KOMA(_DB, prmTeacherId, LIST_JD_SYUUAN_KOMA.Enum週案種別.クラス単位, prmClassId)
                            Else
                                ' In child scope, G_JidoId takes the place of the class id as the
                                ' option for every list.
                                L_JD_SYUUAN = New LIST_JD_SYUUAN(_DB, prmTeacherId, LIST_JD_SYUUAN.Enum週案種別.児童単位, G_JidoId)
                                L_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(_DB, prmTeacherId, LIST_JD_SYUUAN_SAVE.Enum週案種別.児童単位, G_JidoId)
                                L_JD_SYUUAN_MEMO = New LIST_JD_SYUUAN_MEMO(_DB, prmTeacherId, LIST_JD_SYUUAN_MEMO.Enum週案種別.児童単位, G_JidoId)
                                L_JD_JISUU = New LIST_JD_JISUU(_DB, prmTeacherId, LIST_JD_JISUU.Enum週案種別.児童単位, G_Nen, G_JidoId)
                                ' Only 時数 has a fallback. When the child-scoped list has no rows,
                                ' it is rebuilt at class scope and then relabelled with 児童単位 and
                                ' G_JidoId. Example: a child with no saved hours gives Count 0, so
                                ' the class rows are loaded, then _SyuuanType and _Option are
                                ' overwritten. Other child-scoped lists stay as loaded even when
                                ' empty.
                                If L_JD_JISUU.LIST.Count = 0 Then
                                    L_JD_JISUU = New LIST_JD_JISUU(_DB, prmTeacherId, LIST_JD_JISUU.Enum週案種別.クラス単位, G_Nen, prmClassId)
                                    ' Both fields are set after construction, so the constructor
                                    ' loaded with class scope. Only code that reads these fields
                                    ' afterwards sees the child scope and id.
                                    L_JD_JISUU._SyuuanType = LIST_JD_JISUU.Enum週案種別.児童単位
                                    L_JD_JISUU._Option = G_JidoId
                                End If
                                L_JD_JIKANWARI = New LIST_JD_JIKANWARI(_DB, G_TeacherId, LIST_JD_JIKANWARI.Enum週案種別.児童単位, G_JidoId)
                                L_JD_JIKANWARI_NAME = New LIST_JD_JIKANWARI_NAME(_DB, prmTeacherId, LIST_JD_JIKANWARI_NAME.Enum週案種別.児童単位, G_JidoId)
                                L_JD_JIKANWARI_KOMA = New LIST_JD_JIKANWARI_KOMA(_DB, prmTeacherId, LIST_JD_JIKANWARI_KOMA.Enum週案種別.児童単位, G_JidoId)
                                L_JD_SYUUAN_KOMA = New LIST_JD_SYUUAN_KOMA(_DB, prmTeacherId, LIST_JD_SYUUAN_KOMA.Enum週案種別.児童単位, G_JidoId)
                                'クラスからも読み込み
                                C_JD_SYUUAN = New LIST_JD_SYUUAN(_DB, prmTeacherId, LIST_JD_SYUUAN.Enum週案種別.クラス単位, prmClassId)
                                ' The C_ fields are assigned only in this child branch. On every
                                ' other path through LoadData they keep the values from an earlier
                                ' call.
                                C_JD_JIKANWARI = New LIST_JD_JIKANWARI(_DB, prmTeacherId, LIST_JD_JIKANWARI.Enum週案種別.クラス単位, G_ClassId)
                                C_JD_JIKANWARI_NAME = New LIST_JD_JIKANWARI_NAME(_DB, prmTeacherId, LIST_JD_JIKANWARI_NAME.Enum週案種別.クラス単位, prmClassId)
                                C_JD_JIKANWARI_KOMA = New LIST_JD_JIKANWARI_KOMA(_DB, prmTeacherId, LIST_JD_JIKANWARI_KOMA.Enum週案種別.クラス単位, prmClassId)
                                C_JD_SYUUAN_KOMA = New LIST_JD_SYUUAN_KOMA(_DB, prmTeacherId, LIST_JD_SYUUAN_KOMA.Enum週案種別.クラス単位, prmClassId)
                                C_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(_DB, G_TeacherId, LIST_JD_SYUUAN_SAVE.Enum週案種別.クラス単位, prmClassId)
                                C_JD_SYUUAN_MEMO = New LIST_JD_SYUUAN_MEMO(_DB, G_TeacherId, LIST_JD_SYUUAN_MEMO.Enum週案種別.クラス単位, prmClassId)

                            End If
                            'JD_MSUBJ
                            L_JD_MSUBJECT = New LIST_JD_MSUBJECT(_DB, prmTeacherId, LIST_JD_MSUBJECT.Enum週案種別.クラス単位, G_Nen, prmClassId)
                            'JD_MSUBJ_MASTER
                            L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(_DB, prmTeacherId, G_Nen, G_ClassId)
                            'JD_SYUUAN_JUNKYO
                            L_JD_SYUUAN_JUNKYO = New LIST_JD_SYUUAN_JUNKYO(_DB, prmTeacherId, LIST_JD_SYUUAN_JUNKYO.Enum週案種別.学担専科)
                            '中項目の部分
                            L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)
                            ' L_JD_INFO and the D, M and S attendance lists are loaded for any
                            ' non-学級担任 kind, with or without a selected child. The 学級担任 branch
                            ' does not load them.
                            L_JD_SYUSSEKI_D = New LIST_JD_SYUSSEKI_D(_DB, prmClassId)
                            L_JD_SYUSSEKI_M = New LIST_JD_SYUSSEKI_M(_DB, prmClassId)
                            L_JD_SYUSSEKI_S = New LIST_JD_SYUSSEKI_S(_DB, prmClassId)

                            LoadZenko() '教科用中項目マスタの取得
                    End Select
                ' The school-wide menus pass the literal owner "ZENKO" with 全校 scope and year 0.
                ' They build no base list and nothing from prmClassId, although D_CL_INFO is still
                ' looked up above when a class id is given. LIST_JD_SJISUU and LIST_JD_SYUUAN_OPEN
                ' take only _DB.
                Case メニューNO.教科担任_全校対応.ToID
                    L_JD_MSUBJECT = New LIST_JD_MSUBJECT(_DB, "ZENKO", LIST_JD_MSUBJECT.Enum週案種別.全校, 0, "")
                    L_JD_JIKANWARI = New LIST_JD_JIKANWARI(_DB, "ZENKO", LIST_JD_JIKANWARI.Enum週案種別.全校, "")
                    L_JD_JIKANWARI_NAME = New LIST_JD_JIKANWARI_NAME(_DB, "ZENKO", LIST_JD_JIKANWARI_NAME.Enum週案種別.全校, "")
                    L_JD_JIKANWARI_KOMA = New LIST_JD_JIKANWARI_KOMA(_DB, "ZENKO", LIST_JD_JIKANWARI_KOMA.Enum週案種別.全校, "")
                    L_JD_JISUU = New LIST_JD_JISUU(_DB, "ZENKO", LIST_JD_JISUU.Enum週案種別.全校, 0, "")
                    L_JD_SYUUAN_JUNKYO = New LIST_JD_SYUUAN_JUNKYO(_DB, "", LIST_JD_SYUUAN_JUNKYO.Enum週案種別.全校)
                    L_JD_SJISUU = New LIST_JD_SJISUU(_DB)
                    L_JD_SYUUAN_OPEN = New LIST_JD_SYUUAN_OPEN(_DB)
                    L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(_DB, "ZENKO", 0, "")


                ' This branch loads exactly the lists of 教科担任_全校対応. Within LoadData, the two menus
                ' differ only in the _MenuNo value recorded.
                Case メニューNO.教科担任_全校対応_教師用.ToID
                    L_JD_MSUBJECT = New LIST_JD_MSUBJECT(_DB, "ZENKO", LIST_JD_MSUBJECT.Enum週案種別.全校, 0, "")
                    L_JD_JIKANWARI = New LIST_JD_JIKANWARI(_DB, "ZENKO", LIST_JD_JIKANWARI.Enum週案種別.全校, "")
                    L_JD_JIKANWARI_NAME = New LIST_JD_JIKANWARI_NAME(_DB, "ZENKO", LIST_JD_JIKANWARI_NAME.Enum週案種別.全校, "")
                    L_JD_JIKANWARI_KOMA = New LIST_JD_JIKANWARI_KOMA(_DB, "ZENKO", LIST_JD_JIKANWARI_KOMA.Enum週案種別.全校, "")
                    L_JD_JISUU = New LIST_JD_JISUU(_DB, "ZENKO", LIST_JD_JISUU.Enum週案種別.全校, 0, "")
                    L_JD_SYUUAN_JUNKYO = New LIST_JD_SYUUAN_JUNKYO(_DB, "", LIST_JD_SYUUAN_JUNKYO.Enum週案種別.全校)
                    L_JD_SJISUU = New LIST_JD_SJISUU(_DB)
                    L_JD_SYUUAN_OPEN = New LIST_JD_SYUUAN_OPEN(_DB)
                    L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(_DB, "ZENKO", 0, "")


                ' 児童の記録の一覧・個人の画面（総合的な学習の時間・外国語活動・身体体力）
                Case メニューNO.総合的な学習の時間の記録.ToID, メニューNO.外国語補助簿入力.ToID, メニューNO._24_外国語活動の記録.ToID, メニューNO._25_身体体力の記録.ToID
                    ' A Case with several values matches when prmMenuNo.ToID equals any one of
                    ' them, so all four record menus share this load.
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報
                    L_JD_AYUMI_JIDO = New LIST_JD_AYUMI_JIDO(_DB, prmClassId)
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '特定・補助
                ' 通知表の作成（児童ごとの入力・生活の記録の一覧）：あゆみ・出欠・記録と、評価の貼り付けに使うテスト・補助簿
                Case メニューNO.通知表の作成.ToID, メニューNO.学校生活部評価入力.ToID
                    ' 通知表の作成 and 学校生活部評価入力 load every attendance and あゆみ list together with the
                    ' test, 特定・補助 and 単元観点 lists.
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報
                    L_JD_INFO_M = New LIST_JD_INFO_M(_DB, prmClassId)
                    L_JD_SYUSSEKI_D = New LIST_JD_SYUSSEKI_D(_DB, prmClassId)
                    L_JD_SYUSSEKI_M = New LIST_JD_SYUSSEKI_M(_DB, prmClassId)
                    L_JD_SYUSSEKI_S = New LIST_JD_SYUSSEKI_S(_DB, prmClassId)
                    L_JD_SYUSSEKI_BO = New LIST_JD_SYUSSEKI_BO(_DB, prmClassId)
                    L_JD_AYUMI_HYOKA = New LIST_JD_AYUMI_HYOKA(_DB, prmClassId)     'あゆみ評価
                    L_JD_AYUMI_HYOTEI = New LIST_JD_AYUMI_HYOTEI(_DB, prmClassId)    'あゆみ評定
                    L_JD_AYUMI_JIDO = New LIST_JD_AYUMI_JIDO(_DB, prmClassId)
                    L_JD_AYUMI_SEIKATSU = New LIST_JD_AYUMI_SEIKATSU(_DB, prmClassId)  'あゆみ生活
                    L_JD_AYUMI_TOKUGAKU = New LIST_JD_AYUMI_TOKUGAKU(_DB, prmClassId)  'あゆみ特活
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)            'テスト
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '特定・補助
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)    '単元観点
                ' 得点の集計と分析（テスト得点集計表・評価一覧表・成績診断シート・評価基準の設定）：テスト・補助簿・平均・診断・メモ
                Case メニューNO.テスト得点集計表_観点別.ToID, メニューNO.テスト得点集計表_単元別.ToID, メニューNO.評価一覧表.ToID, _
                     メニューNO.成績診断シート_観点別.ToID, メニューNO.成績診断シート_単元別.ToID, メニューNO.成績診断シート_観点別単元別.ToID, _
                     メニューNO.評価基準の設定.ToID
                    ' Seven analysis menus share this load. It is the only Case that combines
                    ' L_JD_INFO with both score kinds, LIST_JD_SINDAN_TAN and both average lists.
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)                '個人情報（チャートのメモ）
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)           'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)        '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)            'ミニテスト
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '特定・補助
                    L_JD_SINDAN_TAN = New LIST_JD_SINDAN_TAN(_DB, prmClassId)
                    L_CL_AVERAGE_TANGEN = New LIST_CL_AVERAGE_TANGEN(_DB, Me.TCN, Me)     '単元平均
                    L_CL_AVERAGE = New LIST_CL_AVERAGE(_DB, Me.TCN, Me)                 '平均
                ' 個別パワーアッププリント（単元の観点の評価からおすすめのプリント）：単元別と同じ
                Case メニューNO.個別パワーアッププリント.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)            'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)    '単元観点
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '特定・補助
                ' 単元テストの得点入力（単元別入力・集計表入力）と補助簿の一覧
                Case メニューNO.単元テスト_単元別入力.ToID, メニューNO.単元テスト_集計表入力.ToID, メニューNO.補助簿入力.ToID
                    ' These three input menus are the only multi-value Case that loads both the 特定
                    ' and the 特定・補助 score lists.
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)            'テスト
                    L_JD_TOKUTEN_SYO = New LIST_JD_TOKUTEN_SYO(_DB, prmClassId)    '特定
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)         '特定・補助
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)    '単元観点
                ' クラス編集_道徳 loads the base list and the two 道徳 lists, all for prmClassId.
                Case メニューNO.クラス編集_道徳.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_DOTOKU_HOJOBO = New LIST_JD_DOTOKU_HOJOBO(_DB, prmClassId)
                    L_JD_DOTOKU_MEMO = New LIST_JD_DOTOKU_MEMO(_DB, prmClassId)
                ' 指導室_生徒情報設定_得点補助 loads the base list with the 特定・補助 scores and their memo list.
                Case メニューNO.指導室_生徒情報設定_得点補助.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)
                    L_JD_HOJO_MEMO = New LIST_JD_HOJO_MEMO(_DB, prmClassId)

                ' 指導室_生徒情報設定_基本設定 loads the same four lists as 指導室_設定_偏差値計算.
                Case メニューNO.指導室_生徒情報設定_基本設定.ToID
                    L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId, True)     '基本
                    L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)            'テスト
                    L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(_DB, Me)    '単元観点
                    L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)         'ミニテスト

            End Select

        Catch ex As Exception
            ' Throw with no operand rethrows the same exception and keeps its stack trace. Nothing
            ' is rolled back, so lists assigned before the failure stay on the instance, and the
            ' mini-test step below is skipped.
            Throw
        End Try

        ' This check runs after every branch, including menus that matched no Case. The outer If
        ' guards TCN, and AndAlso keeps MiniTestMode from being read when L_TC_TANGEN is Nothing.
        If TCN IsNot Nothing Then
            If TCN.L_TC_TANGEN IsNot Nothing AndAlso TCN.L_TC_TANGEN.MiniTestMode = True Then
                ' MiniTestHanei runs only after the branch has finished assigning, so it sees
                ' whatever lists this call and any earlier call left on the instance.
                MiniTestHanei()
            End If

        End If

    End Sub


End Class
