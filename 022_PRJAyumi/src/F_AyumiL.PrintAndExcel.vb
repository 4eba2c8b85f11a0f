' Runs the print and Excel-export commands of this form through the F_PrintSetteiAyumi settings
' dialog. Both commands fill the dialog the same way: the launch mode picks the print mode and
' form name, and the grid and title are passed in. Printing also sets page orientation from the
' viewpoint layout and hooks the header/footer request event. After an OK, printing reshapes the
' title area of the worksheet and then always reloads the grid; export hands off to a
' layout-specific routine.
Imports System.Windows.Forms
Imports ComNum.Ayumi
Imports ComNum.ConstAyumi
Imports ExcelCreator

Imports FarPoint.Win.Spread
Imports ComNum
Imports ComNum.Nenji
Imports ComNum.ValidateAyumi
Imports ComNum.DBKAWASE

Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

    Private Sub ProcPrint()
        FpSpreadGak.CustomResetBackColor(FpSpreadGak.ActiveSheet.ActiveCell, True)

        Using f As New F_PrintSetteiAyumi()
            ' The handler lets the dialog ask this form for header/footer text; it is detached
            ' before the Using block disposes the dialog.
            AddHandler f.RequestHeaderFooterString, AddressOf F_PrintSetteiAyumi_RequestHeaderFooterString
            f._TC_PRINT_DEFAULT = _TC_PRINT_DEFAULT
            f.ExecMode = F_PrintSetteiAyumi.起動モード.印刷

            Select Case _ExecMode
                Case 起動モード.通知表
                    f.PrintMode = F_PrintSetteiAyumi.印刷モード.学習
                Case 起動モード.指導要録
                    f.PrintMode = F_PrintSetteiAyumi.印刷モード.指導要録
            End Select

            f.FpSpread = Me.FpSpreadGak
            f.Title = Me.Title & Me.SubTitle

            Select Case _ExecMode
                Case 起動モード.通知表
                    f.FormName = "F_AyumiL"
                Case 起動モード.指導要録
                    f.FormName = "F_SidoL"
            End Select
            'ここではコメントの位置を決める事が出来ない(全部この縦型でよいのなら作るけど)
            Select Case _Disp
                Case 観点の位置.左側
                    f.Orientation = PrintOrientation.Portrait
                Case 観点の位置.上側
                    f.Orientation = PrintOrientation.Landscape
            End Select

            If f.ShowDialog(Me.GetWindow()) = Windows.Forms.DialogResult.OK Then
                ' The worksheet is reshaped only when the dialog returns OK in report-card mode.
                If _ExecMode = F_AyumiL.起動モード.通知表 Then
                    'ワークシートの更新
                    Select Case _Disp
                        Case 観点の位置.左側
                            ' One column is deleted at COL_Title1, then the first three columns
                            ' are frozen.
                            FpSpreadGak.ActiveSheet.Columns.Remove(COL_Title1, 1)
                            FpSpreadGak.ActiveSheet.FrozenColumnCount = 3
                            FpSpreadGak.ActiveSheet.Columns(COL_Title1).Visible = True
                            FpSpreadGak.ActiveSheet.Columns(COL_Title2).Visible = True

                        Case 観点の位置.上側
                            FpSpreadGak.ActiveSheet.Rows.Remove(ROW_Title1, 1)
                            FpSpreadGak.ActiveSheet.FrozenRowCount = 3 '上側の場合は1と2を固定する
                            FpSpreadGak.ActiveSheet.Rows(ROW_Title1).Visible = True
                            FpSpreadGak.ActiveSheet.Rows(ROW_Title2).Visible = True
                    End Select

                    ' The same 3-row by 3-column title span is applied for both layouts.
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, COL_Title1).RowSpan = 3
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, COL_Title1).ColumnSpan = 3

                End If
            End If
            RemoveHandler f.RequestHeaderFooterString, AddressOf F_PrintSetteiAyumi_RequestHeaderFooterString
        End Using

        ' This reload runs whatever the dialog returned, so the grid is redrawn after any
        ' reshaping.
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)
    End Sub

    Private Sub ProcExcel()

        ' The result is kept so the export runs only after the dialog is disposed; it stays Cancel
        ' unless the dialog says otherwise.
        Dim r As System.Windows.Forms.DialogResult = DialogResult.Cancel
        Using f As New F_PrintSetteiAyumi()
            f._TC_PRINT_DEFAULT = _TC_PRINT_DEFAULT
            f.ExecMode = F_PrintSetteiAyumi.起動モード.Excel

            Select Case _ExecMode
                Case 起動モード.通知表
                    f.PrintMode = F_PrintSetteiAyumi.印刷モード.学習
                Case 起動モード.指導要録
                    f.PrintMode = F_PrintSetteiAyumi.印刷モード.指導要録
            End Select

            f.FpSpread = Me.FpSpreadGak
            f.Title = Me.Title & Me.SubTitle

            Select Case _ExecMode
                Case 起動モード.通知表
                    f.FormName = "F_AyumiL"
                Case 起動モード.指導要録
                    f.FormName = "F_SidoL"
            End Select

            r = f.ShowDialog(Me.GetWindow())
        End Using

        If r = Windows.Forms.DialogResult.OK Then
            ' Only the left and top layouts have an export routine; any other layout exports
            ' nothing.
            Select Case _Disp
                Case 観点の位置.左側
                    ProcExcelL()
                Case 観点の位置.上側
                    ProcExcelU()
            End Select
        End If
    End Sub

End Class
