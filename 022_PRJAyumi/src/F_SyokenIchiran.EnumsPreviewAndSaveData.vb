' Defines the grid layouts and launch modes for this findings-list form, shows a preview window
' for the selected pupil, and writes every grid row back into per-pupil records. RealPreview calls
' SetJD_INFO before it sets the preview's pupil, so the records already hold the grid's current
' text when the preview redraws. SetJD_INFO picks one source column from _ExecMode, _DISP1 and
' G_Gaki, then stores that column of each pupil row into the record type the mode selects.
' SetTC_FNC saves the font-control checkbox state per teacher and year. All of them read shared
' form state: _ExecMode, _YOBINO, _KYOUKACD, _KEISIKI, G_Gaki and G_Nen.
Imports System.Drawing.Printing
Imports ComControl.ComControl
Imports ComSpread
Imports ComSpread.ComSpread
Imports ComShare.clsUtil
Imports ComShare.GL.clsGlobal
Imports ComSpread.clsComSpread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports PRJ_TsutiSakusei
Imports PRJ_TsutiSakusei.mdlGlobals


Partial Public Class F_SyokenIchiran
	Inherits ComControl.ComHimaFormC

#Region "定数･列挙"

    ''' <summary>
    ''' Row 0 holds the column captions and pupils start at row 1, which is why SetJD_INFO's loop
    ''' starts at 1.
    ''' </summary>
    Private Enum SpreadRow As Integer         '行列定義
        COL_HEADER = 0
        JIDO_NM_START = 1
    End Enum

    ''' <summary>
    ''' Layout for the plain findings grid: the three term columns sit at 2 to 4 and HYOUKA at 5.
    ''' SetJD_INFO's default branch uses exactly these indexes, so moving a column here means
    ''' changing those literals too.
    ''' </summary>
    Private Enum SpreadCol As Integer         '各学期所見
        MEIBO_NO = 0
        JIDO_NM = 1
        HYOUKA1 = 2
        HYOUKA2 = 3
        HYOUKA3 = 4
        HYOUKA = 5
    End Enum
    ''' <summary>
    ''' Same as SpreadCol but with HYOUKAKOMOKU inserted at 2, shifting the term columns to 3 to 6.
    ''' The special-support column numbers in SetJD_INFO match this layout, and the
    ''' household-information mode reads columns 2 and 3 through these names.
    ''' </summary>
    Private Enum SpreadCol2 As Integer         '学習予備所見
        MEIBO_NO = 0
        JIDO_NM = 1
        HYOUKAKOMOKU = 2
        HYOUKA1 = 3
        HYOUKA2 = 4
        HYOUKA3 = 5
        HYOUKA = 6
    End Enum
    ''' <summary>
    ''' Columns from KANTEN_START onward are laid out one per viewpoint after the two fixed columns.
    ''' </summary>
    Private Enum SpreadCol3 As Integer         '学習予備所見
        MEIBO_NO = 0
        JIDO_NM = 1
        KANTEN_START = 2
    End Enum
    Private Enum SpreadCount As Integer       'スプレッド制御
        FROZEN_COL = 2
        PRINT_FROZEN_COL = 0
        FROZEN_ROW = 1
    End Enum

    ''' <summary>
    ''' The term widths divide one total: 3 × 228 = 684 and 2 × 342 = 684, about 685. Three, two or
    ''' one term columns therefore fill roughly the same width.
    ''' </summary>
    Private Enum SpreadSize As Integer        '列長
        WIDTH_MEIBO_NO = 25
        WIDTH_JIDO_NM = 135
        WIDTH_GAKI3 = 228
        WIDTH_GAKI2 = 342
        WIDTH_GAKI1 = 685
        WIDTH_KANTEN = 60
        HEIGHT_COL_HEADER = 20
        HEIGHT_DATA = 60
    End Enum
    ''' <summary>
    ''' The same rule holds here exactly: 3 × 150 = 2 × 225 = 450. The extra 235 is for the item
    ''' column that this layout adds.
    ''' </summary>
    Private Enum SpreadSize2 As Integer        '列長
        WIDTH_MEIBO_NO = 25
        WIDTH_JIDO_NM = 135
        WIDTH_KOMOKU = 235
        WIDTH_GAKI3 = 150
        WIDTH_GAKI2 = 225
        WIDTH_GAKI1 = 450
        HEIGHT_COL_HEADER = 20
        HEIGHT_DATA = 60
    End Enum
#End Region
#Region "宣言"

    ''' <summary>
    ''' The launch mode decides which record field SetJD_INFO writes and which preview settings
    ''' RealPreview applies. The four record-book and household modes have no branch in RealPreview,
    ''' so the preview is shown without setting a pupil.
    ''' </summary>
    Public Enum 起動モード
        外国語活動
        学習所見
        総合所見
        交流級所見
        予備項目
        特別支援
        指導要録
        道徳
        指導要録特別支援
        指導要録道徳
        家庭情報
    End Enum

