' Exports class-wide pupil records to Excel templates and saves pupil data, working from a
' DataTable whose first row supplies the sheet's header values. Each export asks for a save path,
' opens the template there, and writes header cells into rows 1 and 3. It then writes one
' worksheet row per DataRow starting at row 5, draws borders, saves, and shows a completion
' message. The body export fills 35 columns (A–AI) across three terms, and the fitness export
' fills 20 columns (A–T). ProcExecute writes the edited data in one transaction, SetListJido fills
' the pupil list and picks an initial pupil, and ControlTab switches the date boxes shown for each
' tab.
Option Strict On
Option Explicit On

Imports ComControl.ComControl
Imports ComClass.C_CL
Imports ComDB.DBGlobal
Imports ComShare.MS
Imports ComControl
Imports FarPoint.Win.Spread
Imports ComShare

Partial Public Class F_JidouBody
    Inherits ComControl.ComHimaFormC

#Region "部品の定義"

    ''' <summary>
    ''' Pupil list control filled by SetListJido; its selected value is copied into _JidoId.
    ''' </summary>
    Friend WithEvents lstJido As ComControl.ComListJido

#End Region

#Region "フォームで使用する変数の宣言(ユーザー任意)"
    ''' <summary>
    ''' Template name for the body-record export; its base name also becomes the suggested save file
    ''' name.
    ''' </summary>
    Private ReadOnly EXL_TMP_FILE_SIN As String = "身体の記録一覧.xlsx"
    ''' <summary>
    ''' Template name for the fitness-record export, used the same way by ProcExcelAllTai.
    ''' </summary>
    Private ReadOnly EXL_TMP_FILE_TAI As String = "体力の記録一覧.xlsx"

#End Region

#Region "独自の処理（クラス、サブルーチン、ファンクション）"

