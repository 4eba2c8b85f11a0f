' Validates scores typed into the two spreadsheet grids of the score form and prepares the form
' when it opens. checkInputExecute walks the unlocked score cells of the grid chosen by _Disp and
' passes each to checkTokuten1 or checkTokuten2. Those either accept a custom evaluation cell or
' hand the cell text to the matching checkTokutenNoValue routine. That routine rejects bad values
' with a message, rewrites accepted values as ○, × or a plain number, and refreshes the viewpoint
' info. ModuleInitialize uses _InputMode to choose which sheet of each grid survives, sets labels
' and hidden controls, and preselects an automatic judgement before ControlDisp.
Option Strict Off
Imports System.Text.RegularExpressions
Imports ComShare.GL.clsGlobal
Imports ComShare.MS.clsMsg
Imports ComDB
Imports ComDB.DBGlobal
Imports ComTeacher
Imports ComTangen

Partial Public Class ComTokutenSyo
    Inherits ComControl.ComHimaFormC

#Region "Windows フォーム デザイナーで必要です。"

#End Region

#Region "フィールド"

#End Region

#Region "プロパティ"

#End Region

#Region "定数定義 Spreadカラム位置定数"
    '各セルカラムNo 定数定義

#End Region

#Region "得点チェック：単元別得点入力欄"
    ''' <summary>
    ''' [処理概要]得点チェック：単元別得点入力欄
    ''' </summary>
    Private Function checkTokuten1(intRow As Integer, intCol As Integer) As Boolean
        'カスタムセル [HyokaCell] で入力された場合
        If TypeOf FpSpread1.ActiveSheet.Cells(intRow, intCol).CellType Is ComSpread.CustomHyokaCellType Then
            ' Custom evaluation cells hold a chosen mark rather than typed digits, so they are
            ' only recoloured and always pass.
            SetHyokaColor(intRow, intCol)
            Return True
        Else
            ' Other cells are judged by their displayed text, so an empty cell passes and is left
            ' unchanged.
            Return checkTokutenNoValue1(intRow, intCol, FpSpread1.ActiveSheet.Cells(intRow, intCol).Text)
        End If

    End Function

    ''' <summary>
    ''' [処理概要]得点チェック： 得点入力欄　単元ごと
    ''' </summary>
    Private Function checkTokutenNoValue1(intRow As Integer, intCol As Integer, Tokuten As String) As Boolean
        Dim isOk As Boolean = True
        Dim Haiten As Integer
        Dim blnFlg As Boolean

        Try
            ' In this grid the maximum score is looked up by row, while the second grid looks it
            ' up by column.
            Haiten = GetHaiten1(intRow)

            '欠の場合、【C列】のチェックを外す
            If Tokuten = "欠" Then
                ' An absence mark skips every numeric check, so the method returns True and the
                ' cell keeps 欠.
                SetKetsu1(intRow, True)
            Else
                ' _Ketsu still being "1" means the row was last marked absent, so any other entry
                ' undoes that state first.
                If _Ketsu = "1" Then
                    'ヘッダー非表示時、チェックを外したときの状態に戻す
                    SetKetsu1(intRow, False)
                End If

                ' ○ and × are accepted as typed, without any comparison to the maximum.
                If Not (Tokuten = "○" OrElse Tokuten = "×") Then
                    If isOk Then
                        blnFlg = Not String.IsNullOrEmpty(Tokuten)
                        If blnFlg Then
                            ' The pattern allows only digits, and TryParse catches digit strings
                            ' too long for an Integer. For example, "99999999999" matches the
                            ' pattern but fails to parse, giving E001. Letters, spaces, a sign or
                            ' a decimal point also give E001.
                            blnFlg = Not Regex.IsMatch(Tokuten, "^[0-9]+$") OrElse Not Integer.TryParse(Tokuten, Nothing)
                            If blnFlg Then
                                Call ShowMessage(Me, メッセージID.E001)
                                isOk = False
                            End If
                        End If
                    End If

                    blnFlg = isOk
                    If blnFlg Then
                        blnFlg = Not String.IsNullOrEmpty(Tokuten)
                        If blnFlg Then

                            'マイナスの時
                            blnFlg = CInt(Tokuten) < 0
                            If blnFlg Then
                                Call ShowMessage(Me, メッセージID.E001)
                                isOk = False
                            Else

                                '得点が配点より大きい場合
                                blnFlg = Haiten < CInt(Tokuten)
                                If blnFlg Then
                                    ' With a maximum of 10, an entry of "12" reaches here and
                                    ' shows E026 naming the maximum field.
                                    Call ShowMessage(Me, メッセージID.E026, "配点")
                                    isOk = False
                                End If
                            End If
                        End If
                    End If

                    ' Accepted non-empty entries are normalised into the cell. With a maximum of
                    ' 10, "0" becomes ×, "10" becomes ○, and "07" becomes "7" because CInt drops
                    ' the leading zero.
                    If isOk AndAlso Not String.IsNullOrEmpty(Tokuten) Then
                        blnFlg = CInt(Tokuten) = 0
                        If blnFlg Then
                            FpSpread1.ActiveSheet.Cells(intRow, intCol).Value = "×"
                        Else
                            blnFlg = CInt(Tokuten) = Haiten
                            If blnFlg Then
                                FpSpread1.ActiveSheet.Cells(intRow, intCol).Value = "○"
                            Else
                                '得点入力チェック終了
                                FpSpread1.ActiveSheet.Cells(intRow, intCol).Value = CInt(Tokuten).ToString
                            End If
                        End If

                    End If
                End If
            End If

            Return isOk
        Finally
            ' Finally runs after the return value is fixed, so viewpoint info is refreshed only
            ' for an accepted entry. Here -1 is passed as the row, unlike the second grid, which
            ' passes intRow.
            blnFlg = isOk
            If blnFlg Then
                Call SetKantenInfo(False, -1)
            End If
        End Try

    End Function