#End Region

#Region "プレビュー制御"
    ''' <summary>
    ''' Does nothing unless _Preview is set. Pupil-specific settings are applied only when ctlObj is
    ''' FpSpread1. For any other control, the preview is shown and refreshed with whatever it
    ''' already held. FocusFlg sends focus back to ctlObj after the preview is shown.
    ''' </summary>
    Private Sub RealPreview(ByVal ctlObj As System.Windows.Forms.Control, ByVal FocusFlg As Boolean)

        If _Preview Then
            _ImagePreview.Owner = Me
            _ImagePreview.学期 = G_Gaki
            ' If the user has not moved the preview, it is anchored near the form's bottom right.
            ' For a form at (100,50) of size 1200×800: X = 100 + 1200 − 856 = 444 and Y = 50 + 800
            ' − 298 − 120 = 432.
            If Not _ImagePreview.PreviewMove Then
                _ImagePreview.LocationX = Me.Location.X + Me.Width - 856
                _ImagePreview.LocationY = Me.Location.Y + Me.Height - 298 - 120
            Else
                ' Once the user has moved the preview, its current position is kept.
                _ImagePreview.LocationX = _ImagePreview.Location.X
                _ImagePreview.LocationY = _ImagePreview.Location.Y
            End If

            Dim row As Integer
            Dim col As Integer
            Dim pname As String
            Dim row2 As Integer
            Dim col2 As Integer
            Dim pname2 As String
            Dim row3 As Integer
            Dim col3 As Integer
            Dim pname3 As String
            Dim row4 As Integer
            Dim col4 As Integer
            Dim pname4 As String
            Dim row5 As Integer
            Dim col5 As Integer
            Dim pname5 As String
            Dim row6 As Integer
            Dim col6 As Integer
            Dim pname6 As String
            ' Each mode first saves the grid through SetJD_INFO. It then takes the pupil id from
            ' the Tag of the name cell in the active row and looks the pupil up. That Tag must be
            ' set, or ToString throws.
            If ctlObj.Name = FpSpread1.Name Then
                Select Case _ExecMode
                    Case 起動モード.外国語活動
                        Call SetJD_INFO()
                        row = FpSpread1_Sheet1.ActiveRowIndex
                        col = FpSpread1_Sheet1.ActiveColumnIndex
                        pname = FpSpread1_Sheet1.Cells(row, SpreadCol.JIDO_NM).Tag.ToString
                        _ImagePreview.児童 = C_CL.L_JD_BASE.FindData(pname)
                        _ImagePreview.図形名 = "外国語活動の所見"
                        _ImagePreview.FontControl = chkFontControl.Checked
                        _ImagePreview.FormName = "外国語活動の記録"
                    Case 起動モード.総合所見
                        Call SetJD_INFO()
                        row2 = FpSpread1_Sheet1.ActiveRowIndex
                        col2 = FpSpread1_Sheet1.ActiveColumnIndex
                        pname2 = FpSpread1_Sheet1.Cells(row2, SpreadCol.JIDO_NM).Tag.ToString
                        _ImagePreview.児童 = C_CL.L_JD_BASE.FindData(pname2)
                        _ImagePreview.図形名 = "総合所見"
                        _ImagePreview.FontControl = chkFontControl.Checked
                        _ImagePreview.FormName = "総合所見"
                    Case 起動モード.予備項目
                        Call SetJD_INFO()
                        row3 = FpSpread1_Sheet1.ActiveRowIndex
                        col3 = FpSpread1_Sheet1.ActiveColumnIndex
                        pname3 = FpSpread1_Sheet1.Cells(row3, SpreadCol.JIDO_NM).Tag.ToString
                        _ImagePreview.児童 = C_CL.L_JD_BASE.FindData(pname3)
                        _ImagePreview.図形名 = "予備項目"
                        ' The spare-item number goes to the preview as its serial and also into
                        ' the form name. For example, _YOBINO = 12 gives "予備項目12".
                        _ImagePreview.連番 = _YOBINO
                        _ImagePreview.FontControl = chkFontControl.Checked
                        _ImagePreview.FormName = "予備項目" & _YOBINO.ToString
                    Case 起動モード.学習所見
                        Call SetJD_INFO()
                        row4 = FpSpread1_Sheet1.ActiveRowIndex
                        col4 = FpSpread1_Sheet1.ActiveColumnIndex
                        pname4 = FpSpread1_Sheet1.Cells(row4, SpreadCol.JIDO_NM).Tag.ToString
                        _ImagePreview.児童 = C_CL.L_JD_BASE.FindData(pname4)
                        _ImagePreview.図形名 = "学習所見"
                        _ImagePreview.FontControl = chkFontControl.Checked
                        _ImagePreview.FormName = "学習所見"
                    Case 起動モード.道徳
                        Call SetJD_INFO()
                        row5 = FpSpread1_Sheet1.ActiveRowIndex
                        col5 = FpSpread1_Sheet1.ActiveColumnIndex
                        pname5 = FpSpread1_Sheet1.Cells(row5, SpreadCol.JIDO_NM).Tag.ToString
                        _ImagePreview.児童 = C_CL.L_JD_BASE.FindData(pname5)
                        _ImagePreview.図形名 = "道徳"
                        _ImagePreview.FontControl = chkFontControl.Checked
                        _ImagePreview.FormName = "学習状況及び道徳性に係る成長の様子"
                    Case 起動モード.交流級所見
                        Call SetJD_INFO()
                        row6 = FpSpread1_Sheet1.ActiveRowIndex
                        col6 = FpSpread1_Sheet1.ActiveColumnIndex
                        pname6 = FpSpread1_Sheet1.Cells(row6, SpreadCol.JIDO_NM).Tag.ToString
                        _ImagePreview.児童 = C_CL.L_JD_BASE.FindData(pname6)
                        _ImagePreview.図形名 = "交流級所見"
                        _ImagePreview.FontControl = chkFontControl.Checked
                        _ImagePreview.FormName = "交流学級担任からの所見"
                    Case 起動モード.特別支援


                        Call SetJD_INFO()
                        Dim row7 As Integer = FpSpread1_Sheet1.ActiveRowIndex
                        Dim col7 As Integer = FpSpread1_Sheet1.ActiveColumnIndex
                        Dim pname7 As String = FpSpread1_Sheet1.Cells(row7, SpreadCol.JIDO_NM).Tag.ToString
                        _ImagePreview.児童 = C_CL.L_JD_BASE.FindData(pname7)
                        _ImagePreview.図形名 = "学習のようす所見評価"

                        ' The subject code picks the subject previewed. The two font flags are
                        ' passed as {chkFontControl2, chkFontControl}, the same pair SetTC_FNC
                        ' stores as TkhFontControl and TksFontControl.
                        _ImagePreview.対象教科 = _KYOUKACD

                        _ImagePreview.FontControls = New Boolean() {chkFontControl2.Checked, chkFontControl.Checked}
                        _ImagePreview.FormName = "教科別所見"

                End Select
            End If

            ' RefreshView runs after Show so the properties set above are drawn.
            _ImagePreview.Show()
            _ImagePreview.RefreshView()
            If FocusFlg Then
                ctlObj.Focus()
            End If
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Returns 1 when the given page's report setting for year G_Nen is 通信票, otherwise the current
    ''' term G_Gaki. For example, with G_Gaki = 3 and GAKUSYU set to 通信票, the 学習指導 page gets 1.
    ''' Pages not listed always get G_Gaki.
    ''' </summary>
    Private Function GetSyoshikiGaki(ByVal Page As mdlDefine.EnumPage) As Integer


        Dim Gaki As Integer = G_Gaki
        Select Case Page
            Case mdlDefine.EnumPage.ヘッダー
                If G_Page(G_Nen).HYOSHI.Report = mdlDefine.EnumReport.通信票 Then '通信票モードによる個別設定
                    Return 1 '表紙は常に1学期
                End If
            Case mdlDefine.EnumPage.学習指導
                If G_Page(G_Nen).GAKUSYU.Report = mdlDefine.EnumReport.通信票 Then '通信票モードによる個別設定
                    Return 1
                End If
            Case mdlDefine.EnumPage.行動活動
                If G_Page(G_Nen).SEIKATSU.Report = mdlDefine.EnumReport.通信票 Then '通信票モードによる個別設定
                    Return 1
                End If
            Case mdlDefine.EnumPage.終了式所見
                If G_Page(G_Nen).SYURYOSYO.Report = mdlDefine.EnumReport.通信票 Then '通信票モードによる個別設定
                    Return 1
                End If
        End Select
        Return Gaki
    End Function
    '各画面の所見あゆみ情報と児童あゆみ情報を1つの所見情報に作成
    Private Function PasteJidoInfo(ByVal AyumiValue As String, ByVal JidoValue1 As String, ByVal JidoValue2 As String, ByVal JidoValue3 As String) As String

        ' Appends each non-empty pupil value. A CRLF goes in only when text has already built up,
        ' so there are no leading or doubled breaks. For example, ("", "A", "", "B") gives "A"
        ' CRLF "B". If all three pupil values are empty, AyumiValue is returned unchanged.
        Dim strTemp As String = AyumiValue

        If Not String.IsNullOrEmpty(JidoValue1) Then
            If Not String.IsNullOrEmpty(strTemp) Then
                strTemp = strTemp & vbCrLf
            End If

            strTemp = strTemp & JidoValue1
        End If

        If Not String.IsNullOrEmpty(JidoValue2) Then

            If Not String.IsNullOrEmpty(strTemp) Then
                strTemp = strTemp & vbCrLf
            End If

            strTemp = strTemp & JidoValue2
        End If

        If Not String.IsNullOrEmpty(JidoValue3) Then

            If Not String.IsNullOrEmpty(strTemp) Then
                strTemp = strTemp & vbCrLf
            End If

            strTemp = strTemp & JidoValue3

        End If

        Return strTemp

    End Function


    ''' <summary>
    ''' Fetches the teacher's record for G_TeacherId and G_Nen and sets its two key fields. It
    ''' copies the checkbox state into the field for the current mode, then stores the record. Modes
    ''' with no case below still store the record, with only the keys assigned.
    ''' </summary>
    Private Sub SetTC_FNC()
        '文字制御設定
        Dim TC_FNC As ComTeacher.TC_FNC = ComDB.DBGlobal.G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)
        TC_FNC.TeacherId = G_TeacherId
        TC_FNC.Nen = G_Nen

        Select Case _ExecMode
            Case 起動モード.外国語活動
                TC_FNC.GaiFontControl = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)

            Case 起動モード.総合所見

                TC_FNC.SknFontControl = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)
            Case 起動モード.交流級所見

                TC_FNC.KouFontControl = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)
            Case 起動モード.予備項目
                ' Spare items 11 to 20 each have their own field. Any other _YOBINO leaves every
                ' font field as it was.
                Select Case _YOBINO
                    Case 11
                        TC_FNC.YobFontControl11 = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)
                    Case 12
                        TC_FNC.YobFontControl12 = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)
                    Case 13
                        TC_FNC.YobFontControl13 = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)
                    Case 14
                        TC_FNC.YobFontControl14 = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)
                    Case 15
                        TC_FNC.YobFontControl15 = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)
                    Case 16
                        TC_FNC.YobFontControl16 = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)
                    Case 17
                        TC_FNC.YobFontControl17 = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)
                    Case 18
                        TC_FNC.YobFontControl18 = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)
                    Case 19
                        TC_FNC.YobFontControl19 = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)
                    Case 20
                        TC_FNC.YobFontControl20 = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)
                End Select

            Case 起動モード.学習所見
                TC_FNC.GksFontControl = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)

            ' Special support keeps two flags: chkFontControl for one field and chkFontControl2
            ' for the other.
            Case 起動モード.特別支援
                TC_FNC.TksFontControl = ComShare.clsUtil.GetCheckBoxValue(chkFontControl.Checked)
                TC_FNC.TkhFontControl = ComShare.clsUtil.GetCheckBoxValue(chkFontControl2.Checked)

        End Select
        ComDB.DBGlobal.G_TC.L_TC_FNC.SetData(TC_FNC)
    End Sub


    ''' <summary>
    ''' Writes one grid column back for every pupil row. The column comes from the mode, _DISP1 and
    ''' the term, and the record type and field come from _ExecMode. RealPreview relies on this
    ''' running before it reads pupil data.
    ''' </summary>
    Private Sub SetJD_INFO()

        Dim Col As Integer
        ' These numbers follow SpreadCol2: 6 when _DISP1 is set, otherwise 3, 4 or 5 for terms 1
        ' to 3. For a term outside 1 to 3, Col keeps its default 0, the roll-number column.
        If _ExecMode = 起動モード.特別支援 Then
            If _DISP1 Then
                Col = 6
            Else
                Select Case G_Gaki
                    Case 1
                        Col = 3
                    Case 2
                        Col = 4
                    Case 3
                        Col = 5
                End Select
            End If
        ElseIf _ExecMode = 起動モード.外国語活動 Then
            ' Foreign-language activity takes its columns from the _Col_EHyoka fields rather than
            ' fixed numbers.
            If _DISP1 Then
                Col = _Col_EHyoka
            Else
                Select Case G_Gaki
                    Case 1
                        Col = _Col_EHyoka1
                    Case 2
                        Col = _Col_EHyoka2
                    Case 3
                        Col = _Col_EHyoka3
                End Select
            End If
        Else
            ' All other modes follow SpreadCol: 5 when _DISP1 is set, otherwise term + 1. For
            ' example, G_Gaki = 2 gives column 3, HYOUKA2.
            If _DISP1 Then
                Col = 5
            Else
                Select Case G_Gaki
                    Case 1
                        Col = 2
                    Case 2
                        Col = 3
                    Case 3
                        Col = 4
                End Select
            End If

        End If

        Dim JD_INFO As ComClass.JD_INFO
        Dim JD_AYUMI_TOKUGAKU As ComClass.JD_AYUMI_TOKUGAKU
        Dim JD_SIDO_TOKUGAKU As ComClass.JD_SIDO_TOKUGAKU
        Dim JD_BASE As ComClass.JD_BASE
        Dim JD_AYUMI_JIDO As ComClass.JD_AYUMI_JIDO
        Dim strValue As String
        Dim strDotokuValue As String
        Dim strJidoId As String
        ' Row 0 is the caption row and is skipped. Each row's name-cell Tag supplies the pupil id
        ' used as the record key.
        For i As Integer = 1 To FpSpread1_Sheet1.RowCount - 1

            If _ExecMode = 起動モード.特別支援 Then   '保存処理
                strJidoId = FpSpread1_Sheet1.Cells(i, SpreadCol.JIDO_NM).Tag.ToString
                JD_AYUMI_TOKUGAKU = C_CL.L_JD_AYUMI_TOKUGAKU.FindData(strJidoId, G_Gaki, _KYOUKACD)
                ' The item text in column 2 is copied only when the individual-item option is on
                ' for this year. Otherwise the stored Komoku is left alone.
                If G_Page(G_Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.KobetsuOption Then
                    JD_AYUMI_TOKUGAKU.Komoku = FpSpread1_Sheet1.Cells(i, SpreadCol2.HYOUKAKOMOKU).Value
                End If
                JD_AYUMI_TOKUGAKU.JidoId = strJidoId
                JD_AYUMI_TOKUGAKU.Gaki = G_Gaki
                JD_AYUMI_TOKUGAKU.SubjectCd = _KYOUKACD
                strValue = FpSpread1_Sheet1.Cells(i, Col).Value
                JD_AYUMI_TOKUGAKU.Hyoka = strValue
                C_CL.L_JD_AYUMI_TOKUGAKU.SetData(JD_AYUMI_TOKUGAKU)
            ElseIf _ExecMode = 起動モード.指導要録 Then  '保存処理
                strJidoId = FpSpread1_Sheet1.Cells(i, SpreadCol.JIDO_NM).Tag.ToString
                JD_INFO = C_CL.L_JD_INFO.FindData(G_Gaki, strJidoId)
                JD_INFO.JidoId = strJidoId
                JD_INFO.Gaki = G_Gaki
                strValue = FpSpread1_Sheet1.Cells(i, Col).Value
                JD_INFO.Syoken = strValue
                C_CL.L_JD_INFO.SetData(JD_INFO)
            ElseIf _ExecMode = 起動モード.指導要録道徳 Then  '保存処理
                strJidoId = FpSpread1_Sheet1.Cells(i, SpreadCol.JIDO_NM).Tag.ToString
                JD_INFO = C_CL.L_JD_INFO.FindData(G_Gaki, strJidoId)
                JD_INFO.JidoId = strJidoId
                JD_INFO.Gaki = G_Gaki
                strDotokuValue = FpSpread1_Sheet1.Cells(i, Col).Value
                JD_INFO.DotokuSyoken = strDotokuValue
                C_CL.L_JD_INFO.SetData(JD_INFO)

            ElseIf _ExecMode = 起動モード.指導要録特別支援 Then  '保存処理
                ' This record is keyed by pupil only. When _KEISIKI is 0, one Hyoka field is
                ' written. Otherwise _KYOUKACD 0 to 7 maps to Hyoka1 to Hyoka8; for example, code
                ' 3 writes Hyoka4. Any other code writes no field, but the record is still stored.
                strJidoId = FpSpread1_Sheet1.Cells(i, SpreadCol.JIDO_NM).Tag.ToString
                JD_SIDO_TOKUGAKU = C_CL.L_JD_SIDO_TOKUGAKU.FindData(strJidoId)
                JD_SIDO_TOKUGAKU.JidoId = strJidoId
                If _KEISIKI = 0 Then
                    JD_SIDO_TOKUGAKU.Hyoka = FpSpread1_Sheet1.Cells(i, Col).Value
                Else
                    Select Case _KYOUKACD
                        Case 0
                            JD_SIDO_TOKUGAKU.Hyoka1 = FpSpread1_Sheet1.Cells(i, Col).Value
                        Case 1
                            JD_SIDO_TOKUGAKU.Hyoka2 = FpSpread1_Sheet1.Cells(i, Col).Value
                        Case 2
                            JD_SIDO_TOKUGAKU.Hyoka3 = FpSpread1_Sheet1.Cells(i, Col).Value
                        Case 3
                            JD_SIDO_TOKUGAKU.Hyoka4 = FpSpread1_Sheet1.Cells(i, Col).Value
                        Case 4
                            JD_SIDO_TOKUGAKU.Hyoka5 = FpSpread1_Sheet1.Cells(i, Col).Value
                        Case 5
                            JD_SIDO_TOKUGAKU.Hyoka6 = FpSpread1_Sheet1.Cells(i, Col).Value
                        Case 6
                            JD_SIDO_TOKUGAKU.Hyoka7 = FpSpread1_Sheet1.Cells(i, Col).Value
                        Case 7
                            JD_SIDO_TOKUGAKU.Hyoka8 = FpSpread1_Sheet1.Cells(i, Col).Value
                    End Select

                End If
                C_CL.L_JD_SIDO_TOKUGAKU.SetData(JD_SIDO_TOKUGAKU)


            ElseIf _ExecMode = 起動モード.家庭情報 Then

                ' Household mode ignores Col and reads name and guardian from columns 2 and 3. The
                ' values are assigned directly to the JD_BASE object that FindData returns.
                strJidoId = FpSpread1_Sheet1.Cells(i, SpreadCol.JIDO_NM).Tag.ToString
                JD_BASE = C_CL.L_JD_BASE.FindData(strJidoId)
                JD_BASE.FName = FpSpread1_Sheet1.Cells(i, SpreadCol2.HYOUKAKOMOKU).Value
                JD_BASE.Hogo = FpSpread1_Sheet1.Cells(i, SpreadCol2.HYOUKA1).Value
            Else

                ' Pupil progress records are keyed by pupil and term. The mode below picks which
                ' findings field receives the column value.
                strJidoId = FpSpread1_Sheet1.Cells(i, SpreadCol.JIDO_NM).Tag.ToString
                JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(strJidoId, G_Gaki)
                JD_AYUMI_JIDO.JidoId = strJidoId
                JD_AYUMI_JIDO.Gaki = G_Gaki
                strValue = FpSpread1_Sheet1.Cells(i, Col).Value

                Select Case _ExecMode
                    Case 起動モード.学習所見
                        JD_AYUMI_JIDO.GSyoken = strValue
                    Case 起動モード.総合所見
                        JD_AYUMI_JIDO.Syoken = strValue
                    Case 起動モード.外国語活動
                        JD_AYUMI_JIDO.LSyoken = strValue
                    Case 起動モード.道徳
                        JD_AYUMI_JIDO.DotokuSyoken = strValue
                    Case 起動モード.交流級所見
                        JD_AYUMI_JIDO.KoryuSyoken = strValue
                    Case 起動モード.予備項目
                        ' Spare items 11 to 20 map one to one onto Yobi11 to Yobi20.
                        Select Case _YOBINO
                            Case 11
                                JD_AYUMI_JIDO.Yobi11 = strValue
                            Case 12
                                JD_AYUMI_JIDO.Yobi12 = strValue
                            Case 13
                                JD_AYUMI_JIDO.Yobi13 = strValue
                            Case 14
                                JD_AYUMI_JIDO.Yobi14 = strValue
                            Case 15
                                JD_AYUMI_JIDO.Yobi15 = strValue
                            Case 16
                                JD_AYUMI_JIDO.Yobi16 = strValue
                            Case 17
                                JD_AYUMI_JIDO.Yobi17 = strValue
                            Case 18
                                JD_AYUMI_JIDO.Yobi18 = strValue
                            Case 19
                                JD_AYUMI_JIDO.Yobi19 = strValue
                            Case 20
                                JD_AYUMI_JIDO.Yobi20 = strValue
                        End Select


                End Select

                ' Stored even when no field matched, for example a _YOBINO outside 11 to 20. Only
                ' the key fields have then been reassigned.
                C_CL.L_JD_AYUMI_JIDO.SetData(JD_AYUMI_JIDO)

            End If

        Next


    End Sub

    ''' <summary>
    ''' Forwards the radio button change to rdbKeisiki1_CheckedChanged, which takes no arguments.
    ''' </summary>
    Private Sub OnKeisiki1CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbKeisiki1.CheckedChanged
        rdbKeisiki1_CheckedChanged()
    End Sub

    ''' <summary>
    ''' Converts the selected pupil value to a string before passing it on.
    ''' </summary>
    Private Sub OnDotokuAyumiSelectedChangedJido(ByVal value As Object) Handles _DotokuAyumi.SelectedChangedJido
        DotokuAyumi_SelectedChangedJido(CStr(value))
    End Sub


End Class
