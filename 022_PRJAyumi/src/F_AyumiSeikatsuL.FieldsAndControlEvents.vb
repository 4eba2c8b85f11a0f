' Holds the state, Excel layout constants and event handlers for the screen that edits each
' child's school-life ratings in the FpSpreadGak grid. Before any handler changes the content or
' layout of the grid, it writes the screen back with SetJD_AYUMI_SEIKATSU, then clears undo/redo
' and calls ProcSearch with 再表示 to rebuild the grid from the stored data. _LoadFlag stops that
' save-and-search cycle while the designer initialises the controls. Term changes use the same
' pattern: the screen is saved before the switch, and afterwards the term is passed on to
' PRJ_TsutiSakusei.mdlInterface.ChangeGaki.
Imports ComClass
Imports ComControl
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports PRJ_Ayumi.clsJikanwariMinumi
Imports PRJ_Ayumi.clsGakusyuYosu
Imports PRJ_Ayumi.clsSeikatsuKiroku
Imports PRJ_Ayumi.DataHyoka
Imports PRJ_Ayumi.mdlUtility

Partial Public Class F_AyumiSeikatsuL
    Inherits ComControl.ComHimaFormC

#Region "プロパティ"
#End Region

#Region "クラス内変数"
    Private _LoadFlag As Boolean                        '「True:ロード時, False:通常時」

    Private _SyoshikiMei As String = String.Empty       '書式名
    Private _MaxGyo As Integer                          '最大行数

    Private _HojoHyokaFlg As Boolean = False            '補助評価利用可能　True:可能,False:不可能
    Private _HyoteiAutoFlg As Boolean = False           '評定自動算出利用　True:する,False:しない
    Private _NenkanHyojiFlg As Boolean = False          '貼付パターンは5段階かつ記号表示

    Private _FooterCount As Integer = 0                 'フッタ設定行数
    Private _FooterHyoteiCount As Integer = 0           '評定有のフッタ数

    ''' <summary>
    ''' Row and column start at -1, which lies outside any spread index, so they cannot be mistaken
    ''' for a real cell before one is clicked.
    ''' </summary>
    Private _ClickRow As Integer = -1                   'クリックされた行
    Private _ClickCol As Integer = -1                   'クリックされた列
    ''' <summary>
    ''' Starts as 上側 and is changed only by rdbDisp_CheckedChanged. The enum values 1 and 2 match
    ''' the codes in this comment.
    ''' </summary>
    Private _Disp As 観点の位置 = 観点の位置.上側       '観点の表示 1:左側,2:上側

    Private _KeninX As Integer = 0
    Private _OutPutDateCol As Integer = 1

    Enum 観点の位置
        左側 = 1
        上側 = 2
    End Enum

    '郡用
    Private _KeyPressSkip As Boolean = False
    Private _RightClick As Boolean = False

#End Region

#Region "Excel出力用変数"
    Private XlsCreator1 As New ComControl.ComExcel

    Private EXL_TMP_FILE_U As String = "学校生活のようす一覧表.xlsx"
    Private EXL_TMP_FILE_L As String = "学校生活のようす一覧表（左）.xlsx"
    Private SHEET_NAME As String = "雛形"
    Private SHEET_NAME_25 As String = "雛形"

    Private ROW_Title1 As Integer = 0
    Private ROW_Title2 As Integer = 1
    Private ROW_Title3 As Integer = 2
    Private COL_Title1 As Integer = 0
    Private COL_Title2 As Integer = 1
    Private COL_Title3 As Integer = 2

    Private ROW_D_1 As Integer = 0
    Private ROW_D_2 As Integer = 1
    Private ROW_D_3 As Integer = 2
    Private COL_R_1 As Integer = 0
    Private COL_R_2 As Integer = 1
    Private COL_R_3 As Integer = 2

    Private KENIN_WIDTH As Integer = 60
    Private KENIN_HEIGHT As Integer = 80
    Private KENIN_T_HEIGHT As Integer = 20
    Private KENIN_Y As Integer = 10
    Private KENIN_MARGIN As Integer = 55
    Private KENIN_X_A3_L As Integer = 1052
    Private KENIN_X_A4_L As Integer = 707
    Private KENIN_X_B4_L As Integer = 890
    Private KENIN_X_B5_L As Integer = 597
    Private KENIN_X_A3_U As Integer = 1528
    Private KENIN_X_A4_U As Integer = 1052
    Private KENIN_X_B4_U As Integer = 1308
    Private KENIN_X_B5_U As Integer = 888
    Private KENIN_WIDTH_EX As Integer = 48
    Private KENIN_HEIGHT_EX As Integer = 48
    Private KENIN_T_HEIGHT_EX As Integer = 16
    Private KENIN_Y_EX As Integer = 0
    Private KENIN_MARGIN_EX As Double = 67.5

    Private CLR_AlternatingRows As Color = ComShare.CS.clsCst.Color_通常ベース_2
    Private CLR_TenFlg As Color = Color.FromArgb(225, 225, 225)
    Private CLR_Enabled As Color = Color.Empty
    Private CLR_Disabled As Color = Color.FromArgb(225, 225, 225)
    Private CLR_Cha As Color = ComShare.CS.clsCst.Color_強調タイトルベース
