' Copies the edited spare-item grid back into per-child records, saves the three symbol strings
' from the text boxes, and lets unmodified Z, X or C type those symbols straight into the active
' cell. Tags on the title row tie each grid column to a slot from 1 to 10, and tags in the name
' column carry the child ID. Both the save routine and the live preview read these tags. The
' preview calls SetJD_INFO first, so it draws from records that already hold the grid's current
' values.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports System.Math
Imports System.Data.OleDb
Imports ComClass
Imports ComTeacher
Imports ComShare.GL.clsGlobal

Partial Public Class F_YobiS
    Inherits ComControl.ComHimaFormC

#Region "構造体、列挙定数"
    Public Enum 起動モード
        児童情報
        通知表
        指導要録
    End Enum
#End Region

#Region "メンバー変数定義"
    'プレビュー画面

#End Region

#Region "定数"
#End Region

#Region "列定数"
#End Region

#Region "JD_AYUMI_JIDOの児童情報、記号へのセット"
    ''' <summary>
    ''' Walks every data row below the title row, looks up the record for that row's child ID and
    ''' the current term G_Gaki, overwrites its slot fields from the grid, and writes it back.
    ''' </summary>
    Private Sub SetJD_INFO()
        Dim jido As JD_AYUMI_JIDO
        Dim JidoId As String

        Dim datR As Integer
        Dim datC As Integer
        For datR = ROW_Title2 + 1 To FpSpread1_Sheet1.RowCount - 1
            '自動項目IDの取得
            JidoId = FpSpread1_Sheet1.Cells(datR, COL_JidoNm).Tag.ToString()
            'データ取得
            jido = C_CL.L_JD_AYUMI_JIDO.FindData(JidoId, G_Gaki)
            ' Reassigning the ID and term makes the record that is written back carry the same
            ' keys used for the lookup.
            jido.JidoId = JidoId
            jido.Gaki = G_Gaki
            For datC = COL_Yobi1 To FpSpread1_Sheet1.ColumnCount - 1
                ' The title-row tag picks the field, not the column position, so a column tagged 3
                ' fills Yobi3 wherever it stands. Columns whose tag is not 1 to 10 are skipped.
                Select Case FpSpread1_Sheet1.Cells(ROW_Title2, datC).Tag
                    Case 1
                        ' CType of a Nothing cell value yields Nothing, so an empty cell clears
                        ' that slot.
                        jido.Yobi1 = CType(FpSpread1_Sheet1.Cells(datR, datC).Value, String)
                    Case 2
                        jido.Yobi2 = CType(FpSpread1_Sheet1.Cells(datR, datC).Value, String)
                    Case 3
                        jido.Yobi3 = CType(FpSpread1_Sheet1.Cells(datR, datC).Value, String)
                    Case 4
                        jido.Yobi4 = CType(FpSpread1_Sheet1.Cells(datR, datC).Value, String)
                    Case 5
                        jido.Yobi5 = CType(FpSpread1_Sheet1.Cells(datR, datC).Value, String)
                    Case 6
                        jido.Yobi6 = CType(FpSpread1_Sheet1.Cells(datR, datC).Value, String)
                    Case 7
                        jido.Yobi7 = CType(FpSpread1_Sheet1.Cells(datR, datC).Value, String)
                    Case 8
                        jido.Yobi8 = CType(FpSpread1_Sheet1.Cells(datR, datC).Value, String)
                    Case 9
                        jido.Yobi9 = CType(FpSpread1_Sheet1.Cells(datR, datC).Value, String)
                    Case 10
                        jido.Yobi10 = CType(FpSpread1_Sheet1.Cells(datR, datC).Value, String)
                End Select
            Next
            'データセット
            C_CL.L_JD_AYUMI_JIDO.SetData(jido)
        Next datR
    End Sub

#End Region

#Region "TC_AYUMI_YOBI　記号のセット"
    ''' <summary>
    ''' Reads the single symbol record, replaces its three symbols with the current text box
    ''' contents, and writes it back.
    ''' </summary>
    Private Sub SetTC_AYUMI_YOBI()
        Dim tcYobi As TC_AYUMI_YOBI

        'TC_AYUMI_YOBIにデータセット
        tcYobi = C_TCN.L_TC_AYUMI_YOBI.FindData()
        tcYobi.KigoC = txtKIGOC.Text
        tcYobi.KigoX = txtKIGOX.Text
        tcYobi.KigoZ = txtKIGOZ.Text
        C_TCN.L_TC_AYUMI_YOBI.SetData(tcYobi)
    End Sub
