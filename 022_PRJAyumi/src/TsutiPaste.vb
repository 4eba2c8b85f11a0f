''' <summary>
''' 所見用計上
''' </summary>
Public Class TsutiPaste
    Inherits absPasteDao
    Sub New(ByVal frm As F_SyokenIchiran)
        MyBase.New(frm)
    End Sub
    ''' <summary>
    ''' Runs the Syoken of the Gaki 1, 2 and 3 L_JD_AYUMI_JIDO records through PasteJidoInfo into
    ''' the Syoken of the Gaki 9 record, for every JidoId of G_ClassId when frmObj.Jido is 1 or just
    ''' the active row's otherwise; ReservePaste does the same on a Yobi column.
    ''' </summary>
    Public Overrides Sub gakiPaste(ByVal frmObj As PRJ_Sido.F_PasteOption)
        frm.ClearUndoRedo()
        Dim strSelectedJidoId As String = frm.FpSpread1_Sheet1.Cells(frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString
        For Each jdBaseTemp As ComClass.JD_BASE In frm.C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)
            '★全て貼付可能でコンボボックスは”児童”でリストの児童が選択されている児童と違うなら
            If Not frmObj.Jido = 1 AndAlso Not jdBaseTemp.JidoId = strSelectedJidoId Then Continue For
            ' The Gaki 9 record is looked up again each pass, so pass i starts from what the
            ' previous SetData left; sources go in the order 1, 2, 3.
            For i As Integer = 1 To 3
                Dim jidoInfoTemp = frm.C_CL.L_JD_AYUMI_JIDO.FindData(jdBaseTemp.JidoId, i)
                Dim jidoInfo As ComClass.JD_AYUMI_JIDO = frm.C_CL.L_JD_AYUMI_JIDO.FindData(jdBaseTemp.JidoId, 9) '↑と主キーが一緒なので必ずデータは取れる
                jidoInfo.JidoId = jdBaseTemp.JidoId '新規の時データはとれないので児童IDセット
                jidoInfo.Gaki = 9

                Dim strPaste As String = PasteJidoInfo(jidoInfo.Syoken, jidoInfoTemp.Syoken, String.Empty, String.Empty)
                jidoInfo.Syoken = strPaste

                frm.C_CL.L_JD_AYUMI_JIDO.SetData(jidoInfo)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Replaces a non-empty Syoken of each selected JidoId's current G_Gaki record with
    ''' getEndWordChanged applied to frmObj.changedDto, clearing all undo history first.
    ''' </summary>
    Public Overrides Sub wordChanged(frmObj As PRJ_Sido.F_EndWordChangedSettei)
        frm.AllClearUndoRedo()

        Dim strSelectedJidoId As String = frm.FpSpread1_Sheet1.Cells(frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString

        For Each jdBaseTemp As ComClass.JD_BASE In frm.C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)
            '★全て貼付可能でコンボボックスは”児童”でリストの児童が選択されている児童と違うなら
            If Not frmObj.Jido = 1 AndAlso Not jdBaseTemp.JidoId = strSelectedJidoId Then Continue For
            'EndWordTbl更新
            Dim jidoInfoTemp = frm.C_CL.L_JD_AYUMI_JIDO.FindData(jdBaseTemp.JidoId, ComShare.GL.clsGlobal.G_Gaki)

            Dim end1 As PRJ_Sido.EndWordChanged = New PRJ_Sido.EndWordChanged(jidoInfoTemp.Syoken)
            Dim jidoInfo As ComClass.JD_AYUMI_JIDO = jidoInfoTemp
            jidoInfo.JidoId = jdBaseTemp.JidoId
            jidoInfo.Gaki = ComShare.GL.clsGlobal.G_Gaki
            If Not jidoInfoTemp.Syoken = "" Then '所見があるなら
                jidoInfo.Syoken = end1.getEndWordChanged(frmObj.changedDto)
            End If

            ' JidoId comes from jdBaseTemp, so only a base row lacking one is skipped.
            If String.IsNullOrEmpty(jidoInfo.JidoId) Then Continue For
            frm.C_CL.L_JD_AYUMI_JIDO.SetData(jidoInfo)
        Next
    End Sub

End Class
