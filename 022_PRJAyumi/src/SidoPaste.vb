''' <summary>
''' 指導上の留意点用の計上
''' </summary>
Public Class SidoPaste
    Inherits absPasteDao
    Sub New(ByVal frm As F_SyokenIchiran)
        MyBase.New(frm)
    End Sub

    ''' <summary>
    ''' Feeds the Syoken of the Gaki 1, 2 and 3 JD_INFO records of each selected JidoId through
    ''' PasteJidoInfo into the Syoken of its Gaki 9 record; with frmObj.Jido = 1 every JidoId of
    ''' G_ClassId is processed, otherwise only the active row's.
    ''' </summary>
    Public Overrides Sub gakiPaste(ByVal frmObj As PRJ_Sido.F_PasteOption)
        frm.ClearUndoRedo()
        Dim strSelectedJidoId As String = frm.FpSpread1_Sheet1.Cells(frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString
        For Each jdBaseTemp As ComClass.JD_BASE In frm.C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)
            '★全て貼付可能でコンボボックスは”児童”でリストの児童が選択されている児童と違うなら
            If Not frmObj.Jido = 1 AndAlso Not jdBaseTemp.JidoId = strSelectedJidoId Then Continue For
            ' Gaki 9 is fetched anew per pass, so each pass works on the value left by the
            ' previous SetData, in the order 1, 2, 3.
            For i As Integer = 1 To 3
                Dim jidoInfoTemp = frm.C_CL.L_JD_INFO.FindData(i, jdBaseTemp.JidoId)
                Dim jidoInfo As ComClass.JD_INFO = frm.C_CL.L_JD_INFO.FindData(9, jdBaseTemp.JidoId) '↑と主キーが一緒なので必ずデータは取れる
                jidoInfo.JidoId = jdBaseTemp.JidoId '新規の時データはとれないので児童IDセット
                jidoInfo.Gaki = 9

                ' The existing Gaki 9 text is the first argument and the Gaki i text the second.
                Dim strPaste As String = PasteJidoInfo(jidoInfo.Syoken, jidoInfoTemp.Syoken, String.Empty, String.Empty)
                jidoInfo.Syoken = strPaste

                frm.C_CL.L_JD_INFO.SetData(jidoInfo)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Runs getEndWordChanged with frmObj.changedDto over the Syoken of the current G_Gaki record
    ''' of each selected JidoId.
    ''' </summary>
    Public Overrides Sub wordChanged(frmObj As PRJ_Sido.F_EndWordChangedSettei)
        frm.AllClearUndoRedo()
        Dim strSelectedJidoId As String = frm.FpSpread1_Sheet1.Cells(frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString

        For Each jdBaseTemp As ComClass.JD_BASE In frm.C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)
            '★全て貼付可能でコンボボックスは”児童”でリストの児童が選択されている児童と違うなら
            If Not frmObj.Jido = 1 AndAlso Not jdBaseTemp.JidoId = strSelectedJidoId Then Continue For
            'EndWordTbl更新
            Dim jidoInfoTemp = frm.C_CL.L_JD_INFO.FindData(ComShare.GL.clsGlobal.G_Gaki, jdBaseTemp.JidoId)
            Dim end1 As PRJ_Sido.EndWordChanged = New PRJ_Sido.EndWordChanged(jidoInfoTemp.Syoken)
            Dim jidoInfo As ComClass.JD_INFO = jidoInfoTemp
            jidoInfo.JidoId = jdBaseTemp.JidoId
            jidoInfo.Gaki = ComShare.GL.clsGlobal.G_Gaki
            ' A blank or Nothing Syoken is left unchanged and the record is still saved.
            If Not jidoInfoTemp.Syoken = "" Then '所見があるなら
                jidoInfo.Syoken = end1.getEndWordChanged(frmObj.changedDto)
            End If

            If String.IsNullOrEmpty(jidoInfo.JidoId) Then Continue For
            frm.C_CL.L_JD_INFO.SetData(jidoInfo)
        Next
    End Sub
End Class
