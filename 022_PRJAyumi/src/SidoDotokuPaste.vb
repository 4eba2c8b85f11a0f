''' <summary>
''' 指導上の留意点特別支援用
''' </summary>
Public Class SidoDotokuPaste
    Inherits absPasteDao
    Sub New(ByVal frm As F_SyokenIchiran)
        MyBase.New(frm)
    End Sub
    ''' <summary>
    ''' Runs the Gaki 1, 2 and 3 DotokuSyoken values of each selected JidoId through PasteJidoInfo
    ''' into the Gaki 9 record's DotokuSyoken, with the same JidoId filter as ReservePaste.
    ''' L_JD_INFO.FindData takes the Gaki value first and JidoId second, the reverse of
    ''' L_JD_AYUMI_JIDO.
    ''' </summary>
    Public Overrides Sub gakiPaste(ByVal frmObj As PRJ_Sido.F_PasteOption)
        frm.ClearUndoRedo()
        Dim strSelectedJidoId As String = frm.FpSpread1_Sheet1.Cells(frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString
        For Each jdBaseTemp As ComClass.JD_BASE In frm.C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)
            '★全て貼付可能でコンボボックスは”児童”でリストの児童が選択されている児童と違うなら
            If Not frmObj.Jido = 1 AndAlso Not jdBaseTemp.JidoId = strSelectedJidoId Then Continue For
            ' Each pass re-reads the Gaki 9 record after the previous SetData, so the sources are
            ' applied in the order 1, 2, 3.
            For i As Integer = 1 To 3
                Dim jidoInfoTemp = frm.C_CL.L_JD_INFO.FindData(i, jdBaseTemp.JidoId)
                Dim jidoInfo As ComClass.JD_INFO = frm.C_CL.L_JD_INFO.FindData(9, jdBaseTemp.JidoId) '↑と主キーが一緒なので必ずデータは取れる
                jidoInfo.JidoId = jdBaseTemp.JidoId '新規の時データはとれないので児童IDセット
                jidoInfo.Gaki = 9

                Dim strPaste As String = PasteJidoInfo(jidoInfo.DotokuSyoken, jidoInfoTemp.DotokuSyoken, String.Empty, String.Empty)
                jidoInfo.DotokuSyoken = strPaste

                frm.C_CL.L_JD_INFO.SetData(jidoInfo)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Applies getEndWordChanged with frmObj.changedDto to the DotokuSyoken of each selected
    ''' JidoId's record for the current G_Gaki and saves it.
    ''' </summary>
    Public Overrides Sub wordChanged(frmObj As PRJ_Sido.F_EndWordChangedSettei)
        frm.AllClearUndoRedo()
        Dim strSelectedJidoId As String = frm.FpSpread1_Sheet1.Cells(frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString

        For Each jdBaseTemp As ComClass.JD_BASE In frm.C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)
            '★全て貼付可能でコンボボックスは”児童”でリストの児童が選択されている児童と違うなら
            If Not frmObj.Jido = 1 AndAlso Not jdBaseTemp.JidoId = strSelectedJidoId Then Continue For
            'EndWordTbl更新
            Dim jidoInfoTemp = frm.C_CL.L_JD_INFO.FindData(ComShare.GL.clsGlobal.G_Gaki, jdBaseTemp.JidoId)
            Dim end1 As PRJ_Sido.EndWordChanged = New PRJ_Sido.EndWordChanged(jidoInfoTemp.DotokuSyoken)
            Dim jidoInfo As ComClass.JD_INFO = jidoInfoTemp
            jidoInfo.JidoId = jdBaseTemp.JidoId
            jidoInfo.Gaki = ComShare.GL.clsGlobal.G_Gaki
            ' A Nothing DotokuSyoken also counts as empty here, as VB's = compares Nothing equal
            ' to an empty string.
            If Not jidoInfoTemp.DotokuSyoken = "" Then '所見があるなら
                jidoInfo.DotokuSyoken = end1.getEndWordChanged(frmObj.changedDto)
            End If

            ' Skips only a base row with no JidoId, since JidoId was copied from jdBaseTemp above.
            If String.IsNullOrEmpty(jidoInfo.JidoId) Then Continue For
            frm.C_CL.L_JD_INFO.SetData(jidoInfo)
        Next
    End Sub
End Class