#End Region

    Public Sub New()
        ' _LoadFlag ("True:ロード時") keeps the radio-button handlers from saving and searching
        ' while the designer sets the designed Checked states, before C_TCN is known.
        _LoadFlag = True
        InitializeComponent()
        _LoadFlag = False
    End Sub

#Region "カスタムキー用プロパティ"
    ''' <summary>
    ''' The result always equals ProcExecute: False when it is False, otherwise True.
    ''' </summary>
    Protected Overrides Function OnPreClassDataReload() As Boolean

        If ProcExecute = False Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Always returns True once the current grid contents have been stored, so leaving the term
    ''' never discards edits.
    ''' </summary>
    Protected Overrides Function OnPreGakiChanged() As Boolean

        '画面の内容を保存
        SetJD_AYUMI_SEIKATSU()

        Return True

    End Function

    Protected Overrides Sub OnPostGakiChanged()
        ' Term 9 is not passed on directly. For example, with G_Gaki = 9, a 前期_後期 term system
        ' sends 3 and any other system sends 2. Every other term value is passed unchanged.
        If (G_Gaki = 9) Then
            If G_TC.D_TC_INFO.Gakisei.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.前期_後期) Then
                PRJ_TsutiSakusei.mdlInterface.ChangeGaki(3, C_TCN)
            Else
                PRJ_TsutiSakusei.mdlInterface.ChangeGaki(2, C_TCN)
            End If
        Else
            PRJ_TsutiSakusei.mdlInterface.ChangeGaki(G_Gaki, C_TCN)
        End If
    End Sub
#End Region

#Region "コントロールイベント"

    Private Sub rdbDisp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbDisp1.CheckedChanged, rdbDisp2.CheckedChanged
        'ロード時は以降の処理を行わない
        If _LoadFlag = True Then Return

        ' Undo/redo is cleared before the Checked test, so both the unchecking and the checking
        ' event of a switch clear it.
        AllClearUndoRedo()

        ' Switching the option raises CheckedChanged on both buttons. Only the button that became
        ' checked continues, so the save and the search run once per switch.
        If CType(sender, ComControl.ComRadioButton).Checked = False Then
            Return
        End If

        '画面の内容を保存
        SetJD_AYUMI_SEIKATSU()

        ' _Disp changes only after the save, so SetJD_AYUMI_SEIKATSU still runs with the layout
        ' that is on screen.
        If rdbDisp1.Checked = True Then
            _Disp = 観点の位置.左側
        ElseIf rdbDisp2.Checked = True Then
            _Disp = 観点の位置.上側
        End If

        '再検索
        ProcSearch(ComHimaFormB.画面表示理由.再表示)

    End Sub

    ''' <summary>
    ''' カーソル方向ラジオボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdbCursor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbCursor1.CheckedChanged, rdbCursor2.CheckedChanged
        'カーソルコントロール
        ControlCursor()
        '共通挿入を使用する場合も、単体挿入を使用する場合も必須
        FpSpreadGak.Focus()
    End Sub

    ''' <summary>
    ''' There is no Checked test here, so each of the two events raised by one switch runs its own
    ''' save and search.
    ''' </summary>
    Private Sub rdbNenkan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbNenkan1.CheckedChanged, rdbNenkan2.CheckedChanged
        'ロード時は以降の処理を行わない
        If _LoadFlag = True Then Return

        AllClearUndoRedo()

        '画面の内容を保存
        SetJD_AYUMI_SEIKATSU()

        '再検索
        ProcSearch(ComHimaFormB.画面表示理由.再表示)

    End Sub

    ''' <summary>
    ''' Only rdbGakiNow is handled, and both its check and its uncheck run the save and search.
    ''' </summary>
    Private Sub rdbGakiNow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbGakiNow.CheckedChanged
        If _LoadFlag = True Then Return

        AllClearUndoRedo()


        '画面の内容を保存
        SetJD_AYUMI_SEIKATSU()

        '再検索
        ProcSearch(ComHimaFormB.画面表示理由.再表示)

    End Sub

