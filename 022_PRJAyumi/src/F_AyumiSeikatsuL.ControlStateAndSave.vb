' Controls which evaluation cells in the FpSpreadGak sheet can be edited and saves what they hold,
' for either of the two layouts chosen by _Disp. ControlLock walks the data area and works out,
' per cell, whether its term matches GL.G_Gaki and whether its title flag is off, then passes that
' result to ControlCell, which sets the lock, tab stop and back colour. SetJD_AYUMI_SEIKATSU uses
' the same data area and the same current-term test when writing records. The other routines
' switch panels, the Enter-key direction, term lookup and saved screen settings.
Imports ComDB
Imports PRJ_TsutiSakusei
Imports GL = ComShare.GL.clsGlobal

Partial Public Class F_AyumiSeikatsuL
    Inherits ComControl.ComHimaFormC

#Region "メンバー変数"

#End Region

#Region "コントロール制御"

    '------------------------------------------------------------------------------------------------------------------------
    ' 関数名　　 : ControlLock
    ' 概　要　　 : 入力状況に応じてスプレッドシートのロック制御を行います
    ' 戻り値　　 : なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub ControlLock(ByVal Row As Integer, ByVal Col As Integer)

        '行、列が指定されている場合
        If Row <> -1 AndAlso _LoadFlag = True Then
            Exit Sub
        End If

        Dim strHyoka As Integer = -1

        Dim intS As Integer
        Dim intE As Integer


        Dim blnTenFlg As Boolean
        Dim intGak As Integer

        Select Case _Disp

            Case 観点の位置.左側
                ' The data area lies between the third title row/column and the last four
                ' rows/columns. Passing a Row narrows the scan to that one row, so only the edited
                ' row is re-evaluated.
                intS = ROW_Title3 + 1
                intE = FpSpreadGak.ActiveSheet.RowCount - 4
                If Row <> -1 Then
                    intS = Row
                    intE = Row
                End If

                For intRow As Integer = intS To intE
                    For intCol As Integer = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 4

                        ' In this layout the lock decision depends only on the column. The flag
                        ' comes from the first title row and the term from the third title row, so
                        ' every cell in a column gets the same state.
                        blnTenFlg = GetTenFlg(ROW_Title1, intCol)
                        intGak = GetGaki(ROW_Title3, intCol)

                        ControlCell(
                            FpSpreadGak,
                            intRow,
                            intCol,
                            (blnTenFlg = False AndAlso intGak = GL.G_Gaki),
                            True,
                            True)

                    Next
                Next

            ' This is the mirror of the left layout. The decision depends only on the row, read
            ' from the first and third title columns, and here it is Col, not Row, that narrows
            ' the scan.
            Case 観点の位置.上側
                intS = COL_Title3 + 1
                intE = FpSpreadGak.ActiveSheet.ColumnCount - 4
                If Col <> -1 Then
                    intS = Col
                    intE = Col
                End If

                For intCol As Integer = intS To intE
                    For intRow As Integer = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 4

                        blnTenFlg = GetTenFlg(intRow, COL_Title1)
                        intGak = GetGaki(intRow, COL_Title3)

                        ControlCell(
                            FpSpreadGak,
                            intRow,
                            intCol,
                            (blnTenFlg = False AndAlso intGak = GL.G_Gaki),
                            True,
                            True)

                    Next
                Next
        End Select

    End Sub

    Private Sub ControlCell(
            ByVal FpSpread As ComSpread.ComSpread,
            ByVal intRow As Integer,
            ByVal intCol As Integer,
            ByVal Enabled As Boolean,
            ByVal TabStopSetFlg As Boolean,
            ByVal ColorSetFlg As Boolean)

        ' Enabled drives all three effects together, so an editable cell is unlocked, reachable by
        ' Tab and uses its normal colour.
        FpSpread.ActiveSheet.Cells(intRow, intCol).Locked = Not Enabled

        '現在TabStopSetFlgは常時Trueなので削除されることも考えられる
        If TabStopSetFlg Then
            FpSpread.ActiveSheet.Cells(intRow, intCol).TabStop = Enabled
        End If

        If ColorSetFlg Then
            ' The enabled colour is read from the cell's own CustomTextCellType, and the
            ' DirectCast throws if the cell holds any other type. Both layouts take the same path.
            ' If _Disp is neither value, the colour is left unchanged.
            If Enabled Then
                Select Case _Disp
                    Case 観点の位置.左側
                        FpSpread.ActiveSheet.Cells(intRow, intCol).BackColor =
                            DirectCast(FpSpread.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType).DefaultBackColor

                    Case 観点の位置.上側
                        FpSpread.ActiveSheet.Cells(intRow, intCol).BackColor =
                            DirectCast(FpSpread.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType).DefaultBackColor

                End Select
            Else
                FpSpread.ActiveSheet.Cells(intRow, intCol).BackColor = CLR_Disabled
            End If
        End If

    End Sub

    Private Sub ControlGaki()

        ' Only the value 9 shows the paste button and the nenkan panel. Any other term shows
        ' pnlGaki instead, moved to the same position as pnlNenkan.
        If GL.G_Gaki = 9 Then

            btnPasteHyoka.Visible = True
            pnlNenkan.Visible = True
            pnlGaki.Visible = False

        Else

            btnPasteHyoka.Visible = False
            pnlNenkan.Visible = False
            pnlGaki.Visible = True

            pnlGaki.Location = pnlNenkan.Location

            Dim SY_GAKI As TaldeLix.SY_GAKI
            ' The term name is looked up by the teacher's term system and GL.G_Gaki. The radio
            ' caption becomes that name followed by "のみ表示".
            SY_GAKI = DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, GL.G_Gaki)

            'タイトル
            rdbGakiNow.Text = SY_GAKI.NmGaki & "のみ表示"

        End If

    End Sub

    Private Sub ControlCursor()
        ' If neither radio button is checked, EnterKeyAction keeps its current value.
        Select Case True
            Case rdbCursor1.Checked
                FpSpreadGak.EnterKeyAction = ComSpread.ComSpread.移動方向.右
            Case rdbCursor2.Checked
                FpSpreadGak.EnterKeyAction = ComSpread.ComSpread.移動方向.下
        End Select
    End Sub

    '----------------------------------------------------------------------------------
    ' 関数名　　 : GetSyoshikiGaki
    ' 概　要　　 : 各文書のメインの学期を取得します
    ' 戻り値　　 : 学期　1学期～3学期
    '----------------------------------------------------------------------------------
    Private Function GetSyoshikiGaki(ByVal Page As PRJ_TsutiSakusei.mdlDefine.EnumPage) As Integer

        ' The result defaults to the current term. It becomes 1 only when the current year's
        ' setting for the given page is 前期. For example, with G_Gaki = 2 and GAKUSYU.Report = 前期,
        ' 学習の記録 returns 1. Pages not listed here always return G_Gaki.
        Dim intGak As Integer = GL.G_Gaki

        Select Case Page
            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.表紙
                If G_Page(GL.G_Nen).HYOSHI.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.前期 Then
                    intGak = 1
                End If
            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.学習の記録
                If G_Page(GL.G_Nen).GAKUSYU.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.前期 Then
                    intGak = 1
                End If
            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.生活の記録
                If G_Page(GL.G_Nen).SEIKATSU.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.前期 Then
                    intGak = 1
                End If
            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.修了証書
                If G_Page(GL.G_Nen).SYURYOSYO.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.前期 Then
                    intGak = 1
                End If
        End Select

        Return intGak

    End Function

    Private Function EditTitle(ByVal Value As String) As String
        ' Removes every 【 and 】, so "【関心】" becomes "関心".
        Return Value.Replace("【", "").Replace("】", "")
    End Function

    Private Sub SetTC_PRINT_DEFAULT()

        ' The form's Name is stored as the title. S10 records the layout and S11 the Enter
        ' direction, each as "1" or "2". If neither case matches, the field keeps its previous
        ' value.
        _TC_PRINT_DEFAULT.TeacherId = GL.G_TeacherId
        _TC_PRINT_DEFAULT.Title = MyBase.Name

        Select Case _Disp
            Case 観点の位置.左側
                _TC_PRINT_DEFAULT.S10 = "1"
            Case 観点の位置.上側
                _TC_PRINT_DEFAULT.S10 = "2"
        End Select

        Select Case True
            Case rdbCursor1.Checked
                _TC_PRINT_DEFAULT.S11 = "1"
            Case rdbCursor2.Checked
                _TC_PRINT_DEFAULT.S11 = "2"
        End Select

        'Insert/Update
        DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(_TC_PRINT_DEFAULT)

    End Sub

