' Extends the XlsCreator spreadsheet writer with a save scheme built on a temporary work file,
' plus cell helpers addressed by row and column. The OpenBook variants choose a work file under
' the shared temporary path and remember the requested destination. CloseBook either copies the
' work file to that destination or reopens it through Excel automation, raises UpdateWorkbook, and
' saves it in another format. Between open and close, the value, merge, format and border helpers
' turn row and column numbers into an address with ExlR1C1ToA1 and set members of Cell(...) on the
' open book.
#Region " Imports"

Imports GrapeCity.Win.Editors  '一旦のimport　全体への影響確認後、ソース移動　20080930


#End Region

''' <summary>
''' XlsCreatorの継承
''' </summary>
''' <remarks></remarks>
Public Class ComExcel
    Inherits AdvanceSoftware.ExcelCreator.Xls.XlsCreator

#Region "追加コード"
    ''' <summary>
    ''' Values for the FontStyle, HorizontalAlignment and VerticalAlignment properties.
    ''' </summary>
    Public Enum xlFontStyles
        Regular = 0
        Bold = 1
    End Enum

    ''' <summary>
    ''' Holds two members: left is 1 and right is 3, with no member for 2.
    ''' </summary>
    Public Enum xlHorizontalAlignment
        HAlgnLeft = 1
        HAlgnRight = 3
    End Enum

    Public Enum xlVerticalAlignment
        VAlgnCenter = 1
    End Enum

    ''' <summary>
    ''' Destination path requested by the caller. OpenBook and OpenBookSyoshikiMei set it, and
    ''' CloseBook reads it to choose the save route and as the target of the copy or SaveAs.
    ''' </summary>
    Private _SaveFileName As String
    ''' <summary>
    ''' Temporary file that the base class writes between open and close. CloseBook copies or
    ''' reopens it and then deletes it, so its name must stay stable between the two calls.
    ''' </summary>
    Private _WorkFileName As String

    ''' <summary>
    ''' 式⇒名前の時に自動で名前アドレスを表示(True)するか
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ChangeNameAddressMode As Boolean
    ''' <summary>
    ''' Excelｱｸﾃｨﾌﾞｼｰﾄ参照元の【】表記を変更するか(True)するか
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ChangeRefSheetAddressMode As Boolean

    ''' <summary>
    ''' 一時作業フォルダのパスを指定するプロパティです
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TemporaryPath As String

    ''' <summary>
    ''' システムから渡されるパラメータ
    ''' </summary>
    Public Delegate Sub UpdateWorkbookEventHandler(ByVal xlsBook As Microsoft.Office.Interop.Excel.Workbook, ByVal AppParams As Object())

    ''' <summary>
    ''' Raised only on CloseBook's automation route. It runs after the work file is opened and
    ''' before SaveAs, so any change a handler makes to the workbook is included in the saved file.
    ''' </summary>
    Public Event UpdateWorkbook As UpdateWorkbookEventHandler

    ''' <summary>
    ''' Passed unchanged as the second argument of UpdateWorkbook. It stays Nothing unless the
    ''' caller sets it before CloseBook.
    ''' </summary>
    Public Property AppParams As Object() = Nothing

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(components As System.ComponentModel.IContainer)
        MyBase.New(components)
    End Sub

    ''' <summary>
    ''' The work file is named after G_TeacherId when that is non-empty, otherwise after G_ExcelId.
    ''' Two books open at once with the same id would therefore share one work file.
    ''' </summary>
    Public Overloads Sub OpenBook(ByVal strFileName As String, ByVal strOverlay As String)
        If Not String.IsNullOrEmpty(ComShare.GL.clsGlobal.G_TeacherId) Then
            _WorkFileName = System.IO.Path.Combine(ComShare.GL.Path.P_TemporaryPath, ComShare.GL.clsGlobal.G_TeacherId & ".xls")
        Else
            _WorkFileName = System.IO.Path.Combine(ComShare.GL.Path.P_TemporaryPath, ComShare.GL.clsGlobal.G_ExcelId & ".xls")
        End If
        _SaveFileName = strFileName
        ' An empty or Nothing strOverlay falls back to strFileName. For example,
        ' OpenBook("out.xlsx", "") uses out.xlsx both as the overlay source and as the later save
        ' target.
        MyBase.OpenBook(_WorkFileName, If(String.IsNullOrEmpty(strOverlay), strFileName, strOverlay))
    End Sub

    ''' <summary>
    ''' Opens strFileName (a copy of the template already made by the caller) as its own overlay,
    ''' so that CloseBook writes the book back over it.
    ''' </summary>
    Public Overloads Sub OpenBook(ByVal strFileName As String)
        OpenBook(strFileName, strFileName)
    End Sub

    ''' <summary>
    ''' Same as OpenBook, but the work file is named from SyoshikiMei instead of the global ids.
    ''' strOverlay is passed as given, with no fallback when it is empty.
    ''' </summary>
    Public Sub OpenBookSyoshikiMei(ByVal strFileName As String, ByVal strOverlay As String, ByVal SyoshikiMei As String)
        _WorkFileName = System.IO.Path.Combine(ComShare.GL.Path.P_TemporaryPath, SyoshikiMei & ".xls")
        _SaveFileName = strFileName
        MyBase.OpenBook(_WorkFileName, strOverlay)
    End Sub
    ''' <summary>
    ''' Calls the base open directly and leaves _SaveFileName and _WorkFileName untouched. Close it
    ''' with CloseBookSyoshiki; CloseBook would act on whatever names an earlier open left behind.
    ''' </summary>
    Public Sub OpenBookSyoshiki(ByVal strFileName As String, ByVal strOverlay As String)
        MyBase.OpenBook(strFileName, strOverlay)
    End Sub

    ''' <summary>
    ''' blnMode is passed straight to the base close. The work file has to be closed by the base
    ''' before it can be copied or reopened below.
    ''' </summary>
    Public Sub CloseBook(ByVal blnMode As Boolean)
        MyBase.CloseBook(blnMode)

        ' Removing any existing destination first means the copy or SaveAs below never finds a
        ' file already there.
        If System.IO.File.Exists(_SaveFileName) Then
            System.IO.File.Delete(_SaveFileName)
        End If

        ' The comparison is exact and case-sensitive. "a.xls" takes the copy route, while "a.XLS"
        ' or "a.xlsx" goes through automation.
        If System.IO.Path.GetExtension(_SaveFileName) = ".xls" Then  '保存タイプがxlsの場合
            System.IO.File.Copy(_WorkFileName, _SaveFileName, True)
            System.IO.File.Delete(_WorkFileName)
        Else
            'エクセルオートメーションを利用しデータを保存（保存タイプが必ずxls以外）
            Dim xlApp As Microsoft.Office.Interop.Excel.Application = Nothing       'Excelアプリ
            Dim xlBooks As Microsoft.Office.Interop.Excel.Workbooks = Nothing       '操作対象Excelブック群
            Dim xlBook As Microsoft.Office.Interop.Excel.Workbook = Nothing         '操作対象Excelブック

            xlApp = New Microsoft.Office.Interop.Excel.Application
            ' A hidden instance with alerts off, so SaveAs and Close finish without showing
            ' dialogs to the user.
            xlApp.DisplayAlerts = False
            xlApp.Visible = False
            xlBooks = xlApp.Workbooks

            ' ファイルの読込み
            xlBook = xlBooks.Open(_WorkFileName)

            ' Handlers run synchronously here. With no handler attached, the book is saved as it
            ' was written.
            RaiseEvent UpdateWorkbook(xlBook, Me.AppParams)

            ' When the stored version value is 12 or more, the book is saved as an Open XML
            ' workbook; otherwise SaveAs picks its default format.
            If ComShare.GL.clsGlobal.G_ExcelVersion >= 12 Then
                xlBook.SaveAs(_SaveFileName, Microsoft.Office.Interop.Excel.XlFileFormat.xlOpenXMLWorkbook)
            Else
                xlBook.SaveAs(_SaveFileName)
            End If

            xlBook.Close()
            xlApp.Quit()

            '終了処理
            If Runtime.InteropServices.Marshal.IsComObject(xlBook) Then Runtime.InteropServices.Marshal.ReleaseComObject(xlBook)    'Excel COM オブジェクトの
            If Runtime.InteropServices.Marshal.IsComObject(xlBooks) Then Runtime.InteropServices.Marshal.ReleaseComObject(xlBooks)    'リリース
            If Runtime.InteropServices.Marshal.IsComObject(xlApp) Then Runtime.InteropServices.Marshal.ReleaseComObject(xlApp)

            ' The work file can only be deleted after the book has been closed and released. On
            ' this route it is always deleted, whether or not the saved file is then opened.
            System.IO.File.Delete(_WorkFileName)
            If ComShare.GL.clsGlobal.G_EXCELAUTO = True Then
                ' With the flag set, the saved file is opened by the program associated with its
                ' extension. The returned process is not used further.
                Dim p As Process = Process.Start(_SaveFileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of OpenBookSyoshiki. The file the base wrote is left where it is, with no copy,
    ''' conversion or deletion.
    ''' </summary>
    Public Sub CloseBookSyoshiki(ByVal blnMode As Boolean)
        MyBase.CloseBook(blnMode)
    End Sub

    ''' <summary>
    ''' 数字の時は数字にする処理
    ''' </summary>
    Public Sub SetNumValueInt(ByVal Address As String, ByVal Value As String)


        If IsNumeric(Value) Then
            Me.Cell(Address).Value = CInt(Value)
        Else
            Me.Cell(Address).Value = Value
        End If
    End Sub


    ''' <summary>
    ''' 数字の時は数字にする処理
    ''' </summary>
    Public Sub SetNumValueDec(ByVal Address As String, ByVal Value As String)


        If IsNumeric(Value) Then
            Me.Cell(Address).Value = CDec(Value)
        Else
            Me.Cell(Address).Value = Value
        End If
    End Sub


    ''' <summary>
    ''' Cell(Address).Valueをラップして、数字型は数字で入れる。（「1stem」とかは文字のまま）
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property IntValue(ByVal Address As String) As Object
        Set(ByVal Value As Object)
            Dim work As String
            Dim intValue2 As Integer
            ' Nothing clears the cell by writing an empty string instead of leaving the old value.
            If Value Is Nothing Then
                Me.Cell(Address).Value = String.Empty
                Return
            ElseIf Value.GetType() Is GetType(String) Then
                work = CType(Value, String)
                If IsNumeric(work) Then
                    ' Whole numbers become Integer; for example, "12" is stored as 12. Text that
                    ' is numeric but not a plain Integer, such as "1.5" or "1e3", falls through to
                    ' the Double conversion.
                    If Integer.TryParse(Value, intValue2) Then
                        ' -1 is treated as "no value" and blanks the cell. This applies only to
                        ' string input; an Integer -1 passed directly reaches the last line and is
                        ' stored as -1.
                        If intValue2 <> -1 Then
                            Me.Cell(Address).Value = intValue2
                        Else
                            Me.Cell(Address).Value = String.Empty
                        End If
                    Else
                        Me.Cell(Address).Value = CType(work, Double)
                    End If
                    Return
                Else
                    Me.Cell(Address).Value = work
                    Return
                End If
            End If
            ' Values that are not strings, such as numbers, dates and booleans, are stored as they
            ' are.
            Me.Cell(Address).Value = Value
        End Set

    End Property

    Public Sub SetHyokaColor(ByVal Address As String)
        ' The match is exact. "A" and "B" get their own colours, and anything else, including
        ' lowercase "a", an empty cell or a number, gets Color_評価C.
        Select Case (Me.Cell(Address).Value)
            Case "A" : Me.Cell(Address).Attr.FontColor = ComShare.clsUtil.ExlColorChg(ComShare.CS.clsCst.Color_評価A)
            Case "B" : Me.Cell(Address).Attr.FontColor = ComShare.clsUtil.ExlColorChg(ComShare.CS.clsCst.Color_評価B)
            Case Else : Me.Cell(Address).Attr.FontColor = ComShare.clsUtil.ExlColorChg(ComShare.CS.clsCst.Color_評価C)
        End Select
    End Sub

    ''' <summary>
    ''' 文字列のまま格納する
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <param name="v"></param>
    ''' <remarks></remarks>
    Public Sub SetValue(ByVal intRow As Integer, ByVal intCol As Integer, ByVal v As Object)
        ' The value is stored as given, with none of the numeric conversion that IntValue and
        ' SetNumValueInt perform.
        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Value = v

    End Sub


    ''' <summary>
    ''' 現在設定されている値を取得します
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CellEx(ByVal intRow As Integer, ByVal intCol As Integer) As Object
        Get
            ' Reading through this getter returns whatever the base Cell(...).Value returns for
            ' the converted address.
            Return Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Value
        End Get
        Set(ByVal value As Object)
            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Value = value
        End Set
    End Property

    ''' <summary>
    ''' 現在設定されている値を取得します
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="strCol"></param>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CellEx(ByVal intRow As Integer, ByVal strCol As String) As Object
        Get
            ' The address is built by concatenation; for example, intRow 5 and strCol "B" give
            ' "B5". strCol must therefore be column letters with no row part.
            Return Me.Cell(strCol & intRow.ToString()).Value
        End Get
        Set(ByVal value As Object)
            Me.Cell(strCol & intRow.ToString()).Value = value
        End Set
    End Property


    Public Sub CellMerge(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer)

        ' Both corners are given directly, so the two-corner form of ExlR1C1ToA1 defines the
        ' merged block.
        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2)).Attr.MergeCells = True

    End Sub

    Public Sub CellMergeEx(ByVal intRow As Integer, ByVal intCol As Integer, ByVal intRows As Integer, ByVal intCols As Integer)

        ' Counts are converted to an end corner as start + count - 1. For example, row 2, column
        ' 3, 2 rows and 4 columns give corners (2,3) and (3,6). Counts of 0 or less give an end
        ' corner before the start.
        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol, intRow + intRows - 1, intCol + intCols - 1)).Attr.MergeCells = True

    End Sub


    Public WriteOnly Property HorizontalAlignment(ByVal intRow As Integer, ByVal intCol As Integer) As AdvanceSoftware.ExcelCreator.HorizontalAlignment

        Set(ByVal Value As AdvanceSoftware.ExcelCreator.HorizontalAlignment)

            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.HorizontalAlignment = Value

        End Set

    End Property

    Public WriteOnly Property VerticalAlignment(ByVal intRow As Integer, ByVal intCol As Integer) As AdvanceSoftware.ExcelCreator.VerticalAlignment

        Set(ByVal Value As AdvanceSoftware.ExcelCreator.VerticalAlignment)

            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.VerticalAlignment = Value

        End Set

    End Property


    Public WriteOnly Property Orientation(ByVal intRow As Integer, ByVal intCol As Integer) As AdvanceSoftware.ExcelCreator.Orientation

        Set(ByVal Value As AdvanceSoftware.ExcelCreator.Orientation)

            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.Orientation = Value

        End Set

    End Property

    Public Property Height(ByVal intRow As Integer, ByVal intCol As Integer) As Single

        Get
            ' The column argument only helps form the address; the height read belongs to the row
            ' of that cell.
            Return Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).RowHeight

        End Get

        Set(ByVal Value As Single)

            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).RowHeight = Value

        End Set

    End Property


    Public Property Width(ByVal intRow As Integer, ByVal intCol As Integer) As Single

        Get
            ' The row argument only helps form the address; the width belongs to the column of
            ' that cell.
            Return Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).ColWidth

        End Get

        Set(ByVal Value As Single)

            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).ColWidth = Value

        End Set

    End Property


    Public WriteOnly Property BackColor(ByVal intRow As Integer, ByVal intCol As Integer) As AdvanceSoftware.ExcelCreator.xlColor

        Set(ByVal Value As AdvanceSoftware.ExcelCreator.xlColor)
            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.BackColor = Value

        End Set

    End Property

    Public WriteOnly Property BackColor(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer) As AdvanceSoftware.ExcelCreator.xlColor

        Set(ByVal Value As AdvanceSoftware.ExcelCreator.xlColor)
            ' Applies one background colour to every cell of the block between the two corners.
            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2)).Attr.BackColor = Value

        End Set

    End Property

    Public WriteOnly Property Font(ByVal intRow As Integer, ByVal intCol As Integer) As System.Drawing.Font

        Set(ByVal Value As System.Drawing.Font)

            ' Each of the three lines rebuilds the address and sets one font attribute, so a
            ' Nothing font raises an error at the first line, before anything is set.
            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontName = Value.Name

            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontPoint = Value.SizeInPoints

            ' The System.Drawing style value is assigned straight to the library attribute, with
            ' no mapping between the two enumerations.
            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontStyle = Value.Style

        End Set

    End Property

    Public WriteOnly Property FontPoint(ByVal intRow As Integer, ByVal intCol As Integer) As Double
        Set(ByVal Value As Double)
            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontPoint = Value
        End Set
    End Property


    Public WriteOnly Property FontStyle(ByVal intRow As Integer, ByVal intCol As Integer) As AdvanceSoftware.ExcelCreator.FontStyle

        Set(ByVal Value As AdvanceSoftware.ExcelCreator.FontStyle)

            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontStyle = Value

        End Set

    End Property


    Public WriteOnly Property FontColor(ByVal intRow As Integer, ByVal intCol As Integer) As AdvanceSoftware.ExcelCreator.xlColor

        Set(ByVal Value As AdvanceSoftware.ExcelCreator.xlColor)

            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontColor = Value

        End Set

    End Property


    Public WriteOnly Property WrapText(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean

        Set(ByVal Value As Boolean)

            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.WrapText = Value

        End Set

    End Property

    ''' <summary>
    ''' Each border helper below has three forms: one cell, two corners, or start plus row and
    ''' column counts. Every form draws in black with a thin line unless enmStyle is given.
    ''' </summary>
    Public Sub Box(ByVal intRow As Integer, ByVal intCol As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Box, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub


    Public Sub Box(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Box, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub


    Public Sub BoxEx(ByVal intRow As Integer, ByVal intCol As Integer, ByVal intRows As Integer, ByVal intCols As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        ' The count form uses the same end-corner arithmetic as CellMergeEx; for example, (1,1)
        ' with 3 rows and 2 columns outlines (1,1) to (3,2).
        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol, intRow + intRows - 1, intCol + intCols - 1)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Box, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub


    Public Sub Left(ByVal intRow As Integer, ByVal intCol As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        ' Passes BoxType.Left, so only the left edge of the cell is drawn.
        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Left, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub


    Public Sub Left(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Left, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub


    Public Sub LeftEx(ByVal intRow As Integer, ByVal intCol As Integer, ByVal intRows As Integer, ByVal intCols As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol, intRow + intRows - 1, intCol + intCols - 1)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Left, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub


    Public Sub Over(ByVal intRow As Integer, ByVal intCol As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        ' Over draws the top edge through BoxType.Top.
        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Top, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub


    Public Sub Over(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Top, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub


    Public Sub OverEx(ByVal intRow As Integer, ByVal intCol As Integer, ByVal intRows As Integer, ByVal intCols As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol, intRow + intRows - 1, intCol + intCols - 1)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Top, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub


    Public Sub Right(ByVal intRow As Integer, ByVal intCol As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        ' Passes BoxType.Right, so only the right edge of the cell is drawn.
        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Right, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub


    Public Sub Right(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Right, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub


    Public Sub RightEx(ByVal intRow As Integer, ByVal intCol As Integer, ByVal intRows As Integer, ByVal intCols As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol, intRow + intRows - 1, intCol + intCols - 1)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Right, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub


    Public Sub Under(ByVal intRow As Integer, ByVal intCol As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        ' Under draws the bottom edge through BoxType.Bottom.
        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Bottom, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub


    Public Sub Under(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Bottom, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub


    Public Sub UnderEx(ByVal intRow As Integer, ByVal intCol As Integer, ByVal intRows As Integer, ByVal intCols As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol, intRow + intRows - 1, intCol + intCols - 1)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Bottom, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub

    Public Sub Ltc(ByVal intRow As Integer, ByVal intCol As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        ' Passes BoxType.Ltc with the same black colour and default style as the other border
        ' helpers.
        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Ltc, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub

    Public Sub Ltc(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Ltc, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub

    Public Sub LtcEx(ByVal intRow As Integer, ByVal intCol As Integer, ByVal intRows As Integer, ByVal intCols As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)

        ' Uses the count-to-corner arithmetic of BoxEx, ending at (intRow + intRows - 1, intCol +
        ' intCols - 1).
        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol, intRow + intRows - 1, intCol + intCols - 1)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.Ltc, enmStyle, AdvanceSoftware.ExcelCreator.xlColor.Black)

    End Sub

    Public Sub ShrinkToFit(ByVal intRow As Integer, ByVal intCol As Integer)

        ' Can only turn the setting on; nothing here sets it back to False.
        Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.ShrinkToFit = True

    End Sub

    Public Property Locked(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean

        Get
            ' Reads and writes the cell's Locked attribute.
            Return Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.Locked

        End Get

        Set(ByVal Value As Boolean)

            Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.Locked = Value

        End Set

    End Property

#End Region


End Class
