' Sets up and refreshes the 生活 evaluation grid on this form, and sends its contents to print or
' file output. ModuleInitialize reads the teacher's function flags and saved print defaults,
' restores the layout and cursor radio buttons, fixes the footer count at three and hides surplus
' footer rows and columns. ProcSearch rebuilds FpSpreadGak from stored records, then lays out the
' footers and the locking according to _Disp. ProcPrint and ProcExcel both hand FpSpreadGak to
' F_PrintSetteiAyumi. Printing ends by calling ProcSearch, and file output branches on _Disp.
' _LoadFlag stays on while code changes controls.
Option Strict Off
Option Explicit On

Imports ComClass
Imports ComDB.DBGlobal
Imports ComShare.GL

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class F_AyumiSeikatsuL
    Inherits ComControl.ComHimaFormC

    '一括行われているかフラグ

    'フッター段数

    'クリックされている行列

    '観点の位置

    '合計行と列

    ''' -------------------------------------------------------------------------------------
    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------------------
    Protected Overrides Sub ModuleInitialize()

        Dim strGak As String
        Dim strD As String
        Dim strR As String
        Dim strStar As String
        '一括、個別は以降生活評価情報へアクセスする処理に使われる情報を取得しておく
        '一括を行ったかどうか
        Dim TC_FNC As ComTeacher.TC_FNC
        ' The record is looked up by current teacher and year; only HojoHyokaFlg = 1 sets
        ' _HojoHyokaFlg, and any other value leaves it False.
        TC_FNC = G_TC.L_TC_FNC.FindData(clsGlobal.G_TeacherId, clsGlobal.G_Nen)
        _HojoHyokaFlg = (TC_FNC.HojoHyokaFlg = 1)

        ' Both counts are fixed at 3, so every (3 - _FooterCount) * 20 below is 0 and the spreads
        ' keep their designed sizes. With 2, FpSpreadGak would be 20 wider and taller, and
        ' FpSpreadD 20 lower, 20 wider and 20 shorter.
        _FooterCount = 3
        _FooterHyoteiCount = 3
        'フッターの増減分をSpreadのサイズに反映
        Dim i As Integer
        Dim j As Integer

        'Gakのサイズ
        FpSpreadGak.Width += (3 - _FooterCount) * 20
        FpSpreadGak.Height += (3 - _FooterCount) * 20
        'Dのサイズ
        FpSpreadD.Top += (3 - _FooterCount) * 20
        FpSpreadD.Width += (3 - _FooterCount) * 20
        FpSpreadD.Height -= (3 - _FooterCount) * 20
        'Rサイズ
        FpSpreadR.Left += (3 - _FooterCount) * 20
        FpSpreadR.Width -= (3 - _FooterCount) * 20
        FpSpreadR.Height += (3 - _FooterCount) * 20
        'サイド見出し
        pnlSum.Top += (3 - _FooterCount) * 20
        pnlSum.Left += (3 - _FooterCount) * 20
        pnlSum.Width -= (3 - _FooterCount) * 20
        pnlSum.Height -= (3 - _FooterCount) * 20

        '観点の表示（Ｄ）
        For i = _FooterCount To FpSpreadD.ActiveSheet.RowCount - 1
            FpSpreadD.ActiveSheet.Rows(i).Visible = False
        Next
        '観点の表示（Ｒ）
        For j = _FooterCount To FpSpreadR.ActiveSheet.ColumnCount - 1
            FpSpreadR.ActiveSheet.Columns(j).Visible = False
        Next

        ' The defaults are keyed by form name, and the same object is later handed to the print
        ' and file dialogs.
        _TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        '観点の位置 (set while _LoadFlag is on: the handler would otherwise save and search now)
        _LoadFlag = True
        ' Only "1" and "2" change a radio button; any other S10 value leaves the buttons as
        ' designed.
        Select Case _TC_PRINT_DEFAULT.S10
                Case "1"
                    rdbDisp1.Checked = True
                Case "2"
                    rdbDisp2.Checked = True
            End Select
        ' _Disp is taken from the radio buttons rather than from S10, so a pre-checked button
        ' still decides it; if neither is checked, _Disp keeps its prior value.
        Select Case True
            Case rdbDisp1.Checked
                _Disp = 観点の位置.左側
            Case rdbDisp2.Checked
                _Disp = 観点の位置.上側
        End Select
        'カーソルの移動方向
        Select Case _TC_PRINT_DEFAULT.S11
            Case "1"
                rdbCursor1.Checked = True
            Case "2"
                rdbCursor2.Checked = True
        End Select
        _LoadFlag = False

        ' Each non-empty symbol of levels 3, 2 and 1 for the current term gets a key hint (Z, X,
        ' C), and strR joins them in that order. Example: level 3 "A", level 2 empty, level 1 "B"
        ' gives 「A」→Zキー, an empty second label, 「B」→Cキー and 「A/B」→クリックで切替.
        strStar = String.Empty
        strGak = String.Empty
        strD = String.Empty
        strR = String.Empty
        If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 3)) Then
            strGak = "「" & GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 3) & "」→Zキー"
            ' strR is still empty here, so the opening bracket is always added; the same test on
            ' later levels chooses between "/" and the bracket.
            If Not String.IsNullOrEmpty(strR) Then
                strR &= "/"
            Else
                strR &= "「"
            End If
            strR &= GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 3)
        End If
        If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 2)) Then
            strD = "「" & GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 2) & "」→Xキー"
            If Not String.IsNullOrEmpty(strR) Then
                strR &= "/"
            Else
                strR &= "「"
            End If
            strR &= GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 2)
        End If
        If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 1)) Then
            strStar = "「" & GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 1) & "」→Cキー"
            If Not String.IsNullOrEmpty(strR) Then
                strR &= "/"
            Else
                strR &= "「"
            End If
            strR &= GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 1)
        End If
        ' The closing suffix is added only when at least one symbol exists; if all three are
        ' empty, every label is blank.
        If Not String.IsNullOrEmpty(strR) Then
            strR &= "」→クリックで切替"
        End If
        lblSeiInput1.Text = strGak
        lblSeiInput2.Text = strD
        lblSeiInput3.Text = strStar
        lblSeiInput.Text = strR
    End Sub

    ''' -------------------------------------------------------------------------------------
    ''' <summary>
    ''' 検索
    ''' </summary>
    ''' <param name="Reason">画面表示理由</param>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------------------
    Protected Overrides Sub ProcSearch(ByVal Reason As 画面表示理由, ByVal ParamArray params() As Object)

        Dim strGak As String
        Dim strD As String
        Dim strR As String
        Dim strStar As String
        Dim i As Integer
        Dim j As Integer
        Dim JD_AYUMI_SEIKATSU As ComClass.JD_AYUMI_SEIKATSU
        Dim JidoId As String
        Dim Gaki As Integer
        Dim RenNo As Integer


        ' Finally clears _LoadFlag even if any step throws.
        Try
            _LoadFlag = True

            ' This repeats the label build from ModuleInitialize, so each search rebuilds the
            ' labels from G_Gaki as it stands at that moment.
            strStar = String.Empty
            strGak = String.Empty
            strD = String.Empty
            strR = String.Empty
            If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 3)) Then
                strGak = "「" & GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 3) & "」→Zキー"
                If Not String.IsNullOrEmpty(strR) Then
                    strR &= "/"
                Else
                    strR &= "「"
                End If
                strR &= GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 3)
            End If
            If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 2)) Then
                strD = "「" & GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 2) & "」→Xキー"
                If Not String.IsNullOrEmpty(strR) Then
                    strR &= "/"
                Else
                    strR &= "「"
                End If
                strR &= GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 2)
            End If
            If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 1)) Then
                strStar = "「" & GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 1) & "」→Cキー"
                If Not String.IsNullOrEmpty(strR) Then
                    strR &= "/"
                Else
                    strR &= "「"
                End If
                strR &= GetSeikatsuHyokaKigo(clsGlobal.G_Gaki, 1)
            End If
            If Not String.IsNullOrEmpty(strR) Then
                strR &= "」→クリックで切替"
            End If
            lblSeiInput1.Text = strGak
            lblSeiInput2.Text = strD
            lblSeiInput3.Text = strStar
            lblSeiInput.Text = strR


            '表示制御（すべてロックする）
            ControlGaki()

            'スプレッドの初期化
            ResetSpreadGak()

            'ヘッダーをセット
            HeaderCellSetInfoGak()

            'データセット
            DetailCellSetInfoGak()

            'フッターをセット(表示のみ)
            FooterCellSetInfoGak()

            ' RowCount - 4 as the last index skips the final three rows, and the column bound does
            ' the same. Example: with 40 rows, rows ROW_Title3 + 1 to 36 are filled and rows 37 to
            ' 39 are left alone.
            For i = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 4 'フッター部分除く
                For j = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 4 'フッター部分除く
                    JidoId = GetJidoId(i, j)
                    Gaki = GetGaki(i, j)
                    RenNo = GetRenNo(i, j)
                    ' The student, term and number are derived from the cell position. Tag keeps
                    ' the raw Hyoka, and Value shows its display symbol for that term.
                    JD_AYUMI_SEIKATSU = C_CL.L_JD_AYUMI_SEIKATSU.FindData(JidoId, Gaki, RenNo) 'データがあれば取得
                    FpSpreadGak.ActiveSheet.Cells(i, j).Tag = JD_AYUMI_SEIKATSU.Hyoka 'tagに実際の評価値を入れておく
                    FpSpreadGak.ActiveSheet.Cells(i, j).Value = GetSeikatsuHyokaDisp(Gaki, JD_AYUMI_SEIKATSU.Hyoka)
                Next
            Next

            'フッターの設定
            Select Case _Disp
                Case 観点の位置.左側
                    SetFooterInfoL(-1, -1)
                Case 観点の位置.上側
                    SetFooterInfoU(-1, -1)
            End Select

            'フッター初期化
            SetFooterGakDisp(False)

            '背景色をセット
            FpSpreadGak.CustomSaveBackColorAll()
            FpSpreadD.CustomSaveBackColorAll()
            FpSpreadR.CustomSaveBackColorAll()

            '項目の色、入力可不可制御
            ControlLock(-1, -1)

            FpSpreadGak.CustomSetLeftTopCell(True)

            ' Click tracking starts from the active cell that CustomSetLeftTopCell leaves.
            _ClickRow = FpSpreadGak.ActiveSheet.ActiveRowIndex
            _ClickCol = FpSpreadGak.ActiveSheet.ActiveColumnIndex
        Finally
            _LoadFlag = False
        End Try
    End Sub

    ''' <summary>
    ''' 印刷処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcPrint()

        '印刷位置をクリアしておかないと、画面と印刷内容が異なるセルに触れて、印刷されてしまう
        FpSpreadGak.CustomResetBackColor(FpSpreadGak.ActiveSheet.ActiveCell, True)

        ' The header/footer handler is attached before ShowDialog and removed after it, inside the
        ' Using block, so the dialog's requests reach this form only while it is open.
        Using frm As New F_PrintSetteiAyumi

            AddHandler frm.RequestHeaderFooterString, AddressOf F_PrintSetteiAyumi_RequestHeaderFooterString

            frm._TC_PRINT_DEFAULT = _TC_PRINT_DEFAULT
            frm.ExecMode = F_PrintSetteiAyumi.起動モード.印刷
            frm.PrintMode = F_PrintSetteiAyumi.印刷モード.生活
            frm.FpSpread = FpSpreadGak
            frm.Title = Me.Title & Me.SubTitle
            frm.FormName = Me.Name
            ' Orientation follows the layout: portrait when the items are on the left, landscape
            ' when they are on top.
            Select Case _Disp
                Case 観点の位置.左側
                    frm.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
                Case 観点の位置.上側
                    frm.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            End Select
            frm.ShowDialog()

            RemoveHandler frm.RequestHeaderFooterString, AddressOf F_PrintSetteiAyumi_RequestHeaderFooterString

        End Using

        'セル内容戻す
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)
    End Sub

    ''' <summary>
    ''' フォームに表示中の内容をファイル出力する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcExcel()

        ' The OK default is always overwritten by ShowDialog. Unlike ProcPrint, no header/footer
        ' handler is attached here.
        Dim ret As DialogResult = DialogResult.OK
        Using frm As New F_PrintSetteiAyumi
            frm._TC_PRINT_DEFAULT = _TC_PRINT_DEFAULT
            frm.ExecMode = F_PrintSetteiAyumi.起動モード.Excel   'ファイル出力モード
            frm.PrintMode = F_PrintSetteiAyumi.印刷モード.生活
            frm.FpSpread = FpSpreadGak
            frm.Title = Me.Title & Me.SubTitle
            frm.FormName = Me.Name
            ret = frm.ShowDialog()
        End Using

        ' Output happens only on OK and is done by ProcExcelL or ProcExcelU per _Disp; a cancel
        ' does nothing, and the grid is not redisplayed afterwards.
        If ret = Windows.Forms.DialogResult.OK Then
            Select Case _Disp
                Case 観点の位置.左側
                    ProcExcelL()
                Case 観点の位置.上側
                    ProcExcelU()
            End Select
        End If

    End Sub

End Class
