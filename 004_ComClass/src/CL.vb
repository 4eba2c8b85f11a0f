' Holds the data one class works with, as settable auto-properties: class records and averages,
' per-student lists of test and unit results, summaries, guidance records, attendance, seating,
' memos and teaching hours, plus SY, TC and TCN references. No code here fills or checks these
' members, so each starts as Nothing until something assigns it. Because CL is declared Partial,
' its other declarations share these properties and the private database fields at the end.
Imports ComLib.clsDefine
Imports ComShare.CS

Partial Public Class CL

#Region ""

    Public Property SY As TaldeLix.SY
    Public Property TC As ComTeacher.TC
    Public Property TCN As ComTeacher.TCN

#End Region

#Region "学級"
    ''' <summary>
    ''' L_CL_INFO holds a list of class records while D_CL_INFO holds one CL_INFO; nothing here
    ''' keeps D_CL_INFO in step with any entry of the list.
    ''' </summary>
    Public Property L_CL_INFO As LIST_CL_INFO
    Public Property D_CL_INFO As CL_INFO

    Public Property L_CL_AVERAGE As LIST_CL_AVERAGE                         '学級平均点マスタ
    Public Property L_CL_AVERAGE_TANGEN As LIST_CL_AVERAGE_TANGEN           '学級平均点マスタ(単元ごと)

    Public Property L_CL_CRT As LIST_CL_CRT                                 'クラス設定登録情報
#End Region

#Region "児童"

    Public Property L_JD_BASE As LIST_JD_BASE

    ' 児童情報
    Public Property L_JD_INFO As LIST_JD_INFO
    ' 児童情報
    Public Property L_JD_INFO_M As LIST_JD_INFO_M

    Public Property L_JD_TEST As LIST_JD_TEST '児童テストデータ

    Public Property L_JD_TANGEN As LIST_JD_TANGEN '単元別結果
    Public Property L_JD_KANTEN As LIST_JD_KANTEN '観点別結果
    Public Property L_JD_TANGEN_KANTEN As LIST_JD_TANGEN_KANTEN '単元観点別結果
    ''' <summary>
    ''' Uses the same list type as L_JD_TANGEN_KANTEN, so added rows stay in a separate instance
    ''' from the existing ones.
    ''' </summary>
    Public Property N_JD_TANGEN_KANTEN As LIST_JD_TANGEN_KANTEN '単元観点別結果(追加分)

    Public Property L_JD_SUBJECT As LIST_JD_SUBJECT '教科別結果

    Public Property L_JD_TOKUTEN_SYO As LIST_JD_TOKUTEN_SYO  '総括(得点) 
    Public Property L_JD_AYUMI_HYOKA As LIST_JD_AYUMI_HYOKA  '総括(歩み 評価) 
    Public Property L_JD_AYUMI_HYOTEI As LIST_JD_AYUMI_HYOTEI  '総括(歩み 評定) 
    Public Property L_JD_AYUMI_JIDO As LIST_JD_AYUMI_JIDO  '総括(児童の記録 評価) 
    Public Property L_JD_AYUMI_SEIKATSU As LIST_JD_AYUMI_SEIKATSU  '総括(生活の様子) 
    Public Property L_JD_AYUMI_TOKUGAKU As LIST_JD_AYUMI_TOKUGAKU  '総括(特記事項) 

    Public Property L_JD_CRT As LIST_JD_CRT '児童設定登録（プロジェクトID(プロジェクト名)無視)
    Public Property L_JD_SIDO_HYOKA As LIST_JD_SIDO_HYOKA '指導記録(項目 評価)
    Public Property L_JD_SIDO_HYOTEI As LIST_JD_SIDO_HYOTEI '指導記録(項目 評定)
    Public Property L_JD_SIDO_TOKUGAKU As LIST_JD_SIDO_TOKUGAKU '指導記録(特記事項)

    Public Property L_JD_SINDAN_TAN As LIST_JD_SINDAN_TAN '診断標準化_単元情報
    Public Property L_JD_SYUSSEKI_D As LIST_JD_SYUSSEKI_D '出席(出席日数)  
    Public Property L_JD_SYUSSEKI_BO As LIST_JD_SYUSSEKI_BO '出席(出席簿番号)
    Public Property L_JD_SYUSSEKI_M As LIST_JD_SYUSSEKI_M '出席(読み込みデータ)
    Public Property L_JD_SYUSSEKI_S As LIST_JD_SYUSSEKI_S '出席(終了時点)
    Public Property L_JD_TEICHAKU As LIST_JD_TEICHAKU '出席(遅刻早退)

    Public Property L_JD_TOKUTEN_HOJO As LIST_JD_TOKUTEN_HOJO '得点補助
    Public Property L_JD_GAKUTORE As LIST_JD_GAKUTORE '学取

    Public Property L_JD_TOKUTEN_MINI As LIST_JD_TOKUTEN_MINI '100点対応テスト
    Public Property L_JD_HOJO_MEMO As LIST_JD_HOJO_MEMO '補助メモ

    Public Property L_JD_ZASEKI As LIST_JD_ZASEKI '座席

    '度数分布(補助簿)
    Public Property L_JD_DOTOKU_HOJOBO As LIST_JD_DOTOKU_HOJOBO
    Public Property L_JD_DOTOKU_MEMO As LIST_JD_DOTOKU_MEMO '度数分布(メモ)

    Public Property L_JD_SYUUAN As LIST_JD_SYUUAN
    Public Property L_JD_SYUUAN_SAVE As LIST_JD_SYUUAN_SAVE


    ''科目ごとの持ち時数　保存
    Public Property L_JD_SJISUU As LIST_JD_SJISUU
    Public Property L_JD_JISUU As LIST_JD_JISUU
    ''' <summary>
    ''' Z_JD_JISUU has the same type as L_JD_JISUU but is a separate property, so the two hour lists
    ''' can hold different contents.
    ''' </summary>
    Public Property Z_JD_JISUU As LIST_JD_JISUU

#End Region

#Region "DBアクセス"
    ''' <summary>
    ''' These fields are private with no accessors here, so only CL's own declarations can read or
    ''' set the database object, menu number and class id.
    ''' </summary>
    Private _DB As ComLib.DB.clsDB
    Private _MenuNo As clsCst.メニューNO
    Private _ClassId As String

#End Region

End Class
