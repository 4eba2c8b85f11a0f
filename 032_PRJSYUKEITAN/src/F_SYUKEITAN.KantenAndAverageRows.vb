' Fills the caption, point-allocation, national-average, class-average and grade-average rows of
' the FpSpread1 summary sheet. Each setter writes a caption into column 0, merged across the first
' COLS_JIDO columns. It then walks the data columns from COLS_JIDO rightward, reading the
' TangenKantenInfo stored in each column's row-0 Tag to decide what that cell gets. Where the code
' branches on SyukeiNo, a value of -1 reads the column's single TC_TANGEN and any other value
' reads col.HaitenGoukei or the L_TANGEN list. The row-0 tags must be in place before any setter
' runs, and HaitenSet also reads row 1. chkGroup switches the class and grade averages between the
' full unit set and the units returned by PickupTangen.
Option Strict Off
Option Explicit On

Imports ComShare.CS
Imports DB = ComDB.DBGlobal
Imports GL = ComShare.GL.clsGlobal


Partial Public Class F_SYUKEITAN
    Inherits ComControl.ComHimaFormC

#Region "メンバー定数、変数宣言"

#End Region

#Region "観点設定"
    ''' <summary>
    ''' Writes the caption row naming each data column. Most column kinds get a fixed label
    ''' constant, and viewpoint columns get the name looked up by the current subject code and the
    ''' column's viewpoint code. Columns of any other kind are left as they are.
    ''' </summary>
    Private Sub KantenNameSet(ByVal intRow As Integer)
        FpSpread1_Sheet1.Cells(intRow, 0).Value = NAME_KANTEN_NAME
        FpSpread1_Sheet1.Cells(intRow, 0).ColumnSpan = COLS_JIDO

        ' The line is applied across the whole row before the early exit, so a sheet with only
        ' label columns still gets both the caption and the line.
        FpSpread1.CustomCellSetLineOnly(intRow, 0, intRow, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)
        If FpSpread1_Sheet1.ColumnCount = COLS_JIDO Then
            Exit Sub
        End If

        ''項目名は全てのセルへデータをコピーする
        For i As Integer = COLS_JIDO To FpSpread1_Sheet1.Columns.Count - 1
            ' Every data column needs a TangenKantenInfo in its row-0 Tag, because a different
            ' object type makes CType throw and an empty Tag makes the DataType read fail.
            Dim col As TangenKantenInfo = CType(FpSpread1_Sheet1.Cells(0, i).Tag, TangenKantenInfo)
            If col.DataType = TangenKantenInfo.Enumデータ種別.学期総計 Then
                FpSpread1_Sheet1.Cells(intRow, i).Value = NAME_SOKEI

            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.Ａの基準点 Then
                FpSpread1_Sheet1.Cells(intRow, i).Value = NAME_AKIJUN

            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.Ｂの基準点 Then
                FpSpread1_Sheet1.Cells(intRow, i).Value = NAME_BKIJUN

            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.学期到達率 Then
                ' Term and unit achievement-rate columns share the same caption, NAME_TOTATURITU.
                FpSpread1_Sheet1.Cells(intRow, i).Value = NAME_TOTATURITU

            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.学期評価 Then
                FpSpread1_Sheet1.Cells(intRow, i).Value = NAME_SOGOHYOKA

            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.単元観点 Then
                ' A viewpoint column carries either TC_KANTEN or TC_HOJOBO. When TC_KANTEN is
                ' Nothing, the code is taken from TC_HOJOBO, and the FindData result is used
                ' without a Nothing check.
                If col.TC_KANTEN IsNot Nothing Then
                    Dim CL_KANTEN As TaldeLix.SY_KANTEN = DB.G_SY.L_SY_KANTEN.FindData(GL.G_SubjectCd, col.TC_KANTEN.KantenCd)
                    FpSpread1_Sheet1.Cells(intRow, i).Value = CL_KANTEN.KantenNm
                Else
                    Dim CL_KANTEN As TaldeLix.SY_KANTEN = DB.G_SY.L_SY_KANTEN.FindData(GL.G_SubjectCd, col.TC_HOJOBO.KantenCd)
                    FpSpread1_Sheet1.Cells(intRow, i).Value = CL_KANTEN.KantenNm
                End If

            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.単元合計 Then
                FpSpread1_Sheet1.Cells(intRow, i).Value = NAME_TANGEN_GOKEI

            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.単元到達率 Then
                FpSpread1_Sheet1.Cells(intRow, i).Value = NAME_TOTATURITU

            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.単元評価 Then
                FpSpread1_Sheet1.Cells(intRow, i).Value = NAME_TANGEN_HYOKA
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies the line setting, with only the third of the four flags on, to each data column over
    ''' rows intStartRow to intEndRow. 学期評価 columns are skipped, and nothing happens when the sheet
    ''' has no data columns.
    ''' </summary>
    Private Sub KantenLineWrite(ByVal intStartRow As Integer, ByVal intEndRow As Integer)
        If FpSpread1_Sheet1.ColumnCount = COLS_JIDO Then
            Exit Sub
        End If

        For i As Integer = COLS_JIDO To FpSpread1_Sheet1.Columns.Count - 1
            Dim col As TangenKantenInfo = CType(FpSpread1_Sheet1.Cells(0, i).Tag, TangenKantenInfo)
            If col.DataType <> TangenKantenInfo.Enumデータ種別.学期評価 Then
                FpSpread1.CustomCellSetLineOnly(intStartRow, i, intEndRow, i, Color.Black, 1, False, False, True, False)
            End If
        Next

    End Sub

