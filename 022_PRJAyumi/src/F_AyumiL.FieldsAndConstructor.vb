Imports PRJ_Sougou.clsSougou
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.TextCellType
Imports ComDB.clsDBComnSel

''' <summary>
''' 【Ａ３ L】歩みの評定入力(見開き)フォーム(左部)クラス
''' </summary>
''' <remarks></remarks>
Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

#Region "公開変数"
    ''' <summary>
    ''' 起動モード
    ''' </summary>
    ''' <remarks>ヘッダーフォームにセットする</remarks>
    Public WriteOnly Property ExecMode() As 起動モード
        Set(ByVal value As 起動モード)
            ' The property is write-only, so this field is the only copy; if no caller sets it,
            ' the form runs with 通知表.
            _ExecMode = value
        End Set
    End Property
    ''' <summary>
    ''' 起動モード
    ''' </summary>
    ''' <remarks></remarks>
    Private _ExecMode As 起動モード = 起動モード.通知表

    ''' <summary>
    ''' テンキー設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Property TenkeySet As Boolean = False
    ''' <summary>
    ''' 評定有無
    ''' </summary>
    ''' <remarks></remarks>
    Public Property HyoteiUmu As Boolean = True

#End Region

#Region "メンバー変数"

    ''' <summary>
    ''' 学生情報テーブルの項目
    ''' </summary>
    ''' <remarks></remarks>
    Private StVinfo As DataTable
    ''' <summary>
    ''' 学生成績情報テーブルの項目
    ''' </summary>
    ''' <remarks></remarks>
    Private StSinfo As DataTable
    ''' <summary>
    ''' 選択された式の名称格納用
    ''' </summary>
    ''' <remarks></remarks>
    Private _SyoshikiMei As String = String.Empty
    ''' <summary>
    ''' 補助評価を行うかのフラグ格納用
    ''' </summary>
    ''' <remarks></remarks>
    Private _HojoHyokaFlg As Boolean = False
    ''' <summary>
    ''' 評定の自動集計を行うかのフラグ格納用
    ''' </summary>
    ''' <remarks></remarks>
    Friend _HyoteiAutoFlg As Boolean = False
    ''' <summary>
    ''' 年間を表示するかの設定値
    ''' </summary>
    ''' <remarks>
    ''' 年間を表示する設定の場合と、そうでない時ではスプレッドの見た目がかなり違うため
    ''' </remarks>
    Private _NenkanHyojiFlg As Boolean = False

    ''' <summary>
    ''' フッター表示の件数計算用（入力欄分）
    ''' </summary>
    Private _FooterCount As Integer = 0

    ''' <summary>
    ''' フッター表示の件数計算用（評定分）
    ''' </summary>
    ''' <remarks></remarks>
    Private _FooterHyoteiCount = 0

    ''' <summary>
    ''' フッター表示の件数計算用（評価分）
    ''' </summary>
    Private _FooterHyokaCount = 0

    ''' <summary>
    ''' 観点の表示位置格納用
    ''' </summary>
    ''' <remarks>デフォルトは上側に設定する</remarks>
    Private _Disp As 観点の位置 = 観点の位置.上側

    ''' <summary>
    ''' 右クリックする前にクリックされていた行数格納用
    ''' </summary>
    ''' <remarks>規定値は-1</remarks>
    Private _ClickRow As Integer = -1

    ''' <summary>
    ''' 右クリックする前にクリックされていた列数格納用
    ''' </summary>
    ''' <remarks>規定値は-1</remarks>
    Private _ClickCol As Integer = -1

    ''' <summary>
    ''' 合計用
    ''' </summary>
    Private _KeninX As Integer = 0
    ''' <summary>
    ''' 印刷日付出力列格納用
    ''' </summary>
    ''' <remarks></remarks>
    Private _OutPutDateCol As Integer = 1
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#End Region

#Region "メンバー"
    ''' <summary>
    ''' TenkeyFormクラスのインスタンスをメンバー変数として宣言　※メンバー
    ''' </summary>
    Private WithEvents _ComTenkey As F_TenkeyGak = Nothing

    'イベントトランザクションフラグをFalseにするクラス
    Private _KeyPressSkip As Boolean = False

#End Region

