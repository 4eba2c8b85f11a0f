''' <summary>
''' 指導上の留意点用の計上
''' </summary>
Public Class SidoSpecialSupport
    Inherits absPasteDao
    Sub New(ByVal frm As F_SyokenIchiran)
        MyBase.New(frm)
    End Sub
    ''' <summary>
    ''' Does nothing, so a paste call on this class changes no data and leaves the undo history as
    ''' it is.
    ''' </summary>
    Public Overrides Sub gakiPaste(ByVal frmObj As PRJ_Sido.F_PasteOption)
        'NOP
    End Sub

    ''' <summary>
    ''' Applies getEndWordChanged with frmObj.changedDto to one Hyoka column of each selected
    ''' JidoId's L_JD_SIDO_TOKUGAKU record: Hyoka when frm.rdbKeisiki1 is checked, otherwise Hyoka1
    ''' to Hyoka8 for frm._KYOUKACD 0 to 7.
    ''' </summary>
    Public Overrides Sub wordChanged(frmObj As PRJ_Sido.F_EndWordChangedSettei)
        frm.AllClearUndoRedo()

        Dim strSelectedJidoId As String = frm.FpSpread1_Sheet1.Cells(frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString

        ' Same filter as the other classes: all JidoIds of G_ClassId when frmObj.Jido is 1,
        ' otherwise only the active row's.
        For Each jdBaseTemp As ComClass.JD_BASE In frm.C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)
            '★全て貼付可能でコンボボックスは”児童”でリストの児童が選択されている児童と違うなら
            If Not frmObj.Jido = 1 AndAlso Not jdBaseTemp.JidoId = strSelectedJidoId Then Continue For
            'EndWordTbl更新
            Dim jidoInfoTemp As ComClass.JD_SIDO_TOKUGAKU = frm.C_CL.L_JD_SIDO_TOKUGAKU.FindData(jdBaseTemp.JidoId)
            ' Stays Nothing when rdbKeisiki1 is unchecked and frm._KYOUKACD is outside 0 to 7;
            ' getEndWordChanged is then never called on it because the second Select Case matches
            ' nothing either.
            Dim end1 As PRJ_Sido.EndWordChanged = Nothing

            If frm.rdbKeisiki1.Checked Then
                end1 = New PRJ_Sido.EndWordChanged(jidoInfoTemp.Hyoka)
            Else
                Select Case frm._KYOUKACD
                    Case 0 : end1 = New PRJ_Sido.EndWordChanged(jidoInfoTemp.Hyoka1)
                    Case 1 : end1 = New PRJ_Sido.EndWordChanged(jidoInfoTemp.Hyoka2)
                    Case 2 : end1 = New PRJ_Sido.EndWordChanged(jidoInfoTemp.Hyoka3)
                    Case 3 : end1 = New PRJ_Sido.EndWordChanged(jidoInfoTemp.Hyoka4)
                    Case 4 : end1 = New PRJ_Sido.EndWordChanged(jidoInfoTemp.Hyoka5)
                    Case 5 : end1 = New PRJ_Sido.EndWordChanged(jidoInfoTemp.Hyoka6)
                    Case 6 : end1 = New PRJ_Sido.EndWordChanged(jidoInfoTemp.Hyoka7)
                    Case 7 : end1 = New PRJ_Sido.EndWordChanged(jidoInfoTemp.Hyoka8)
                End Select
            End If
            Dim jidoInfo As ComClass.JD_SIDO_TOKUGAKU = jidoInfoTemp
            ' Only JidoId is set; the record is found by JidoId alone and no Gaki is assigned
            ' here.
            jidoInfo.JidoId = jdBaseTemp.JidoId

            ' Must test the same rdbKeisiki1 and frm._KYOUKACD values as the block above, so end1
            ' was built from the very column it now replaces; e.g. unchecked with _KYOUKACD 2
            ' reads and writes Hyoka3.
            If frm.rdbKeisiki1.Checked Then
                If Not jidoInfoTemp.Hyoka = "" Then '所見があるなら
                    jidoInfo.Hyoka = end1.getEndWordChanged(frmObj.changedDto)
                End If
            Else
                Select Case frm._KYOUKACD
                    Case 0
                        ' An empty or Nothing Hyoka1 is left unchanged; the same test guards each
                        ' case below.
                        If Not jidoInfoTemp.Hyoka1 = "" Then '所見があるなら
                            jidoInfo.Hyoka1 = end1.getEndWordChanged(frmObj.changedDto)
                        End If
                    Case 1
                        If Not jidoInfoTemp.Hyoka2 = "" Then '所見があるなら
                            jidoInfo.Hyoka2 = end1.getEndWordChanged(frmObj.changedDto)
                        End If
                    Case 2
                        If Not jidoInfoTemp.Hyoka3 = "" Then '所見があるなら
                            jidoInfo.Hyoka3 = end1.getEndWordChanged(frmObj.changedDto)
                        End If
                    Case 3
                        If Not jidoInfoTemp.Hyoka4 = "" Then '所見があるなら
                            jidoInfo.Hyoka4 = end1.getEndWordChanged(frmObj.changedDto)
                        End If
                    Case 4
                        If Not jidoInfoTemp.Hyoka5 = "" Then '所見があるなら
                            jidoInfo.Hyoka5 = end1.getEndWordChanged(frmObj.changedDto)
                        End If
                    Case 5
                        If Not jidoInfoTemp.Hyoka6 = "" Then '所見があるなら
                            jidoInfo.Hyoka6 = end1.getEndWordChanged(frmObj.changedDto)
                        End If
                    Case 6
                        If Not jidoInfoTemp.Hyoka7 = "" Then '所見があるなら
                            jidoInfo.Hyoka7 = end1.getEndWordChanged(frmObj.changedDto)
                        End If
                    Case 7
                        If Not jidoInfoTemp.Hyoka8 = "" Then '所見があるなら
                            jidoInfo.Hyoka8 = end1.getEndWordChanged(frmObj.changedDto)
                        End If
                End Select
            End If

            ' Skips only a base row with an empty JidoId; otherwise the record is saved even when
            ' no column changed.
            If String.IsNullOrEmpty(jidoInfo.JidoId) Then Continue For
            frm.C_CL.L_JD_SIDO_TOKUGAKU.SetData(jidoInfo)
        Next

    End Sub

End Class
