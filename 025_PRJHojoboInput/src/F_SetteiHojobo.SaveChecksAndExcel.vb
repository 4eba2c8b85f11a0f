' Validates and saves the settings entered on this form, and exports each subject's configured
' unit evaluation items to an Excel workbook. UpdateHojobo drives saving. CheckData first runs
' CheckSoten and CheckOmomi and, when P_TANGEN is loaded, copies the grid rows into TC_TANGEN_HOJO
' records. SetSaiyo then copies the ABC thresholds, weights and combine flag into the records
' found in the cached lists, and all lists are written in one transaction. ProcExcel works on its
' own: it builds one sheet per subject from template rows and removes the template sheet at the
' end.
Option Explicit On

Imports ComShare.clsUtil
Imports ComShare.MS.clsMsg

Imports AdvanceSoftware.ExcelCreator.Xls

Imports GrapeCity.Win.Input.Interop

Imports ComShare.CS
Imports ComShare.GL

Imports ComDB
Imports ComDB.DBGlobal

Partial Public Class F_SetteiHojobo
    Inherits ComControl.ComHimaFormC

    ''Excelカラム位置

#Region "Public Property"
#End Region

    ''' <summary>
    ''' 観点別採用データ更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetSaiyo()

        ' Modifies the record FindData returns for the current term and subject; UpdateHojobo
        ' writes it later through updateM_SAIYO. Manten is fixed at 100, and Omomi is 0 when
        ' rdbOmomi1 is selected, otherwise 1.
        With C_TCN.L_TC_SAIYO.FindData(ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd)
            .NyuryokuKbn = 0
            .KanA = numA.Value
            .KanB = numB.Value
            .KanC = numC.Value
            .Manten = 100
            If rdbOmomi1.Checked Then
                .Omomi = 0
            Else
                .Omomi = 1
            End If
        End With

        '観点情報設定
        Dim kantenCds() As Integer = {11, 12}
        ' Kanten codes 11 and 12 pair by position with txtTest1/txtHojo1 and txtTest2/txtHojo2, so
        ' the array order must follow the control numbering.
        For cnt As Integer = 0 To kantenCds.Length - 1
            Dim tcnSAIYOKant As ComTeacher.TC_SAIYOKANTEN = C_TCN.L_TC_SAIYOKANTEN.FindData(ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, clsCst.テスト区分._2_定期テスト, kantenCds(cnt))
            ' Controls.Find also searches nested containers; indexing (0) needs the control to
            ' exist, otherwise an exception is thrown.
            Dim txtTestOmomi = CType(Me.Controls.Find("txtTest" & (cnt + 1).ToString, True)(0), ComControl.ComNumber)
            Dim txtHojoOmomi = CType(Me.Controls.Find("txtHojo" & (cnt + 1).ToString, True)(0), ComControl.ComNumber)

            '設定マスタ存在チェック
            If tcnSAIYOKant.KantenCd = -1 Then
                ' A KantenCd of -1 from FindData is treated as no stored row: the keys are filled
                ' in and the record is registered with SetData before the weights below are
                ' assigned.
                tcnSAIYOKant.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
                tcnSAIYOKant.Nen = ComShare.GL.clsGlobal.G_Nen
                tcnSAIYOKant.Gaki = ComShare.GL.clsGlobal.G_Gaki
                tcnSAIYOKant.SubjectCd = ComShare.GL.clsGlobal.G_SubjectCd
                tcnSAIYOKant.TestKbn = clsCst.テスト区分._2_定期テスト
                tcnSAIYOKant.KantenCd = kantenCds(cnt)

                C_TCN.L_TC_SAIYOKANTEN.SetData(tcnSAIYOKant)
            End If

            tcnSAIYOKant.TestOmomi = txtTestOmomi.Value
            tcnSAIYOKant.HojoOmomi = txtHojoOmomi.Value
        Next

        ' HojoHyokaFlg becomes 1 when chkGassan is checked, else 0; updateM_SENSEI_FNC saves it.
        Dim tcnFNC As ComTeacher.TC_FNC = DBGlobal.G_TC.L_TC_FNC.FindData(ComShare.GL.clsGlobal.G_TeacherId, ComShare.GL.clsGlobal.G_Nen)
        If chkGassan.Checked Then
            tcnFNC.HojoHyokaFlg = 1
        Else
            tcnFNC.HojoHyokaFlg = 0
        End If
    End Sub

    ''' <summary>
    ''' 保存処理
    ''' </summary>
    ''' <remarks>補助簿データ（採用データ・観点データ）の保存を行う</remarks>
    Private Function UpdateHojobo() As Boolean
        'Spreadチェック
        If Not CheckData() Then
            Return False
        End If

        ' CheckData runs first, so a failed check returns False before the adoption, kanten and
        ' flag records are touched; grid rows that CheckData already passed may have been updated
        ' in memory, though.
        Call SetSaiyo()

        ' Database errors roll back and are rethrown to the caller, so False is returned only for
        ' failed checks; Finally closes the connection in both cases.
        UpdateHojobo = False
        Try
            'コネクション接続
            G_DB.Connect()
            Try
                '*****************************
                'トランザクション開始
                '*****************************
                G_DB.BeginTransaction()

                '採用情報の更新
                C_TCN.L_TC_SAIYO.updateM_SAIYO()

                '採用観点情報の更新
                C_TCN.L_TC_SAIYOKANTEN.updateM_SAIYO_KANTEN()

                '補助評価情報の更新
                DBGlobal.G_TC.L_TC_FNC.updateM_SENSEI_FNC()

                ' Unit rows are saved only when a unit is loaded, the same condition under which
                ' CheckData builds them.
                If Not (P_TANGEN Is Nothing) Then
                    '単元補助簿の更新
                    C_TCN.L_TC_TANGEN_HOJO.updateM_TANGEN_HOJO()
                End If

                '*****************************
                ' コミット
                '*****************************
                G_DB.Commit()

                '特別活動のクラスデータ更新
                C_CL.L_JD_TOKUTEN_HOJO = New ComClass.LIST_JD_TOKUTEN_HOJO(G_DB, C_CL, ComShare.GL.clsGlobal.G_ClassId)

                UpdateHojobo = True
            Catch ex As Exception
                '*****************************
                ' ロールバック
                '*****************************
                G_DB.RollBack()
                ' A bare Throw keeps the original stack trace.
                Throw       'Throwでスロー
            End Try

        Finally
            G_DB.DisConnect(True)
        End Try
    End Function

    ''' <summary>
    ''' データ整合性チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckData() As Boolean
        ' Stops at the first failed check, after that check has shown its message and moved focus
        ' to the input at fault.
        CheckData = False

        If Not CheckSoten() Then
            Exit Function
        End If

        If Not CheckOmomi() Then
            Exit Function
        End If

        ' Without a loaded unit there are no grid rows to check or convert.
        If P_TANGEN Is Nothing Then
            Return True
        End If

        ' cnt becomes each kept row's Sort value, starting at 2 and advancing only for rows not
        ' skipped; if the first two data rows are blank new rows and the next two are filled,
        ' those get Sort 2 and 3.
        Dim cnt As Integer = 2
        For rNo As Integer = FIXED_ROWS + 1 To FpSpread1_Sheet1.RowCount - 1
            ' Column 0 holds the kanten code and column 1 the item text; the cell Tag carries the
            ' TC_TANGEN_HOJO record the row edits, or Nothing for a row not yet saved.
            Dim tangenInfo As ComTeacher.TC_TANGEN_HOJO = DirectCast(FpSpread1_Sheet1.Cells(rNo, 0).Tag, ComTeacher.TC_TANGEN_HOJO)


            ' An empty or -1 kanten means none chosen. With item text, that is an error. Without
            ' it, a new row is skipped, while an existing row falls through and is marked deleted
            ' below.
            If String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(rNo, 0).Value) OrElse
                    FpSpread1_Sheet1.Cells(rNo, 0).Value = "-1" Then

                '直接追加の場合
                If Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(rNo, 1).Value) Then
                    'Error：[***]が未選択です
                    Call ShowMessage(Me, メッセージID._4, "観点")

                    FpSpread1.CustomSetActiveCell(rNo, 0, True)
                    Return False
                Else
                    If tangenInfo Is Nothing Then
                        Continue For
                    End If
                End If
            Else
                ' A chosen kanten requires item text.
                If String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(rNo, 1).Value) Then
                    'Error:[***]が入力されていません
                    Call ShowMessage(Me, メッセージID._0, "評価項目")
                    FpSpread1.CustomSetActiveCell(rNo, 1, True)
                    Return False
                End If
            End If

            ' A new row gets the unit keys and the RenNo returned by GetMaxRenNo. It is registered
            ' with SetData and kept in the Tag, so a later run of CheckData on the same grid
            ' reuses this record instead of adding another.
            If tangenInfo Is Nothing Then
                '新規データの場合
                tangenInfo = New ComTeacher.TC_TANGEN_HOJO
                tangenInfo.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
                tangenInfo.Nen = ComShare.GL.clsGlobal.G_Nen
                tangenInfo.SubjectCd = ComShare.GL.clsGlobal.G_SubjectCd
                tangenInfo.TangenCd = P_TANGEN.TangenCd
                tangenInfo.KantenCd = FpSpread1_Sheet1.Cells(rNo, 0).Value
                tangenInfo.RenNo = C_TCN.L_TC_TANGEN_HOJO.GetMaxRenNo(ComShare.GL.clsGlobal.G_SubjectCd, P_TANGEN.TangenCd)

                C_TCN.L_TC_TANGEN_HOJO.SetData(tangenInfo)
                FpSpread1_Sheet1.Cells(rNo, 0).Tag = tangenInfo

            End If

            tangenInfo.KantenCd = FpSpread1_Sheet1.Cells(rNo, 0).Value
            tangenInfo.Komoku = FpSpread1_Sheet1.Cells(rNo, 1).Value
            tangenInfo.Sort = cnt

            ' A row with no kanten and no text stays in the list with DelFlg 1, so
            ' updateM_TANGEN_HOJO receives it as deleted; any other row is set back to 0, which
            ' restores a row refilled after clearing.
            If tangenInfo.KantenCd = -1 AndAlso
                    String.IsNullOrEmpty(tangenInfo.Komoku) Then
                '削除
                tangenInfo.DelFlg = 1
            Else
                tangenInfo.DelFlg = 0
            End If
            cnt += 1

        Next

        Return True
    End Function

    ''' <summary>
    ''' 素点の整合性チェックを行う。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckSoten() As Boolean
        'ＡＢＣ判定の素点と設定素点から範囲内に収まっているかをチェックする
        If numA.Value <= numB.Value Then
            'Error：[この値は、***より大きい必要があります]
            Call ShowMessage(Me, メッセージID._101, "Ａの素点", "Ｂの素点")
            ' Thresholds must fall strictly: A > B > C. Equal values fail too, so A 80 with B 80
            ' stops here, and focus goes to the value that must be larger.
            numA.Focus()
            Return False
        End If
        If numB.Value <= numC.Value Then
            'Error：[この値は、***より大きい必要があります]
            Call ShowMessage(Me, メッセージID._101, "Ｂの素点", "Ｃの素点")
            numB.Focus()
            Return False
        End If

        Return True
    End Function


    ''' <summary>
    ''' 補助簿重みの整合性チェックを行う。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckOmomi() As Boolean

        ' Checks txtHojo1 to txtHojo4 and skips disabled ones. The upper limit is 2 when rdbOmomi1
        ' is selected (Omomi 0 in SetSaiyo) and 1 otherwise, so a weight of 2 passes only in the
        ' first mode.
        For cnt As Integer = 1 To 4

            Dim txtHojoOmomi = CType(Me.Controls.Find("txtHojo" & cnt.ToString, True)(0), ComControl.ComNumber)
            If txtHojoOmomi.Enabled Then
                If rdbOmomi1.Checked Then
                    If txtHojoOmomi.Value > 2 Then
                        Call ShowMessage(Me, メッセージID._104)
                        txtHojoOmomi.Focus()
                        Return False
                    End If
                Else
                    If txtHojoOmomi.Value > 1 Then
                        Call ShowMessage(Me, メッセージID._104)
                        txtHojoOmomi.Focus()
                        Return False
                    End If
                End If
            End If
        Next cnt

        Return True
    End Function


    ''' <summary>
    ''' Writes one sheet for each subject that has unit items, built from template rows 0 to 3 of
    ''' sheet 0; returns without writing when the save dialog gives no file name.
    ''' </summary>
    Private Sub ProcExcel()

        'Excel出力処理
        Dim fileName As String = String.Empty

        fileName = ExcelSaveFileDialog(Me, EXL_TMP_FILE, _
                                       String.Format(EXL_SAVE_FILE, ComShare.GL.clsGlobal.G_Nen.ToString))
        If String.IsNullOrEmpty(fileName) Then
            Exit Sub
        End If

        Dim isNewSheet As Boolean
        Dim row As Integer
        With XlsCreator1

            .OpenBook(fileName, String.Empty)
            For Each subjects As TaldeLix.SY_SUBJECT In DBGlobal.G_SY.L_SY_SUBJECT.LIST
                ' A teacher of the specialist kind exports only the subjects CheckSenkaSubject
                ' accepts; subjects without unit items get no sheet.
                If ComShare.GL.clsGlobal.G_TeacherKbn.ToString = clsCst.先生区分.専科の先生.ToID() AndAlso _
                    Not DBGlobal.G_TC.CheckSenkaSubject(subjects.SubjectCd) Then
                    Continue For
                End If
                Dim listTangenHojo As List(Of ComTeacher.TC_TANGEN_HOJO) = _
                    C_TCN.L_TC_TANGEN_HOJO.FindList(subjects.SubjectCd)

                If listTangenHojo.Count = 0 Then
                    Continue For
                End If

                ' The new sheet is a copy of template sheet 0, appended at the end and made
                ' current. The RowCopy sources below are therefore its own rows 0 to 3, and they
                ' must stay until the subject is finished.
                .CopySheet(0, .SheetCount, subjects.SubjectNm)
                .SheetNo = .SheetCount - 1
                ' row is passed as the R1C1 row to ExlR1C1ToA1, while RowCopy receives row - 1 for
                ' the same line, as with template row 3 below.
                row = 5
                isNewSheet = True
                For Each inf As TaldeLix.SY_GAKI In DBGlobal.G_SY.L_SY_GAKI.FindList(DBGlobal.G_TC.D_TC_INFO.Gakisei)
                    Dim listTangen As List(Of ComTeacher.TC_TANGEN) = _
                        C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, inf.Gaki, subjects.SubjectCd)

                    If listTangen.Count = 0 Then
                        Continue For
                    End If
                    For Each tangen As ComTeacher.TC_TANGEN In listTangen
                        Dim listTangenDetail As List(Of ComTeacher.TC_TANGEN_HOJO) = _
                            C_TCN.L_TC_TANGEN_HOJO.FindList(subjects.SubjectCd, _
                                                            tangen.TangenCd)
                        If listTangenDetail.Count = 0 Then
                            Continue For
                        End If
                        ' Each unit block starts with template rows 0 to 2. For the first block
                        ' they are copied for rows 5 to 7: the title goes on row 5, the unit and
                        ' term name on row 6, and items start at row 8. Later blocks leave their
                        ' first row without a title.
                        .RowCopy(0, row - 1)
                        .RowCopy(1, row)
                        .RowCopy(2, row + 1)

                        If isNewSheet Then
                            .Cell(ExlR1C1ToA1(row, 2)).Value = "補助簿の設定 【" & _
                                subjects.SubjectNm _
                                & "】　" & ComShare.GL.clsGlobal.G_Nen.ToString & "年"
                            isNewSheet = Not isNewSheet
                        End If
                        row += 1
                        .Cell(ExlR1C1ToA1(row, 2)).Value = tangen.TangenNm & "【" & inf.NmGaki & "】"
                        row += 2

                        For Each tangenDetail As ComTeacher.TC_TANGEN_HOJO In listTangenDetail

                            ' The item with RenNo 1 is exported only when its UseTest is
                            ' 使用区分._1_はい_; every other item is exported.
                            If tangenDetail.RenNo = 1 Then

                                If tangenDetail.UseTest <> clsCst.使用区分._1_はい_ Then
                                    Continue For
                                End If
                            End If
                            .RowCopy(3, row - 1)

                            Dim kanten As TaldeLix.SY_KANTEN = _
                                DBGlobal.G_SY.L_SY_KANTEN.FindData(subjects.SubjectCd, _
                                                                   tangenDetail.KantenCd)
                            .Cell(ExlR1C1ToA1(row, 2)).Value = kanten.KantenNm
                            .Cell(ExlR1C1ToA1(row, 3)).Value = tangenDetail.Komoku

                            row += 1
                        Next tangenDetail
                    Next tangen
                Next inf
                ' Removes template rows 0 to 3 from the finished subject sheet once all its blocks
                ' are written.
                .RowDelete(0, 4)
            Next subjects

            ' Deletes template sheet 0 after all subject sheets are built, then saves and closes
            ' the book before the completion message.
            .DeleteSheet(0, 1)
            XlsCreator1.CloseBook(True)
        End With
        Call ShowMessage(Me, メッセージID._16)
    End Sub
End Class