#End Region

#Region "コマンドボタン"

    Private Sub btnPasteHyoka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasteHyoka.Click
        Dim u As clsGakusyuYosu
        Dim ret As System.Windows.Forms.DialogResult

        '画面の内容を保存
        SetJD_AYUMI_SEIKATSU()

        ' The helper gets this form's DB, SY, TC, TCN and CL references, so its paste works on the
        ' same class data the grid is built from.
        u = New clsGakusyuYosu
        u.C_DB = G_DB
        u.C_SY = G_SY
        u.C_TC = G_TC
        u.C_TCN = C_TCN
        u.C_CL = C_CL

        '年間目標で一括貼付用のモードを設定 SA対応
        u.NenkanPasteExecMode = F_AyumiPasteNenkan.起動モード.生活

        u.HojoHyokaFlg = _HojoHyokaFlg
        u.HyoteiAutoFlg = _HyoteiAutoFlg

        '年間目標で一括貼付処理 SA対応
        ret = u.ProcPasteNenkanHyoka(Me)

        ' The grid is rebuilt only when the paste dialog returns OK. After a cancel, the screen
        ' and the undo history are left as they were.
        If ret = Windows.Forms.DialogResult.OK Then
            AllClearUndoRedo()
            '再検索
            ProcSearch(ComHimaFormB.画面表示理由.再表示)
        End If
    End Sub

    Private Sub btnAllInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllInput.Click

        ' Looked up once, this format number selects the set of items that the bulk input fills.
        Dim ShoshikiNo As Integer = GetSyoshikiGaki(PRJ_TsutiSakusei.mdlDefine.EnumPage.生活)
        Dim dr As DialogResult
        Dim Hyoka As String = String.Empty

        '画面の内容を保存
        SetJD_AYUMI_SEIKATSU()

        ' Cancel is set first, so dr is never used without a value.
        dr = DialogResult.Cancel

        Using allInput As New F_AyumiSeikatsuInputAll
            dr = allInput.ShowDialog(Me)

            ' Hyoka is read inside the Using block, while the dialog has not yet been disposed.
            Hyoka = allInput.Hyoka
        End Using

        If dr <> DialogResult.OK Then Return

        ' Undo/redo is cleared only after OK, because the bulk write below changes the data behind
        ' the grid outside the grid's own edit history.
        AllClearUndoRedo()

        ' Each child of the class whose TenFlg is not 1 gets the value for each item with HyojiFlg
        ' 1. For example, 30 children with 2 flagged, and 5 items with 4 shown, give 28 × 4 = 112
        ' SetData calls.
        For Each [single] As ComClass.JD_BASE In _
            C_CL.L_JD_BASE.FindList(G_ClassId)

            If [single].TenFlg = 1 Then Continue For

            For Each save As ComTeacher.TC_SEIKATSU_YOSU_SAVE In _
                C_TCN.L_TC_SEIKATSU_YOSU_SAVE.FindList(ShoshikiNo)

                If save.HyojiFlg <> 1 Then Continue For

                ' Before SetData, the key fields are assigned again, so the stored record is keyed
                ' by this child, the current term and this item.
                Dim ayumiSeikatsu As ComClass.JD_AYUMI_SEIKATSU = _
                    C_CL.L_JD_AYUMI_SEIKATSU.FindData([single].JidoId, G_Gaki, save.RenNo)

                ayumiSeikatsu.JidoId = [single].JidoId
                ayumiSeikatsu.Gaki = G_Gaki
                ayumiSeikatsu.RenNo = save.RenNo
                ayumiSeikatsu.Hyoka = Hyoka

                C_CL.L_JD_AYUMI_SEIKATSU.SetData(ayumiSeikatsu)

            Next

        Next

        '再検索
        ProcSearch(ComHimaFormB.画面表示理由.再表示)

    End Sub

#End Region

End Class
