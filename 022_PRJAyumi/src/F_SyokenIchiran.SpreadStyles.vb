' Styles the FarPoint Spread grid on this form. Row 0 becomes a header row with the header colours
' and borders, and rows 1 to RowCount - 1 become data rows. SetSpreadStyle lays out six columns (0
' to 5) and switches alignment, trailing arguments, focus position and row height on whether
' _ExecMode is 家庭情報. SetSpreadStyle2 lays out seven columns (0 to 6), makes column 2 depend on
' KobetsuOption, and never checks the mode. Both read the global G_Gaki to leave exactly one of
' three gated text columns editable, and both read G_TC.D_TC_INFO.Gakisei to choose some border
' flags on data rows.
Option Strict Off
Option Explicit On

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports ComSpread
Imports PRJ_TsutiSakusei.mdlGlobals
Imports ComShare.GL.clsGlobal

Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComDB
Imports ComDB.DBGlobal
Imports ComShare


Partial Public Class F_SyokenIchiran
    Inherits ComControl.ComHimaFormC

    ' 起動モード

    Private Sub SetSpreadStyle()
        ' スプレッドのスタイルを設定
        FpSpread1_Sheet1.RowHeader.Visible = False
        ' Both headers are hidden, so sheet row 0 acts as the visible header. That is why each
        ' routine styles row 0 on its own and starts its data loop at 1.
        FpSpread1_Sheet1.ColumnHeader.Visible = False

        ' Column 1 gets no header styling in this routine, so row 0 column 1 is left as it was
        ' before the call.
        FpSpread1.CustomCellSetText(0, 0,
                      CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                     "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1_Sheet1.Cells(0, 0).BackColor = Me.CLR_HeaderB
        FpSpread1_Sheet1.Cells(0, 0).ForeColor = Me.CLR_HeaderF
        ' Column 0 is the only header cell that passes True as the first border flag; the header
        ' cells for columns 2 to 5 pass False there and True for the other three flags.
        FpSpread1.CustomCellSetLineOnly(0, 0, Color.Black, 1, True, True, True, True)

        ' Outside 家庭情報 mode, the column 2 header uses the same arguments as column 0. In that
        ' mode, the two booleans after the orientation become False and a trailing 48 is added,
        ' which matches the column 2 data cells set up in the loop.
        If _ExecMode <> 起動モード.家庭情報 Then
            FpSpread1.CustomCellSetText(0, 2,
                      CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                     "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
        Else
            FpSpread1.CustomCellSetText(0, 2,
                      CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, False, False, _
                     "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False, 48)
        End If

        FpSpread1_Sheet1.Cells(0, 2).BackColor = Me.CLR_HeaderB
        FpSpread1_Sheet1.Cells(0, 2).ForeColor = Me.CLR_HeaderF
        FpSpread1.CustomCellSetLineOnly(0, 2, Color.Black, 1, False, True, True, True)

        ' For column 3, the header gets the trailing 40 only outside 家庭情報 mode. Inside that mode
        ' it gets the same False booleans that the column 3 data cells use there.
        If _ExecMode <> 起動モード.家庭情報 Then
            FpSpread1.CustomCellSetText(0, 3,
                      CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                     "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False, 40)
        Else
            FpSpread1.CustomCellSetText(0, 3,
                        CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, False, False, _
                       "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
        End If

        FpSpread1_Sheet1.Cells(0, 3).BackColor = Me.CLR_HeaderB
        FpSpread1_Sheet1.Cells(0, 3).ForeColor = Me.CLR_HeaderF
        FpSpread1.CustomCellSetLineOnly(0, 3, Color.Black, 1, False, True, True, True)

        FpSpread1.CustomCellSetText(0, 4,
                      CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                     "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1_Sheet1.Cells(0, 4).BackColor = Me.CLR_HeaderB
        FpSpread1_Sheet1.Cells(0, 4).ForeColor = Me.CLR_HeaderF
        FpSpread1.CustomCellSetLineOnly(0, 4, Color.Black, 1, False, True, True, True)

        FpSpread1.CustomCellSetText(0, 5,
                      CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                     "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1_Sheet1.Cells(0, 5).BackColor = Me.CLR_HeaderB
        FpSpread1_Sheet1.Cells(0, 5).ForeColor = Me.CLR_HeaderF
        FpSpread1.CustomCellSetLineOnly(0, 5, Color.Black, 1, False, True, True, True)

        ' All three flags start True and the If below clears exactly one of them, so exactly one
        ' gated column can be editable at a time.
        Dim SogoReadOnly As Boolean = True
        Dim KokugoReadOnly As Boolean = True
        Dim SonotaReadOnly As Boolean = True

        '総合、国語の入力可不可
        If G_Gaki = 1 Then
            SogoReadOnly = False
        ElseIf G_Gaki = 2 Then
            KokugoReadOnly = False
        Else
            SonotaReadOnly = False
        End If

        ' The loop covers rows 1 to RowCount - 1 as they stand at call time, so rows added
        ' afterwards are not styled. With a RowCount of 1 the body never runs and only the header
        ' is formatted.
        For ii As Integer = 1 To FpSpread1_Sheet1.RowCount - 1

            ' Columns 0 and 1 are label cells: column 0 is right-aligned, column 1 left-aligned.
            ' Both have IME disabled and the same trailing (True, False) pair as the header cells.
            FpSpread1.CustomCellSetText(ii, 0,
                                 CellHorizontalAlignment.Right, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                                 "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
            FpSpread1.CustomCellSetText(ii, 1,
                                 CellHorizontalAlignment.Left, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                                 "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
            ' Outside 家庭情報 mode, column 2 follows SogoReadOnly. The last argument is Not
            ' SogoReadOnly, so it is True only when G_Gaki is 1.
            If _ExecMode <> 起動モード.家庭情報 Then
                FpSpread1.CustomCellSetText(ii, 2,
                                    CellHorizontalAlignment.Left, CellVerticalAlignment.Top, TextOrientation.TextHorizontal, True, True, _
                                    "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, Not SogoReadOnly)
                ' The DirectCast relies on CustomCellSetText having just placed a TextCellType in
                ' this cell; any other cell type makes it throw InvalidCastException, so these
                ' casts must stay after that call.
                DirectCast(FpSpread1_Sheet1.Cells(ii, 2).CellType, TextCellType).FocusPosition = _
                    FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.UpperLeft

                DirectCast(FpSpread1_Sheet1.Cells(ii, 2).CellType, TextCellType).ReadOnly = SogoReadOnly

                ' Only locked cells are painted CLR_ReadOnly1. An editable cell keeps whatever
                ' back colour it already had, because nothing here assigns one.
                If SogoReadOnly = True Then
                    FpSpread1_Sheet1.Cells(ii, 2).BackColor = CLR_ReadOnly1
                End If
            Else
                ' In 家庭情報 mode, column 2 is set up the same way whatever G_Gaki is: vertically
                ' centred, last argument True, a trailing 48, and no ReadOnly assignment or grey
                ' fill.
                FpSpread1.CustomCellSetText(ii, 2,
                            CellHorizontalAlignment.Left, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, False, False, _
                                    "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, True, 48)

                ' In this mode the editor focus goes to Start instead of UpperLeft.
                DirectCast(FpSpread1_Sheet1.Cells(ii, 2).CellType, TextCellType).FocusPosition = _
                    FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.Start
                ' This cast targets ComSpread.CustomTextCellType instead of TextCellType, so the
                ' cell type created above must be that class or a subclass, or the cast throws.
                DirectCast(FpSpread1_Sheet1.Cells(ii, 2).CellType, ComSpread.CustomTextCellType).LengtnAsByte = True

            End If

            ' Column 3 repeats the column 2 pattern using KokugoReadOnly, so it is editable only
            ' when G_Gaki is 2 and the mode is not 家庭情報. In 家庭情報 mode its trailing number is 40
            ' instead of 48.
            If _ExecMode <> 起動モード.家庭情報 Then
                FpSpread1.CustomCellSetText(ii, 3,
                                    CellHorizontalAlignment.Left, CellVerticalAlignment.Top, TextOrientation.TextHorizontal, True, True, _
                                    "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, Not KokugoReadOnly)
                DirectCast(FpSpread1_Sheet1.Cells(ii, 3).CellType, TextCellType).FocusPosition = _
                    FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.UpperLeft

                DirectCast(FpSpread1_Sheet1.Cells(ii, 3).CellType, TextCellType).ReadOnly = KokugoReadOnly

                If KokugoReadOnly = True Then
                    FpSpread1_Sheet1.Cells(ii, 3).BackColor = CLR_ReadOnly1
                End If
            Else
                FpSpread1.CustomCellSetText(ii, 3,
                                    CellHorizontalAlignment.Left, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, False, False, _
                                    "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, True, 40)

                DirectCast(FpSpread1_Sheet1.Cells(ii, 3).CellType, TextCellType).FocusPosition = _
                    FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.Start
                DirectCast(FpSpread1_Sheet1.Cells(ii, 3).CellType, ComSpread.CustomTextCellType).LengtnAsByte = True
            End If

            ' Column 4 is gated by SonotaReadOnly in both modes. In 家庭情報 mode it is the only
            ' column whose lock and grey fill still follow G_Gaki.
            FpSpread1.CustomCellSetText(ii, 4,
                                CellHorizontalAlignment.Left, CellVerticalAlignment.Top, TextOrientation.TextHorizontal, True, True, _
                                 "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, Not SonotaReadOnly)
            DirectCast(FpSpread1_Sheet1.Cells(ii, 4).CellType, TextCellType).FocusPosition = _
                FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.UpperLeft

            DirectCast(FpSpread1_Sheet1.Cells(ii, 4).CellType, TextCellType).ReadOnly = SonotaReadOnly
            If SonotaReadOnly = True Then
                FpSpread1_Sheet1.Cells(ii, 4).BackColor = CLR_ReadOnly1

            End If

            ' Column 5 always receives True as its last argument and never has ReadOnly or the
            ' grey fill set here, so its setup does not depend on G_Gaki or the mode.
            FpSpread1.CustomCellSetText(ii, 5,
                                CellHorizontalAlignment.Left, CellVerticalAlignment.Top, TextOrientation.TextHorizontal, True, True, _
                                 "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, True)
            DirectCast(FpSpread1_Sheet1.Cells(ii, 5).CellType, TextCellType).FocusPosition = _
                FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.UpperLeft

            ' Rows are 60 high outside 家庭情報 mode and 30 inside it, where the text columns are
            ' vertically centred instead of top-aligned.
            If _ExecMode <> 起動モード.家庭情報 Then
                FpSpread1_Sheet1.Rows(ii).Height = 60.0F
            Else
                FpSpread1_Sheet1.Rows(ii).Height = 30.0F
            End If

            ' Only the last row passes True as the fourth border flag, so that flag is set once
            ' per column, on the final row. Every other row uses the same first three flags with
            ' False in fourth place.
            If ii = FpSpread1_Sheet1.RowCount - 1 Then
                FpSpread1.CustomCellSetLineOnly(ii, 0, Color.Black, 1, False, False, False, True)
                FpSpread1.CustomCellSetLineOnly(ii, 1, Color.Black, 1, False, False, True, True)
                ' The third flag for column 2 is False outside 家庭情報 mode and True inside it, the
                ' same switch used for the non-last rows below.
                If _ExecMode <> 起動モード.家庭情報 Then
                    FpSpread1.CustomCellSetLineOnly(ii, 2, Color.Black, 1, False, False, False, True)
                Else
                    FpSpread1.CustomCellSetLineOnly(ii, 2, Color.Black, 1, False, False, True, True)

                End If
                ' Column 3's third flag is False only when Gakisei equals the ID of 学期制.一括 and the
                ' mode is not 家庭情報. For example, Gakisei matching 一括 in 家庭情報 mode still takes the
                ' Else branch and passes True.
                If G_TC.D_TC_INFO.Gakisei = InputCharTypeExtend.ToID(学期制.一括) AndAlso _ExecMode <> 起動モード.家庭情報 Then
                    FpSpread1.CustomCellSetLineOnly(ii, 3, Color.Black, 1, False, False, False, True)
                Else
                    FpSpread1.CustomCellSetLineOnly(ii, 3, Color.Black, 1, False, False, True, True)

                End If
                FpSpread1.CustomCellSetLineOnly(ii, 4, Color.Black, 1, False, False, True, True)
                FpSpread1.CustomCellSetLineOnly(ii, 5, Color.Black, 1, False, False, True, True)
            Else
                ' Non-last rows repeat the per-column choices of the last row, with the fourth
                ' flag False in every column.
                FpSpread1.CustomCellSetLineOnly(ii, 0, Color.Black, 1, False, False, False, False)
                FpSpread1.CustomCellSetLineOnly(ii, 1, Color.Black, 1, False, False, True, False)
                If _ExecMode <> 起動モード.家庭情報 Then
                    FpSpread1.CustomCellSetLineOnly(ii, 2, Color.Black, 1, False, False, False, False)
                Else
                    FpSpread1.CustomCellSetLineOnly(ii, 2, Color.Black, 1, False, False, True, False)
                End If
                If G_TC.D_TC_INFO.Gakisei = InputCharTypeExtend.ToID(学期制.一括) AndAlso _ExecMode <> 起動モード.家庭情報 Then
                    FpSpread1.CustomCellSetLineOnly(ii, 3, Color.Black, 1, False, False, False, False)
                Else
                    FpSpread1.CustomCellSetLineOnly(ii, 3, Color.Black, 1, False, False, True, False)
                End If
                FpSpread1.CustomCellSetLineOnly(ii, 4, Color.Black, 1, False, False, True, False)
                FpSpread1.CustomCellSetLineOnly(ii, 5, Color.Black, 1, False, False, True, False)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Applies the same header-plus-rows layout with seven columns. The three G_Gaki-gated columns
    ''' move to 3, 4 and 5, column 2 depends on KobetsuOption, and no branch checks _ExecMode.
    ''' </summary>
    Private Sub SetSpreadStyle2()
        ' スプレッドのスタイルを設定
        FpSpread1_Sheet1.RowHeader.Visible = False
        FpSpread1_Sheet1.ColumnHeader.Visible = False

        FpSpread1.CustomCellSetText(0, 0,
                      CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                     "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1_Sheet1.Cells(0, 0).BackColor = Me.CLR_HeaderB
        FpSpread1_Sheet1.Cells(0, 0).ForeColor = Me.CLR_HeaderF
        ' Unlike SetSpreadStyle, the column 0 header here passes False as the third border flag.
        ' Header cells 2 to 6 keep the False, True, True, True pattern.
        FpSpread1.CustomCellSetLineOnly(0, 0, Color.Black, 1, True, True, False, True)

        FpSpread1.CustomCellSetText(0, 2,
                      CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                     "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1_Sheet1.Cells(0, 2).BackColor = Me.CLR_HeaderB
        FpSpread1_Sheet1.Cells(0, 2).ForeColor = Me.CLR_HeaderF
        FpSpread1.CustomCellSetLineOnly(0, 2, Color.Black, 1, False, True, True, True)

        FpSpread1.CustomCellSetText(0, 3,
                      CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                     "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1_Sheet1.Cells(0, 3).BackColor = Me.CLR_HeaderB
        FpSpread1_Sheet1.Cells(0, 3).ForeColor = Me.CLR_HeaderF
        FpSpread1.CustomCellSetLineOnly(0, 3, Color.Black, 1, False, True, True, True)

        FpSpread1.CustomCellSetText(0, 4,
                      CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                     "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1_Sheet1.Cells(0, 4).BackColor = Me.CLR_HeaderB
        FpSpread1_Sheet1.Cells(0, 4).ForeColor = Me.CLR_HeaderF
        FpSpread1.CustomCellSetLineOnly(0, 4, Color.Black, 1, False, True, True, True)

        FpSpread1.CustomCellSetText(0, 5,
                      CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                     "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1_Sheet1.Cells(0, 5).BackColor = Me.CLR_HeaderB
        FpSpread1_Sheet1.Cells(0, 5).ForeColor = Me.CLR_HeaderF
        FpSpread1.CustomCellSetLineOnly(0, 5, Color.Black, 1, False, True, True, True)

        ' Column 6 is the extra header cell this layout has, styled like columns 2 to 5.
        FpSpread1.CustomCellSetText(0, 6,
                      CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                     "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1_Sheet1.Cells(0, 6).BackColor = Me.CLR_HeaderB
        FpSpread1_Sheet1.Cells(0, 6).ForeColor = Me.CLR_HeaderF
        FpSpread1.CustomCellSetLineOnly(0, 6, Color.Black, 1, False, True, True, True)

        ' Same G_Gaki rule as in SetSpreadStyle, shifted one column right: 1 unlocks column 3, 2
        ' unlocks column 4, and any other value unlocks column 5.
        Dim SogoReadOnly As Boolean = True
        Dim KokugoReadOnly As Boolean = True
        Dim SonotaReadOnly As Boolean = True

        '総合、国語の入力可不可
        If G_Gaki = 1 Then
            SogoReadOnly = False
        ElseIf G_Gaki = 2 Then
            KokugoReadOnly = False
        Else
            SonotaReadOnly = False
        End If

        ' Same row range as SetSpreadStyle: rows from 1 to RowCount - 1 at call time, and nothing
        ' runs when only the header row exists.
        For ii As Integer = 1 To FpSpread1_Sheet1.RowCount - 1

            FpSpread1.CustomCellSetText(ii, 0, _
                                        CellHorizontalAlignment.Right, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                                        "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
            FpSpread1.CustomCellSetText(ii, 1, _
                                        CellHorizontalAlignment.Left, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                                        "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)

            '必見設定NOの場合は必見加入不可 必見加入可能時の修正
            If G_Page(G_Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.KobetsuOption = True Then

                ' When KobetsuOption is True, column 2 becomes a top-aligned Hiragana cell with
                ' True as its last argument, like column 6. G_Page(G_Nen) is read again on every
                ' row, so G_Nen must index an existing element before the loop starts.
                FpSpread1.CustomCellSetText(ii, 2, _
                                             CellHorizontalAlignment.Left, CellVerticalAlignment.Top, TextOrientation.TextHorizontal, True, True, _
                                             "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, True)
                DirectCast(FpSpread1_Sheet1.Cells(ii, 2).CellType, TextCellType).FocusPosition = _
                    FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.UpperLeft

            Else
                ' Otherwise column 2 is set up exactly like the label columns, with IME disabled
                ' and (True, False). No FocusPosition is assigned in this branch, so no
                ' TextCellType cast is needed.
                FpSpread1.CustomCellSetText(ii, 2, _
                                       CellHorizontalAlignment.Left, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                                    "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)

            End If

            ' Columns 3 to 5 take the roles that columns 2 to 4 have in SetSpreadStyle. For
            ' example, G_Gaki = 1 leaves column 3 editable and paints columns 4 and 5 with
            ' CLR_ReadOnly1.
            FpSpread1.CustomCellSetText(ii, 3, _
                                        CellHorizontalAlignment.Left, CellVerticalAlignment.Top, TextOrientation.TextHorizontal, True, True, _
                                        "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, Not SogoReadOnly)
            ' As above, this cast depends on the TextCellType that CustomCellSetText has just
            ' placed in the cell.
            DirectCast(FpSpread1_Sheet1.Cells(ii, 3).CellType, TextCellType).FocusPosition = _
                FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.UpperLeft

            DirectCast(FpSpread1_Sheet1.Cells(ii, 3).CellType, TextCellType).ReadOnly = SogoReadOnly
            If SogoReadOnly = True Then
                FpSpread1_Sheet1.Cells(ii, 3).BackColor = CLR_ReadOnly1
            End If

            FpSpread1.CustomCellSetText(ii, 4, _
                                        CellHorizontalAlignment.Left, CellVerticalAlignment.Top, TextOrientation.TextHorizontal, True, True, _
                                        "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, Not KokugoReadOnly)

            DirectCast(FpSpread1_Sheet1.Cells(ii, 4).CellType, TextCellType).FocusPosition = _
                FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.UpperLeft

            DirectCast(FpSpread1_Sheet1.Cells(ii, 4).CellType, TextCellType).ReadOnly = KokugoReadOnly
            If KokugoReadOnly = True Then
                FpSpread1_Sheet1.Cells(ii, 4).BackColor = CLR_ReadOnly1
            End If

            FpSpread1.CustomCellSetText(ii, 5, _
                                        CellHorizontalAlignment.Left, CellVerticalAlignment.Top, TextOrientation.TextHorizontal, True, True, _
                                        "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, Not SonotaReadOnly)

            DirectCast(FpSpread1_Sheet1.Cells(ii, 5).CellType, TextCellType).FocusPosition = _
                FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.UpperLeft

            DirectCast(FpSpread1_Sheet1.Cells(ii, 5).CellType, TextCellType).ReadOnly = SonotaReadOnly
            If SonotaReadOnly = True Then
                FpSpread1_Sheet1.Cells(ii, 5).BackColor = CLR_ReadOnly1

            End If

            ' Column 6 always receives True as its last argument and never has ReadOnly or the
            ' grey fill set, so, like column 5 in SetSpreadStyle, it ignores G_Gaki.
            FpSpread1.CustomCellSetText(ii, 6, _
                                        CellHorizontalAlignment.Left, CellVerticalAlignment.Top, TextOrientation.TextHorizontal, True, True, _
                                        "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, True)
            DirectCast(FpSpread1_Sheet1.Cells(ii, 6).CellType, TextCellType).FocusPosition = _
                FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.UpperLeft

            ' Every data row gets height 60 here, because this routine has no mode switch.
            FpSpread1_Sheet1.Rows(ii).Height = 60.0F

            ' On the last row, columns 2, 5 and 6 pass True as the third flag, columns 0, 1 and 3
            ' pass False, and column 4 depends on Gakisei.
            If ii = FpSpread1_Sheet1.RowCount - 1 Then
                FpSpread1.CustomCellSetLineOnly(ii, 0, Color.Black, 1, False, False, False, True)
                FpSpread1.CustomCellSetLineOnly(ii, 1, Color.Black, 1, False, False, False, True)
                FpSpread1.CustomCellSetLineOnly(ii, 2, Color.Black, 1, False, False, True, True)

                FpSpread1.CustomCellSetLineOnly(ii, 3, Color.Black, 1, False, False, False, True)
                ' Column 4's third flag is False when Gakisei equals the ID of 学期制.一括, whatever
                ' the mode. The matching check in SetSpreadStyle also requires the mode not to be
                ' 家庭情報.
                If G_TC.D_TC_INFO.Gakisei = InputCharTypeExtend.ToID(学期制.一括) Then
                    FpSpread1.CustomCellSetLineOnly(ii, 4, Color.Black, 1, False, False, False, True)
                Else
                    FpSpread1.CustomCellSetLineOnly(ii, 4, Color.Black, 1, False, False, True, True)
                End If
                FpSpread1.CustomCellSetLineOnly(ii, 5, Color.Black, 1, False, False, True, True)
                FpSpread1.CustomCellSetLineOnly(ii, 6, Color.Black, 1, False, False, True, True)
            Else
                ' Non-last rows use the same per-column third flags as the last row, with the
                ' fourth flag False throughout.
                FpSpread1.CustomCellSetLineOnly(ii, 0, Color.Black, 1, False, False, False, False)
                FpSpread1.CustomCellSetLineOnly(ii, 1, Color.Black, 1, False, False, False, False)
                FpSpread1.CustomCellSetLineOnly(ii, 2, Color.Black, 1, False, False, True, False)
                FpSpread1.CustomCellSetLineOnly(ii, 3, Color.Black, 1, False, False, False, False)
                If G_TC.D_TC_INFO.Gakisei = InputCharTypeExtend.ToID(学期制.一括) Then
                    FpSpread1.CustomCellSetLineOnly(ii, 4, Color.Black, 1, False, False, False, False)
                Else
                    FpSpread1.CustomCellSetLineOnly(ii, 4, Color.Black, 1, False, False, True, False)
                End If
                FpSpread1.CustomCellSetLineOnly(ii, 5, Color.Black, 1, False, False, True, False)
                FpSpread1.CustomCellSetLineOnly(ii, 6, Color.Black, 1, False, False, True, False)
            End If

        Next

    End Sub
End Class
