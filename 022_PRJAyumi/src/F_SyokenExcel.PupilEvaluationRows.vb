' Writes every pupil's evaluation data into an Excel sheet, one row per pupil per term in lstGaki,
' starting at _StartRow. For each column in _ColList, its ColType picks a C_CL list, which is
' searched by pupil id, term and the column's own keys, and the result goes into the cell at
' ColIndex. 起動モード decides whether 評価 and 評定 come from the AYUMI lists or the SIDO lists. A second
' Select fills the 特活 and 行動 columns from L_JD_INFO, and then every visited cell has its alignment
' set.
Option Strict On
Option Explicit On

Partial Public Class F_SyokenExcel
    Inherits ComControl.ComHimaSubFormA

#Region " Member "
#End Region
#Region " 総評・所見 "
    'すべての児童の評価をエクセルへ出力する
    Private Sub SetJidoInfo(ByVal xls As ComControl.ComExcel, ByVal lstGaki As List(Of Integer))
        ' row advances once per pupil-term pair, so 3 pupils with lstGaki {1, 2} fill rows
        ' _StartRow to _StartRow+5, with pupils outer and terms inner.
        Dim row As Integer = _StartRow

        With xls
            ' The order of L_JD_BASE.LIST fixes the row order, and each pupil takes consecutive
            ' rows, one per term.
            For Each juf As ComClass.JD_BASE In C_CL.L_JD_BASE.LIST     '全児童

                '学期単位で保存する処理に変更
                For Each GakkiMax As Integer In lstGaki

                    ' Every column in _ColList is visited for the current row.
                    For Each col As SyokenExcelColInfo In _ColList

                        Select Case col.ColType
                            Case SyokenExcelColInfo.EnmColType.評価
                                ' In 通知表 or 校務支援通知表 mode the AYUMI lists are read, and any other
                                ' mode reads the SIDO lists.
                                If 起動モード = Enum起動モード.通知表 OrElse 起動モード = Enum起動モード.校務支援通知表 Then
                                    Dim J = C_CL.L_JD_AYUMI_HYOKA.FindData(juf.JidoId, GakkiMax, col.SubjectCd, col.KantenCd)
                                    xls.SetValue(row, col.ColIndex, J.Hyoka)
                                Else
                                    ' The SIDO lookup passes the kanten code through GetPKanten
                                    ' rather than using col.KantenCd directly as the AYUMI lookup
                                    ' does.
                                    Dim J = C_CL.L_JD_SIDO_HYOKA.FindData(juf.JidoId, GakkiMax, col.SubjectCd, ComShare.clsUtil.GetPKanten(col.KantenCd))
                                    xls.SetValue(row, col.ColIndex, J.Hyoka)
                                End If

                            Case SyokenExcelColInfo.EnmColType.評定
                                If 起動モード = Enum起動モード.通知表 OrElse 起動モード = Enum起動モード.校務支援通知表 Then
                                    Dim J = C_CL.L_JD_AYUMI_HYOTEI.FindData(juf.JidoId, GakkiMax, col.SubjectCd)
                                    ' A Hyotei of -1 is written as an empty string, and any other
                                    ' value as its text, so 3 becomes "3".
                                    If J.Hyotei <> -1 Then
                                        xls.SetValue(row, col.ColIndex, J.Hyotei.ToString)
                                    Else
                                        xls.SetValue(row, col.ColIndex, String.Empty)
                                    End If
                                Else
                                    Dim J = C_CL.L_JD_SIDO_HYOTEI.FindData(juf.JidoId, GakkiMax, col.SubjectCd)
                                    If J.Hyotei <> -1 Then
                                        xls.SetValue(row, col.ColIndex, J.Hyotei.ToString)
                                    Else
                                        xls.SetValue(row, col.ColIndex, String.Empty)
                                    End If
                                End If
                            ' The total columns are matched but nothing is written to them, though
                            ' their alignment is still set below.
                            Case SyokenExcelColInfo.EnmColType.合計A, SyokenExcelColInfo.EnmColType.合計B,
                                 SyokenExcelColInfo.EnmColType.合計C, SyokenExcelColInfo.EnmColType.合計D,
                                 SyokenExcelColInfo.EnmColType.合計E, SyokenExcelColInfo.EnmColType.合計X,
                                 SyokenExcelColInfo.EnmColType.合計特活, SyokenExcelColInfo.EnmColType.合計行動

                            Case SyokenExcelColInfo.EnmColType.生活
                                Dim J = C_CL.L_JD_AYUMI_SEIKATSU.FindData(juf.JidoId, GakkiMax, col.RenNo)
                                ' "A", "B" and "C" map to _HyokaKigo3, _HyokaKigo2 and
                                ' _HyokaKigo1, and any other value leaves the cell unwritten.
                                Select Case J.Hyoka
                                    Case "A"
                                        xls.SetValue(row, col.ColIndex, _HyokaKigo3)
                                    Case "B"
                                        xls.SetValue(row, col.ColIndex, _HyokaKigo2)
                                    Case "C"
                                        xls.SetValue(row, col.ColIndex, _HyokaKigo1)
                                    Case Else
                                        '無処理
                                End Select
                        End Select

                        '特活、行動
                        Select Case col.ColType
                            ' None of these ColTypes appear in the first Select, so each column
                            ' receives at most one value.
                            Case SyokenExcelColInfo.EnmColType.学級活動, SyokenExcelColInfo.EnmColType.児童会活動,
                                 SyokenExcelColInfo.EnmColType.クラブ活動, SyokenExcelColInfo.EnmColType.学校行事,
                                 SyokenExcelColInfo.EnmColType.行動
                                ' L_JD_INFO.FindData takes the term before the pupil id, the
                                ' reverse of the other lookups.
                                Dim J = C_CL.L_JD_INFO.FindData(GakkiMax, juf.JidoId)

                                Select Case col.ColType
                                    Case SyokenExcelColInfo.EnmColType.学級活動
                                        xls.SetValue(row, col.ColIndex, J.GkatsuM)
                                    Case SyokenExcelColInfo.EnmColType.児童会活動
                                        xls.SetValue(row, col.ColIndex, J.JkatsuM)
                                    Case SyokenExcelColInfo.EnmColType.クラブ活動
                                        xls.SetValue(row, col.ColIndex, J.CkatsuM)
                                    Case SyokenExcelColInfo.EnmColType.学校行事
                                        xls.SetValue(row, col.ColIndex, J.GyojiM)
                                    Case SyokenExcelColInfo.EnmColType.行動
                                        ' Each 行動 column uses col.Kodo to pick one entry of
                                        ' J.Kodo.
                                        xls.SetValue(row, col.ColIndex, J.Kodo(col.Kodo))
                                End Select

                        End Select

                        ' Alignment is applied to every visited cell, including cells that were
                        ' left unwritten.
                        xls.HorizontalAlignment(row, col.ColIndex) = CType(22, AdvanceSoftware.ExcelCreator.HorizontalAlignment)
                        xls.VerticalAlignment(row, col.ColIndex) = CType(2, AdvanceSoftware.ExcelCreator.VerticalAlignment)
                    Next

                    '学期単位で保存する処理に変更のため
                    row += 1
                Next

            Next

        End With

    End Sub
#End Region
End Class