#End Region

#Region "配点設定"
    ''' <summary>
    ''' Fills the point-allocation row. Only 学期総計, 単元観点 and 単元合計 columns receive a value, and
    ''' viewpoint columns built from TC_HOJOBO are left blank.
    ''' </summary>
    Private Sub HaitenSet(ByVal intRow As Integer)
        FpSpread1_Sheet1.Cells(intRow, 0).Value = NAME_HAITEN
        FpSpread1_Sheet1.Cells(intRow, 0).ColumnSpan = COLS_JIDO

        FpSpread1.CustomCellSetLineOnly(intRow, 0, intRow, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)
        If FpSpread1_Sheet1.ColumnCount = COLS_JIDO Then
            Exit Sub
        End If

        For i As Integer = COLS_JIDO To FpSpread1_Sheet1.Columns.Count - 1
            Dim col As TangenKantenInfo = CType(FpSpread1_Sheet1.Cells(0, i).Tag, TangenKantenInfo)
            If col.DataType = TangenKantenInfo.Enumデータ種別.学期総計 Then
                ' The term-total allocation is copied from row 1 of the same column, so row 1 must
                ' already hold its value when this runs.
                FpSpread1_Sheet1.Cells(intRow, i).Value = FpSpread1_Sheet1.Cells(1, i).Value
            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.単元観点 Then
                If col.TC_KANTEN IsNot Nothing Then
                    ' SyukeiNo -1 takes the column's own viewpoint HaitenEx. Any other value asks
                    ' col.HaitenGoukei with the teacher data, the rdbKanten1 state and the
                    ' viewpoint code. Both results go through ToRoundDown with 0 and then CInt.
                    If col.SyukeiNo = -1 Then
                        SetCellValue(intRow, i, CInt(ComShare.clsUtil.ToRoundDown(Convert.ToDouble(col.TC_KANTEN.HaitenEx), 0)))
                    Else
                        SetCellValue(intRow, i, CInt(ComShare.clsUtil.ToRoundDown(CDbl(col.HaitenGoukei(C_TCN, rdbKanten1.Checked, col.TC_KANTEN.KantenCd)), 0)))
                    End If
                End If
            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.単元合計 Then
                If col.SyukeiNo = -1 Then
                    '単元の配点合計を表示
                    SetCellValue(intRow, i, CInt(ComShare.clsUtil.ToRoundDown(CDbl(col.TC_TANGEN.HaitenGoukei), 0)))
                Else
                    ' The aggregated unit total is written exactly as HaitenGoukei() returns it,
                    ' without the ToRoundDown step used in the other branches.
                    SetCellValue(intRow, i, col.HaitenGoukei())
                End If
            End If
        Next


    End Sub

