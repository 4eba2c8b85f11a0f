' Declares the designer-managed half of the F_Menu form, which derives from
' ComControl.ComHimaForm: its child controls, the private state fields the form starts with, a
' constructor and disposal. The constructor calls InitializeComponent, so the controls declared
' here exist once construction completes. Dispose releases the designer's component container
' before handing off to the base form's own disposal.
Option Explicit On

Imports GrapeCity.Win.Editors
Imports ComClass
Imports ComDialog
Imports ComSpread
Imports ComTeacher
Imports FarPoint.Win.SpreadJ
Imports ComEnum
Imports GrapeCity.ActiveReports

Imports PRJ_Label                   'ラベル
Imports PRJ_Setteikyo               '設定協Ver.1
Imports PRJ_SetteiSyo               '設定書Ver.2
Imports PRJ_ClassHensei             '学級編成
Imports PRJ_MimamoriNote            '見守りノート
Imports PRJ_PowerupPrint            'パワーアッププリント
Imports PRJ_Crt                     'CRT
Imports PRJ_Bunpu                   '教科書文章分布表
Imports PRJ_KoumuRenkei
Imports PRJ_DataKanri

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Menu
    Inherits ComControl.ComHimaForm

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and Friend
    ''' makes the controls reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents picKomoku As ComControl.ComHimaPicture
    Friend WithEvents pnlYoteiSub As ComControl.ComHimaPanel
    Friend WithEvents ComHimaPanel2 As ComControl.ComHimaPanel
    Friend WithEvents lblJisu1 As System.Windows.Forms.Label
    Friend WithEvents lblSyuan1 As System.Windows.Forms.Label
    Friend WithEvents lblGyoji7 As System.Windows.Forms.Label
    Friend WithEvents lblDay7 As System.Windows.Forms.Label
    Friend WithEvents lblGyoji6 As System.Windows.Forms.Label
    Friend WithEvents lblDay6 As System.Windows.Forms.Label
    Friend WithEvents lblGyoji5 As System.Windows.Forms.Label
    Friend WithEvents lblDay5 As System.Windows.Forms.Label
    Friend WithEvents lblGyoji4 As System.Windows.Forms.Label
    Friend WithEvents lblDay4 As System.Windows.Forms.Label
    Friend WithEvents lblGyoji3 As System.Windows.Forms.Label
    Friend WithEvents lblDay3 As System.Windows.Forms.Label
    Friend WithEvents lblGyoji2 As System.Windows.Forms.Label
    Friend WithEvents lblDay2 As System.Windows.Forms.Label
    Friend WithEvents lblGyoji1 As System.Windows.Forms.Label
    Friend WithEvents lblDay1 As System.Windows.Forms.Label
    Friend WithEvents lblSyuan7 As System.Windows.Forms.Label
    Friend WithEvents lblSyuan6 As System.Windows.Forms.Label
    Friend WithEvents lblSyuan5 As System.Windows.Forms.Label
    Friend WithEvents lblJisu7 As System.Windows.Forms.Label
    Friend WithEvents lblJisu6 As System.Windows.Forms.Label
    Friend WithEvents lblJisu5 As System.Windows.Forms.Label
    Friend WithEvents lblSyuan4 As System.Windows.Forms.Label
    Friend WithEvents lblJisu4 As System.Windows.Forms.Label
    Friend WithEvents lblSyuan3 As System.Windows.Forms.Label
    Friend WithEvents lblJisu3 As System.Windows.Forms.Label
    Friend WithEvents lblSyuan2 As System.Windows.Forms.Label
    Friend WithEvents lblJisu2 As System.Windows.Forms.Label
    Friend WithEvents lblTalk1 As System.Windows.Forms.Label
    Friend WithEvents lblTalk2 As System.Windows.Forms.Label
    Friend WithEvents cmbClass As ComControl.ComHimaSyuuanClassCombo
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblGakusyu As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlSetumei As ComControl.ComHimaPanel
    Friend WithEvents pnlZenkoSetumei As ComControl.ComHimaPanel
    Friend WithEvents pnlZenkoHaikei As ComControl.ComHimaPanel
    Friend WithEvents lblTejun4 As ComControl.ComHimaLabel
    Friend WithEvents lblTejun2 As ComControl.ComHimaLabel
    Friend WithEvents lblTejun3 As System.Windows.Forms.Label
    Friend WithEvents lblTejun1 As System.Windows.Forms.Label
    Friend WithEvents ComHimaPicture2 As ComControl.ComHimaPicture
    Friend WithEvents ComHimaPicture1 As ComControl.ComHimaPicture
    Friend WithEvents btnNextTejun As ComControl.ComHimaButton
    Friend WithEvents btnPrevTejun As ComControl.ComHimaButton
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents lblDate As DateLabel
    Friend WithEvents picElvebex As ComControl.ComHimaPicture
    Friend WithEvents lblSpecial As ComControl.ComHimaLabel
    Friend WithEvents cmbYotei As ComControl.ComHimaSyuuanClassCombo

    ''' <summary>
    ''' Both flags are set to False explicitly, which matches the Boolean default value.
    ''' </summary>
    Private _SenseiInsFlg As Boolean = False

    Private _LoadFlg As Boolean = False
    ''' <summary>
    ''' These lists start as Nothing, so code that reads one before it has been assigned gets
    ''' Nothing rather than an empty list.
    ''' </summary>
    Private L_JD_SYUAN As ComClass.LIST_JD_SYUUAN = Nothing 'JD_SYUUANクラスのリスト
    Private L_JD_MSUBJECT As ComClass.LIST_JD_MSUBJECT = Nothing 'JD_MSUBJECTクラスのリスト
    Private L_JD_MSUBJECT_MASTER As ComClass.LIST_JD_MSUBJECT_MASTER = Nothing 'JD_MSUBJECT_MASTERクラスのリスト
    Private L_JD_MIMAMORI As ComClass.LIST_JD_MIMAMORI = Nothing
    Private L_TC_KYOKASHO_TANGEN As ComTeacher.LIST_TC_KYOUKASHO_TANGEN = Nothing

    ''' <summary>
    ''' Starts at -1 rather than the Integer default of 0, so this starting value can be told apart
    ''' from an assigned zero.
    ''' </summary>
    Private _MenuBunrui As Integer = -1
    Private _ZenkoFlag As 全校管理フラグ = 全校管理フラグ.データなし

    Private _ZenenTorikomi As ComControl.ComHimaButton = Nothing

    ''' <summary>
    ''' Unlike the lists above, this one is created with New when the form is constructed, so it is
    ''' not Nothing at start.
    ''' </summary>
    Private _ZenkoTejunList As New ZenkoTejunList


    Private _Random As Random = Nothing

    Private _MimamoriNo As String           '見守りノート

    Private _PowerupPrintCheck As Boolean = True
    Private _NewFeatureCheck As Boolean = False
    ''' <summary>
    ''' With no initializer, these DateTime fields start at DateTime.MinValue until they are
    ''' assigned.
    ''' </summary>
    Private _SyuanDate As DateTime
    Private _Monday As DateTime
    Private _YoteiDate As DateTime

    Private NextMenuNo As String

#Region " ＜ 定数 ＞ "
    ''' <summary>
    ''' Because it is Const, the value is fixed at compile time and cannot be reassigned at run
    ''' time.
    ''' </summary>
    Private Const FormName As String = "MainMenu"
#End Region

    ''' <summary>
    ''' InitializeComponent must run here because it creates the controls declared above. Until it
    ''' returns, those fields are Nothing and any Handles methods on them are not yet attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is True on an explicit Dispose call and False when the finalizer calls
            ' this method. components is Nothing when the designer added no non-visual components,
            ' and the check guards against that case.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this call sits in Finally, the base form is still disposed even if disposing
            ' the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
