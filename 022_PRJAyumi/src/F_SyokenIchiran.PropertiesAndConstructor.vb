' Holds the settings and shared state for the F_SyokenIchiran form, and closes a child input
' window when the form closes. Write-only and read-write properties store the launch mode, the
' YOBINO value, the preview flags and the preview cursor position in fields that the rest of this
' partial class can use. Public fields give the Excel template file names, the button image names,
' the spreadsheet column numbers and the colours. Helper objects (the image preview form, the
' Excel helper and the event-raising F_Class instance) are created together with the form.
Imports ComDialog
Imports ComTeacher
Imports ComLib
Imports TaldeLix
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports PRJ_TsutiSakusei
Imports PRJ_DotokuInput
Imports PRJ_Preview
Imports PRJ_Sido
Imports PRJ_MimamoriNote


Imports System.Drawing.Font
Imports System.Drawing.Color


''' <summary>
''' F_所見一覧_異動者
''' </summary>
''' <remarks></remarks>
Partial Public Class F_SyokenIchiran
    Inherits ComControl.ComHimaFormC

#Region " 定数定義 "
    '------------------------------------------------------------------------------
    '   定数定義
    '------------------------------------------------------------------------------
#End Region

#Region " メンバー変数 "
    '------------------------------------------------------------------------------
    '   メンバー変数
    '------------------------------------------------------------------------------
    Private _ExecMode As 起動モード = 起動モード.外国語活動      ' 起動モード.
    ''' <summary>
    ''' Callers can set the mode but cannot read it back; until it is set, _ExecMode keeps its
    ''' 起動モード.外国語活動 default.
    ''' </summary>
    Public WriteOnly Property ExecMode() As 起動モード          ' 起動モード読込

        Set(ByVal Value As 起動モード)
            _ExecMode = Value
        End Set
    End Property

    ''' <summary>
    ''' The field is Friend, so code in the same assembly can read the value directly even though
    ''' the property is write-only; it defaults to 1.
    ''' </summary>
    Friend _YOBINO As Integer = 1
    Public WriteOnly Property YOBINO() As Integer

        Set(ByVal Value As Integer)
            _YOBINO = Value
        End Set
    End Property

    Private _Preview As Boolean = False
    ''' <summary>
    ''' Preview and PreviewMove both start as False and only store what the caller assigns.
    ''' </summary>
    Public Property Preview() As Boolean          ' プレビュー表示フラグ

        Get
            Return _Preview
        End Get
        Set(ByVal Value As Boolean)
            _Preview = Value
        End Set
    End Property
    Private _PreviewMove As Boolean = False
    Public Property PreviewMove() As Boolean          ' プレビュー表示フラグ

        Get
            Return _PreviewMove
        End Get
        Set(ByVal Value As Boolean)
            _PreviewMove = Value
        End Set
    End Property
    ''' <summary>
    ''' The coordinate is stored and returned as given, with no range check or rounding.
    ''' </summary>
    Public Property PreviewX() As Decimal          ' プレビュー表示左カーソル位置

        Get
            Return _PreviewX
        End Get
        Set(ByVal Value As Decimal)
            _PreviewX = Value
        End Set
    End Property
    Public Property PreviewY() As Decimal          ' プレビュー表示上カーソル位置

        Get
            Return _PreviewY
        End Get
        Set(ByVal Value As Decimal)
            _PreviewY = Value
        End Set
    End Property

    Private _SyoshikiMei As String = String.Empty
    ''' <summary>
    ''' A single preview form instance is created with this form and reused.
    ''' </summary>
    Private _ImagePreview As New F_ImagePreview

    Public XlsCreator1 As New ComControl.ComExcel               ' EXCEL

    ' 通知票
    Public REPORT_NAME As String = "所見通知表"
    ''' <summary>
    ''' Each template name has an _ALL counterpart whose file name adds 全学期; the third set uses the
    ''' older .xls format instead of .xlsx.
    ''' </summary>
    Public EXL_TMP_FILE As String = "所見(通知表).xlsx"
    Public EXL_TMP_FILE_ALL As String = "所見(通知表_全学期).xlsx"
    Public EXL_TMP_FILE2 As String = "評価所見(通知表).xlsx"         ' 2014/19 2校時変更
    Public EXL_TMP_FILE_ALL2 As String = "評価所見(通知表_全学期).xlsx"         ' 2014/19 2校時変更
    Public EXL_TMP_FILE3 As String = "外国語活動の記録(所見).xls"
    Public EXL_TMP_FILE_ALL3 As String = "外国語活動の記録.xls"
    Public EXL_TMP_FILE4 As String = "外国語活動の記録(補助簿).xls"
    Public BTN_IMAGE_NAME_SIDO As String = "B_語尾の変換B"
    Public BTN_IMAGE_NAME_TUTI As String = "B_検索置換B"

    ' スプレッドの列番号
    Public COL_Count As Integer = 6     ' 列数
    ' 列はこちらで設定してください。
    Public _Col_EHyoka1 As Integer = 5
    Public _Col_EHyoka2 As Integer = 6
    Public _Col_EHyoka3 As Integer = 7
    Public _Col_EHyoka As Integer = 8
    ''' <summary>
    ''' The double CType leaves the numbers unchanged, so this is RGB (247, 247, 240), the same
    ''' colour that CLR_Row2 uses.
    ''' </summary>
    Public CLR_AlternatingRows As System.Drawing.Color = _
            System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
    Public CLR_TenFlg As System.Drawing.Color = _
         System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))

    ''' <summary>
    ''' The header background comes from a shared constant, while the header text colour is the
    ''' brown RGB (110, 90, 75).
    ''' </summary>
    Public CLR_HeaderB As System.Drawing.Color = ComShare.CS.clsCst.Color_強調タイトルベース
    Public CLR_HeaderF As System.Drawing.Color = _
            System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))

    Public CLR_Row2 As System.Drawing.Color = _
            System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
    ''' <summary>
    ''' The two read-only shades are neutral greys, with the second (230) slightly darker than the
    ''' first (240).
    ''' </summary>
    Public CLR_ReadOnly1 As System.Drawing.Color = _
        System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
    Public CLR_ReadOnly2 As System.Drawing.Color = _
        System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))


    Private _KEISIKI As Integer = 0 ' 2019/09/12
    Private _DISP1 As Boolean = True
    Private _DISP2 As Boolean = False

    ''' <summary>
    ''' WithEvents lets methods in this class handle this object's events through Handles clauses;
    ''' the instance exists as soon as the form is constructed.
    ''' </summary>
    Private WithEvents _MimamoriNote As F_Class = New F_Class

#End Region

#Region " デスクトップコントロールイベント "
    '------------------------------------------------------------------------------
    '   デスクトップコントロールイベント
    '------------------------------------------------------------------------------
    ''' <summary>
    ''' F_所見管理ID
    ''' </summary>
    ''' <remarks></remarks>
    ''' <histroy>
    ''' [2007/11/05]
    ''' </histroy>
    Public _MimamoriPasteFlg As Boolean = False

#End Region

#Region " コンストラクタ "
    ''' <summary>
    ''' Field initializers run before InitializeComponent, so the helper objects above already exist
    ''' when the designer controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region " フォームクロージングイベント "
    '------------------------------------------------------------------------------
    '   フォームクロージングイベント
    '------------------------------------------------------------------------------
    ''' <summary>
    ''' 画面強制終了時イベント
    ''' 字句文例入力画面が開きっぱなしの状態で終了するとエラーになるため
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' [2017/10/16]
    ''' </history>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' The check lets the form close normally when that window was never created; because it
        ' runs before the base call, the window is already closed when FormClosing handlers run,
        ' even if one of them cancels the close.
        If _JidoBunrei IsNot Nothing Then
            _JidoBunrei.Close()
        End If

        MyBase.OnFormClosing(e)
    End Sub


#End Region

End Class
