Option Explicit On
Imports System.Runtime.InteropServices
''' <summary>
''' MS Office Excel 2007 with Compatibility Pack for the 2007 Office File Format 
''' Reference : http://www.microsoft.com/en-us/download/details.aspx?id=3
''' Microsoft.Office.Interop.Excel Ver.14
''' </summary>
Public Class ExcelUtility

  ''' <summary>
  ''' One Excel instance per object. Close releases all four references, so they must be set by Open
  ''' or Show first.
  ''' </summary>
  Protected _xlApp As Microsoft.Office.Interop.Excel.Application = Nothing
  Protected _xlBooks As Microsoft.Office.Interop.Excel.Workbooks = Nothing
  Protected _xlBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
  Protected _xlSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
  ''' <summary>
  ''' ブックを開く
  ''' </summary>
  ''' <param name="strBook"></param>
  ''' <remarks></remarks>
  Public Sub Open(ByVal strBook As String)
    _xlApp = New Microsoft.Office.Interop.Excel.Application
    _xlApp.Visible = False
    ' Alerts are off so SaveAs can overwrite an existing file without a prompt. Events are off so
    ' workbook event code does not run while hidden.
    _xlApp.DisplayAlerts = False
    _xlApp.EnableEvents = False
    ' Workbooks is kept in its own field so Close can release it separately.
    _xlBooks = _xlApp.Workbooks
    _xlBook = _xlBooks.Open(strBook)
    _xlSheet = DirectCast(CObj(_xlBook.Worksheets(1)), Microsoft.Office.Interop.Excel.Worksheet)
  End Sub
  ''' <summary>
  ''' シートの選択
  ''' </summary>
  ''' <param name="intIndex"></param>
  ''' <remarks></remarks>
  Public Sub SelectSheet(ByVal intIndex As Integer)
    If _xlSheet IsNot Nothing Then
      ' The previous sheet wrapper is released before the field is replaced, since nothing else
      ' holds it.
      If Marshal.IsComObject(_xlSheet) Then Marshal.ReleaseComObject(_xlSheet)
    End If

    _xlSheet = DirectCast(CObj(_xlBook.Worksheets(intIndex)), Microsoft.Office.Interop.Excel.Worksheet)
  End Sub
  ''' <summary>
  ''' シートの選択
  ''' </summary>
  ''' <param name="strName"></param>
  ''' <remarks></remarks>
  Public Sub SelectSheet(ByVal strName As String)
    If _xlSheet IsNot Nothing Then
      If Marshal.IsComObject(_xlSheet) Then Marshal.ReleaseComObject(_xlSheet)
    End If

    _xlSheet = DirectCast(CObj(_xlBook.Worksheets(strName)), Microsoft.Office.Interop.Excel.Worksheet)
  End Sub

  ''' <summary>
  ''' シートのコピー
  ''' </summary>
  ''' <param name="strName"></param>
  ''' <remarks></remarks>
  Public Sub CopySheet(ByVal strName As String)
    _xlBook.Worksheets(_xlSheet.Name).Copy(After:=_xlSheet)
    ' The copy is inserted after the current sheet. The sheet at the next index is then selected
    ' and given strName.
    Dim intIndex As Integer = _xlSheet.Index + 1
    SelectSheet(intIndex)
    _xlSheet.Name = strName
  End Sub

  ''' <summary>
  ''' シート名の設定
  ''' </summary>
  ''' <param name="strName"></param>
  ''' <remarks></remarks>
  Public Sub SetSheetName(ByVal strName As String)
    _xlSheet.Name = strName
  End Sub

  ''' <summary>
  ''' セルにデータを設定する
  ''' </summary>
  ''' <param name="strCell"></param>
  ''' <param name="v"></param>
  ''' <remarks></remarks>
  Public Sub SetValue(ByVal strCell As String, ByVal v As Object)
    Dim xlCell As Microsoft.Office.Interop.Excel.Range = DirectCast(_xlSheet, Microsoft.Office.Interop.Excel._Worksheet)(strCell)
    xlCell.Value = v
    If Marshal.IsComObject(xlCell) Then Marshal.ReleaseComObject(xlCell)
  End Sub

  ''' <summary>
  ''' 範囲に収まるまでフォントサイズを縮小する
  ''' </summary>
  ''' <param name="strRange"></param>
  ''' <param name="strCell"></param>
  ''' <param name="sngMinSize"></param>
  ''' <remarks></remarks>
  Public Sub AutoFontResize(ByVal strRange As String, ByVal strCell As String, ByVal sngMinSize As Single)
    ' Shrinks the font of strCell by 0.5 pt at a time until the wrapped text fits within 80% of
    ' strRange's height, or another step would go below sngMinSize. E.g. a 40 pt high range needs a measured
    ' height of 32 pt or less. The cell value must not be Nothing.
    Dim fnt As System.Drawing.Font
    Dim sngSize As Single
    Dim xlRange As Microsoft.Office.Interop.Excel.Range = DirectCast(_xlSheet, Microsoft.Office.Interop.Excel._Worksheet)(strRange)
    Dim xlCell As Microsoft.Office.Interop.Excel.Range = DirectCast(_xlSheet, Microsoft.Office.Interop.Excel._Worksheet)(strCell)
    sngSize = CSng(xlCell.Font.Size)
    fnt = New System.Drawing.Font(xlCell.Font.Name.ToString, sngSize)
    ' The 1x1 bitmap exists only to supply a Graphics object for measuring.
    Using bmp As New System.Drawing.Bitmap(1, 1)
      Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
        ' Points match the units of Range.Width and Height.
        g.PageUnit = System.Drawing.GraphicsUnit.Point
        Do While True
          ' Width is fixed to the range and height allows four times the range, so wrapping
          ' decides the measured height.
          Dim sz As System.Drawing.SizeF = g.MeasureString(xlCell.Value.ToString, fnt, New System.Drawing.SizeF(CSng(xlRange.Width), CSng(xlRange.Height * 4)))
          If sz.Height <= xlRange.Height * 0.8 OrElse fnt.Size - 0.5 < sngMinSize Then
            Exit Do
          End If
          Dim fntNext As New System.Drawing.Font(fnt.Name, CSng(fnt.Size - 0.5))
          fnt.Dispose()
          fnt = fntNext
        Loop
        ' Only strCell's font changes. strRange is just the area measured against.
        xlCell.Font.Size = fnt.Size
        fnt.Dispose()
      End Using
    End Using
    If Marshal.IsComObject(xlRange) Then Marshal.ReleaseComObject(xlRange)
    If Marshal.IsComObject(xlCell) Then Marshal.ReleaseComObject(xlCell)
  End Sub

  ''' <summary>
  ''' セルの書式設定
  ''' </summary>
  ''' <param name="strCell"></param>
  ''' <param name="f"></param>
  ''' <remarks></remarks>
  Public Sub SetFont(ByVal strCell As String, ByVal f As System.Drawing.Font)
    Dim xlCell As Microsoft.Office.Interop.Excel.Range = DirectCast(_xlSheet, Microsoft.Office.Interop.Excel._Worksheet)(strCell)
    ' Only name and size are copied; style is ignored.
    xlCell.Font.Name = f.Name
    xlCell.Font.Size = f.Size
    If Marshal.IsComObject(xlCell) Then Marshal.ReleaseComObject(xlCell)
  End Sub

  ''' <summary>
  ''' 文字色の設定
  ''' </summary>
  ''' <param name="pos"></param>
  ''' <param name="c"></param>
  ''' <remarks></remarks>
  Public Sub SetCharacterColor(ByVal pos As List(Of Integer()), ByVal c As System.Drawing.Color)
    ' Each entry is {row, column, start character, length}.
    For i As Integer = 0 To pos.Count - 1
      Dim str As String = ComShare.clsUtil.ExlR1C1ToA1(pos(i)(0), pos(i)(1))
      SetCharacterColor(str, pos(i)(2), pos(i)(3), c)
    Next
  End Sub

  ''' <summary>
  ''' 文字色の設定
  ''' </summary>
  ''' <param name="strCell"></param>
  ''' <param name="intStart"></param>
  ''' <param name="intLength"></param>
  ''' <param name="c"></param>
  ''' <remarks></remarks>
  Public Sub SetCharacterColor(ByVal strCell As String, ByVal intStart As Integer, ByVal intLength As Integer, ByVal c As System.Drawing.Color)
    Dim xlCell As Microsoft.Office.Interop.Excel.Range = DirectCast(_xlSheet, Microsoft.Office.Interop.Excel._Worksheet)(strCell)
    ' Characters uses a 1-based start position.
    xlCell.Characters(intStart, intLength).Font.Color = RGB(c.R, c.G, c.B)
    If Marshal.IsComObject(xlCell) Then Marshal.ReleaseComObject(xlCell)
  End Sub

  ''' <summary>
  ''' ブックを保存する
  ''' </summary>
  ''' <param name="strBook"></param>
  ''' <remarks></remarks>
  Public Sub SaveEx(ByVal strBook As String)
    ' xlExcel8 is the 97-2003 .xls format.
    DirectCast(_xlBook, Microsoft.Office.Interop.Excel._Workbook).SaveAs(strBook, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8)
    ' Every save and export closes the workbook, so no further edits are possible without
    ' reopening.
    DirectCast(_xlBook, Microsoft.Office.Interop.Excel._Workbook).Close()
  End Sub

  Public Sub Save(ByVal strBook As String)
    DirectCast(_xlBook, Microsoft.Office.Interop.Excel._Workbook).SaveAs(strBook, Microsoft.Office.Interop.Excel.XlFileFormat.xlOpenXMLWorkbook)
    DirectCast(_xlBook, Microsoft.Office.Interop.Excel._Workbook).Close()
  End Sub

  Public Sub SaveMacro(ByVal strBook As String)
    DirectCast(_xlBook, Microsoft.Office.Interop.Excel._Workbook).SaveAs(strBook, Microsoft.Office.Interop.Excel.XlFileFormat.xlOpenXMLWorkbookMacroEnabled)
    DirectCast(_xlBook, Microsoft.Office.Interop.Excel._Workbook).Close()
  End Sub

  ''' <summary>
  ''' ブックをPDFに変換する
  ''' </summary>
  ''' <param name="strPDF"></param>
  ''' <remarks></remarks>
  Public Sub ExportPdf(ByVal strPDF As String)
    ' Print areas are respected and document properties are included.
    DirectCast(_xlBook, Microsoft.Office.Interop.Excel._Workbook).ExportAsFixedFormat(Microsoft.Office.Interop.Excel.XlFixedFormatType.xlTypePDF, strPDF, Microsoft.Office.Interop.Excel.XlFixedFormatQuality.xlQualityStandard, True, False)
    DirectCast(_xlBook, Microsoft.Office.Interop.Excel._Workbook).Close()
  End Sub


  ''' <summary>
  ''' excelオブジェクトの破棄
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub Close()
    ' Quit comes before release. References are released from sheet up to application.
    _xlApp.Quit()
    If Marshal.IsComObject(_xlSheet) Then Marshal.ReleaseComObject(_xlSheet)
    If Marshal.IsComObject(_xlBook) Then Marshal.ReleaseComObject(_xlBook)
    If Marshal.IsComObject(_xlBooks) Then Marshal.ReleaseComObject(_xlBooks)
    If Marshal.IsComObject(_xlApp) Then Marshal.ReleaseComObject(_xlApp)
  End Sub
  ''' <summary>
  ''' ブックを表示する
  ''' </summary>
  ''' <param name="strBook"></param>
  ''' <remarks></remarks>
  Public Sub Show(ByVal strBook As String)

    ' Unlike Open, events stay on and the window is left visible to the user.
    _xlApp = New Microsoft.Office.Interop.Excel.Application
    _xlApp.Visible = True
    _xlApp.DisplayAlerts = False
    _xlBooks = _xlApp.Workbooks
    _xlBook = _xlApp.Workbooks.Open(strBook)
    _xlSheet = DirectCast(CObj(_xlBook.Worksheets(1)), Microsoft.Office.Interop.Excel.Worksheet)
  End Sub


  ''' <summary>
  ''' 背景色を設定
  ''' </summary>
  ''' <param name="strCell"></param>
  ''' <param name="c"></param>
  ''' <remarks></remarks>
  Public Sub SetBackColor(ByVal strCell As String, ByVal c As System.Drawing.Color)
    Dim xlCell As Microsoft.Office.Interop.Excel.Range = DirectCast(_xlSheet, Microsoft.Office.Interop.Excel._Worksheet)(strCell)
    ' RGB packs the colour in the BGR order Excel expects; alpha is dropped.
    xlCell.Interior.Color = RGB(c.R, c.G, c.B)
    If Marshal.IsComObject(xlCell) Then Marshal.ReleaseComObject(xlCell)
  End Sub

  ''' <summary>
  ''' パスワード保護
  ''' </summary>
  ''' <param name="strPassword"></param>
  ''' <remarks></remarks>
  Public Sub Locked(ByVal strPassword As String)
    Dim intCount As Integer = _xlBook.Worksheets.Count
    ' Every sheet gets the same password.
    For i As Integer = 1 To intCount
      Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet = DirectCast(CObj(_xlBook.Worksheets(i)), Microsoft.Office.Interop.Excel.Worksheet)
      DirectCast(xlSheet, Microsoft.Office.Interop.Excel._Worksheet).Protect(strPassword)
      If Marshal.IsComObject(xlSheet) Then Marshal.ReleaseComObject(xlSheet)
    Next
  End Sub
  ''' <summary>
  ''' ブックの保護
  ''' </summary>
  ''' <param name="strPassword"></param>
  ''' <param name="blnStructure"></param>
  ''' <param name="blnWindow"></param>
  ''' <remarks>ブックの保護を解除すると、ユーザーは、ワークシートの追加、削除、非表示、再表示、移動などが行えるようになります。</remarks>
  Public Sub Protect(ByVal strPassword As String, ByVal blnStructure As Boolean, ByVal blnWindow As Boolean)
    DirectCast(_xlBook, Microsoft.Office.Interop.Excel._Workbook).Protect(strPassword, blnStructure, blnWindow)
  End Sub

  ''' <summary>
  ''' 行の高さを文字列に合わせて調整
  ''' </summary>
  ''' <param name="intRow1"></param>
  ''' <param name="intRow2"></param>
  ''' <param name="sngMinHeight"></param>
  ''' <remarks></remarks>
  Public Sub AutoFit(ByVal intRow1 As Integer, ByVal intRow2 As Integer, ByVal sngMinHeight As Single)
    ' The row range is inclusive. After AutoFit, rows shorter than sngMinHeight are raised to it,
    ' so empty rows do not collapse.
    For i As Integer = intRow1 To intRow2
      _xlSheet.Rows(i).AutoFit()
      If _xlSheet.Rows(i).Height < sngMinHeight Then
        _xlSheet.Rows(i).RowHeight = sngMinHeight
      End If
    Next
  End Sub

  ''' <summary>
  ''' 行の高さを設定
  ''' </summary>
  ''' <param name="intFrom"></param>
  ''' <param name="intTo"></param>
  ''' <param name="h"></param>
  ''' <remarks>1/10mm単位</remarks>
  Public Sub SetRowHeight(ByVal intFrom As Integer, ByVal intTo As Integer, ByVal h As Single)
    For i As Integer = intFrom To intTo
      ' h/10 goes to the overload below, which reads it as centimetres. E.g. h = 50 gives 5 cm,
      ' about 141.7 pt.
      SetRowHeight(i, h / 10.0!)
    Next
  End Sub
  ''' <summary>
  ''' h is in centimetres.
  ''' </summary>
  Public Sub SetRowHeight(ByVal intRow As Integer, ByVal h As Single)

    _xlSheet.Rows(intRow).RowHeight = _xlApp.CentimetersToPoints(CDbl(h))

  End Sub

  ''' <summary>
  ''' 列の幅を設定
  ''' </summary>
  ''' <param name="intFrom"></param>
  ''' <param name="intTo"></param>
  ''' <param name="w"></param>
  ''' <remarks>1/10mm単位</remarks>
  Public Sub SetColumnWidth(ByVal intFrom As Integer, ByVal intTo As Integer, ByVal w As Single)
    For i As Integer = intFrom To intTo
      ' w is passed unchanged; the single-column overload divides by 10 and treats the result as
      ' centimetres.
      SetColumnWidth(i, w)
    Next
  End Sub


  ''' <summary>
  ''' Rewrites column 1's width 500 times (0.01 to 5.00 cm) and writes each width to a text file.
  ''' Column 1 is left at its last setting.
  ''' </summary>
  Public Sub ColumnWidthDebug()
    Dim intFileNum As Integer = FreeFile()

    Dim dblScale As Double = _xlSheet.Columns(1).ColumnWidth / _xlSheet.Columns(1).Width
    FileOpen(intFileNum, "F:\COL.txt", OpenMode.Output, OpenAccess.Write)
    For i As Integer = 1 To 500
      _xlSheet.Columns(1).ColumnWidth = _xlApp.CentimetersToPoints(CDbl(i / 100.0#)) * dblScale
      PrintLine(intFileNum, (i / 100.0#).ToString("0.00"), _xlSheet.Columns(1).columnWidth)
    Next
    FileClose(intFileNum)

  End Sub

  Public Sub SetColumnWidth(ByVal intCol As Integer, ByVal w As Single)

    Dim dblScale1 As Double = _xlSheet.Columns(intCol).ColumnWidth
    Dim dblScale2 As Double = _xlSheet.Columns(intCol).Width
    Dim dblScale3 As Double = _xlApp.CentimetersToPoints(CDbl(w / 10.0!))

    ' ColumnWidth is in character units and Width in points, so their ratio converts a point width
    ' into character units. E.g. w = 25 gives 2.5 cm, about 70.9 pt. With a ratio of 8.43/48 that
    ' is about 12.4 characters.
    _xlSheet.Columns(intCol).ColumnWidth = _xlApp.CentimetersToPoints(CDbl(w / 10.0!)) * (_xlSheet.Columns(intCol).ColumnWidth / _xlSheet.Columns(intCol).Width)
  End Sub

  ''' <summary>
  ''' セルの幅、高さの取得
  ''' </summary>
  ''' <param name="strCell"></param>
  ''' <returns></returns>
  ''' <remarks>ポイント単位</remarks>
  Public Function GetCellSize(ByVal strCell As String) As RectangleF
    ' Left and Top are in points from the sheet's top-left corner.
    Dim xlCell As Microsoft.Office.Interop.Excel.Range = DirectCast(_xlSheet, Microsoft.Office.Interop.Excel._Worksheet)(strCell)
    Dim rc As New RectangleF(CSng(xlCell.Left), CSng(xlCell.Top), CSng(xlCell.Width), CSng(xlCell.Height))
    If Marshal.IsComObject(xlCell) Then Marshal.ReleaseComObject(xlCell)
    Return rc
  End Function

  ''' <summary>
  ''' mmをポイントに変換する
  ''' </summary>
  ''' <param name="mm"></param>
  ''' <returns></returns>
  ''' <remarks>1mm=約2.83pt 判子は約4mm基準</remarks>
  Public Function MMtoPoint(ByVal mm As Single) As Single
    ' mm/10 is centimetres. E.g. 10 mm gives about 28.35 pt.
    Return CSng(_xlApp.CentimetersToPoints(CDbl(mm / 10.0!)))
  End Function

  ''' <summary>
  ''' テキストボックスを追加する（セル基準）
  ''' </summary>
  ''' <param name="strCell"></param>
  ''' <param name="w"></param>
  ''' <param name="h"></param>
  ''' <param name="strText"></param>
  ''' <param name="UserData"></param>
  ''' <remarks>テキストボックスは固定細線とする</remarks>
  Public Sub AddHTextBox(ByVal strCell As String, ByVal w As Single, ByVal h As Single, ByVal strText As String, ByVal UserData As Object)
    Dim xlCell As Microsoft.Office.Interop.Excel.Range = DirectCast(_xlSheet, Microsoft.Office.Interop.Excel._Worksheet)(strCell)
    ' The cell's Left and Top are in points and are passed straight through as x and y.
    AddHTextBox(CType(xlCell.Left, Single), CType(xlCell.Top, Single), w, h, strText, UserData)
    If Marshal.IsComObject(xlCell) Then Marshal.ReleaseComObject(xlCell)
  End Sub
  
  ''' <summary>
  ''' テキストボックスを追加する
  ''' </summary>
  ''' <param name="x">x座標（mm)</param>
  ''' <param name="y">y座標（mm)</param>
  ''' <param name="w">幅（mm)</param>
  ''' <param name="h">高さ（mm)</param>
  ''' <param name="strText">ラベル文字</param>
  ''' <param name="UserData">継承先使用データ</param>
  ''' <remarks>テキストボックスは固定細線とする</remarks>
  Public Sub AddHTextBox(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal strText As String, ByVal UserData As Object)
    ' x and y reach AddTextbox unconverted, as points. Only w and h are converted from
    ' millimetres.
    Dim xlShp As Microsoft.Office.Interop.Excel.Shape = _xlSheet.Shapes.AddTextbox(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, x, y, CSng(_xlApp.CentimetersToPoints(CDbl(w / 10.0!))), CSng(_xlApp.CentimetersToPoints(CDbl(h / 10.0!))))
    xlShp.TextFrame.Characters().Text = strText  '文字列の設定
    ' Subclasses style the shape here, after the text is set and before the shape is released.
    SetShapeStyle(xlShp, UserData)
    If Marshal.IsComObject(xlShp) Then Marshal.ReleaseComObject(xlShp)
  End Sub

  ''' <summary>
  ''' テキストボックスのスタイル設定
  ''' </summary>
  ''' <remarks>スタイル設定は継承先で個別に行う</remarks>
  Public Overridable Sub SetShapeStyle(ByVal s As Microsoft.Office.Interop.Excel.Shape, ByVal UserData As Object)

  End Sub

  ''' <summary>
  ''' フォント指定
  ''' </summary>
  ''' <param name="s"></param>
  ''' <param name="f"></param>
  ''' <remarks></remarks>
  Public Sub SetFont(ByVal s As Microsoft.Office.Interop.Excel.Shape, ByVal f As System.Drawing.Font)
    ' Characters with no arguments covers the whole text.
    Dim xlFnt As Microsoft.Office.Interop.Excel.Font = s.TextFrame.Characters(, ).Font
    xlFnt.Name = f.Name
    xlFnt.Size = f.Size
    ' Bold is only ever turned on, never cleared.
    If f.Bold Then xlFnt.Bold = Microsoft.Office.Core.MsoTriState.msoTrue
    xlFnt = Nothing
  End Sub

  ''' <summary>
  ''' Shapeの線の太さ
  ''' </summary>
  ''' <param name="s"></param>
  ''' <param name="w"></param>
  ''' <remarks></remarks>
  Public Sub SetLineWeight(ByVal s As Microsoft.Office.Interop.Excel.Shape, ByVal w As Single)
    s.Line.Weight = w
  End Sub

  ''' <summary>
  ''' Shapeの線の色
  ''' </summary>
  ''' <param name="RGB">BGR</param>
  Public Sub SetLineColor(ByVal s As Microsoft.Office.Interop.Excel.Shape, ByVal RGB As Integer)
    ' The integer is in BGR order, as built by RGB; e.g. RGB(255, 0, 0) is 255.
    s.Line.ForeColor.RGB = RGB
  End Sub

  ''' <summary>
  ''' テキストの位置
  ''' </summary>
  ''' <param name="s"></param>
  ''' <param name="l"></param>
  ''' <param name="t"></param>
  ''' <param name="r"></param>
  ''' <param name="b"></param>
  ''' <remarks>単位はポイント</remarks>
  Public Sub SetMargin(ByVal s As Microsoft.Office.Interop.Excel.Shape, ByVal l As Single, ByVal t As Single, ByVal r As Single, ByVal b As Single)
    Dim xlTexFrame As Microsoft.Office.Interop.Excel.TextFrame = s.TextFrame
    ' Margins are in points.
    xlTexFrame.MarginLeft = l
    xlTexFrame.MarginTop = t
    xlTexFrame.MarginRight = r
    xlTexFrame.MarginBottom = b
    xlTexFrame = Nothing
  End Sub

  ''' <summary>
  ''' 文字の配置
  ''' </summary>
  ''' <param name="s"></param>
  ''' <param name="h"></param>
  ''' <param name="v"></param>
  ''' <remarks></remarks>
  Public Sub SetAlignment(ByVal s As Microsoft.Office.Interop.Excel.Shape, ByVal h As Microsoft.Office.Interop.Excel.XlHAlign, ByVal v As Microsoft.Office.Interop.Excel.XlVAlign)
    Dim xlTexFrame As Microsoft.Office.Interop.Excel.TextFrame = s.TextFrame
    xlTexFrame.HorizontalAlignment = h
    xlTexFrame.VerticalAlignment = v
    xlTexFrame = Nothing
  End Sub

  ''' <summary>
  ''' excelオブジェクトの破棄
  ''' </summary>
  ''' <param name="o"></param>
  ''' <remarks></remarks>
  Public Sub Release(ByVal o As Object)
    ' For COM objects handed out to callers, such as shapes passed to SetShapeStyle overrides.
    If Marshal.IsComObject(o) Then Marshal.ReleaseComObject(o)
  End Sub
End Class
