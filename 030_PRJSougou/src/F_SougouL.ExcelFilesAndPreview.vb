' Builds the per-term Excel sheet of the class's 総合的な学習の時間 records, adds header text boxes to it
' through Excel automation, and drives the image preview and ending-word conversion for the
' sprBody grid. MakeExcelFile must run first. It fills the workbook through XlsCreator1, passes
' the sheet name back through prmSheetName, and inserts a tall first row when TC_PRINT_KENIN.S01
' is positive. MakeExcelFileKenin then reopens the same file in Excel, finds that sheet by name
' and places S01 pairs of text boxes in that row. RealPreview and the conversion handler both read
' the child id from column 8 of the active grid row.
#Region "Import"

Imports PRJ_Preview
Imports PRJ_Sido
Imports PRJ_TsutiSakusei
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports ComDB
Imports C_CL
Imports Microsoft.Office.Interop

#End Region

Partial Public Class F_SougouL
    Inherits ComControl.ComHimaFormC

#Region "Excel作成"

    ''' <summary>
    ''' 学期毎Excel作成処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MakeExcelFile(ByVal strExcelName As String, ByVal TC_PRINT_KENIN As ComTeacher.TC_PRINT_DEFAULT, ByRef prmSheetName As String)
        'Excel作成時に発生したエラーリストを初期化
        XlsCreateErrorList = New List(Of String)

        ' With no rows the method returns before any workbook is opened, so prmSheetName keeps its
        ' incoming value and the error check at the end is skipped.
        Using dtPrint As DataTable = GetPrintDataGaki()
            If dtPrint.Rows.Count = 0 Then Exit Sub
            With XlsCreator1
                .OpenBook(strExcelName)
                ' Only row 0 supplies the sheet name and the header and footer values below, so
                ' those columns are taken from the first record alone.
                .SheetName = dtPrint.Rows(0).Item("ClassName").ToString
                ' Passed back so MakeExcelFileKenin can find the same sheet by name.
                prmSheetName = .SheetName
                .Cell(clsUtil.ExlR1C1ToA1(1, 3)).Value = dtPrint.Rows(0).Item("ClassName").ToString
                ' The term name goes in row 1, column 4 in every case except AYUMI mode with all
                ' terms selected, where that cell is left as the template has it.
                If (_KidoModeKbn <> KidoMode.AYUMI) OrElse rdbGakiNow.Checked Then
                    .Cell(clsUtil.ExlR1C1ToA1(1, 4)).Value = dtPrint.Rows(0).Item("GakkiName").ToString
                End If
                ' In AYUMI mode row 2, columns 3 to 5 get headings. With all terms they come from
                ' Title1 to Title3 in the data; otherwise they come from the three Detail titles
                ' of G_Page(G_Nen).
                If _KidoModeKbn = KidoMode.AYUMI Then
                    If rdbGakiAll.Checked Then
                        .Cell(clsUtil.ExlR1C1ToA1(2, 3)).Value = dtPrint.Rows(0).Item("Title1").ToString
                        .Cell(clsUtil.ExlR1C1ToA1(2, 4)).Value = dtPrint.Rows(0).Item("Title2").ToString
                        .Cell(clsUtil.ExlR1C1ToA1(2, 5)).Value = dtPrint.Rows(0).Item("Title3").ToString
                    Else
                        .Cell(clsUtil.ExlR1C1ToA1(2, 3)).Value = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(0).Title
                        .Cell(clsUtil.ExlR1C1ToA1(2, 4)).Value = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(1).Title
                        .Cell(clsUtil.ExlR1C1ToA1(2, 5)).Value = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(2).Title
                    End If
                End If

                ' Data rows start at row 3, under the two header rows. After the loop ExRow is one
                ' past the last data row and positions the footer.
                Dim ExStartRow As Integer = 3 'データセット開始行
                Dim ExRow As Integer = ExStartRow
                For Each dr As DataRow In dtPrint.Rows
                    .Cell(clsUtil.ExlR1C1ToA1(ExRow, 1)).Value = dr("Syuseki").ToString 'No
                    .Cell(clsUtil.ExlR1C1ToA1(ExRow, 2)).Value = dr("SeitoName").ToString   '名前
                    .Cell(clsUtil.ExlR1C1ToA1(ExRow, 3)).Value = dr("SGnaiyo").ToString  '内容
                    .Cell(clsUtil.ExlR1C1ToA1(ExRow, 4)).Value = dr("SKanten").ToString      '観点
                    ' With all terms selected, the 内容 and 観点 values just written to columns 3 and
                    ' 4 are overwritten, so columns 3 to 5 hold SHyouka1 to SHyouka3.
                    If rdbGakiAll.Checked Then
                        .Cell(clsUtil.ExlR1C1ToA1(ExRow, 3)).Value = dr("SHyouka1").ToString
                        .Cell(clsUtil.ExlR1C1ToA1(ExRow, 4)).Value = dr("SHyouka2").ToString
                        .Cell(clsUtil.ExlR1C1ToA1(ExRow, 5)).Value = dr("SHyouka3").ToString
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(ExRow, 2, ExRow, 5)).Attr.LineRight(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))
                        ' The last data row and every row with ExRow Mod 5 = 2 get the 16777216
                        ' bottom style, and the rest get 117440512. Rows 7, 12 and 17 match, which
                        ' are the 5th, 10th and 15th records. With 12 records the last row is 14,
                        ' and it gets the 16777216 style too.
                        If ExRow = ExStartRow + dtPrint.Rows.Count - 1 OrElse ExRow Mod 5 = 2 Then
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(ExRow, 1, ExRow, 5)).Attr.LineBottom(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))
                        Else
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(ExRow, 1, ExRow, 5)).Attr.LineBottom(CType(117440512, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))
                        End If
                    Else
                        ' In the current-term layout the evaluation goes in column 5, and right
                        ' borders after columns 3 and 4 divide the three text columns.
                        .Cell(clsUtil.ExlR1C1ToA1(ExRow, 5)).Value = dr("SHyouka").ToString      '評価
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(ExRow, 2, ExRow, 5)).Attr.LineRight(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(ExRow, 3, ExRow, 3)).Attr.LineRight(CType(117440512, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(ExRow, 4, ExRow, 4)).Attr.LineRight(CType(117440512, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))
                        If ExRow = ExStartRow + dtPrint.Rows.Count - 1 OrElse ExRow Mod 5 = 2 Then
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(ExRow, 1, ExRow, 5)).Attr.LineBottom(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))
                        Else
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(ExRow, 1, ExRow, 5)).Attr.LineBottom(CType(117440512, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))
                        End If
                    End If
                    ' In both layouts these set the left edge of column 1, the right edge of
                    ' column 2 and the divider after column 1.
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(ExRow, 1, ExRow, 1)).Attr.LineLeft(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(ExRow, 2, ExRow, 2)).Attr.LineRight(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(ExRow, 1, ExRow, 1)).Attr.LineRight(CType(117440512, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))
                    ExRow += 1
                Next

                ' MENU mode puts the output date in the header at row 1, column 5, and it skips
                ' the footer, the row heights and the row insert.
                If _KidoModeKbn = KidoMode.MENU Then
                    .Cell(clsUtil.ExlR1C1ToA1(1, 5)).Value = dtPrint.Rows(0).Item("OutputDate").ToString
                Else
                    If rdbGakiAll.Checked Then
                        ' Under the two-term system the date goes under column 5. Otherwise it
                        ' goes under column 4 and ColumnDelete(4, 1) is called. MakeExcelFileKenin
                        ' tests the same condition to pick its starting column.
                        If DBGlobal.G_TC.D_TC_INFO.Gakisei.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.学期制.二学期制) Then
                            ' The footer sits one blank row below the data. With 30 records the
                            ' data fills rows 3 to 32, ExRow ends at 33 and the date lands in row
                            ' 34.
                            .Cell(clsUtil.ExlR1C1ToA1(ExRow + 1, 5)).Value = dtPrint.Rows(0).Item("OutputDate").ToString
                            .Cell(clsUtil.ExlR1C1ToA1(ExRow + 1, 5)).Attr.FontPoint = 11
                            .Cell(clsUtil.ExlR1C1ToA1(ExRow + 1, 5)).Attr.FontStyle = CType(1, AdvanceSoftware.ExcelCreator.FontStyle)
                            .Cell(clsUtil.ExlR1C1ToA1(ExRow + 1, 5)).Attr.HorizontalAlignment = CType(23, AdvanceSoftware.ExcelCreator.HorizontalAlignment)
                        Else
                            .Cell(clsUtil.ExlR1C1ToA1(ExRow + 1, 4)).Value = dtPrint.Rows(0).Item("OutputDate").ToString
                            .Cell(clsUtil.ExlR1C1ToA1(ExRow + 1, 4)).Attr.FontPoint = 11
                            .Cell(clsUtil.ExlR1C1ToA1(ExRow + 1, 4)).Attr.FontStyle = CType(1, AdvanceSoftware.ExcelCreator.FontStyle)
                            .Cell(clsUtil.ExlR1C1ToA1(ExRow + 1, 4)).Attr.HorizontalAlignment = CType(23, AdvanceSoftware.ExcelCreator.HorizontalAlignment)
                            .ColumnDelete(4, 1)
                        End If
                    Else
                        .Cell(clsUtil.ExlR1C1ToA1(ExRow + 1, 5)).Value = dtPrint.Rows(0).Item("OutputDate").ToString
                        .Cell(clsUtil.ExlR1C1ToA1(ExRow + 1, 5)).Attr.FontPoint = 11
                        .Cell(clsUtil.ExlR1C1ToA1(ExRow + 1, 5)).Attr.FontStyle = CType(1, AdvanceSoftware.ExcelCreator.FontStyle)
                        .Cell(clsUtil.ExlR1C1ToA1(ExRow + 1, 5)).Attr.HorizontalAlignment = CType(23, AdvanceSoftware.ExcelCreator.HorizontalAlignment)
                    End If

                    ' Sets the heights of the blank row and the date row under the data.
                    .Cell(CStr(ExRow + 1)).RowHeight = 13.5
                    .Cell(CStr(ExRow + 2)).RowHeight = 13.5
                    ' When S01 is positive, a row is inserted at the top and row 1 is made 65
                    ' high. The boxes added later, 16 plus 48 high from top 0, fit inside it. The
                    ' two original header rows become rows 2 and 3.
                    If CInt(TC_PRINT_KENIN.S01) > 0 Then
                        .RowInsert(0, 1)
                        .Cell(CStr(1)).RowHeight = 65
                    End If
                End If
                ' CloseBook runs before the error list is examined.
                .CloseBook(True)
            End With

            ' Messages gathered in XlsCreateErrorList during this call are raised together as one
            ' ApplicationException, one message per line. The list was reset at the top of the
            ' method.
            If XlsCreateErrorList.Count > 0 Then
                Throw New ApplicationException("ExcelCreatorエラー/ " & String.Join(vbCrLf, XlsCreateErrorList.ToArray))
            End If
        End Using
    End Sub

    ''' <summary>
    ''' 検印欄のテキストボックスを追加
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MakeExcelFileKenin(ByVal prmExcelName As String, ByVal TC_PRINT_KENIN As ComTeacher.TC_PRINT_DEFAULT, ByVal prmSheetName As String)
        ' S01 is the number of box pairs. At zero or less nothing is added and Excel is never
        ' started.
        If CInt(TC_PRINT_KENIN.S01) <= 0 Then Exit Sub
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim xlBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim xlRtxt2 As Microsoft.Office.Interop.Excel.Shape
        Dim xlRtxt As Microsoft.Office.Interop.Excel.Shape
        Dim xlFont As Microsoft.Office.Interop.Excel.Font
        Try
            ' Each Excel COM object obtained here is released in Finally, and the book is closed
            ' and the application quit there, even when a step throws.
            xlApp = New Microsoft.Office.Interop.Excel.Application()
            xlBook = xlApp.Workbooks.Open(prmExcelName)
            xlApp.ScreenUpdating = False
            xlSheet = xlBook.Worksheets.Item(prmSheetName)
            ' The boxes are laid right to left, starting 49 points left of column 6's left edge,
            ' so the first pair ends one point short of that column. For example, with column 6 at
            ' 500 the pairs start at 451, 403 and 355.
            Dim PointX As Integer = CInt(CType(xlSheet.Cells(1, 6), Microsoft.Office.Interop.Excel.Range).Left.ToString) - 48 - 1
            ' For all terms outside the two-term system the start is measured from ExcelCol.HYOKA
            ' instead. This matches the MakeExcelFile branch that calls ColumnDelete.
            If rdbGakiAll.Checked Then
                If DBGlobal.G_TC.D_TC_INFO.Gakisei.ToString <> CS.InputCharTypeExtend.ToID(CS.clsCst.学期制.二学期制) Then    '一般
                    PointX = CInt(CType(xlSheet.Cells(1, ExcelCol.HYOKA), Microsoft.Office.Interop.Excel.Range).Left.ToString) - 48 - 1
                End If
            End If
            ' Counting down places i = S01 rightmost, so i = 1 ends up leftmost. Each pair is a 48
            ' by 16 label at top 0 above a 48 by 48 box at top 16, and the lower box is given no
            ' text.
            For i As Integer = CInt(TC_PRINT_KENIN.S01) To 1 Step -1
                xlRtxt = xlSheet.Shapes.AddTextbox(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, PointX, 0, 48, 16)
                xlRtxt2 = xlSheet.Shapes.AddTextbox(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, PointX, 16, 48, 48)
                Try
                    Dim text As String = String.Empty
                    ' Label text comes from S02 to S06 for i from 1 to 5. Any higher i gets an
                    ' empty label.
                    Select Case i
                        Case 1
                            text = TC_PRINT_KENIN.S02
                        Case 2
                            text = TC_PRINT_KENIN.S03
                        Case 3
                            text = TC_PRINT_KENIN.S04
                        Case 4
                            text = TC_PRINT_KENIN.S05
                        Case 5
                            text = TC_PRINT_KENIN.S06
                    End Select
                    xlRtxt.TextFrame.Characters.Text = text

                    xlFont = xlRtxt.TextFrame.Characters.Font
                    xlFont.Name = "ＭＳ ゴシック"
                    xlFont.FontStyle = "標準"
                    xlFont.Size = 7
                    xlRtxt.TextFrame.MarginLeft = 0
                    xlRtxt.TextFrame.MarginRight = 0
                    xlRtxt.TextFrame.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                    xlRtxt.TextFrame.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
                Finally
                    ' The shape references are released on every pass, even when setting the text
                    ' or font throws.
                    If (Not xlRtxt Is Nothing) AndAlso System.Runtime.InteropServices.Marshal.IsComObject(xlRtxt) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlRtxt)
                    If (Not xlRtxt2 Is Nothing) AndAlso System.Runtime.InteropServices.Marshal.IsComObject(xlRtxt2) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlRtxt2)
                End Try
                PointX -= 48
            Next
            ' Rows 2 and 3, the original header rows after the insert, repeat at the top of each
            ' printed page.
            xlSheet.PageSetup.PrintTitleRows = "$2:$3"
            ' Saved here because Finally closes the book with False, which discards anything not
            ' yet saved.
            xlBook.Save()
            xlApp.ScreenUpdating = True
        Catch ex As Exception
            Throw ex
        Finally
            If (Not xlSheet Is Nothing) Then
                If System.Runtime.InteropServices.Marshal.IsComObject(xlSheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlSheet)
            End If
            If (Not xlBook Is Nothing) Then
                xlBook.Close(False)
                If System.Runtime.InteropServices.Marshal.IsComObject(xlBook) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlBook)
            End If
            If (Not xlApp Is Nothing) Then
                xlApp.Quit()
                If System.Runtime.InteropServices.Marshal.IsComObject(xlApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlApp)
            End If
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Walks the whole control tree under Ctl recursively. Each control whose name starts with
    ''' chkImagePreview is set to the _Preview state with ＯＮ or ＯＦＦ as its caption. DirectCast
    ''' assumes every such control is a ComCheckBox.
    ''' </summary>
    Private Sub ControlCheckImagePreview(ByVal Ctl As Control)
        Dim MyControl As Control
        Dim prevLoadFlag As Boolean = _LoadFlag
        Try
            ' _LoadFlag stays set while the boxes are changed, and Finally restores its previous
            ' value even if a step throws.
            _LoadFlag = True
            For Each MyControl In Ctl.Controls
                If (MyControl.Name Like "chkImagePreview*") Then
                    If (_Preview = True) Then
                        DirectCast(MyControl, ComControl.ComCheckBox).Checked = True
                        DirectCast(MyControl, ComControl.ComCheckBox).Text = "ＯＮ"
                    Else
                        DirectCast(MyControl, ComControl.ComCheckBox).Checked = False
                        DirectCast(MyControl, ComControl.ComCheckBox).Text = "ＯＦＦ"
                    End If
                End If
                '再帰処理
                ControlCheckImagePreview(MyControl)
            Next

        Finally
            _LoadFlag = prevLoadFlag
        End Try
    End Sub

    Private Sub ControlCheckFontControl(ByVal chkObj As ComControl.ComCheckBox)
        Dim tName As String = chkObj.Name
        Select Case tName
            Case chkFontControl.Name
        End Select

        ' Keeps the caption in step with the state: ＯＮ when checked, ＯＦＦ otherwise.
        If chkObj.Checked Then
            chkObj.Text = "ＯＮ"
        Else
            chkObj.Text = "ＯＦＦ"
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while _Preview is off. For sprBody it first sets the term, child and form
    ''' details on the preview. For any other control the preview is shown with whatever it already
    ''' holds.
    ''' </summary>
    Private Sub RealPreview(ByVal ctlObj As Control, ByVal FocusFlg As Boolean)
        If _Preview = False Then Exit Sub

        _ImagePreview.Owner = Me

        ' Until the user moves the preview, it is placed relative to this form's lower right, 856
        ' in from the right edge and 418 up from the bottom. Once moved, it keeps its own
        ' position.
        If (_ImagePreview.PreviewMove = False) Then
            _ImagePreview.LocationX = Me.Location.X + Me.Width - 856
            _ImagePreview.LocationY = Me.Location.Y + Me.Height - 298 - 120
        Else
            _ImagePreview.LocationX = _ImagePreview.Location.X
            _ImagePreview.LocationY = _ImagePreview.Location.Y
        End If


        If ctlObj.Name = Me.sprBody.Name Then
            Dim intRow As Integer = Me.sprBody_Sheet1.ActiveRowIndex
            Dim intCol As Integer = Me.sprBody_Sheet1.ActiveColumnIndex
            ' Column 8 of the active row holds the id used to look up the child.
            Dim tJidoId As String = sprBody_Sheet1.Cells(intRow, 8).Text
            If rdbGakiNow.Checked Then
                _ImagePreview.学期 = G_Gaki
            Else
                ' For all terms, columns 5, 6 and 7 map to terms 1, 2 and 3. Any other column
                ' leaves 学期 as the previous call set it.
                Select Case intCol
                    Case 5
                        _ImagePreview.学期 = 1
                    Case 6
                        _ImagePreview.学期 = 2
                    Case 7
                        _ImagePreview.学期 = 3
                End Select
            End If
            '現在の学期のJD_INFOを取得し直す
            SetJD_INFO()
            _ImagePreview.児童 = C_CL.L_JD_BASE.FindData(tJidoId)
            _ImagePreview.図形名 = "総合的な学習の時間"
            _ImagePreview.FontControl = chkFontControl.Checked
            _ImagePreview.FormName = "総合的な学習の時間の記録"
        End If
        _ImagePreview.Show()
        _ImagePreview.RefreshView()
        ' FocusFlg gives focus back to the calling control after the preview is shown.
        If FocusFlg Then ctlObj.Focus()
    End Sub

    ''' <summary>語尾変換ボタンクリック時の処理</summary>
    Private Sub btn_SidoWordChanged_Click(sender As Object, e As EventArgs) Handles btnWordChanged.Click
        ' Undo/redo history is cleared before the dialog opens and again after OK, before any
        ' stored record is rewritten.
        Me.AllClearUndoRedo()

        Dim rtn As DialogResult = DialogResult.Cancel
        Using dlg As F_EndWordChangedSettei = New F_EndWordChangedSettei()
            If _KidoModeKbn = KidoMode.AYUMI Then
                dlg.kidoMode = F_EndWordChangedSettei.Mode.Ayumi
            Else
                dlg.kidoMode = F_EndWordChangedSettei.Mode.Other
            End If
            rtn = dlg.ShowDialog(Me)
            If rtn = DialogResult.OK Then
                Me.AllClearUndoRedo()
                'ユーザ情報の再取得
                SetJD_INFO()

                ' Walks every child of class G_ClassId, but only the children that pass the check
                ' below are converted.
                Dim Jdbase As ComClass.JD_BASE
                For Each Jdbase In C_CL.L_JD_BASE.FindList(G_ClassId)
                    '対象児童
                    Dim tJidoId As String = sprBody_Sheet1.Cells(sprBody_Sheet1.ActiveRowIndex, 8).Value
                    ' The target id comes from the active row and is the same on every pass.
                    ' Unless the dialog's Jido option is 当初からの児童, every other child is skipped, so
                    ' only the active row's child is converted.
                    If dlg.Jido <> F_PasteOption.児童.当初からの児童 AndAlso Jdbase.JidoId <> tJidoId Then
                        Continue For
                    End If

                    'JD_INFO
                    Select Case _KidoModeKbn
                        Case KidoMode.AYUMI
                            ' Each EndWordChanged is built from the field's text before any field
                            ' is reassigned, so each conversion starts from the stored value.
                            Dim wkJdAyumi As ComClass.JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(Jdbase.JidoId, G_Gaki)
                            Dim gosei1 As EndWordChanged = New EndWordChanged(wkJdAyumi.Sougou)         '内容
                            Dim gosei2 As EndWordChanged = New EndWordChanged(wkJdAyumi.SKanten)        '観点
                            Dim gosei3 As EndWordChanged = New EndWordChanged(wkJdAyumi.SHyouka)       '評価
                            wkJdAyumi.JidoId = Jdbase.JidoId
                            ' With the current term selected all three fields are converted. For
                            ' all terms only SHyouka is converted.
                            If rdbGakiNow.Checked Then
                                wkJdAyumi.Sougou = gosei1.getEndWordChanged(CType(dlg.changedDto, SidoWordChangedDto))
                                wkJdAyumi.SKanten = gosei2.getEndWordChanged(CType(dlg.changedDto, SidoWordChangedDto))
                            End If
                            wkJdAyumi.SHyouka = gosei3.getEndWordChanged(CType(dlg.changedDto, SidoWordChangedDto))
                            ' JidoId was just copied from Jdbase, so the record is saved whenever
                            ' the class list gives a non-empty id.
                            If String.IsNullOrEmpty(wkJdAyumi.JidoId) = False Then
                                C_CL.L_JD_AYUMI_JIDO.SetData(wkJdAyumi)
                            End If

                        Case KidoMode.MENU, KidoMode.SIDO, KidoMode.OTHER

                            ' Outside AYUMI mode the G_Gaki record is converted in all three
                            ' fields and saved only when its own JidoId is non-empty. After the
                            ' loop ProcSearch reloads the grid so it shows the converted text.
                            Dim wkJdInfo As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(G_Gaki, Jdbase.JidoId)
                            Dim gosei1 As EndWordChanged = New EndWordChanged(wkJdInfo.SGnaiyo)         '内容
                            Dim gosei2 As EndWordChanged = New EndWordChanged(wkJdInfo.SKanten)        '観点
                            Dim gosei3 As EndWordChanged = New EndWordChanged(wkJdInfo.SHyouka)       '評価
                            wkJdInfo.SGnaiyo = gosei1.getEndWordChanged(CType(dlg.changedDto, SidoWordChangedDto))
                            wkJdInfo.SKanten = gosei2.getEndWordChanged(CType(dlg.changedDto, SidoWordChangedDto))
                            wkJdInfo.SHyouka = gosei3.getEndWordChanged(CType(dlg.changedDto, SidoWordChangedDto))
                            If String.IsNullOrEmpty(wkJdInfo.JidoId) = False Then
                                C_CL.L_JD_INFO.SetData(wkJdInfo)
                            End If
                    End Select

                Next

                '表示データ再取得/設定
                ProcSearch(画面表示理由.印刷前, Nothing)
            End If
        End Using
    End Sub
End Class