#End Region

#Region "得点チェック：小節得点入力欄"
    ''' <summary>
    ''' [処理概要]得点チェック：小節得点入力欄
    ''' </summary>
    Private Function checkTokuten2(intRow As Integer, intCol As Integer) As Boolean

        'カスタムセル [HyokaCell] で入力された場合
        If TypeOf FpSpread2.ActiveSheet.Cells(intRow, intCol).CellType Is ComSpread.CustomHyokaCellType Then
            ' As in the first grid, evaluation cells bypass the numeric checks and always pass.
            SetHyokaColor(intRow, intCol)
            Return True
        Else
            Return checkTokutenNoValue2(intRow, intCol, FpSpread2.ActiveSheet.Cells(intRow, intCol).Text)
        End If

    End Function

    ''' <summary>
    ''' [処理概要]得点チェック：単元別得点入力欄
    ''' </summary>
    Private Function checkTokutenNoValue2(intRow As Integer, intCol As Integer, Tokuten As String) As Boolean
        Dim isOk As Boolean = True
        Dim Haiten As Integer
        Dim blnFlg As Boolean

        Try
            ' The maximum comes from the column here because this grid lays items out by column.
            Haiten = GetHaiten2(intCol)

            '欠の場合、【C列】のチェックを外す
            If Tokuten = "欠" Then
                ' Row and column both go to SetKetsu2. An absence mark skips the checks and the
                ' method returns True.
                SetKetsu2(intRow, intCol, True)
            Else
                ' Unlike the first grid, the absence state is read from the row's own L_COL_Ketsu
                ' cell, so each row carries its own flag.
                If FpSpread2.ActiveSheet.Cells(intRow, L_COL_Ketsu).Text = "1" Then
                    'ヘッダー非表示時、チェックを外したときの状態に戻す
                    SetKetsu2(intRow, intCol, False)
                End If


                If Not (Tokuten = "○" OrElse Tokuten = "×") Then
                    If isOk Then
                        blnFlg = Not String.IsNullOrEmpty(Tokuten)
                        If blnFlg Then
                            ' This applies the same digit-only and Integer-range rule as the first
                            ' grid.
                            blnFlg = Not Regex.IsMatch(Tokuten, "^[0-9]+$") OrElse Not Integer.TryParse(Tokuten, Nothing)
                            If blnFlg Then
                                Call ShowMessage(Me, メッセージID.E001)
                                isOk = False
                            End If
                        End If
                    End If

                    blnFlg = isOk
                    If blnFlg Then
                        blnFlg = Not String.IsNullOrEmpty(Tokuten)
                        If blnFlg Then

                            'マイナスの時
                            blnFlg = CInt(Tokuten) < 0
                            If blnFlg Then
                                Call ShowMessage(Me, メッセージID.E001)
                                isOk = False
                            Else

                                '得点が配点より大きい場合
                                blnFlg = Haiten < CInt(Tokuten)
                                If blnFlg Then
                                    Call ShowMessage(Me, メッセージID.E026, "配点")
                                    isOk = False
                                End If
                            End If
                        End If
                    End If

                    ' Values are normalised as in the first grid. For example, with a column
                    ' maximum of 5, "5" becomes ○, "0" becomes ×, and "3" stays "3".
                    If isOk AndAlso Not String.IsNullOrEmpty(Tokuten) Then

                        blnFlg = CInt(Tokuten) = 0
                        If blnFlg Then
                            FpSpread2.ActiveSheet.Cells(intRow, intCol).Value = "×"
                        Else
                            blnFlg = CInt(Tokuten) = Haiten
                            If blnFlg Then
                                FpSpread2.ActiveSheet.Cells(intRow, intCol).Value = "○"
                            Else
                                '得点入力チェック終了
                                FpSpread2.ActiveSheet.Cells(intRow, intCol).Value = CInt(Tokuten).ToString
                            End If
                        End If

                    End If
                End If

            End If

            Return isOk

        Finally
            blnFlg = isOk
            If blnFlg Then
                ' Only accepted entries refresh the viewpoint info, here passing the edited row.
                Call SetKantenInfo(False, intRow)
            End If
        End Try

    End Function

