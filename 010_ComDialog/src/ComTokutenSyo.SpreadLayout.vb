' Lays out and prepares the two score-entry grids and the five viewpoint checkboxes for the form,
' switching on _Disp. In mode 1, FpSpread1 shows one pupil with a row per sub-question. In mode 2,
' FpSpread2 shows a row per pupil and a column per sub-question. ResetSpread must run first,
' because it sets the base row and column counts. HeaderCellSetInfo, CellSetInfo and
' SetFirstCursol read those bounds to format cells and place the cursor. Viewpoint state is shared
' through _KantenCd, the checkbox Tags holding 小設問情報, and _小設問情報, which GetKantenInfo reduces to
' one entry per viewpoint code and order.
Imports ComTeacher
Imports ComTangen
Imports ComClass
Imports ComControl
Imports ComSpread
Imports ComLib
Imports ComShare.CL
Imports ComShare.CS
Imports ComShare.GL

Partial Public Class ComTokutenSyo
    Inherits ComControl.ComHimaFormC

    '固定列位置
#Region "相対位置"
#End Region

#Region "絶対位置"
#End Region

#Region "色"
#End Region

#Region "利用されていない"
    ''' <summary>
    ''' 観点行表示・非表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlKantenDisp()

        ' Holds the lowest visible matching row in FpSpread1. If it stays -1, no viewpoint row was
        ' shown and the closing border step is skipped.
        Dim LastPos As Integer = -1

        ' Walks chkInput1 to chkInput5. Controls.Find returns an empty array when a name is
        ' absent, so indexing (0) throws unless all five controls exist.
        For i As Integer = 1 To 5

            '観点チェックボックスを取得
            Dim chk As ComControl.ComCheckBox = CType(Me.Controls.Find("chkInput" + i.ToString(), True)(0), ComControl.ComCheckBox)

            ' Disabled boxes are skipped, so their rows or columns keep whatever visibility they
            ' already had.
            If chk.Enabled = False Then Continue For

            Select Case _Disp
                Case 1
                    ' Only rows below the title are data rows. Each one is shown or hidden to
                    ' match the state of the current checkbox.
                    For RowPos As Integer = P_ROW_Title + 1 To FpSpread1.ActiveSheet.RowCount - 1

                        If _InputMode = 入力モード.得点入力 Then

                            '小設問行か？
                            If Not String.IsNullOrEmpty(FpSpread1.ActiveSheet.Cells(RowPos, P_COL_KantenCd).Text) Then
                                '観点コードと観点優先順が小設問情報Class のデータと一致するか
                                Dim Cl1 As 小設問情報 = CType(Me.FpSpread1.ActiveSheet.Cells(RowPos, P_COL_KantenCd).Tag, 小設問情報)
                                ' Relies on every enabled checkbox carrying a 小設問情報 in its Tag.
                                ' ClearKantenInfo clears the Tag and disables the box at the same
                                ' time.
                                Dim Cl2 As 小設問情報 = CType(chk.Tag, 小設問情報)
                                ' Both the code and the order must match, so two boxes with the
                                ' same KantenCd but different Nyujun control separate rows.
                                If Cl1.KantenCd = Cl2.KantenCd AndAlso Cl1.Nyujun = Cl2.Nyujun Then
                                    '表示・非表示制御
                                    FpSpread1.ActiveSheet.Rows(RowPos).Visible = chk.Checked

                                    '一番下の観点行を保存
                                    If chk.Checked Then
                                        ' Keeps the maximum, so the order of the checkboxes does
                                        ' not matter. For example, checked matches on rows 5 and 9
                                        ' leave LastPos at 9.
                                        If LastPos < RowPos Then LastPos = RowPos
                                    End If
                                End If
                            End If

                        Else
                            '観点コードが一致するか
                            Dim LC_FX_SYOSETSUMON_GAKUTORE As FX_SYOSETSUMON_GAKUTORE = _L_FX_SYOSETSUMON_GAKUTORE.FindData(G_Nendo, _TangenCd, CInt(FpSpread1.ActiveSheet.Cells(RowPos, P_COL_RenNo).Text))
                            ' Outside score mode the row's RenNo cell is looked up by year and
                            ' unit, and its GakutoreCd is compared with _KantenCd. Index i - 1
                            ' pairs box 1 with element 0.
                            If LC_FX_SYOSETSUMON_GAKUTORE.GakutoreCd = _KantenCd(i - 1) Then
                                FpSpread1.ActiveSheet.Rows(RowPos).Visible = chk.Checked

                                '一番下の観点行を保存
                                If chk.Checked Then
                                    If LastPos < RowPos Then LastPos = RowPos
                                End If
                            End If

                        End If

                    Next

                Case 2
                    ' Columns after L_COL_Ketsu are the sub-question columns. The hidden
                    ' L_ROW_KantenCd row carries their 小設問情報 in its Tag.
                    For ColPos As Integer = L_COL_Ketsu + 1 To FpSpread2.ActiveSheet.ColumnCount - 1

                        If _InputMode = 入力モード.得点入力 Then
                            '小設問情報Class を取得
                            Dim Cl1 As 小設問情報 = CType(Me.FpSpread2.ActiveSheet.Cells(L_ROW_KantenCd, ColPos).Tag, 小設問情報)
                            ' Columns with no tag in the viewpoint row belong to no viewpoint and
                            ' are left untouched.
                            If Cl1 Is Nothing Then Continue For

                            '観点コードの一致確認
                            Dim Cl2 As 小設問情報 = CType(chk.Tag, 小設問情報)
                            If Cl1.KantenCd = Cl2.KantenCd AndAlso Cl1.Nyujun = Cl2.Nyujun Then
                                '表示・非表示制御
                                FpSpread2.ActiveSheet.Columns(ColPos).Visible = chk.Checked
                            End If

                        Else
                            '観点コードを取得
                            Dim LC_KantenCd As String = String.Empty
                            ' Guards the CInt conversion, so an empty RenNo cell never reaches
                            ' FindData.
                            If Not String.IsNullOrEmpty(FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, ColPos).Text) Then
                                LC_KantenCd = _L_FX_SYOSETSUMON_GAKUTORE.FindData(G_Nendo, _TangenCd, CInt(FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, ColPos).Text)).GakutoreCd
                            End If

                            '観点コードが一致するか
                            If LC_KantenCd = _KantenCd(i - 1) Then
                                ' Mode 2 hides whole columns and tracks no LastPos, so the border
                                ' step below applies only to mode 1.
                                FpSpread2.ActiveSheet.Columns(ColPos).Visible = chk.Checked
                            End If

                        End If

                    Next
            End Select



        Next

        '単元補助がある場合 +1
        If Not _TangenHojo Is Nothing AndAlso LastPos <> -1 Then LastPos = LastPos + 1

        ' Draws the black line along row LastPos across every column. When _TangenHojo exists, the
        ' line has already moved down one row, so 9 becomes 10.
        If _Disp = 1 AndAlso LastPos <> -1 Then
            'LastPos 以降のセルに罫線を引く
            FpSpread1.CustomCellSetLineOnly(LastPos, 0, LastPos, FpSpread1.ActiveSheet.ColumnCount - 1, Color.Black, 1, False, False, False, True)
        End If


    End Sub

    ''' <summary>
    ''' スプレッドコトロール
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlSpread()

        ' Row and column counters are shared by the loops in both cases.
        Dim ro As Integer
        Dim co As Integer


        Select Case _Disp
            Case 1

                ' When the flag is set for the current pupil, the block from the first data row to
                ' the score column is greyed and every score cell is locked.
                If C_CL.GetTenFlg(_JidoId) = True Then
                    '得点・評価列をグレー変化
                    With Me.FpSpread1.ActiveSheet
                        .Cells(P_ROW_Title + 1, P_COL_KantenNm, Me.FpSpread1.ActiveSheet.RowCount - 1, P_COL_Tokuten).BackColor = Me.CLR_TenFlg
                    End With

                    '全てロックを掛け、入力を禁止する
                    With Me.FpSpread1.ActiveSheet

                        For ro = P_ROW_Title + 1 To .Rows.Count - 1
                            .Cells(ro, P_COL_Tokuten).Locked = True
                        Next

                        ' Disabling the whole control blocks focus and clicks as well, not just
                        ' editing.
                        Me.FpSpread1.Enabled = False
                    End With
                Else
                    ' Only Enabled is restored here. Cell colours and Locked flags are left as
                    ' they are.
                    Me.FpSpread1.Enabled = True

                End If

            Case 2
                Dim bln As Boolean
                ' Counts data rows from 1 for striping. It advances on flagged rows too, so the
                ' stripe pattern follows row position.
                Dim i As Integer = 1

                '行カラー制御
                For ro = L_ROW_KantenCd + 1 To FpSpread2.ActiveSheet.RowCount - 1

                    ' The flag is read per row from the pupil id held in L_COL_JidoId.
                    bln = C_CL.GetTenFlg(FpSpread2.ActiveSheet.Cells(ro, L_COL_JidoId).Text)

                    If bln = True Then
                        ' Colours from the roster-number column to the last column, so the whole
                        ' visible row turns grey.
                        FpSpread2.ActiveSheet.Cells(ro, L_COL_MeiboNo, ro, FpSpread2.ActiveSheet.Columns.Count - 1).BackColor = Me.CLR_TenFlg

                        ' Locks only the sub-question columns. Name and number cells are not
                        ' touched.
                        For co = L_COL_Ketsu + 1 To FpSpread2.ActiveSheet.Columns.Count - 1
                            FpSpread2.ActiveSheet.Cells(ro, co).Locked = True
                        Next
                    Else
                        ' Even counts get the alternating colour and odd counts are reset to the
                        ' default. Data row 1 is plain and row 2 is striped.
                        If i Mod 2 = 0 Then
                            FpSpread2.ActiveSheet.Cells(ro, L_COL_MeiboNo, ro, FpSpread2.ActiveSheet.Columns.Count - 1).BackColor = Me.CLR_AlternatingRows
                        Else
                            'グレーから白
                            FpSpread2.ActiveSheet.Cells(ro, L_COL_MeiboNo, ro, FpSpread2.ActiveSheet.Columns.Count - 1).BackColor = Nothing
                        End If
                    End If
                    i = i + 1
                Next


        End Select

    End Sub