#End Region

    '------------------------------------------------------------------------------------------------------------------------
    ' 関数名　　 : SetJD_AYUMI_SEIKATSU
    ' 概　要　　 : 本画面の内容を歩みの生活蘭データへ反映（INSERT/UPDATE）します
    ' 戻り値　　 : なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub SetJD_AYUMI_SEIKATSU()

        Dim strJidoId As String
        Dim intGaki As Integer
        Dim intRenNo As Integer
        Dim JD_AYUMI_SEIKATSU As ComClass.JD_AYUMI_SEIKATSU

        ' The scan covers the same data area that ControlLock uses, but here the student, term and
        ' sequence number come from each cell's own position.
        For intRow As Integer = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 4
            For intCol As Integer = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 4

                strJidoId = GetJidoId(intRow, intCol)
                intGaki = GetGaki(intRow, intCol)
                intRenNo = GetRenNo(intRow, intCol)

                ' Only cells of the current term are written, which are the same cells ControlLock
                ' leaves editable. Cells of other terms are never saved from this screen.
                If intGaki = GL.G_Gaki Then
                    JD_AYUMI_SEIKATSU = C_CL.L_JD_AYUMI_SEIKATSU.FindData(
                        strJidoId,
                        GL.G_Gaki,
                        intRenNo)
                    ' The key fields are set again on the found record, so it carries the correct
                    ' keys when SetData inserts or updates it.
                    JD_AYUMI_SEIKATSU.JidoId = strJidoId
                    JD_AYUMI_SEIKATSU.Gaki = GL.G_Gaki
                    JD_AYUMI_SEIKATSU.RenNo = intRenNo
                    ' The evaluation is taken from the cell's Tag rather than its displayed text.
                    ' A cell whose Tag is Nothing makes ToString throw, which stops the save
                    ' part-way through.
                    JD_AYUMI_SEIKATSU.Hyoka = FpSpreadGak.ActiveSheet.Cells(intRow, intCol).Tag.ToString
                    'Insert/Update
                    C_CL.L_JD_AYUMI_SEIKATSU.SetData(JD_AYUMI_SEIKATSU)
                End If

            Next
        Next

    End Sub

End Class
