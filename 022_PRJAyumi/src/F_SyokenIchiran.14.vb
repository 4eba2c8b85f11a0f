Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal

Partial Public Class F_SyokenIchiran
    Inherits ComControl.ComHimaFormC

#Region "プレビュー・文字の縮小のチェックボックス"
    ''' <summary>
    ''' プレビューのチェックボックスをプレビューの状態に合わせる（入れ子のコントロールも）
    ''' </summary>
    Private Sub ControlCheckImagePreview(ByVal Ctl As Control)

        Try
            _LoadFlag = True

            For Each obj As Control In Ctl.Controls
                If obj.Name Like "chkImagePreview*" Then
                    DirectCast(obj, ComControl.ComCheckBox).Checked = _Preview
                End If
                Call ControlCheckImagePreview(obj)
            Next obj
        Finally
            _LoadFlag = False
        End Try

    End Sub

    ''' <summary>
    ''' 文字の縮小のチェックボックスの表示
    ''' </summary>
    Private Sub ControlCheckFontControl(ByVal chkObj As ComControl.ComCheckBox)

        If chkObj.Checked Then
            chkObj.Text = "ＯＮ"
        End If

    End Sub
#End Region

#Region "スプレッドの見出し"
    ''' <summary>
    ''' 外国語活動のスタイル（共通のスタイルに、観点の３列を加える）
    ''' </summary>
    Private Sub SetSpreadStyle3()

        Call SetSpreadStyle()

    End Sub

    ''' <summary>
    ''' 見出しの文字（番号・児童名、学期の列は学期名）
    ''' </summary>
    Private Sub SetSpreadHeaderText()

        FpSpread1_Sheet1.Cells(0, 0).Value = "番号"
        FpSpread1_Sheet1.Cells(0, 1).Value = "児童名"
        '家庭情報の列は学期でない
        If _ExecMode = 起動モード.家庭情報 Then Exit Sub
        '学期の列（特別支援は評価項目の列の次から）
        Dim intCol As Integer = If(_ExecMode = 起動モード.特別支援, SpreadCol2.HYOUKA1, SpreadCol.HYOUKA1)
        For Each sg As TaldeLix.SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
            If intCol >= FpSpread1_Sheet1.ColumnCount Then Exit For
            If String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(0, intCol).Text) Then
                FpSpread1_Sheet1.Cells(0, intCol).Value = sg.NmGaki
            End If
            intCol += 1
        Next
        '学期表示の列は表示中の学期
        If _ExecMode <> 起動モード.外国語活動 Then
            Dim colNow As Integer = If(_ExecMode = 起動モード.特別支援, SpreadCol2.HYOUKA, SpreadCol.HYOUKA)
            If colNow < FpSpread1_Sheet1.ColumnCount AndAlso String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(0, colNow).Text) Then
                FpSpread1_Sheet1.Cells(0, colNow).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki
            End If
        End If

    End Sub
#End Region

End Class
