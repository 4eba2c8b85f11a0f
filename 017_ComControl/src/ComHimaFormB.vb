' Serves as a base window for data-entry screens. It builds the 年度, 学年, 組, 学期, 教科 and 学級 selectors
' from the teacher and school data held in shared globals, lays out the header combos, footer
' buttons and background frame pieces, and runs an undo/redo panel. OnLoad hides the form, raises
' _LoadFlag so selector events are ignored, and loads data through PreInitialDataClass and
' InitialDataClass; it then calls ModuleInitialize and paints the frame. OnShown sets the title,
' runs the layout passes, makes the form visible and makes the first ProcSearch call. Selector
' changes follow one pipeline: an OnPre hook that can veto and restore the old choice, an update
' of the shared global or field, an OnPost hook, ProcSearch with a 画面表示理由, and an OnFinish hook.
' Derived screens add their behaviour by overriding these empty Overridable members and the button
' hooks, and the layout routines place controls relative to other controls' current positions, so
' call order matters.
Imports System.ComponentModel
Imports ComUndoRedo
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComDB
Imports ComClass
Imports TaldeLix
Imports ComShare.GL.clsGlobal

''' <summary>
''' Each combo SelectedIndexChanged handler returns at once while _LoadFlag is True. The base class
''' raises the flag for the whole of OnLoad and around the programmatic changes to the viewpoint
''' panel and radios, so handlers in derived screens that test it also ignore those changes.
''' </summary>
Public Class ComHimaFormB

    ''' <summary>
    ''' This is the pixel gap left between neighbouring controls by ArrangeExcelPrintButton,
    ''' ArrangeCloseCancelButton and ArrangeSubjectCombo. Changing it shifts every button and combo
    ''' those three methods place.
    ''' </summary>
    Private Const C_ControlInterval As Integer = 20 'コントロール間隔

    ' メンバー定数定義 --------------------------------------------------------------------------------

    Public Z_DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' InitialDataClass builds this in non-全校 mode only for a top-level form. Its L_TC_PERIOD feeds
    ''' the 学期 combo and it is passed to the C_CL constructor, so in a sub dialog it must already be
    ''' assigned when a 学期 combo is used.
    ''' </summary>
    Public C_TCN As ComTeacher.TCN = Nothing
    ''' <summary>
    ''' Created only when 学級情報使用 is on and the form is not a sub dialog. The 学級 handler and
    ''' ResetClassCombo call its LoadData with G_TeacherId and G_ClassId, and the 科目-mode subject
    ''' combo is filled from it.
    ''' </summary>
    Public C_CL As ComClass.CL = Nothing
    ''' <summary>
    ''' Assigned only in 全校 mode, when the management file exists and the menu is neither 通知表所見 nor
    ''' 所見印刷. SetNendoCombo, SetKumiCombo and most cases of SetNenCombo read their lists from it, so
    ''' those fills depend on it being present.
    ''' </summary>
    Public C_ZN As ComZenkou.ZN = Nothing

    ' メンバー変数定義 --------------------------------------------------------------------------------

    Protected _WindowSize As Size
    ''' <summary>
    ''' Holds the last accepted 年度. The 年度 handler compares against it to ignore a reselection of
    ''' the same year, and writes it back into the combo when OnPreNendoChanged vetoes the change.
    ''' </summary>
    Protected _Nendo As Integer = 0 '年度
    ''' <summary>
    ''' Holds the last accepted 学年, set by SetNenCombo and by the 学年 handler. When the 学年 combo is
    ''' used, the subject combo is initialised for this grade rather than a fixed one.
    ''' </summary>
    Protected _Nen As Integer = 0 '学年
    ''' <summary>
    ''' Holds the last accepted 組, compared and restored the same way as 年度. SetKumiCombo refills
    ''' the combo without assigning this field.
    ''' </summary>
    Protected _Kumi As String = String.Empty '組
    ''' <summary>
    ''' Holds the teacher's 学期 system, which is passed to the 学期 combo in 全校 mode after a stored -1
    ''' is turned into 0. The non-全校 path copies the stored value unchanged.
    ''' </summary>
    Protected _MyGakiSei As Integer = 0 '自分の担任の学期制
    Private _OriginalSize As Size
    Private _OriginalPos As Point
    ''' <summary>
    ''' Holds the teacher name for the title bar. OnShown fills it from DBGlobal.G_TC, or sets it to
    ''' an empty string when no teacher is loaded.
    ''' </summary>
    Private p_TitleSenseiNM As String

    ' 列挙体定義 --------------------------------------------------------------------------------------

    Public Enum キャンセル種類
        キャンセル = 0
        メニューに戻る
        上書保存
        ' Kinds of their own that the screens name.
        閉じる
        ' Names the screens use for the same kinds.
        上書 = 上書保存
        破棄して戻る = キャンセル
        ''' <summary>
        ''' Aliases take the value of the kind they name, so the キャンセルボタン種類 setter and
        ''' btnCancel_Click treat them alike; for example, 上書 takes the 上書保存 save path. 閉じる and its
        ''' alias Close have no case in the setter, so they leave the current button image in place.
        ''' </summary>
        Close = 閉じる
    End Enum

    ''' <summary>
    ''' Each alias equals one of the kinds above it. 戻るボタン picks an image only for the first five
    ''' kinds: 通常 shows the 戻る image and メニュー shows the メニューに戻る image, while なし, キャンセル and Disable
    ''' keep whatever image the button already had.
    ''' </summary>
    Public Enum クローズ種類
        戻る = 0
        登録して戻る
        初期設定の完了
        メニューに戻る
        閉じる
        ' Kinds of their own that the screens name.
        なし
        キャンセル
        ' Names the screens use for the same kinds.
        通常 = 戻る
        他の帳票に戻る = 戻る
        前のフォーム終了_前のフォーム表示 = 戻る
        メニュー = メニューに戻る
        クローズのみ = 閉じる
        Disable = なし
    End Enum

    ''' <summary>
    ''' 印刷ボタン acts on only three values. The four aliases equal なし and therefore hide the print
    ''' button, while Excel through 観点別所見欄 leave its image and visibility untouched.
    ''' </summary>
    Public Enum 印刷種類
        印刷 = 0
        通知表の印刷
        なし
        ' Kinds of their own that the screens name.
        Excel
        Excelボタン
        PDF
        タブ
        プレビュー
        学習シート
        観点別所見欄
        ' Names the screens use for the same kinds.
        使用しない = なし
        使用不可 = なし
        帳票なし = なし
        表示なし = なし
    End Enum

    ''' <summary>
    ''' The aliases fold into the base kinds, and InitialDataClass turns each base kind into combo
    ''' flags. For example, 指導要録, 通年 and 全て all behave as 年間あり, and 無し, 使用しない and 選択なし hide the 学期
    ''' combo just as なし does.
    ''' </summary>
    Public Enum 学期種類
        なし = 0
        学期のみ
        年間あり
        総合あり
        選択単元あり
        組合せ設定あり
        週案
        現学期
        週案年間あり
        ' Names the screens use for the same kinds.
        前期後期 = 組合せ設定あり
        前後期ある = 年間あり
        学年 = 学期のみ
        学年制 = 学期のみ
        学年集計 = 組合せ設定あり
        教科別 = 年間あり
        指導要録 = 年間あり
        通知表_後期まで = 選択単元あり
        無し = なし
        使用しない = なし
        選択なし = なし
        学期 = 学期のみ
        各学期 = 学期のみ
        学期刊 = 学期のみ
        _1学期_2学期_3学期 = 学期のみ
        年間 = 年間あり
        通年 = 年間あり
        すべて = 年間あり
        全て = 年間あり
        全学期 = 年間あり
    End Enum

    ''' <summary>
    ''' Passed unchanged to cmbClass.Initialize through 学級コンボ種類. Nothing in this class branches on
    ''' its value.
    ''' </summary>
    Public Enum 学級種類
        全ての学級 = 0
        児童のいる学級のみ
        全校週案
    End Enum

    ''' <summary>
    ''' SetSubjectFrame reads this only when the subject combo is not in 科目 mode. 共通 (and its alias
    ''' リスト), 道徳 and 英語 force a fixed background set; every other value, including the plain kinds
    ''' after 英語, falls back to the image chosen from G_SubjectCd.
    ''' </summary>
    Public Enum 教科フレーム種類
        教科コンボに依存 = 0
        現在の教科
        共通
        道徳
        英語
        ' Kinds of their own that the screens name.
        なし
        パネル
        上
        付属教科用
        使用
        使用しない
        定型
        小学校
        ' Names the screens use for the same kinds.
        教科コンボ = 教科コンボに依存
        リスト = 共通
    End Enum

    ''' <summary>
    ''' This is the reason passed to ProcSearch. The base class sends 初期処理 from OnShown and one
    ''' selection reason from each combo handler. Aliases share values with their targets, so an
    ''' override receives 初期表示 or 初期化 as 初期処理.
    ''' </summary>
    Public Enum 画面表示理由
        初期処理 = 0
        教科選択
        学期選択
        学級選択
        アプリケーション
        年度選択
        学年選択
        組選択
        児童切り替え
        ' Kinds of their own that the screens name.
        CheckChange
        ClassChange
        F5処理
        all_refresh
        その他
        クラス情報変更
        コピー
        データセット取得
        データリセット
        データ読込
        フィルタ
        ボタン関連
        並び順変更
        再検索
        再表示
        前回からの操作内容にて原票モードへ変更
        単元コンボ選択
        印刷前
        印刷用再表示
        指定無し
        更新
        更新後
        条件変更
        条件設定変更
        画面再表示
        通常
        通常検索
        自動選択
        ボタン表示
        FORMSHOW
        ' Names the screens use for the same kinds.
        初期表示 = 初期処理
        初期化 = 初期処理
        初期画面表示 = 初期処理
        データ表示の場合 = 初期処理
        児童選択 = 児童切り替え
    End Enum

    ' プロパティ/メソッド定義 --------------------------------------------------------------------------

#Region "フォーム関連"

    ''' <summary>
    ''' 印刷ボタン
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(GetType(印刷種類), "印刷")> _
    Public Property 印刷ボタン() As 印刷種類
        Get
            Return _PrintMode
        End Get
        Set(ByVal Value As 印刷種類)

            _PrintMode = Value

            ' Only the three kinds below change btnPrint; any other value keeps its current image
            ' and visibility. The print, Excel and 所見 buttons are then packed again from the
            ' right, because the print button's visibility may have changed.
            Select Case _PrintMode
                Case 印刷種類.印刷
                    btnPrint.ImageName = "印刷"
                    btnPrint.Visible = True
                Case 印刷種類.通知表の印刷
                    btnPrint.ImageName = "通知表の印刷"
                    btnPrint.Visible = True
                Case 印刷種類.なし
                    btnPrint.Visible = False
            End Select
            ArrangeExcelPrintButton()

        End Set
    End Property
    Private _PrintMode As 印刷種類 = 印刷種類.印刷

    ''' <summary>
    ''' EXCEL出力ボタン
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(True)> _
    Public Property EXCELボタン() As Boolean
        Get
            Return _ExcelButton
        End Get
        Set(ByVal Value As Boolean)

            _ExcelButton = Value
            ' Only visibility follows the flag here. The buttons are repacked at the next
            ' ArrangeExcelPrintButton call, such as one from OnShown, a resize, or the 印刷ボタン or
            ' 全面使用 setters.
            btnExcel.Visible = _ExcelButton

        End Set
    End Property
    Private _ExcelButton As Boolean = True

    ''' <summary>
    ''' 所見一覧出力
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(False)> _
    Public Property 所見一覧出力ボタン() As Boolean
        Get
            Return _SyokenButton
        End Get
        Set(ByVal Value As Boolean)

            _SyokenButton = Value
            ' Like the Excel flag, this changes visibility only; the 所見 button is positioned at
            ' the next ArrangeExcelPrintButton call.
            btnSyoken.Visible = _SyokenButton

        End Set
    End Property
    Private _SyokenButton As Boolean = False

    ''' <summary>
    ''' クローズボタン種類
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(GetType(クローズ種類), "戻る")> _
    Public Property 戻るボタン() As クローズ種類
        Get
            Return _CloseMode
        End Get
        Set(ByVal Value As クローズ種類)

            _CloseMode = Value

            ' Kinds without a case keep the previous image. Afterwards the close and cancel pair
            ' is placed again from the panel's right edge.
            Select Case _CloseMode
                Case クローズ種類.戻る
                    btnClose.ImageName = "戻る"
                Case クローズ種類.登録して戻る
                    btnClose.ImageName = "登録して戻る"
                Case クローズ種類.初期設定の完了
                    btnClose.ImageName = "初期設定の完了"
                Case クローズ種類.メニューに戻る
                    btnClose.ImageName = "メニューに戻る"
                Case クローズ種類.閉じる
                    btnClose.ImageName = "閉じる"
            End Select
            ArrangeCloseCancelButton()

        End Set
    End Property
    Private _CloseMode As クローズ種類 = クローズ種類.戻る

    ''' <summary>
    ''' キャンセルボタン
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(False)> _
    Public Property キャンセルボタン() As Boolean
        Get
            Return _CancelButton
        End Get
        Set(ByVal Value As Boolean)

            _CancelButton = Value
            ' Only visibility changes here. ArrangeCloseCancelButton skips a hidden cancel button,
            ' so the new state is laid out at its next call.
            btnCancel.Visible = _CancelButton

        End Set
    End Property
    Private _CancelButton As Boolean = False

    ''' <summary>
    ''' キャンセルボタン種類
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(GetType(キャンセル種類), "キャンセル")> _
    Public Property キャンセルボタン種類() As キャンセル種類
        Get
            Return _CancelMode
        End Get
        Set(ByVal Value As キャンセル種類)
            ' Assigning the value already held does nothing. The 上書保存 kind, besides changing the
            ' image, switches btnCancel_Click to its save-confirm path, which does not close the
            ' form.
            If _CancelMode <> Value Then

                _CancelMode = Value

                Select Case _CancelMode
                    Case キャンセル種類.キャンセル
                        btnCancel.ImageName = "キャンセル"
                    Case キャンセル種類.メニューに戻る
                        btnCancel.ImageName = "メニューに戻る"
                    Case キャンセル種類.上書保存
                        btnCancel.ImageName = "上書きボタン"
                End Select
            End If
        End Set
    End Property
    Private _CancelMode As キャンセル種類 = キャンセル種類.キャンセル

    ''' <summary>
    ''' 教科コンボ使用
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(True)> _
    Public Property 教科コンボ使用() As Boolean
        Get
            Return _UseSubjectCombo
        End Get
        Set(ByVal Value As Boolean)

            _UseSubjectCombo = Value
            cmbSubject.Visible = _UseSubjectCombo

            ' 教科フレームの初期化
            If (_UseSubjectCombo) Then
                ' Turning the combo on resets the frame kind to 教科コンボに依存, so 教科フレーム must be set
                ' after this property for a fixed frame to stick. Turning the combo off leaves the
                ' frame kind unchanged.
                _SubjectFrame = 教科フレーム種類.教科コンボに依存
            End If

        End Set
    End Property
    Private _UseSubjectCombo As Boolean = True

    ''' <summary>
    ''' 科目選択の場合に使用する
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(False)> _
    Public Property 教科コンボを科目として使用() As Boolean
        Get
            Return _UseKamokuCombo
        End Get
        Set(ByVal value As Boolean)
            ' In 科目 mode, SetSubjectFrame reads the selected item's subject name, and
            ' InitialDataClass fills the combo from C_CL instead of from the teacher data.
            _UseKamokuCombo = value
        End Set
    End Property

    Private _UseKamokuCombo As Boolean = False

    <Description("国語表示")> _
    <DefaultValue(True)> _
    Public Property 国語表示() As Boolean
        Get
            ' The combo is indexed by the subject code from InputCharTypeExtend.ToID, converted to
            ' an Integer, which gives one show flag per subject. The other subject display
            ' properties below follow the same pattern.
            Return cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.国語)))
        End Get
        Set(ByVal Value As Boolean)
            ' After the flag changes, the list is rebuilt from DBGlobal.G_TC. When no teacher is
            ' loaded, only the flag is stored, and the list is built later in InitialDataClass.
            cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.国語))) = Value
            If DBGlobal.G_TC IsNot Nothing Then
                cmbSubject.Initialize(DBGlobal.G_TC)
            End If
        End Set
    End Property

    <Description("社会表示")> _
    <DefaultValue(True)> _
    Public Property 社会表示() As Boolean
        Get
            Return cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.社会)))
        End Get
        Set(ByVal Value As Boolean)
            cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.社会))) = Value
            If DBGlobal.G_TC IsNot Nothing Then
                cmbSubject.Initialize(DBGlobal.G_TC)
            End If
        End Set
    End Property

    <DefaultValue(True)> _
    <Description("算数表示")> _
    Public Property 算数表示() As Boolean
        Get
            Return cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.算数)))
        End Get
        Set(ByVal Value As Boolean)
            cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.算数))) = Value
            If DBGlobal.G_TC IsNot Nothing Then
                cmbSubject.Initialize(DBGlobal.G_TC)
            End If
        End Set
    End Property

    <Description("理科表示")> _
    <DefaultValue(True)> _
    Public Property 理科表示() As Boolean
        Get
            Return cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.理科)))
        End Get
        Set(ByVal Value As Boolean)
            cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.理科))) = Value
            If DBGlobal.G_TC IsNot Nothing Then
                cmbSubject.Initialize(DBGlobal.G_TC)
            End If
        End Set
    End Property

    <DefaultValue(True)> _
    <Description("生活表示")> _
    Public Property 生活表示() As Boolean
        Get
            Return cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.生活)))
        End Get
        Set(ByVal Value As Boolean)
            cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.生活))) = Value
            If DBGlobal.G_TC IsNot Nothing Then
                cmbSubject.Initialize(DBGlobal.G_TC)
            End If
        End Set
    End Property

    <Description("音楽表示")> _
    <DefaultValue(True)> _
    Public Property 音楽表示() As Boolean
        Get
            Return cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.音楽)))
        End Get
        Set(ByVal Value As Boolean)
            cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.音楽))) = Value
            If DBGlobal.G_TC IsNot Nothing Then
                cmbSubject.Initialize(DBGlobal.G_TC)
            End If
        End Set
    End Property

    <Description("図工表示")> _
    <DefaultValue(True)> _
    Public Property 図工表示() As Boolean
        Get
            Return cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.図工)))
        End Get
        Set(ByVal Value As Boolean)
            cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.図工))) = Value
            If DBGlobal.G_TC IsNot Nothing Then
                cmbSubject.Initialize(DBGlobal.G_TC)
            End If
        End Set
    End Property

    <DefaultValue(True)> _
    <Description("家庭表示")> _
    Public Property 家庭表示() As Boolean
        Get
            Return cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.家庭)))
        End Get
        Set(ByVal Value As Boolean)
            cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.家庭))) = Value
            If DBGlobal.G_TC IsNot Nothing Then
                cmbSubject.Initialize(DBGlobal.G_TC)
            End If
        End Set
    End Property

    <Description("体育表示")> _
    Public Property 体育表示() As Boolean
        Get
            Return cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.体育)))
        End Get
        Set(ByVal Value As Boolean)
            cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.体育))) = Value
            If DBGlobal.G_TC IsNot Nothing Then
                cmbSubject.Initialize(DBGlobal.G_TC)
            End If
        End Set
    End Property

    <DefaultValue(False)> _
    <Description("外国語表示")> _
    Public Property 外国語表示() As Boolean
        Get
            Return cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.外国語)))
        End Get
        Set(ByVal Value As Boolean)
            ' The 年度 handler also writes this property when it shows or hides 外国語 by year, so a
            ' value set here can be replaced when the user picks another 年度.
            cmbSubject(CInt(InputCharTypeExtend.ToID(教科コード.外国語))) = Value
            If DBGlobal.G_TC IsNot Nothing Then
                cmbSubject.Initialize(DBGlobal.G_TC)
            End If
        End Set
    End Property

    ''' <summary>
    ''' 教科に依存しない機能に応じて、フレームの背景を自動設定する
    ''' </summary>
    ''' <remarks>教科に依存しないかつキャビネットに入っていない機能について</remarks>
    <DefaultValue(GetType(教科フレーム種類), "教科コンボに依存")> _
    Public Property 教科フレーム() As 教科フレーム種類
        Get
            Return _SubjectFrame
        End Get
        Set(ByVal Value As 教科フレーム種類)
            ' The value is only stored; the images change at the next SetSubjectFrame call, which
            ' runs on load, on a subject change and inside ChangeSubject.
            _SubjectFrame = Value
        End Set
    End Property
    Private _SubjectFrame As 教科フレーム種類 = 教科フレーム種類.教科コンボに依存

    <DefaultValue(GetType(ComHimaSubPanel), "Nothing")> _
    Public Property 観点別パネル() As ComHimaSubPanel
        Get
            Return _KantenPanel
        End Get
        Set(ByVal Value As ComHimaSubPanel)
            ' When this is set, OnShown and the subject handler enable the panel only for 国語 and
            ' 外国語. For other subjects they disable it and check 観点別ラジオ, so that radio must be
            ' assigned as well.
            _KantenPanel = Value
        End Set
    End Property
    Private _KantenPanel As ComHimaSubPanel = Nothing

    <DefaultValue(GetType(ComRadioButton), "Nothing")> _
    Public Property 観点別ラジオ() As ComRadioButton
        Get
            Return _KantenRadio
        End Get
        Set(ByVal Value As ComRadioButton)
            _KantenRadio = Value
        End Set
    End Property
    Private _KantenRadio As ComRadioButton = Nothing

    <DefaultValue(GetType(ComRadioButton), "Nothing")> _
    Public Property 領域別ラジオ() As ComRadioButton
        Get
            Return _RyoikiRadio
        End Get
        Set(ByVal Value As ComRadioButton)
            ' Used only when 観点別パネル is Nothing, with the same 国語/外国語 rule. Disabling it checks
            ' 観点別ラジオ, which must then be assigned too.
            _RyoikiRadio = Value
        End Set
    End Property
    Private _RyoikiRadio As ComRadioButton = Nothing

    ''' <summary>
    ''' 　コンボの種類
    ''' </summary>
    ''' <remarks></remarks>
    <Description("学期コンボの種類")> _
    <DefaultValue(GetType(学期種類), "学期のみ")> _
    Public Property 学期コンボ種類() As 学期種類
        Get
            Return _GakiComboType
        End Get
        Set(ByVal Value As 学期種類)

            _GakiComboType = Value
            ' Every alias equal to なし hides the combo. The header combos are then placed again so
            ' that a following combo can take the freed slot.
            If (_GakiComboType = 学期種類.なし) Then
                cmbGaki.Visible = False
            Else
                cmbGaki.Visible = True
            End If
            ArrangeSubjectCombo()

        End Set
    End Property
    Private _GakiComboType As 学期種類 = 学期種類.学期のみ

    ''' <summary>
    ''' 学級コンボ使用
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(True)> _
    Public Property 学級コンボ使用() As Boolean
        Get
            Return _UseClassCombo
        End Get
        Set(ByVal Value As Boolean)

            _UseClassCombo = Value
            cmbClass.Visible = _UseClassCombo

        End Set
    End Property
    Private _UseClassCombo As Boolean = True

    ''' <summary>
    ''' 学級データ使用
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(True)> _
    Public Property 学級情報使用() As Boolean
        Get
            Return _UseClassData
        End Get
        Set(ByVal Value As Boolean)

            ' Controls whether C_CL is created at load and whether a 学級 change reloads class data.
            ' With it off, the 学級 handler only updates G_ClassId before calling the hooks and
            ' ProcSearch.
            _UseClassData = Value

        End Set
    End Property
    Private _UseClassData As Boolean = True

    ''' <summary>
    ''' 　コンボの種類
    ''' </summary>
    ''' <remarks></remarks>
    <Description("学級コンボの種類")> _
    <DefaultValue(GetType(学級種類), "児童のいる学級のみ")> _
    Public Property 学級コンボ種類() As 学級種類
        Get
            Return _ClassComboType
        End Get
        Set(ByVal Value As 学級種類)

            ' The value is only stored; InitialDataClass and ResetClassCombo pass it to
            ' cmbClass.Initialize.
            _ClassComboType = Value

        End Set
    End Property
    Private _ClassComboType As 学級種類 = 学級種類.児童のいる学級のみ

    ''' <summary>
    ''' 全校管理　　true：年度コンボ、学年コンボ、組コンボは非表示
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(False)> _
    Public Property 全校管理() As Boolean
        Get
            Return _ZenkoKanri
        End Get
        Set(ByVal Value As Boolean)

            _ZenkoKanri = Value
            ' With 全校管理 off, the 年度, 学年 and 組 combos are hidden whatever their own flags say. With
            ' it on, each follows its own flag, and the header row is laid out again in either
            ' case.
            If (_ZenkoKanri = False) Then
                cmbNendo.Visible = False
                cmbNen.Visible = False
                cmbKumi.Visible = False
            Else
                cmbNendo.Visible = _UseNendoCombo
                cmbNen.Visible = _UseNenCombo
                cmbKumi.Visible = _UseKumiCombo
            End If
            ArrangeSubjectCombo()

        End Set
    End Property
    Private _ZenkoKanri As Boolean = False

    <DefaultValue(True)> _
    Public Property 全校年度コンボ使用() As Boolean
        Get
            Return _UseNendoCombo
        End Get
        Set(ByVal Value As Boolean)

            _UseNendoCombo = Value
            ' The combo is touched only while 全校管理 is on; otherwise just the flag is kept, and it
            ' is applied when 全校管理 is switched on.
            If (_ZenkoKanri = True) Then
                cmbNendo.Visible = Value
                ArrangeSubjectCombo()
            End If

        End Set
    End Property
    Private _UseNendoCombo As Boolean = True

    <DefaultValue(False)> _
    Public Property 全校学年コンボ使用() As Boolean
        Get
            Return _UseNenCombo
        End Get
        Set(ByVal Value As Boolean)

            _UseNenCombo = Value
            ' Unlike the 年度 flag, visibility is applied at once regardless of 全校管理. The final
            ' state therefore depends on which of the two properties is set last.
            cmbNen.Visible = Value
            ArrangeSubjectCombo()

        End Set
    End Property
    Private _UseNenCombo As Boolean = False

    <DefaultValue(False)> _
    Public Property 全校組コンボ使用() As Boolean
        Get
            Return _UseKumiCombo
        End Get
        Set(ByVal Value As Boolean)

            _UseKumiCombo = Value
            ' Applied immediately regardless of 全校管理, as for the 学年 combo.
            cmbKumi.Visible = Value
            ArrangeSubjectCombo()

        End Set
    End Property
    Private _UseKumiCombo As Boolean = False

    ''' <summary>
    ''' メニュー　サブダイアログ
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue("False")> _
    <Description("サブダイアログ")> _
    Public Property IsSubDialog() As Boolean
        Get
            Return _IsSubDialog
        End Get
        Set(ByVal Value As Boolean)

            ' A sub dialog does not create Z_DB, C_TCN or C_CL, and InitialDataClass does not open
            ' or close DBGlobal.G_DB for it. Whatever those members need must therefore be in
            ' place before load.
            _IsSubDialog = Value

        End Set
    End Property
    Protected _IsSubDialog As Boolean = False
    Private _SubMenuNo As メニューNO = メニューNO.未定義

    <DefaultValue(GetType(メニューNO), "未定義")> _
    Public Property SubMenuNo() As メニューNO
        Get
            Return _SubMenuNo
        End Get
        Set(ByVal value As メニューNO)
            ' Consulted only when _MenuNo is 0, to decide whether the subject combo runs in 少人数
            ' class mode.
            _SubMenuNo = value
        End Set
    End Property

    ''' <summary>
    ''' 全面利用の時に True
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(False)> _
    Public Property 全面使用() As Boolean
        Get
            Return _ZenmenFlag
        End Get
        Set(ByVal Value As Boolean)

            _ZenmenFlag = Value

            ' The panel is 902 or 1118 wide and 620 high. MinimumSize is set to the same size
            ' because ArrangeFrame treats it as the base size and adds the window's growth on top
            ' of it.
            If (_ZenmenFlag = False) Then
                pnlBase.Size = New System.Drawing.Size(902, 620)
            Else
                pnlBase.Size = New System.Drawing.Size(1118, 620)
            End If
            pnlBase.MinimumSize = pnlBase.Size
            pnlBase.OverrapPicture()

            ' 印刷・Excelボタン位置取得
            ArrangeExcelPrintButton()
            ' 戻る・キャンセルボタン位置取得
            ArrangeCloseCancelButton()

        End Set
    End Property
    Private _ZenmenFlag As Boolean = False

    ''' <summary>
    ''' 保留単元データ取得
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(False)> _
    Public Property 保留単元取得() As Boolean
        Get
            Return _HoryuGetFlg
        End Get
        Set(ByVal Value As Boolean)

            ' Passed to the C_TCN constructor in InitialDataClass, so it must be set before the
            ' form loads to have any effect.
            _HoryuGetFlg = Value

        End Set
    End Property
    Private _HoryuGetFlg As Boolean = False