#End Region

#Region "全国平均設定"
    ''' <summary>
    ''' Fills the national-average row. Viewpoint columns get TokutenAverage for the term, subject,
    ''' unit and viewpoint, and each 単元合計 column gets the sum of the viewpoint values written since
    ''' the previous total column. This relies on a unit's viewpoint columns sitting to the left of
    ''' its total column.
    ''' </summary>
    Private Sub NatinalAverageSet(ByVal intRow As Integer)
        FpSpread1_Sheet1.Cells(intRow, 0).Value = NAME_NATIONAL_AVE
        FpSpread1_Sheet1.Cells(intRow, 0).ColumnSpan = COLS_JIDO

        FpSpread1.CustomCellSetLineOnly(intRow, 0, intRow, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)
        If FpSpread1_Sheet1.ColumnCount = COLS_JIDO Then
            Exit Sub
        End If

        ' total and Flg_TotalSet carry the running sum from column to column and are reset at
        ' every 単元合計 column. For example, viewpoint cells 40, "-", 25 give a total of 65, while a
        ' unit whose viewpoints are all "-" gets an empty string instead of 0.
        Dim total As Integer = 0
        Dim Flg_TotalSet As Boolean = False

        For i As Integer = COLS_JIDO To FpSpread1_Sheet1.Columns.Count - 1
            Dim col As TangenKantenInfo = CType(FpSpread1_Sheet1.Cells(0, i).Tag, TangenKantenInfo)
            If col.DataType = TangenKantenInfo.Enumデータ種別.単元観点 Then
                ' Viewpoint columns without TC_KANTEN write nothing and add nothing to the sum.
                If col.TC_KANTEN IsNot Nothing Then
                    Dim val As Integer = L_FX_KANTEN.TokutenAverage(C_TCN, GL.G_Gaki, GL.G_SubjectCd, col.TC_TANGEN.TangenCd, col.TC_KANTEN.KantenCd)
                    ' A result of -1 means there is no data. Outside the 総合 unit kind, "-" is
                    ' written and the column is kept out of both the sum and the flag.
                    If val = -1 Then
                        '特に全国は、元データに無くても総合評価、単元評価の知識等は常に出して良いので０に置き換え
                        If col.TC_TANGEN.TangenKbn.ToString <> InputCharTypeExtend.ToID(clsCst.単元区分.総合) Then
                            SetCellValue(intRow, i, "-")
                            Continue For
                        End If
                        val = 0
                    End If

                    SetCellValue(intRow, i, val)
                    ' By this point val is never -1, so each value written here joins the sum and
                    ' sets the flag.
                    If val <> -1 Then
                        total = total + val
                        Flg_TotalSet = True
                    End If
                End If
            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.単元合計 Then
                If Flg_TotalSet = True Then
                    SetCellValue(intRow, i, total)
                Else
                    SetCellValue(intRow, i, String.Empty)
                End If
                total = 0
                Flg_TotalSet = False
            End If
        Next

    End Sub

#End Region

