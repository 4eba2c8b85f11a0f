Imports ComClass
Imports ComDB.DBGlobal
Imports ComShare.GL.clsGlobal
Imports ComTeacher

Partial Public Class F_SYUKEIKAN
    Inherits ComControl.ComHimaFormC

#Region "観点・単元情報"

    ''' <summary>
    ''' 各項目の科目情報割り当て
    ''' </summary>
    ''' <remarks>
    ''' 先頭は学期（年間）の総計・Ａの基準点・Ｂの基準点・到達率・総合評価の５列、
    ''' 続いて観点ごとに単元（年間は学期）の得点、観点合計・観点到達率・観点評価の列
    ''' </remarks>
    Private Sub SetKantenTangenInfo()

        ' L_Kanten is rebuilt on each full refresh, and each entry becomes one sheet column from
        ' column 2 onward, in this order. The five summary entries come first with 総計 at their
        ' head, because SetJidoTokuten fills the reference-point, rate and overall-grade columns
        ' from the result fetched for the 総計 column.
        L_Kanten = New List(Of KANTEN_INFO)

        '学期の総計
        For Each DataType As データ種別 In {データ種別.総計, データ種別.Ａの基準点, データ種別.Ｂの基準点, データ種別.到達率, データ種別.総合評価}
            Dim Info As New KANTEN_INFO
            ' Only 総計 starts a group, so the five summary columns share one merged header cell.
            Info.FirstData = (DataType = データ種別.総計)
            Info.DataType = DataType
            Info.DataExist = True
            ' Code 99 marks the summary columns, which have no SY_KANTEN; SetZenkokuAverage checks
            ' 99 first so it never reads SY_KANTEN for them.
            Info.KantenCd = 99
            L_Kanten.Add(Info)
        Next

        '観点ごと
        For Each SY_KANTEN As TaldeLix.SY_KANTEN In G_SY.L_SY_KANTEN.GetKantenList(G_SubjectCd, rdbKanten1.Checked, rdbTaido1.Checked, chkKanitai.Checked)

            ' One viewpoint's columns are gathered here first, so the whole viewpoint can be
            ' dropped when no term or unit qualifies.
            Dim L_Info As New List(Of KANTEN_INFO)

            If G_Gaki = 9 Then
                '年間は学期ごと
                For Each SY_GAKI As TaldeLix.SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
                    ' Term 9 is the year-round entry itself, so only the real terms get a column.
                    If SY_GAKI.Gaki = 9 Then Continue For
                    Dim Info As New KANTEN_INFO
                    Info.SY_KANTEN = SY_KANTEN
                    Info.SY_GAKI = SY_GAKI
                    Info.DataType = データ種別.観点別
                    Info.DataExist = True
                    Info.KantenCd = SY_KANTEN.KantenCd
                    L_Info.Add(Info)
                Next
            Else
                '単元ごと（態度は補助簿に観点のある単元）
                For Each TC_TANGEN As TC_TANGEN In C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)
                    ' An attitude viewpoint counts a unit only when the auxiliary book has rows
                    ' for that unit and viewpoint; other viewpoints ask the unit whether it
                    ' carries the viewpoint.
                    If SY_KANTEN.Is態度 Then
                        If C_TCN.L_TC_TANGEN_HOJO.FindList(G_SubjectCd, TC_TANGEN.TangenCd, SY_KANTEN.KantenCd).Count = 0 Then Continue For
                    Else
                        If Not TC_TANGEN.ExistKanten(C_TCN, TC_TANGEN.Gaki, G_SubjectCd, SY_KANTEN.KantenCd) Then Continue For
                    End If
                    Dim Info As New KANTEN_INFO
                    Info.SY_KANTEN = SY_KANTEN
                    Info.TC_TANGEN = TC_TANGEN
                    Info.DataType = データ種別.観点別
                    Info.DataExist = True
                    Info.KantenCd = SY_KANTEN.KantenCd
                    L_Info.Add(Info)
                Next
            End If

            '単元のない観点は出さない
            If L_Info.Count = 0 Then Continue For

            '観点合計・観点到達率（態度は評価のみ）
            Dim Types As New List(Of データ種別)
            ' Attitude viewpoints get only the grade column. With two units, an ordinary viewpoint
            ' has 2 + 3 = 5 columns and an attitude viewpoint 2 + 1 = 3.
            If Not SY_KANTEN.Is態度 Then
                Types.Add(データ種別.観点合計)
                Types.Add(データ種別.観点到達率)
            End If
            Types.Add(データ種別.観点評価)

            For Each DataType As データ種別 In Types
                Dim Info As New KANTEN_INFO
                Info.SY_KANTEN = SY_KANTEN
                Info.DataType = DataType
                Info.DataExist = True
                Info.KantenCd = SY_KANTEN.KantenCd
                L_Info.Add(Info)
            Next

            ' The first entry is read out, flagged and stored back, so the flag is kept even if
            ' the list hands out copies. The flagged column starts the merged header block.
            Dim First As KANTEN_INFO = L_Info(0)
            First.FirstData = True
            L_Info(0) = First

            L_Kanten.AddRange(L_Info)
        Next

    End Sub

    ''' <summary>
    ''' 観点を順番コンボに設定する
    ''' </summary>
    ''' <remarks>先頭は総合（総計列）、続いて観点合計の列をもつ観点。KantenIx は並びの元になる列（L_Kanten の添字）</remarks>
    Private Sub SetKantenCombo()

        ' _LoadFlag is saved and raised so that clearing and refilling the combo does not run
        ' cmbKanten_SelectedIndexChanged, which would force score order and refresh. Restoring the
        ' saved value, not False, leaves a caller that is already loading still in loading mode.
        Dim LoadFlag As Boolean = _LoadFlag
        Dim SelectedNm As String = cmbKanten.Text

        _LoadFlag = True

        cmbKanten.Items.Clear()

        ' Only 総計 and 観点合計 entries become items, so attitude viewpoints, which have no 観点合計
        ' column, are never sort keys. Item 0 is always 総合 because L_Kanten begins with 総計.
        For ix As Integer = 0 To L_Kanten.Count - 1
            Select Case L_Kanten(ix).DataType
                Case データ種別.総計
                    cmbKanten.Items.Add(New SortItem With {.KantenNm = "総合", .KantenIx = ix})
                Case データ種別.観点合計
                    cmbKanten.Items.Add(New SortItem With {.KantenNm = L_Kanten(ix).SY_KANTEN.KantenNm, .KantenIx = ix})
            End Select
        Next

        '前の選択を残す
        cmbKanten.SelectedIndex = 0
        ' Index 0 is set first, so when the previous name is no longer listed the selection falls
        ' back to 総合. Items are matched by their text against the old combo text.
        For ix As Integer = 0 To cmbKanten.Items.Count - 1
            If cmbKanten.Items(ix).ToString = SelectedNm Then
                cmbKanten.SelectedIndex = ix
                Exit For
            End If
        Next

        _LoadFlag = LoadFlag

    End Sub

    ''' <summary>
    ''' 観点・単元データ表示
    ''' </summary>
    ''' <remarks>１行目は観点（まとまりで結合）、２行目は単元名・学期名と合計等の見出し。ＡＢＣの人数もまとまりで結合する</remarks>
    Private Sub SetKantenTangenData()

        ' Columns 0 and 1 hold the roll number and name. StartCol keeps the first column of the
        ' current group for merging.
        Dim Col As Integer = 2
        Dim StartCol As Integer = 2

        For ix As Integer = 0 To L_Kanten.Count - 1
            Dim Kanten As KANTEN_INFO = L_Kanten(ix)

            If Kanten.FirstData Then
                StartCol = Col

                '観点
                If Kanten.DataType = データ種別.総計 Then
                    If G_Gaki = 9 Then
                        FpSpread1_Sheet1.Cells(Row_Kanten, Col).Value = "年間"
                    Else
                        FpSpread1_Sheet1.Cells(Row_Kanten, Col).Value = "学期"
                    End If
                Else
                    FpSpread1_Sheet1.Cells(Row_Kanten, Col).Value = Kanten.SY_KANTEN.KantenNm
                End If
            End If

            '単元名
            Select Case Kanten.DataType
                Case データ種別.総計
                    FpSpread1_Sheet1.Cells(Row_Tangen, Col).Value = "総計"
                Case データ種別.Ａの基準点
                    FpSpread1_Sheet1.Cells(Row_Tangen, Col).Value = "Ａの基準点"
                Case データ種別.Ｂの基準点
                    FpSpread1_Sheet1.Cells(Row_Tangen, Col).Value = "Ｂの基準点"
                Case データ種別.到達率
                    FpSpread1_Sheet1.Cells(Row_Tangen, Col).Value = "到達率"
                Case データ種別.総合評価
                    FpSpread1_Sheet1.Cells(Row_Tangen, Col).Value = "総合評価"
                Case データ種別.観点別
                    If Kanten.TC_TANGEN IsNot Nothing Then
                        FpSpread1_Sheet1.Cells(Row_Tangen, Col).Value = Kanten.TC_TANGEN.TangenNm
                    Else
                        FpSpread1_Sheet1.Cells(Row_Tangen, Col).Value = Kanten.SY_GAKI.NmGaki
                    End If
                Case データ種別.観点合計
                    FpSpread1_Sheet1.Cells(Row_Tangen, Col).Value = "観点合計"
                Case データ種別.観点到達率
                    FpSpread1_Sheet1.Cells(Row_Tangen, Col).Value = "到達率"
                Case データ種別.観点評価
                    FpSpread1_Sheet1.Cells(Row_Tangen, Col).Value = "観点評価"
            End Select

            'まとまりの最後の列
            If ix = L_Kanten.Count - 1 OrElse L_Kanten(ix + 1).FirstData Then
                ' The span runs from the group's first column to the current one. For example, a
                ' group from column 7 to column 11 spans 5. The A/B/C footer rows are merged over
                ' the same span, and SetFooterData writes to the span's anchor cell.
                FpSpread1_Sheet1.Cells(Row_Kanten, StartCol).ColumnSpan = Col - StartCol + 1
                FpSpread1_Sheet1.Cells(Row_FooterA, StartCol).ColumnSpan = Col - StartCol + 1
                FpSpread1_Sheet1.Cells(Row_FooterB, StartCol).ColumnSpan = Col - StartCol + 1
                FpSpread1_Sheet1.Cells(Row_FooterC, StartCol).ColumnSpan = Col - StartCol + 1

                ' A vertical line down the whole sheet on the group's last column separates one
                ' viewpoint from the next.
                Me.FpSpread1.CustomCellSetLineOnly(0, Col, FpSpread1_Sheet1.RowCount - 1, Col, System.Drawing.Color.Black, 1, False, False, True, False)
            End If

            Col += 1
        Next

    End Sub

#End Region

#Region "児童"

    ''' <summary>
    ''' 自動並び用キーを作成
    ''' </summary>
    ''' <remarks>Totatsu・Ketsu の添字は順番コンボの添字（0 は総合）</remarks>
    Private Sub CreateJidoSortList()

        ' One sort entry is made per pupil in L_JD_BASE order. The arrays are indexed like
        ' cmbKanten, so SetKantenCombo must have filled the combo before this runs.
        L_SORT = New List(Of JIDO_SORT)

        For Each row As JD_BASE In C_CL.L_JD_BASE.LIST

            Dim JidoSortInfo As New JIDO_SORT
            JidoSortInfo.JD_BASE = row
            ReDim JidoSortInfo.Totatsu(cmbKanten.Items.Count - 1)
            ReDim JidoSortInfo.Ketsu(cmbKanten.Items.Count - 1)

            For ix As Integer = 0 To cmbKanten.Items.Count - 1
                ' KantenIx maps the combo item back to its L_Kanten entry, which decides whether
                ' the subject total or one viewpoint is fetched.
                Dim Kanten As KANTEN_INFO = L_Kanten(DirectCast(cmbKanten.Items(ix), SortItem).KantenIx)
                Dim result As JD_RESULT

                If Kanten.DataType = データ種別.総計 Then
                    result = C_CL.L_JD_TANGEN_KANTEN.TotalSubject(C_CL, row.JidoId, G_Gaki, G_SubjectCd)
                Else
                    result = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, row.JidoId, G_Gaki, G_SubjectCd, Kanten.KantenCd, False)
                End If

                '欠席は一番下
                If result.Ketsu <> 1 Then
                    JidoSortInfo.Totatsu(ix) = result.TotatuRituEx
                    JidoSortInfo.Ketsu(ix) = 0
                Else
                    JidoSortInfo.Totatsu(ix) = -1
                    JidoSortInfo.Ketsu(ix) = 1
                End If
            Next

            L_SORT.Add(JidoSortInfo)
        Next

    End Sub

    ''' <summary>
    ''' 児童データを再構築
    ''' </summary>
    Private Sub SortJido()

        ' SelectedIndex is -1 when nothing is selected, and Max turns that into item 0, 総合.
        Dim Ix As Integer = Math.Max(cmbKanten.SelectedIndex, 0)

        ' Pairwise exchange over every pair. Score order is rate descending, then present before
        ' absent, then roll number ascending. For example, rates 80 (No. 5), 80 (No. 2) and 65
        ' sort as No. 2, No. 5, then the 65.
        For a As Integer = 0 To L_SORT.Count - 2
            For b As Integer = a + 1 To L_SORT.Count - 1

                Dim wk1 As JIDO_SORT = L_SORT(a)
                Dim wk2 As JIDO_SORT = L_SORT(b)
                Dim sortFlg As Boolean = False

                ' An empty Totatsu array means the combo had no items, so roll-number order is
                ' used even when score order is checked.
                If rdbSortSyusekiNo.Checked = True OrElse wk1.Totatsu.Length = 0 Then
                    '出席番号順
                    If wk1.JD_BASE.MeiboNo > wk2.JD_BASE.MeiboNo Then sortFlg = True
                Else
                    '成績順
                    If wk1.Totatsu(Ix) < wk2.Totatsu(Ix) Then
                        sortFlg = True
                    ElseIf wk1.Totatsu(Ix) = wk2.Totatsu(Ix) Then
                        '同点の場合
                        If wk1.Ketsu(Ix) > wk2.Ketsu(Ix) Then
                            sortFlg = True
                        ElseIf wk1.Ketsu(Ix) = wk2.Ketsu(Ix) AndAlso wk1.JD_BASE.MeiboNo > wk2.JD_BASE.MeiboNo Then
                            sortFlg = True
                        End If
                    End If
                End If

                If sortFlg = True Then
                    L_SORT(a) = wk2
                    L_SORT(b) = wk1
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' 児童データを表示
    ''' </summary>
    Private Sub SetJidoData()

        ' Names start at FIXED_ROWS, while SetJidoTokuten writes scores from row 6, so both must
        ' name the same row for names and scores to line up.
        Dim Row As Integer = FIXED_ROWS

        For Each Sort As JIDO_SORT In L_SORT
            FpSpread1_Sheet1.Cells(Row, Col_MeiboNo).Value = Sort.JD_BASE.MeiboNo
            FpSpread1_Sheet1.Cells(Row, Col_Jido).Value = Sort.JD_BASE.Name
            Row += 1
        Next

    End Sub

#End Region

End Class