#End Region

#Region "スプレッドのキーダウン処理"
    ''' <summary>
    ''' Only Z, X and C with no modifier key take effect. If the matching symbol box is empty, the
    ''' key falls through to normal editing.
    ''' </summary>
    Private Sub FpSpread1_CustomEditingControlKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim Row As Integer
        Dim Col As Integer
        Dim getKigo As String

        'スプレッドの位置
        Row = FpSpread1_Sheet1.ActiveRowIndex
        Col = FpSpread1_Sheet1.ActiveColumnIndex

        '記号の場合は記号入力
        If e.Modifiers = Keys.None Then
            Select Case e.KeyCode
                Case Keys.Z
                    getKigo = txtKIGOZ.Text
                Case Keys.X
                    getKigo = txtKIGOX.Text
                Case Keys.C
                    getKigo = txtKIGOC.Text
                Case Else
                    getKigo = ""
            End Select
            If getKigo = "" Then
                Return
            End If
            FpSpread1.ActiveSheet.Cells(Row, Col).Value = getKigo
            ' Validation is raised right after the assignment, so the inserted symbol goes through
            ' the same handling as a typed value before the cursor moves on.
            FpSpread1.DoValidatingEvent()
            'カーソル移動
            Select Case True
                Case rdbCursor1.Checked
                    FpSpread1.CustomSetNextCell(ComSpread.ComSpread.移動方向.右, Row, Col, True, True)
                Case rdbCursor2.Checked
                    FpSpread1.CustomSetNextCell(ComSpread.ComSpread.移動方向.下, Row, Col, True, True)
            End Select
            ' Suppressing the key stops the letter itself from also reaching the cell editor.
            e.SuppressKeyPress = True
            Return
        End If
    End Sub
#End Region

#Region "カーソル移動順の変更"
    ''' <summary>
    ''' Keeps the Enter-key direction in step with the same radio buttons that steer the symbol
    ''' keys, then hands focus back to the grid.
    ''' </summary>
    Private Sub rdbCursor1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rdbCursor1.Checked Then
            FpSpread1.EnterKeyAction = ComSpread.ComSpread.移動方向.右
        End If
        If rdbCursor2.Checked Then
            FpSpread1.EnterKeyAction = ComSpread.ComSpread.移動方向.下
        End If
        FpSpread1.Focus()
    End Sub
#End Region

#Region "リアルタイムプレビュー"
    ''' <summary>
    ''' Returns at once unless the preview check box is ticked.
    ''' </summary>
    Private Sub RealPreview(ByVal ctlObj As Control, ByVal FocusFlg As Boolean)
        If chkImagePreview.Checked = False Then
            Return
        End If
        '親画面
        _ImagePreview.Owner = Me
        '学期
        _ImagePreview.学期 = G_Gaki
        'ロケーション
        If _ImagePreview.PreviewMove = False Then
            _ImagePreview.LocationX = Me.Location.X + Me.Width - 856
            _ImagePreview.LocationY = Me.Location.Y + Me.Height - 298 - 120
        Else
            _ImagePreview.LocationX = _ImagePreview.Location.X
            _ImagePreview.LocationY = _ImagePreview.Location.Y
        End If
        'JD_INFOの更新
        SetJD_INFO()
        '描画対象の取得
        Dim datR As Integer
        Dim datC As Integer
        datR = FpSpread1_Sheet1.ActiveRowIndex
        datC = FpSpread1_Sheet1.ActiveColumnIndex
        '児童
        _ImagePreview.児童 = C_CL.L_JD_BASE.FindData(FpSpread1_Sheet1.Cells(datR, COL_JidoNm).Tag.ToString())
        '文字
        _ImagePreview.図形名 = "予備項目"
        ' The active column's title tag supplies the slot number, the same one SetJD_INFO used, so
        ' the preview shows the field being edited.
        _ImagePreview.連番 = CInt(FpSpread1_Sheet1.Cells(ROW_Title2, datC).Tag)
        '文字設定NG
        _ImagePreview.FontControl = False
        _ImagePreview.FormName = "予備項目" & FpSpread1_Sheet1.Cells(ROW_Title2, datC).Tag.ToString()
        '表示
        _ImagePreview.Show()
        _ImagePreview.RefreshView()
        'フォーカス
        If FocusFlg Then
            ctlObj.Focus()
        End If
    End Sub
#End Region

End Class