#Region "学級平均設定"
    ''' <summary>
    ''' Fills the class-average row with JD_RESULT values from C_CL.L_JD_TANGEN_KANTEN. The query
    ''' used depends on the column kind, SyukeiNo, the unit kind and chkGroup. Columns of other
    ''' kinds are left untouched.
    ''' </summary>
    Private Sub ClassAverageSet(ByVal intRow As Integer)
        FpSpread1_Sheet1.Cells(intRow, 0).Value = NAME_CLASS_AVE
        FpSpread1_Sheet1.Cells(intRow, 0).ColumnSpan = COLS_JIDO

        FpSpread1.CustomCellSetLineOnly(intRow, 0, intRow, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)
        If FpSpread1_Sheet1.ColumnCount = COLS_JIDO Then
            Exit Sub
        End If

        Dim dat As ComClass.JD_RESULT

        For intCol As Integer = COLS_JIDO To FpSpread1_Sheet1.Columns.Count - 1
            Dim col As TangenKantenInfo = CType(FpSpread1_Sheet1.Cells(0, intCol).Tag, TangenKantenInfo)
            If col.DataType = TangenKantenInfo.Enumデータ種別.学期総計 Then
                ' With chkGroup unchecked the average covers the whole subject. Checked, it is
                ' limited to the units PickupTangen returns for the current term and subject.
                If chkGroup.Checked = False Then
                    dat = C_CL.L_JD_TANGEN_KANTEN.教科学級平均(C_CL, GL.G_Gaki, GL.G_SubjectCd)
                Else
                    ' This local W_TC_TANGEN hides, inside this block, the W_TC_TANGEN that
                    ' GakunenAverageSet reads, which is declared outside these methods.
                    Dim W_TC_TANGEN As List(Of ComTeacher.TC_TANGEN)
                    W_TC_TANGEN = C_TCN.L_TC_TANGEN_FUKU.PickupTangen(C_TCN, GL.G_Gaki, GL.G_SubjectCd)
                    dat = C_CL.L_JD_TANGEN_KANTEN.教科学級平均(C_CL, GL.G_Gaki, GL.G_SubjectCd, W_TC_TANGEN)
                End If
                SetCellValue(intRow, intCol, dat.TokutenAvgEx)
                ' The term achievement average goes three columns to the right of the term-total
                ' column, so 学期総計 at column 12 puts its rate in column 15. The sheet layout must
                ' keep that offset.
                SetCellValue(intRow, intCol + 3, dat.TotatsuAvg)


            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.単元観点 Then
                If col.TC_HOJOBO IsNot Nothing Then
                    '保除コマは単元合計必要なし
                    Continue For
                End If

                ' A 国算 unit is queried by the unit's own Gaki, while other single units use the
                ' current GL.G_Gaki and the unit code. Aggregated columns pass the L_TANGEN list
                ' instead. Only the score average is written for viewpoint columns.
                If col.SyukeiNo = -1 Then
                    If col.TC_TANGEN.TangenKbn.ToString = InputCharTypeExtend.ToID(clsCst.単元区分.国算) Then
                        '国算観点の場合は、単元の学級平均である
                        dat = C_CL.L_JD_TANGEN_KANTEN.TangenClassKokusanAverage(C_CL, GL.G_SubjectCd, col.TC_TANGEN.Gaki, col.TC_KANTEN.KantenCd)
                    Else
                        dat = C_CL.L_JD_TANGEN_KANTEN.単元観点学級平均(C_CL, String.Empty, GL.G_Gaki, GL.G_SubjectCd, col.TC_TANGEN.TangenCd, col.TC_KANTEN.KantenCd)
                    End If
                Else
                    dat = C_CL.L_JD_TANGEN_KANTEN.選択単元観点学級平均(C_CL, String.Empty, GL.G_Gaki, GL.G_SubjectCd, col.L_TANGEN, col.TC_KANTEN.KantenCd)
                End If
                SetCellValue(intRow, intCol, dat.TokutenAvgEx)
            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.単元合計 Then
                ' Unit-total columns follow the same split, passing 99 as the viewpoint code for
                ' the non-国算 queries. The score goes in this column and the rate in the next one,
                ' read from TotatuRituEx for 国算 and from TotatsuAvg otherwise.
                If col.SyukeiNo = -1 Then
                    If col.TC_TANGEN.TangenKbn.ToString = InputCharTypeExtend.ToID(clsCst.単元区分.国算) Then
                        '国算観点の場合は、単元の学級平均である
                        dat = C_CL.L_JD_TANGEN_KANTEN.classKokusanAverage(C_CL, GL.G_SubjectCd, col.TC_TANGEN.Gaki)

                        SetCellValue(intRow, intCol, dat.TokutenAvgEx)
                        SetCellValue(intRow, intCol + 1, dat.TotatuRituEx)
                    Else
                        dat = C_CL.L_JD_TANGEN_KANTEN.単元観点学級平均(C_CL, String.Empty, col.TC_TANGEN.Gaki, GL.G_SubjectCd, col.TC_TANGEN.TangenCd, 99)

                        SetCellValue(intRow, intCol, dat.TokutenAvgEx)
                        SetCellValue(intRow, intCol + 1, dat.TotatsuAvg)
                    End If

                Else
                    dat = C_CL.L_JD_TANGEN_KANTEN.選択単元観点学級平均(C_CL, String.Empty, GL.G_Gaki, GL.G_SubjectCd, col.L_TANGEN, 99)

                    SetCellValue(intRow, intCol, dat.TokutenAvgEx)
                    SetCellValue(intRow, intCol + 1, dat.TotatsuAvg)
                End If

            End If
        Next

    End Sub
#End Region

#Region "学年平均設定"
    ''' <summary>
    ''' Builds the grade-average row in two passes. First it collects CL_AVERAGE_TANGEN rows for
    ''' every relevant unit into lstView. Then, for each column, it filters lstView and condenses
    ''' the matching rows with getTotalData. An empty match writes blanks instead of calling
    ''' getTotalData.
    ''' </summary>
    Private Sub GakunenAverageSet(ByVal intRow As Integer)
        FpSpread1_Sheet1.Cells(intRow, 0).Value = NAME_GAKUNEN_AVE
        FpSpread1_Sheet1.Cells(intRow, 0).ColumnSpan = COLS_JIDO
        ' The early exit here comes before the line is drawn, so unlike the other setters a
        ' label-only sheet gets the caption but no line on this row.
        If FpSpread1_Sheet1.ColumnCount = COLS_JIDO Then
            Exit Sub
        End If
        FpSpread1.CustomCellSetLineOnly(intRow, 0, intRow, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)

        Dim lstView As New List(Of ComClass.CL_AVERAGE_TANGEN)

        '単元毎の平均については該当する各々の列に合わせる 
        If chkGroup.Checked = False Then
            For Each CL_TANGEN As ComTeacher.TC_TANGEN In W_TC_TANGEN
                If CL_TANGEN.TangenKbn.ToString = InputCharTypeExtend.ToID(clsCst.単元区分.国算) Then
                    lstView.AddRange(C_CL.L_CL_AVERAGE_TANGEN.getKokusanPrint(C_TCN.TC, C_CL, CL_TANGEN.SubjectCd, CL_TANGEN.Gaki))
                Else
                    Dim view As List(Of ComClass.CL_AVERAGE_TANGEN)
                    view = C_CL.L_CL_AVERAGE_TANGEN.GetGakunenTokutenAve(C_CL, CL_TANGEN.Gaki, CL_TANGEN.SubjectCd, CL_TANGEN.TangenCd)
                    ' The filter runs only when the current subject is 国語. Gengo ペア区分.後 drops
                    ' C_知技知技 rows, and any other Gengo drops the 漢字 and 言葉 rows.
                    If GL.G_SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.国語) Then
                        '国語は、１年の漢字、言葉は取り消し
                        '２年の知識、知技は消す
                        If CL_TANGEN.Gengo = clsCst.ペア区分.後 Then
                            ' Walking from the end keeps RemoveAt from shifting rows not yet
                            ' visited. A forward loop would skip the row after each removal.
                            For n As Integer = view.Count - 1 To 0 Step -1
                                If view(n).KantenCd = clsCst.C_知技知技 Then
                                    view.RemoveAt(n)
                                End If
                            Next
                        Else
                            For n As Integer = view.Count - 1 To 0 Step -1
                                If view(n).KantenCd = clsCst.C_知技漢字 OrElse view(n).KantenCd = clsCst.C_知技言葉 Then
                                    view.RemoveAt(n)
                                End If
                            Next
                        End If
                    End If

                    lstView.AddRange(view)
                End If

            Next
        Else
            ' The same filtering as above is repeated here for the PickupTangen units, so a change
            ' to one loop must be made to both.
            For Each CL_TANGEN As ComTeacher.TC_TANGEN In C_TCN.L_TC_TANGEN_FUKU.PickupTangen(C_TCN, GL.G_Gaki, GL.G_SubjectCd)
                Dim view As List(Of ComClass.CL_AVERAGE_TANGEN)
                view = C_CL.L_CL_AVERAGE_TANGEN.GetGakunenTokutenAve(C_CL, CL_TANGEN.Gaki, CL_TANGEN.SubjectCd, CL_TANGEN.TangenCd)
                If GL.G_SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.国語) Then
                    '国語は、１年の漢字、言葉は取り消し
                    '２年の知識、知技は消す
                    If CL_TANGEN.Gengo = clsCst.ペア区分.後 Then
                        For n As Integer = view.Count - 1 To 0 Step -1
                            If view(n).KantenCd = clsCst.C_知技知技 Then
                                view.RemoveAt(n)
                            End If
                        Next
                    Else
                        For n As Integer = view.Count - 1 To 0 Step -1
                            If view(n).KantenCd = clsCst.C_知技漢字 OrElse view(n).KantenCd = clsCst.C_知技言葉 Then
                                view.RemoveAt(n)
                            End If
                        Next
                    End If
                End If

                lstView.AddRange(view)
            Next
        End If


        Dim dat As ComClass.CL_AVERAGE_TANGEN

        For intCol As Integer = COLS_JIDO To FpSpread1_Sheet1.Columns.Count - 1
            Dim col As TangenKantenInfo = CType(FpSpread1_Sheet1.Cells(0, intCol).Tag, TangenKantenInfo)
            If col.DataType = TangenKantenInfo.Enumデータ種別.学期総計 Then
                ' The term-total cells condense every collected row. The score goes in this column
                ' and the rate three columns to the right, matching the class-average layout.
                If lstView.Count = 0 Then
                    SetCellValue(intRow, intCol, "")
                    SetCellValue(intRow, intCol + 3, "")
                Else
                    dat = C_CL.L_CL_AVERAGE_TANGEN.getTotalData(lstView)
                    SetCellValue(intRow, intCol, dat.TokutenEx)
                    SetCellValue(intRow, intCol + 3, dat.Totatsu)
                End If
            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.単元観点 Then
                ' Viewpoint columns built from TC_HOJOBO get no grade average.
                If col.TC_HOJOBO IsNot Nothing Then
                    '保除コマは単元合計必要なし
                    Continue For
                End If

                Dim view As List(Of ComClass.CL_AVERAGE_TANGEN)
                If col.SyukeiNo = -1 Then
                    ' For a 国算 unit, rows match on subject code 国語 plus unit and viewpoint codes,
                    ' ignoring Gaki. Other units must also match the unit's subject and Gaki.
                    If col.TC_TANGEN.TangenKbn.ToString = InputCharTypeExtend.ToID(clsCst.単元区分.国算) Then
                        view = lstView.FindAll(Function(x As ComClass.CL_AVERAGE_TANGEN) x.SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.国語) AndAlso
                                                            x.TangenCd = col.TC_TANGEN.TangenCd AndAlso
                                                            x.KantenCd = col.TC_KANTEN.KantenCd)
                    Else
                        view = lstView.FindAll(Function(x As ComClass.CL_AVERAGE_TANGEN) x.SubjectCd = col.TC_TANGEN.SubjectCd AndAlso
                                                            x.Gaki = col.TC_TANGEN.Gaki AndAlso
                                                            x.TangenCd = col.TC_TANGEN.TangenCd AndAlso
                                                            x.KantenCd = col.TC_KANTEN.KantenCd)

                    End If

                    If view.Count = 0 Then
                        SetCellValue(intRow, intCol, "")
                        SetCellValue(intRow, intCol + 1, "")
                    Else
                        dat = C_CL.L_CL_AVERAGE_TANGEN.getTotalData(view)
                        SetCellValue(intRow, intCol, dat.TokutenEx)
                        SetCellValue(intRow, intCol + 1, dat.Totatsu)
                    End If

                Else
                    ' An aggregated column appends the matches for each unit in L_TANGEN in turn
                    ' and then condenses them together, so a row is added once for every listed
                    ' unit it matches.
                    view = New List(Of ComClass.CL_AVERAGE_TANGEN)
                    For Each CL_TANGEN As ComTeacher.TC_TANGEN In col.L_TANGEN
                        '選択コマでは、観点を集計元に重複して含めることはないが、日d、単元、観点の組は重複されることはある
                        view.AddRange(lstView.FindAll(Function(x As ComClass.CL_AVERAGE_TANGEN) x.SubjectCd = CL_TANGEN.SubjectCd AndAlso
                                                            x.Gaki = CL_TANGEN.Gaki AndAlso
                                                            x.TangenCd = CL_TANGEN.TangenCd AndAlso
                                                            x.KantenCd = col.TC_KANTEN.KantenCd))
                    Next
                    If view.Count = 0 Then
                        SetCellValue(intRow, intCol, "")
                        SetCellValue(intRow, intCol + 1, "")
                    Else
                        dat = C_CL.L_CL_AVERAGE_TANGEN.getTotalData(view)
                        SetCellValue(intRow, intCol, dat.TokutenEx)
                        SetCellValue(intRow, intCol + 1, dat.Totatsu)
                    End If
                End If
            ElseIf col.DataType = TangenKantenInfo.Enumデータ種別.単元合計 Then
                ' Unit-total columns match like the viewpoint columns but without the viewpoint
                ' code, so every collected viewpoint row of the unit or units feeds getTotalData.
                Dim view As List(Of ComClass.CL_AVERAGE_TANGEN)
                If col.SyukeiNo = -1 Then
                    If col.TC_TANGEN.TangenKbn.ToString = InputCharTypeExtend.ToID(clsCst.単元区分.国算) Then
                        view = lstView.FindAll(Function(x As ComClass.CL_AVERAGE_TANGEN) x.SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.国語) AndAlso
                                                            x.TangenCd = col.TC_TANGEN.TangenCd)
                    Else
                        view = lstView.FindAll(Function(x As ComClass.CL_AVERAGE_TANGEN) x.SubjectCd = col.TC_TANGEN.SubjectCd AndAlso
                                                            x.Gaki = col.TC_TANGEN.Gaki AndAlso
                                                            x.TangenCd = col.TC_TANGEN.TangenCd)
                    End If

                    If view.Count = 0 Then
                        SetCellValue(intRow, intCol, "")
                        SetCellValue(intRow, intCol + 1, "")
                    Else
                        dat = C_CL.L_CL_AVERAGE_TANGEN.getTotalData(view)
                        SetCellValue(intRow, intCol, dat.TokutenEx)
                        SetCellValue(intRow, intCol + 1, dat.Totatsu)
                    End If

                Else
                    ' The aggregated unit total gathers all rows of every unit in L_TANGEN and
                    ' writes the score here and the rate in the next column.
                    view = New List(Of ComClass.CL_AVERAGE_TANGEN)
                    For Each CL_TANGEN As ComTeacher.TC_TANGEN In col.L_TANGEN
                        view.AddRange(lstView.FindAll(Function(x As ComClass.CL_AVERAGE_TANGEN) x.SubjectCd = CL_TANGEN.SubjectCd AndAlso
                                                            x.Gaki = CL_TANGEN.Gaki AndAlso
                                                            x.TangenCd = CL_TANGEN.TangenCd))
                    Next
                    If view.Count = 0 Then
                        SetCellValue(intRow, intCol, "")
                        SetCellValue(intRow, intCol + 1, "")
                    Else
                        dat = C_CL.L_CL_AVERAGE_TANGEN.getTotalData(view)
                        SetCellValue(intRow, intCol, dat.TokutenEx)
                        SetCellValue(intRow, intCol + 1, dat.Totatsu)
                    End If
                End If
            End If
        Next


    End Sub

#End Region

End Class
