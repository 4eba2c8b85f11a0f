' Partial form code that opens an image preview for whichever input control is being edited,
' clears the editable cells of the evaluation and rating spreadsheets, and gathers all screen
' values before saving. RealPreview does nothing unless _Preview is set. When it runs, it loads
' shared data through the Set* routines, positions the preview window, and maps the control's name
' to a figure name, title and font flag before showing and refreshing the preview. HyokaClear and
' HyoteiClear both drop undo/redo history first, blank only unlocked cells, and hand focus back to
' their spread. SetSaveData calls the Set* routines in one fixed sequence.
Imports ComLib
Imports ComDB
Imports ComLib.Seigyo
Imports ComLib.ExcelUty
Imports ComLib.Winapi
Imports ComLib.ComFunc
Imports PRJ_Ayumi.ClsPrint
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports GrapeCity.Win.Editors
Imports GrapeCity.Win.Input


Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' プレビュー制御
    ''' </summary>
    Private Sub RealPreview(ByVal ctlObj As System.Windows.Forms.Control, ByVal FocusFlg As Boolean)
        '-------------------------------
        'プレビュー中？
        '-------------------------------
        If _Preview = True Then
            ' These run on every preview request, before any branch fills in its own preview
            ' properties.
            SetTC_FNC()
            SetAutoFontControl()
            _ImagePreview.Owner = Me
            _ImagePreview.児童 = C_CL.L_JD_BASE.FindData(_JidoId)
            _ImagePreview.学期 = ComShare.GL.clsGlobal.G_Gaki
            ' If the preview has not been moved, it is anchored to the form's lower-right corner.
            ' For a form at (100,50) sized 1200x900, X = 100+1200−856 = 444 and Y = 50+900−298−120
            ' = 532. Otherwise the preview keeps its current position.
            If _ImagePreview.PreviewMove = False Then
                _ImagePreview.LocationX = Me.Location.X + Me.Width - 856
                _ImagePreview.LocationY = Me.Location.Y + Me.Height - 298 - 120
            Else
                _ImagePreview.LocationX = _ImagePreview.Location.X
                _ImagePreview.LocationY = _ImagePreview.Location.Y
            End If
            ' The dispatch compares control names. A control not listed here sets none of the
            ' properties, but the preview below is still shown and refreshed using the values left
            ' by the previous call.
            Select Case ctlObj.Name
                '-------------------------------
                '活動の記録
                '-------------------------------
                Case cmbGkatsu1.Name, cmbGkatsu2.Name, cmbGkatsu3.Name, cmbJkatsu1.Name, cmbJkatsu2.Name, cmbJkatsu3.Name,
                     cmbCkatsu1.Name, cmbCkatsu2.Name, cmbCkatsu3.Name, cmbGyoji1.Name, cmbGyoji2.Name, cmbGyoji3.Name,
                     txtGkatsuM1.Name, txtGkatsuM2.Name, txtGkatsuM3.Name, txtJkatsuM1.Name, txtJkatsuM2.Name, txtJkatsuM3.Name,
                     txtCkatsuM1.Name, txtCkatsuM2.Name, txtCkatsuM3.Name, txtGyojiM1.Name, txtGyojiM2.Name, txtGyojiM3.Name
                    ' All 24 activity-record controls share one figure. FontControl is not
                    ' assigned in this branch, so it keeps whatever value the preview already
                    ' holds.
                    SetJD_INFO()
                    _ImagePreview.図形名 = "特別活動の記録"
                    _ImagePreview.FormName = lblTok1.Text

                    ' 連番 alternates between a category's three combos and its three memo boxes,
                    ' counting 1 to 8. Case Else can only be reached by txtGyojiM1–3 because the
                    ' outer Case limits the names, so those get 8.
                    Select Case ctlObj.Name
                        Case cmbGkatsu1.Name, cmbGkatsu2.Name, cmbGkatsu3.Name
                            _ImagePreview.連番 = 1
                        Case txtGkatsuM1.Name, txtGkatsuM2.Name, txtGkatsuM3.Name
                            _ImagePreview.連番 = 2
                        Case cmbJkatsu1.Name, cmbJkatsu2.Name, cmbJkatsu3.Name
                            _ImagePreview.連番 = 3
                        Case txtJkatsuM1.Name, txtJkatsuM2.Name, txtJkatsuM3.Name
                            _ImagePreview.連番 = 4
                        Case cmbCkatsu1.Name, cmbCkatsu2.Name, cmbCkatsu3.Name
                            _ImagePreview.連番 = 5
                        Case txtCkatsuM1.Name, txtCkatsuM2.Name, txtCkatsuM3.Name
                            _ImagePreview.連番 = 6
                        Case cmbGyoji1.Name, cmbGyoji2.Name, cmbGyoji3.Name
                            _ImagePreview.連番 = 7
                        Case Else
                            _ImagePreview.連番 = 8
                    End Select
                ' This branch does not reset 連番, so the value from the last activity-record
                ' preview stays in place.
                Case txtTSyoken1.Name, txtTSyoken2.Name, txtTSyoken3.Name
                    SetJD_INFO()
                    _ImagePreview.図形名 = "活動のようす"
                    _ImagePreview.FontControl = chkFontControlTok.Checked
                    _ImagePreview.FormName = lblTok2.Text

                    '-------------------------------
                    '出欠備考
                    '-------------------------------
                Case txtBiko1.Name, txtBiko2.Name, txtBiko3.Name
                    SetJD_INFO()
                    _ImagePreview.図形名 = "出欠備考"
                    _ImagePreview.FontControl = chkFontControlSyu.Checked
                    _ImagePreview.FormName = "出欠の備考"
                    '-------------------------------
                    '総合的な学習の時間
                    '-------------------------------
                Case txtSougou1.Name, txtSougou2.Name, txtSougou3.Name,
                     txtSKanten1.Name, txtSKanten2.Name, txtSKanten3.Name,
                     txtSHyouka1.Name, txtSHyouka2.Name, txtSHyouka3.Name
                    ' From here on, branches load data through SetJD_AYUMI_JIDO rather than
                    ' SetJD_INFO.
                    SetJD_AYUMI_JIDO()
                    _ImagePreview.図形名 = "総合的な学習の時間"
                    _ImagePreview.FontControl = chkFontControlSou.Checked
                    _ImagePreview.FormName = lblTitleSou.Text
                    '-------------------------------
                    '外国語の記録
                    '-------------------------------
                Case txtLanguage1.Name, txtLanguage2.Name, txtLanguage3.Name,
                     txtLkanten1.Name, txtLkanten2.Name, txtLkanten3.Name,
                     txtLHyouka1.Name, txtLHyouka2.Name, txtLHyouka3.Name
                    SetJD_AYUMI_JIDO()
                    _ImagePreview.図形名 = "外国語活動の記録"
                    _ImagePreview.FontControl = chkFontControlGai.Checked
                    _ImagePreview.FormName = lblTitleGai.Text
                    '-------------------------------
                    '外国語所見
                    '-------------------------------
                Case txtLSyoken1.Name, txtLSyoken2.Name, txtLSyoken3.Name
                    ' The language findings share their font checkbox and title label with the
                    ' language record above. Only the figure name tells the two apart.
                    SetJD_AYUMI_JIDO()
                    _ImagePreview.図形名 = "外国語活動の所見"
                    _ImagePreview.FontControl = chkFontControlGai.Checked
                    _ImagePreview.FormName = lblTitleGai.Text
                    '-------------------------------
                    '総合所見
                    '-------------------------------
                Case txtSyoken1.Name, txtSyoken2.Name, txtSyoken3.Name
                    SetJD_AYUMI_JIDO()
                    _ImagePreview.図形名 = "総合所見"
                    _ImagePreview.FontControl = chkFontControlSkn.Checked
                    _ImagePreview.FormName = lblTitleSkn.Text
                    '-------------------------------
                    '道徳
                    '-------------------------------
                Case txtDotoku1.Name, txtDotoku2.Name, txtDotoku3.Name
                    SetJD_AYUMI_JIDO()
                    _ImagePreview.図形名 = "道徳"
                    _ImagePreview.FontControl = chkFontControlDtk.Checked
                    _ImagePreview.FormName = lblTitleDtk.Text
                    '-------------------------------
                    '特別活動の学習のようす
                    '-------------------------------
                Case FpSpreadKou.Name
                    SetJD_AYUMI_TOKUGAKU()
                    _ImagePreview.図形名 = "学習のようす所見評価"
                    ' The subject comes from the Tag of the subject-name cell in the active row,
                    ' converted with ToString and CInt. That cell must carry a numeric Tag, or an
                    ' exception is raised before the preview is shown.
                    _ImagePreview.対象教科 = CInt(FpSpreadKou.ActiveSheet.Cells(FpSpreadKou_Sheet1.ActiveRowIndex, COL_KOU_SubjectNm).Tag.ToString)
                    ' This branch passes two font flags as an array instead of the single
                    ' FontControl. Their order matches the two checkboxes as listed.
                    _ImagePreview.FontControls = {chkFontControlTkh.Checked, chkFontControlTks.Checked}
                    _ImagePreview.FormName = lblTitleTks.Text
                    '-------------------------------
                    '交流級所見
                    '-------------------------------
                Case txtKoryuSyoken.Name
                    SetJD_AYUMI_JIDO()
                    _ImagePreview.図形名 = "交流級所見"
                    _ImagePreview.FontControl = chkFontControlKou.Checked
                    _ImagePreview.FormName = lblTitleKou.Text
                    '-------------------------------
                    '学習所見
                    '-------------------------------
                Case txtGSyoken.Name
                    SetJD_AYUMI_JIDO()
                    _ImagePreview.図形名 = "学習所見"
                    _ImagePreview.FontControl = chkFontControlGks.Checked
                    _ImagePreview.FormName = lblTitleGks.Text
                    '-------------------------------
                    '予備
                    '-------------------------------
                Case txtYobi1.Name, txtYobi2.Name, txtYobi3.Name,
                     txtYobi4.Name, txtYobi5.Name, txtYobi6.Name,
                     txtYobi7.Name, txtYobi8.Name, txtYobi9.Name,
                     txtYobi10.Name, txtYobi11.Name, txtYobi12.Name,
                     txtYobi13.Name, txtYobi14.Name, txtYobi15.Name,
                     txtYobi16.Name, txtYobi17.Name, txtYobi18.Name,
                     txtYobi19.Name, txtYobi20.Name
                    SetJD_AYUMI_JIDO()
                    _ImagePreview.図形名 = "予備項目"
                    ' Substring(7) skips the seven characters of "txtYobi". For example, txtYobi12
                    ' gives "12", so 連番 becomes 12 and FormName becomes "予備項目12".
                    _ImagePreview.連番 = CInt(ctlObj.Name.Substring(7))
                    _ImagePreview.FontControl = chkFontControlYob.Checked
                    _ImagePreview.FormName = "予備項目" & ctlObj.Name.Substring(7)
            End Select
            _ImagePreview.Show()
            _ImagePreview.RefreshView()
            ' FocusFlg lets the caller return focus to the edited control after the preview has
            ' been shown and refreshed.
            If FocusFlg = True Then
                ctlObj.Focus()
            End If
        End If

    End Sub


    ''' <summary>
    ''' テンキーの取得
    ''' </summary>
    Protected Overrides Function GetTenkey() As System.Windows.Forms.Form
        ' テンキーはテキストで行う
        Return (_ComTenkey)

    End Function


    ''' <summary>
    ''' 評価Clearの処理
    ''' </summary>
    Public Sub HyokaClear()
        ' Undo/redo history is discarded before any cell is changed.
        Me.AllClearUndoRedo()
        '評価クリアの処理
        If Not _TenFlg Then
            ' Evaluation cells sit on every second row after the title. With the title at row 0,
            ' rows 1, 3, 5 and so on are visited. Nothing is cleared while _TenFlg is set.
            For i As Integer = ROW_GAK_TITLE + 1 To FpSpreadGak.ActiveSheet.RowCount - 1 Step 2
                ' Locked cells keep their value. Only cells the user may edit are blanked.
                If FpSpreadGak.ActiveSheet.Cells(i, COL_GAK_Hyoka).Locked = False Then
                    FpSpreadGak.ActiveSheet.Cells(i, COL_GAK_Hyoka).Value = String.Empty
                    ' SetHyoka is called for each blanked row, so whatever it derives from the
                    ' evaluation follows the empty value.
                    SetHyoka(i)
                End If
            Next i
        End If

        ' The form takes focus first. Then the spread is scrolled back to its top-left cell and
        ' focused.
        Me.Focus()
        FpSpreadGak.CustomSetLeftTopCell(True)
        FpSpreadGak.Focus()

    End Sub
    ''' <summary>
    ''' 評定Clearの処理
    ''' </summary>
    Public Sub HyoteiClear()
        Me.AllClearUndoRedo()
        If Not _TenFlg Then
            ' Ratings lie across the single row ROW_HYO_Hyotei, so this loop walks the columns to
            ' the right of the title column. Unlike HyokaClear, it does no per-cell follow-up
            ' after blanking.
            For i As Integer = COL_HYO_TITLE + 1 To FpSpreadHyo.ActiveSheet.ColumnCount - 1
                If FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_Hyotei, i).Locked = False Then
                    FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_Hyotei, i).Value = String.Empty
                End If
            Next i
        End If
        Me.Focus()

        FpSpreadHyo.CustomSetLeftTopCell(True)
        FpSpreadHyo.Focus()

    End Sub

    ''' <summary>
    ''' Every data set is collected from the screen in a fixed order before saving: the teacher and
    ''' font settings first, then class information, then the child-level base, info, evaluation,
    ''' rating, life, special-study and child records, and finally the print defaults.
    ''' </summary>
    Private Sub SetSaveData()

        SetTC_FNC()
        SetYobFontControl()
        SetTC_AYUMI_HYOTEI()
        SetTC_AYUMI_YOBI()
        SetCL_INFO()
        SetJD_BASE()
        SetJD_INFO()
        SetJD_AYUMI_HYOKA()
        SetJD_AYUMI_HYOTEI()
        SetJD_AYUMI_SEIKATSU()
        SetJD_AYUMI_TOKUGAKU()
        SetJD_AYUMI_JIDO()
        SetTC_PRINT_DEFAULT()

    End Sub

    End Class
