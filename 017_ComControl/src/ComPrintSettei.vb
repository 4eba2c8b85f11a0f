Imports System.Drawing.Printing
Imports System.ComponentModel
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Collections.Generic
Imports ComShare
Imports ComShare.MS
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal
Imports ComTeacher

Public Class ComPrintSettei

    Private _LoadFlg As Boolean = False                 'ロード中フラグ
    Private _Scale As Integer = -1                      '印刷倍率
    Private _PrintDialogTitle As String = String.Empty  '印刷プレビューのタイトル


#Region " 印刷処理 "

    Private Const PAPER_SIZE_A3 = "A3"
    Private Const PAPER_SIZE_A4 = "A4"
    Private Const PAPER_SIZE_B4 = "B4"
    Private Const PAPER_SIZE_B5 = "B5"
    Private Const PRINT_LEFT_MARGIN = 56
    Private Const PRINT_TOP_MARGIN As Int32 = 40

    ''\ -------------------------------------------------------------------------  \''
    ''/ 呼び出されると、前に追加されている名称としてタイトルを設定する　　　　/''
    ''\ -------------------------------------------------------------------------  \''
    Public WriteOnly Property Title() As String
        Set(ByVal Value As String)
            _Title = Value
        End Set
    End Property
    Private _Title As String = Nothing

    ''\ -------------------------------------------------------------------------  \''
    ''/ 主処理を呼ぶ前にセットしておく必要のある項目                            /''
    ''\ -------------------------------------------------------------------------  \''
    Public Property TotalWidth As Integer = 0
    Public Property TotalHeight As Integer = 0
    Public Property TopMargin As Integer = PRINT_TOP_MARGIN
    Public Property LeftMargin As Integer = 0
    Public Property FormName() As String = ""

    '\ -------------------------------------------------------------------------  \''
    '/ 用紙の向き　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　/''
    '\ -------------------------------------------------------------------------  \''
    Public Property Orientation() As FarPoint.Win.Spread.PrintOrientation = FarPoint.Win.Spread.PrintOrientation.Landscape

    '\ -------------------------------------------------------------------------  \''
    '/ 用紙の名前　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　/''
    '\ -------------------------------------------------------------------------  \''
    Public ReadOnly Property PaperName() As String
        Get
            Return cmbPaperSize.Text
        End Get
    End Property

    '\ -------------------------------------------------------------------------  \''
    '/ 用紙の幅　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　/''
    '\ -------------------------------------------------------------------------  \''
    Public ReadOnly Property PaperWidth() As Integer
        Get
            'インチで返す。
            'ワード、PowerPoint：A3縦型(2970[mm])，横型(4200[mm])
            'エクセル：A3縦型(420[mm])，横型(297[mm])　A4縦型(297[mm])，横型(210[mm])
            Select Case cmbPaperSize.Text
                ' These are hundredths of an inch, as PaperSize expects. The text in the combo box
                ' must match one of the constants, otherwise the property returns 0.
                Case PAPER_SIZE_A3
                    Return 1169 '297
                Case PAPER_SIZE_A4
                    Return 827  '210
                Case PAPER_SIZE_B4
                    Return 1012 '257[mm]
                Case PAPER_SIZE_B5
                    Return 717  '182[mm]
            End Select
        End Get
    End Property

    '\ -------------------------------------------------------------------------  \''
    '/ 用紙の高さを返す　　　　　　　　　　　　　　　　　　　　　　　　　　　　/''
    '\ -------------------------------------------------------------------------  \''
    Public ReadOnly Property PaperHeight() As Integer
        Get
            'インチで返す。
            '2970[mm]，4200[mm]⇒A3縦型(2970[mm])，横型(420[mm])
            Select Case cmbPaperSize.Text
                Case PAPER_SIZE_A3
                    Return 1654 '420
                Case PAPER_SIZE_A4
                    Return 1169 '297
                Case PAPER_SIZE_B4
                    Return 1433 '364[mm]
                Case PAPER_SIZE_B5
                    Return 1012 '257[mm]
            End Select
        End Get
    End Property

    '\ -------------------------------------------------------------------------  \''
    '/ 用紙の種類を返す　　　　　　　　　　　　　　　　　　　　　　　　　　　　/''
    '\ -------------------------------------------------------------------------  \''
    Public ReadOnly Property PaperKind() As Integer
        Get
            Select Case cmbPaperSize.Text
                ' These values match the System.Drawing.Printing.PaperKind values for these names.
                ' Any other text returns 0.
                Case PAPER_SIZE_A3
                    Return 8
                Case PAPER_SIZE_A4
                    Return 9
                Case PAPER_SIZE_B4
                    Return 12
                Case PAPER_SIZE_B5
                    Return 13
            End Select
        End Get
    End Property

    '\ -------------------------------------------------------------------------  \''
    '/ １ページに印刷するか否か　　　　　　　　　　　　　　　　　　　　　　　　/''
    '\ -------------------------------------------------------------------------  \''
    Public ReadOnly Property IsOnePage() As Boolean
        Get
            If rdbBairitsu2.Checked Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    '\ -------------------------------------------------------------------------  \''
    '/ 印刷倍率　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　/''
    '\ -------------------------------------------------------------------------  \''
    Public ReadOnly Property PrintScale() As Double
        Get
            ' In fit-to-page mode, _Scale stays -1 until PrintSpread runs. Until then the scale is
            ' an estimate: the page height is used across the grid (landscape), and TotalWidth and
            ' TotalHeight must already be set and nonzero.
            If rdbBairitsu1.Checked = True Then
                Return numScale.Value
            Else
                If _Scale = -1 Then
                    Dim xScale As Double = (PaperHeight - LeftMargin * 2) / TotalWidth
                    Dim yScale As Double = (PaperWidth - TopMargin * 2) / TotalHeight
                    If xScale < yScale Then
                        Return Fix(xScale * 100)
                    Else
                        Return Fix(yScale * 100)
                    End If
                Else
                    Return _Scale
                End If
            End If
        End Get
    End Property

    '\ -------------------------------------------------------------------------  \''
    '/ 印刷対象スプレッド                                                         /''
    '\ -------------------------------------------------------------------------  \''
    Private WithEvents _FpSpread As FarPoint.Win.Spread.FpSpread = Nothing
    Public Property FpSpread() As FarPoint.Win.Spread.FpSpread
        Get
            Return _FpSpread
        End Get
        Set(ByVal Value As FarPoint.Win.Spread.FpSpread)
            _FpSpread = Value
        End Set
    End Property

    '\ -------------------------------------------------------------------------  \''
    '/ 印刷ヘッダー                                                       /''
    '\ -------------------------------------------------------------------------  \''
    Private _HeaderString As String = String.Empty
    Public Property HeaderString() As String
        Get
            Return _HeaderString
        End Get
        Set(ByVal Value As String)
            _HeaderString = Value
        End Set
    End Property

    '\ -------------------------------------------------------------------------  \''
    '/ 印刷フッター       　　　　　　　　　　                   /''
    '\ -------------------------------------------------------------------------  \''
    Private _FooterString As String = String.Empty
    Public Property FooterString() As String
        Get
            Return _FooterString
        End Get
        Set(ByVal Value As String)
            _FooterString = Value
        End Set
    End Property
