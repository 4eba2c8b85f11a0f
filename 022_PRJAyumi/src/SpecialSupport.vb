''' <summary>
''' 指導上の留意点用の計上
''' </summary>
Public Class SpecialSupport
    Inherits absPasteDao
    Sub New(ByVal frm As F_SyokenIchiran)
        MyBase.New(frm)
    End Sub
    ''' <summary>
    ''' Does nothing: no data change and no undo history clear.
    ''' </summary>
    Public Overrides Sub gakiPaste(ByVal frmObj As PRJ_Sido.F_PasteOption)
        'NOP
    End Sub

    ''' <summary>
    ''' Applies getEndWordChanged with frmObj.changedDto to Hyoka of each selected JidoId's
    ''' L_JD_AYUMI_TOKUGAKU record, found by JidoId, the current G_Gaki and frm._KYOUKACD, so only
    ''' the record for the current frm._KYOUKACD is touched.
    ''' </summary>
    Public Overrides Sub wordChanged(frmObj As PRJ_Sido.F_EndWordChangedSettei)
        frm.AllClearUndoRedo()

        Dim strSelectedJidoId As String = frm.FpSpread1_Sheet1.Cells(frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString

        For Each jdBaseTemp As ComClass.JD_BASE In frm.C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)
            '★全て貼付可能でコンボボックスは”児童”でリストの児童が選択されている児童と違うなら
            If Not frmObj.Jido = 1 AndAlso Not jdBaseTemp.JidoId = strSelectedJidoId Then Continue For
            'EndWordTbl更新
            Dim jidoInfoTemp As ComClass.JD_AYUMI_TOKUGAKU = frm.C_CL.L_JD_AYUMI_TOKUGAKU.FindData(jdBaseTemp.JidoId, ComShare.GL.clsGlobal.G_Gaki, frm._KYOUKACD)

            Dim end1 As PRJ_Sido.EndWordChanged = New PRJ_Sido.EndWordChanged(jidoInfoTemp.Hyoka)
            Dim jidoInfo As ComClass.JD_AYUMI_TOKUGAKU = jidoInfoTemp
            jidoInfo.JidoId = jdBaseTemp.JidoId
            jidoInfo.Gaki = ComShare.GL.clsGlobal.G_Gaki
            ' A blank or Nothing Hyoka is left as is, but the record is still saved below when
            ' JidoId is present.
            If Not jidoInfoTemp.Hyoka = "" Then '所見があるなら
                jidoInfo.Hyoka = end1.getEndWordChanged(frmObj.changedDto)
            End If

            If String.IsNullOrEmpty(jidoInfo.JidoId) Then Continue For
            frm.C_CL.L_JD_AYUMI_TOKUGAKU.SetData(jidoInfo)
        Next

    End Sub

End Class
