''' <summary>
''' Writes HojoboInfoEx columns to the sheet, each at its ColIndex; items with Memo set are memo
''' columns and the rest are score columns. For score columns, OutputHojoboKanten puts the
''' KantenRkNm found by SubjectCd and KantenCd on intKantenRow and Komoku on intKomokuRow, then has
''' a HojoboDataInfo of TC_TANGEN and TC_HOJOBO write itself to the column; memo columns get only a
''' HojoboDataInfo of TC_TANGEN. OutputHojoboHyoka fills each JidoList row with the stored Hyoka
''' (right, centered) or Memo (left, top). Unless TenFlg is 1, the cell is unlocked and score cells
''' add a 評価 validation for intSheetNo. Each column gets a thin right border down to header.LastRow.
''' </summary>
Public Class 補助簿持出Excel
    Inherits 持出Excel

#Region "Method"

    ''' <summary>
    ''' 補助簿出力
    ''' </summary>
    ''' <param name="col">出力データ</param>
    ''' <remarks></remarks>
    Public Sub OutputHojoboKanten(ByVal col As List(Of HojoboInfoEx), ByVal intKantenRow As Integer, ByVal intKomokuRow As Integer)

        With Me
            For Each info As HojoboInfoEx In col
                If Not info.Memo Then
                    Dim SY_KANTEN As TaldeLix.SY_KANTEN = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(info.TC_TANGEN.SubjectCd, _
                                                                                                 info.TC_HOJOBO.KantenCd)

                    .SetValue(intKantenRow, info.ColIndex, SY_KANTEN.KantenRkNm)
                    .SetValue(intKomokuRow, info.ColIndex, info.TC_HOJOBO.Komoku)

                    Dim dat As New HojoboDataInfo(info.TC_TANGEN, info.TC_HOJOBO)
                    dat.Write(Me, info.ColIndex)
                Else
                    Dim dat As New HojoboDataInfo(info.TC_TANGEN)
                    dat.Write(Me, info.ColIndex)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' 補助簿出力
    ''' </summary>
    ''' <param name="CL">クラス職員情報</param>
    ''' <param name="lst">出力リスト</param>
    ''' <remarks></remarks>
    Public Sub OutputHojoboHyoka(ByVal CL As ComClass.CL, ByVal header As HojoboHeaderInfo, ByVal intSheetNo As Integer, ByVal lst As List(Of HojoboInfoEx), ByVal intKnatenRow As Integer, ByVal dic As ValidationDic)

        With Me
            For Each JD As JidoInfo In JidoList

                For Each info As HojoboInfoEx In lst
                    If Not info.Memo Then
                        Dim DAT As ComClass.JD_TOKUTEN_HOJO = CL.L_JD_TOKUTEN_HOJO.FindData(info.TC_TANGEN.Gaki, _
                                                                                            JD.DAT.JidoId, _
                                                                                            info.TC_TANGEN.SubjectCd, _
                                                                                            info.TC_TANGEN.TangenCd, _
                                                                                            info.TC_HOJOBO.RenNo)
                        .SetValue(JD.Row, info.ColIndex, DAT.Hyoka)
                        .HorizontalAlignment(JD.Row, info.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                        .VerticalAlignment(JD.Row, info.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
                        If JD.DAT.TenFlg <> 1 Then
                            dic.Add(intSheetNo, New ValidationInfo(ValidationInfo.EnumValidationType.評価, JD.Row, info.ColIndex, 3))
                        End If
                    Else
                        Dim MEMO As ComClass.JD_HOJO_MEMO = CL.L_JD_HOJO_MEMO.FindData(JD.DAT.JidoId, _
                                                                                       info.TC_TANGEN.SubjectCd, _
                                                                                       info.TC_TANGEN.TangenCd)
                        .SetValue(JD.Row, info.ColIndex, MEMO.Memo)
                        .HorizontalAlignment(JD.Row, info.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
                        .VerticalAlignment(JD.Row, info.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Top
                    End If
                    If JD.DAT.TenFlg <> 1 Then
                        .Locked(JD.Row, info.ColIndex) = False
                    End If
                    .Right(intKnatenRow, info.ColIndex, header.LastRow, info.ColIndex, AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
                Next
            Next
        End With
    End Sub
#End Region

End Class