#End Region
    Private _SetBreakCol As Integer() = Nothing
    Public WriteOnly Property SetBreakCol() As Integer()
        Set(ByVal Value As Integer())
            _SetBreakCol = Value
        End Set
    End Property
#Region "Spreadの印刷イベント"


    Public Event RequestHeaderFooterString(ByVal sender As Object, ByVal e As System.EventArgs)

    '\ -------------------------------------------------------------------------  \''
    '/ 印刷画面を表示する                                                 /''
    '\ -------------------------------------------------------------------------  \''
    Public Overloads Function ShowDialog() As Windows.Forms.DialogResult
        Dim objPrintDoc As PrintDocument = New PrintDocument
        Try
            ' Printing with no valid printer throws, so the dialog is never shown and Cancel is
            ' returned.
            If objPrintDoc.PrinterSettings Is Nothing OrElse Not objPrintDoc.PrinterSettings.IsValid Then
                ' プリンタが見つかりません。　例外が発生するため事前処理にてエラーを表示しキャンセル扱いとする
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.Info00038)
                Me.Close()
                Return Windows.Forms.DialogResult.Cancel
            End If
        Finally
            If objPrintDoc IsNot Nothing Then
                objPrintDoc.Dispose()
            End If
        End Try

        ' Printing and saving happen only after OK and only when a grid was supplied.
        Dim dlgResult As DialogResult = MyBase.ShowDialog()
        If dlgResult = DialogResult.OK Then
            If _FpSpread IsNot Nothing Then
                PrintSpread()
                Call ProcExecute()
            End If
        End If
        Return dlgResult
    End Function

    Public Overloads Function ShowDialog(ByVal Parent As Windows.Forms.Form) As Windows.Forms.DialogResult
        Dim objPrintDoc As PrintDocument = New PrintDocument
        Try
            If objPrintDoc.PrinterSettings Is Nothing OrElse Not objPrintDoc.PrinterSettings.IsValid Then
                ' プリンタが見つかりません。　例外が発生するため事前処理にてエラーを表示しキャンセル扱いとする
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.Info00038)
                Me.Close()
                Return Windows.Forms.DialogResult.Cancel
            End If
        Finally
            If objPrintDoc IsNot Nothing Then
                objPrintDoc.Dispose()
            End If
        End Try

        Dim dlgResult As DialogResult = MyBase.ShowDialog(Parent)
        If dlgResult = DialogResult.OK Then
            If _FpSpread IsNot Nothing Then
                PrintSpread()
                Call ProcExecute()
            End If
        End If
        Return dlgResult
    End Function


    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The flag is cleared in Finally, so it is reset even if ProcInit throws.
            _LoadFlg = True
            ' The title is copied at load, so Title has to be set before the dialog is shown.
            _PrintDialogTitle = _Title
            ProcInit()
        Finally
            _LoadFlg = False
        End Try
    End Sub
