' Adds Excel data-validation rules to cells of the workbook held in the inherited _xlBook field,
' driven by a ValidationDic keyed by worksheet index. Each ValidationInfo entry gives a cell
' position and a validation type, and the type picks either a custom formula, a fixed or supplied
' list, or a text-length limit. Only unlocked cells get a rule, and each cell's COM reference is
' released right after its case. Each worksheet's reference is released once all of its entries
' are done. The workbook must already be open in _xlBook before SetValidation is called.
Option Explicit On

Imports Microsoft.Office.Interop
Imports ComClass.ComClass

Imports TaldeLix.TaldeLix

Imports ComLib.ComLib

Public Class 入力規則Excel

    Inherits ComControl.ExcelUtility

    ''' <summary>
    ''' Walks every page in dic and every ValidationInfo under it, in dictionary order. Entries
    ''' whose ValidationType matches none of the cases are passed over with no rule and no COM
    ''' object created.
    ''' </summary>
    Public Sub SetValidation(ByVal dic As ValidationDic)

        ' チェックテーブル作成
        For Each page As Integer In dic.Keys

            ' ワークシートを取得
            Dim wkSheet As Excel.Worksheet = CType(Me._xlBook.Worksheets(page), Excel.Worksheet)

            ' Each type's branch builds its own Range, checks Locked, adds the rule, and releases
            ' the cell before the next entry.
            For Each info As ValidationInfo In dic(page)

                ' Holds the cell's A1 address, which is also spliced into the custom formulas so
                ' they refer to the cell itself.
                Dim formula1 As String
                Dim formula2 As String
                Dim cell As Excel.Range

                Select Case info.ValidationType

                    Case ValidationInfo.EnumValidationType.IntegerRange

                        ' The row/column pair is turned into an A1 address string, which serves
                        ' both to get the Range and to build the formula below.
                        formula1 = ComShare.clsUtil.ExlR1C1ToA1(info.Row, info.Col)
                        cell = wkSheet.Range(formula1)

                        ' ロックがかかっていない場合は設定する
                        If Not cell.Locked Then

                            ' The value passes if it is from 0 to Haiten inclusive, or equals the
                            ' literal 欠. For example, if the address is B3 and Haiten is 50, this
                            ' gives =OR( AND(B3>=0, B3<= 50), B3="欠").
                            formula2 = "=OR( AND(" & formula1 & ">=0, " & formula1 & "<= " & info.Haiten.ToString & "), " & formula1 & "=""欠"")"
                            ' With xlValidateCustom, Excel uses Formula1 as the pass/fail test.
                            ' The Stop alert rejects any entry for which the formula is false.
                            cell.Validation.Add(Type:=Excel.XlDVType.xlValidateCustom, _
                                                        AlertStyle:=Excel.XlDVAlertStyle.xlValidAlertStop, _
                                                        Operator:=Excel.XlFormatConditionOperator.xlBetween, _
                                                        Formula1:=formula2)
                            cell.Validation.ErrorMessage = "0以上、配点以下の整数を入力してください。"
                            cell.Validation.ErrorTitle = "ひまわり先生"

                        End If

                        ' Releasing here, inside each case, frees the cell's COM wrapper on every
                        ' pass rather than letting references pile up until garbage collection.
                        If System.Runtime.InteropServices.Marshal.IsComObject(cell) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(cell)

                    Case ValidationInfo.EnumValidationType.HyokaDankai
                        cell = wkSheet.Range(ComShare.clsUtil.ExlR1C1ToA1(info.Row, info.Col))

                        ' ロックがかかっていない場合は設定する
                        If Not cell.Locked Then

                            ' ABC or ABCD or ABCDE
                            Select Case info.HyokaDankai
                                ' Values 2 and 3 both get the three-letter list A,B,C. Any
                                ' HyokaDankai value other than 2 to 5 adds no list at all.
                                Case 2, 3
                                    ' A list-type rule with a literal comma-separated Formula1
                                    ' limits input to exactly those entries. The Stop alert blocks
                                    ' anything else.
                                    cell.Validation.Add(Type:=Excel.XlDVType.xlValidateList, _
                                                    AlertStyle:=Excel.XlDVAlertStyle.xlValidAlertStop, _
                                                    Operator:=Excel.XlFormatConditionOperator.xlEqual, _
                                                    Formula1:="A,B,C")
                                    cell.Validation.ErrorMessage = "A、B、Cのいずれかを入力してください。"

                                Case 4
                                    cell.Validation.Add(Type:=Excel.XlDVType.xlValidateList, _
                                                    AlertStyle:=Excel.XlDVAlertStyle.xlValidAlertStop, _
                                                    Operator:=Excel.XlFormatConditionOperator.xlEqual, _
                                                    Formula1:="A,B,C,D")
                                    cell.Validation.ErrorMessage = "A、B、C、Dのいずれかを入力してください。"

                                Case 5
                                    cell.Validation.Add(Type:=Excel.XlDVType.xlValidateList, _
                                                    AlertStyle:=Excel.XlDVAlertStyle.xlValidAlertStop, _
                                                    Operator:=Excel.XlFormatConditionOperator.xlEqual, _
                                                    Formula1:="A,B,C,D,E")
                                    cell.Validation.ErrorMessage = "A、B、C、D、Eのいずれかを入力してください。"

                            End Select

                            ' The error title is set after the Select, whichever level was
                            ' matched.
                            cell.Validation.ErrorTitle = "ひまわり先生"

                        End If

                        If System.Runtime.InteropServices.Marshal.IsComObject(cell) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(cell)

                    Case ValidationInfo.EnumValidationType.HyoteiDankai

                        formula1 = ComShare.clsUtil.ExlR1C1ToA1(info.Row, info.Col)
                        cell = wkSheet.Range(formula1)

                        ' ロックがかかっていない場合は設定する
                        If Not cell.Locked Then

                            ' The value passes only from 1 to HyoteiDankai. For example, with
                            ' address C5 and HyoteiDankai 3, this gives =AND(C5>=1, C5<= 3).
                            formula2 = "=AND(" & formula1 & ">=1, " & formula1 & "<= " & info.HyoteiDankai.ToString & ")"
                            cell.Validation.Add(Type:=Excel.XlDVType.xlValidateCustom, _
                                                        AlertStyle:=Excel.XlDVAlertStyle.xlValidAlertStop, _
                                                        Operator:=Excel.XlFormatConditionOperator.xlBetween, _
                                                        Formula1:=formula2)
                            ' The message embeds the same upper bound as the formula, so the two
                            ' stay consistent when HyoteiDankai changes.
                            cell.Validation.ErrorMessage = "1以上、" & info.HyoteiDankai.ToString & "以下の整数を入力してください。"
                            cell.Validation.ErrorTitle = "ひまわり先生"

                        End If

                        If System.Runtime.InteropServices.Marshal.IsComObject(cell) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(cell)
                    Case ValidationInfo.EnumValidationType.Seikatu
                        cell = wkSheet.Range(ComShare.clsUtil.ExlR1C1ToA1(info.Row, info.Col))

                        ' ロックがかかっていない場合は設定する
                        If Not cell.Locked Then

                            'ABCD生活習慣取得case時の対応（mod start 20070629）
                            Dim instr As String() = info.Seikatu.Split(","c)
                            ' info.Seikatu is passed unchanged as the list source, so it must
                            ' already be a comma-separated list.
                            cell.Validation.Add(Type:=Excel.XlDVType.xlValidateList, _
                                                        AlertStyle:=Excel.XlDVAlertStyle.xlValidAlertStop, _
                                                        Operator:=Excel.XlFormatConditionOperator.xlEqual, _
                                                        Formula1:=info.Seikatu)
                            ' The split is used only to rebuild the message with Japanese
                            ' separators. For example, A,B,C,D becomes A、B、C、Dのいずれかを入力してください。
                            cell.Validation.ErrorMessage = String.Join("、", instr) & "のいずれかを入力してください。"
                            'ABCD生活習慣取得case時の対応（mod end 20070629）
                            cell.Validation.ErrorTitle = "ひまわり先生"

                        End If

                        If System.Runtime.InteropServices.Marshal.IsComObject(cell) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(cell)

                    Case ValidationInfo.EnumValidationType.TextLength
                        cell = wkSheet.Range(ComShare.clsUtil.ExlR1C1ToA1(info.Row, info.Col))

                        ' ロックがかかっていない場合は設定する
                        If Not cell.Locked Then

                            ' Limits input to at most MaxLength characters through the LessEqual
                            ' operator. For example, MaxLength 100 accepts 100 characters and
                            ' rejects 101.
                            cell.Validation.Add(Type:=Excel.XlDVType.xlValidateTextLength, _
                                                AlertStyle:=Excel.XlDVAlertStyle.xlValidAlertStop, _
                                                Operator:=Excel.XlFormatConditionOperator.xlLessEqual, _
                                                Formula1:=info.MaxLength)
                            cell.Validation.ErrorMessage = info.MaxLength.ToString & "文字以下で入力してください。"
                            cell.Validation.ErrorTitle = "ひまわり先生"

                        End If

                        If System.Runtime.InteropServices.Marshal.IsComObject(cell) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(cell)

                    Case ValidationInfo.EnumValidationType.TokubetuKatudo
                        cell = wkSheet.Range(ComShare.clsUtil.ExlR1C1ToA1(info.Row, info.Col))

                        ' ロックがかかっていない場合は設定する
                        If Not cell.Locked Then

                            ' The Information alert style together with ShowError = False below
                            ' means the list only offers choices from TokubetuKatudo. Values not
                            ' in the list are still accepted without a prompt.
                            cell.Validation.Add(Type:=Excel.XlDVType.xlValidateList, _
                                                        AlertStyle:=Excel.XlDVAlertStyle.xlValidAlertInformation, _
                                                        Operator:=Excel.XlFormatConditionOperator.xlEqual, _
                                                        Formula1:=info.TokubetuKatudo)
                            cell.Validation.ShowError = False

                        End If

                        If System.Runtime.InteropServices.Marshal.IsComObject(cell) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(cell)

                        ' 2013/11/05 ○のチェックを追加
                    Case ValidationInfo.EnumValidationType.SankaJigyo

                        cell = wkSheet.Range(ComShare.clsUtil.ExlR1C1ToA1(info.Row, info.Col))

                        ' ロックがかかっていない場合は設定する
                        If Not cell.Locked Then

                            ' A one-item list, so the cell accepts only ○. The Stop alert rejects
                            ' every other entry.
                            cell.Validation.Add(Type:=Excel.XlDVType.xlValidateList, _
                                                        AlertStyle:=Excel.XlDVAlertStyle.xlValidAlertStop, _
                                                        Operator:=Excel.XlFormatConditionOperator.xlEqual, _
                                                        Formula1:="○")
                            cell.Validation.ErrorMessage = "○を入力してください。"
                            cell.Validation.ErrorTitle = "ひまわり先生"

                        End If

                        If System.Runtime.InteropServices.Marshal.IsComObject(cell) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(cell)

                End Select

            Next

            ' The sheet is released only after all of its entries have been processed, because
            ' every cell Range above is taken from it.
            If System.Runtime.InteropServices.Marshal.IsComObject(wkSheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(wkSheet)

        Next

    End Sub

End Class
