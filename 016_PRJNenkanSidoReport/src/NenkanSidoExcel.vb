' Produces the monthly unit-allocation workbooks of the annual teaching plan in two layouts:
' months across the columns with subjects down the rows, or months down the rows with subjects
' across the columns. For each layout, a public wrapper fills a DIC_REP_MONTH and a
' LIST_REP_KAMOKU from TCN and CL, and stops if no requested month has school days. It then calls
' an overload that asks for a save path, opens the template, and writes the title, headers and
' body. The hour columns (OutputTangenJisuu) and the totals rows (OutputFooter) come after the
' body, because they address cells through the R1/R2 and C1/C2 values of the month and subject
' objects. When the morality row is requested, the saved file is reopened to fill it; otherwise
' row 2 is deleted before saving.
Imports ComDB.clsDB
Imports ComDB.DBGlobal

Imports ComClass
Imports ComShare.clsCst
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports ComShare.MS.clsMsg

Imports ComTeacher.TCN
Imports GrapeCity.ActiveReports
Imports ComTeacher

Imports PRJ_Syuuan.GetKijuns

''' <summary>
''' Holds only Shared procedures and no fields, so they share data through their arguments, the
''' ExcelUtility they write into, and program globals such as G_Nendo, G_TeacherKbn and C_授業日数ゼロ月.
''' </summary>
Public Class NenkanSidoExcel

    ''' <summary>
    ''' Builds the heading from the fiscal year and grade, each converted to full-width digits by
    ''' StrConv vbWide, then appends a report name chosen by intKind. For example, intNen 3 becomes
    ''' "３年 ".
    ''' </summary>
    Private Shared Function GetTitle(ByVal intKind As Integer, ByVal intNen As Integer) As String
        GetTitle = StrConv(G_Nendo.ToString, vbWide) & "年度 " & StrConv(intNen.ToString, vbWide) & "年 "

        ' Kinds 2 and 3 give the same name, as do 4 and 5. Any other kind returns only the year
        ' and grade prefix.
        Select Case intKind
            Case 1 : GetTitle = GetTitle & "年間指導計画表"
            Case 2 : GetTitle = GetTitle & "月別単元配当表"
            Case 3 : GetTitle = GetTitle & "月別単元配当表"
            Case 4 : GetTitle = GetTitle & "道徳別葉"
            Case 5 : GetTitle = GetTitle & "道徳別葉"
        End Select

    End Function

    ''' <summary>
    ''' Puts the heading in row 1 column 1 and the caller's text in row 1 column 5. Both are left
    ''' aligned, unwrapped, bold and sized by E_月横タイトルフォントサイズ; the vertical layout uses the same
    ''' size.
    ''' </summary>
    Private Shared Sub SetTitle(ByVal xls As ExcelUtility, ByVal intKind As Integer, ByVal intNen As Integer, ByVal strClass As String)

        With xls
            '学年とタイトル
            .SetValue(1, 1, False, False, GetTitle(intKind, intNen))
            .HorizontalAlignment(1, 1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
            .VerticalAlignment(1, 1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            .WrapText(1, 1) = False
            .FontSize(1, 1) = E_月横タイトルフォントサイズ
            .Cell(clsUtil.ExlR1C1ToA1(1, 1)).Attr.FontStyle = AdvanceSoftware.ExcelCreator.FontStyle.Bold

            '組
            .SetValue(1, 5, False, False, strClass)
            .HorizontalAlignment(1, 5) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
            .VerticalAlignment(1, 5) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            .WrapText(1, 5) = False
            .FontSize(1, 5) = E_月横タイトルフォントサイズ
            .Cell(clsUtil.ExlR1C1ToA1(1, 5)).Attr.FontStyle = AdvanceSoftware.ExcelCreator.FontStyle.Bold
        End With

    End Sub

    ''' <summary>
    ''' Horizontal-month writer. It returns False only when the save dialog is cancelled. Otherwise
    ''' it builds and saves the workbook, shows MSG_EXIST_EXCEL and returns True. Subjects run down
    ''' from row 6, and each takes as many rows as kmk.GetDataCount reports for lstMonth.
    ''' </summary>
    Public Shared Function 月別単元配当表1(ByVal xls As ExcelUtility, ByVal frm As Form, ByVal CL As CL,
                                           ByVal prmTeacherNm As String, ByVal prmKumi As String, ByVal intNen As Integer,
                                           ByVal prnMonth As DIC_REP_MONTH, ByVal lstKamoku As LIST_REP_KAMOKU,
                                           ByVal lstMonth As List(Of Integer), ByVal blnDotoku As Boolean, ByVal blnPrintDate As Boolean) As Boolean

        Const TemplateName As String = "年間指導計画_月別単元配当表月横.xlsx"

        'ダイアログを表示させ、保存するファイルを取得する。
        '初期表示時のファイル名は引数で受け取る。
        Dim SaveName As String
        ' The default file name includes the grade. It is dropped when G_TeacherKbn equals the ID
        ' for 先生区分.学年.
        SaveName = "月別単元配当表（横月・" & intNen.ToString & "年）.xlsx"
        If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(CS.先生区分.学年) Then
            SaveName = "月別単元配当表（横月）.xlsx"
        End If

        Dim strSavePath As String = clsUtil.ExcelSaveFileDialogEx(frm, TemplateName, SaveName)

        ' An empty path means the dialog was cancelled; the return happens before any book is
        ' opened.
        If strSavePath = "" Then Return False

        Dim intRow As Integer
        Dim intRow1 As Integer
        Dim intFirstRow As Integer
        Dim lstMonthDataCellHeight As List(Of Integer())
        Dim MonthDataCellHeight As Single
        Dim CalcRowHeight As Single
        Dim KamokuHeight As Single
        Dim sngColWidth1 As Single
        Dim sngColWidth2 As Single
        Dim sngColWidth3 As Single
        Dim sngColWidth4 As Single
        Dim Title As String
        Dim jidoinfo As JD_BASE
        Dim kmk As REP_KAMOKU
        Dim DataCount As Integer
        Dim blnFirst As Boolean

        With xls
            Title = ""
            ' The teacher kind here comes from G_TC.D_TC_INFO.TeacherKbn. For 先生区分.担任 the text
            ' shows grade, class and teacher name; when G_JidoId is set, the grade comes from
            ' G_Nen and the child's name is appended. Every other kind shows only the teacher
            ' name.
            Select Case G_TC.D_TC_INFO.TeacherKbn.ToString
                Case CS.InputCharTypeExtend.ToID(CS.先生区分.担任)
                    If String.IsNullOrEmpty(G_JidoId) Then
                        Title = CL.D_CL_INFO.Nen.ToString & "年 " & prmKumi & "組　" & prmTeacherNm
                    Else
                        jidoinfo = CL.L_JD_BASE.FindData(G_JidoId)
                        Title = G_Nen.ToString & "年 " & prmKumi & "組　" & prmTeacherNm & "　児童名：" & jidoinfo.Name

                    End If
                Case Else
                    Title = prmTeacherNm
            End Select

            .DefFontName = E_月横フォント名
            .DefFontSize = E_月横データフォントサイズ
            ' The template in GL.Path.P_ExcelPass supplies the starting content; strSavePath is
            ' where CloseBook writes the result.
            .OpenBook(strSavePath, System.IO.Path.Combine(GL.Path.P_ExcelPass, TemplateName))

            ' Only for grades 1 and 2 with the morality row included is row 3 enlarged to 135.25.
            If blnDotoku Then
                '道徳行の大きさを行う
                If intNen = 1 Or intNen = 2 Then
                    .Cell(clsUtil.ExlR1C1ToA1(3, 1)).RowHeight = 135.25
                End If
            End If

            'テンプレートの単元名欄、指導時数欄、備考行、道徳行、教科の高さ取得
            MonthDataCellHeight = .Cell(clsUtil.ExlR1C1ToA1(6, 1)).RowHeight
            ' Template rows serve as size samples: row 6 for a data row, row 7 for a footer row
            ' and row 5 for the unit header row. Columns 2 to 5 give the widths passed to the
            ' month header writer. These values must be read before row 6 is resized below.
            CalcRowHeight = .Cell(clsUtil.ExlR1C1ToA1(7, 1)).RowHeight
            KamokuHeight = .Cell(clsUtil.ExlR1C1ToA1(5, 1)).RowHeight

            'テンプレートの月別の幅を取得
            sngColWidth1 = .Cell(clsUtil.ExlR1C1ToA1(1, 2)).ColWidth
            sngColWidth2 = .Cell(clsUtil.ExlR1C1ToA1(1, 3)).ColWidth
            sngColWidth3 = .Cell(clsUtil.ExlR1C1ToA1(1, 4)).ColWidth
            sngColWidth4 = .Cell(clsUtil.ExlR1C1ToA1(1, 5)).ColWidth

            .SheetName = "月別単元配当表（横月）"

            ' Kind 2 picks the monthly allocation name; the teacher/class text goes to column 5.
            SetTitle(xls, 2, intNen, Title)

            '月名，項目名出力()入力m月の幅，入力項目の幅，備考項目名の幅,道徳の教科項目かどうか()
            prnMonth.OutputExcel(xls, lstMonth, blnDotoku, sngColWidth1, sngColWidth2, sngColWidth3, sngColWidth4, 5)

            lstMonthDataCellHeight = New List(Of Integer())
            ' The body starts at row 6, the template's sample data row, just under the month
            ' header written at row 5.
            intFirstRow = 6
            intRow1 = intFirstRow
            blnFirst = True
            For Each kmk In lstKamoku

                ' The unit header row is written once, just above the first subject whose SeqNo1
                ' is non-zero. That row takes the row-5 sample height and pushes that subject and
                ' all later ones down by one row.
                If Not kmk.SeqNo1 = 0 Then
                    If blnFirst Then
                        xls(intRow1) = KamokuHeight
                        prnMonth.OutputTangenHeader(xls, lstMonth, blnDotoku, intRow1)
                        blnFirst = False

                        intRow1 = intRow1 + 1
                    End If
                End If

                ' The cursor moves down by DataCount after the subject is written. For example, a
                ' subject starting at row 7 with DataCount 3 uses rows 7 to 9, and the next
                ' subject starts at row 10.
                DataCount = kmk.GetDataCount(lstMonth)

                kmk.OutputExcel(xls, prnMonth, lstMonth, MonthDataCellHeight, blnDotoku, intRow1)

                intRow1 = intRow1 + DataCount
            Next

            ' intRow is the last body row; intRow1 is the first free row, where the footer begins.
            intRow = intRow1 - 1

            ' This overload (lstKamoku before lstMonth) fills the per-subject hour columns
            ' prnMonth.C1 and prnMonth.C2.
            OutputTangenJisuu(xls, CL, intNen, prnMonth, lstKamoku, lstMonth)

            ' Resolves to the footer overload with no grade argument, which takes three rows from
            ' intRow1, each sized to the row-7 sample height.
            OutputFooter(xls, CL, CalcRowHeight, intRow1, prnMonth, lstKamoku, lstMonth)

            '発行日付
            If blnPrintDate Then .SetPrintDate(1, prnMonth.C2)

            ' Without morality, row 2 is removed and everything below moves up one row; the two
            ' counters are reduced to match.
            If Not blnDotoku Then
                .RowDelete(2)
                intFirstRow = intFirstRow - 1
                intRow = intRow - 1
            End If

            ' CloseBook(True) writes the file to strSavePath. The morality step below reopens that
            ' file, so it has to come afterwards.
            .CloseBook(True)

            ' The morality contents fill row 3 from B3 to column prnMonth.C2. Row 3 is still in
            ' place because row 2 is deleted only when morality is off.
            If blnDotoku Then
                Dim StartAddress As String = "B3"
                Dim EndAddress As String = clsUtil.ExlR1C1ToA1(3, prnMonth.C2)
                Dim utl As XlsxUtility = New XlsxUtility
                utl.Open(strSavePath)
                utl.道徳内容項目一覧(G_SY, StartAddress, EndAddress, New Font(E_月横フォント名, 8.0!), intNen)
                utl.Save(strSavePath)
            End If

            ShowMessage(frm, メッセージID.MSG_EXIST_EXCEL)
        End With
        Return True
    End Function

    ''' <summary>
    ''' Horizontal-layout entry point: builds the month and subject data, then delegates to the
    ''' writer overload above. It returns False after MSG0043I when no month in lstMonth has a
    ''' positive DAYS.
    ''' </summary>
    Public Shared Function 月別単元配当表1(ByVal frm As Form, ByVal TCN As TCN, ByVal CL As CL,
                                          ByVal prmTeacherNm As String, ByVal prmKumi As String, ByVal intNen As Integer,
                                          ByVal lstKamoku As List(Of JD_MSUBJECT), ByVal lstMonth As List(Of Integer),
                                          ByVal blnDotoku As Boolean, ByVal blnPrintDate As Boolean, ByVal prmType As JISUU_STRING.Enum算出単位) As Boolean

        ' prmType is stored globally before any data is built, so the steps that follow see this
        ' run's choice.
        NenkanSidoGlobals.P_時数表記 = prmType

        Dim Xls As ExcelUtility = New ExcelUtility

        'データクラスにデータをセットする-月
        Dim prnMonth As DIC_REP_MONTH = New DIC_REP_MONTH
        prnMonth.SetMonthInfo(TCN)

        ' Counts the chosen months with at least one day. For example, if months 4 and 5 are
        ' chosen and both have DAYS 0, cnt stays 0 and the report stops before any dialog.
        Dim cnt As Integer = 0
        For Each intMonth As Integer In lstMonth
            Dim objMonth As REP_MONTH = prnMonth.Item(intMonth)
            If objMonth.DAYS > 0 Then
                cnt = cnt + 1
            End If
        Next

        If cnt = 0 Then
            ShowMessage(frm, メッセージID.MSG0043I, "出力")
            Return False
        End If

        'データクラスにデータをセットする-教科
        Dim lstKmk As LIST_REP_KAMOKU = New LIST_REP_KAMOKU
        ' Subjects are loaded first. The following calls then add units, weekly-plan units for
        ' lstMonth, and schedule data linked to prnMonth to the same list.
        lstKmk.SetKamokuInfo(TCN, CL, lstKamoku)

        'データクラスにデータをセットする-担任の指導計画
        lstKmk.SetTangenInfo(TCN, CL)
        lstKmk.SetSyuuanTangen(TCN, CL, lstMonth)

        'データクラスにデータをセットする-予定表
        lstKmk.SetYoteiInfo(TCN, prnMonth)

        Return 月別単元配当表1(Xls, frm, CL, prmTeacherNm, prmKumi, intNen, prnMonth, lstKmk, lstMonth, blnDotoku, blnPrintDate)

    End Function


    ''' <summary>
    ''' Vertical-month writer. Months run down from row 7, and each takes as many rows as
    ''' lstKamoku.GetDataCount gives for it; subject columns come from lstKamoku.OutputExcel. It
    ''' returns False only when the dialog is cancelled.
    ''' </summary>
    Public Shared Function 月別単元配当表2(ByVal xls As ExcelUtility, ByVal frm As Form, ByVal CL As CL,
                                            ByVal prmTeacherNm As String, ByVal prmKumi As String, ByVal intNen As Integer,
                                            ByVal prnMonth As DIC_REP_MONTH,
                                            ByVal lstKamoku As LIST_REP_KAMOKU, ByVal lstMonth As List(Of Integer),
                                            ByVal blnDotoku As Boolean, ByVal blnPrintDate As Boolean) As Boolean

        ' Uses the same template file as the horizontal layout.
        const TemplateName As String = "年間指導計画_月別単元配当表月横.xlsx"

        'ダイアログを表示させ、保存するファイルを取得する。
        '初期表示時のファイル名は引数で受け取る。
        Dim SaveName As String
        ' Follows the same naming rule as the horizontal layout, with 縦月 in the name instead.
        SaveName = "月別単元配当表（縦月・" & intNen.ToString & "年）.xlsx"
        If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(CS.先生区分.学年) Then
            SaveName = "月別単元配当表（縦月）.xlsx"
        End If

        Dim strSavePath As String = clsUtil.ExcelSaveFileDialogEx(frm, TemplateName, SaveName)

        If strSavePath = "" Then Return False

        Dim Title As String
        Dim jidoinfo As JD_BASE

        Dim MonthDataCellHeight As Single
        Dim KamokuHeight As Single
        Dim CalcRowHeight As Single
        Dim sngColWidth1 As Single
        Dim sngColWidth2 As Single
        Dim sngColWidth3 As Single
        Dim sngColWidth4 As Single

        Dim lstMonthDataCellHeight As List(Of Integer())
        Dim LoopRowCnt As Integer
        Dim DataCount As Integer
        Dim intRow1 As Integer
        Dim intRow2 As Integer
        Dim objMonth As REP_MONTH

        With xls
            Title = ""
            Select Case G_TC.D_TC_INFO.TeacherKbn.ToString
                Case CS.InputCharTypeExtend.ToID(CS.先生区分.担任)
                    If String.IsNullOrEmpty(G_JidoId) Then
                        Title = CL.D_CL_INFO.Nen.ToString & "年 " & prmKumi & "組　" & prmTeacherNm
                    Else
                        jidoinfo = CL.L_JD_BASE.FindData(G_JidoId)
                        Title = G_Nen.ToString & "年 " & prmKumi & "組　" & prmTeacherNm & "　児童名：" & jidoinfo.Name
                    End If
                Case Else
                    Title = prmTeacherNm
            End Select

            .DefFontName = E_月縦フォント名
            .DefFontSize = E_月縦データフォントサイズ
            ' The default font and size come from the 月縦 settings, not the 月横 ones.
            .OpenBook(strSavePath, System.IO.Path.Combine(GL.Path.P_ExcelPass, TemplateName))


            ' Enlarges row 3 for grades 1 and 2 when morality is on, the same as in the horizontal
            ' layout.
            If blnDotoku Then
                '道徳行の大きさを行う
                If intNen = 1 Or intNen = 2 Then
                    .Cell(clsUtil.ExlR1C1ToA1(3, 1)).RowHeight = 135.25
                End If
            End If

            'テンプレートの単元名欄、指導時数欄、備考行、道徳行、教科の高さ取得
            MonthDataCellHeight = .Cell(clsUtil.ExlR1C1ToA1(6, 1)).RowHeight
            ' Reads the same sample heights and widths as the horizontal layout, before row 6 is
            ' resized below.
            CalcRowHeight = .Cell(clsUtil.ExlR1C1ToA1(7, 1)).RowHeight
            KamokuHeight = .Cell(clsUtil.ExlR1C1ToA1(5, 1)).RowHeight

            'テンプレートの月別の幅を取得
            sngColWidth1 = .Cell(clsUtil.ExlR1C1ToA1(1, 2)).ColWidth
            sngColWidth2 = .Cell(clsUtil.ExlR1C1ToA1(1, 3)).ColWidth    '拡張項目幅
            sngColWidth3 = .Cell(clsUtil.ExlR1C1ToA1(1, 4)).ColWidth    '拡張項目幅
            sngColWidth4 = .Cell(clsUtil.ExlR1C1ToA1(1, 5)).ColWidth    '拡張項目幅


            .SheetName = "月別単元配当表（縦月）"

            ' Kind 3 gives the same report name as kind 2.
            SetTitle(xls, 3, intNen, Title)

            '教科項目表示

            .CellMerge(5, 1, 6, 1)

            ' The merged corner cell covering rows 5 and 6 of column 1 is boxed and shaded. Row 6
            ' is then given the row-5 header height, which was already read.
            .Box(5, 1, 6, 1, BorderStyle.ダブル線)
            .BackColor(5, 1) = P_月など背景色

            xls(6) = KamokuHeight

            ' Subject headers begin at row 5 and use the four sample widths.
            lstKamoku.OutputExcel(xls, blnDotoku, sngColWidth1, sngColWidth2, sngColWidth3, sngColWidth4, 5)

            lstMonthDataCellHeight = New List(Of Integer())
            ' Month rows start at row 7, below the two header rows.
            LoopRowCnt = 7

            For Each intMonth As Integer In lstMonth
                objMonth = prnMonth.Item(intMonth)
                ' A month gets rows only if C_授業日数ゼロ月 is True or its DAYS is non-zero. The hour
                ' and footer routines apply the same test.
                If (C_授業日数ゼロ月 = True OrElse (C_授業日数ゼロ月 = False AndAlso objMonth.DAYS <> 0)) Then
                    DataCount = lstKamoku.GetDataCount(intMonth)

                    ' For example, LoopRowCnt 7 with DataCount 4 gives rows 7 to 10, and the next
                    ' month starts at row 11. DataCount 0 makes intRow2 equal intRow1 minus 1, so
                    ' the cursor does not move.
                    intRow1 = LoopRowCnt
                    intRow2 = LoopRowCnt + DataCount - 1

                    objMonth.OutputExcel(xls, lstKamoku, MonthDataCellHeight, blnDotoku, intRow1, intRow2, 2)
                    LoopRowCnt = intRow2 + 1
                End If
            Next

            ' This overload (lstMonth before lstKamoku) fills the per-month hour columns
            ' lstKamoku.C1 and lstKamoku.C2.
            OutputTangenJisuu(xls, CL, intNen, prnMonth, lstMonth, lstKamoku)
            ' Resolves to the footer overload that takes intNen. It starts at LoopRowCnt, the
            ' first row after the last month.
            OutputFooter(xls, CL, intNen ,CalcRowHeight, LoopRowCnt, prnMonth, lstMonth, lstKamoku)


            '発行日付
            If blnPrintDate Then .SetPrintDate(1, lstKamoku.C2)

            ' As in the horizontal layout, row 2 is removed when morality is off; here no row
            ' counters are adjusted afterwards.
            If Not blnDotoku Then
                .RowDelete(2)
            End If

            .CloseBook(True)

            ' The morality range here ends at column lstKamoku.C2; the font passed is the 月横 one,
            ' as in the horizontal layout.
            If blnDotoku Then
                Dim StartAddress As String = "B3"
                Dim EndAddress As String = clsUtil.ExlR1C1ToA1(3, lstKamoku.C2)
                Dim utl As XlsxUtility = New XlsxUtility
                utl.Open(strSavePath)
                utl.道徳内容項目一覧(G_SY, StartAddress, EndAddress, New Font(E_月横フォント名, 8.0!), intNen)
                utl.Save(strSavePath)
            End If

            ShowMessage(frm, メッセージID.MSG_EXIST_EXCEL)

        End With
        Return True
    End Function

    ''' <summary>
    ''' Vertical-layout entry point, with the same data preparation and empty-month check as the
    ''' horizontal one.
    ''' </summary>
    Public Shared Function 月別単元配当表2(ByVal frm As Form, ByVal TCN As TCN, ByVal CL As CL, ByVal prmTeacherNm As String, ByVal prmKumi As String, ByVal intNen As Integer, ByVal lstKamoku As List(Of JD_MSUBJECT), ByVal lstMonth As List(Of Integer), ByVal blnDotoku As Boolean, ByVal blnPrintDate As Boolean, ByVal prmType As JISUU_STRING.Enum算出単位) As Boolean

        ' Stores the unit choice before building data, as the horizontal entry point does.
        NenkanSidoGlobals.P_時数表記 = prmType

        Dim Xls As ExcelUtility = New ExcelUtility

        'データクラスにデータをセットする-月
        Dim prnMonth As DIC_REP_MONTH = New DIC_REP_MONTH
        prnMonth.SetMonthInfo(TCN)

        ' Same count of chosen months with positive DAYS.
        Dim cnt As Integer = 0
        For Each intMonth As Integer In lstMonth
            Dim objMonth As REP_MONTH = prnMonth.Item(intMonth)
            If objMonth.DAYS > 0 Then
                cnt = cnt + 1
            End If
        Next

        If cnt = 0 Then
            ShowMessage(frm, メッセージID.MSG0043I, "出力")
            Return False
        End If

        'データクラスにデータをセットする-教科
        Dim lstKmk As LIST_REP_KAMOKU = New LIST_REP_KAMOKU
        ' Loads data in the same order as the horizontal entry point.
        lstKmk.SetKamokuInfo(TCN, CL, lstKamoku)

        'データクラスにデータをセットする-担任の指導計画
        lstKmk.SetTangenInfo(TCN, CL)
        lstKmk.SetSyuuanTangen(TCN, CL, lstMonth)

        'データクラスにデータをセットする-予定表
        lstKmk.SetYoteiInfo(TCN, prnMonth)

        Return 月別単元配当表2(Xls, frm, CL, prmTeacherNm, prmKumi, intNen, prnMonth, lstKmk, lstMonth, blnDotoku, blnPrintDate)

    End Function
    ''' <summary>
    ''' Writes the per-subject hour columns for the horizontal layout. A subject with SeqNo1 = 0 has
    ''' its cells from R1,C1 to R2,C2 merged, boxed and shaded, with no numbers. Every other subject
    ''' gets column C1 and column C2 each merged down its rows. Unit hours go in C1 and standard
    ''' hours in C2, and a zero value leaves the cell blank.
    ''' </summary>
    Public Shared Sub OutputTangenJisuu(ByVal xls As ExcelUtility,
                                         ByVal CL As CL, ByVal intNen As Integer,
                                         ByVal prnMonth As DIC_REP_MONTH,
                                         ByVal lstKamoku As LIST_REP_KAMOKU,
                                         ByVal lstMonth As List(Of Integer)
                                             )

        Dim kmk As REP_KAMOKU
        Dim TangenJisuu As Decimal
        Dim HyoujunJisuu As Decimal
        Dim JisuuStr1 As JISUU_STRING
        Dim JisuuStr2 As JISUU_STRING

        For Each kmk In lstKamoku
            With xls
                If kmk.SeqNo1 = 0 Then
                    .CellMerge(kmk.R1, prnMonth.C1, kmk.R2, prnMonth.C2)
                    .Box(kmk.R1, prnMonth.C1, kmk.R2, prnMonth.C2, BorderStyle.ダブル線)
                    .BackColor(kmk.R1, prnMonth.C1) = P_月など背景色
                Else
                    ' Both figures are totals over lstMonth. Only the standard figure is
                    ' multiplied by 45 before formatting; for example, 標準時数 2 is passed to
                    ' JISUU_STRING as 90.
                    TangenJisuu = kmk.TangenJisuu(lstMonth)
                    HyoujunJisuu = kmk.標準時数(CL, lstMonth)

                    .CellMerge(kmk.R1, prnMonth.C1, kmk.R2, prnMonth.C1)            '単元指導時数欄
                    .CellMerge(kmk.R1, prnMonth.C2, kmk.R2, prnMonth.C2)            '標準時数欄
                    .Box(kmk.R1, prnMonth.C1, kmk.R2, prnMonth.C1, BorderStyle.ダブル線)       '単元指導時数欄
                    .Box(kmk.R1, prnMonth.C2, kmk.R2, prnMonth.C2, BorderStyle.ダブル線)       '標準時数欄

                    If TangenJisuu <> 0 Then
                        JisuuStr1 = New JISUU_STRING(TangenJisuu, P_時数表記)
                        .SetValue(kmk.R1, prnMonth.C1, False, False, JisuuStr1.OneLine)
                        .HorizontalAlignment(kmk.R1, prnMonth.C1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                        .VerticalAlignment(kmk.R1, prnMonth.C1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
                    End If

                    If HyoujunJisuu <> 0 Then
                        JisuuStr2 = New JISUU_STRING(HyoujunJisuu * 45, P_時数表記)
                        .SetValue(kmk.R1, prnMonth.C2, False, False, JisuuStr2.OneLine)
                        .HorizontalAlignment(kmk.R1, prnMonth.C2) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                        .VerticalAlignment(kmk.R1, prnMonth.C2) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
                    End If
                End If
            End With
        Next

    End Sub

    ''' <summary>
    ''' Vertical-layout counterpart. For each month that passes the same filter as the body, it sums
    ''' unit and standard hours across subjects. The sums go into the month's top row R1, in columns
    ''' lstKamoku.C1 and lstKamoku.C2, each merged down to R2.
    ''' </summary>
    Public Shared Sub OutputTangenJisuu(ByVal xls As ExcelUtility,
                                         ByVal CL As CL, ByVal intNen As Integer,
                                         ByVal prnMonth As DIC_REP_MONTH,
                                         ByVal lstMonth As List(Of Integer),
                                         ByVal lstKamoku As LIST_REP_KAMOKU
                                             )

        Dim TangenJisuu As Decimal
        Dim HyoujunJisuu As Decimal
        Dim JisuuStr1 As JISUU_STRING
        Dim JisuuStr2 As JISUU_STRING
        Dim intMonth As Integer
        Dim objMonth As REP_MONTH
        Dim kmk As REP_KAMOKU

        For Each intMonth In lstMonth
            objMonth = prnMonth.Item(intMonth)

            ' Totals restart for each month.
            If C_授業日数ゼロ月 = True OrElse objMonth.DAYS <> 0 Then

                TangenJisuu = 0
                HyoujunJisuu = 0

                ' Subjects with SeqNo1 = 0 are skipped. Standard hours come from GetTukiJisuu for
                ' grade intNen, keyed by SeqNo1 for 先生区分.担任 and by SeqNo2 otherwise. For example,
                ' 3 and 4 in a month sum to 7 and are written as 315.
                For Each kmk In lstKamoku

                    '単元指導時数を求める
                    If kmk.SeqNo1 <> 0 Then
                        TangenJisuu = TangenJisuu + kmk.TangenJisuu(intMonth)

                        '標準時数を求める
                        If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(CS.先生区分.担任) Then
                            HyoujunJisuu = HyoujunJisuu + CL.L_JD_JISUU.GetTukiJisuu(intNen, kmk.SeqNo1, intMonth)
                        Else
                            HyoujunJisuu = HyoujunJisuu + CL.L_JD_JISUU.GetTukiJisuu(intNen, kmk.SeqNo2, intMonth)
                        End If
                    End If

                Next

                With xls
                    .CellMerge(objMonth.R1, lstKamoku.C1, objMonth.R2, lstKamoku.C1)
                    .CellMerge(objMonth.R1, lstKamoku.C2, objMonth.R2, lstKamoku.C2)
                    .Box(objMonth.R1, lstKamoku.C1, objMonth.R2, lstKamoku.C1, BorderStyle.ダブル線)
                    .Box(objMonth.R1, lstKamoku.C2, objMonth.R2, lstKamoku.C2, BorderStyle.ダブル線)

                    ' A zero sum leaves the merged cell blank, though it is still merged and
                    ' boxed.
                    If TangenJisuu <> 0 Then
                        JisuuStr1 = New JISUU_STRING(TangenJisuu, P_時数表記)
                        .SetValue(objMonth.R1, lstKamoku.C1, False, False, JisuuStr1.OneLine)
                        .HorizontalAlignment(objMonth.R1, lstKamoku.C1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                        .VerticalAlignment(objMonth.R1, lstKamoku.C1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
                    End If

                    If HyoujunJisuu <> 0 Then
                        JisuuStr2 = New JISUU_STRING(HyoujunJisuu * 45, P_時数表記)
                        .SetValue(objMonth.R1, lstKamoku.C2, False, False, JisuuStr2.OneLine)
                        .HorizontalAlignment(objMonth.R1, lstKamoku.C2) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                        .VerticalAlignment(objMonth.R1, lstKamoku.C2) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
                    End If

                End With
            End If
        Next


    End Sub

    ''' <summary>
    ''' Footer for the horizontal layout. All three rows from intRow get sngHeight, but only the
    ''' first two are labelled and filled. Each shown month gets its unit-hour sum in row 1 and its
    ''' standard-hour sum in row 2, each merged across that month's C1 to C2.
    ''' </summary>
    Public Shared Sub OutputFooter(ByVal xls As ExcelUtility, ByVal CL As CL,
                                   ByVal sngHeight As Single, ByVal intRow As Integer,
                                   ByVal prnMonth As DIC_REP_MONTH, ByVal lstKamoku As LIST_REP_KAMOKU,
                                   ByVal lstMonth As List(Of Integer))

        Dim SumIntRow1 As Integer = intRow
        Dim SumIntRow2 As Integer = intRow + 1
        Dim SumIntRow3 As Integer = intRow + 2

        Dim SumTimeSum As Decimal
        Dim SumHScoreSum As Decimal

        Dim intMonth As Integer
        Dim objMonth As REP_MONTH
        Dim kmk As REP_KAMOKU
        Dim TangenJisuu As Decimal
        Dim HyoujunJisuu As Decimal

        With xls
            xls(SumIntRow1) = sngHeight
            xls(SumIntRow2) = sngHeight
            xls(SumIntRow3) = sngHeight

            .SetValue(SumIntRow1, 1, False, True, "時数")
            .HorizontalAlignment(SumIntRow1, 1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
            .VerticalAlignment(SumIntRow1, 1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            .BackColor(SumIntRow1, 1) = P_月など背景色

            .SetValue(SumIntRow2, 1, False, True, "標準" & vbCrLf & "時数")
            .HorizontalAlignment(SumIntRow2, 1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
            .VerticalAlignment(SumIntRow2, 1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            .BackColor(SumIntRow2, 1) = P_月など背景色

            SumTimeSum = 0
            SumHScoreSum = 0

            For Each intMonth In lstMonth
                objMonth = prnMonth.Item(intMonth)

                ' Uses the same month filter as the body. The grade for GetTukiJisuu comes from
                ' each subject's KMK.Nen, because this overload takes no grade.
                If C_授業日数ゼロ月 = True OrElse objMonth.DAYS <> 0 Then

                    TangenJisuu = 0
                    HyoujunJisuu = 0

                    For Each kmk In lstKamoku

                        '単元指導時数を求める
                        If kmk.SeqNo1 <> 0 Then
                            TangenJisuu = TangenJisuu + kmk.TangenJisuu(intMonth)

                            '標準時数を求める
                            If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(CS.先生区分.担任) Then
                                HyoujunJisuu = HyoujunJisuu + CL.L_JD_JISUU.GetTukiJisuu(kmk.KMK.Nen, kmk.SeqNo1, intMonth)
                            Else
                                HyoujunJisuu = HyoujunJisuu + CL.L_JD_JISUU.GetTukiJisuu(kmk.KMK.Nen, kmk.SeqNo2, intMonth)
                            End If
                        End If

                    Next

                    .CellMerge(SumIntRow1, objMonth.C1, SumIntRow1, objMonth.C2)
                    .Box(SumIntRow1, objMonth.C1, SumIntRow1, objMonth.C2, BorderStyle.ダブル線)
                    If TangenJisuu <> 0 Then
                        Dim JisuuStr1 As JISUU_STRING = New JISUU_STRING(TangenJisuu, P_時数表記)
                        .SetValue(SumIntRow1, objMonth.C1, False, False, JisuuStr1.OneLine)
                        .HorizontalAlignment(SumIntRow1, objMonth.C1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                        .VerticalAlignment(SumIntRow1, objMonth.C1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
                    End If

                    .CellMerge(SumIntRow2, objMonth.C1, SumIntRow2, objMonth.C2)
                    .Box(SumIntRow2, objMonth.C1, SumIntRow2, objMonth.C2, BorderStyle.ダブル線)
                    If HyoujunJisuu <> 0 Then
                        Dim JisuuStr2 As JISUU_STRING = New JISUU_STRING(HyoujunJisuu * 45, P_時数表記)
                        .SetValue(SumIntRow2, objMonth.C1, False, False, JisuuStr2.OneLine)
                        .HorizontalAlignment(SumIntRow2, objMonth.C1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                        .VerticalAlignment(SumIntRow2, objMonth.C1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
                    End If

                    ' The running totals cover all shown months; a month that sums to zero adds
                    ' nothing.
                    SumTimeSum = SumTimeSum + TangenJisuu

                    SumHScoreSum = SumHScoreSum + HyoujunJisuu
                End If
            Next

            ' The grand totals go in the subject hour columns. The unit total goes in row 1 at
            ' prnMonth.C1. The standard total, multiplied by 45, goes in row 2 at C1 and again in
            ' row 1 at C2. For example, a standard sum of 22 is written as 990 in both places.
            .Box(SumIntRow1, prnMonth.C1, BorderStyle.ダブル線)
            .Box(SumIntRow1, prnMonth.C2, BorderStyle.ダブル線)
            .Box(SumIntRow2, prnMonth.C1, BorderStyle.ダブル線)
            .Box(SumIntRow2, prnMonth.C2, BorderStyle.ダブル線)

            If SumTimeSum <> 0 Then
                Dim JisuuStr1 As JISUU_STRING = New JISUU_STRING(SumTimeSum, P_時数表記)
                .SetValue(SumIntRow1, prnMonth.C1, False, False, JisuuStr1.OneLine)
                .HorizontalAlignment(SumIntRow1, prnMonth.C1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                .VerticalAlignment(SumIntRow1, prnMonth.C1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            End If
            If SumHScoreSum <> 0 Then
                Dim JisuuStr2 As JISUU_STRING = New JISUU_STRING(SumHScoreSum * 45, P_時数表記)
                .SetValue(SumIntRow2, prnMonth.C1, False, False, JisuuStr2.OneLine)
                .HorizontalAlignment(SumIntRow2, prnMonth.C1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                .VerticalAlignment(SumIntRow2, prnMonth.C1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center

                .SetValue(SumIntRow1, prnMonth.C2, False, False, JisuuStr2.OneLine)
                .HorizontalAlignment(SumIntRow1, prnMonth.C2) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                .VerticalAlignment(SumIntRow1, prnMonth.C2) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            End If
        End With
    End Sub

    ''' <summary>
    ''' Footer for the vertical layout: the same two labelled rows, filled per subject column rather
    ''' than per month. A subject with SeqNo1 = 0 only has its row-2 cells merged and boxed; its
    ''' row-1 cells are left unmerged. Other subjects show kmk.TangenJisuu and kmk.標準時数 over
    ''' lstMonth.
    ''' </summary>
    Public Shared Sub OutputFooter(ByVal xls As ExcelUtility, ByVal CL As CL, ByVal intNen As Integer,
                                 ByVal sngHeight As Single, ByVal intRow As Integer,
                                 ByVal prnMonth As DIC_REP_MONTH, ByVal lstMonth As List(Of Integer), ByVal lstKamoku As LIST_REP_KAMOKU)

        Dim SumIntRow1 As Integer = intRow
        Dim SumIntRow2 As Integer = intRow + 1
        Dim SumIntRow3 As Integer = intRow + 2

        Dim SumTimeSum As Decimal
        Dim SumHScoreSum As Decimal

        Dim kmk As REP_KAMOKU
        Dim TangenJisuu As Decimal
        Dim HyoujunJisuu As Decimal

        With xls
            xls(SumIntRow1) = sngHeight
            xls(SumIntRow2) = sngHeight
            xls(SumIntRow3) = sngHeight

            .SetValue(SumIntRow1, 1, False, True, "時数")
            .HorizontalAlignment(SumIntRow1, 1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
            .VerticalAlignment(SumIntRow1, 1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            .BackColor(SumIntRow1, 1) = P_月など背景色

            .SetValue(SumIntRow2, 1, False, True, "標準" & vbCrLf & "時数")
            .HorizontalAlignment(SumIntRow2, 1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
            .VerticalAlignment(SumIntRow2, 1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            .BackColor(SumIntRow2, 1) = P_月など背景色

            SumTimeSum = 0
            SumHScoreSum = 0

            For Each kmk In lstKamoku
                If kmk.SeqNo1 = 0 Then
                    .CellMerge(SumIntRow2, kmk.C1, SumIntRow2, kmk.C2)      '標準時数欄
                    .Box(SumIntRow2, kmk.C1, SumIntRow2, kmk.C2, BorderStyle.ダブル線)   '標準時数欄
                Else
                    ' Per subject, the standard value is multiplied by 45 just as in the row
                    ' totals, and zero values leave the cells blank.
                    TangenJisuu = kmk.TangenJisuu(lstMonth)     '単元
                    HyoujunJisuu = kmk.標準時数(CL, lstMonth)       '標準

                    .CellMerge(SumIntRow1, kmk.C1, SumIntRow1, kmk.C2)
                    .Box(SumIntRow1, kmk.C1, SumIntRow1, kmk.C2, BorderStyle.ダブル線)

                    If TangenJisuu <> 0 Then
                        Dim JisuuStr1 As JISUU_STRING = New JISUU_STRING(TangenJisuu, P_時数表記)
                        .SetValue(SumIntRow1, kmk.C1, False, False, JisuuStr1.OneLine)
                        .HorizontalAlignment(SumIntRow1, kmk.C1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                        .VerticalAlignment(SumIntRow1, kmk.C1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
                    End If

                    .CellMerge(SumIntRow2, kmk.C1, SumIntRow2, kmk.C2)      '標準時数欄
                    .Box(SumIntRow2, kmk.C1, SumIntRow2, kmk.C2, BorderStyle.ダブル線)   '標準時数欄

                    If HyoujunJisuu <> 0 Then
                        Dim JisuuStr2 As JISUU_STRING = New JISUU_STRING(HyoujunJisuu * 45, P_時数表記)
                        .SetValue(SumIntRow2, kmk.C1, False, False, JisuuStr2.OneLine)
                        .HorizontalAlignment(SumIntRow2, kmk.C1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                        .VerticalAlignment(SumIntRow2, kmk.C1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
                    End If

                    ' Only subjects with non-zero SeqNo1 add to the grand totals.
                    SumTimeSum = SumTimeSum + TangenJisuu

                    SumHScoreSum = SumHScoreSum + HyoujunJisuu
                End If
            Next

            ' The grand totals go in lstKamoku.C1 and lstKamoku.C2, the per-month hour columns,
            ' following the same placement as the horizontal footer.
            .Box(SumIntRow1, lstKamoku.C1, BorderStyle.ダブル線)
            .Box(SumIntRow1, lstKamoku.C2, BorderStyle.ダブル線)
            .Box(SumIntRow2, lstKamoku.C1, BorderStyle.ダブル線)
            .Box(SumIntRow2, lstKamoku.C2, BorderStyle.ダブル線)


            If SumTimeSum <> 0 Then
                Dim JisuuStr1 As JISUU_STRING = New JISUU_STRING(SumTimeSum, P_時数表記)
                .SetValue(SumIntRow1, lstKamoku.C1, False, False, JisuuStr1.OneLine)
                .HorizontalAlignment(SumIntRow1, lstKamoku.C1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                .VerticalAlignment(SumIntRow1, lstKamoku.C1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            End If
            If SumHScoreSum <> 0 Then
                Dim JisuuStr2 As JISUU_STRING = New JISUU_STRING(SumHScoreSum * 45, P_時数表記)
                .SetValue(SumIntRow2, lstKamoku.C1, False, False, JisuuStr2.OneLine)
                .HorizontalAlignment(SumIntRow2, lstKamoku.C1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                .VerticalAlignment(SumIntRow2, lstKamoku.C1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center

                .SetValue(SumIntRow1, lstKamoku.C2, False, False, JisuuStr2.OneLine)
                .HorizontalAlignment(SumIntRow1, lstKamoku.C2) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                .VerticalAlignment(SumIntRow1, lstKamoku.C2) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            End If
        End With

    End Sub
    ''' <summary>
    ''' Two-row variant with fixed labels in merged columns 1 to 2 and no hour data. After each
    ''' label is boxed, Under draws a 下二重 line along row 1 and a ダブル線 line along row 2, from column
    ''' 1 to prnMonth.C2.
    ''' </summary>
    Private Shared Sub OutputFooter(ByVal xls As ExcelUtility,
                                    ByVal prnMonth As DIC_REP_MONTH, ByVal lstMonth As List(Of Integer),
                                    ByVal sngHeight As Single, ByVal intRow As Integer)

        Dim SumIntRow1 As Integer = intRow
        Dim SumIntRow2 As Integer = intRow + 1

        With xls
            xls(SumIntRow1) = sngHeight
            xls(SumIntRow2) = sngHeight

            .CellMerge(SumIntRow1, 1, SumIntRow1, 2)
            .SetValue(SumIntRow1, 1, False, False, "総合的な学習の時間")

            .HorizontalAlignment(SumIntRow1, 1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
            .VerticalAlignment(SumIntRow1, 1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            .Box(SumIntRow1, 1, BorderStyle.下二重)

            .CellMerge(SumIntRow2, 1, SumIntRow2, 2)
            .SetValue(SumIntRow2, 1, False, False, "家庭・地域との連携")

            .HorizontalAlignment(SumIntRow2, 1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
            .VerticalAlignment(SumIntRow2, 1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            .Box(SumIntRow2, 1, BorderStyle.下二重)

            .Under(SumIntRow1, 1, SumIntRow1, prnMonth.C2, BorderStyle.下二重)
            .Under(SumIntRow2, 1, SumIntRow2, prnMonth.C2, BorderStyle.ダブル線)
        End With
    End Sub

End Class