#End Region

    ' イベント処理 ------------------------------------------------------------------------------------

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' Data setup runs before the base OnLoad, so Load event handlers in derived screens see the
    ''' filled selectors and globals.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)

        ' In the designer only the base load runs, and no database or global state is touched.
        If (Me.DesignMode) Then
            MyBase.OnLoad(e)
            Return
        End If

        ' フォームに関する変数の初期化処理
        Me.Opacity = 0

        'ウェイティング
        If (G_Waiting.Visible) Then
            G_Waiting.Refresh()
        End If

        ' Layout is resumed at the end of OnShown, not here, so everything up to the first display
        ' happens with layout suspended.
        Me.SuspendLayout()

        Me.Cursor = Cursors.WaitCursor

        ' The client size at load becomes the baseline that ArrangeFrame compares against on every
        ' later resize.
        _WindowSize = Me.ClientSize

        ' Stays raised until the frame is painted. While it is True, the combo handlers and
        ' OnSizeChanged return early, so filling combos here does not run the change pipeline.
        _LoadFlag = True

        ' DB接続のインスタンス生成
        If (_IsSubDialog = False) Then
            ' Z_DB is created only for a top-level form. In 全校 mode, InitialDataClass connects it
            ' to the management file.
            Z_DB = New ComLib.DB.clsDB()
        End If

        ' 初期表示データの取得
        PreInitialDataClass()
        ' PreInitialDataClass lets a derived screen prepare before the selectors are filled. The
        ' Boolean result of InitialDataClass is not checked here.
        InitialDataClass()

        MyBase.OnLoad(e)

        ' ---------------
        ' 背景の初期設定
        picSubject1.BackgroundImage = Nothing
        picSubject2.BackgroundImage = Nothing
        picSubject3.BackgroundImage = Nothing
        picSubject4.BackgroundImage = Nothing
        picSubject5.BackgroundImage = Nothing
        picSubject6.BackgroundImage = Nothing
        picSubject7.BackgroundImage = Nothing
        picSubject8.BackgroundImage = Nothing
        picSubject9.BackgroundImage = Nothing

        ' 全面表示なら各サイズ移動
        If (_ZenmenFlag = True) Then
            ' Full-screen mode widens the middle pieces to 1052 and moves the right-hand pieces to
            ' x 1085. This fits 33 + 1052 + 33 = 1118, the panel width that 全面使用 sets.
            picSubject9.Location = New Point(33, 48)
            picSubject9.Size = New Size(1052, 526)

            picSubject2.Size = New Size(1052, 47)

            picSubject3.Location = New Point(1085, 0)

            picSubject5.Location = New Point(1085, 47)

            picSubject7.Size = New Size(1052, 47)

            picSubject8.Location = New Point(1085, 573)

        End If

        ' モジュールの初期化のコールを行う
        ModuleInitialize()

        ' 教科背景フレームの配置
        SetSubjectFrame()

        ' Cleared only after ModuleInitialize and SetSubjectFrame, so combo changes they make do
        ' not trigger the selection handlers.
        _LoadFlag = False

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Base OnShown runs first. All later work sits in a Try, so the Finally block can reveal the
    ''' form even if the title, layout or first ProcSearch throws.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As EventArgs)

        MyBase.OnShown(e)

        Try

            ' Returning inside the Try still runs the Finally block, so Opacity is restored in the
            ' designer too.
            If (Me.DesignMode) Then Return

            '---------------------------------------------------------------------------------------
            ' タイトルバーに表示する文字列を得る
            '---------------------------------------------------------------------------------------
            If (Not DBGlobal.G_TC Is Nothing) Then
                p_TitleSenseiNM = DBGlobal.G_TC.D_TC_INFO.TeacherNm
            Else
                p_TitleSenseiNM = ""
            End If

            ' The title is fixed text plus G_Nendo, followed by the LAN marker when in LAN mode
            ' and the teacher name with a 先生 suffix when a teacher is loaded.
            Me.Text = "ひまわり先生" + G_Nendo.ToString()

            'ＬＡＮモード時、タイトルにＬＡＮ表示をする
            If (ComShare.GL.Path.P_LanDBFlg) Then
                Me.Text += "　ＬＡＮモード"
            End If

            If (p_TitleSenseiNM = "") Then
                If (DBGlobal.G_TC IsNot Nothing) Then
                    Me.Text += " - " + DBGlobal.G_TC.D_TC_INFO.TeacherNm + " 先生"
                End If
            Else
                Me.Text += " - " + p_TitleSenseiNM + " 先生"
            End If

            ' 年間ボタンの位置
            ArrangeFrame()
            ' The header combos and then both button groups are placed now that visibility is
            ' final. The print group is measured from picSubject3, which OnLoad moves in
            ' full-screen mode.
            ArrangeSubjectCombo()
            ArrangeCloseCancelButton()
            ArrangeExcelPrintButton()

            ' The manager exists only when undo/redo is enabled, so the buttons keep their
            ' designed state otherwise.
            If (_UndoRedoManager Is Nothing = False) Then
                btnUndo.Enabled = _UndoRedoManager.CanUndo()
                btnRedo.Enabled = _UndoRedoManager.CanRedo()
            End If

            ' _LoadFlag is raised around the change so handlers that test it ignore the
            ' programmatic Checked change. Subjects other than 国語 and 外国語 fall back to 観点別ラジオ.
            If (Not _KantenPanel Is Nothing) Then
                _LoadFlag = True
                If (G_SubjectCd.ToString() = InputCharTypeExtend.ToID(教科コード.国語) OrElse G_SubjectCd.ToString() = InputCharTypeExtend.ToID(教科コード.外国語)) Then
                    _KantenPanel.Enabled = True
                Else
                    _KantenPanel.Enabled = False
                    _KantenRadio.Checked = True
                End If
                _LoadFlag = False
            Else
                If (Not _RyoikiRadio Is Nothing) Then
                    _LoadFlag = True
                    If (G_SubjectCd.ToString() = InputCharTypeExtend.ToID(教科コード.国語) OrElse G_SubjectCd.ToString() = InputCharTypeExtend.ToID(教科コード.外国語)) Then
                        _RyoikiRadio.Enabled = True
                    Else
                        _RyoikiRadio.Enabled = False
                        _KantenRadio.Checked = True
                    End If
                    _LoadFlag = False
                End If
            End If

            ' First call to ProcSearch, which is empty in this class and is filled in by derived
            ' screens.
            ProcSearch(画面表示理由.初期処理)

        Catch
            ' デザイナー使用中は戻る

        Finally
            ' Reached even after an exception in the Try, which the empty Catch discards. The form
            ' therefore becomes visible and the waiting window and its owner are hidden.
            Me.Opacity = 1
            'ウェイティング
            If (G_Waiting IsNot Nothing AndAlso G_Waiting.Visible) Then
                G_Waiting.Hide()
                G_Waiting.Owner.Hide()
            End If

        End Try

        ' Pairs with the SuspendLayout call in OnLoad.
        Me.ResumeLayout()
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)

        ' A minimised window returns before the base call, so SizeChanged listeners are not
        ' notified and nothing is laid out against the minimised size.
        If Me.WindowState = FormWindowState.Minimized Then Return

        MyBase.OnSizeChanged(e)

        If (Me.DesignMode = True) Then Return
        ' Ignored during load, while _WindowSize and the panel size are still being set.
        If (_LoadFlag = True) Then Return

        ' オートサイズをOFFに
        Me.AutoScroll = False

        ' 年間ボタンの位置
        ArrangeFrame()
        ArrangeCloseCancelButton()
        ArrangeExcelPrintButton()

        ' Scrolling is turned back on once the panel and buttons have their new positions.
        Me.AutoScroll = True

    End Sub

    ''' <summary>
    ''' 教科コンボボックスのSelectedIndexChanged
    ''' </summary>
    ''' <param name="sender">コントロール情報</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub cmbSubject_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSubject.SelectedIndexChanged

        If (_LoadFlag = True) Then Return

        ' A veto puts back the previous selection, using G_SubjectSeqNo when the combo's _Kamoku
        ' flag is set and G_SubjectCd otherwise. G_SubjectCd is left as it was.
        If (Me.OnPreSubjectChanged() = False) Then
            If cmbSubject._Kamoku Then
                cmbSubject.SelectedValue = G_SubjectSeqNo

            Else
                cmbSubject.SelectedValue = G_SubjectCd
            End If
            Return
        End If

        If (Not _UndoRedoManager Is Nothing) Then
            ' History is cleared before the global subject changes, so undo cannot reach edits
            ' made under the previous subject.
            _UndoRedoManager.AllClear()
        End If

        '-----------------------------------------------------------------------
        '教科が選択された時、教科IDと名称を教科コンボボックスより取得
        '-----------------------------------------------------------------------
        G_SubjectCd = cmbSubject.SelectedValue


        ' クラスコンボを再設定する
        ResetClassCombo()
        ' ResetClassCombo may rebuild the class list and reload class data for a 副担任 in a 少人数
        ' class before the frame is redrawn for the new subject.
        SetSubjectFrame()

        If (Not _UndoRedoManager Is Nothing) Then
            btnUndo.Enabled = _UndoRedoManager.CanUndo()
            btnRedo.Enabled = _UndoRedoManager.CanRedo()
        End If

        ' Runs after G_SubjectCd, the class combo and the frame are updated, but before the
        ' viewpoint controls and ProcSearch.
        OnPostSubjectChanged()

        If (Not _KantenPanel Is Nothing) Then
            _LoadFlag = True
            If (G_SubjectCd.ToString() = InputCharTypeExtend.ToID(教科コード.国語) OrElse G_SubjectCd.ToString() = InputCharTypeExtend.ToID(教科コード.外国語)) Then
                _KantenPanel.Enabled = True
            Else
                _KantenPanel.Enabled = False
                _KantenRadio.Checked = True
            End If
            _LoadFlag = False
        Else
            If (Not _RyoikiRadio Is Nothing) Then
                _LoadFlag = True
                If (G_SubjectCd.ToString() = InputCharTypeExtend.ToID(教科コード.国語) OrElse G_SubjectCd.ToString() = InputCharTypeExtend.ToID(教科コード.外国語)) Then
                    _RyoikiRadio.Enabled = True
                Else
                    _RyoikiRadio.Enabled = False
                    _KantenRadio.Checked = True
                End If
                _LoadFlag = False
            End If
        End If

        ProcSearch(画面表示理由.教科選択)

        OnFinishSubjectChanged()

    End Sub

    ''' <summary>
    ''' 教科コンボボックスを変更する時
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Function OnPreSubjectChanged() As Boolean
        Return True
    End Function

    Protected Overridable Sub OnPostSubjectChanged()
    End Sub

    Protected Overridable Sub OnFinishSubjectChanged()
    End Sub

    ''' <summary>
    ''' 学級コンボボックスのSelectedIndexChanged
    ''' </summary>
    ''' <param name="sender">コントロール情報</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Protected Sub cmbClass_CustomSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbClass.SelectedIndexChanged

        Dim CCLASS As ComTeacher.TC_CLASS

        If (_LoadFlag = True) Then Return

        CCLASS = cmbClass.SelectedItem
        ' An item flagged ZenkoSyuuan is processed even when reselected; any other item whose
        ' value equals G_ClassId is ignored.
        If CCLASS.ZenkoSyuuan = False Then
            If cmbClass.SelectedValue = G_ClassId Then
                Return
            End If
        End If

        ' A veto restores the combo to G_ClassId, which has not changed yet.
        If (Me.OnPreClassDataReload() = False) Then
            ' 画面をもとに戻す
            cmbClass.SelectedValue = G_ClassId
            Return
        End If

        '---------------------------------------------------------------------------------------
        ' 先生の選択された学級を共有領域に格納
        '---------------------------------------------------------------------------------------
        If (Not _UndoRedoManager Is Nothing) Then
            _UndoRedoManager.AllClear()
        End If
        G_ClassId = cmbClass.SelectedValue

        '---------------------------------------------------------------------------------------
        ' 学級データの取得
        '---------------------------------------------------------------------------------------
        If (_UseClassData = True) Then

            Try
                DBGlobal.G_DB.Connect()

                ' The period list is rebuilt only for a 担任 teacher, while C_CL is reloaded for
                ' every teacher kind. The connection is closed in Finally even if a load throws.
                If (G_TeacherKbn.ToString() = InputCharTypeExtend.ToID(先生区分.担任)) Then
                    DBGlobal.G_TC.L_TC_YOTEI = New ComTeacher.LIST_TC_YOTEI(DBGlobal.G_DB, G_TeacherId, G_ClassId)
                End If

                Me.C_CL.LoadData(G_TeacherId, G_ClassId)

            Finally
                DBGlobal.G_DB.DisConnect(True)
            End Try

        End If

        If (Not _UndoRedoManager Is Nothing) Then
            btnUndo.Enabled = _UndoRedoManager.CanUndo()
            btnRedo.Enabled = _UndoRedoManager.CanRedo()
        End If

        ' OnPostClassDataReload sees the freshly loaded class data; ProcSearch and
        ' OnFinishClassChanged follow in that order.
        OnPostClassDataReload()

        ProcSearch(画面表示理由.学級選択)

        OnFinishClassChanged()

    End Sub

    Protected Overridable Function OnPreClassDataReload() As Boolean
        Return True
    End Function

    Protected Overridable Sub OnPostClassDataReload()
    End Sub

    Protected Overridable Sub OnFinishClassChanged()
    End Sub

    Private Sub cmbClass_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbClass.Enter

        ' Forwards focus entry to an overridable hook so a derived screen can react before the
        ' list opens.
        OnEnterClass()

    End Sub

    Protected Overridable Sub OnEnterClass()
    End Sub

    ''' <summary>
    ''' 学期コンボボックスのSelectedIndexChanged
    ''' </summary>
    ''' <param name="sender">コントロール情報</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Protected Sub cmbGaki_CustomSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbGaki.SelectedIndexChanged

        If (_LoadFlag = True) Then Return

        ' Value 0 is the 選択単元 entry. It calls OnSentakuTangen and returns without changing G_Gaki,
        ' clearing undo history, or calling ProcSearch.
        If (cmbGaki.SelectedValue = 0) Then ' 選択単元の時
            OnSentakuTangen()
            Return
        ElseIf (cmbGaki.SelectedValue = G_Gaki) Then
            Return
        End If

        ' A veto restores G_Gaki, which still holds the previous term.
        If (Me.OnPreGakiChanged() = False) Then
            cmbGaki.SelectedValue = G_Gaki
            Return
        End If

        If (Not _UndoRedoManager Is Nothing) Then
            _UndoRedoManager.AllClear()
        End If

        '-----------------------------------------------------------------------
        '学期が選択された時、学期名称を学期コンボボックスより取得
        '-----------------------------------------------------------------------
        G_Gaki = cmbGaki.SelectedValue

        If (Not _UndoRedoManager Is Nothing) Then
            btnUndo.Enabled = _UndoRedoManager.CanUndo()
            btnRedo.Enabled = _UndoRedoManager.CanRedo()
        End If

        ' OnPostGakiChanged runs after G_Gaki and the undo buttons are updated and before
        ' ProcSearch.
        OnPostGakiChanged()

        ProcSearch(画面表示理由.学期選択)

        OnFinishGakiChanged()

    End Sub

    ''' <summary>
    ''' 学期コンボボックスの値が変わる時に呼ばれる
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Function OnPreGakiChanged() As Boolean
        Return True
    End Function

    Protected Overridable Sub OnPostGakiChanged()
    End Sub

    Protected Overridable Sub OnFinishGakiChanged()
    End Sub

    ''' <summary>
    ''' 選択単元対応
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub OnSentakuTangen()
    End Sub

    Private Sub cmbGaki_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGaki.Enter
        OnEnterGaki()
    End Sub

    Protected Overridable Sub OnEnterGaki()
    End Sub

    ''' <summary>
    ''' 年度コンボボックスのSelectedIndexChanged
    ''' </summary>
    ''' <param name="sender">コントロール情報</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub cmbNendo_CustomSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbNendo.SelectedIndexChanged

        If (_LoadFlag = True) Then Return

        ' 前回の選択と同じなにもしない
        If (cmbNendo.SelectedValue = _Nendo) Then Return

        If (Me.OnPreNendoChanged() = False) Then
            ' キャンセルが押されたら戻す
            cmbNendo.SelectedValue = _Nendo
            Return
        End If

        ' 外国語 is shown from 2015 when the combo lists 入学年度 values and from 2020 otherwise. Setting
        ' the property also rebuilds the subject combo from DBGlobal.G_TC.
        If cmbNendo.入学年度 = True Then
            If (cmbNendo.SelectedValue < 2015) Then
                外国語表示 = False
            Else
                外国語表示 = True
            End If
        Else
            If (cmbNendo.SelectedValue < 2020) Then
                外国語表示 = False
            Else
                外国語表示 = True
            End If
        End If

        ' Order matters. _Nendo is stored first; then the 学年 list is rebuilt for the new year, the
        ' 組 list is read using that new 学年 selection, and only then is the subject combo
        ' initialised for the new _Nen.
        _Nendo = cmbNendo.SelectedValue
        If (_UseNenCombo) Then
            Me.SetNenCombo()
        End If

        If _UseKumiCombo Then
            SetKumiCombo()
        End If

        If (_UseSubjectCombo AndAlso _UseNenCombo) Then
            cmbSubject.Initialize(DBGlobal.G_TC, _Nen)
        End If
        ' ChangeSubject keeps G_SubjectCd if the rebuilt list still contains it. Otherwise it
        ' takes the first entry, or 体育 in 全校 mode, and redraws the frame.
        ChangeSubject()
        OnPostNendoChanged()
        ProcSearch(画面表示理由.年度選択)

        OnFinishNendoChanged()

    End Sub

    Protected Overridable Function OnPreNendoChanged() As Boolean
        Return True
    End Function

    Protected Overridable Sub OnPostNendoChanged()
    End Sub

    Protected Overridable Sub OnFinishNendoChanged()
    End Sub

    ''' <summary>
    ''' 学年コンボボックスのSelectedIndexChanged
    ''' </summary>
    ''' <param name="sender">コントロール情報</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub cmbNen_CustomSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbNen.SelectedIndexChanged

        If (_LoadFlag = True) Then Return

        ' 前回の選択と同じならなにもしない
        If (cmbNen.SelectedValue = _Nen) Then Return

        If (Me.OnPreNenChanged() = False) Then
            ' キャンセルが押されたら戻す
            cmbNen.SelectedValue = _Nen
            Return
        End If

        _Nen = cmbNen.SelectedValue

        ' The subject list is rebuilt for the new grade, and ChangeSubject keeps or replaces the
        ' current subject.
        If (_UseSubjectCombo = True) Then
            cmbSubject.Initialize(DBGlobal.G_TC, _Nen)
            ChangeSubject()
        End If

        ' For 通知表所見, a grade change does not refresh the 組 list.
        If (_UseKumiCombo AndAlso _MenuNo <> メニューNO.通知表所見) Then
            SetKumiCombo()
        End If

        OnPostNenChanged()

        ProcSearch(画面表示理由.学年選択)

        OnFinishNenChanged()

    End Sub

    Protected Overridable Function OnPreNenChanged() As Boolean
        Return True
    End Function

    Protected Overridable Sub OnPostNenChanged()
    End Sub

    Protected Overridable Sub OnFinishNenChanged()
    End Sub

    ''' <summary>
    ''' 組コンボボックスのSelectedIndexChanged
    ''' </summary>
    ''' <param name="sender">コントロール情報</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub cmbKumi_CustomSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbKumi.SelectedIndexChanged

        If (_LoadFlag = True) Then Return

        ' 前回の選択と同じならなにもしない
        If (cmbKumi.SelectedValue = _Kumi) Then Return

        If (Me.OnPreKumiChanged() = False) Then
            ' キャンセルが押されたら戻す
            cmbKumi.SelectedValue = _Kumi
            Return
        End If

        _Kumi = cmbKumi.SelectedValue

        Me.OnPostKumiChanged()

        ' Unlike the 教科, 学級 and 学期 handlers, the 年度, 学年 and 組 handlers leave undo history alone.
        ProcSearch(画面表示理由.組選択)
        OnFinishKumiChanged()

    End Sub

    Protected Overridable Function OnPreKumiChanged() As Boolean
        Return True
    End Function

    Protected Overridable Sub OnPostKumiChanged()
    End Sub

    Protected Overridable Sub OnFinishKumiChanged()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click

        ' OnCloseButton returning False keeps the form open.
        If (Me.OnCloseButton = False) Then
            Exit Sub
        End If

        Me.Close()

    End Sub

    Protected Overridable Function OnCloseButton() As Boolean
        Return True
    End Function

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click

        ' In 上書保存 mode (or its alias 上書) the button does not close the form. Undo history is
        ' dropped, a lost connection shows Msg532 and stops, and Msg140 appears when OnCloseButton
        ' returns True. OnCancelButton is not consulted here.
        If (_CancelMode = キャンセル種類.上書保存) Then

            AllClearUndoRedo()

            If Not DBGlobal.G_DB.CheckConnect() Then
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Msg532)
                Return
            End If

            If (Me.OnCloseButton() = True) Then
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Msg140)
            End If
        Else

            If (Me.OnCancelButton = False) Then
                Exit Sub
            End If

            ' Other modes ask OnCancelButton and close only when it returns True.
            Me.Close()

        End If

    End Sub

    Protected Overridable Function OnCancelButton() As Boolean
        Return True
    End Function

    Private Sub btnExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExcel.Click

        Me.OnExcelButton()

    End Sub

    Protected Overridable Sub OnExcelButton()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        Me.OnPrintButton()
    End Sub

    Protected Overridable Sub OnPrintButton()
    End Sub

    Private Sub btnSyoken_Click(sender As Object, e As EventArgs) Handles btnSyoken.Click
        OnSyokenButton()
    End Sub

    Protected Overridable Sub OnSyokenButton()

    End Sub

    '''------------------------------------------------------------------------------------------------
    ''' <summary>　
    ''' 教科背景フレームのサイズ変更ロジック
    ''' </summary> 
    '''------------------------------------------------------------------------------------------------
    ''' 
    Private Sub ArrangeFrame()

        ' Width and height are handled separately. When the client area is smaller than at load,
        ' the panel drops to MinimumSize; otherwise it is MinimumSize plus the growth. For
        ' example, a minimum width of 902, a load width of 1000 and a current width of 1150 give
        ' 902 + 150 = 1052.
        Dim wWidth As Integer = pnlBase.Width
        Dim wHeight As Integer = pnlBase.Height
        Dim blnSize As Boolean = False
        Dim intWidth As Integer

        ' 横幅
        If (Me.ClientSize.Width < _WindowSize.Width) Then
            ' フォームの幅が縮小している
            If (wWidth <> pnlBase.MinimumSize.Width) Then
                wWidth = pnlBase.MinimumSize.Width
                blnSize = True
            End If
        Else
            ' フォームの幅が拡大している
            intWidth = pnlBase.MinimumSize.Width + Me.ClientSize.Width - _WindowSize.Width
            If (wWidth <> intWidth) Then
                wWidth = intWidth
                blnSize = True
            End If
        End If

        ' 縦幅
        If (Me.ClientSize.Height < _WindowSize.Height) Then
            ' フォームの高さが縮小している
            If (wHeight <> pnlBase.MinimumSize.Height) Then
                wHeight = pnlBase.MinimumSize.Height
                blnSize = True
            End If
        Else
            ' フォームの高さが拡大している
            Dim intHeight As Integer = pnlBase.MinimumSize.Height + Me.ClientSize.Height - _WindowSize.Height
            If (wHeight <> intHeight) Then
                wHeight = intHeight
                blnSize = True
            End If
        End If

        ' サイズ変更
        If (blnSize = True) Then
            ' Size is assigned only when a dimension actually changed, which avoids extra resize
            ' work on the panel.
            pnlBase.Size = New Size(wWidth, wHeight)
        End If

    End Sub

    '''------------------------------------------------------------------------------------------------
    ''' <summary>　
    ''' 印刷・ExcelButtonの寄せロジック
    ''' </summary> 
    '''------------------------------------------------------------------------------------------------
    ''' 
    Public Sub ArrangeExcelPrintButton()

        ' Nothing moves when all three buttons are hidden.
        If (btnExcel.Visible = False AndAlso btnPrint.Visible = False AndAlso btnSyoken.Visible = False) Then Exit Sub

        ' Buttons are packed leftwards from picSubject3's x on btnExcel's row, print first, then
        ' Excel, then 所見, with a 20-pixel gap. For example, x 1000 with print width 100 and Excel
        ' width 90 puts print at 900 and Excel at 1000 - 100 - 20 - 90 = 790.
        Dim button_left As Integer = picSubject3.Location.X
        Dim button_top As Integer = btnExcel.Location.Y

        If (btnPrint.Visible = True) Then
            button_left -= btnPrint.Size.Width
            btnPrint.Location = New Point(button_left, button_top)
            button_left -= C_ControlInterval
        End If

        If (btnExcel.Visible = True) Then
            button_left -= btnExcel.Size.Width
            btnExcel.Location = New Point(button_left, button_top)
            button_left -= C_ControlInterval
        End If

        ' No gap is subtracted after the 所見 button because nothing is placed to its left.
        If (btnSyoken.Visible = True) Then
            button_left -= btnSyoken.Size.Width
            btnSyoken.Location = New Point(button_left, button_top)
        End If


    End Sub

    '''------------------------------------------------------------------------------------------------
    ''' <summary>　
    ''' 閉じる・キャンセルButtonの寄せロジック
    ''' </summary> 
    '''------------------------------------------------------------------------------------------------
    ''' 
    Private Sub ArrangeCloseCancelButton()

        Dim button_left As Integer
        Dim button_top As Integer

        ' The right edge is the panel's right side in full-screen mode and 212 pixels further out
        ' otherwise. For example, panel x 12 and width 902 give 1126, so a 100-wide close button
        ' sits at 1026 and a 100-wide cancel button at 1026 - 20 - 100 = 906.
        If _ZenmenFlag Then
            button_left = pnlBase.Location.X + pnlBase.Size.Width
        Else
            button_left = pnlBase.Location.X + pnlBase.Size.Width + 212 ' 200 + 12
        End If

        button_top = btnClose.Location.Y

        ' The close button is always placed; the cancel button goes to its left only when visible.
        button_left -= btnClose.Size.Width
        btnClose.Location = New Point(button_left, button_top)
        button_left -= C_ControlInterval

        If (btnCancel.Visible = True) Then
            button_left -= btnCancel.Size.Width
            btnCancel.Location = New Point(button_left, button_top)
        End If

    End Sub

    '''------------------------------------------------------------------------------------------------
    ''' <summary>　
    ''' 教科コンボボックスの配置ロジック
    ''' </summary> 
    '''------------------------------------------------------------------------------------------------
    ''' 
    Private Sub ArrangeSubjectCombo()

        Dim button_left As Integer

        ' 全校 mode lays out from x 32 on cmbGaki's row: 年度, 学年, 組, 学期 and 教科, each after the
        ' previous one plus 20 pixels, skipping those turned off. For example, a 129-wide 年度 combo
        ' puts the next combo at 32 + 129 + 20 = 181.
        If (_ZenkoKanri = True) Then
            button_left = 32
            If (_UseNendoCombo = True) Then
                If cmbNendo.入学年度 Then
                    ' In 入学年度 mode the 年度 combo is widened from 129 to 170 before the next combo
                    ' is positioned after it.
                    cmbNendo.Size = New Size(170, cmbNendo.Size.Height)
                Else
                    cmbNendo.Size = New Size(129, cmbNendo.Size.Height)
                End If
                cmbNendo.Location = New Point(button_left, cmbGaki.Location.Y)
                button_left += cmbNendo.Size.Width + C_ControlInterval
            End If
            If (_UseNenCombo = True) Then
                cmbNen.Location = New Point(button_left, cmbGaki.Location.Y)
                button_left += cmbNen.Size.Width + C_ControlInterval
            End If
            If (_UseKumiCombo = True) Then
                cmbKumi.Location = New Point(button_left, cmbGaki.Location.Y)
                button_left += cmbKumi.Size.Width + C_ControlInterval
            End If
            If Not _GakiComboType = 学期種類.なし Then
                cmbGaki.Location = New Point(button_left, cmbGaki.Location.Y)
                button_left += cmbGaki.Size.Width + C_ControlInterval
            End If
            If (_UseSubjectCombo = True) Then
                cmbSubject.Location = New Point(button_left, cmbGaki.Location.Y)
            End If
        Else
            ' Outside 全校 mode, the 学期 combo's current position is the anchor. Without a 学期 combo,
            ' a visible 学年 combo or else the 教科 combo takes that spot. With one, a visible 学年
            ' combo takes the spot, the 学期 combo moves right past it, and 教科 follows.
            If (_GakiComboType = 学期種類.なし) Then
                ' 学期選択なしの場合
                If (Not Me.DesignMode) Then
                    If (cmbNen.Visible = True) Then
                        ' 学年選択ありの場合
                        cmbNen.Location = cmbGaki.Location
                        cmbSubject.Location = New Point(cmbNen.Location.X + cmbNen.Size.Width + C_ControlInterval, cmbNen.Location.Y)
                    Else
                        cmbSubject.Location = cmbGaki.Location
                    End If
                Else
                    cmbSubject.Location = cmbGaki.Location
                End If
            Else
                ' In the designer the 学年 combo is left out of the calculation.
                If (Not Me.DesignMode) Then
                    If (cmbNen.Visible = True) Then
                        ' 学年選択ありの場合
                        cmbNen.Location = cmbGaki.Location
                        cmbGaki.Location = New Point(cmbNen.Location.X + cmbNen.Size.Width + C_ControlInterval, cmbNen.Location.Y)
                        cmbSubject.Location = New Point(cmbGaki.Location.X + cmbGaki.Size.Width + C_ControlInterval, cmbGaki.Location.Y)
                    Else
                        cmbSubject.Location = New Point(cmbGaki.Location.X + cmbGaki.Size.Width + C_ControlInterval, cmbGaki.Location.Y)
                    End If
                Else
                    cmbSubject.Location = New Point(cmbGaki.Location.X + cmbGaki.Size.Width + C_ControlInterval, cmbGaki.Location.Y)
                End If

            End If

            ' Undo/redo buttons are hidden here only outside 全校 mode.
            If (_UseUndoRedo = False) Then
                btnUndo.Visible = False
                btnRedo.Visible = False
            End If

        End If

    End Sub

    '''------------------------------------------------------------------------------------------------
    ''' <summary>　
    ''' 画面で使用するデータクラスの生成
    ''' </summary> 
    ''' <returns>読み込みが正常終了したらTrue</returns>
    '''------------------------------------------------------------------------------------------------
    ''' 
    Protected Overridable Function InitialDataClass() As Boolean

        ' Returns True once every step has finished. An exception skips the return but still runs
        ' the Finally block, which closes DBGlobal.G_DB for a top-level form.
        Dim result As Boolean = False

        Dim CTC As ComTeacher.TC_CLASS
        Dim nenkanFlg As Boolean
        Dim sogoFlg As Boolean
        Dim sentakuFlg As Boolean
        Dim shuuFlg As Boolean
        Dim kimatuFlg As Boolean


        Try

            If (_ZenkoKanri = True) Then

                ' 全校モードの処理を追加する
                If (MenuNo <> メニューNO.通知表所見) Then

                    Try
                        DBGlobal.G_DB.Connect()

                        ' The management database is opened only if its file exists. SetNendoCombo
                        ' and the other fills read C_ZN, which is created only inside this check,
                        ' so they depend on the file.
                        If IO.File.Exists(ComShare.GL.Path.P_ManagementPass) Then
                            Z_DB.Connect(ComShare.GL.Path.P_ManagementPass, False)

                            If (_MenuNo <> メニューNO.所見印刷) Then
                                ' 所見印刷は全校ではなく組ごとの印刷のため、全校処理は行わない
                                C_ZN = New ComZenkou.ZN(Z_DB, _MenuNo)
                            End If
                        End If

                        ' MakeupSeisekiSuii runs while both connections are open, and only for a
                        ' 担任 teacher on the 成績仮評価 menu.
                        If (_MenuNo = メニューNO.成績仮評価) Then
                            If (DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString() = InputCharTypeExtend.ToID(先生区分.担任)) Then
                                MakeupSeisekiSuii()
                            End If
                        End If

                    Finally
                        ' Both connections are closed in Finally; Z_DB is closed only under the
                        ' same file check that opened it.
                        DBGlobal.G_DB.DisConnect(True)
                        If IO.File.Exists(ComShare.GL.Path.P_ManagementPass) Then
                            Z_DB.DisConnect(True)
                        End If
                    End Try

                End If

                ' Hidden here, but shown again at the end when _UseUndoRedo is on.
                pnlUndoRedo.Visible = False

                ' 所見印刷 also skips the combo fill, like 通知表所見.
                If _MenuNo <> メニューNO.通知表所見 AndAlso _MenuNo <> メニューNO.所見印刷 Then

                    ' 担任の学期制を取り出す
                    If (DBGlobal.G_TC.D_TC_INFO.Gakisei = -1) Then
                        _MyGakiSei = 0
                    Else
                        _MyGakiSei = DBGlobal.G_TC.D_TC_INFO.Gakisei
                    End If

                    If (_UseNendoCombo = True) Then
                        Me.SetNendoCombo()
                    End If

                    If (_UseNenCombo = True) Then
                        Me.SetNenCombo()
                    End If

                    ' Without a 学年 combo, the subject list is built for grade 6.
                    If (_UseSubjectCombo = True) Then
                        If (_UseNenCombo = True) Then
                            cmbSubject.Initialize(DBGlobal.G_TC, _Nen)
                        Else
                            cmbSubject.Initialize(DBGlobal.G_TC, 6)
                        End If
                    End If

                    If Not _GakiComboType = 学期種類.なし Then
                        ' Only 年間あり sets the yearly flag on this path. The combo is filled from
                        ' DBGlobal.G_SY and _MyGakiSei rather than from C_TCN.
                        nenkanFlg = (_GakiComboType = 学期種類.年間あり)
                        cmbGaki.Initialize(ComDB.DBGlobal.G_SY, _MyGakiSei, nenkanFlg)
                    End If

                    ' 組コンボをセット
                    If (_UseKumiCombo = True) Then
                        Me.SetKumiCombo()
                    End If
                End If

            Else

                ' C_TCN is built only for a top-level form and opens DBGlobal.G_DB, which stays
                ' open until the Finally block below.
                If (_IsSubDialog = False) Then

                    DBGlobal.G_DB.Connect()

                    C_TCN = New ComTeacher.TCN(_MenuNo, _
                                                DBGlobal.G_DB, _
                                                DBGlobal.G_SY, _
                                                DBGlobal.G_TC, _
                                                G_TeacherId, _
                                                G_Nen, _
                                                _HoryuGetFlg, True)

                End If

                ' 学級の前に教科を設定するよう変更
                If _UseSubjectCombo AndAlso _UseKamokuCombo = False AndAlso _UseClassCombo AndAlso G_ClassKbn.ToString() = InputCharTypeExtend.ToID(クラス区分.少人数) Then

                    ' 科目モードに対する応急処置です
                    ' 少人数クラスを元に戻します

                    If (String.IsNullOrEmpty(G_ClassId) = False) Then
                        ' For a 少人数 class, G_SubjectCd is taken from the current class record
                        ' before the subject combo is filled. An empty ClassId from FindData
                        ' counts as no match and leaves the subject unchanged.
                        CTC = DBGlobal.G_TC.L_TC_CLASS.FindData(G_TeacherId, G_ClassId)
                        If (String.IsNullOrEmpty(CTC.ClassId) = False) Then
                            G_SubjectCd = CTC.SubjectCd
                        End If
                    End If

                End If

                ' 科目コンボをセット(SubMenuNoを渡せばセットしてくれるが、他のロジック作りに手間がかかるので個別対応)
                If (_UseSubjectCombo AndAlso _UseKamokuCombo = False) Then

                    cmbSubject.P_MenuNo = Me._MenuNo

                    ' When _MenuNo is 0 the 少人数 mode follows _SubMenuNo; if both are 0, the
                    ' combo's existing setting is kept.
                    If (_MenuNo = 0) Then
                        If (_SubMenuNo <> 0) Then
                            If (InputCharTypeExtend.ClassCheck(_SubMenuNo) = クラス区分.少人数) Then
                                cmbSubject.少人数クラスモードチェック = True
                            Else
                                cmbSubject.少人数クラスモードチェック = False
                            End If
                        End If
                    Else
                        If (InputCharTypeExtend.ClassCheck(_MenuNo) = クラス区分.少人数) Then
                            cmbSubject.少人数クラスモードチェック = True
                        Else
                            cmbSubject.少人数クラスモードチェック = False
                        End If
                    End If
                    cmbSubject.Initialize(DBGlobal.G_TC)
                End If

                ' 学級コンボをセットする
                If (_UseClassCombo = True) Then
                    ' The class combo receives the subject combo, so it is built only after the
                    ' subject has been settled above.
                    cmbClass.Initialize(DBGlobal.G_TC, _UseSubjectCombo, cmbSubject, _ClassComboType)
                End If

                ' 担任の学期制を取り出す
                _MyGakiSei = DBGlobal.G_TC.D_TC_INFO.Gakisei

                ' 学期コンボをセットする
                If (_GakiComboType <> 学期種類.なし) Then
                    ' Flag mapping: 年間あり gives nenkan; 組合せ設定あり gives nenkan and sentaku; 週案年間あり gives
                    ' nenkan and shuu; 総合あり gives sogo; 選択単元あり gives sentaku; 週案 gives shuu; 現学期 gives
                    ' kimatu; 学期のみ sets none.
                    nenkanFlg = (_GakiComboType = 学期種類.年間あり OrElse _GakiComboType = 学期種類.組合せ設定あり OrElse _GakiComboType = 学期種類.週案年間あり)
                    sogoFlg = (_GakiComboType = 学期種類.総合あり)
                    sentakuFlg = (_GakiComboType = 学期種類.選択単元あり OrElse _GakiComboType = 学期種類.組合せ設定あり)
                    shuuFlg = (_GakiComboType = 学期種類.週案 OrElse _GakiComboType = 学期種類.週案年間あり)
                    kimatuFlg = (_GakiComboType = 学期種類.現学期)
                    ' This reads C_TCN.L_TC_PERIOD, so a sub dialog with a 学期 combo needs C_TCN
                    ' assigned beforehand.
                    cmbGaki.Initialize(DBGlobal.G_TC, nenkanFlg, sogoFlg, sentakuFlg, shuuFlg, C_TCN.L_TC_PERIOD, kimatuFlg)
                End If

                ' 学級クラスの設定
                If (_UseClassData AndAlso _IsSubDialog = False) Then
                    ' Needs the C_TCN built above; it receives the current teacher, class and
                    ' menu.
                    C_CL = New ComClass.CL(DBGlobal.G_DB, _
                                            DBGlobal.G_SY, _
                                            DBGlobal.G_TC, _
                                            Me.C_TCN, _
                                            G_TeacherId, _
                                            G_ClassId, _
                                            _MenuNo)

                End If

                If (_UseSubjectCombo AndAlso _UseKamokuCombo) Then
                    ' 科目 mode fills the subject combo from C_CL, so this must follow its creation.
                    ' With 学級情報使用 off, or in a sub dialog, C_CL is whatever was assigned earlier.
                    cmbSubject.Initialize(C_CL)
                End If


            End If

            If (_UseUndoRedo = True) Then
                pnlUndoRedo.Visible = True
                ' The manager's first argument is True whenever a 学期 combo is used. The manager
                ' also gets the combo flags and tracked controls, and its UpdatedUndoRedo event
                ' keeps the buttons in step.
                Dim shokiFukaGamenDefault As Boolean = False
                If Not _GakiComboType = 学期種類.なし Then
                    shokiFukaGamenDefault = True
                End If
                _UndoRedoManager = New UndoRedoManager(shokiFukaGamenDefault, _UseSubjectCombo, _UseClassCombo, _UndoRedoCombo, _UndoRedoCombo2, _UndoRedoJido, _UndoRedoTab)
                AddHandler _UndoRedoManager.UpdatedUndoRedo, AddressOf UpdatedUndoRedo
            End If

            result = True

        Finally
            ' すべてのDB接続を閉じる
            If (_IsSubDialog = False) Then
                DBGlobal.G_DB.DisConnect(True)
            End If
        End Try

        Return result

    End Function

    Protected Overridable Sub PreInitialDataClass()

    End Sub

    ''' <summary>
    ''' 総合所見画面の初期処理を行う
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub MakeupSeisekiSuii()
    End Sub

    ''' <summary>
    ''' モジュール専用の初期処理を行う
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub ModuleInitialize()
    End Sub

    ''' <summary>
    ''' 再表示のための処理を行う
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub ProcSearch(ByVal Reason As 画面表示理由, ByVal ParamArray params() As Object)

    End Sub

    ''' <summary>
    ''' 教科区分によって重なるImageの画像を変更します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetSubjectFrame()

        Dim wKamoku As String
        Dim wCTS As ComClass.JD_MSUBJECT
        Dim wSUBJ As TaldeLix.SY_KAMOKU
        Dim count As Integer
        Dim pic As ComHimaPicture

        ' Outside 科目 mode the image set comes from the frame kind or from G_SubjectCd; in 科目 mode
        ' it comes from the selected item's subject name.
        If Not _UseKamokuCombo Then
            Select Case _SubjectFrame

                Case 教科フレーム種類.共通
                    wKamoku = "教科なし"
                Case 教科フレーム種類.道徳
                    wKamoku = "道徳"
                Case 教科フレーム種類.英語
                    wKamoku = "英語"

                Case Else
                    ' Unknown codes map to 教科なし, and 外国語 uses the 英語 image set.
                    Select Case G_SubjectCd.ToString()
                        Case InputCharTypeExtend.ToID(教科コード.国語)
                            wKamoku = "国語"
                        Case InputCharTypeExtend.ToID(教科コード.社会)
                            wKamoku = "社会"
                        Case InputCharTypeExtend.ToID(教科コード.算数)
                            wKamoku = "算数"
                        Case InputCharTypeExtend.ToID(教科コード.理科)
                            wKamoku = "理科"
                        Case InputCharTypeExtend.ToID(教科コード.音楽)
                            wKamoku = "音楽"
                        Case InputCharTypeExtend.ToID(教科コード.家庭)
                            wKamoku = "家庭"
                        Case InputCharTypeExtend.ToID(教科コード.図工)
                            wKamoku = "図工"
                        Case InputCharTypeExtend.ToID(教科コード.生活)
                            wKamoku = "生活"
                        Case InputCharTypeExtend.ToID(教科コード.体育)
                            wKamoku = "体育"
                        Case InputCharTypeExtend.ToID(教科コード.外国語)
                            wKamoku = "英語"
                        Case Else
                            wKamoku = "教科なし"
                    End Select
            End Select

        Else
            ' The selected subject's name is looked up in DBGlobal.G_SY and folded onto the image
            ' names: 書写 becomes 国語, 外国語 and 外国語活動 become 英語, 家庭科 becomes 家庭, and any name outside
            ' the listed ten becomes 教科なし.
            wCTS = cmbSubject.SelectedItem
            wSUBJ = DBGlobal.G_SY.L_SY_KAMOKU.FindData(wCTS.SubjectCd)
            wKamoku = wSUBJ.SubjectNm
            If wKamoku = "書写" Then
                wKamoku = "国語"
            ElseIf wKamoku = "外国語" OrElse wKamoku = "外国語活動" Then
                wKamoku = "英語"
            ElseIf wKamoku = "家庭科" Then
                wKamoku = "家庭"
            ElseIf Not ComShare.clsUtil.InArray(wKamoku, {"国語", "社会", "算数", "理科", "音楽", "家庭", "図工", "生活", "体育", "道徳"}) Then
                wKamoku = "教科なし"
            End If
        End If

        ' Pieces 1 to 8 get 表エリア背景_ plus the name, an underscore and the piece number; for
        ' example, 算数 gives 表エリア背景_算数_3 for picSubject3. picSubject9 keeps the empty background
        ' set in OnLoad, and each picSubjectN must exist because the Find result is indexed
        ' directly.
        For count = 1 To 8
            pic = CType(Me.Controls.Find("picSubject" + count.ToString(), True)(0), ComHimaPicture)
            pic.ImageName = "表エリア背景_" & wKamoku + "_" + count.ToString()
        Next

        Me.OverrapPicture()

    End Sub

    Private Sub SetNendoCombo()

        Dim nendo() As Integer
        Dim i As Integer

        ' カレンダー作成 lists years from C_ZN.L_ZN_SAIYOKANTEN, and 入学年度 mode lists entry years; both
        ' select the first entry.
        If (_MenuNo = メニューNO.カレンダー作成) Then
            '年度は、最上年度から
            nendo = C_ZN.L_ZN_SAIYOKANTEN.PickupNendo()
            cmbNendo.Items.Clear()
            For i = 0 To nendo.Length - 1
                cmbNendo.AddNendo(nendo(i))
            Next
            cmbNendo.SelectedIndex = 0
        ElseIf cmbNendo.入学年度 Then
            '入学年度から取得し、コンボをセット
            Dim nyu_nendo() As Integer = C_ZN.L_ZN_CLASS.PickupNyuugakuNendo()
            cmbNendo.Items.Clear()
            For j As Integer = 0 To nyu_nendo.Length - 1
                cmbNendo.AddNendo(nyu_nendo(j))
            Next
            cmbNendo.SelectedIndex = 0
        Else
            nendo = C_ZN.L_ZN_CLASS.PickupNendo()
            cmbNendo.Items.Clear()
            ' Ascending order adds the list back to front and selects its last index, which holds
            ' nendo(0). For example, {A, B, C} is shown as C, B, A with A selected, the same year
            ' the descending branch selects.
            If cmbNendo.並び順 = ComHimaNendoCombo.年度並び順.昇順 Then
                For j As Integer = nendo.Length - 1 To 0 Step -1
                    cmbNendo.AddNendo(nendo(j))
                Next
                cmbNendo.SelectedIndex = nendo.Length - 1
            Else
                For j As Integer = 0 To nendo.Length - 1
                    cmbNendo.AddNendo(nendo(j))
                Next
                cmbNendo.SelectedIndex = 0
            End If
        End If

        ' Stored so that the 年度 handler treats the current selection as already accepted.
        _Nendo = cmbNendo.SelectedValue

    End Sub

    Private Sub SetNenCombo()

        Dim NenList() As Integer
        Dim wNen As Integer

        ' Two menus use fixed grade lists, so カレンダー作成 starts at 6 and _39指導要録出力 at 1. Other menus
        ' list the grades C_ZN has for the selected year, and the first entry is chosen and stored
        ' in _Nen.
        If (_MenuNo = メニューNO.カレンダー作成) Then
            NenList = New Integer() {6, 5, 4, 3, 2, 1}
        ElseIf (_MenuNo = メニューNO._39指導要録出力) Then
            NenList = New Integer() {1, 2, 3, 4, 5, 6}
        Else
            NenList = C_ZN.L_ZN_CLASS.PickupNen(cmbNendo.SelectedValue)
        End If

        cmbNen.Items.Clear()
        For Each wNen In NenList
            cmbNen.AddNen(wNen)
        Next
        cmbNen.SelectedIndex = 0

        _Nen = cmbNen.SelectedValue

    End Sub

    Private Sub SetKumiCombo()

        Dim wNen As String
        Dim strKumi() As String

        ' Reads the selected 年度 and 学年, so both combos must already be filled.
        strKumi = C_ZN.L_ZN_CLASS.PickupKumi(cmbNendo.SelectedValue, cmbNen.SelectedValue)

        cmbKumi.Items.Clear()

        ' For _45所見印刷 a blank entry is added first and becomes the selected one; _Kumi is not
        ' updated here.
        If MenuNo = メニューNO._45所見印刷 Then
            cmbKumi.AddKumi(String.Empty)
        End If

        For Each wNen In strKumi
            cmbKumi.AddKumi(wNen)
        Next
        cmbKumi.SelectedIndex = 0

    End Sub


    ''' <summary>
    ''' 教科が変わった時、担任クラスの変更等を実施するためのサブルーチン
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub ChangeSubject()

        '-----------------------------------------------------------------------
        '教科が選択された時、教科IDと名称を教科コンボボックスより取得
        '-----------------------------------------------------------------------
        If (G_TeacherKbn.ToString() <> InputCharTypeExtend.ToID(先生区分.全校管理者) AndAlso Not _ZenkoKanri) Then
            ' Returns without touching the selection or frame when the subject combo is hidden.
            If (cmbSubject.Visible = False) Then Return
            ' If the rebuilt list lacks the current subject, the first item's code replaces
            ' G_SubjectCd.
            If (cmbSubject.ExistSubjectCd(G_SubjectCd) = False) Then
                Dim cssy As SY_SUBJECT
                cssy = cmbSubject.Items(0)
                G_SubjectCd = cssy.SubjectCd
            End If
        Else
            ' 全校管理のときは体育
            G_SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.体育)
        End If

        ' The selection is assigned even when G_SubjectCd did not change, and then the class combo
        ' and frame follow it.
        cmbSubject.SelectedValue = G_SubjectCd

        ' クラスコンボを再設定する
        ResetClassCombo()
        SetSubjectFrame()

    End Sub

    Private Sub ResetClassCombo()

        ' クラスコンボを再設定する
        If (_UseClassCombo = True) Then

            ' Only a 副担任 in a 少人数 class gets a rebuilt class list and reloaded class data here;
            ' other teachers keep the class combo unchanged.
            If (G_TeacherKbn.ToString() = InputCharTypeExtend.ToID(先生区分.副担任) AndAlso G_ClassKbn.ToString() = InputCharTypeExtend.ToID(クラス区分.少人数)) Then

                ' 副担任で少人数クラスの場合

                cmbClass.Initialize(DBGlobal.G_TC, _UseSubjectCombo, cmbSubject, _ClassComboType)
                G_ClassId = cmbClass.SelectedValue

                ' True means the connection was already open; the method closes only a connection
                ' it opened itself.
                Dim connected As Boolean = True

                Try
                    If (Not DBGlobal.G_DB.IsConnected()) Then
                        DBGlobal.G_DB.Connect()
                        connected = False
                    End If
                    If (C_CL IsNot Nothing) Then
                        C_CL.LoadData(G_TeacherId, G_ClassId)
                    End If
                Finally
                    If (connected = False) Then
                        DBGlobal.G_DB.DisConnect(True)
                    End If
                End Try
                ' Because ChangeSubject and the subject handler both reach this call,
                ' OnPostClassDataReload also runs on subject, 年度 and 学年 changes, not just from the
                ' 学級 handler.
                Me.OnPostClassDataReload()

            End If

        End If

    End Sub

#Region " Undo/Redoボタン "

    Private Sub btnUndo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUndo.Click
        _UndoRedoManager.Undo()
    End Sub

    Private Sub btnRedo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRedo.Click
        _UndoRedoManager.Redo()
    End Sub

    ''' <summary>
    ''' 呼び出し側からクリアする場合
    ''' </summary>
    ''' <remarks>子フォームから指示された場合の処理</remarks>
    Public Sub ClearUndoRedo()
        ' Each wrapper does nothing when undo/redo is off. Otherwise it asks the manager for one
        ' reset scope (Clear, ClearAllCombo, ControlClear or AllClear) and then refreshes both
        ' buttons from CanUndo and CanRedo.
        If (_UndoRedoManager Is Nothing) Then Return
        _UndoRedoManager.Clear()
        btnUndo.Enabled = _UndoRedoManager.CanUndo()
        btnRedo.Enabled = _UndoRedoManager.CanRedo()
    End Sub

    ''' <summary>
    ''' 呼び出し側からクリアする場合
    ''' </summary>
    ''' <remarks>子フォームから指示された場合の処理</remarks>
    Public Sub ClearUndoRedoAllCombo()
        If (_UndoRedoManager Is Nothing) Then Return
        _UndoRedoManager.ClearAllCombo()
        btnUndo.Enabled = _UndoRedoManager.CanUndo()
        btnRedo.Enabled = _UndoRedoManager.CanRedo()
    End Sub

    ''' <summary>
    ''' コントロール単位でクリア
    ''' </summary>
    ''' <param name="prmControl"></param>
    ''' <remarks></remarks>
    Public Sub ClearControlUndoRedo(ByVal prmControl As Control)

        If (_UndoRedoManager Is Nothing) Then Return
        _UndoRedoManager.ControlClear(prmControl)

        btnUndo.Enabled = _UndoRedoManager.CanUndo()
        btnRedo.Enabled = _UndoRedoManager.CanRedo()

    End Sub

    ''' <summary>
    ''' Undo/Redoをすべてクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AllClearUndoRedo()
        If (_UndoRedoManager Is Nothing) Then Return
        _UndoRedoManager.AllClear()
        btnUndo.Enabled = _UndoRedoManager.CanUndo()
        btnRedo.Enabled = _UndoRedoManager.CanRedo()
    End Sub

    ''' <summary>
    ''' 学年によってUndo/Redoの有効・無効を切り替える処理
    ''' </summary>
    ''' <param name="prmNen"></param>
    ''' <remarks></remarks>
    Public Sub NenChanged(ByVal prmNen As Integer)
        If (_UndoRedoManager Is Nothing) Then Return
        ' Unlike the clear wrappers, this does not refresh the buttons afterwards.
        _UndoRedoManager.NenChanged(prmNen)

    End Sub

    ''' <summary>
    ''' Attached in InitialDataClass to the manager's UpdatedUndoRedo event, so the buttons follow
    ''' every history change the manager reports.
    ''' </summary>
    Private Sub UpdatedUndoRedo()
        If (_UndoRedoManager Is Nothing) Then Return
        btnUndo.Enabled = _UndoRedoManager.CanUndo()
        btnRedo.Enabled = _UndoRedoManager.CanRedo()
    End Sub

    ''' <summary>
    ''' Any change to the _UndoRedoJido selection drops the whole history.
    ''' </summary>
    Private Sub UndoRedoJido_Selected(ByVal sender As Object, ByVal e As EventArgs) Handles _UndoRedoJido.SelectedIndexChanged

        ' すべてクリアする
        If (_UndoRedoManager Is Nothing = False) Then _UndoRedoManager.AllClear()

    End Sub


#End Region

End Class
