' Holds the form's state flags and text fields, the row and column indexes of its summary grids,
' its cell colors and negative marker values, plus its constructor and the cleanup of child
' windows. When the form closes, it closes the numeric keypad and example-sentence windows if they
' exist. Closing the keypad raises its FormClosed handler, which disposes it and sets the field
' back to Nothing.
Imports ComDialog
Imports PRJ_Preview
Imports PRJ_MimamoriNote
Imports PRJ_DotokuInput

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

#Region "変数定義"
    Private _JidoId As String = String.Empty
    Private _TenFlg As Boolean = False
    Private _SyoshikiMei As String = String.Empty
    Private _HojoHyokaFlg As Boolean = False
    Friend _HyoteiAutoFlg As Boolean = False
    Private _Syuseki As String = String.Empty
    Private _Jnichi As String = String.Empty
    Private _Teishi As String = String.Empty
    Private _Kibiki As String = String.Empty
    Private _Byouki As String = String.Empty
    Private _Jiko As String = String.Empty

    'JidoBunrei('自動文例作成共通関数')変数定義
    Private WithEvents _JidoBunrei As ComDialog.ComJidoBunrei = Nothing

    'ComTenkey('テンキー入力')関数変数定義
    Private WithEvents _ComTenkey As F_TenkeyGak = Nothing

    'DotokuAyum('入力支援共通関数')変数定義
    Private WithEvents _DotokuAyumi As F_DotokuAyumi = Nothing

    'コンポーネントにフォーカスがあるか

    'プレビュークラスセット
    Private _ImagePreview As F_ImagePreview = New F_ImagePreview

    'プレビュー
    Private _Preview As Boolean = True

    '見守りノート取込クラスセット
    Private WithEvents _MimamoriNote As F_Class = New F_Class

    Private _MimamoriPasteFlg As Boolean = False

    'スプレッドでキーを二重に処理しないフラグ
    Private _KeyPressSkip As Boolean = False

    Private _RightClick As Boolean = False

    Private _HyoteiEnabled As Boolean = False

#End Region


#Region "定数宣言"

#Region "総括表"
    '総括表（学習タブ）
    Private ReadOnly ROW_GAK_TITLE As Integer = 0
    ''' <summary>
    ''' Column indexes of the learning-tab summary grid, numbered 0 to 6 from left to right, below
    ''' the title row at row 0.
    ''' </summary>
    Private ReadOnly COL_GAK_KakuteiFlg As Integer = 0
    Private ReadOnly COL_GAK_SubjectNm As Integer = 1
    Private ReadOnly COL_GAK_KantenNm As Integer = 2
    Private ReadOnly COL_GAK_Komoku As Integer = 3
    Private ReadOnly COL_GAK_TestHyoka As Integer = 4
    Private ReadOnly COL_GAK_HojoHyoka As Integer = 5
    Private ReadOnly COL_GAK_Hyoka As Integer = 6

    '総括表（評定タブ）
    Private ReadOnly ROW_HYO_TITLE As Integer = 0
    ''' <summary>
    ''' Unlike the other tabs, the grade tab indexes its items by row (1 to 3), and column 0 holds
    ''' the titles.
    ''' </summary>
    Private ReadOnly ROW_HYO_KakuteiFlg As Integer = 1
    Private ReadOnly ROW_HYO_SubjectNm As Integer = 2
    Private ReadOnly ROW_HYO_Hyotei As Integer = 3
    Private ReadOnly COL_HYO_TITLE As Integer = 0

    '総括表（生活所見タブ・園生活所見タブ)
    Private ReadOnly ROW_SEI_TITLE As Integer = 0
    Private ReadOnly COL_SEI_Komoku As Integer = 0
    Private ReadOnly COL_SEI_Yosu As Integer = 1

    '総括表（出欠の記録・所見タブ）
    Private ReadOnly ROW_SYU_TITLE As Integer = 0
    Private ReadOnly COL_SYU_TITLE1 As Integer = 0
    Private ReadOnly COL_SYU_TITLE2 As Integer = 1

    '総括表（行動観察、特別支援タブ)
    Private ReadOnly ROW_KOU_TITLE As Integer = 0
    Private ReadOnly COL_KOU_SubjectNm As Integer = 0
    Private ReadOnly COL_KOU_Komoku As Integer = 1
    Private ReadOnly COL_KOU_Hyoka As Integer = 2
#End Region


    ''' <summary>
    ''' Color.Empty sets no explicit color, so a control given it falls back to its default
    ''' background. Disabled cells get a light gray, and CLR_Usucha is a pale beige.
    ''' </summary>
    Private ReadOnly CLR_Enabled As Color = Color.Empty
    Private ReadOnly CLR_Disabled As Color = Color.FromArgb(225, 225, 225)
    Private ReadOnly CLR_Usucha As Color = Color.FromArgb(245, 240, 220)

    ''' <summary>
    ''' _AL_SUBJECT and _TangenHyoka are both -1, so a comparison by value alone cannot tell them
    ''' apart.
    ''' </summary>
    Private ReadOnly _AL_SUBJECT As Integer = -1
    Private ReadOnly _AL_SUBJECT_4 As Integer = -4
    Private ReadOnly _AL_SUBJECT_2 As Integer = -2
    Private ReadOnly _TangenHyoka As Integer = -1

#End Region

    Public Property TenkeySet As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Both windows are checked for Nothing because each one is created only on demand and may
    ''' never have been opened.
    ''' </summary>
    Private Sub F_AyumiSeikatsu_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not _ComTenkey Is Nothing Then _ComTenkey.Close()
        If Not _JidoBunrei Is Nothing Then _JidoBunrei.Close()
    End Sub

    ''' <summary>
    ''' Disposing the keypad here and clearing the field keeps later Nothing checks, like the one in
    ''' FormClosing, from reaching a closed form.
    ''' </summary>
    Private Sub ComTenkey_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles _ComTenkey.FormClosed
        If Not _ComTenkey Is Nothing Then
            _ComTenkey.Dispose()
            _ComTenkey = Nothing
        End If
    End Sub

End Class
