' Shows one subject's achievement rates and letter grades per class for the chosen school year and
' grade in a Spread grid, and exports the same figures for several subjects to a print report or
' an Excel workbook. ModuleInitialize calls SetGakiName once; it writes the term labels into
' header row 2 and stores each term code in that cell's Tag. ProcSearch then sizes and clears the
' grid through InitializeSpread and GetRowCount, and reads those Tags to decide which columns to
' fill. Each kept kanten takes a four-column group (terms 1, 2, 3 and code 9), each class takes a
' rate row plus a letter row, and one grade-average row closes the table. The grid, the DataTable
' and the workbook builders all apply the same kanten skip tests, and the year 2020 switches the
' kanten source, column widths, report class and sheet width.
Option Explicit On

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports ComDB.DBGlobal
Imports ComShare.GL.clsGlobal
Imports ComShare.CS.InputCharTypeExtend

''' <summary>
''' Form whose base class calls the overrides below for print, Excel, year change, initialisation
''' and search. The year combo cmbNendo and the grade combo cmbNen feed every lookup, and
''' G_SubjectCd selects the subject shown on screen.
''' </summary>
Public Class F_ClassSeiseki

#Region "構造体定義"

    Private Structure NENDO_NEN
        Dim Nendo As Integer
        Dim Nen As Integer
    End Structure

#End Region

#Region "定数定義"

    ''' <summary>
    ''' Header rows of the grid: row 0 holds the subject name, row 1 the kanten names, and row 2
    ''' (ROW_Gaki) the term labels whose Tags carry the term codes read during a search.
    ''' </summary>
    Private Const ROW_Subject As Integer = 0
    Private Const ROW_Kanten As Integer = 1

    Private Const ROW_Gakunen As Integer = 0
    Private Const ROW_Gaki As Integer = 2

    ''' <summary>
    ''' Columns 0 and 1 form the class-name area, which is why class and average cells span two
    ''' columns. Kanten groups start at COL_Data.
    ''' </summary>
    Private Const COL_Class As Integer = 0
    Private Const COL_Kanten As Integer = 0

    Private Const COL_Data As Integer = 2
    ''' <summary>
    ''' Number of header rows. Body rows start here, so the first class lands on row 3 and the Excel
    ''' export mirrors this three-row header per subject block.
    ''' </summary>
    Private Const FIXED_ROWS As Integer = 3

#End Region

#Region "メンバー変数"

    ''' <summary>エクセルテンプレート名称</summary>
    Private ReadOnly EXL_TMP_FILE As String = "クラス別成績一覧表.xlsx"
    ''' <summary>エクセル保存時デフォルト名称</summary>
    Private ReadOnly EXL_SAVE_FILE As String = "成績一覧表【クラス別】.xlsx"

#End Region

#Region "コンストラクタ"

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#End Region

#Region "オーバーライドメソッド"

    Protected Overrides Sub OnPrintButton()
        ProcPrint()
    End Sub

    Protected Overrides Sub OnExcelButton()
        ProcExcel()
    End Sub

    ''' <summary>
    ''' Years from 2020 turn the foreign-language display flag on, and earlier years turn it off.
    ''' The same 2020 cut-off picks the kanten source and layout in the methods below.
    ''' </summary>
    Protected Overrides Sub OnPostNendoChanged()
        If cmbNendo.SelectedValue < 2020 Then
            Me.外国語表示 = False
        Else
            Me.外国語表示 = True
        End If
    End Sub

    Protected Overrides Sub ModuleInitialize()
        'タイトル（学期）設定
        SetGakiName()
        ' SetGakiName must run before any search or export, because ProcSearch reads the Tags it
        ' writes and GetPrintDataSet copies its labels.
        FpSpread1.FocusRenderer = New DefaultFocusIndicatorRenderer(1)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the current subject, year and grade. It clears and resizes the body,
    ''' lays out one visible four-column group per kept kanten, fills two rows per class, and ends
    ''' with one grade-average row.
    ''' </summary>
    Protected Overrides Sub ProcSearch(ByVal Reason As 画面表示理由, ByVal ParamArray params() As Object)
        '既存データのクリア
        InitializeSpread()

        '教科名称
        Dim objSubject As TaldeLix.SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(G_SubjectCd)
        FpSpread1_Sheet1.Cells(ROW_Subject, COL_Data).Value = objSubject.SubjectNm

        '設定観点数
        Dim _kantenList As List(Of TaldeLix.SY_KANTEN)
        ' From 2020 the kanten come from GetKantenList. Earlier years use FindOldKanten, so the
        ' number and order of groups depend on the selected year.
        If cmbNendo.SelectedValue >= 2020 Then
            _kantenList = G_SY.L_SY_KANTEN.GetKantenList(G_SubjectCd, True, True, False)
        Else
            _kantenList = G_SY.L_SY_KANTEN.FindOldKanten(G_SubjectCd)
        End If

        Dim intColNum As Integer = 2
        ' Hides every data column first, so only the groups rebuilt below become visible. Without
        ' this, groups left over from a previous subject or year would stay on screen.
        For i As Integer = 2 To FpSpread1_Sheet1.ColumnCount - 1
            FpSpread1_Sheet1.Columns(i).Visible = False
        Next

        '観点名・列追加
        For Each objKanten As TaldeLix.SY_KANTEN In _kantenList

            ' A kanten whose parent and child codes are both 0 gets no column. For the subject 国語,
            ' child codes 5 and 6 are skipped as well. The class loop and the average loop repeat
            ' exactly these tests; if one copy changes without the others, the figures shift into
            ' the wrong groups.
            If objKanten.PKantenCd = 0 AndAlso objKanten.CKantenCd = 0 Then Continue For

            If G_SubjectCd.ToString = ToID(ComShare.CS.clsCst.教科コード.国語) _
                AndAlso (objKanten.CKantenCd = 5 OrElse objKanten.CKantenCd = 6) Then

                Continue For

            Else

                ' The kanten name goes on row 1 in the first column of its group. The four columns
                ' below it are the terms 1, 2, 3 and 9, in the order SetGakiName laid out.
                FpSpread1_Sheet1.Cells(1, intColNum).Value = objKanten.KantenNm

                FpSpread1_Sheet1.Columns(intColNum).Visible = True
                FpSpread1_Sheet1.Columns(intColNum + 1).Visible = True
                FpSpread1_Sheet1.Columns(intColNum + 2).Visible = True
                FpSpread1_Sheet1.Columns(intColNum + 3).Visible = True

                ' Each group's four columns are 60 wide from 2020 and 39 wide before.
                If cmbNendo.SelectedValue >= 2020 Then
                    FpSpread1_Sheet1.Columns(intColNum).Width = 60
                    FpSpread1_Sheet1.Columns(intColNum + 1).Width = 60
                    FpSpread1_Sheet1.Columns(intColNum + 2).Width = 60
                    FpSpread1_Sheet1.Columns(intColNum + 3).Width = 60
                Else
                    FpSpread1_Sheet1.Columns(intColNum).Width = 39
                    FpSpread1_Sheet1.Columns(intColNum + 1).Width = 39
                    FpSpread1_Sheet1.Columns(intColNum + 2).Width = 39
                    FpSpread1_Sheet1.Columns(intColNum + 3).Width = 39
                End If

                ' Moves to the next group. For example, the first kept kanten uses columns 2 to 5
                ' and the second uses columns 6 to 9.
                intColNum = intColNum + 4

            End If

        Next

        'クラス別一覧表示
        Dim intRowCnt As Integer = 3
        ' The class list is fetched again here, so its count must match the one GetRowCount used
        ' to size the grid. Each class fills row intRowCnt with rates and row intRowCnt+1 with
        ' letter grades.
        For Each objClass As ComZenkou.ZN_CLASS In C_ZN.L_ZN_CLASS.FindList(cmbNendo.SelectedValue, cmbNen.SelectedValue)
            'クラス名形成
            FpSpread1_Sheet1.Cells(intRowCnt, COL_Class).Value = objClass.Nen.ToString + "  年  " + objClass.Kumi + "  組"
            ' The class name spans both class rows and both name columns. InitializeSpread resets
            ' these spans to 1 before the next search.
            FpSpread1_Sheet1.Cells(intRowCnt, COL_Class).ColumnSpan = 2
            FpSpread1_Sheet1.Cells(intRowCnt, COL_Class).RowSpan = 2
            ' Restarts at the first group for every class, so each class row lines up under the
            ' header groups.
            intColNum = 2
            '観点毎成績取得
            For Each objKanten As TaldeLix.SY_KANTEN In _kantenList
                '観点名称がなた場↑でAddしてるはず

                If objKanten.PKantenCd = 0 AndAlso objKanten.CKantenCd = 0 Then Continue For

                If G_SubjectCd.ToString = ToID(ComShare.CS.clsCst.教科コード.国語) _
                  AndAlso (objKanten.CKantenCd = 5 OrElse objKanten.CKantenCd = 6) Then

                    Continue For

                Else

                    For intGakiCnt As Integer = 1 To 4
                        '各学期判定
                        Dim iGaki As Integer = CType(FpSpread1_Sheet1.Cells(ROW_Gaki, intColNum).Tag, Integer)
                        If iGaki = -1 Then
                            intColNum += 1
                            Continue For
                        End If

                        '学期評価
                        Dim objHyoka As ComClass.JD_RESULT = C_ZN.L_ZN_CLASS_SEISEKI.GetHyoka(objClass.Nendo, objClass.Nen, objClass.Kumi, iGaki, G_SubjectCd, objKanten.KantenCd)
                        ' A TotatuRitu of -1 means there is no rate, and the cell is emptied.
                        ' Otherwise the shown value is TotatuRituEx passed through ToRoundDown
                        ' with 1 and formatted "0.0", then right-aligned.
                        If objHyoka.TotatuRitu <> -1 Then
                            FpSpread1_Sheet1.Cells(intRowCnt, intColNum).Value = Format(ComShare.clsUtil.ToRoundDown(objHyoka.TotatuRituEx, 1), "0.0")
                            FpSpread1_Sheet1.Cells(intRowCnt, intColNum).HorizontalAlignment = CellHorizontalAlignment.Right

                        Else
                            FpSpread1_Sheet1.Cells(intRowCnt, intColNum).Value = String.Empty

                        End If

                        ' The letter grade goes on the second class row. A is shown in red, B in
                        ' green, and anything else, including an empty value, in black.
                        FpSpread1_Sheet1.Cells(intRowCnt + 1, intColNum).Value = objHyoka.Hyoka
                        Select Case objHyoka.Hyoka
                            Case "A"
                                FpSpread1_Sheet1.Cells(intRowCnt + 1, intColNum).ForeColor = Color.Red
                            Case "B"
                                FpSpread1_Sheet1.Cells(intRowCnt + 1, intColNum).ForeColor = Color.Green
                            Case Else
                                FpSpread1_Sheet1.Cells(intRowCnt + 1, intColNum).ForeColor = Color.Black
                        End Select
                        intColNum += 1

                    Next

                End If

            Next

            '罫線の処理
            For intColCnt As Integer = 2 To FpSpread1_Sheet1.ColumnCount - 1
                ' Keeps the left, top and right sides set by InitializeSpread (ComplexBorder takes
                ' left, top, right, bottom) and swaps the bottom of the rate row for a thin gray
                ' line. The two rows of a class then read as one unit, and the black line under
                ' the letter row still separates classes.
                Dim LSide As ComplexBorderSide = New ComplexBorderSide(System.Drawing.Color.Gray, 1)
                Dim baseInside As ComplexBorder = CType(FpSpread1_Sheet1.Cells(intRowCnt, intColCnt).Border, ComplexBorder)

                Dim B As ComplexBorder = New ComplexBorder(baseInside.Left, baseInside.Top, baseInside.Right, LSide)
                FpSpread1_Sheet1.Cells(intRowCnt, intColCnt).Border = B
            Next

            ' Each class uses two rows. With 4 classes, intRowCnt goes 3, 5, 7, 9 and ends at 11,
            ' the last row GetRowCount allocated.
            intRowCnt = intRowCnt + 2          '次の行へ

        Next

        '学年平均
        FpSpread1_Sheet1.Cells(intRowCnt, COL_Class).Value = "学年平均"
        ' The average row occupies a single row, and its label spans only the two name columns.
        FpSpread1_Sheet1.Cells(intRowCnt, COL_Class).ColumnSpan = 2
        intColNum = 2
        '観点毎成績取得
        For Each objKanten As TaldeLix.SY_KANTEN In _kantenList

            If objKanten.PKantenCd = 0 AndAlso objKanten.CKantenCd = 0 Then Continue For

            If G_SubjectCd.ToString = ToID(ComShare.CS.clsCst.教科コード.国語) _
                AndAlso (objKanten.CKantenCd = 5 OrElse objKanten.CKantenCd = 6) Then

                Continue For
            Else

                For intGakiCnt As Integer = 1 To 4
                    '各学期判定
                    Dim iGaki As Integer = CType(FpSpread1_Sheet1.Cells(ROW_Gaki, intColNum).Tag, Integer)
                    If iGaki = -1 Then
                        intColNum += 1
                        Continue For
                    End If

                    '平均を取得
                    Dim objHyoka As ComClass.JD_RESULT = C_ZN.L_ZN_NEN_SEISEKI.GetHyoka(cmbNendo.SelectedValue, cmbNen.SelectedValue, iGaki, G_SubjectCd, objKanten.KantenCd)
                    If objHyoka.TotatuRitu <> -1 Then
                        FpSpread1_Sheet1.Cells(intRowCnt, intColNum).Value = Format(ComShare.clsUtil.ToRoundDown(objHyoka.TotatuRituEx, 1), "0.0")
                        FpSpread1_Sheet1.Cells(intRowCnt, intColNum).HorizontalAlignment = CellHorizontalAlignment.Right

                    Else
                        FpSpread1_Sheet1.Cells(intRowCnt, intColNum).Value = String.Empty

                    End If
                    intColNum += 1

                Next

            End If
        Next

    End Sub