#End Region

    ''' <summary>
    ''' スプレッド設定復元
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResetSpread()

        '集計モード
        With FpSpread1
            ' Both grids get the same look: the default focus renderer, collapsed borders, no
            ' split boxes, and cells kept permanently in edit mode.
            .FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
            .InterfaceRenderer = Nothing
            .BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
            .ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
            .RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
            .EditModePermanent = True

            '得点設定モードの場合、移動モード自動設定
            FpSpread1.CustomSetKeyAction("CustomNextJido", Keys.Space, Keys.None, 9)
            ' Space moves to the next pupil and Shift+Space to the previous one, using the grid's
            ' custom key actions.
            FpSpread1.CustomSetKeyAction("CustomPrevJido", Keys.Space, Keys.Shift, 9)

            ' Cuts the sheet back to the header rows, dropping any data rows from a previous load.
            .ActiveSheet.RowCount = P_ROW_Title + 1

        End With


        '入力モード
        With FpSpread2
            .FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
            .InterfaceRenderer = Nothing
            .BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
            .ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
            .RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
            .EditModePermanent = True

            '入力行・列
            .ActiveSheet.Rows(L_ROW_RenNo).Visible = False
            ' The RenNo and viewpoint-code rows stay in the sheet but hidden. Other methods read
            ' their text and Tag to map each column to a sub-question.
            .ActiveSheet.Rows(L_ROW_KantenCd).Visible = False
            ' L_ROW_KantenCd is the last header row, so data rows always start at L_ROW_KantenCd +
            ' 1.
            .ActiveSheet.RowCount = L_ROW_KantenCd + 1
            ' The column count is the fixed columns through L_COL_Ketsu plus L_COL_COUNT
            ' sub-question columns. The loops elsewhere run up to this count.
            .ActiveSheet.ColumnCount = L_COL_Ketsu + L_COL_COUNT + 1

            '得点設定モードの場合、移動モード自動設定
            FpSpread2.CustomSetKeyAction("CustomNextJido", Keys.Space, Keys.None, 4)
            FpSpread2.CustomSetKeyAction("CustomPrevJido", Keys.Space, Keys.Shift, 3)
            ' Shift+Space is registered twice for the previous-pupil action, the second time with
            ' the extra flag set to True.
            FpSpread2.CustomSetKeyAction("CustomPrevJido", Keys.Space, Keys.Shift, 3, True)

            ' Only the highlight start row depends on the input mode: 0 for score entry, 1
            ' otherwise. Both modes highlight 5 rows and 2 columns.
            If _InputMode = 入力モード.得点入力 Then
                FpSpread2.HilightStaRow = 0
                FpSpread2.HilightRows = 5
            Else
                FpSpread2.HilightStaRow = 1
                FpSpread2.HilightRows = 5
            End If


            FpSpread2.HilightColumns = 2
        End With


    End Sub

    ''' <summary>
    ''' 入力モードの固定セル設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub HeaderCellSetInfo()

        ' Bounds come from ColumnCount, so this must follow ResetSpread. Header text rows accept
        ' hiragana input, while the points row disables the IME.
        For ColPos As Integer = L_COL_Ketsu + 1 To FpSpread2.ActiveSheet.ColumnCount - 1

            FpSpread2.CustomCellSetText(L_ROW_KantenNm, ColPos, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 10, FontStyle.Regular, ImeMode.Hiragana, True, False)
            FpSpread2.CustomCellSetText(L_ROW_Daisetsu, ColPos, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 10, FontStyle.Regular, ImeMode.Hiragana, True, False)
            FpSpread2.CustomCellSetText(L_ROW_Cyusetsu, ColPos, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 10, FontStyle.Regular, ImeMode.Hiragana, True, False)
            FpSpread2.CustomCellSetText(L_ROW_Syosetsu, ColPos, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 10, FontStyle.Regular, ImeMode.Hiragana, True, False)
            FpSpread2.CustomCellSetText(L_ROW_Haiten, ColPos, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 10, FontStyle.Regular, ImeMode.Disable, True, False)
        Next

    End Sub

    ''' <summary>
    ''' スプレッドにセルの設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CellSetInfo(intRow As Integer)

        ' In mode 1, intRow is both the grid row and the argument to Get小設問情報. In mode 2, Get小設問情報
        ' is called with each column position instead.
        Select Case _Disp
            Case 1
                Dim Cl1 As 小設問情報 = Get小設問情報(intRow)

                '問題
                FpSpread1.CustomCellSetText(intRow, P_COL_KantenNm, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 12, FontStyle.Regular, ImeMode.Hiragana, True, False)
                FpSpread1.CustomCellSetText(intRow, P_COL_Daisetsu, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 12, FontStyle.Regular, ImeMode.Hiragana, True, False)
                FpSpread1.CustomCellSetText(intRow, P_COL_Cyusetsu, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 12, FontStyle.Regular, ImeMode.Hiragana, True, False)
                FpSpread1.CustomCellSetText(intRow, P_COL_Syosetsu, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 12, FontStyle.Regular, ImeMode.Hiragana, True, False)
                ' The points cell disables the IME, unlike the text cells above it.
                FpSpread1.CustomCellSetText(intRow, P_COL_Haiten, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 12, FontStyle.Regular, ImeMode.Disable, True, False)

                'スプレッド設定・評価
                If Not Cl1 Is Nothing AndAlso Cl1.Taido = True Then
                    ' A sub-question whose Taido flag is true gets an evaluation cell. When there
                    ' is no sub-question or the flag is false, it falls back to a text score cell.
                    FpSpread1.CustomCellSetHyoka(intRow, P_COL_Tokuten, "ＭＳ ゴシック", 12, FontStyle.Regular, False, True, True, False)
                Else
                    FpSpread1.CustomCellSetText(intRow, P_COL_Tokuten, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 12, FontStyle.Regular, ImeMode.Disable, False, True, 3)
                End If

            Case 2

                '出席番号
                FpSpread2.CustomCellSetText(intRow, L_COL_MeiboNo, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 10, FontStyle.Regular, ImeMode.Disable, True, False)

                '名前
                FpSpread2.CustomCellSetText(intRow, L_COL_JidoNm, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Hiragana, True, False)

                Dim Cl1 As 小設問情報

                For ColPos As Integer = L_COL_Ketsu + 1 To FpSpread2.ActiveSheet.ColumnCount - 1

                    '得点・評価
                    Cl1 = Get小設問情報(ColPos)
                    If Not Cl1 Is Nothing AndAlso Cl1.Taido = True Then
                        FpSpread2.CustomCellSetHyoka(intRow, ColPos, "ＭＳ ゴシック", 12, FontStyle.Regular, False, True, True, False)
                    Else
                        ' Score text cells in mode 2 use a 9.75 font, while evaluation cells keep
                        ' size 12.
                        FpSpread2.CustomCellSetText(intRow, ColPos, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9.75, FontStyle.Regular, ImeMode.Disable, False, True, 3)
                    End If
                Next

        End Select

    End Sub

    ''' <summary>
    ''' 最初のカーソルセット
    ''' </summary>
    ''' <param name="SetLstJido">児童が変更された場合のカーソルセット用</param>
    ''' <remarks></remarks>
    Private Sub SetFirstCursol(SetLstJido As Boolean)

        ' Places the active cell on the first unlocked score cell. If every cell is locked, it
        ' falls back to the first data row.
        Select Case _Disp
            Case 1

                Dim IsSet As Boolean = False

                '得点入力へカーソル位置移動
                For ro As Integer = P_ROW_Title + 1 To FpSpread1.ActiveSheet.Rows.Count - 1
                    ' Scans downward from the first data row. With rows 3 and 4 locked and row 5
                    ' open, the cursor lands on (5, P_COL_Tokuten).
                    If Not Me.FpSpread1.ActiveSheet.Cells(ro, P_COL_Tokuten).Locked Then
                        Me.FpSpread1.ActiveSheet.SetActiveCell(ro, P_COL_Tokuten)
                        IsSet = True
                        Exit For
                    End If
                Next

                If IsSet = False Then
                    Me.FpSpread1.ActiveSheet.SetActiveCell(P_ROW_Title + 1, P_COL_Tokuten)
                End If

            Case 2

                Dim IsSet As Boolean = False
                Dim RowPos As Integer = -1


                '児童選択あり
                If SetLstJido AndAlso C_CL.L_JD_BASE.LIST.Count > 0 Then
                    '画面復元後の選択された児童位置
                    RowPos = GetJidoIdPos(_SelectJidoId)
                Else
                    'デフォルト位置
                    RowPos = L_ROW_KantenCd + 1
                End If


                ' Only the first sub-question column decides whether a row can be used.
                If Me.FpSpread2.ActiveSheet.Cells(RowPos, L_COL_Ketsu + 1).Locked = False Then
                    Me.FpSpread2.ActiveSheet.SetActiveCell(RowPos, L_COL_Ketsu + 1)
                    IsSet = True
                End If


                If IsSet = False Then

                    '得点入力へカーソル位置移動
                    For ro As Integer = L_ROW_KantenCd + 1 To FpSpread2.ActiveSheet.Rows.Count - 1
                        If Me.FpSpread2.ActiveSheet.Cells(ro, L_COL_Ketsu + 1).Locked = False Then
                            Me.FpSpread2.ActiveSheet.SetActiveCell(ro, L_COL_Ketsu + 1)
                            IsSet = True
                            Exit For
                        End If

                    Next
                End If

                ' Reached only when every row's first sub-question cell is locked, so the cursor
                ' sits on a locked cell.
                If IsSet = False Then
                    Me.FpSpread2.ActiveSheet.SetActiveCell(L_ROW_KantenCd + 1, L_COL_Ketsu + 1)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Gives focus to the grid that matches _Disp. Any other value leaves focus unchanged.
    ''' </summary>
    Private Sub SetFpSpreadFocus()

        Select Case _Disp
            Case 1
                Me.FpSpread1.Focus()
            Case 2
                Me.FpSpread2.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' 観点が有効かどうか（001'003 年度の　生活科は無効 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function KantenYuko(KantenCd As Integer) As Boolean

        ' Starts as False, so a KantenCd of 0 returns False without any lookup.
        KantenYuko = False

        '観点が空の場合、対象外表示
        If KantenCd <> 0 Then

            ''指定本票の観点・単元の情報があるか
            Dim bln As Boolean = False
            ' Only existence matters, so the loop stops at the first TC_KANTEN found for grade,
            ' subject, unit and code.
            For Each Cl1 As TC_KANTEN In C_TCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, _TangenCd, KantenCd)
                bln = True
                Exit For
            Next

            If bln Then
                ' For the 生活科 subject, code 4 is rejected and every other found code is accepted.
                ' In other subjects, code 4 is accepted.
                If G_SubjectCd.ToString = 教科コード.生活科.ToID Then
                    Select Case KantenCd
                        Case 4
                            '基礎的な内容
                            KantenYuko = False
                        Case 5, 6
                            KantenYuko = True
                        Case Else
                            KantenYuko = True
                    End Select
                Else
                    KantenYuko = True
                End If
            Else
                Return False
            End If

        End If

    End Function

    ''' <summary>
    ''' 観点情報のクリア
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearKantenInfo(SetChkInput As Boolean)

        ' _KantenCd is replaced with six blank entries. ControlKantenDisp pairs elements 0 to 4
        ' with boxes 1 to 5.
        Me._KantenCd = {"", "", "", "", "", ""}

        For i As Integer = 1 To 5
            'チェックボックスを取得
            Dim chk As ComControl.ComCheckBox = CType(Me.Controls.Find("chkInput" + i.ToString(), True)(0), ComControl.ComCheckBox)
            '合計・配点テキスト
            Dim Goukei As Label = CType(Me.Controls.Find("lblGoukei" + i.ToString(), True)(0), Label)
            Dim Haiten As Label = CType(Me.Controls.Find("lblHaiten" + i.ToString(), True)(0), Label)


            ' Checked is cleared only on request, so a caller can keep the user's ticks while
            ' tags, captions and totals reset.
            If SetChkInput Then chk.Checked = False
            ' Clearing the Tag and disabling the box together keeps ControlKantenDisp from reading
            ' a box that has no Tag.
            chk.Tag = Nothing
            Goukei.Text = String.Empty
            Haiten.Text = String.Empty
            chk.Text = String.Empty

            '初期設定は入力不可
            chk.Enabled = False
        Next

        ' The grand total and grand points labels are cleared once, after the per-viewpoint
        ' labels.
        Me.lblSougoukei.Text = String.Empty
        Me.lblSouhaiten.Text = String.Empty

    End Sub

    ''' <summary>
    '''  小設問情報の取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetKantenInfo() As List(Of 小設問情報)

        '重複データを除く
        Dim LC_DIC As New Dictionary(Of String, 小設問情報)
        ' Keys on KantenCd and Nyujun joined by an underscore, and the first entry for each key
        ' wins. Entries (1,1), (1,1) and (1,2) yield two items.
        For Each Cl1 As 小設問情報 In Me._小設問情報
            Dim LC_ID As String = Cl1.KantenCd.ToString + "_" + Cl1.Nyujun.ToString
            If LC_DIC.ContainsKey(LC_ID) = False Then LC_DIC.Add(LC_ID, Cl1)
        Next

        Dim LC_RET As New List(Of 小設問情報)
        For Each Key As String In LC_DIC.Keys
            LC_RET.Add(LC_DIC(Key))
        Next

        Return LC_RET

    End Function

End Class