#End Region

#Region "入力チェック"
    ''' <summary>
    ''' [処理概要]入力チェック
    ''' </summary>
    Private Function checkInputExecute() As Boolean

        ' Only _Disp values 1 and 2 run checks; any other value falls through to True.
        Select Case _Disp
            Case 1  '単元選択
                'チェック処理
                For i As Integer = P_ROW_Title + 1 To FpSpread1.ActiveSheet.RowCount - 1
                    ' Locked cells are skipped, so only editable score cells from the row after
                    ' the title to the last row are checked.
                    If Not FpSpread1.ActiveSheet.Cells(i, P_COL_Tokuten).Locked Then
                        If Not checkTokuten1(i, P_COL_Tokuten) Then
                            ' At the first failure, the bad cell is made active, the grid is
                            ' focused and scanning stops, so the user sees one message and lands
                            ' on its cell.
                            FpSpread1.ActiveSheet.SetActiveCell(i, P_COL_Tokuten)
                            FpSpread1.Focus()
                            Return False
                        End If
                    End If
                Next i

            Case 2  '小節選択
                'チェック処理
                For i As Integer = L_ROW_KantenCd + 1 To FpSpread2.ActiveSheet.RowCount - 1
                    For j As Integer = L_COL_Ketsu + 1 To FpSpread2.ActiveSheet.ColumnCount - 1
                        ' A column counts only when its L_ROW_RenNo header cell is non-empty;
                        ' columns without one are skipped for every row.
                        If Not String.IsNullOrEmpty(FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, j).Text) Then
                            If Not FpSpread2.ActiveSheet.Cells(i, j).Locked Then
                                If Not checkTokuten2(i, j) Then
                                    FpSpread2.ActiveSheet.SetActiveCell(i, j)
                                    FpSpread2.Focus()
                                    Return False
                                End If
                            End If
                        End If
                    Next j
                Next i
        End Select

        Return True
    End Function

#End Region

#Region "初期処理"

    ''' <summary>
    ''' [処理概要]　テスト情報の検索を行い対象の情報を取得
    ''' </summary>
    Protected Overrides Sub ModuleInitialize()

        cmbClass.Visible = False

        ' Score-input mode shows the name from the unit record. Any other mode works on the
        ' per-subject record and shows the subject name.
        If _InputMode = 入力モード.得点入力 Then
            _TC_TANGEN = C_TCN.L_TC_TANGEN.FindData(G_Gaki, G_SubjectCd, _TangenCd)

            lblTangenTitle.Text = "単元"
            lblTangenNm.Text = _TC_TANGEN.TangenNm
        Else
            _TC_SYOSETSU_GAKUTORE = C_TCN.L_TC_SYOSETSU_GAKUTORE.FindData(G_SubjectCd, _TangenCd)

            ' A SubjectCd of -1 marks a record with no saved data. It is filled from G_TeacherId,
            ' G_Nen, G_SubjectCd and _TangenCd, with Gengo, Status and DelFlg at 0, and stored
            ' through SetData before use.
            If _TC_SYOSETSU_GAKUTORE.SubjectCd = -1 Then '初期データ
                _TC_SYOSETSU_GAKUTORE.TeacherId = G_TeacherId
                _TC_SYOSETSU_GAKUTORE.Nen = G_Nen
                _TC_SYOSETSU_GAKUTORE.SubjectCd = G_SubjectCd
                _TC_SYOSETSU_GAKUTORE.TangenCd = _TangenCd
                _TC_SYOSETSU_GAKUTORE.Gengo = 0
                _TC_SYOSETSU_GAKUTORE.Status = 0
                _TC_SYOSETSU_GAKUTORE.DelFlg = 0
                C_TCN.L_TC_SYOSETSU_GAKUTORE.SetData(_TC_SYOSETSU_GAKUTORE)    '初期データのセット(ファイルに保持します。)
            End If

            Dim wSY_SUBJECT As TaldeLix.SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(G_SubjectCd)

            lblTangenTitle.Text = "教科"
            lblTangenNm.Text = wSY_SUBJECT.SubjectNm

            'A/B問題欄の隠蔽
            pnlKanten.Title = "入力するA/B問題"
            Dim flg As Boolean = False
            ' The loop stops at the first item whose GakutoreCd is "02". If none exists, flg stays
            ' False and the B-related controls below are hidden.
            For Each _L_FX_SYOSETSUMON_GAKUTORE_ITEM As FX_SYOSETSUMON_GAKUTORE In _L_FX_SYOSETSUMON_GAKUTORE.FindList(G_Nendo, _TangenCd)
                If _L_FX_SYOSETSUMON_GAKUTORE_ITEM.GakutoreCd = "02" Then   'B得としてタグ
                    flg = True
                    Exit For
                End If
            Next

            If flg = False Then 'B得としてタグ
                lblSlash2.Visible = False
                chkInput2.Visible = False
                lblGoukei2.Visible = False
                lblHaiten2.Visible = False
                pnlKanten.Visible = False
                ' Once the viewpoint-name column is hidden, the remaining columns get fixed widths
                ' instead.
                FpSpread1_Sheet2.Columns(P_COL_KantenNm).Visible = False
                FpSpread1_Sheet2.Columns(P_COL_Daisetsu).Width = 208
                FpSpread1_Sheet2.Columns(P_COL_Cyusetsu).Width = 98
                FpSpread1_Sheet2.Columns(P_COL_Syosetsu).Width = 98
                FpSpread1_Sheet2.Columns(P_COL_Haiten).Width = 98
                FpSpread1_Sheet2.Columns(P_COL_Tokuten).Width = 98
                FpSpread2_Sheet2.Rows(L_ROW_KantenNm).Visible = False
            End If

            '総合
            lblSlash3.Visible = False
            ' The total, A and B summary controls are hidden in this mode regardless of flg.
            chkInput3.Visible = False
            lblGoukei3.Visible = False
            lblHaiten3.Visible = False

            'A問題欄
            v.Visible = False
            chkInput4.Visible = False
            lblGoukei4.Visible = False
            lblHaiten4.Visible = False

            'B問題欄
            lblSlash5.Visible = False
            chkInput5.Visible = False
            lblGoukei5.Visible = False
            lblHaiten5.Visible = False
        End If

        'シートは１枚だけ表示
        If _InputMode = 入力モード.得点入力 Then
            ' Each grid starts with two sheets. Score-input mode keeps sheet 0 by removing index
            ' 1. Other modes remove index 0, so the former second sheet becomes the only one.
            FpSpread1.Sheets.RemoveAt(1)
            FpSpread2.Sheets.RemoveAt(1)
        Else
            FpSpread1.Sheets.RemoveAt(0)
            FpSpread2.Sheets.RemoveAt(0)
        End If

        '成績順/学生番号順/クラス順最初は成績順をセット
        rdbDisp1.Checked = True
        ' _Disp is read only after the radio button is set, because checkInputExecute branches on
        ' its value.
        _Disp = GetDisp()

        '自動判定の設定
        lstJido.SetListJido(C_CL.L_JD_BASE)

        ' The first judgement whose TenFlg is not 1 is preselected. If every entry has TenFlg 1,
        ' the list keeps whatever selection SetListJido left.
        If C_CL.L_JD_BASE.LIST.Count > 0 Then
            For Each wJD_BASE As ComClass.JD_BASE In C_CL.L_JD_BASE.LIST
                If wJD_BASE.TenFlg <> 1 Then
                    lstJido.SelectedValue = wJD_BASE.JidoId
                    Exit For
                End If
            Next

            ' _JidoId and _SelectJidoId start out equal. With an empty list, both keep their
            ' previous values.
            _JidoId = lstJido.SelectedValue
            _SelectJidoId = _JidoId
        End If

        ' ControlDisp runs last so it sees the sheet, _Disp and judgement set above.
        ControlDisp()

    End Sub


#End Region

#Region "内部処理"
    ''' <summary>
    ''' [機  能]  新規登録無しなので、オーバーライド
    ''' </summary>
    ''' <param name="Reason"></param>
    ''' <param name="params"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub ProcSearch(Reason As 画面表示理由, ParamArray params() As Object)
        ' _LoadFlag is True only for the span of ProcSearchEx. Reason and params are not used.
        _LoadFlag = True
        Call ProcSearchEx(True, True, True)
        _LoadFlag = False

    End Sub

#End Region

End Class