#Region "Excel書き込み 2行表記"

    ''' <summary>
    ''' Writes the body-record sheet, one pupil per row, with height, weight, sitting height, eye,
    ''' ear and note values for three terms each. dt.Rows(0) is read inside the Try, so an empty
    ''' table raises there, and the book is closed unsaved before the error is passed on.
    ''' </summary>
    Private Sub ProcExcelAllSin(dt As DataTable)
        Dim LS_TMP_FILE As String
        Dim LS_INITIALFILE As String
        Dim LS_PATH_ERRMSG As String
        Dim LS_Prefix As String

        LS_TMP_FILE = String.Empty
        LS_INITIALFILE = String.Empty

        LS_TMP_FILE = Me.EXL_TMP_FILE_SIN

        ' Builds the suggested file name with a class prefix. For example, with Nen 3 and Kumi 2
        ' the name becomes "3年2組_身体の記録一覧.xlsx".
        LS_INITIALFILE = IO.Path.GetFileNameWithoutExtension(LS_TMP_FILE) & ".xlsx"

        LS_Prefix = C_CL.D_CL_INFO.Nen & "年" & C_CL.D_CL_INFO.Kumi & "組_"
        LS_INITIALFILE = LS_Prefix & LS_INITIALFILE

        ' The dialog result is used directly as the path given to OpenBook; an empty or null
        ' result skips the whole export and shows no message.
        LS_PATH_ERRMSG = clsUtil.ExcelSaveFileDialog(Me, LS_TMP_FILE, LS_INITIALFILE)

        If String.IsNullOrEmpty(LS_PATH_ERRMSG) = False Then

            '書き込み行
            Dim rowIndex As Integer

            'シート設定
            '-------------------------------------------------------
            'テンプレートBook OPEN
            XlsCreator1.OpenBook(LS_PATH_ERRMSG, String.Empty)
            '-------------------------------------------------------
            Try

            'シートネームとタイトルは後で設定する
            XlsCreator1.SheetName = dt.Rows(0).Item("ClassName").ToString
            ' The class name fills both the sheet tab and cell F1. Row 3 repeats the three term
            ' names once per measurement group, and each group has its own column layout.
            XlsCreator1.Cell("F1").Value = dt.Rows(0).Item("ClassName").ToString

            XlsCreator1.Cell("AI1").Value = dt.Rows(0).Item("OutputDate").ToString
            XlsCreator1.Cell("F3").Value = dt.Rows(0).Item("GakkiName1").ToString
            XlsCreator1.Cell("G3").Value = dt.Rows(0).Item("GakkiName2").ToString
            XlsCreator1.Cell("H3").Value = dt.Rows(0).Item("GakkiName3").ToString
            XlsCreator1.Cell("I3").Value = dt.Rows(0).Item("GakkiName1").ToString
            XlsCreator1.Cell("J3").Value = dt.Rows(0).Item("GakkiName2").ToString
            XlsCreator1.Cell("K3").Value = dt.Rows(0).Item("GakkiName3").ToString
            XlsCreator1.Cell("L3").Value = dt.Rows(0).Item("GakkiName1").ToString
            XlsCreator1.Cell("M3").Value = dt.Rows(0).Item("GakkiName2").ToString
            XlsCreator1.Cell("N3").Value = dt.Rows(0).Item("GakkiName3").ToString
            XlsCreator1.Cell("O3").Value = dt.Rows(0).Item("GakkiName1").ToString
            XlsCreator1.Cell("R3").Value = dt.Rows(0).Item("GakkiName2").ToString
            XlsCreator1.Cell("U3").Value = dt.Rows(0).Item("GakkiName3").ToString
            XlsCreator1.Cell("X3").Value = dt.Rows(0).Item("GakkiName1").ToString
            XlsCreator1.Cell("AA3").Value = dt.Rows(0).Item("GakkiName2").ToString
            XlsCreator1.Cell("AD3").Value = dt.Rows(0).Item("GakkiName3").ToString
            XlsCreator1.Cell("AG3").Value = dt.Rows(0).Item("GakkiName1").ToString
            XlsCreator1.Cell("AH3").Value = dt.Rows(0).Item("GakkiName2").ToString
            XlsCreator1.Cell("AI3").Value = dt.Rows(0).Item("GakkiName3").ToString

            ' Row 4 is the last header row, so the first pupil lands on row 5. For example, 12
            ' rows give endRowIndex 16, and rows 5 to 16 are formatted.
            rowIndex = 4
            Dim endRowIndex = rowIndex + dt.Rows.Count
            ' Formatting is applied only when at least one data row exists (endRowIndex of 5 or
            ' more).
            If endRowIndex >= 5 Then
                'セルの罫線をすべて設定
                XlsCreator1.Cell("A" & (rowIndex + 1).ToString() & ":AI" & endRowIndex.ToString()).Attr.Box(
                    AdvanceSoftware.ExcelCreator.BoxType.Ltc,
                    AdvanceSoftware.ExcelCreator.BorderStyle.Hair,
                    AdvanceSoftware.ExcelCreator.xlColor.Automatic)
                '外枠を設定
                XlsCreator1.Cell("A" & (rowIndex + 1).ToString() & ":AI" & endRowIndex.ToString()).Attr.Box(
                    AdvanceSoftware.ExcelCreator.BoxType.Box,
                    AdvanceSoftware.ExcelCreator.BorderStyle.Thin,
                    AdvanceSoftware.ExcelCreator.xlColor.Automatic)

                ' F–N hold the three-term height, weight and sitting values, which are centred.
                ' O–AF are right-aligned, O–W use a smaller 9-point font, and the AG–AI note
                ' columns are left-aligned.
                XlsCreator1.Cell("F" & (rowIndex + 1).ToString() & ":N" & endRowIndex.ToString()).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Centering
                XlsCreator1.Cell("O" & (rowIndex + 1).ToString() & ":AF" & endRowIndex.ToString()).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                XlsCreator1.Cell("O" & (rowIndex + 1).ToString() & ":W" & endRowIndex.ToString()).Attr.FontPoint = 9.0
                XlsCreator1.Cell("AG" & (rowIndex + 1).ToString() & ":AI" & endRowIndex.ToString()).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
            End If

            For Each dr As DataRow In dt.Rows
                rowIndex += 1

                ' rowIndex is incremented first, so the test is true for rows 9, 14, 19 and so on.
                ' A thin bottom line therefore marks every fifth pupil.
                If (rowIndex - 4) Mod 5 = 0 Then
                    XlsCreator1.Cell("A" & rowIndex & ":AI" & rowIndex).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Automatic)
                End If

                ' ExlR1C1ToA1 turns a row and column number into an A1 address, so columns 1 to 35
                ' cover A to AI. The column order here must match the template's header layout.
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 1)).Value = dr.Item("Syuseki").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 2)).Value = dr.Item("SeitoName").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 3)).Value = dr.Item("Seinen").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 4)).Value = dr.Item("Seituki").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 5)).Value = dr.Item("Seihi").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 6)).Value = dr.Item("Height1").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 7)).Value = dr.Item("Height2").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 8)).Value = dr.Item("Height3").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 9)).Value = dr.Item("Weight1").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 10)).Value = dr.Item("Weight2").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 11)).Value = dr.Item("Weight3").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 12)).Value = dr.Item("Zako1").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 13)).Value = dr.Item("Zako2").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 14)).Value = dr.Item("Zako3").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 15)).Value = dr.Item("Eye1R").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 16)).Value = dr.Item("Eye1L").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 17)).Value = dr.Item("Eye1B").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 18)).Value = dr.Item("Eye2R").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 19)).Value = dr.Item("Eye2L").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 20)).Value = dr.Item("Eye2B").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 21)).Value = dr.Item("Eye3R").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 22)).Value = dr.Item("Eye3L").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 23)).Value = dr.Item("Eye3B").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 24)).Value = dr.Item("Ear1R").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 25)).Value = dr.Item("Ear1L").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 26)).Value = dr.Item("Ear1B").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 27)).Value = dr.Item("Ear2R").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 28)).Value = dr.Item("Ear2L").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 29)).Value = dr.Item("Ear2B").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 30)).Value = dr.Item("Ear3R").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 31)).Value = dr.Item("Ear3L").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 32)).Value = dr.Item("Ear3B").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 33)).Value = dr.Item("Biko1").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 34)).Value = dr.Item("Biko2").ToString
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(rowIndex, 35)).Value = dr.Item("Biko3").ToString
            Next
            ' Closes the table with a thin line under the last written row.
            XlsCreator1.Cell("A" & rowIndex.ToString() & ":AI" & rowIndex.ToString()).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Automatic)

            ' The thin vertical lines after B, E, H, K, N, W and AF separate the name, birth date,
            ' and each measurement group. They are drawn from row 5 to the last data row.
            XlsCreator1.Cell("B5:B" & rowIndex.ToString()).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Automatic)
            XlsCreator1.Cell("E5:E" & rowIndex.ToString()).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Automatic)
            XlsCreator1.Cell("H5:H" & rowIndex.ToString()).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Automatic)
            XlsCreator1.Cell("K5:K" & rowIndex.ToString()).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Automatic)
            XlsCreator1.Cell("N5:N" & rowIndex.ToString()).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Automatic)
            XlsCreator1.Cell("W5:W" & rowIndex.ToString()).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Automatic)
            XlsCreator1.Cell("AF5:AF" & rowIndex.ToString()).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Automatic)
            Catch ex As Exception
                ' On any failure the book is closed without saving. The exception is then
                ' rethrown, so no success message appears.
                XlsCreator1.CloseBook(False)
                Throw
            End Try

            'テンプレートBOOKを閉じる
            XlsCreator1.CloseBook(True)

            ' The completion message is reached only after the save succeeds.
            clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.正常処理I0004)

        End If
    End Sub

    ''' <summary>
    ''' Writes the fitness-record sheet, one pupil per row with grip, sit-up, forward bend,
    ''' side-step, run, jump and throw results plus total and rating. It follows the same dialog,
    ''' open, fill and save order as ProcExcelAllSin, and it also needs at least one row because
    ''' dt.Rows(0) is read unconditionally.
    ''' </summary>
    Private Sub ProcExcelAllTai(dt As DataTable)
        Dim LS_TMP_FILE As String
        Dim LS_INITIALFILE As String
        Dim LS_PATH_ERRMSG As String
        Dim LS_Prefix As String

        LS_TMP_FILE = String.Empty
        LS_INITIALFILE = String.Empty

        LS_TMP_FILE = Me.EXL_TMP_FILE_TAI

        LS_INITIALFILE = IO.Path.GetFileNameWithoutExtension(LS_TMP_FILE) & ".xlsx"

        LS_Prefix = C_CL.D_CL_INFO.Nen & "年" & C_CL.D_CL_INFO.Kumi & "組_"
        LS_INITIALFILE = LS_Prefix & LS_INITIALFILE

        LS_PATH_ERRMSG = clsUtil.ExcelSaveFileDialog(Me, LS_TMP_FILE, LS_INITIALFILE)

        If String.IsNullOrEmpty(LS_PATH_ERRMSG) = False Then

            '書き込み行
            Dim rowIndex As Integer

            'シート設定
            '-------------------------------------------------------
            'テンプレートBook OPEN
            XlsCreator1.OpenBook(LS_PATH_ERRMSG, String.Empty)
            '-------------------------------------------------------

            'シートネームとタイトルは後で設定する
            XlsCreator1.SheetName = dt.Rows(0).Item("ClassName").ToString
            ' This layout carries one term name in F1, unlike the body sheet's three-term headers
            ' in row 3. The class name goes in H1 and the output date in T1.
            XlsCreator1.Cell("F1").Value = dt.Rows(0).Item("GakkiName").ToString
            XlsCreator1.Cell("H1").Value = dt.Rows(0).Item("ClassName").ToString

            XlsCreator1.Cell("T1").Value = dt.Rows(0).Item("OutputDate").ToString

            rowIndex = 4
            ' endRowIndex is the last data row, for example 4 + 30 = 34 for thirty pupils. The
            ' hair grid, thin outer box and thin line right of column B all cover A5 to that row.
            Dim endRowIndex = rowIndex + dt.Rows.Count
            '罫線設定
            'セルの罫線をすべて設定
            XlsCreator1.Cell("A5:T" & (endRowIndex).ToString()).Attr.Box(
                AdvanceSoftware.ExcelCreator.BoxType.Ltc,
                AdvanceSoftware.ExcelCreator.BorderStyle.Hair,
                AdvanceSoftware.ExcelCreator.xlColor.Automatic)
            '外枠を設定
            XlsCreator1.Cell("A5:T" & (endRowIndex).ToString()).Attr.Box(
                AdvanceSoftware.ExcelCreator.BoxType.Box,
                AdvanceSoftware.ExcelCreator.BorderStyle.Thin,
                AdvanceSoftware.ExcelCreator.xlColor.Automatic)
            '  出席番号に縦罫線（大）をつける
            XlsCreator1.Cell("B5:B" & (endRowIndex).ToString()).Attr.LineRight(
                        AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Automatic)

            For Each dr As DataRow In dt.Rows
                rowIndex += 1

                ' Most rows get a hair bottom line; rows 9, 14, 19 and so on get a thin one, which
                ' groups the pupils in fives.
                If (rowIndex - 4) Mod 5 <> 0 Then
                    XlsCreator1.Cell("A" & rowIndex & ":T" & rowIndex).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Automatic)
                Else
                    XlsCreator1.Cell("A" & rowIndex & ":T" & rowIndex).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Automatic)
                End If

                ' Cells are addressed by column letter directly here, in A–T order matching the
                ' template.
                XlsCreator1.Cell("A" & rowIndex).Value = dr.Item("Syuseki").ToString
                XlsCreator1.Cell("B" & rowIndex).Value = dr.Item("SeitoName").ToString
                XlsCreator1.Cell("C" & rowIndex).Value = dr.Item("Akuryoku1R").ToString
                XlsCreator1.Cell("D" & rowIndex).Value = dr.Item("Akuryoku2R").ToString
                XlsCreator1.Cell("E" & rowIndex).Value = dr.Item("Akuryoku1L").ToString
                XlsCreator1.Cell("F" & rowIndex).Value = dr.Item("Akuryoku2L").ToString
                XlsCreator1.Cell("G" & rowIndex).Value = dr.Item("AkuryokuAvg").ToString
                XlsCreator1.Cell("H" & rowIndex).Value = dr.Item("Jyotai").ToString
                XlsCreator1.Cell("I" & rowIndex).Value = dr.Item("Zenkutsu1").ToString
                XlsCreator1.Cell("J" & rowIndex).Value = dr.Item("Zenkutsu2").ToString
                XlsCreator1.Cell("K" & rowIndex).Value = dr.Item("Hanpuku1").ToString
                XlsCreator1.Cell("L" & rowIndex).Value = dr.Item("Hanpuku2").ToString
                XlsCreator1.Cell("M" & rowIndex).Value = dr.Item("Run20M").ToString
                XlsCreator1.Cell("N" & rowIndex).Value = dr.Item("Run50M").ToString
                XlsCreator1.Cell("O" & rowIndex).Value = dr.Item("Habatobi1").ToString
                XlsCreator1.Cell("P" & rowIndex).Value = dr.Item("Habatobi2").ToString
                XlsCreator1.Cell("Q" & rowIndex).Value = dr.Item("SoftBall1").ToString
                XlsCreator1.Cell("R" & rowIndex).Value = dr.Item("SoftBall2").ToString
                XlsCreator1.Cell("S" & rowIndex).Value = dr.Item("Gokei").ToString
                XlsCreator1.Cell("T" & rowIndex).Value = dr.Item("Hyoka").ToString
            Next
            ' rowIndex stays 4 only when no row was written, so the final thin line is drawn only
            ' after at least one pupil.
            If rowIndex > 4 Then
                XlsCreator1.Cell("A" & (rowIndex).ToString() & ":T" & (rowIndex).ToString()).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Automatic)
            End If

            'テンプレートBOOKを閉じる
            XlsCreator1.CloseBook(True)

            clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.正常処理I0004)

        End If
    End Sub

#End Region

#Region "GET/SET"

    ''' <summary>対象の生徒のGET/SET/RECOVER</summary>
    ''' <remarks></remarks>
    Private Function ProcExecute() As Boolean
        ' Both setters run before the connection opens, so the update calls below work with
        ' whatever state they leave.
        Call Me.SetJD_BASE()
        Call Me.SetJD_INFO(False)

        ' The connection is closed in Finally whether the transaction commits or fails. The
        ' function either returns True after Commit or throws, so it never returns False.
        Try
            Call G_DB.Connect()
            Try
                ' The four updates run inside one transaction, so a failure in any of them rolls
                ' back the earlier ones as well.
                Call G_DB.BeginTransaction()

                '体力測定用差分マスタの更新（2011/03/16追加）
                G_SY.L_SY_TAIRYOKU2.updateM_TAIRYOKU2()

                '自動身体情報の更新（2011/03/16追加）
                C_CL.L_JD_BASE.updateD_JIDO(G_TC.D_TC_INFO)

                '自動身体情報Info(履歴)の更新
                C_CL.L_JD_INFO.updateD_JIDO_INFO()

                'PRINT_DEFAULT の更新
                G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()

                Call G_DB.Commit()
                Return True
            Catch ex As Exception
                ' The rollback is followed by a rethrow so the caller sees the original error.
                ' Finally still disconnects afterwards.
                Call G_DB.RollBack()
                Throw
            End Try
        Finally
            Call G_DB.DisConnect(True)
        End Try
    End Function

#End Region

#Region "表示設定"
    ''' <summary>
    ''' Fills cmbSex with the shared sex choices.
    ''' </summary>
    Private Sub CreateComboBox()
        G_SY.SetSexCombo(Me.cmbSex)
    End Sub

    ''' <summary>
    ''' Binds the pupil list to L_JD_BASE, then selects the first entry whose TenFlg is not 1 and
    ''' records that pupil in _JidoId.
    ''' </summary>
    Private Sub SetListJido()
        lstJido.SetListJido(C_CL.L_JD_BASE)

        ' With an empty list, nothing is selected and _JidoId keeps its previous value.
        If C_CL.L_JD_BASE.LIST.Count > 0 Then
            For Each wkJdBase As ComClass.JD_BASE In C_CL.L_JD_BASE.LIST
                If wkJdBase.TenFlg <> 1 Then
                    '測定中以外のものは選択
                    lstJido.SelectedValue = wkJdBase.JidoId
                    ' Exit For keeps the earliest matching entry, so list order decides which
                    ' pupil is shown first.
                    Exit For
                End If
            Next
            ' _JidoId takes whatever lstJido.SelectedValue holds at this point, even if no entry
            ' passed the TenFlg test inside the loop.
            _JidoId = lstJido.SelectedValue
        End If

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' タブを制御する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlTab()
        ' TabPage1 shows the body-record date boxes. TabPage2 shows the fitness date boxes and
        ' btnHyokaFnc. Any other selected tab hides all seven controls.
        Me.txtSinnen.Visible = (Me.TabControl1.SelectedTab Is Me.TabPage1)
        Me.txtSintuki.Visible = (Me.TabControl1.SelectedTab Is Me.TabPage1)
        Me.txtSinhi.Visible = (Me.TabControl1.SelectedTab Is Me.TabPage1)
        Me.txtTainen.Visible = (Me.TabControl1.SelectedTab Is Me.TabPage2)
        Me.txtTaituki.Visible = (Me.TabControl1.SelectedTab Is Me.TabPage2)
        Me.txtTaihi.Visible = (Me.TabControl1.SelectedTab Is Me.TabPage2)
        Me.btnHyokaFnc.Visible = (Me.TabControl1.SelectedTab Is Me.TabPage2)
    End Sub
End Class