#Region "Private定数"

    ''' <summary>
    ''' One Excel helper exists per form instance, created by the field initializer before the
    ''' constructor body and InitializeComponent run.
    ''' </summary>
    Private XlsCreator1 As New ComControl.ComExcel

    ''テンプレートファイル名・上側
    Private EXL_TMP_FILE_U As String = "通知表一覧.xlsx"

    ''テンプレートファイル名・左側
    Private EXL_TMP_FILE_L As String = "通知表一覧（左）.xlsx"

    ''観点区分 1=評価
    Friend HYOKA_KBN As Integer = 1
    ''観点区分 2=評定
    Friend HYOTEI_KBN As Integer = 2

    ''タイトル行数.
    Private ROW_Title1 As Integer = 0
    ''' <summary>
    ''' Title rows are zero-based and consecutive, so 0, 1 and 2 address the first, second and third
    ''' header rows.
    ''' </summary>
    Private ROW_Title2 As Integer = 1
    Private ROW_Title3 As Integer = 2
    ''タイトル列.
    Private COL_Title1 As Integer = 0
    ''' <summary>
    ''' Title columns use the same zero-based scheme as the title rows, 0 to 2.
    ''' </summary>
    Private COL_Title2 As Integer = 1
    Private COL_Title3 As Integer = 2
    ''データ行.
    Private ROW_D_1 As Integer = 0
    ''' <summary>
    ''' Five data rows, zero-based 0 to 4; a sixth row needs a new field.
    ''' </summary>
    Private ROW_D_2 As Integer = 1
    Private ROW_D_3 As Integer = 2
    Private ROW_D_4 As Integer = 3
    Private ROW_D_5 As Integer = 4
    ''データ列.
    Private COL_R_1 As Integer = 0
    ''' <summary>
    ''' Five data columns, zero-based 0 to 4.
    ''' </summary>
    Private COL_R_2 As Integer = 1
    Private COL_R_3 As Integer = 2
    Private COL_R_4 As Integer = 3
    Private COL_R_5 As Integer = 4

    ''観点列幅
    Private KENIN_WIDTH As Integer = 60
    ''' <summary>
    ''' The base box is taller than it is wide, 60 by 80, unlike the square box of the _EX set.
    ''' </summary>
    Private KENIN_HEIGHT As Integer = 80
    Private KENIN_T_HEIGHT As Integer = 20
    Private KENIN_Y As Integer = 10
    ''' <summary>
    ''' This is Double rather than Integer so half-unit margins are kept, as in KENIN_MARGIN_EX =
    ''' 67.5. Arithmetic that mixes it with the Integer sizes yields Double.
    ''' </summary>
    Private KENIN_MARGIN As Double = 55
    ''' <summary>
    ''' Each _L offset is smaller than the _U offset of the same size, for example A3 is 1052
    ''' against 1528. KENIN_X_A3_L and KENIN_X_A4_U share the value 1052 but are separate fields, so
    ''' changing one leaves the other as it is.
    ''' </summary>
    Private KENIN_X_A3_L As Integer = 1052
    Private KENIN_X_A4_L As Integer = 707
    Private KENIN_X_B4_L As Integer = 890
    Private KENIN_X_B5_L As Integer = 597
    Private KENIN_X_A3_U As Integer = 1528
    Private KENIN_X_A4_U As Integer = 1052
    Private KENIN_X_B4_U As Integer = 1308
    Private KENIN_X_B5_U As Integer = 888
    ''' <summary>
    ''' The _EX set is a separate, smaller layout: 48 by 48 against 60 by 80, title height 16
    ''' against 20, and top offset 0 against 10.
    ''' </summary>
    Private KENIN_WIDTH_EX As Integer = 48
    Private KENIN_HEIGHT_EX As Integer = 48
    Private KENIN_T_HEIGHT_EX As Integer = 16
    Private KENIN_Y_EX As Integer = 0
    Private KENIN_MARGIN_EX As Double = 67.5

    ''通常ベースの色.
    Private CLR_AlternatingRows As System.Drawing.Color = ComShare.CS.clsCst.Color_通常ベース_2
    ''操作不可区分（暗い色に変化）.
    Private CLR_TenFlg As System.Drawing.Color = System.Drawing.Color.FromArgb(225, 225, 225)
    ''操作可能の色.
    Private CLR_Enabled As System.Drawing.Color = System.Drawing.Color.Empty
    ''操作不能な時の色.
    Private CLR_Disabled As System.Drawing.Color = System.Drawing.Color.FromArgb(225, 225, 225)
    ''注意の色.
    Private CLR_Cha As System.Drawing.Color = ComShare.CS.clsCst.Color_強調タイトルベース

    Private _AL_SUBJECT As Integer = -1
    Private _AL_SUBJECT_4 As Integer = -4
    Private _AL_SUBJECT_2 As Integer = -2

#End Region


End Class
