' Declares part of a form class derived from ComControl.ComHimaFormC: its Dispose override,
' several event-bound controls, private per-instance state, and read-only layout, color and text
' settings. Dispose releases the components container before passing control to the base class.
' The ReadOnly fields have no initializer here, so each keeps its type's default (0, Color.Empty
' or Nothing) unless a constructor of this class assigns it.
Option Explicit On
Option Strict On

Imports ComClass.CompareValidate
Imports ComClass.CompareExistence
Imports ComClass.FormValidate
Imports ComClass.CellStyle
Imports ComClass.RowScroll
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Setteikyo
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base class still disposes even if releasing the components
        ' container throws.
        Try
            ' Components are released only when disposing is True, that is, on an explicit Dispose
            ' and not during finalization; the Nothing check covers a form that never created a
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call runs last, after this class has released its own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; assigning a new control to one of
    ''' these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents lblVOmomiRitsu As System.Windows.Forms.Label
    Friend WithEvents txtVOmomiRitsu As ComControl.ComNumber
    Friend WithEvents chkVOmomiFlg As ComControl.ComCheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblVersionUp As System.Windows.Forms.Label

    ''' <summary>
    ''' These fields hold state shared between the form's methods; the Booleans start as False and
    ''' the Integers as 0 until some method assigns them.
    ''' </summary>
    Private _ExecFlg As Boolean
    Private _ClickRow As Integer
    Private _ClickCol As Integer
    Private _ExecNen As Integer
    Private C_FX As ComTangen.FX
    Private C_DB_FX As ComLib.DB.clsDB
    ''' <summary>
    ''' Until assigned, this holds the enum member whose value is 0.
    ''' </summary>
    Private _PreSearchMode As 前回検索状況
    Private _MsgFlg As Boolean
    Private _TGaki As String
    Private _JunkyoCd As String
    Private _TestCd1 As String
    Private _TestCd2 As String
    Private _TestCd3 As String
    Private _PTestFlg1 As Boolean
    Private _PTestFlg2 As Boolean
    Private _PTestFlg3 As Boolean
    Private _VTestFlg1 As Boolean
    Private _VTestFlg2 As Boolean
    Private _VTestFlg3 As Boolean

    Private _RightRow As Integer
    Private _RightCol As Integer


#Region "定数"

    ''' <summary>
    ''' ReadOnly means these values can be set only in a declaration or a constructor, so other
    ''' methods can read but never change them.
    ''' </summary>
    Private ReadOnly MAX_TANGEN_NUM_2 As Integer
    Private ReadOnly MAX_TANGEN_NUM_3 As Integer

    '********** SPREAD POSITION *****************

    'スプレッドの行インデックス
    Private ReadOnly ROW_COUNT As Integer
    Private ReadOnly ROW_Title1 As Integer      'タイトル行1
    Private ReadOnly ROW_Title2 As Integer      'タイトル行2

    'スプレッドの列インデックス
    Private ReadOnly COL_HoryuFlg As Integer    '保留の列オフセット
    Private ReadOnly COL_GakiDisp As Integer    '学期列オフセット
    Private ReadOnly COL_TangenNm As Integer    '単元名列オフセット
    Private ReadOnly COL_OmomiRitsu As Integer  '重要
    Private ReadOnly COL_Gaki As Integer        '学期列インデックス
    Private ReadOnly COL_TangenCd As Integer    '単元コードのインデックス
    Private ReadOnly COL_TangenKbn As Integer   '単元区分のインデックス
    Private ReadOnly COL_JisakuFlg As Integer   '自作フラグインデックス
    Private ReadOnly COL_Nerai As Integer       '内容インデックス
    Private ReadOnly COL_CopyFlg As Integer     'コピーフラグのインデックス
    Private ReadOnly COL_AddFlg As Integer      '追加フラグのインデックス
    Private ReadOnly COL_GakiRowFlg As Integer  '学期表示行フラグ

    Private ReadOnly POS_KantenNm As Integer    '観点名表示位置
    Private ReadOnly POS_Haiten As Integer      '配点表示位置
    Private ReadOnly POS_HyokaA As Integer      '評価A表示位置
    Private ReadOnly POS_HyokaB As Integer      '評価B表示位置

    'カラム幅
    Private ReadOnly SIZE_ROW As Integer        '行番号
    Private ReadOnly SIZE_HoryuFlg As Integer   '保留
    Private ReadOnly SIZE_GakiDisp As Integer   '学期の幅
    Private ReadOnly SIZE_TangenNm As Integer   '単元の幅
    Private ReadOnly SIZE_OmomiRitsu As Integer '重要の幅
    Private ReadOnly SIZE_KantenNm As Integer   '観点の幅
    Private ReadOnly SIZE_Haiten As Integer     '配点の幅
    Private ReadOnly SIZE_HyokaA As Integer     '評価Aの幅
    Private ReadOnly SIZE_HyokaB As Integer     '評価Bの幅
    ''' <summary>
    ''' Giving a column this width hides it while keeping its cell values available to code.
    ''' </summary>
    Private ReadOnly SIZE_Visible As Integer    '0(非表示)の幅

    ' 色定義
    Private ReadOnly CLR_Head As Color                  'ヘッダー背景色
    ''' <summary>
    ''' Color is a structure, so an unassigned field here is Color.Empty rather than Nothing.
    ''' </summary>
    Private ReadOnly CLR_Gaki1 As Color                 '1学期
    Private ReadOnly CLR_Gaki2 As Color                 '2学期
    Private ReadOnly CLR_Gaki3 As Color                 '3学期
    Private ReadOnly CLR_Other As Color                 'その他
    Private ReadOnly CLR_IchiritsuFlg As Color          '一括反映
    Private ReadOnly CLR_JisakuFlg As Color             '自作
    Private ReadOnly CLR_OmomiRitsu As Color            '重み率入力

    '子画面の文字列
    Private ReadOnly PTestHanFlg As String
    ''' <summary>
    ''' Unassigned String fields are Nothing, so code that uses them as text should expect that
    ''' value.
    ''' </summary>
    Private ReadOnly POmomiFlgText As String

    Private ReadOnly CTestHanFlg As String
    Private ReadOnly COmomiFlgText As String

    Private ReadOnly VTestHanFlg算 As String
    Private ReadOnly VTestHanFlg国 As String
    Private ReadOnly VOmomiFlgText As String

    ''' <summary>
    ''' Identifiers may end in non-ASCII characters, which keeps these paired names distinct from
    ''' each other.
    ''' </summary>
    Private ReadOnly PVTestHanFlg算 As String
    Private ReadOnly PVTestHanFlg国 As String

#End Region

End Class
