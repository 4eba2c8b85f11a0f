' Filters values pasted into the FpSpreadGak grid and draws boxes on the first printed page.
' During a paste, GetHyokaHyotei classifies each target cell as a letter-grade cell (HYOKA_KBN) or
' a number-grade cell (HYOTEI_KBN). The pasted text is then narrowed, upper-cased and converted
' between letters and digits according to _ExecMode and the current scale, and anything that
' cannot be mapped is cleared and cancelled. Cells are then passed to SetHyoka or SetHyotei, and
' when the paste ends the footer labels are refreshed and the grid returns to edit mode. When
' printing, a row of titled boxes is drawn from the print settings chosen by _ExecMode.
Option Explicit On
Option Strict On

Imports ComDB.DBCommon
Imports ComDB.DBGlobal
Imports ComTeacher

Imports ComShare.GL.clsGlobal

Imports PRJ_TsutiSakusei.mdlGlobals

Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

#Region "定数"

#End Region

#Region "スプレッドスクロール幅を求める"

#End Region

#Region "スプレッドイベント"

    ''' <summary>
    ''' Checks and rewrites one pasted value before it is stored, working only on e.PasteValue and
    ''' e.Cancel. Rejected input is always cleared to an empty string and has e.Cancel set. Cells
    ''' that are neither HYOKA_KBN nor HYOTEI_KBN, and modes other than the two shown, leave the
    ''' value untouched.
    ''' </summary>
    Private Sub FpSpreadGak_PasteItemCheck2(ByVal sender As Object, ByVal e As ComSpread.PasteItemCheckEventArgs) Handles FpSpreadGak.PasteItemCheck2

        Dim dataKBN As Integer

        '観点欄の場合
        Select Case _ExecMode
            Case 起動モード.通知表
                ' The cell's row and column decide which rule set applies, so the same text can
                ' become a letter in one column and a digit in another.
                dataKBN = GetHyokaHyotei(e.PasteRow, e.PasteCol)

                Select Case dataKBN

                    Case HYOKA_KBN
                        '評価以外入力時の値を空にする
                        e.PasteValue = StrConv(e.PasteValue, VbStrConv.Narrow)
                        ' StrConv Narrow turns full-width input such as "Ａ" or "３" into
                        ' half-width, so the cases below only need to list half-width characters.
                        ' An empty result skips all checks and is kept as is.
                        If Not String.IsNullOrEmpty(e.PasteValue) Then
                            '大文字変換
                            Select Case e.PasteValue
                                ' Only a to e are upper-cased, so the letter cases below in
                                ' practice see upper-case letters.
                                Case "a", "b", "c", "d", "e"
                                    e.PasteValue = StrConv(e.PasteValue, VbStrConv.Uppercase)
                            End Select
                            '入力値による値のセット
                            Select Case e.PasteValue
                                ' A, B and C are valid on every scale and pass through unchanged.
                                Case "A", "a"

                                Case "B", "b"

                                Case "C", "c"

                                Case "D", "d"
                                    ' D is kept only when GetGakDankai(G_Gaki) is 4 or more, and E
                                    ' only when it is 5 or more.
                                    If GetGakDankai(G_Gaki) < 4 Then
                                        e.PasteValue = String.Empty
                                        e.Cancel = True
                                    End If

                                Case "E", "e"
                                    If GetGakDankai(G_Gaki) < 5 Then
                                        e.PasteValue = String.Empty
                                        e.Cancel = True
                                    End If

                                ' Digits are converted to letters counting down from A, with the
                                ' top digit equal to the scale. With a scale of 5, 1→E, 2→D, 3→C,
                                ' 4→B and 5→A. With 4, 1→D through 4→A. Any other scale is treated
                                ' as three levels, so 1→C, 2→B, 3→A.
                                Case "1"
                                    Select Case GetGakDankai(G_Gaki)
                                        Case 5
                                            e.PasteValue = "E"
                                        Case 4
                                            e.PasteValue = "D"
                                        Case Else
                                            e.PasteValue = "C"
                                    End Select

                                Case "2"
                                    Select Case GetGakDankai(G_Gaki)
                                        Case 5
                                            e.PasteValue = "D"
                                        Case 4
                                            e.PasteValue = "C"
                                        Case Else
                                            e.PasteValue = "B"
                                    End Select

                                Case "3"
                                    Select Case GetGakDankai(G_Gaki)
                                        Case 5
                                            e.PasteValue = "C"
                                        Case 4
                                            e.PasteValue = "B"
                                        Case Else
                                            e.PasteValue = "A"
                                    End Select

                                Case "4"
                                    Select Case GetGakDankai(G_Gaki)
                                        Case 5
                                            e.PasteValue = "B"
                                        Case 4
                                            e.PasteValue = "A"
                                        Case Else
                                            e.PasteValue = String.Empty
                                            e.Cancel = True
                                    End Select

                                Case "5"
                                    Select Case GetGakDankai(G_Gaki)
                                        Case 5
                                            e.PasteValue = "A"
                                        Case 4
                                            e.PasteValue = String.Empty
                                            e.Cancel = True
                                        Case Else
                                            e.PasteValue = String.Empty
                                            e.Cancel = True
                                    End Select

                                ' Any other text, such as "F" or "0", is rejected.
                                Case Else
                                    e.PasteValue = String.Empty
                                    e.Cancel = True
                            End Select
                        End If

                    ' Number-grade cells use the reverse mapping, driven by HyoteiDankai of the
                    ' page at G_Page(G_Nen) rather than by GetGakDankai.
                    Case HYOTEI_KBN
                        '評定以外入力時の値を空にする
                        e.PasteValue = StrConv(e.PasteValue, VbStrConv.Narrow)
                        If Not String.IsNullOrEmpty(e.PasteValue) Then
                            '大文字変換
                            Select Case e.PasteValue
                                Case "a", "b", "c", "d", "e"
                                    e.PasteValue = StrConv(e.PasteValue, VbStrConv.Uppercase)
                            End Select
                            '入力値による値のセット
                            Select Case e.PasteValue
                                Case "A", "a"
                                    ' Letters become digits counting down from the scale. With
                                    ' HyoteiDankai 5, A→5 and E→1. With 4, A→4 and D→1. With 3,
                                    ' A→3 and C→1. Any other value acts as two levels, so A→2 and
                                    ' B→1. A letter that would fall below 1 is rejected; for
                                    ' example, D on a 3-level scale is rejected.
                                    Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                                        Case 5
                                            e.PasteValue = "5"
                                        Case 4
                                            e.PasteValue = "4"
                                        Case 3
                                            e.PasteValue = "3"
                                        Case Else
                                            e.PasteValue = "2"
                                    End Select

                                Case "B", "b"
                                    Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                                        Case 5
                                            e.PasteValue = "4"
                                        Case 4
                                            e.PasteValue = "3"
                                        Case 3
                                            e.PasteValue = "2"
                                        Case Else
                                            e.PasteValue = "1"
                                    End Select

                                Case "C", "c"
                                    Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                                        Case 5
                                            e.PasteValue = "3"
                                        Case 4
                                            e.PasteValue = "2"
                                        Case 3
                                            e.PasteValue = "1"
                                        Case Else
                                            e.PasteValue = String.Empty
                                            e.Cancel = True
                                    End Select

                                Case "D", "d"
                                    Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                                        Case 5
                                            e.PasteValue = "2"
                                        Case 4
                                            e.PasteValue = "1"
                                        Case 3
                                            e.PasteValue = String.Empty
                                            e.Cancel = True
                                        Case Else
                                            e.PasteValue = String.Empty
                                            e.Cancel = True
                                    End Select

                                Case "E", "e"
                                    Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                                        Case 5
                                            e.PasteValue = "1"
                                        Case 4
                                            e.PasteValue = String.Empty
                                            e.Cancel = True
                                        Case 3
                                            e.PasteValue = String.Empty
                                            e.Cancel = True
                                        Case Else
                                            e.PasteValue = String.Empty
                                            e.Cancel = True
                                    End Select

                                ' 1 and 2 are accepted on every scale. 3, 4 and 5 are accepted
                                ' only when HyoteiDankai is at least that digit; for example,
                                ' pasting 4 when HyoteiDankai is 3 is rejected.
                                Case "1"

                                Case "2"

                                Case "3"
                                    If G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai < 3 Then
                                        e.PasteValue = String.Empty
                                        e.Cancel = True
                                    End If

                                Case "4"
                                    If G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai < 4 Then
                                        e.PasteValue = String.Empty
                                        e.Cancel = True
                                    End If

                                Case "5"
                                    If G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai < 5 Then
                                        e.PasteValue = String.Empty
                                        e.Cancel = True
                                    End If

                                Case Else
                                    e.PasteValue = String.Empty
                                    e.Cancel = True
                            End Select
                        End If
                End Select

            ' This mode uses a fixed three-level scale with no lookup of the current scale.
            Case 起動モード.指導要録
                dataKBN = GetHyokaHyotei(e.PasteRow, e.PasteCol)

                Select Case dataKBN

                    Case HYOKA_KBN
                        '評価以外入力時の値を空にする
                        e.PasteValue = StrConv(e.PasteValue, VbStrConv.Narrow)
                        If Not String.IsNullOrEmpty(e.PasteValue) Then
                            '大文字変換
                            Select Case e.PasteValue
                                ' Only a, b and c are upper-cased here. A lower-case d or e
                                ' therefore reaches Case Else and is rejected, just like D and E.
                                Case "a", "b", "c"
                                    e.PasteValue = StrConv(e.PasteValue, VbStrConv.Uppercase)
                            End Select
                            '入力値による値のセット
                            Select Case e.PasteValue
                                Case "A", "a"

                                Case "B", "b"

                                Case "C", "c"

                                ' Digits map to letters as 1→C, 2→B and 3→A; any digit above 3 is
                                ' rejected.
                                Case "1"
                                    e.PasteValue = "C"

                                Case "2"
                                    e.PasteValue = "B"

                                Case "3"
                                    e.PasteValue = "A"

                                Case Else
                                    e.PasteValue = String.Empty
                                    e.Cancel = True
                            End Select
                        End If

                    Case HYOTEI_KBN
                        '評定以外入力時の値を空にする
                        e.PasteValue = StrConv(e.PasteValue, VbStrConv.Narrow)
                        If Not String.IsNullOrEmpty(e.PasteValue) Then
                            '大文字変換
                            Select Case e.PasteValue
                                Case "a", "b", "c"
                                    e.PasteValue = StrConv(e.PasteValue, VbStrConv.Uppercase)
                            End Select
                            '入力値による値のセット
                            Select Case e.PasteValue
                                ' The reverse of the mapping above: A→3, B→2, C→1. The digits 1 to
                                ' 3 are kept unchanged.
                                Case "A", "a"
                                    e.PasteValue = "3"

                                Case "B", "b"
                                    e.PasteValue = "2"

                                Case "C", "c"
                                    e.PasteValue = "1"

                                Case "1"

                                Case "2"

                                Case "3"

                                Case Else
                                    e.PasteValue = String.Empty
                                    e.Cancel = True
                            End Select
                        End If
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Stores a pasted cell by handing its position to SetHyoka or SetHyotei, using the same
    ''' GetHyokaHyotei classification as the check handler. Cells of any other kind are ignored
    ''' here.
    ''' </summary>
    Private Sub FpSpreadGak_PasteItemExec(ByVal sender As Object, ByVal e As ComSpread.PasteItemExecEventArgs) Handles FpSpreadGak.PasteItemExec

        Dim dataKBN As Integer

        '観点欄の場合
        dataKBN = GetHyokaHyotei(e.PasteRow, e.PasteCol)
        Select Case dataKBN

            Case HYOKA_KBN
                Call SetHyoka(e.PasteRow, e.PasteCol, False)

            Case HYOTEI_KBN
                Call SetHyotei(e.PasteRow, e.PasteCol, False)

        End Select
    End Sub

    ''' <summary>
    ''' Runs once the paste has been applied. It refreshes the footer for whichever layout _Disp
    ''' selects, passing -1 for both arguments instead of a specific cell.
    ''' </summary>
    Private Sub FpSpreadGak_PasteItemAfter(ByVal sender As Object, ByVal e As ComSpread.PasteItemAfterEventArgs) Handles FpSpreadGak.PasteItemAfter

        '観点欄の場合、観点ラベルをセットする
        Select Case _Disp
            Case 観点の位置.左側
                SetFooterInfoL(-1, -1)

            Case 観点の位置.上側
                SetFooterInfoU(-1, -1)

        End Select

        '入力モードへ
        FpSpreadGak.EditMode = True

    End Sub

#End Region

#Region "ページの初期化"

    ''' <summary>
    ''' Draws a row of boxes on the printed page background, each with a title strip. Both the
    ''' number of boxes and their titles come from a TC_PRINT_DEFAULT entry chosen by _ExecMode.
    ''' </summary>
    Private Sub FpSpreadGak_PrintBackground(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.PrintBackgroundEventArgs) Handles FpSpreadGak.PrintBackground

        Dim OBJ As TC_PRINT_DEFAULT = Nothing

        Select Case _ExecMode
            Case 起動モード.通知表
                ' Each mode reads its own settings entry: "Kenin" for 通知表 and "KeninSido" for
                ' 指導要録.
                OBJ = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")

            Case 起動モード.指導要録
                OBJ = G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        End Select

        ' S01 holds the box count as text. A value of 0 or less draws nothing at all.
        If CInt(OBJ.S01) > 0 Then

            ' _KeninX is the left edge of the rightmost box; each later box is placed one
            ' KENIN_WIDTH further left.
            Dim KeninX As Integer = CInt(_KeninX)

            ' Boxes appear only on page 1, so later pages print no boxes.
            If e.PageNumber = 1 Then '一ページ目のみヘッダー

                Dim sf As New StringFormat
                sf.Alignment = StringAlignment.Center                 'スペクトル内水平方向
                sf.LineAlignment = StringAlignment.Center             '垂直方向
                Dim font As Font
                font = New Font("ＭＳ ゴシック", 7.75F, FontStyle.Regular, GraphicsUnit.Point)

                ' Boxes are drawn right to left, with the highest index first. For example, with
                ' S01 = 3, _KeninX = 500 and KENIN_WIDTH = 50, box 3 is at x = 500, box 2 at 450
                ' and box 1 at 400. Box 1 therefore ends up leftmost.
                For i As Integer = CInt(OBJ.S01) To 1 Step -1

                    ' r is the full box of height KENIN_HEIGHT. rf covers only the top
                    ' KENIN_T_HEIGHT strip, which holds the title.
                    Dim r As Rectangle = New Rectangle(KeninX, KENIN_Y, KENIN_WIDTH, KENIN_HEIGHT)
                    Dim rf As System.Drawing.RectangleF = New System.Drawing.RectangleF(KeninX, KENIN_Y, KENIN_WIDTH, KENIN_T_HEIGHT)
                    e.Graphics.DrawRectangle(Pens.Black, r)
                    ' This horizontal line separates the title strip from the rest of the box.
                    e.Graphics.DrawLine(Pens.Black, KeninX, KENIN_Y + KENIN_T_HEIGHT, KeninX + KENIN_WIDTH, KENIN_Y + KENIN_T_HEIGHT)

                    Dim str As String = String.Empty
                    ' Box i takes its title from S02 to S06 for i from 1 to 5. A count above 5
                    ' draws the extra boxes with no title.
                    Select Case i
                        Case 1
                            str = OBJ.S02
                        Case 2
                            str = OBJ.S03
                        Case 3
                            str = OBJ.S04
                        Case 4
                            str = OBJ.S05
                        Case 5
                            str = OBJ.S06
                    End Select
                    ' The centred StringFormat places the title in the middle of the title strip,
                    ' both horizontally and vertically.
                    e.Graphics.DrawString(str, font, Brushes.Black, rf, sf)
                    KeninX -= KENIN_WIDTH
                Next i
                ' The font and format are created once per page and released only after every box
                ' has been drawn.
                font.Dispose()
                sf.Dispose()
            End If
        End If

    End Sub
#End Region

End Class
