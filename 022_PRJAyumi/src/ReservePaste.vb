''' <summary>
''' 在籍用カスタマイズ
''' </summary>
Public Class ReservePaste
    Inherits absPasteDao
    ''' <summary>
    ''' Hands the form to the absPasteDao constructor; the methods below reach the sheet, the undo
    ''' history and the record lists through frm.
    ''' </summary>
    Sub New(ByVal frm As F_SyokenIchiran)
        MyBase.New(frm)
    End Sub
    ''' <summary>
    ''' For each JidoId of class G_ClassId, feeds the Yobi column picked by frm._YOBINO from the
    ''' Gaki 1, 2 and 3 records through PasteJidoInfo into the same column of the Gaki 9 record. All
    ''' listed JidoIds are handled when frmObj.Jido is 1; otherwise only the active row's.
    ''' </summary>
    Public Overrides Sub gakiPaste(ByVal frmObj As PRJ_Sido.F_PasteOption)
        frm.ClearUndoRedo()
        ' Comes from the Tag of column 1 in the active row, so that Tag must be set; the value
        ' only matters when frmObj.Jido is not 1.
        Dim strSelectedJidoId As String = frm.FpSpread1_Sheet1.Cells(frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString
        For Each jdBaseTemp As ComClass.JD_BASE In frm.C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)
            '★全て貼付可能でコンボボックスは”児童”でリストの児童が選択されている児童と違うなら
            If Not frmObj.Jido = 1 AndAlso Not jdBaseTemp.JidoId = strSelectedJidoId Then Continue For
            ' The Gaki 9 record is read again and written back on each pass, so each pass starts
            ' from what FindData returns after the previous SetData, applying the sources in the
            ' order 1, 2, 3.
            For i As Integer = 1 To 3
                Dim jidoInfoTemp = frm.C_CL.L_JD_AYUMI_JIDO.FindData(jdBaseTemp.JidoId, i)
                Dim jidoInfo As ComClass.JD_AYUMI_JIDO = frm.C_CL.L_JD_AYUMI_JIDO.FindData(jdBaseTemp.JidoId, 9) '↑と主キーが一緒なので必ずデータは取れる
                jidoInfo.JidoId = jdBaseTemp.JidoId '新規の時データはとれないので児童IDセット
                jidoInfo.Gaki = 9

                ' Both stay empty if frm._YOBINO is outside 11 to 20: then no column is written,
                ' yet SetData still stores the record with JidoId and Gaki set.
                Dim strYobiData As String = ""
                Dim strJidoTemp As String = ""
                '各値を退避
                Select Case frm._YOBINO
                    Case 11 : strYobiData = jidoInfo.Yobi11 : strJidoTemp = jidoInfoTemp.Yobi11
                    Case 12 : strYobiData = jidoInfo.Yobi12 : strJidoTemp = jidoInfoTemp.Yobi12
                    Case 13 : strYobiData = jidoInfo.Yobi13 : strJidoTemp = jidoInfoTemp.Yobi13
                    Case 14 : strYobiData = jidoInfo.Yobi14 : strJidoTemp = jidoInfoTemp.Yobi14
                    Case 15 : strYobiData = jidoInfo.Yobi15 : strJidoTemp = jidoInfoTemp.Yobi15
                    Case 16 : strYobiData = jidoInfo.Yobi16 : strJidoTemp = jidoInfoTemp.Yobi16
                    Case 17 : strYobiData = jidoInfo.Yobi17 : strJidoTemp = jidoInfoTemp.Yobi17
                    Case 18 : strYobiData = jidoInfo.Yobi18 : strJidoTemp = jidoInfoTemp.Yobi18
                    Case 19 : strYobiData = jidoInfo.Yobi19 : strJidoTemp = jidoInfoTemp.Yobi19
                    Case 20 : strYobiData = jidoInfo.Yobi20 : strJidoTemp = jidoInfoTemp.Yobi20
                End Select

                Dim strPaste As String = PasteJidoInfo(strYobiData, strJidoTemp, String.Empty, String.Empty)

                ' Must pick the same column as the Select Case above, so the merged text lands
                ' where the Gaki 9 value came from; e.g. _YOBINO 14 reads and writes Yobi14.
                Select Case frm._YOBINO
                    Case 11 : jidoInfo.Yobi11 = strPaste
                    Case 12 : jidoInfo.Yobi12 = strPaste
                    Case 13 : jidoInfo.Yobi13 = strPaste
                    Case 14 : jidoInfo.Yobi14 = strPaste
                    Case 15 : jidoInfo.Yobi15 = strPaste
                    Case 16 : jidoInfo.Yobi16 = strPaste
                    Case 17 : jidoInfo.Yobi17 = strPaste
                    Case 18 : jidoInfo.Yobi18 = strPaste
                    Case 19 : jidoInfo.Yobi19 = strPaste
                    Case 20 : jidoInfo.Yobi20 = strPaste
                End Select

                frm.C_CL.L_JD_AYUMI_JIDO.SetData(jidoInfo)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Replaces the non-empty text in the frm._YOBINO Yobi column of each selected JidoId's current
    ''' G_Gaki record with getEndWordChanged applied to frmObj.changedDto, using the same JidoId
    ''' filter as gakiPaste; the undo history is cleared with AllClearUndoRedo rather than
    ''' ClearUndoRedo.
    ''' </summary>
    Public Overrides Sub wordChanged(frmObj As PRJ_Sido.F_EndWordChangedSettei)
        frm.AllClearUndoRedo()

        Dim strSelectedJidoId As String = frm.FpSpread1_Sheet1.Cells(frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString

        For Each jdBaseTemp As ComClass.JD_BASE In frm.C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)
            '★全て貼付可能でコンボボックスは”児童”でリストの児童が選択されている児童と違うなら
            If Not frmObj.Jido = 1 AndAlso Not jdBaseTemp.JidoId = strSelectedJidoId Then Continue For
            'EndWordTbl更新
            Dim jidoInfoTemp As ComClass.JD_AYUMI_JIDO = frm.C_CL.L_JD_AYUMI_JIDO.FindData(jdBaseTemp.JidoId, ComShare.GL.clsGlobal.G_Gaki)

            Dim strText As String = ""
            Select Case frm._YOBINO
                Case 11 : strText = jidoInfoTemp.Yobi11
                Case 12 : strText = jidoInfoTemp.Yobi12
                Case 13 : strText = jidoInfoTemp.Yobi13
                Case 14 : strText = jidoInfoTemp.Yobi14
                Case 15 : strText = jidoInfoTemp.Yobi15
                Case 16 : strText = jidoInfoTemp.Yobi16
                Case 17 : strText = jidoInfoTemp.Yobi17
                Case 18 : strText = jidoInfoTemp.Yobi18
                Case 19 : strText = jidoInfoTemp.Yobi19
                Case 20 : strText = jidoInfoTemp.Yobi20
            End Select

            Dim end1 As PRJ_Sido.EndWordChanged = New PRJ_Sido.EndWordChanged(strText)
            Dim jidoInfo As ComClass.JD_AYUMI_JIDO = jidoInfoTemp
            jidoInfo.JidoId = jdBaseTemp.JidoId
            jidoInfo.Gaki = ComShare.GL.clsGlobal.G_Gaki

            ' Since VB's = treats Nothing as equal to an empty string, a Nothing column is skipped
            ' like an empty one.
            If Not strText = "" Then '所見があるなら
                Dim EndWord As String = end1.getEndWordChanged(frmObj.changedDto)
                Select Case frm._YOBINO
                    Case 11 : jidoInfo.Yobi11 = EndWord
                    Case 12 : jidoInfo.Yobi12 = EndWord
                    Case 13 : jidoInfo.Yobi13 = EndWord
                    Case 14 : jidoInfo.Yobi14 = EndWord
                    Case 15 : jidoInfo.Yobi15 = EndWord
                    Case 16 : jidoInfo.Yobi16 = EndWord
                    Case 17 : jidoInfo.Yobi17 = EndWord
                    Case 18 : jidoInfo.Yobi18 = EndWord
                    Case 19 : jidoInfo.Yobi19 = EndWord
                    Case 20 : jidoInfo.Yobi20 = EndWord
                End Select
            End If

            ' JidoId was just copied from jdBaseTemp, so this skips only a base row whose own
            ' JidoId is Nothing or empty.
            If String.IsNullOrEmpty(jidoInfo.JidoId) Then Continue For
            frm.C_CL.L_JD_AYUMI_JIDO.SetData(jidoInfo)

        Next
    End Sub

End Class