#End Region

    Private Sub numScale_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles numScale.Validating

        '値が大きい場合にコードで対応
        If CInt(numScale.Value) > 400 Then
            numScale.Value = 400

        ElseIf CInt(numScale.Value) < 1 Then
            numScale.Value = 1
        End If

    End Sub


    Private Sub numScale_SpinUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles numScale.SpinUp
        '値が大きい場合にコードで対応
        If CInt(numScale.Value) > 400 Then
            numScale.Value = 400
        End If
    End Sub

    Private Sub numScale_SpinDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles numScale.SpinDown
        If CInt(numScale.Value) < 1 Then
            numScale.Value = 1
        End If
    End Sub

    Private Sub numScale_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles numScale.PreviewKeyDown

        If e.KeyCode = Windows.Forms.Keys.Enter AndAlso Not e.Control AndAlso Not e.Shift Then

            If CInt(numScale.Value) > 400 Then
                numScale.Value = 400

            ElseIf CInt(numScale.Value) < 1 Then
                numScale.Value = 1

            End If
            ' This makes Enter reach the control as an input key after the value has been clamped.
            e.IsInputKey = True

        End If

    End Sub

    Protected Overrides Function OnOkButton() As Boolean
        ' With a grid, saving happens in ShowDialog after printing. Without one, it happens here.
        ' Either way the settings are saved once per OK.
        If _FpSpread Is Nothing Then
            If Not ProcExecute() Then Return False
        End If
        Return True
    End Function

    Private Sub rbtBairitsu1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbBairitsu1.CheckedChanged
        ' The two radio buttons toggle together, so handling one of them is enough to enable or
        ' disable the scale box.
        If rdbBairitsu1.Checked = True Then
            numScale.Enabled = True
        Else
            numScale.Enabled = False
        End If
    End Sub

    Private Sub FpSpread_PrintPreviewShowing(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.PrintPreviewShowingEventArgs) Handles _FpSpread.PrintPreviewShowing
        e.PreviewDialog.Height = Me.Height
        e.PreviewDialog.Width = Me.Width
        ' AutoZoom fits the previewed page to the preview window.
        e.PreviewControl.AutoZoom = True
    End Sub

    Private Sub ProcInit()
        ' -------------------------------------------------------------------------
        ' 用紙サイズリストの作成
        ' -------------------------------------------------------------------------
        cmbPaperSize.Items.Add(PAPER_SIZE_A3)
        cmbPaperSize.Items.Add(PAPER_SIZE_A4)
        cmbPaperSize.Items.Add(PAPER_SIZE_B4)
        cmbPaperSize.Items.Add(PAPER_SIZE_B5)
        ' A4 is the default until a saved size is applied.
        cmbPaperSize.SelectedIndex = 1

        Dim tcPrintDefault As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData(FormName)

        If Not String.IsNullOrEmpty(tcPrintDefault.S01) Then
            cmbPaperSize.Text = tcPrintDefault.S01
        End If

        ' Paper size is restored for any subject. Mode and scale are restored only when the saved
        ' subject code matches the current one. S04 must parse as an integer when it is present.
        If Not String.IsNullOrEmpty(tcPrintDefault.S04) AndAlso G_SubjectCd = Int32.Parse(tcPrintDefault.S04) Then
            If tcPrintDefault.S02 = "1" Then
                rdbBairitsu1.Checked = True
            Else
                rdbBairitsu2.Checked = True
            End If
            numScale.Value = Decimal.Parse(tcPrintDefault.S03)
        End If

        If _FpSpread IsNot Nothing Then
            Dim intWidth As Integer = 0
            Dim intHeight As Integer = 0

            ' Totals count only visible rows and columns, and each size is converted to Integer.
            For i As Int32 = 0 To _FpSpread.ActiveSheet.RowCount - 1
                If _FpSpread.ActiveSheet.Rows(i).Visible Then
                    intHeight += CInt(_FpSpread.ActiveSheet.Rows(i).Height)
                End If
            Next

            For i As Int32 = 0 To _FpSpread.ActiveSheet.ColumnCount - 1
                If _FpSpread.ActiveSheet.Columns(i).Visible Then
                    intWidth += CInt(_FpSpread.ActiveSheet.Columns(i).Width)
                End If

            Next

            Me.TotalWidth = intWidth
            Me.TotalHeight = intHeight
        End If
    End Sub


    Private Function ProcExecute() As Boolean
        Try
            G_DB.Connect()
            Try
                G_DB.BeginTransaction()

                Dim tcPrintDefault As TC_PRINT_DEFAULT = SetTC_PRINT_DEFAULT()

                G_TC.L_TC_PRINT_DEFAULT.SetData(tcPrintDefault)
                G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()
                G_DB.Commit()
                Return True
            Catch ex As Exception
                ' The transaction is rolled back and the error is rethrown. The connection is
                ' closed in Finally on both paths.
                G_DB.RollBack()
                Throw
            End Try
        Finally
            G_DB.DisConnect(True)
        End Try
    End Function

    Private Function SetTC_PRINT_DEFAULT() As TC_PRINT_DEFAULT
        Dim tcPrintDefault As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData(FormName)

        tcPrintDefault.TeacherId = G_TeacherId
        tcPrintDefault.Title = FormName
        tcPrintDefault.S01 = cmbPaperSize.Text

        Dim scaleType As Boolean = True
        ' This is equivalent to testing Checked directly. If neither button is checked, S02 keeps
        ' its loaded value.
        If scaleType = rdbBairitsu1.Checked Then
            tcPrintDefault.S02 = "1"
        ElseIf scaleType = rdbBairitsu2.Checked Then
            tcPrintDefault.S02 = "2"
        End If

        ' This runs after PrintSpread, so in fit-to-page mode the stored scale is the final one
        ' found by the fitting loop.
        tcPrintDefault.S03 = PrintScale.ToString()
        tcPrintDefault.S04 = G_SubjectCd.ToString()

        Return tcPrintDefault
    End Function
    '\ -------------------------------------------------------------------------  \''
    '/ データを印刷する                                                   /''
    '\ -------------------------------------------------------------------------  \''
    Private Sub PrintSpread()
        Dim lstBorderPos As List(Of BORDER_POS)

        Dim objPrintDoc As PrintDocument = New PrintDocument
        Dim objPrint As PrintInfo = New PrintInfo

        objPrint.PaperSize = New System.Drawing.Printing.PaperSize(PaperName, PaperWidth, PaperHeight)
        objPrint.PaperSize.RawKind = PaperKind
        objPrint.Printer = objPrintDoc.PrinterSettings.PrinterName

        ' Handlers can set HeaderString and FooterString now, before they are copied into
        ' PrintInfo.
        RaiseEvent RequestHeaderFooterString(Me, EventArgs.Empty)

        Dim intWidth As Integer = 0
        Dim intHeight As Integer = 0
        ' The totals are recomputed here because the grid may have changed since load.
        For i As Int32 = 0 To _FpSpread.ActiveSheet.RowCount - 1
            If _FpSpread.ActiveSheet.Rows(i).Visible Then
                intHeight += CInt(_FpSpread.ActiveSheet.Rows(i).Height)
            End If
        Next
        For i As Int32 = 0 To _FpSpread.ActiveSheet.ColumnCount - 1
            If _FpSpread.ActiveSheet.Columns(i).Visible Then
                intWidth += CInt(_FpSpread.ActiveSheet.Columns(i).Width)
            End If

        Next

        TotalWidth = intWidth
        TotalHeight = intHeight

        ' The starting scale is the smaller of the width and height ratios. In fit-to-page mode it
        ' is raised by 5 so the loop below can step it down to the largest scale that still fits
        ' on one page.
        _Scale = GetScale(objPrintDoc)

        If True = IsOnePage Then
            _Scale = _Scale + 5
        End If

        objPrint.ZoomFactor = CType(PrintScale / 100, Single)
        objPrint.Orientation = Orientation

        objPrint.ShowPrintDialog = True
        objPrint.Preview = True
        objPrint.Colors = New Color() {System.Drawing.Color.Black, System.Drawing.Color.Red, System.Drawing.Color.Green}

        objPrint.Header = _HeaderString
        objPrint.Footer = _FooterString

        ' The right and bottom margins use the printer's hard margins and the left margin uses
        ' PRINT_LEFT_MARGIN. GetScale subtracts these same values, so change both places together.
        objPrint.Margin.Top = TopMargin
        objPrint.Margin.Left = PRINT_LEFT_MARGIN
        objPrint.Margin.Right = objPrintDoc.DefaultPageSettings.HardMarginX
        objPrint.Margin.Bottom = objPrintDoc.DefaultPageSettings.HardMarginY

        ' ******************************************************************************
        ' プレビューの設定
        ' ******************************************************************************
        Dim PrintDialog As New Windows.Forms.PrintPreviewDialog
        PrintDialog.Text = _PrintDialogTitle
        PrintDialog.StartPosition = FormStartPosition.CenterScreen
        PrintDialog.MinimizeBox = False
        PrintDialog.MaximizeBox = False
        PrintDialog.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        PrintDialog.WindowState = FormWindowState.Maximized
        PrintDialog.ShowIcon = False

        ' ******************************************************************************
        ' 印刷プレビューツールバーの標準アイコン項目の設定 （0:印刷）（1:拡大／縮小） '
        '                                            （2:番号付き） （3:両面印刷） '
        '                                            （4:1ページ表示） （5：2ページ表示）　'
        '                                            （6:複数ページ表示） （7:次へ戻る）'
        ' ******************************************************************************
        Dim ToolBar1 As ToolStrip = DirectCast(PrintDialog.Controls(1), ToolStrip)
        ToolBar1.Items(3).Visible = False
        ToolBar1.Items(4).Visible = False
        ToolBar1.Items(5).Visible = False
        ToolBar1.Items(6).Visible = False
        ToolBar1.Items(7).Visible = False

        _FpSpread.SetPrintPreview(PrintDialog)

        _FpSpread.ActiveSheet.PrintInfo = objPrint

        '--内容の確認
        Dim vntColBreakPoint() As Integer = _FpSpread.GetColumnPageBreaks(0)
        Dim vntRowBreakPoint() As Integer = _FpSpread.GetRowPageBreaks(0)

        Dim lstBeforAfterCols As List(Of Integer) = Nothing
        ' At 100% the automatic column breaks are removed. They are replaced either by breaks that
        ' keep row-0 spans whole or by the caller's SetBreakCol. Every break set here is recorded
        ' so it can be cleared after printing.
        If Not IsOnePage Then
            If PrintScale = 100 Then
                If vntColBreakPoint.Length > 0 Then
                    For Each intPos As Integer In vntColBreakPoint
                        _FpSpread.ActiveSheet.SetColumnPageBreak(intPos, False)
                    Next
                    '' debug用追加
                    If _SetBreakCol Is Nothing Then
                        ' The first automatic break column is used as the column limit per page.
                        ' PrintInfo is then reassigned so Spread recomputes the breaks, and the
                        ' recomputed list replaces the one PageBreakSet returned.
                        lstBeforAfterCols = PageBreakSet(vntColBreakPoint(0))
                        _FpSpread.ActiveSheet.PrintInfo = objPrint
                        vntColBreakPoint = _FpSpread.GetColumnPageBreaks(0)
                        lstBeforAfterCols = New List(Of Integer)
                        For Each intPos As Integer In vntColBreakPoint
                            lstBeforAfterCols.Add(intPos)
                        Next
                    Else
                        lstBeforAfterCols = New List(Of Integer)
                        For Each intPos As Integer In _SetBreakCol
                            _FpSpread.ActiveSheet.SetColumnPageBreak(intPos, True)
                            lstBeforAfterCols.Add(intPos)
                        Next
                    End If
                Else
                    lstBeforAfterCols = New List(Of Integer)
                End If
            Else

                lstBeforAfterCols = New List(Of Integer)
                For Each intPos As Integer In vntColBreakPoint
                    lstBeforAfterCols.Add(intPos)
                Next
            End If
        Else
            ' This only works because PrintScale returns _Scale when fit-to-page is chosen. Each
            ' pass lowers the scale by 1% and reassigns PrintInfo so Spread repaginates before the
            ' page count is read again.
            While _FpSpread.GetPrintPageCount(0) > 1
                _Scale = _Scale - 1
                objPrint.ZoomFactor = CType(PrintScale / 100, Single)
                _FpSpread.ActiveSheet.PrintInfo = objPrint
            End While
        End If

        lstBorderPos = New List(Of BORDER_POS)

        ' 複数ページの場合
        If Not IsOnePage Then
            '印刷倍率１００％でも、的確なページ分割を行っていません。

            ' 罫線を一旦消去として覚えておく
            EraseRightLine(lstBeforAfterCols, lstBorderPos)
        End If


        ' 右側の罫線を消去
        EraseRightLine(lstBorderPos)

        ' 下側の罫線を消去
        EraseBottomLine(vntRowBreakPoint, lstBorderPos)

        ' 下側の罫線を一旦消去
        EraseBottomLine(lstBorderPos)

        ' The page-edge lines were removed above and are put back after printing, so the on-screen
        ' grid ends up as it started.
        _FpSpread.PrintSheet(_FpSpread.ActiveSheet)

        ' 複数ページ・印刷倍率100%の場合
        If Not IsOnePage AndAlso PrintScale = 100 Then
            ' The column breaks added for printing are removed so the grid's own layout is left
            ' unchanged.
            If lstBeforAfterCols IsNot Nothing Then
                For Each intPos As Integer In lstBeforAfterCols
                    _FpSpread.ActiveSheet.SetColumnPageBreak(intPos, False)
                Next
            End If
        End If

        ' 罫線を復元
        RewriteLine(lstBorderPos)

    End Sub


    ''' <summary>
    ''' Columns are walked from the first unfrozen column. j counts the frozen columns plus the
    ''' columns placed on the current page. A break goes before a row-0 span that would bring the
    ''' count to intMaxCols or more. For example, with 2 frozen columns, a limit of 6 and no spans,
    ''' the first break falls before column 5.
    ''' </summary>
    Private Function PageBreakSet(ByVal intMaxCols As Integer) As List(Of Integer)
        Dim lstBeforAfterCols As List(Of Integer) = New List(Of Integer)

        Dim i As Integer
        Dim j As Integer = Me._FpSpread.ActiveSheet.FrozenColumnCount

        For i = Me._FpSpread.ActiveSheet.FrozenColumnCount To Me._FpSpread.ActiveSheet.ColumnCount - 1
            If (j + Me._FpSpread.ActiveSheet.Cells(0, i).ColumnSpan >= intMaxCols) Then
                Me._FpSpread.ActiveSheet.SetColumnPageBreak(i, True)
                lstBeforAfterCols.Add(i)
                j = Me._FpSpread.ActiveSheet.FrozenColumnCount + Me._FpSpread.ActiveSheet.Cells(0, i).ColumnSpan
            Else
                j += Me._FpSpread.ActiveSheet.Cells(0, i).ColumnSpan
            End If

            ' Moving i past the rest of the row-0 span keeps a spanned cell from being split
            ' across pages.
            i += Me._FpSpread.ActiveSheet.Cells(0, i).ColumnSpan - 1
        Next

        Return lstBeforAfterCols
    End Function

    ''' <summary>
    ''' Paper sizes are in hundredths of an inch and grid sizes in 96-DPI pixels. For example,
    ''' landscape A4 with no hard margin and a 1200 px wide grid gives (1169 - 56) * 96 / (1200 *
    ''' 100) = 0.8904, which rounds down to 89.
    ''' </summary>
    Public Function GetScale(ByVal printDoc As PrintDocument) As Integer

        Dim dblScaleHorizontal As Double
        Dim dblScaleVertical As Double

        ' 横向き
        If Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape Then
            dblScaleHorizontal = ((PaperHeight - PRINT_LEFT_MARGIN - printDoc.DefaultPageSettings.HardMarginX) * 96 / (TotalWidth * 100))
            dblScaleVertical = ((PaperWidth - TopMargin - printDoc.DefaultPageSettings.HardMarginY) * 96 / (TotalHeight * 100))
        Else
            dblScaleHorizontal = ((PaperWidth - PRINT_LEFT_MARGIN - printDoc.DefaultPageSettings.HardMarginX) * 96 / (TotalWidth * 100))
            dblScaleVertical = ((PaperHeight - TopMargin - printDoc.DefaultPageSettings.HardMarginY) * 96 / (TotalHeight * 100))
        End If
        If dblScaleHorizontal < dblScaleVertical Then
            Return clsUtil.ToRoundDown(dblScaleHorizontal * 100, 0)
        Else
            Return clsUtil.ToRoundDown(dblScaleVertical * 100, 0)
        End If

    End Function

    Private Structure BORDER_POS
        Public intRow As Integer
        Public intCol As Integer
        Public intPos As Integer
    End Structure

    ' エラーが出る退避
    Private Sub EraseRightLine(ByVal lstBreakPos As List(Of Integer), ByVal lstBorderPos As List(Of BORDER_POS))
        For Each intColBreak As Integer In lstBreakPos

            For j As Integer = 0 To _FpSpread.ActiveSheet.RowCount - 1
                ' A spanned cell's border belongs to its anchor cell, so the line is erased there.
                ' When the scale is not 100%, rows whose span does not end just before the break
                ' are left as they are.
                Dim cr As CellRange = _FpSpread.ActiveSheet.GetSpanCell(j, intColBreak - 1)
                Dim intTargetCol As Integer = (intColBreak - 1)
                If Not cr Is Nothing Then
                    ' 倍率が１００％と異なっていれば、（複数ページ印刷で複雑なマージがあるため結合情報が必ず残されず、ズレが起こるため）
                    If PrintScale <> 100 AndAlso Not cr.Column + cr.ColumnCount - 1 = intColBreak - 1 Then Continue For
                    If Not cr.Column = intColBreak - 1 Then intTargetCol = cr.Column
                End If
                EraseLine(j, intTargetCol, lstBorderPos, 0) 'RIGHT
            Next
        Next
    End Sub

    ''' <summary>
    ''' The last visible column is found so that hidden trailing columns do not decide where the
    ''' right edge is. If no column is visible, the last column is used.
    ''' </summary>
    Private Sub EraseRightLine(ByVal lstBorderPos As List(Of BORDER_POS))
        ' 幅が０以外の一番最後の列を取得する
        Dim intColEnd As Integer = _FpSpread.ActiveSheet.ColumnCount - 1
        For col As Integer = _FpSpread.ActiveSheet.ColumnCount - 1 To 0 Step -1
            If _FpSpread.ActiveSheet.Columns(col).Visible = True Then
                intColEnd = col
                Exit For
            End If
        Next

        For j As Integer = 0 To _FpSpread.ActiveSheet.RowCount - 1
            Dim cr As CellRange = _FpSpread.ActiveSheet.GetSpanCell(j, intColEnd)
            Dim intTargetCol As Integer = intColEnd
            If Not cr Is Nothing Then
                If Not cr.Column = intColEnd Then intTargetCol = cr.Column
            End If

            EraseLine(j, intTargetCol, lstBorderPos, 0) 'RIGHT
        Next

    End Sub

    ' 罫線を削除し、座標を保存する
    Private Sub EraseLine(ByVal intRow As Integer, ByVal intCol As Integer, ByVal lstBorderPos As List(Of BORDER_POS), ByVal intPos As Integer)
        ' Only a LineBorder that has the requested side (0 = right, 1 = bottom) switched on is
        ' changed and recorded. So RewriteLine always finds a LineBorder at each recorded cell. A
        ' cell reached twice already has that side off and is recorded only once.
        Dim objBorder As LineBorder
        Dim sttBorder As BORDER_POS

        ' 罫線がnothingの場合は、抜ける
        If _FpSpread.ActiveSheet.Cells(intRow, intCol).Border Is Nothing _
                Then
        Else
            If Not TypeOf _FpSpread.ActiveSheet.Cells(intRow, intCol).Border Is LineBorder Then Exit Sub
            objBorder = CType(_FpSpread.ActiveSheet.Cells(intRow, intCol).Border, LineBorder)

            If intPos = 0 Then
                If Not objBorder.Right Then Exit Sub

                _FpSpread.ActiveSheet.Cells(intRow, intCol).Border = New LineBorder(objBorder.Color, objBorder.Thickness, objBorder.Left, objBorder.Top, False, objBorder.Bottom)
            Else
                If Not objBorder.Bottom Then Exit Sub

                _FpSpread.ActiveSheet.Cells(intRow, intCol).Border = New LineBorder(objBorder.Color, objBorder.Thickness, objBorder.Left, objBorder.Top, objBorder.Right, False)
            End If


            ' 罫線の座標を保存する
            sttBorder.intRow = intRow
            sttBorder.intCol = intCol
            sttBorder.intPos = intPos
            lstBorderPos.Add(sttBorder)
        End If


    End Sub

    ''' <summary>
    ''' Row breaks are the ones read just after PrintInfo was first assigned. For a span, the bottom
    ''' line is erased on its anchor row.
    ''' </summary>
    Private Sub EraseBottomLine(ByVal lstBreakPos As Integer(), ByVal lstBorderPos As List(Of BORDER_POS))
        Dim intTargetRow As Integer

        For Each intRowBreak As Integer In lstBreakPos
            For i As Integer = 0 To _FpSpread.ActiveSheet.ColumnCount - 1
                Dim cr As CellRange = _FpSpread.ActiveSheet.GetSpanCell(intRowBreak - 1, i)
                intTargetRow = (intRowBreak - 1)
                If Not cr Is Nothing Then
                    If Not cr.Row = intRowBreak - 1 Then intTargetRow = cr.Row
                End If
                EraseLine(intTargetRow, i, lstBorderPos, 1) 'BOTTOM
            Next
        Next

    End Sub

    Private Sub EraseBottomLine(ByVal lstBorderPos As List(Of BORDER_POS))
        Dim intTargetRow As Integer = _FpSpread.ActiveSheet.RowCount - 1
        For i As Integer = 0 To _FpSpread.ActiveSheet.ColumnCount - 1
            Dim cr As CellRange = _FpSpread.ActiveSheet.GetSpanCell(_FpSpread.ActiveSheet.RowCount - 1, i)
            intTargetRow = (_FpSpread.ActiveSheet.RowCount - 1)
            If Not cr Is Nothing Then
                If Not cr.Row = _FpSpread.ActiveSheet.RowCount - 1 Then intTargetRow = cr.Row
            End If
            EraseLine(intTargetRow, i, lstBorderPos, 1) 'BOTTOM
        Next
    End Sub

    ' リストに保存した罫線情報を復元する
    Private Sub RewriteLine(ByVal lstBorderPos As List(Of BORDER_POS))
        Dim sttBorderPos As BORDER_POS
        Dim objBorder As LineBorder

        ' Entries are restored in the order they were erased. Each one switches its side back on
        ' and keeps the rest of the cell's current border.
        For Each sttBorderPos In lstBorderPos
            objBorder = CType(_FpSpread.ActiveSheet.Cells(sttBorderPos.intRow, sttBorderPos.intCol).Border, LineBorder)

            If sttBorderPos.intPos = 0 Then
                _FpSpread.ActiveSheet.Cells(sttBorderPos.intRow, sttBorderPos.intCol).Border = New LineBorder(objBorder.Color, objBorder.Thickness, objBorder.Left, objBorder.Top, True, objBorder.Bottom)
            Else
                _FpSpread.ActiveSheet.Cells(sttBorderPos.intRow, sttBorderPos.intCol).Border = New LineBorder(objBorder.Color, objBorder.Thickness, objBorder.Left, objBorder.Top, objBorder.Right, True)
            End If

        Next
    End Sub


End Class