#End Region

#Region "プライベートメソッド"

    ''' <summary>
    ''' 学期名称設定
    ''' </summary>
    Private Sub SetGakiName()
        ' Fills 20 header cells, columns 2 to 21, as five groups of the term codes 1, 2, 3 and 9.
        ' Codes 1 to 3 are looked up for _MyGakiSei: the label is the first character of the term
        ' name and the Tag is the returned Gaki, which is -1 with a blank label when the term is
        ' undefined. Code 9 gets only its Tag, 9, and no label.
        Dim i As Integer
        Dim intGaki As Integer() = {1, 2, 3, 9}
        Dim intCol As Integer = 2
        For i = 1 To 5
            For Each g As Integer In intGaki
                If g <> 9 Then
                    Dim objGaki As TaldeLix.SY_GAKI = G_SY.L_SY_GAKI.FindData(_MyGakiSei, g)

                    If objGaki.Gaki <> -1 Then
                        Me.FpSpread1_Sheet1.Cells(ROW_Gaki, intCol).Value = objGaki.NmGaki.Substring(0, 1)
                    Else
                        Me.FpSpread1_Sheet1.Cells(ROW_Gaki, intCol).Value = String.Empty
                    End If
                    Me.FpSpread1_Sheet1.Cells(ROW_Gaki, intCol).Tag = objGaki.Gaki
                Else
                    Me.FpSpread1_Sheet1.Cells(ROW_Gaki, intCol).Tag = 9
                End If
                intCol = intCol + 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Resets the body below the three header rows before a search fills it. The row count comes
    ''' from the current year and grade, and the row height, fonts, values, colours, spans and
    ''' borders are reapplied.
    ''' </summary>
    Private Sub InitializeSpread()
        '行数再設定
        FpSpread1_Sheet1.RowCount = GetRowCount()

        '行の高さを変更
        FpSpread1_Sheet1.Rows(FIXED_ROWS, FpSpread1_Sheet1.RowCount - 1).Height = 22

        '既存データ削除
        FpSpread1.CustomCellSetText(FIXED_ROWS, COL_Class, FpSpread1_Sheet1.RowCount - 1, COL_Class, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal _
                            , False, True, "ＭＳ ゴシック", 9.75, FontStyle.Regular, ImeMode.Disable, True, False)
        ' The data columns get a 9-point font, against 9.75 for the class-name column, over the
        ' same body rows.
        FpSpread1.CustomCellSetText(FIXED_ROWS, COL_Data, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal _
                            , False, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        ' Clears values and text colour, and undoes the 2x2 and 1x2 spans set by the previous
        ' search. Stale merges would otherwise cover cells in the new layout.
        FpSpread1_Sheet1.Cells(FIXED_ROWS, COL_Class, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1).Value = String.Empty
        FpSpread1_Sheet1.Cells(FIXED_ROWS, COL_Data, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1).ForeColor = Color.Black
        FpSpread1_Sheet1.Cells(FIXED_ROWS, COL_Class, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1).RowSpan = 1
        FpSpread1_Sheet1.Cells(FIXED_ROWS, COL_Class, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1).ColumnSpan = 1

        '背景色を変更
        For intCol As Integer = 5 To FpSpread1_Sheet1.ColumnCount - 1 Step 4
            ' Columns 5, 9, 13 and so on are the fourth column of each group, the term-9 column,
            ' and they get the emphasis background.
            FpSpread1_Sheet1.Cells(FIXED_ROWS, intCol, FpSpread1_Sheet1.RowCount - 1, intCol).BackColor = ComShare.CS.clsCst.Color_強調タイトルベース
        Next

        '罫線の処理
        Dim BottomRight As ComplexBorderSide = New ComplexBorderSide(System.Drawing.Color.Black, 1)
        ' Puts a thin black line on the right and bottom of every body cell and leaves left and
        ' top unset. ProcSearch later replaces the bottom of each rate row with gray.
        Dim B As ComplexBorder = New ComplexBorder(CType(Nothing, ComplexBorderSide), CType(Nothing, ComplexBorderSide), BottomRight, BottomRight)
        FpSpread1_Sheet1.Cells(FIXED_ROWS, COL_Class, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1).Border = B

    End Sub

    ''' <summary>
    ''' Rows needed are the header rows plus two per class plus one average row. With 4 classes this
    ''' is 3 + 8 + 1 = 12, so the average lands on row 11.
    ''' </summary>
    Private Function GetRowCount() As Integer

        Dim zn_ClassCount As List(Of ComZenkou.ZN_CLASS) = C_ZN.L_ZN_CLASS.FindList(cmbNendo.SelectedValue, cmbNen.SelectedValue)

        '固定行数 + クラス数 + フッタ行数
        Return FIXED_ROWS + zn_ClassCount.Count * 2 + 1

    End Function

    ''' <summary>
    ''' Asks which subjects to print through F_WhereClassSeiseki, builds the table, and shows it in
    ''' a modal viewer. Cancelling the dialog prints nothing.
    ''' </summary>
    Private Sub ProcPrint()

        Using frm As New F_WhereClassSeiseki()

            frm.PrintMode = True
            ' The foreign-language option is offered only from year 2020 and grade 5 upward, the
            ' same test that adds that subject to the export lists.
            If cmbNendo.SelectedValue >= 2020 AndAlso cmbNen.SelectedValue >= 5 Then
                frm.外国語 = True
            Else
                frm.外国語 = False
            End If

            If frm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            ' The table stays alive until the modal viewer closes, and is disposed when the Using
            ' block ends.
            Using dt As DataTable = GetPrintDataSet(frm)

                ' Years from 2020 use R_ClassSeiseki2020 and earlier years use R_ClassSeiseki.
                ' Both get the same title, built from the year and grade combo texts, and the same
                ' data source.
                If cmbNendo.SelectedValue >= 2020 Then
                    Dim r As New R_ClassSeiseki2020()
                    r.Title = cmbNendo.Text + "　" + cmbNen.Text
                    r.DataSource = dt

                    Using frmRep As New ComReport.ComViewer()
                        frmRep.Title = MyBase.Title + MyBase.SubTitle
                        frmRep.Report = r
                        frmRep.ShowDialog()
                    End Using
                Else
                    Dim r As New R_ClassSeiseki()
                    r.Title = cmbNendo.Text + "　" + cmbNen.Text
                    r.DataSource = dt

                    Using frmRep As New ComReport.ComViewer()
                        frmRep.Title = MyBase.Title + MyBase.SubTitle
                        frmRep.Report = r
                        frmRep.ShowDialog()
                    End Using
                End If

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Builds one row per selected subject and class for the report. Each row carries the class
    ''' name, subject name, the three term labels, and for up to five kanten the class rate, letter
    ''' and grade-wide rate per term.
    ''' </summary>
    Private Function GetPrintDataSet(ByVal objFrm As F_WhereClassSeiseki) As DataTable

        Dim dt As DataTable = New DataTable()

        'スキーマ設定
        dt.Columns.Add("ClassName", System.Type.GetType("System.String"))
        dt.Columns.Add("SubjectName", System.Type.GetType("System.String"))
        dt.Columns.Add("Gaki1", System.Type.GetType("System.String"))
        dt.Columns.Add("Gaki2", System.Type.GetType("System.String"))
        dt.Columns.Add("Gaki3", System.Type.GetType("System.String"))
        ' Five kanten slots with four terms each and three values per term, plus five names and
        ' five fixed columns, give 70 columns. Only five slots exist, so a subject may yield at
        ' most five kanten after the skips.
        For i As Integer = 1 To 5
            dt.Columns.Add("KantenName" + i.ToString, System.Type.GetType("System.String"))

            For Each item As Integer In {1, 2, 3, 9}
                dt.Columns.Add("intView" + i.ToString + "_" + item.ToString, System.Type.GetType("System.String"))
                dt.Columns.Add("intHyoka" + i.ToString + "_" + item.ToString, System.Type.GetType("System.String"))
                dt.Columns.Add("intGakunen" + i.ToString + "_" + item.ToString, System.Type.GetType("System.String"))
            Next
        Next

        Dim aryGakiCdAll As Integer() = {1, 2, 3, 9}
        Dim aryKyoukaCd As Integer()
        ' 外国語活動 is added only from year 2020 and grade 5 upward. This matches the flag passed to
        ' the dialog, so the subject list follows the options the user could see.
        If cmbNendo.SelectedValue >= 2020 AndAlso cmbNen.SelectedValue >= 5 Then
            aryKyoukaCd = New Integer() {ToID(ComShare.CS.clsCst.教科コード.国語), _
                                         ToID(ComShare.CS.clsCst.教科コード.算数), _
                                         ToID(ComShare.CS.clsCst.教科コード.生活), _
                                         ToID(ComShare.CS.clsCst.教科コード.理科), _
                                         ToID(ComShare.CS.clsCst.教科コード.外国語活動)}
        Else
            aryKyoukaCd = New Integer() {ToID(ComShare.CS.clsCst.教科コード.国語), _
                                         ToID(ComShare.CS.clsCst.教科コード.算数), _
                                         ToID(ComShare.CS.clsCst.教科コード.生活), _
                                         ToID(ComShare.CS.clsCst.教科コード.理科)}
        End If

        For Each kyoukaCd As Integer In aryKyoukaCd

            ' The dialog's default indexer reports whether this subject was ticked. Unticked
            ' subjects add no rows.
            If objFrm(kyoukaCd) = False Then
                Continue For
            End If

            'クラス別一覧表示
            For Each objClass As ComZenkou.ZN_CLASS In C_ZN.L_ZN_CLASS.FindList(cmbNendo.SelectedValue, cmbNen.SelectedValue)

                ' Gaki1 to Gaki3 copy the labels SetGakiName wrote in header columns 2 to 4, so
                ' these names do not depend on the subject being exported.
                Dim dr As DataRow = dt.NewRow()
                dr("Gaki1") = FpSpread1_Sheet1.Cells(ROW_Gaki, 2).Value
                dr("Gaki2") = FpSpread1_Sheet1.Cells(ROW_Gaki, 3).Value
                dr("Gaki3") = FpSpread1_Sheet1.Cells(ROW_Gaki, 4).Value

                dr("ClassName") = objClass.Nen.ToString + " 年 " + objClass.Kumi + " 組"

                '教科名称
                Dim objSubject As TaldeLix.SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(kyoukaCd)
                dr("SubjectName") = objSubject.SubjectNm

                Dim _kantenList As List(Of TaldeLix.SY_KANTEN)

                If cmbNendo.SelectedValue >= 2020 Then
                    _kantenList = G_SY.L_SY_KANTEN.GetKantenList(kyoukaCd, True, True, False)
                Else
                    _kantenList = G_SY.L_SY_KANTEN.FindOldKanten(kyoukaCd)
                End If

                ' Slot numbers count only kanten that pass the skip tests, so the first kept
                ' kanten fills slot 1 even when earlier entries were skipped.
                Dim iKantenCnt As Integer = 1

                '観点毎成績取得
                For Each objKanten As TaldeLix.SY_KANTEN In _kantenList

                    If objKanten.PKantenCd = 0 AndAlso objKanten.CKantenCd = 0 Then Continue For

                    If kyoukaCd.ToString = ToID(ComShare.CS.clsCst.教科コード.国語) _
                        AndAlso (objKanten.CKantenCd = 5 OrElse objKanten.CKantenCd = 6) Then

                        Continue For

                    Else
                        dr("KantenName" + iKantenCnt.ToString) = objKanten.KantenNm

                        For Each intGaki As Integer In aryGakiCdAll
                            '各学期判定
                            If intGaki <> 9 Then
                                Dim objGaki As TaldeLix.SY_GAKI = G_SY.L_SY_GAKI.FindData(_MyGakiSei, intGaki)
                                ' Undefined terms are skipped here, which leaves that slot's
                                ' columns empty in the row. Term 9 is never looked up and is
                                ' always exported.
                                If objGaki.Gaki = -1 Then
                                    Continue For
                                End If
                            End If

                            Dim objHyoka As ComClass.JD_RESULT = Nothing

                            '学期評価
                            objHyoka = C_ZN.L_ZN_CLASS_SEISEKI.GetHyoka(objClass.Nendo, objClass.Nen, objClass.Kumi, intGaki, kyoukaCd, objKanten.KantenCd)
                            ' The rate column is filled only when TotatuRituEx is not -1, while
                            ' the letter is always copied.
                            If objHyoka.TotatuRituEx <> -1 Then
                                dr("intView" + iKantenCnt.ToString + "_" + intGaki.ToString) = Format(ComShare.clsUtil.ToRoundDown(objHyoka.TotatuRituEx, 1), "0.0")
                            End If

                            dr("intHyoka" + iKantenCnt.ToString + "_" + intGaki.ToString) = objHyoka.Hyoka

                            '学年評価を取得
                            objHyoka = C_ZN.L_ZN_NEN_SEISEKI.GetHyoka(cmbNendo.SelectedValue, cmbNen.SelectedValue, intGaki, kyoukaCd, objKanten.KantenCd)
                            If objHyoka.TotatuRituEx <> -1 Then
                                dr("intGakunen" + iKantenCnt.ToString + "_" + intGaki.ToString) = Format(ComShare.clsUtil.ToRoundDown(objHyoka.TotatuRituEx, 1), "0.0")
                            End If

                        Next

                        iKantenCnt += 1

                    End If

                Next

                ' データセットに行追加
                dt.Rows.Add(dr)
            Next
        Next

        Return dt

    End Function

    ''' <summary>
    ''' Uses the same subject dialog in non-print mode, then asks for a save path. The workbook is
    ''' written and a completion message shown only when a path comes back.
    ''' </summary>
    Private Sub ProcExcel()
        'オプション(Excel出力確認画面と同じ条件をこの画面で設定)
        Using frm As New F_WhereClassSeiseki()

            frm.PrintMode = False
            If cmbNendo.SelectedValue >= 2020 AndAlso cmbNen.SelectedValue >= 5 Then
                frm.外国語 = True
            Else
                frm.外国語 = False
            End If

            If frm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            ' An empty or null result counts as a cancelled save, and nothing is written.
            Dim strName As String = ComShare.clsUtil.ExcelSaveFileDialog(Me, EXL_TMP_FILE, EXL_SAVE_FILE)

            If Not String.IsNullOrEmpty(strName) Then
                'Excel作成処理
                MakeExcelFile(strName, frm)

                '完了イベント処理
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.完了メッセージ)
            End If
        End Using


    End Sub

    ''' <summary>
    ''' Writes one block per selected subject down the sheet. Each block has three header rows, two
    ''' rows per class and an average row, with one blank row before the next block, and a note
    ''' after the last block.
    ''' </summary>
    Private Sub MakeExcelFile(ByVal strExcelName As String, ByVal objFrm As F_WhereClassSeiseki)

        Dim strDATE As String = "出力日:" & Now.ToString("yyyy/MM/dd")
        Dim intGaki As Integer() = {1, 2, 3, 9}

        Dim aryKyoukaCd As Integer()
        If cmbNendo.SelectedValue >= 2020 AndAlso cmbNen.SelectedValue >= 5 Then
            aryKyoukaCd = New Integer() {ToID(ComShare.CS.clsCst.教科コード.国語), _
                                         ToID(ComShare.CS.clsCst.教科コード.算数), _
                                         ToID(ComShare.CS.clsCst.教科コード.生活), _
                                         ToID(ComShare.CS.clsCst.教科コード.理科), _
                                         ToID(ComShare.CS.clsCst.教科コード.外国語活動)}
        Else
            aryKyoukaCd = New Integer() {ToID(ComShare.CS.clsCst.教科コード.国語), _
                                         ToID(ComShare.CS.clsCst.教科コード.算数), _
                                         ToID(ComShare.CS.clsCst.教科コード.生活), _
                                         ToID(ComShare.CS.clsCst.教科コード.理科)}
        End If


        With XlsCreator1

            .OpenBook(strExcelName, "")

            .SheetName = "成績一覧表【クラス別】"

            .Cell("F1").Value = cmbNendo.Text + "　" + cmbNen.Text

            ' The output date goes in J1 for the narrower 2020 layout and in R1 otherwise,
            ' matching the last column each layout merges and borders.
            If cmbNendo.SelectedValue >= 2020 Then
                .Cell("J1").Value = strDATE
                .Cell("J1").Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
            Else
                .Cell("R1").Value = strDATE
                .Cell("R1").Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
            End If

            ' Blocks start at row 3 of the sheet, under the title row.
            Dim intRow As Integer = 3

            For Each intCnt As Integer In aryKyoukaCd

                If objFrm(intCnt) = False Then
                    Continue For
                End If

                ' intYcnt keeps the block's first row so the borders at the end can cover the
                ' whole block.
                Dim intYcnt As Integer = intRow

                '教科名
                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + ROW_Subject, COL_Class + 1)).Value = FpSpread1_Sheet1.Cells(ROW_Subject, COL_Class).Value
                ' Copies the grid's header labels from columns 0 and 1, and merges the first cell
                ' vertically across the three header rows of the block.
                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + ROW_Subject, COL_Class + 1, intRow + ROW_Gaki, COL_Class + 1)).Attr.MergeCells = True
                '観点
                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + ROW_Subject, COL_Kanten + 2)).Value = FpSpread1_Sheet1.Cells(ROW_Subject, COL_Kanten + 1).Value
                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + ROW_Kanten, COL_Kanten + 2)).Value = FpSpread1_Sheet1.Cells(ROW_Kanten, COL_Kanten + 1).Value
                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + ROW_Gaki, COL_Kanten + 2)).Value = FpSpread1_Sheet1.Cells(ROW_Gaki, COL_Kanten + 1).Value

                '教科名称
                Dim objSubject As TaldeLix.SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(intCnt)
                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, 3)).Value = objSubject.SubjectNm
                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, 3)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                If cmbNendo.SelectedValue >= 2020 Then
                    ' The subject title spans columns 3 to 10 (eight columns, two groups) from
                    ' 2020, and columns 3 to 18 (sixteen columns, four groups) before.
                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, 3, intRow, 10)).Attr.MergeCells = True
                Else
                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, 3, intRow, 18)).Attr.MergeCells = True
                End If

                Dim _kantenList As List(Of TaldeLix.SY_KANTEN)
                If cmbNendo.SelectedValue >= 2020 Then
                    _kantenList = G_SY.L_SY_KANTEN.GetKantenList(intCnt, True, True, False)
                Else
                    _kantenList = G_SY.L_SY_KANTEN.FindOldKanten(intCnt)
                End If

                Dim intXcnt As Integer = 3
                '観点名・列追加
                For Each objKanten As TaldeLix.SY_KANTEN In _kantenList

                    If objKanten.PKantenCd = 0 AndAlso objKanten.CKantenCd = 0 Then Continue For

                    If intCnt.ToString = ToID(ComShare.CS.clsCst.教科コード.国語) _
                        AndAlso (objKanten.CKantenCd = 5 OrElse objKanten.CKantenCd = 6) Then

                        Continue For
                    Else

                        ' The kanten name sits on the block's second row and is merged across its
                        ' four term columns.
                        .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + ROW_Kanten, intXcnt)).Value = objKanten.KantenNm
                        .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + ROW_Kanten, intXcnt)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                        .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + ROW_Kanten, intXcnt, intRow + ROW_Kanten, intXcnt + 3)).Attr.MergeCells = True

                        'ヘッダ
                        For Each intGaki_a As Integer In intGaki
                            '各学期判定
                            If intGaki_a <> 9 Then
                                Dim objGaki As TaldeLix.SY_GAKI = G_SY.L_SY_GAKI.FindData(_MyGakiSei, intGaki_a)
                                ' Undefined terms leave a blank header, and term 9 is labelled 年間.
                                ' The column counter still advances, so the group keeps its
                                ' four-column stride.
                                If objGaki.Gaki <> -1 Then
                                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + ROW_Gaki, intXcnt)).Value = objGaki.NmGaki.Substring(0, 1)
                                End If
                            Else
                                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + ROW_Gaki, intXcnt)).Value = "年間"
                            End If

                            .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + ROW_Gaki, intXcnt)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center

                            '学期列の幅を変更
                            If intCnt = aryKyoukaCd(0) AndAlso cmbNendo.SelectedValue >= 2020 Then
                                .Cell(ComShare.clsUtil.ExlR1C1ToA1(1, intXcnt)).ColWidth = .Cell(ComShare.clsUtil.ExlR1C1ToA1(1, intXcnt)).ColWidth * 1.5
                            End If

                            intXcnt += 1
                        Next

                    End If

                Next

                'クラス別一覧取得
                intRow = intRow + 3
                ' Class rows start three rows below the block top. With 3 classes and a block at
                ' row 3, classes use rows 6–7, 8–9 and 10–11, and the average lands on row 12.
                For Each objClass As ComZenkou.ZN_CLASS In C_ZN.L_ZN_CLASS.FindList(cmbNendo.SelectedValue, cmbNen.SelectedValue)

                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, 1)).Value = objClass.Nen.ToString + " 年 " + objClass.Kumi + " 組"
                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, 1, intRow + 1, 2)).Attr.MergeCells = True

                    intXcnt = 3
                    '観点毎成績取得
                    For Each objKanten As TaldeLix.SY_KANTEN In _kantenList

                        If objKanten.PKantenCd = 0 AndAlso objKanten.CKantenCd = 0 Then Continue For

                        If intCnt.ToString = ToID(ComShare.CS.clsCst.教科コード.国語) _
                            AndAlso (objKanten.CKantenCd = 5 OrElse objKanten.CKantenCd = 6) Then

                            Continue For
                        Else

                            '各学期判定
                            For Each Gaki As Integer In intGaki
                                If Gaki <> 9 Then
                                    Dim objGaki As TaldeLix.SY_GAKI = G_SY.L_SY_GAKI.FindData(_MyGakiSei, Gaki)
                                    ' Undefined terms leave their column empty but still move the
                                    ' counter, matching the header layout above.
                                    If objGaki.Gaki = -1 Then
                                        intXcnt += 1
                                        Continue For
                                    End If
                                End If

                                '学期評価
                                Dim objHyoka As ComClass.JD_RESULT = C_ZN.L_ZN_CLASS_SEISEKI.GetHyoka(objClass.Nendo, objClass.Nen, objClass.Kumi, Gaki, intCnt, objKanten.KantenCd)
                                If objHyoka.TotatuRituEx <> -1 Then
                                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intXcnt)).Value = ComShare.clsUtil.ToRoundDown(objHyoka.TotatuRituEx, 1).ToString("0.0")
                                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intXcnt)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                                End If
                                ' The letter cell is written, centred and coloured only when a
                                ' letter exists. A is red, B is green and anything else is black.
                                If Not String.IsNullOrEmpty(objHyoka.Hyoka) Then
                                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + 1, intXcnt)).Value = objHyoka.Hyoka
                                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + 1, intXcnt)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center

                                    Select Case objHyoka.Hyoka
                                        Case "A"
                                            .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + 1, intXcnt)).Attr.FontColor = ComShare.clsUtil.ExlColorChg(Drawing.Color.Red)
                                        Case "B"
                                            .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + 1, intXcnt)).Attr.FontColor = ComShare.clsUtil.ExlColorChg(Drawing.Color.Green)
                                        Case Else
                                            .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + 1, intXcnt)).Attr.FontColor = ComShare.clsUtil.ExlColorChg(Drawing.Color.Black)
                                    End Select
                                End If
                                intXcnt += 1
                            Next

                        End If
                    Next
                    intRow = intRow + 2
                Next

                '学年平均
                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, 1)).Value = "学年平均"
                ' The average label is merged across columns 1 and 2 on a single row. Only rates
                ' follow, with no letter row.
                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, 1, intRow, 2)).Attr.MergeCells = True
                intXcnt = 3
                '観点毎成績取得
                For Each objKanten As TaldeLix.SY_KANTEN In _kantenList
                    If objKanten.PKantenCd = 0 AndAlso objKanten.CKantenCd = 0 Then Continue For
                    If intCnt.ToString = ToID(ComShare.CS.clsCst.教科コード.国語) _
                        AndAlso (objKanten.CKantenCd = 5 OrElse objKanten.CKantenCd = 6) Then

                        Continue For
                    Else

                        '各学期判定
                        For Each Gaki As Integer In intGaki
                            If Gaki <> 9 Then
                                Dim objGaki_a As TaldeLix.SY_GAKI = G_SY.L_SY_GAKI.FindData(_MyGakiSei, Gaki)
                                If objGaki_a.Gaki = -1 Then
                                    intXcnt += 1
                                    Continue For
                                End If
                            End If

                            '学年評価を取得
                            Dim objHyoka As ComClass.JD_RESULT = C_ZN.L_ZN_NEN_SEISEKI.GetHyoka(cmbNendo.SelectedValue, cmbNen.SelectedValue, Gaki, intCnt, objKanten.KantenCd)
                            If objHyoka.TotatuRituEx <> -1 Then
                                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intXcnt)).Value = ComShare.clsUtil.ToRoundDown(objHyoka.TotatuRituEx, 1).ToString("0.0")
                                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intXcnt)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                            End If
                            intXcnt += 1
                        Next

                    End If
                Next

                ' Thin light-gray lines are applied to the block range from its first header row
                ' to the average row, 10 or 18 columns wide depending on the year.
                If cmbNendo.SelectedValue >= 2020 Then
                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intYcnt, 1, intRow, 10)).Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.LightGray)
                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intYcnt, 1, intRow, 10)).Attr.LineTop(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.LightGray)
                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intYcnt, 1, intRow, 10)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.LightGray)
                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intYcnt, 1, intRow, 10)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.LightGray)
                Else
                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intYcnt, 1, intRow, 18)).Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.LightGray)
                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intYcnt, 1, intRow, 18)).Attr.LineTop(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.LightGray)
                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intYcnt, 1, intRow, 18)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.LightGray)
                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intYcnt, 1, intRow, 18)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.LightGray)
                End If

                ' Skipping two rows leaves one blank row between blocks. After an average on row
                ' 12, the next block starts on row 14.
                intRow = intRow + 2
            Next

            ' The note that values are achievement rates goes in the blank row after the last
            ' block, at column 18, in 8-point type and right-aligned.
            .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow - 1, 18)).Value = "◎数値は到達率(%)"
            .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow - 1, 18)).Attr.FontPoint = 8
            .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow - 1, 18)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right

            ' Closes the workbook, passing True, after every block has been written.
            .CloseBook(True)

        End With

    End Sub

#End Region

End Class
