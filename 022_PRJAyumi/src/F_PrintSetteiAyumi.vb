''' <summary>
''' 一覧表の印刷・Excel 出力の設定（用紙の大きさと向き）
''' </summary>
''' <remarks>
''' 印刷のときは、OK で呼び出し元にヘッダー・フッターの文字を求め（RequestHeaderFooterString）、
''' 一覧表のシートをその設定で印刷する。Excel のときは設定だけ返し、出力は呼び出し元が行う。
''' </remarks>
Public Class F_PrintSetteiAyumi

    ''' <summary>起動モード</summary>
    Public Enum 起動モード
        印刷
        ''' <summary>
        ''' In Excel mode the dialog only collects settings: OnOkButton skips the printer check and
        ''' does not print, and the caller runs the export after an OK result.
        ''' </summary>
        Excel
    End Enum

    ''' <summary>印刷する一覧表</summary>
    Public Enum 印刷モード
        学習
        生活
        指導要録
    End Enum

    ''' <summary>ヘッダー・フッターの文字を求める（呼び出し元が HeaderString・FooterString・PrintTopMargin を入れる）</summary>
    Public Event RequestHeaderFooterString(ByVal sender As Object, ByVal e As System.EventArgs)

#Region "プロパティ"
    ''' <summary>
    ''' OnOkButton writes defaults into the object assigned here: A to E into S05 to S09 when S05 is
    ''' empty and the mode is not 生活, and "100" into an empty S03 before printing.
    ''' </summary>
    Public Property _TC_PRINT_DEFAULT As ComTeacher.TC_PRINT_DEFAULT = Nothing
    Public Property ExecMode As 起動モード = 起動モード.印刷
    Public Property PrintMode As 印刷モード = 印刷モード.学習
    Public Property FpSpread As ComSpread.ComSpread = Nothing
    Public Property Title As String = String.Empty
    Public Property FormName As String = String.Empty
    ''' <summary>
    ''' Orientation and PaperKind are both inputs and outputs. Form_Load uses them to preselect the
    ''' radio buttons, and OnOkButton overwrites them with the user's choice. Any paper kind other
    ''' than A3 or B4 is shown as A4.
    ''' </summary>
    Public Property Orientation As FarPoint.Win.Spread.PrintOrientation = FarPoint.Win.Spread.PrintOrientation.Portrait
    Public Property PaperKind As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.A4
    ''' <summary>
    ''' These three are meant to be filled by the RequestHeaderFooterString handler during
    ''' OnOkButton. Without a handler, printing uses an empty header and footer and a top margin of
    ''' 0.
    ''' </summary>
    Public Property HeaderString As String = String.Empty
    Public Property FooterString As String = String.Empty
    Public Property PrintTopMargin As Integer = 0
#End Region

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ExecMode = 起動モード.Excel Then
            pnlFnc.Title = "Excel 出力の設定"
        Else
            pnlFnc.Title = "印刷の設定"
        End If
        Me.TitleString = pnlFnc.Title
        Select Case PaperKind
            Case System.Drawing.Printing.PaperKind.A3
                rdbA3.Checked = True
            Case System.Drawing.Printing.PaperKind.B4
                rdbB4.Checked = True
            Case Else
                rdbA4.Checked = True
        End Select
        If Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape Then
            rdbYoko.Checked = True
        Else
            rdbTate.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Every path returns True. In print mode with no valid printer, the message is shown and the
    ''' result is set to Cancel before any setting or default is changed.
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        'プリンタが見つからなければ、ComPrintSettei と同じくメッセージを出してキャンセル扱いとする
        If ExecMode = 起動モード.印刷 AndAlso Not New System.Drawing.Printing.PrinterSettings().IsValid Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Info00038)
            DialogResult = DialogResult.Cancel
            Return True
        End If

        ' The first checked button wins, and A4 is used when neither A3 nor B4 is checked.
        Select Case True
            Case rdbA3.Checked
                PaperKind = System.Drawing.Printing.PaperKind.A3
            Case rdbB4.Checked
                PaperKind = System.Drawing.Printing.PaperKind.B4
            Case Else
                PaperKind = System.Drawing.Printing.PaperKind.A4
        End Select
        If rdbYoko.Checked Then
            Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
        Else
            Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
        End If

        '検印の数（呼び出し元が印刷・Excel の検印欄に使う）が決まっていなければ検印なし
        Dim kenin As ComTeacher.TC_PRINT_DEFAULT = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(If(PrintMode = 印刷モード.指導要録, "KeninSido", "Kenin"))
        If String.IsNullOrEmpty(kenin.S01) Then
            kenin.S01 = "0"
            ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(kenin)
        End If

        '評価の記号（一覧表の印刷・Excel の A～E の印字、S05～S09）が決まっていなければ画面と同じ A～E
        If _TC_PRINT_DEFAULT IsNot Nothing AndAlso PrintMode <> 印刷モード.生活 AndAlso String.IsNullOrEmpty(_TC_PRINT_DEFAULT.S05) Then
            With _TC_PRINT_DEFAULT
                .S05 = "A"
                .S06 = "B"
                .S07 = "C"
                .S08 = "D"
                .S09 = "E"
            End With
        End If

        ' Printing needs both print mode and an assigned grid. Otherwise only the settings and
        ' defaults above are updated.
        If ExecMode = 起動モード.印刷 AndAlso FpSpread IsNot Nothing Then
            '印刷の拡大率（%）は呼び出し元の設定の S03（見出しの文字の大きさに使う）。決まっていなければ 100%
            If _TC_PRINT_DEFAULT IsNot Nothing AndAlso String.IsNullOrEmpty(_TC_PRINT_DEFAULT.S03) Then _TC_PRINT_DEFAULT.S03 = "100"
            ' The event is raised after S03 has its default, so the handler sees a value there.
            RaiseEvent RequestHeaderFooterString(Me, EventArgs.Empty)

            Dim info As New FarPoint.Win.Spread.PrintInfo
            info.Orientation = Orientation
            info.Header = HeaderString
            info.Footer = FooterString
            info.Margin.Top = PrintTopMargin
            info.Preview = True
            '用紙はプリンターの用紙から選ぶ（プリンターがなければ選べる用紙もない）
            Dim printer As New System.Drawing.Printing.PrinterSettings
            If printer.IsValid Then
                ' The paper size is set only when the printer lists one of the chosen kind. For
                ' example, B4 on a printer without B4 leaves PrintInfo's own default size.
                For Each ps As System.Drawing.Printing.PaperSize In printer.PaperSizes
                    If ps.Kind = PaperKind Then
                        info.PaperSize = ps
                        Exit For
                    End If
                Next
            End If
            FpSpread.ActiveSheet.PrintInfo = info
            FpSpread.PrintSheet(FpSpread.ActiveSheet)
        End If
        Return True

    End Function

End Class
