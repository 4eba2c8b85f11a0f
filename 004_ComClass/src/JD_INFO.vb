Imports ComLib
Imports System.Text
 '-------------------------------------------------
 '　児童の生活記録簿_基本情報登録クラス
 '-------------------------------------------------
Public Class JD_INFO
    'プロパティ項目
    ''児童ID
    Public Property JidoId As String = String.Empty
    ''学齢
    Public Property Gaki As Integer = -1
    ''診断_年齢
    Private _Sinnen As Integer = -1
    ''' <summary>
    ''' Each editable item follows the same pattern: a private backing field holds the value, and
    ''' the setter writes it and sets ModFlg to 1 only when the new value differs from the stored
    ''' one. For example, _Sinnen starts at -1. Assigning 7 stores 7 and sets ModFlg to 1. Assigning
    ''' 7 again changes nothing. Assigning -1 to a fresh object does not mark it modified either.
    ''' </summary>
    Property Sinnen As Integer
        Get
            Return _Sinnen
        End Get
        Set(value As Integer)
            ' This guard makes repeated assignment of an unchanged value harmless. Reloading the
            ' same data into the object therefore does not make updateD_JIDO_INFO issue an UPDATE.
            If value <> _Sinnen Then
                _Sinnen = value
                ' The setter only ever raises ModFlg to 1. Clearing it back to 0 happens only in
                ' updateD_JIDO_INFO, after a save succeeds.
                ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' Sinnen, Sintuki and Sinhi are three separate integers, all starting at -1. They go to three
    ''' separate columns through gfncNullCnvInt after ToString, so -1 reaches the SQL builder as the
    ''' text "-1".
    ''' </summary>
    Private _Sintuki As Integer = -1
    Property Sintuki As Integer
        Get
            Return _Sintuki
        End Get
        Set(value As Integer)
            If value <> _Sintuki Then
                _Sintuki = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same change-tracking rule as Sinnen. A change to any one of the three parts alone is enough
    ''' to flag the record.
    ''' </summary>
    Private _Sinhi As Integer = -1
    Property Sinhi As Integer
        Get
            Return _Sinhi
        End Get
        Set(value As Integer)
            If value <> _Sinhi Then
                _Sinhi = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''診断_内容
    Private _SGnaiyo As String = String.Empty
    ''' <summary>
    ''' This is the first of the string-valued items. The same guard applies, with VB string
    ''' comparison rules.
    ''' </summary>
    Property SGnaiyo As String
        Get
            Return _SGnaiyo
        End Get
        Set(value As String)
            ' VB string comparison treats Nothing as equal to an empty string. Assigning Nothing
            ' while the field is still String.Empty is therefore not a change: the field keeps
            ' String.Empty and ModFlg is untouched.
            If value <> _SGnaiyo Then
                _SGnaiyo = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''診断_見方
    Private _SKanten As String = String.Empty
    Property SKanten As String
        Get
            Return _SKanten
        End Get
        Set(value As String)
            If value <> _SKanten Then
                _SKanten = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''診断_評価
    Private _SHyouka As String = String.Empty
    Property SHyouka As String
        Get
            Return _SHyouka
        End Get
        Set(value As String)
            If value <> _SHyouka Then
                _SHyouka = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''診断総合評価
    Private _SougouHyoka As String = String.Empty
    ''' <summary>
    ''' SougouHyoka flags the record and is copied by CopyProperty. InsertData and UpdateData do not
    ''' list it among their columns.
    ''' </summary>
    Property SougouHyoka As String
        Get
            Return _SougouHyoka
        End Get
        Set(value As String)
            If value <> _SougouHyoka Then
                _SougouHyoka = value
                ModFlg = 1
            End If
        End Set
    End Property
    '' 口座のメモ
    Private _ChartMemo As String = String.Empty
    ''' <summary>
    ''' ChartMemo is written to its own column in both InsertData and UpdateData, through
    ''' gfncNullCnvStr.
    ''' </summary>
    Property ChartMemo As String
        Get
            Return _ChartMemo
        End Get
        Set(value As String)
            If value <> _ChartMemo Then
                _ChartMemo = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''学習
    Private _Study As String = String.Empty
    ''' <summary>
    ''' Study and Life are plain string items. They follow the common setter rule and are sent
    ''' through gfncNullCnvStr when saved.
    ''' </summary>
    Property Study As String
        Get
            Return _Study
        End Get
        Set(value As String)
            If value <> _Study Then
                _Study = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''生活
    Private _Life As String = String.Empty
    Property Life As String
        Get
            Return _Life
        End Get
        Set(value As String)
            If value <> _Life Then
                _Life = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''学年通知表　活動・行動
    Private _GKatsudo As String = String.Empty
    ''' <summary>
    ''' The four GKatsudo/GKanten/GHyouka/GSyoken items are saved under columns of the same names,
    ''' in this order, in both SQL builders.
    ''' </summary>
    Property GKatsudo As String
        Get
            Return _GKatsudo
        End Get
        Set(value As String)
            If value <> _GKatsudo Then
                _GKatsudo = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''学年通知表　見方・考え方
    Private _GKanten As String = String.Empty
    Property GKanten As String
        Get
            Return _GKanten
        End Get
        Set(value As String)
            If value <> _GKanten Then
                _GKanten = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''学年通知表　評価
    Private _GHyouka As String = String.Empty
    Property GHyouka As String
        Get
            Return _GHyouka
        End Get
        Set(value As String)
            If value <> _GHyouka Then
                _GHyouka = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''学年通知表　所見
    Private _GSyoken As String = String.Empty
    Property GSyoken As String
        Get
            Return _GSyoken
        End Get
        Set(value As String)
            If value <> _GSyoken Then
                _GSyoken = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''健康_身長
    Private _Hight As String = String.Empty
    ''' <summary>
    ''' Hight is held as a String rather than a number. It is sent through gfncNullCnvStr like the
    ''' other text items, so any numeric formatting is up to the caller.
    ''' </summary>
    Property Hight As String
        Get
            Return _Hight
        End Get
        Set(value As String)
            If value <> _Hight Then
                _Hight = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''健康_体重
    Private _Weight As String = String.Empty
    ''' <summary>
    ''' Weight is also held as a String and handled exactly like Hight.
    ''' </summary>
    Property Weight As String
        Get
            Return _Weight
        End Get
        Set(value As String)
            If value <> _Weight Then
                _Weight = value
                ModFlg = 1
            End If
        End Set
    End Property
    '' 健康_座高
    Private _Zako As String = String.Empty
    ''' <summary>
    ''' Zako follows the same String handling as Hight and Weight.
    ''' </summary>
    Property Zako As String
        Get
            Return _Zako
        End Get
        Set(value As String)
            If value <> _Zako Then
                _Zako = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''健康_視力_右目
    Private _EyeR As String = String.Empty
    ''' <summary>
    ''' The three EyeR/EyeL/EyeB values and the three EarR/EarL/EarB values are independent strings.
    ''' Each is saved to its own column, and none is derived from the others in this class.
    ''' </summary>
    Property EyeR As String
        Get
            Return _EyeR
        End Get
        Set(value As String)
            If value <> _EyeR Then
                _EyeR = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''健康_視力_左目
    Private _EyeL As String = String.Empty
    Property EyeL As String
        Get
            Return _EyeL
        End Get
        Set(value As String)
            If value <> _EyeL Then
                _EyeL = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''健康_視力_両目
    Private _EyeB As String = String.Empty
    Property EyeB As String
        Get
            Return _EyeB
        End Get
        Set(value As String)
            If value <> _EyeB Then
                _EyeB = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''健康_聴力_右耳
    Private _EarR As String = String.Empty
    Property EarR As String
        Get
            Return _EarR
        End Get
        Set(value As String)
            If value <> _EarR Then
                _EarR = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''健康_聴力_左耳
    Private _EarL As String = String.Empty
    Property EarL As String
        Get
            Return _EarL
        End Get
        Set(value As String)
            If value <> _EarL Then
                _EarL = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''健康_聴力_両耳
    Private _EarB As String = String.Empty
    Property EarB As String
        Get
            Return _EarB
        End Get
        Set(value As String)
            If value <> _EarB Then
                _EarB = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''健康_メモ
    Private _SMemo As String = String.Empty
    ''' <summary>
    ''' SMemo is saved to its own column and follows the usual string rule.
    ''' </summary>
    Property SMemo As String
        Get
            Return _SMemo
        End Get
        Set(value As String)
            If value <> _SMemo Then
                _SMemo = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力_年齢
    Private _Tainen As Integer = -1
    ''' <summary>
    ''' Tainen, Taituki and Taihi mirror Sinnen, Sintuki and Sinhi. They are integers starting at
    ''' -1, saved as three separate columns through gfncNullCnvInt.
    ''' </summary>
    Property Tainen As Integer
        Get
            Return _Tainen
        End Get
        Set(value As Integer)
            If value <> _Tainen Then
                _Tainen = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Taituki As Integer = -1
    Property Taituki As Integer
        Get
            Return _Taituki
        End Get
        Set(value As Integer)
            If value <> _Taituki Then
                _Taituki = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Taihi As Integer = -1
    Property Taihi As Integer
        Get
            Return _Taihi
        End Get
        Set(value As Integer)
            If value <> _Taihi Then
                _Taihi = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力1-1-右
    Private _Tai11R As String = String.Empty
    ''' <summary>
    ''' Tai11R through Tai82 are stored as strings. Each has a matching column of the same name in
    ''' InsertData and UpdateData, listed in the same order.
    ''' </summary>
    Property Tai11R As String
        Get
            Return _Tai11R
        End Get
        Set(value As String)
            If value <> _Tai11R Then
                _Tai11R = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力1-1-左
    Private _Tai11L As String = String.Empty
    Property Tai11L As String
        Get
            Return _Tai11L
        End Get
        Set(value As String)
            If value <> _Tai11L Then
                _Tai11L = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力1-2-右
    Private _Tai12R As String = String.Empty
    Property Tai12R As String
        Get
            Return _Tai12R
        End Get
        Set(value As String)
            If value <> _Tai12R Then
                _Tai12R = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力1-2-左
    Private _Tai12L As String = String.Empty
    Property Tai12L As String
        Get
            Return _Tai12L
        End Get
        Set(value As String)
            If value <> _Tai12L Then
                _Tai12L = value
                ModFlg = 1
            End If
        End Set
    End Property
    '' 体力体力2
    Private _Tai2 As String = String.Empty
    ''' <summary>
    ''' Tai2 is a single string item without right/left or sub-numbered parts. It is saved under the
    ''' column Tai2.
    ''' </summary>
    Property Tai2 As String
        Get
            Return _Tai2
        End Get
        Set(value As String)
            If value <> _Tai2 Then
                _Tai2 = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力3-1
    Private _Tai31 As String = String.Empty
    Property Tai31 As String
        Get
            Return _Tai31
        End Get
        Set(value As String)
            If value <> _Tai31 Then
                _Tai31 = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力3-2
    Private _Tai32 As String = String.Empty
    Property Tai32 As String
        Get
            Return _Tai32
        End Get
        Set(value As String)
            If value <> _Tai32 Then
                _Tai32 = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力4-1
    Private _Tai41 As String = String.Empty
    Property Tai41 As String
        Get
            Return _Tai41
        End Get
        Set(value As String)
            If value <> _Tai41 Then
                _Tai41 = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力4-2
    Private _Tai42 As String = String.Empty
    Property Tai42 As String
        Get
            Return _Tai42
        End Get
        Set(value As String)
            If value <> _Tai42 Then
                _Tai42 = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力5
    Private _Tai5 As String = String.Empty
    Property Tai5 As String
        Get
            Return _Tai5
        End Get
        Set(value As String)
            If value <> _Tai5 Then
                _Tai5 = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力6
    Private _Tai6 As String = String.Empty
    Property Tai6 As String
        Get
            Return _Tai6
        End Get
        Set(value As String)
            If value <> _Tai6 Then
                _Tai6 = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力7-1
    Private _Tai71 As String = String.Empty
    Property Tai71 As String
        Get
            Return _Tai71
        End Get
        Set(value As String)
            If value <> _Tai71 Then
                _Tai71 = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力7-2
    Private _Tai72 As String = String.Empty
    Property Tai72 As String
        Get
            Return _Tai72
        End Get
        Set(value As String)
            If value <> _Tai72 Then
                _Tai72 = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力8-1
    Private _Tai81 As String = String.Empty
    Property Tai81 As String
        Get
            Return _Tai81
        End Get
        Set(value As String)
            If value <> _Tai81 Then
                _Tai81 = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力8-2
    Private _Tai82 As String = String.Empty
    Property Tai82 As String
        Get
            Return _Tai82
        End Get
        Set(value As String)
            If value <> _Tai82 Then
                _Tai82 = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''体力総合
    Private _Taisou As Integer = -1
    ''' <summary>
    ''' Taisou is an Integer, unlike the string-valued Tai items around it. It starts at -1 and is
    ''' saved through gfncNullCnvInt after ToString.
    ''' </summary>
    Property Taisou As Integer
        Get
            Return _Taisou
        End Get
        Set(value As Integer)
            If value <> _Taisou Then
                _Taisou = value
                ModFlg = 1
            End If
        End Set
    End Property
    'メモ
    Private _TMemo As String = String.Empty
    ''' <summary>
    ''' TMemo is saved alongside Taisou in both SQL builders.
    ''' </summary>
    Property TMemo As String
        Get
            Return _TMemo
        End Get
        Set(value As String)
            If value <> _TMemo Then
                _TMemo = value
                ModFlg = 1
            End If
        End Set
    End Property
    '体力値1
    Private _Tai1 As String = String.Empty
    ''' <summary>
    ''' From Tai1 through Tai8Avg, the items take part in change tracking and CopyProperty, but no
    ''' column for them appears in InsertData or UpdateData.
    ''' </summary>
    Property Tai1 As String
        Get
            Return _Tai1
        End Get
        Set(value As String)
            If value <> _Tai1 Then
                _Tai1 = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai1val
    Private _Tai1Val As String = String.Empty
    ''' <summary>
    ''' Tai1Val to Tai8Val and TaiVal are strings. Setting them raises ModFlg, which can lead to an
    ''' UPDATE whose column list does not include them.
    ''' </summary>
    Property Tai1Val As String
        Get
            Return _Tai1Val
        End Get
        Set(value As String)
            If value <> _Tai1Val Then
                _Tai1Val = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai2val
    Private _Tai2Val As String = String.Empty
    Property Tai2Val As String
        Get
            Return _Tai2Val
        End Get
        Set(value As String)
            If value <> _Tai2Val Then
                _Tai2Val = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai3val
    Private _Tai3Val As String = String.Empty
    Property Tai3Val As String
        Get
            Return _Tai3Val
        End Get
        Set(value As String)
            If value <> _Tai3Val Then
                _Tai3Val = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai4Val
    Private _Tai4Val As String = String.Empty
    Property Tai4Val As String
        Get
            Return _Tai4Val
        End Get
        Set(value As String)
            If value <> _Tai4Val Then
                _Tai4Val = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai5Val
    Private _Tai5Val As String = String.Empty
    Property Tai5Val As String
        Get
            Return _Tai5Val
        End Get
        Set(value As String)
            If value <> _Tai5Val Then
                _Tai5Val = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai6val
    Private _Tai6Val As String = String.Empty
    Property Tai6Val As String
        Get
            Return _Tai6Val
        End Get
        Set(value As String)
            If value <> _Tai6Val Then
                _Tai6Val = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai7Val
    Private _Tai7Val As String = String.Empty
    Property Tai7Val As String
        Get
            Return _Tai7Val
        End Get
        Set(value As String)
            If value <> _Tai7Val Then
                _Tai7Val = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai8Val
    Private _Tai8Val As String = String.Empty
    Property Tai8Val As String
        Get
            Return _Tai8Val
        End Get
        Set(value As String)
            If value <> _Tai8Val Then
                _Tai8Val = value
                ModFlg = 1
            End If
        End Set
    End Property
    'TaiVal
    Private _TaiVal As String = String.Empty
    Property TaiVal As String
        Get
            Return _TaiVal
        End Get
        Set(value As String)
            If value <> _TaiVal Then
                _TaiVal = value
                ModFlg = 1
            End If
        End Set
    End Property
    'TaisouHyoka
    Private _TaisouHyoka As String = String.Empty
    ''' <summary>
    ''' TaisouHyoka is a String, distinct from the Integer Taisou. It too is absent from both SQL
    ''' column lists.
    ''' </summary>
    Property TaisouHyoka As String
        Get
            Return _TaisouHyoka
        End Get
        Set(value As String)
            If value <> _TaisouHyoka Then
                _TaisouHyoka = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai1 女 右
    Private _Tai1RAvg As String = String.Empty
    ''' <summary>
    ''' Tai1RAvg and Tai1LAvg are separate from Tai1Avg. Each keeps its own value and change check.
    ''' </summary>
    Property Tai1RAvg As String
        Get
            Return _Tai1RAvg
        End Get
        Set(value As String)
            If value <> _Tai1RAvg Then
                _Tai1RAvg = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai1 女 左
    Private _Tai1LAvg As String = String.Empty
    Property Tai1LAvg As String
        Get
            Return _Tai1LAvg
        End Get
        Set(value As String)
            If value <> _Tai1LAvg Then
                _Tai1LAvg = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai1 平均
    Private _Tai1Avg As String = String.Empty
    Property Tai1Avg As String
        Get
            Return _Tai1Avg
        End Get
        Set(value As String)
            If value <> _Tai1Avg Then
                _Tai1Avg = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai2
    Private _Tai2Avg As String = String.Empty
    Property Tai2Avg As String
        Get
            Return _Tai2Avg
        End Get
        Set(value As String)
            If value <> _Tai2Avg Then
                _Tai2Avg = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai3
    Private _Tai3Avg As String = String.Empty
    Property Tai3Avg As String
        Get
            Return _Tai3Avg
        End Get
        Set(value As String)
            If value <> _Tai3Avg Then
                _Tai3Avg = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai4
    Private _Tai4Avg As String = String.Empty
    Property Tai4Avg As String
        Get
            Return _Tai4Avg
        End Get
        Set(value As String)
            If value <> _Tai4Avg Then
                _Tai4Avg = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai5
    Private _Tai5Avg As String = String.Empty
    Property Tai5Avg As String
        Get
            Return _Tai5Avg
        End Get
        Set(value As String)
            If value <> _Tai5Avg Then
                _Tai5Avg = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai6
    Private _Tai6Avg As String = String.Empty
    Property Tai6Avg As String
        Get
            Return _Tai6Avg
        End Get
        Set(value As String)
            If value <> _Tai6Avg Then
                _Tai6Avg = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai7
    Private _Tai7Avg As String = String.Empty
    Property Tai7Avg As String
        Get
            Return _Tai7Avg
        End Get
        Set(value As String)
            If value <> _Tai7Avg Then
                _Tai7Avg = value
                ModFlg = 1
            End If
        End Set
    End Property
    'Tai8
    Private _Tai8Avg As String = String.Empty
    Property Tai8Avg As String
        Get
            Return _Tai8Avg
        End Get
        Set(value As String)
            If value <> _Tai8Avg Then
                _Tai8Avg = value
                ModFlg = 1
            End If
        End Set
    End Property
    '' 行事
    ''運動会
    Private _Gkatsu As String = String.Empty
    ''' <summary>
    ''' Gkatsu, Jkatsu, Ckatsu and Gyoji each have a companion memo item whose name ends in M. All
    ''' eight are saved as separate string columns.
    ''' </summary>
    Property Gkatsu As String
        Get
            Return _Gkatsu
        End Get
        Set(value As String)
            If value <> _Gkatsu Then
                _Gkatsu = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''^受力会・仮装
    Private _Jkatsu As String = String.Empty
    Property Jkatsu As String
        Get
            Return _Jkatsu
        End Get
        Set(value As String)
            If value <> _Jkatsu Then
                _Jkatsu = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''芸術会（学芸会）
    Private _Ckatsu As String = String.Empty
    Property Ckatsu As String
        Get
            Return _Ckatsu
        End Get
        Set(value As String)
            If value <> _Ckatsu Then
                _Ckatsu = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''行事_その他（学校行事）
    Private _Gyoji As String = String.Empty
    Property Gyoji As String
        Get
            Return _Gyoji
        End Get
        Set(value As String)
            If value <> _Gyoji Then
                _Gyoji = value
                ModFlg = 1
            End If
        End Set
    End Property
    '運動会_メモ
    Private _GkatsuM As String = String.Empty
    ''' <summary>
    ''' The memo items ending in M are independent of their base items. Changing only a memo still
    ''' flags the record through ModFlg.
    ''' </summary>
    Property GkatsuM As String
        Get
            Return _GkatsuM
        End Get
        Set(value As String)
            If value <> _GkatsuM Then
                _GkatsuM = value
                ModFlg = 1
            End If
        End Set
    End Property
    '受力会・式典_メモ
    Private _JkatsuM As String = String.Empty
    Property JkatsuM As String
        Get
            Return _JkatsuM
        End Get
        Set(value As String)
            If value <> _JkatsuM Then
                _JkatsuM = value
                ModFlg = 1
            End If
        End Set
    End Property
    '芸能会（学芸会）メモ
    Private _CkatsuM As String = String.Empty
    Property CkatsuM As String
        Get
            Return _CkatsuM
        End Get
        Set(value As String)
            If value <> _CkatsuM Then
                _CkatsuM = value
                ModFlg = 1
            End If
        End Set
    End Property
    '行事_その他（学校行事）_メモ
    Private _GyojiM As String = String.Empty
    Property GyojiM As String
        Get
            Return _GyojiM
        End Get
        Set(value As String)
            If value <> _GyojiM Then
                _GyojiM = value
                ModFlg = 1
            End If
        End Set
    End Property
    '登校所見
    Private _TSyoken As String = String.Empty
    ''' <summary>
    ''' TSyoken is saved immediately after GyojiM in both SQL builders.
    ''' </summary>
    Property TSyoken As String
        Get
            Return _TSyoken
        End Get
        Set(value As String)
            If value <> _TSyoken Then
                _TSyoken = value
                ModFlg = 1
            End If
        End Set
    End Property

    ''月ごとの項目
    Private _Jnichi As Integer = 0
    ''' <summary>
    ''' The monthly counts start at 0, not -1. An object whose counts are never set writes 0 for
    ''' these columns on insert, through gfncNullCnvInt.
    ''' </summary>
    Property Jnichi As Integer
        Get
            Return _Jnichi
        End Get
        Set(value As Integer)
            If value <> _Jnichi Then
                _Jnichi = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' Teishi is written to its own column, like Jnichi.
    ''' </summary>
    Private _Teishi As Integer = 0
    Property Teishi As Integer
        Get
            Return _Teishi
        End Get
        Set(value As Integer)
            If value <> _Teishi Then
                _Teishi = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Kibiki As Integer = 0
    Property Kibiki As Integer
        Get
            Return _Kibiki
        End Get
        Set(value As Integer)
            If value <> _Kibiki Then
                _Kibiki = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' TeiKib and YouSyuseki take part in change tracking and CopyProperty, but neither appears in
    ''' the INSERT or UPDATE column lists.
    ''' </summary>
    Private _TeiKib As Integer = 0
    Property TeiKib As Integer
        Get
            Return _TeiKib
        End Get
        Set(value As Integer)
            If value <> _TeiKib Then
                _TeiKib = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _YouSyuseki As Integer = 0
    Property YouSyuseki As Integer
        Get
            Return _YouSyuseki
        End Get
        Set(value As Integer)
            If value <> _YouSyuseki Then
                _YouSyuseki = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' Byouki and Jiko are among the counts written by both SQL builders.
    ''' </summary>
    Private _Byouki As Integer = 0
    Property Byouki As Integer
        Get
            Return _Byouki
        End Get
        Set(value As Integer)
            If value <> _Byouki Then
                _Byouki = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Jiko As Integer = 0
    Property Jiko As Integer
        Get
            Return _Jiko
        End Get
        Set(value As Integer)
            If value <> _Jiko Then
                _Jiko = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' Kesseki, Syuseki, Chikoku and Soutai are counts that flag the record when changed. None of
    ''' them is in the INSERT or UPDATE column lists.
    ''' </summary>
    Private _Kesseki As Integer = 0
    Property Kesseki As Integer
        Get
            Return _Kesseki
        End Get
        Set(value As Integer)
            If value <> _Kesseki Then
                _Kesseki = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Syuseki As Integer = 0
    Property Syuseki As Integer
        Get
            Return _Syuseki
        End Get
        Set(value As Integer)
            If value <> _Syuseki Then
                _Syuseki = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Chikoku As Integer = 0
    Property Chikoku As Integer
        Get
            Return _Chikoku
        End Get
        Set(value As Integer)
            If value <> _Chikoku Then
                _Chikoku = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Soutai As Integer = 0
    Property Soutai As Integer
        Get
            Return _Soutai
        End Get
        Set(value As Integer)
            If value <> _Soutai Then
                _Soutai = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' Biko is the one string among the monthly items and is saved through gfncNullCnvStr.
    ''' </summary>
    Private _Biko As String = String.Empty
    Property Biko As String
        Get
            Return _Biko
        End Get
        Set(value As String)
            If value <> _Biko Then
                _Biko = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''性格行動、独自所見
    Private _Koudou1 As String = String.Empty
    ''' <summary>
    ''' Koudou1 to Koudou10 are also reached by number through the Kodo default property, which
    ''' builds the name "Koudou" followed by the index. Renaming any of them leaves the indexer
    ''' quietly returning String.Empty for that number.
    ''' </summary>
    Property Koudou1 As String
        Get
            Return _Koudou1
        End Get
        Set(value As String)
            If value <> _Koudou1 Then
                _Koudou1 = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' The numbered Koudou items carry no logic of their own. Order among them matters only in that
    ''' the SQL builders list them 1 through 10.
    ''' </summary>
    Private _Koudou2 As String = String.Empty
    Property Koudou2 As String
        Get
            Return _Koudou2
        End Get
        Set(value As String)
            If value <> _Koudou2 Then
                _Koudou2 = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Koudou3 As String = String.Empty
    Property Koudou3 As String
        Get
            Return _Koudou3
        End Get
        Set(value As String)
            If value <> _Koudou3 Then
                _Koudou3 = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Koudou4 As String = String.Empty
    Property Koudou4 As String
        Get
            Return _Koudou4
        End Get
        Set(value As String)
            If value <> _Koudou4 Then
                _Koudou4 = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Koudou5 As String = String.Empty
    Property Koudou5 As String
        Get
            Return _Koudou5
        End Get
        Set(value As String)
            If value <> _Koudou5 Then
                _Koudou5 = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Koudou6 As String = String.Empty
    Property Koudou6 As String
        Get
            Return _Koudou6
        End Get
        Set(value As String)
            If value <> _Koudou6 Then
                _Koudou6 = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Koudou7 As String = String.Empty
    Property Koudou7 As String
        Get
            Return _Koudou7
        End Get
        Set(value As String)
            If value <> _Koudou7 Then
                _Koudou7 = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Koudou8 As String = String.Empty
    Property Koudou8 As String
        Get
            Return _Koudou8
        End Get
        Set(value As String)
            If value <> _Koudou8 Then
                _Koudou8 = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Koudou9 As String = String.Empty
    Property Koudou9 As String
        Get
            Return _Koudou9
        End Get
        Set(value As String)
            If value <> _Koudou9 Then
                _Koudou9 = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Koudou10 As String = String.Empty
    Property Koudou10 As String
        Get
            Return _Koudou10
        End Get
        Set(value As String)
            If value <> _Koudou10 Then
                _Koudou10 = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' Koudoubiko shares the Koudou prefix, but the Kodo indexer cannot reach it, because the
    ''' indexer always appends an integer to the prefix.
    ''' </summary>
    Private _Koudoubiko As String = String.Empty
    Property Koudoubiko As String
        Get
            Return _Koudoubiko
        End Get
        Set(value As String)
            If value <> _Koudoubiko Then
                _Koudoubiko = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''所見
    Private _Syoken As String = String.Empty
    ''' <summary>
    ''' Syoken and DotokuSyoken are the last columns in both the INSERT and the UPDATE lists.
    ''' </summary>
    Property Syoken As String
        Get
            Return _Syoken
        End Get
        Set(value As String)
            If value <> _Syoken Then
                _Syoken = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' DotokuSyoken is a separate string from Syoken, with its own change check.
    ''' </summary>
    Private _DotokuSyoken As String = String.Empty
    Property DotokuSyoken As String
        Get
            Return _DotokuSyoken
        End Get
        Set(value As String)
            If value <> _DotokuSyoken Then
                _DotokuSyoken = value
                ModFlg = 1
            End If
        End Set
    End Property

    ''制御用
    Public Property AddFlg As Integer = 1
    ''' <summary>
    ''' ModFlg starts at -1 for a new object, becomes 1 on the first real change through any tracked
    ''' setter, and is set to 0 after updateD_JIDO_INFO completes. Only the value 1 causes an UPDATE
    ''' when AddFlg is not 1.
    ''' </summary>
    Public Property ModFlg As Integer = -1
    ''' <summary>
    ''' A DelFlg of 1 makes updateD_JIDO_INFO delete the record and skip every other path. Any other
    ''' value, including the default -1, means no delete. Nothing in this class resets it.
    ''' </summary>
    Public Property DelFlg As Integer = -1

    ''性格行動
    Default Property Kodo(ByVal intIndex As Integer) As String
        Get
            'リフレクションで対象項目の値を取得する
            Dim pi As System.Reflection.PropertyInfo = Me.GetType().GetProperty("Koudou" & intIndex.ToString())
            ' Type.GetProperty matches the name case-sensitively. Only indices 1 through 10 find a
            ' property. For example, index 0 asks for "Koudou0", index 11 asks for "Koudou11", and
            ' index -1 asks for "Koudou-1", and each gets Nothing.
            If pi IsNot Nothing Then
                ' GetValue returns the property as Object, so ToString turns it back into a String
                ' for the caller. Reading goes through the normal getter, so it does not touch
                ' ModFlg.
                Return pi.GetValue(Me, Nothing).ToString
            Else
                ' An out-of-range index reads as an empty string rather than raising an error, so
                ' callers cannot tell a missing item from an empty one.
                Return String.Empty
            End If
        End Get
        Set(value As String)
            'リフレクションで対象項目の値をセットする
            Dim pi As System.Reflection.PropertyInfo = Me.GetType().GetProperty("Koudou" & intIndex.ToString())
            ' SetValue calls the real property setter, so Me(3) = "abc" runs Koudou3's change
            ' check and sets ModFlg to 1 if the text differs. An out-of-range index is silently
            ' ignored.
            If pi IsNot Nothing Then
                pi.SetValue(Me, value, Nothing)
            End If

        End Set
    End Property

    ''' <summary>
    ''' Copies the record content of another JD_INFO into this one, field by field, through the
    ''' public setters. JidoId, Gaki, AddFlg and ModFlg are not copied, so this object keeps its own
    ''' key and its own add state.
    ''' </summary>
    Public Sub CopyProperty(ByVal prmDAT As JD_INFO)
        ' Each assignment goes through the setter's change check. After the copy, ModFlg is 1 if
        ' at least one tracked value differed and unchanged otherwise. If prmDAT is Nothing, the
        ' first access raises an error before anything is copied.
        Me.Sinnen = prmDAT.Sinnen
        Me.Sintuki = prmDAT.Sintuki
        Me.Sinhi = prmDAT.Sinhi
        Me.SGnaiyo = prmDAT.SGnaiyo
        Me.SKanten = prmDAT.SKanten
        Me.SHyouka = prmDAT.SHyouka
        Me.SougouHyoka = prmDAT.SougouHyoka
        Me.ChartMemo = prmDAT.ChartMemo
        Me.Study = prmDAT.Study
        Me.Life = prmDAT.Life
        Me.GKatsudo = prmDAT.GKatsudo
        Me.GKanten = prmDAT.GKanten
        Me.GHyouka = prmDAT.GHyouka
        Me.GSyoken = prmDAT.GSyoken
        Me.Hight = prmDAT.Hight
        Me.Weight = prmDAT.Weight
        Me.Zako = prmDAT.Zako
        Me.EyeR = prmDAT.EyeR
        Me.EyeL = prmDAT.EyeL
        Me.EyeB = prmDAT.EyeB
        Me.EarR = prmDAT.EarR
        Me.EarL = prmDAT.EarL
        Me.EarB = prmDAT.EarB
        Me.SMemo = prmDAT.SMemo
        ' The three physical-fitness date parts are copied right after SMemo, matching their order
        ' in the properties.
        Me.Tainen = prmDAT.Tainen
        Me.Taituki = prmDAT.Taituki
        Me.Taihi = prmDAT.Taihi
        Me.Tai11R = prmDAT.Tai11R
        Me.Tai11L = prmDAT.Tai11L
        Me.Tai12R = prmDAT.Tai12R
        Me.Tai12L = prmDAT.Tai12L
        Me.Tai2 = prmDAT.Tai2
        Me.Tai31 = prmDAT.Tai31
        Me.Tai32 = prmDAT.Tai32
        Me.Tai41 = prmDAT.Tai41
        Me.Tai42 = prmDAT.Tai42
        Me.Tai5 = prmDAT.Tai5
        Me.Tai6 = prmDAT.Tai6
        Me.Tai71 = prmDAT.Tai71
        Me.Tai72 = prmDAT.Tai72
        Me.Tai81 = prmDAT.Tai81
        Me.Tai82 = prmDAT.Tai82
        Me.Taisou = prmDAT.Taisou
        Me.TMemo = prmDAT.TMemo
        'tainen tai1 tai 2
        Me.Tai1 = prmDAT.Tai1
        'tainen1-tainen8 val
        Me.Tai1Val = prmDAT.Tai1Val
        Me.Tai2Val = prmDAT.Tai2Val
        Me.Tai3Val = prmDAT.Tai3Val
        Me.Tai4Val = prmDAT.Tai4Val
        Me.Tai5Val = prmDAT.Tai5Val
        Me.Tai6Val = prmDAT.Tai6Val
        Me.Tai7Val = prmDAT.Tai7Val
        Me.Tai8Val = prmDAT.Tai8Val
        Me.TaiVal = prmDAT.TaiVal
        'tainen1-tainen8 avg
        Me.TaisouHyoka = prmDAT.TaisouHyoka
        Me.Tai1RAvg = prmDAT.Tai1RAvg
        Me.Tai1LAvg = prmDAT.Tai1LAvg
        Me.Tai1Avg = prmDAT.Tai1Avg
        Me.Tai2Avg = prmDAT.Tai2Avg
        Me.Tai3Avg = prmDAT.Tai3Avg
        Me.Tai4Avg = prmDAT.Tai4Avg
        Me.Tai5Avg = prmDAT.Tai5Avg
        Me.Tai6Avg = prmDAT.Tai6Avg
        Me.Tai7Avg = prmDAT.Tai7Avg
        Me.Tai8Avg = prmDAT.Tai8Avg


        ' The event items and their memos are copied next. Each assignment can set ModFlg
        ' independently.
        Me.Gkatsu = prmDAT.Gkatsu
        Me.Jkatsu = prmDAT.Jkatsu
        Me.Ckatsu = prmDAT.Ckatsu
        Me.Gyoji = prmDAT.Gyoji
        Me.GkatsuM = prmDAT.GkatsuM
        Me.JkatsuM = prmDAT.JkatsuM
        Me.CkatsuM = prmDAT.CkatsuM
        Me.GyojiM = prmDAT.GyojiM
        Me.TSyoken = prmDAT.TSyoken

        ' Every monthly count is copied, including the ones absent from the SQL column lists.
        Me.Jnichi = prmDAT.Jnichi
        Me.Teishi = prmDAT.Teishi
        Me.Kibiki = prmDAT.Kibiki
        Me.TeiKib = prmDAT.TeiKib
        Me.YouSyuseki = prmDAT.YouSyuseki
        Me.Byouki = prmDAT.Byouki
        Me.Jiko = prmDAT.Jiko
        Me.Kesseki = prmDAT.Kesseki
        Me.Syuseki = prmDAT.Syuseki
        Me.Chikoku = prmDAT.Chikoku
        Me.Soutai = prmDAT.Soutai
        Me.Biko = prmDAT.Biko
        ' These copy the Koudou items directly rather than through the Kodo indexer, so no
        ' reflection lookup happens here.
        Me.Koudou1 = prmDAT.Koudou1
        Me.Koudou2 = prmDAT.Koudou2
        Me.Koudou3 = prmDAT.Koudou3
        Me.Koudou4 = prmDAT.Koudou4
        Me.Koudou5 = prmDAT.Koudou5
        Me.Koudou6 = prmDAT.Koudou6
        Me.Koudou7 = prmDAT.Koudou7
        Me.Koudou8 = prmDAT.Koudou8
        Me.Koudou9 = prmDAT.Koudou9
        Me.Koudou10 = prmDAT.Koudou10
        Me.Koudoubiko = prmDAT.Koudoubiko
        Me.Syoken = prmDAT.Syoken
        Me.DotokuSyoken = prmDAT.DotokuSyoken

        ' DelFlg is copied as a plain auto-property value. A source marked for deletion makes this
        ' object be deleted on its next updateD_JIDO_INFO call.
        Me.DelFlg = prmDAT.DelFlg

    End Sub


    ''' <summary>
    ''' 画面項目の値にステータスをもとにした処理(追加・更新・削除)を行う
    ''' 「追加」「変更」「削除」については各画面で制御する
    ''' </summary>
    ''' <param name="prmDB">ComDB</param>
    ''' <remarks></remarks>
    Public Sub updateD_JIDO_INFO(ByVal prmDB As ComLib.DB.clsDB)
        ' Writes the record to D_JIDO_INFO according to the flags. A DelFlg of 1 wins over
        ' everything. Otherwise an AddFlg of 1 chooses between update and insert by checking for
        ' an existing row, and failing that a ModFlg of 1 chooses update. For example, a new
        ' object (AddFlg 1, ModFlg -1) with no matching row is inserted. After a later change to
        ' Study, it is updated on the next call.
        Try
            ' The delete check comes first, so a record flagged for both deletion and addition is
            ' only deleted.
            If Me.DelFlg = 1 Then
                Me.DeleteData(prmDB)
            Else
                ' When AddFlg is 1, ModFlg is not consulted. The row is written even if no setter
                ' recorded a change.
                If Me.AddFlg = 1 Then
                    'データがある場合はアップデート
                    If Me.ExistData(prmDB) = True Then
                        ' A matching row for this JidoId, year and Gaki already exists. The
                        ' object's values replace the row's columns instead of adding a duplicate
                        ' row.
                        Me.UpdateData(prmDB)
                    Else
                        ' No matching row exists, so a new one is created with the current global
                        ' year in Nendo.
                        Me.InsertData(prmDB)
                    End If
                ElseIf Me.ModFlg = 1 Then
                    ' AddFlg is not 1 and a change was recorded, so the existing row is
                    ' overwritten with every column UpdateData lists, not just the changed ones.
                    Me.UpdateData(prmDB)
                End If
            End If
            ' Both flags are reset on every successful pass, even one that wrote nothing. Later
            ' saves then need a new change or an explicit AddFlg of 1. DelFlg is left as is, so
            ' calling again on a deleted object issues the DELETE again.
            Me.AddFlg = 0
            Me.ModFlg = 0
        Catch ex As Exception
            ' Throw without an argument rethrows the original exception with its stack trace.
            ' Because this skips the resets above, AddFlg and ModFlg keep their values after a
            ' failure, and the same call can be retried.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 挿入
    ''' </summary>
    ''' <param name="prmDB">ComDB</param>
    ''' <remarks></remarks>
    Private Sub InsertData(ByVal prmDB As ComLib.DB.clsDB)
        ' Builds one INSERT for D_JIDO_INFO from the current property values and the global year,
        ' then hands it to prmDB.Execute. Values are inserted into the SQL text rather than passed
        ' as parameters.
        Try
            Dim SQL As New System.Text.StringBuilder

            ' The column list and the VALUES list are matched by position only. Adding, removing
            ' or reordering a column needs the same change at the same place in both lists, or
            ' values land in the wrong columns.
            SQL.AppendLine(" INSERT INTO D_JIDO_INFO ( ")
            SQL.AppendLine("      JidoId")
            SQL.AppendLine("     ,Nendo")
            SQL.AppendLine("     ,Gaki")
            SQL.AppendLine("     ,Sinnen ")
            SQL.AppendLine("     ,Sintuki ")
            SQL.AppendLine("     ,Sinhi ")
            SQL.AppendLine("     ,SGnaiyo")
            SQL.AppendLine("     ,SKanten")
            SQL.AppendLine("     ,SHyouka")
            SQL.AppendLine("     ,ChartMemo")
            SQL.AppendLine("     ,Study")
            SQL.AppendLine("     ,Life")
            SQL.AppendLine("     ,GKatsudo")
            SQL.AppendLine("     ,GKanten")
            SQL.AppendLine("     ,GHyouka")
            SQL.AppendLine("     ,GSyoken")
            SQL.AppendLine("     ,Hight ")
            SQL.AppendLine("     ,Weight ")
            SQL.AppendLine("     ,Zako ")
            SQL.AppendLine("     ,EyeR ")
            SQL.AppendLine("     ,EyeL ")
            SQL.AppendLine("     ,EyeB ")
            SQL.AppendLine("     ,EarR ")
            SQL.AppendLine("     ,EarL ")
            SQL.AppendLine("     ,EarB ")
            SQL.AppendLine("     ,SMemo ")
            SQL.AppendLine("     ,Tainen ")
            SQL.AppendLine("     ,Taituki ")
            SQL.AppendLine("     ,Taihi ")
            SQL.AppendLine("     ,Tai11R ")
            SQL.AppendLine("     ,Tai11L ")
            SQL.AppendLine("     ,Tai12R ")
            SQL.AppendLine("     ,Tai12L ")
            SQL.AppendLine("     ,Tai2 ")
            SQL.AppendLine("     ,Tai31 ")
            SQL.AppendLine("     ,Tai32 ")
            SQL.AppendLine("     ,Tai41 ")
            SQL.AppendLine("     ,Tai42 ")
            SQL.AppendLine("     ,Tai5 ")
            SQL.AppendLine("     ,Tai6 ")
            SQL.AppendLine("     ,Tai71 ")
            SQL.AppendLine("     ,Tai72 ")
            SQL.AppendLine("     ,Tai81 ")
            SQL.AppendLine("     ,Tai82 ")
            SQL.AppendLine("     ,Taisou ")
            SQL.AppendLine("     ,TMemo ")
            SQL.AppendLine("     ,Gkatsu ")
            SQL.AppendLine("     ,Jkatsu ")
            SQL.AppendLine("     ,Ckatsu ")
            SQL.AppendLine("     ,Gyoji ")
            SQL.AppendLine("     ,GkatsuM ")
            SQL.AppendLine("     ,JkatsuM ")
            SQL.AppendLine("     ,CkatsuM ")
            SQL.AppendLine("     ,GyojiM ")
            SQL.AppendLine("     ,TSyoken ")
            SQL.AppendLine("     ,Jnichi ")
            SQL.AppendLine("     ,Teishi ")
            SQL.AppendLine("     ,Kibiki ")
            SQL.AppendLine("     ,Byouki ")
            SQL.AppendLine("     ,Jiko ")
            SQL.AppendLine("     ,Biko ")
            SQL.AppendLine("     ,Koudou1 ")
            SQL.AppendLine("     ,Koudou2 ")
            SQL.AppendLine("     ,Koudou3 ")
            SQL.AppendLine("     ,Koudou4 ")
            SQL.AppendLine("     ,Koudou5 ")
            SQL.AppendLine("     ,Koudou6 ")
            SQL.AppendLine("     ,Koudou7 ")
            SQL.AppendLine("     ,Koudou8 ")
            SQL.AppendLine("     ,Koudou9 ")
            SQL.AppendLine("     ,Koudou10 ")
            SQL.AppendLine("     ,Koudoubiko ")
            SQL.AppendLine("     ,Syoken ")
            SQL.AppendLine("     ,DotokuSyoken ")
            SQL.AppendLine(" ) VALUES ( ")
            ' JidoId is the first key value. It is written through gfncNullCnvStr like the other
            ' text items, and no setter guards it.
            SQL.AppendLine("      " & ComShare.clsUtil.gfncNullCnvStr(JidoId))
            ' Nendo is not a property of this class. It is read from the global
            ' ComShare.GL.clsGlobal.G_Nendo when the SQL is built, so the stored year depends on
            ' that global at save time.
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            ' Gaki is the last part of the key used by UpdateData, DeleteData and ExistData. It
            ' starts at -1 and, unlike the tracked items, changing it does not set ModFlg.
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Gaki.ToString))
            ' Integer items are turned into text with ToString before gfncNullCnvInt. A stored -1
            ' therefore arrives there as "-1".
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Sinnen.ToString))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Sintuki.ToString))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Sinhi.ToString))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(SGnaiyo))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(SKanten))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(SHyouka))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(ChartMemo))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Study))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Life))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(GKatsudo))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(GKanten))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(GHyouka))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(GSyoken))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Hight))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Weight))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Zako))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(EyeR))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(EyeL))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(EyeB))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(EarR))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(EarL))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(EarB))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(SMemo))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Tainen.ToString))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Taituki.ToString))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Taihi.ToString))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai11R))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai11L))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai12R))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai12L))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai2))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai31))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai32))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai41))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai42))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai5))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai6))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai71))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai72))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai81))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Tai82))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Taisou.ToString))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(TMemo))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Gkatsu))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Jkatsu))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Ckatsu))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Gyoji))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(GkatsuM))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(JkatsuM))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(CkatsuM))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(GyojiM))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(TSyoken))
            ' Only Jnichi, Teishi, Kibiki, Byouki and Jiko are written among the monthly counts.
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Jnichi.ToString))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Teishi.ToString))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Kibiki.ToString))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Byouki.ToString))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Jiko.ToString))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Biko))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Koudou1))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Koudou2))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Koudou3))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Koudou4))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Koudou5))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Koudou6))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Koudou7))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Koudou8))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Koudou9))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Koudou10))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Koudoubiko))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Syoken))
            SQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(DotokuSyoken))
            ' This closes the VALUES list. Its entries must line up one for one with the column
            ' list above.
            SQL.AppendLine(" ) ")
            ' The finished statement is run through the shared clsDB object. Any transaction or
            ' connection handling belongs to that object, not to this class.
            prmDB.Execute(SQL.ToString, False)
        Catch ex As Exception
            ' Errors are rethrown unchanged to updateD_JIDO_INFO, which rethrows them in turn, so
            ' the caller sees the original failure.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 更新
    ''' </summary>
    ''' <param name="prmDB">ComDB</param>
    ''' <remarks></remarks>
    Private Sub UpdateData(ByVal prmDB As ComLib.DB.clsDB)

        ' Overwrites the D_JIDO_INFO row identified by JidoId, the global year and Gaki with every
        ' listed column. An empty property overwrites stored text too, since every column is
        ' always included.
        Try

            Dim SQL As New System.Text.StringBuilder

            ' JidoId, Nendo and Gaki are left out of SET because they identify the row in the
            ' WHERE clause. Changing them on the object points the UPDATE at a different row
            ' rather than renaming this one.
            SQL.AppendLine(" UPDATE D_JIDO_INFO SET ")
            ' The SET entries follow the same order as the INSERT columns without the three key
            ' columns. Keeping the two lists in step makes adding a column a matter of one line in
            ' each.
            SQL.AppendLine("      Sinnen    = " & ComShare.clsUtil.gfncNullCnvInt(Sinnen.ToString))
            SQL.AppendLine("     ,Sintuki   = " & ComShare.clsUtil.gfncNullCnvInt(Sintuki.ToString))
            SQL.AppendLine("     ,Sinhi     = " & ComShare.clsUtil.gfncNullCnvInt(Sinhi.ToString))
            SQL.AppendLine("     ,SGnaiyo   = " & ComShare.clsUtil.gfncNullCnvStr(SGnaiyo))
            SQL.AppendLine("     ,SKanten   = " & ComShare.clsUtil.gfncNullCnvStr(SKanten))
            SQL.AppendLine("     ,SHyouka   = " & ComShare.clsUtil.gfncNullCnvStr(SHyouka))
            SQL.AppendLine("     ,ChartMemo = " & ComShare.clsUtil.gfncNullCnvStr(ChartMemo))
            SQL.AppendLine("     ,Study     = " & ComShare.clsUtil.gfncNullCnvStr(Study))
            SQL.AppendLine("     ,Life      = " & ComShare.clsUtil.gfncNullCnvStr(Life))
            SQL.AppendLine("     ,GKatsudo  = " & ComShare.clsUtil.gfncNullCnvStr(GKatsudo))
            SQL.AppendLine("     ,GKanten   = " & ComShare.clsUtil.gfncNullCnvStr(GKanten))
            SQL.AppendLine("     ,GHyouka   = " & ComShare.clsUtil.gfncNullCnvStr(GHyouka))
            SQL.AppendLine("     ,GSyoken   = " & ComShare.clsUtil.gfncNullCnvStr(GSyoken))
            SQL.AppendLine("     ,Hight     = " & ComShare.clsUtil.gfncNullCnvStr(Hight))
            SQL.AppendLine("     ,Weight    = " & ComShare.clsUtil.gfncNullCnvStr(Weight))
            SQL.AppendLine("     ,Zako      = " & ComShare.clsUtil.gfncNullCnvStr(Zako))
            SQL.AppendLine("     ,EyeR      = " & ComShare.clsUtil.gfncNullCnvStr(EyeR))
            SQL.AppendLine("     ,EyeL      = " & ComShare.clsUtil.gfncNullCnvStr(EyeL))
            SQL.AppendLine("     ,EyeB      = " & ComShare.clsUtil.gfncNullCnvStr(EyeB))
            SQL.AppendLine("     ,EarR      = " & ComShare.clsUtil.gfncNullCnvStr(EarR))
            SQL.AppendLine("     ,EarL      = " & ComShare.clsUtil.gfncNullCnvStr(EarL))
            SQL.AppendLine("     ,EarB      = " & ComShare.clsUtil.gfncNullCnvStr(EarB))
            SQL.AppendLine("     ,SMemo     = " & ComShare.clsUtil.gfncNullCnvStr(SMemo))
            SQL.AppendLine("     ,Tainen    = " & ComShare.clsUtil.gfncNullCnvInt(Tainen.ToString))
            SQL.AppendLine("     ,Taituki   = " & ComShare.clsUtil.gfncNullCnvInt(Taituki.ToString))
            SQL.AppendLine("     ,Taihi     = " & ComShare.clsUtil.gfncNullCnvInt(Taihi.ToString))
            SQL.AppendLine("     ,Tai11R    = " & ComShare.clsUtil.gfncNullCnvStr(Tai11R))
            SQL.AppendLine("     ,Tai11L    = " & ComShare.clsUtil.gfncNullCnvStr(Tai11L))
            SQL.AppendLine("     ,Tai12R    = " & ComShare.clsUtil.gfncNullCnvStr(Tai12R))
            SQL.AppendLine("     ,Tai12L    = " & ComShare.clsUtil.gfncNullCnvStr(Tai12L))
            SQL.AppendLine("     ,Tai2      = " & ComShare.clsUtil.gfncNullCnvStr(Tai2))
            SQL.AppendLine("     ,Tai31     = " & ComShare.clsUtil.gfncNullCnvStr(Tai31))
            SQL.AppendLine("     ,Tai32     = " & ComShare.clsUtil.gfncNullCnvStr(Tai32))
            SQL.AppendLine("     ,Tai41     = " & ComShare.clsUtil.gfncNullCnvStr(Tai41))
            SQL.AppendLine("     ,Tai42     = " & ComShare.clsUtil.gfncNullCnvStr(Tai42))
            SQL.AppendLine("     ,Tai5      = " & ComShare.clsUtil.gfncNullCnvStr(Tai5))
            SQL.AppendLine("     ,Tai6      = " & ComShare.clsUtil.gfncNullCnvStr(Tai6))
            SQL.AppendLine("     ,Tai71     = " & ComShare.clsUtil.gfncNullCnvStr(Tai71))
            SQL.AppendLine("     ,Tai72     = " & ComShare.clsUtil.gfncNullCnvStr(Tai72))
            SQL.AppendLine("     ,Tai81     = " & ComShare.clsUtil.gfncNullCnvStr(Tai81))
            SQL.AppendLine("     ,Tai82     = " & ComShare.clsUtil.gfncNullCnvStr(Tai82))
            SQL.AppendLine("     ,Taisou    = " & ComShare.clsUtil.gfncNullCnvInt(Taisou.ToString))
            SQL.AppendLine("     ,TMemo     = " & ComShare.clsUtil.gfncNullCnvStr(TMemo))
            SQL.AppendLine("     ,Gkatsu    = " & ComShare.clsUtil.gfncNullCnvStr(Gkatsu))
            SQL.AppendLine("     ,Jkatsu    = " & ComShare.clsUtil.gfncNullCnvStr(Jkatsu))
            SQL.AppendLine("     ,Ckatsu    = " & ComShare.clsUtil.gfncNullCnvStr(Ckatsu))
            SQL.AppendLine("     ,Gyoji     = " & ComShare.clsUtil.gfncNullCnvStr(Gyoji))
            SQL.AppendLine("     ,GkatsuM   = " & ComShare.clsUtil.gfncNullCnvStr(GkatsuM))
            SQL.AppendLine("     ,JkatsuM   = " & ComShare.clsUtil.gfncNullCnvStr(JkatsuM))
            SQL.AppendLine("     ,CkatsuM   = " & ComShare.clsUtil.gfncNullCnvStr(CkatsuM))
            SQL.AppendLine("     ,GyojiM    = " & ComShare.clsUtil.gfncNullCnvStr(GyojiM))
            ' TSyoken is written here even though only ModFlg or an existing row brought the
            ' object to this method. Each column is set on every update.
            SQL.AppendLine("     ,TSyoken    = " & ComShare.clsUtil.gfncNullCnvStr(TSyoken))
            SQL.AppendLine("     ,Jnichi    = " & ComShare.clsUtil.gfncNullCnvInt(Jnichi.ToString))
            SQL.AppendLine("     ,Teishi    = " & ComShare.clsUtil.gfncNullCnvInt(Teishi.ToString))
            SQL.AppendLine("     ,Kibiki    = " & ComShare.clsUtil.gfncNullCnvInt(Kibiki.ToString))
            SQL.AppendLine("     ,Byouki    = " & ComShare.clsUtil.gfncNullCnvInt(Byouki.ToString))
            SQL.AppendLine("     ,Jiko      = " & ComShare.clsUtil.gfncNullCnvInt(Jiko.ToString))
            SQL.AppendLine("     ,Biko      = " & ComShare.clsUtil.gfncNullCnvStr(Biko))
            SQL.AppendLine("     ,Koudou1   = " & ComShare.clsUtil.gfncNullCnvStr(Koudou1))
            SQL.AppendLine("     ,Koudou2   = " & ComShare.clsUtil.gfncNullCnvStr(Koudou2))
            SQL.AppendLine("     ,Koudou3   = " & ComShare.clsUtil.gfncNullCnvStr(Koudou3))
            SQL.AppendLine("     ,Koudou4   = " & ComShare.clsUtil.gfncNullCnvStr(Koudou4))
            SQL.AppendLine("     ,Koudou5   = " & ComShare.clsUtil.gfncNullCnvStr(Koudou5))
            SQL.AppendLine("     ,Koudou6   = " & ComShare.clsUtil.gfncNullCnvStr(Koudou6))
            SQL.AppendLine("     ,Koudou7   = " & ComShare.clsUtil.gfncNullCnvStr(Koudou7))
            SQL.AppendLine("     ,Koudou8   = " & ComShare.clsUtil.gfncNullCnvStr(Koudou8))
            SQL.AppendLine("     ,Koudou9   = " & ComShare.clsUtil.gfncNullCnvStr(Koudou9))
            SQL.AppendLine("     ,Koudou10  = " & ComShare.clsUtil.gfncNullCnvStr(Koudou10))
            SQL.AppendLine("     ,Koudoubiko = " & ComShare.clsUtil.gfncNullCnvStr(Koudoubiko))
            SQL.AppendLine("     ,Syoken = " & ComShare.clsUtil.gfncNullCnvStr(Syoken))
            SQL.AppendLine("     ,DotokuSyoken = " & ComShare.clsUtil.gfncNullCnvStr(DotokuSyoken))
            ' The WHERE clause combines the same three values that ExistData checks, so an update
            ' reaches exactly the rows that method would find.
            SQL.AppendLine(" WHERE ")
            ' 0 = 0 is always true. It lets every real condition below start with AND without a
            ' special case for the first one.
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            ' The record owner is matched through the same gfncNullCnvStr conversion used when the
            ' row was inserted.
            SQL.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(JidoId))
            SQL.AppendLine(" AND ")
            ' Like the insert, the year in the filter is the current global value, not one stored
            ' on the object. Changing G_Nendo between load and save targets another year's row.
            SQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            SQL.AppendLine(" AND ")
            ' Gaki completes the key. With the default -1 left in place, only a row saved with
            ' that same value matches.
            SQL.AppendLine("     Gaki = " & ComShare.clsUtil.gfncNullCnvInt(Gaki.ToString))

            ' If no row matches the three values, the UPDATE changes nothing. Nothing here checks
            ' the affected row count, so updateD_JIDO_INFO still resets its flags.
            prmDB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 削除
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Private Sub DeleteData(ByVal prmDB As ComLib.DB.clsDB)

        ' Removes the D_JIDO_INFO rows matching JidoId, the global year and Gaki. Only DelFlg = 1
        ' in updateD_JIDO_INFO leads here.
        Try

            Dim SQL As New System.Text.StringBuilder

            ' The delete uses the same key filter as the update, built the same way. Both
            ' statements therefore always act on the same rows.
            SQL.AppendLine(" DELETE FROM D_JIDO_INFO ")
            SQL.AppendLine(" WHERE ")
            ' The always-true 0 = 0 plays the same role here as in UpdateData, letting each key
            ' condition begin with AND.
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(JidoId))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Gaki = " & ComShare.clsUtil.gfncNullCnvInt(Gaki.ToString))

            ' Deleting a row that does not exist is not treated as an error here. Execute is
            ' simply called with a statement that matches nothing.
            prmDB.Execute(SQL.ToString, False)
        Catch ex As Exception
            ' Failures go back through updateD_JIDO_INFO unchanged, leaving the object's flags as
            ' they were.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データの存在チェック
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ExistData(ByVal prmDB As ComLib.DB.clsDB) As Boolean

        ' Reports whether D_JIDO_INFO already holds a row for this JidoId, the global year and
        ' Gaki. updateD_JIDO_INFO uses the answer to choose between InsertData and UpdateData when
        ' AddFlg is 1.
        Dim SQL As New ComLib.StringBuilderEx
        ' The query is built through ComLib.StringBuilderEx. Each AppendLine here fills its {0}
        ' placeholder with the argument that follows it.
        With SQL
            .AppendLine("SELECT")
            .AppendLine("    JidoId")
            .AppendLine("FROM")
            .AppendLine("    D_JIDO_INFO")
            .AppendLine("WHERE")
            ' Only JidoId goes through gfncNullCnvStr here. It uses the same conversion as the
            ' other methods, so the string comparison matches how the value is written.
            .AppendLine("    JidoId = {0}", ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            ' The year and Gaki are passed to the builder directly rather than through
            ' gfncNullCnvInt as in the other methods. Both are read at query time: Nendo from the
            ' global and Gaki from this object.
            .AppendLine("AND Nendo = {0}", ComShare.GL.clsGlobal.G_Nendo)
            .AppendLine("AND Gaki = {0}", Me.Gaki)
        End With

        ' The SQL text is built outside the Try, so any error while building it also reaches the
        ' caller, just without passing through this Catch.
        Try
            ' Using disposes the DataTable when the block ends, including when Return leaves the
            ' block early.
            Using dt As DataTable = prmDB.Fill(SQL.ToString)
                ' Any number of matching rows counts as existing. Duplicates for the same key also
                ' return True and lead to an UPDATE that touches all of them.
                If dt.Rows.Count > 0 Then
                    Return True
                End If
                ' An empty result means no row for this key, so the caller inserts.
                Return False
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
End Class
