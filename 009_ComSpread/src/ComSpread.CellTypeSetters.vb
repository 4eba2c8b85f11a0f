' Configures cells on the active sheet of this spread control. For each cell it builds a new cell
' type object and applies alignment, font, IME, lock and tab-stop settings around it. Each kind of
' cell (text, number, combo box, check box, graph, score, evaluation, judgement, header, vertical
' text) has a single-cell method that does the work, and most also have a range method that walks
' rows intRow1..intRow2 by columns intCol1..intCol2 inclusive and calls it for each cell. Some
' overloads read every setting from a ComCellDefine, others take the settings as parameters, and
' shorter text overloads pass Short.MaxValue as MaxLength before delegating. Row-wide helpers
' later revisit cell types already placed on a row to set an absence flag or to recolour and lock
' the row, and the border helper rebuilds a cell's LineBorder while keeping its existing
' thickness.
Option Strict On
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports FarPoint.Win.Spread.CellType.EditorFocusCursorPosition
Imports ComShare.CS.clsCst

Imports FarPoint.Win

Partial Public Class ComSpread

    Inherits FarPoint.Win.Spread.FpSpread

    '***********************************************************************************************
    '************************************単独のCellSetText*******************************************
    '***********************************************************************************************

    ''' <summary>
    ''' 特定のセルにCellTypeを設定する
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <param name="define"></param>
    ''' <remarks></remarks>
    Public Sub CustomCellSetText(ByVal intRow As Integer, ByVal intCol As Integer, ByVal define As ComCellDefine)

        ' All writes go to whatever sheet is ActiveSheet at call time. Row and column are
        ' zero-based indexes, as the row-wide helpers below show by looping from 0 to ColumnCount
        ' - 1.
        With ActiveSheet.Cells(intRow, intCol)
            .HorizontalAlignment = define.HorizontalAlignment
            .VerticalAlignment = define.VerticalAlignment
            ' A new Font object is built on every call, so a range call creates one Font per cell.
            ' Name, size and style come straight from the definition.
            .Font = New System.Drawing.Font(define.FontName, define.FontSize, define.FontStyle)
            ' ImeMode is taken from the definition here, unlike CustomCellSetNumber, which always
            ' sets Disable.
            .ImeMode = define.ImeMode
            .Locked = define.Locked
            .TabStop = define.TabStop
            .ForeColor = define.ForeColor
            .BackColor = define.BackColor
            ' CanFocus is always set to True, whatever the definition holds. The parameter-based
            ' text overload never touches CanFocus, ForeColor or BackColor, so those keep whatever
            ' the cell already had.
            .CanFocus = True
            ' A new CustomTextCellType per call means no two cells set through this method share
            ' one cell type object. That is what lets CustomSetTensyutu and
            ' CustomCellSetFocusPosition later change one cell's type in place without reaching
            ' its neighbours.
            Dim celType As New CustomTextCellType
            celType.DefaultBackColor = define.DefaultBackColor
            ' TextOrienttation and Hilight are the definition's own member names; they feed the
            ' cell type's TextOrientation and HilightAllways.
            celType.TextOrientation = define.TextOrienttation
            celType.WordWrap = define.Wordwrap
            celType.Multiline = define.Multiline
            celType.MaxLength = define.MaxLength
            celType.ReadOnly = define.Readonly
            celType.FocusPosition = define.FocusPosition
            celType.HilightAllways = define.Hilight

            ' The cell type is assigned only after every property is filled in, so the cell never
            ' holds a half-configured type.
            .CellType = celType
        End With

    End Sub
    '定型表示 ***
    Public Sub CustomCellSetText(ByVal intRow1 As Integer, ByVal intCol1 As Integer,
                             ByVal intRow2 As Integer, ByVal intCol2 As Integer,
                             ByVal define As ComCellDefine)
        ' Both loops are inclusive, so (2,1)-(3,2) configures rows 2 and 3 by columns 1 and 2,
        ' four cells in all. If intRow2 < intRow1 or intCol2 < intCol1, the body never runs and
        ' nothing changes. The same define object is read for every cell.
        Dim intRow As Integer
        Dim intCol As Integer
        For intRow = intRow1 To intRow2
            For intCol = intCol1 To intCol2
                ' Each call creates its own cell type, so the cells in the range end up with
                ' separate but identically configured objects.
                CustomCellSetText(intRow, intCol, define)
            Next
        Next
    End Sub


    ''' <summary>
    ''' 特定のセルにCellTypeを設定する
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <param name="HorizontalAlignment"></param>
    ''' <param name="VerticalAlignment"></param>
    ''' <param name="TextOrientation"></param>
    ''' <param name="WordWrap"></param>
    ''' <param name="FontName"></param>
    ''' <param name="FontSize"></param>
    ''' <param name="FontStyle"></param>
    ''' <param name="ImeMode"></param>
    ''' <param name="Locked"></param>
    ''' <param name="TabStop"></param>
    ''' <remarks></remarks>
    Public Sub CustomCellSetText(ByVal intRow As Integer, ByVal intCol As Integer, _
                             ByVal HorizontalAlignment As CellHorizontalAlignment, _
                             ByVal VerticalAlignment As CellVerticalAlignment, _
                             ByVal TextOrientation As FarPoint.Win.TextOrientation, _
                             ByVal Multiline As Boolean, _
                             ByVal WordWrap As Boolean, _
                             ByVal FontName As String, _
                             ByVal FontSize As Single, _
                             ByVal FontStyle As System.Drawing.FontStyle, _
                             ByVal ImeMode As System.Windows.Forms.ImeMode, _
                             ByVal Locked As Boolean, _
                             ByVal TabStop As Boolean, _
                             ByVal MaxLength As Integer)
        ' This overload sets only alignment, text layout, font, IME, lock and tab stop. Colours,
        ' ReadOnly, focus position and highlight are left at the cell type's defaults.
        With ActiveSheet.Cells(intRow, intCol)
            .HorizontalAlignment = HorizontalAlignment
            .VerticalAlignment = VerticalAlignment
            '----------------------------------------------------------------
            Dim celType As New CustomTextCellType
            celType.TextOrientation = TextOrientation
            celType.Multiline = Multiline
            celType.WordWrap = WordWrap
            ' MaxLength comes from the caller; the shorter overloads pass Short.MaxValue (32767),
            ' which works as an effectively unlimited length.
            celType.MaxLength = MaxLength
            'Cell幅が狭く行間隔が広い場合にスクロールバーを表示する
            If Multiline AndAlso _ScrollBarControl Then
                celType.ScrollBars = ScrollBars.Vertical
            Else
            End If

            ' Here the cell type is assigned before the font, IME and lock settings; those are
            ' cell-level properties set on the cell itself, not on the cell type.
            .CellType = celType
            '----------------------------------------------------------------
            .Font = New System.Drawing.Font(FontName, FontSize, FontStyle)
            .ImeMode = ImeMode
            .Locked = Locked
            .TabStop = TabStop
        End With

    End Sub
    ''' <summary>
    ''' Convenience overload for callers that do not limit input length.
    ''' </summary>
    Public Sub CustomCellSetText(ByVal intRow As Integer, ByVal intCol As Integer, _
                                ByVal HorizontalAlignment As CellHorizontalAlignment, _
                                ByVal VerticalAlignment As CellVerticalAlignment, _
                                ByVal TextOrientation As FarPoint.Win.TextOrientation, _
                                ByVal Multiline As Boolean, _
                                ByVal WordWrap As Boolean, _
                                ByVal FontName As String, _
                                ByVal FontSize As Single, _
                                ByVal FontStyle As System.Drawing.FontStyle, _
                                ByVal ImeMode As System.Windows.Forms.ImeMode, _
                                ByVal Locked As Boolean, _
                                ByVal TabStop As Boolean)

        ' Delegates to the full overload with Short.MaxValue (32767) as MaxLength.
        CustomCellSetText(intRow, intCol, HorizontalAlignment, VerticalAlignment, TextOrientation, Multiline, WordWrap, FontName, FontSize, FontStyle, ImeMode, Locked, TabStop, Short.MaxValue)

    End Sub
    '定型表示 ***
    Public Sub CustomCellSetText(ByVal intRow1 As Integer, ByVal intCol1 As Integer, _
                            ByVal intRow2 As Integer, ByVal intCol2 As Integer, _
                            ByVal HorizontalAlignment As CellHorizontalAlignment, _
                            ByVal VerticalAlignment As CellVerticalAlignment, _
                            ByVal TextOrientation As FarPoint.Win.TextOrientation, _
                            ByVal Multiline As Boolean, _
                            ByVal WordWrap As Boolean, _
                            ByVal FontName As String, _
                            ByVal FontSize As Single, _
                            ByVal FontStyle As System.Drawing.FontStyle, _
                            ByVal ImeMode As System.Windows.Forms.ImeMode, _
                            ByVal Locked As Boolean, _
                            ByVal TabStop As Boolean, _
                            ByVal MaxLength As Integer)
        ' Same inclusive row-by-column walk as the other range overloads. Every argument,
        ' including MaxLength, is forwarded unchanged to the single-cell version.
        Dim intRow As Integer
        Dim intCol As Integer
        For intRow = intRow1 To intRow2
            For intCol = intCol1 To intCol2
                CustomCellSetText(intRow, intCol, HorizontalAlignment, VerticalAlignment, TextOrientation, Multiline, WordWrap, FontName, FontSize, FontStyle, ImeMode, Locked, TabStop, MaxLength)
            Next
        Next
    End Sub
    '定型表示 ***
    Public Sub CustomCellSetText(ByVal intRow1 As Integer, ByVal intCol1 As Integer, _
                            ByVal intRow2 As Integer, ByVal intCol2 As Integer, _
                            ByVal HorizontalAlignment As CellHorizontalAlignment, _
                            ByVal VerticalAlignment As CellVerticalAlignment, _
                            ByVal TextOrientation As FarPoint.Win.TextOrientation, _
                            ByVal Multiline As Boolean, _
                            ByVal WordWrap As Boolean, _
                            ByVal FontName As String, _
                            ByVal FontSize As Single, _
                            ByVal FontStyle As System.Drawing.FontStyle, _
                            ByVal ImeMode As System.Windows.Forms.ImeMode, _
                            ByVal Locked As Boolean, _
                            ByVal TabStop As Boolean)
        ' Adds Short.MaxValue as MaxLength and forwards to the range overload above, which in turn
        ' calls the single-cell version for each cell.
        CustomCellSetText(intRow1, intCol1, intRow2, intCol2, HorizontalAlignment, VerticalAlignment, TextOrientation, Multiline, WordWrap, FontName, FontSize, FontStyle, ImeMode, Locked, TabStop, Short.MaxValue)
    End Sub

    ''' <summary>
    ''' 特定のセルにCellTypeを設定する
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <param name="define"></param>
    ''' <remarks></remarks>
    Public Sub CustomCellSetNumber(ByVal intRow As Integer, ByVal intCol As Integer, ByVal define As ComCellDefine)

        ' Mirrors the definition-based text setter but builds a CustomNumberCellType. Unlike that
        ' setter, it does not set CanFocus, and it ignores the definition's ImeMode.
        With ActiveSheet.Cells(intRow, intCol)
            .HorizontalAlignment = define.HorizontalAlignment
            .VerticalAlignment = define.VerticalAlignment
            .Font = New System.Drawing.Font(define.FontName, define.FontSize, define.FontStyle)
            ' IME is always disabled for numeric entry, whatever the definition's ImeMode holds.
            .ImeMode = Windows.Forms.ImeMode.Disable
            .Locked = define.Locked
            .TabStop = define.TabStop
            .ForeColor = define.ForeColor
            .BackColor = define.BackColor
            Dim celType As New CustomNumberCellType
            celType.DefaultBackColor = define.DefaultBackColor
            celType.TextOrientation = define.TextOrienttation
            celType.WordWrap = define.Wordwrap
            celType.ReadOnly = define.Readonly
            celType.MaximumValue = Convert.ToDouble(define.MaxValue)
            celType.MinimumValue = Convert.ToDouble(define.MinValue)
            celType.DecimalPlaces = define.DecimalPlaces
            celType.FocusPosition = define.FocusPosition

            .CellType = celType
        End With

    End Sub
    ''' <summary>
    ''' Inclusive rectangle walk; each cell gets its own CustomNumberCellType from the single-cell
    ''' overload.
    ''' </summary>
    Public Sub CustomCellSetNumber(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, ByVal define As ComCellDefine)
        Dim intRow As Integer
        Dim intCol As Integer
        For intRow = intRow1 To intRow2
            For intCol = intCol1 To intCol2
                ' An exception from Convert for one cell stops the loop there, leaving earlier
                ' cells configured and later ones untouched.
                CustomCellSetNumber(intRow, intCol, define)
            Next
        Next
    End Sub

    ''' <summary>
    ''' The minimum and maximum are Integers that widen to Double on assignment, so this overload
    ''' cannot express fractional limits even when DecimalPlaces allows fractions. For example,
    ''' MinimumValue 0, MaximumValue 100 and DecimalPlaces 1 allow entries such as 99.5 within
    ''' whole-number limits.
    ''' </summary>
    Public Sub CustomCellSetNumber(ByVal intRow As Integer, ByVal intCol As Integer, ByVal HorizontalAlignment As CellHorizontalAlignment, ByVal VerticalAlignment As CellVerticalAlignment, ByVal TextOrientation As FarPoint.Win.TextOrientation, ByVal WordWrap As Boolean, _
                              ByVal MinimumValue As Integer, ByVal MaximumValue As Integer, ByVal DecimalPlaces As Integer, _
                             ByVal FontName As String, ByVal FontSize As Single, ByVal FontStyle As System.Drawing.FontStyle, _
                             ByVal ImeMode As System.Windows.Forms.ImeMode, ByVal Locked As Boolean, ByVal TabStop As Boolean)
        With ActiveSheet.Cells(intRow, intCol)
            .HorizontalAlignment = HorizontalAlignment
            .VerticalAlignment = VerticalAlignment
            Dim celType As New CustomNumberCellType
            celType.TextOrientation = TextOrientation
            celType.WordWrap = WordWrap
            celType.MinimumValue = MinimumValue
            celType.MaximumValue = MaximumValue
            celType.DecimalPlaces = DecimalPlaces
            .CellType = celType
            .Font = New System.Drawing.Font(FontName, FontSize, FontStyle)
            ' ImeMode here is whatever the caller passes, whereas the definition-based overload
            ' always disables it.
            .ImeMode = ImeMode
            .Locked = Locked
            .TabStop = TabStop
        End With
    End Sub
    Public Sub CustomCellSetNumber(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, ByVal HorizontalAlignment As CellHorizontalAlignment, ByVal VerticalAlignment As CellVerticalAlignment, ByVal TextOrientation As FarPoint.Win.TextOrientation, ByVal WordWrap As Boolean, _
                              ByVal MinimumValue As Integer, ByVal MaximumValue As Integer, ByVal DecimalPlaces As Integer, _
                             ByVal FontName As String, ByVal FontSize As Single, ByVal FontStyle As System.Drawing.FontStyle, _
                             ByVal ImeMode As System.Windows.Forms.ImeMode, ByVal Locked As Boolean, ByVal TabStop As Boolean)
        Dim intRow As Integer
        Dim intCol As Integer
        For intRow = intRow1 To intRow2
            For intCol = intCol1 To intCol2
                ' Forwards the same limits and decimal places to every cell of the inclusive
                ' rectangle.
                CustomCellSetNumber(intRow, intCol, HorizontalAlignment, VerticalAlignment, TextOrientation, WordWrap, _
                                    MinimumValue, MaximumValue, DecimalPlaces, _
                                    FontName, FontSize, FontStyle, ImeMode, Locked, TabStop)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Items is the list the drop-down shows and ItemData a parallel list of values. EditorValue
    ''' selects whether the editor reports the index, the text or the item data.
    ''' </summary>
    Public Sub CustomCellSetCombo(ByVal intRow As Integer, ByVal intCol As Integer, ByVal HorizontalAlignment As CellHorizontalAlignment, ByVal VerticalAlignment As CellVerticalAlignment, _
                             ByVal Items As String(), ByVal ItemData As String(), ByVal EditorValue As EditorValue, _
                             ByVal FontName As String, ByVal FontSize As Single, ByVal FontStyle As System.Drawing.FontStyle, _
                             ByVal ImeMode As System.Windows.Forms.ImeMode, ByVal Locked As Boolean, ByVal TabStop As Boolean)

        With ActiveSheet.Cells(intRow, intCol)
            .HorizontalAlignment = HorizontalAlignment
            .VerticalAlignment = VerticalAlignment
            '----------------------------------------------------------------
            Dim celType As New CustomComboBoxCellType
            ' The arrays are assigned as given and their lengths are not compared here, so keeping
            ' Items and ItemData aligned entry by entry is up to the caller.
            celType.Items = Items
            celType.ItemData = ItemData
            celType.EditorValue = EditorValue
            .CellType = celType
            '----------------------------------------------------------------
            .Font = New System.Drawing.Font(FontName, FontSize, FontStyle)
            .ImeMode = ImeMode
            .Locked = Locked
            .TabStop = TabStop
        End With

    End Sub
    ''' <summary>
    ''' Every cell in the range is passed the same Items and ItemData arrays, each time wrapped in
    ''' its own CustomComboBoxCellType.
    ''' </summary>
    Public Sub CustomCellSetCombo(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, ByVal HorizontalAlignment As CellHorizontalAlignment, ByVal VerticalAlignment As CellVerticalAlignment, _
                              ByVal Items As String(), ByVal ItemData As String(), ByVal EditorValue As EditorValue, _
                             ByVal FontName As String, ByVal FontSize As Single, ByVal FontStyle As System.Drawing.FontStyle, _
                             ByVal ImeMode As System.Windows.Forms.ImeMode, ByVal Locked As Boolean, ByVal TabStop As Boolean)
        Dim intRow As Integer
        Dim intCol As Integer
        For intRow = intRow1 To intRow2
            For intCol = intCol1 To intCol2
                CustomCellSetCombo(intRow, intCol, HorizontalAlignment, VerticalAlignment, Items, ItemData, EditorValue, _
                                    FontName, FontSize, FontStyle, ImeMode, Locked, TabStop)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Check box cells take no font or IME settings; only alignment, lock and tab stop are applied
    ''' around a default CustomCheckBoxCellType.
    ''' </summary>
    Public Sub CustomCellSetCheck(ByVal intRow As Integer, ByVal intCol As Integer, ByVal HorizontalAlignment As CellHorizontalAlignment, ByVal VerticalAlignment As CellVerticalAlignment, _
                         ByVal Locked As Boolean, ByVal TabStop As Boolean)

        With ActiveSheet.Cells(intRow, intCol)
            .HorizontalAlignment = HorizontalAlignment
            .VerticalAlignment = VerticalAlignment
            '----------------------------------------------------------------
            Dim celType As New CustomCheckBoxCellType
            .CellType = celType
            '----------------------------------------------------------------
            .Locked = Locked
            .TabStop = TabStop
        End With

    End Sub
    ''' <summary>
    ''' Inclusive rectangle walk calling the single-cell check box setter for each cell.
    ''' </summary>
    Public Sub CustomCellSetCheck(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, ByVal HorizontalAlignment As CellHorizontalAlignment, ByVal VerticalAlignment As CellVerticalAlignment, _
                         ByVal Locked As Boolean, ByVal TabStop As Boolean)
        Dim intRow As Integer
        Dim intCol As Integer
        For intRow = intRow1 To intRow2
            For intCol = intCol1 To intCol2
                CustomCellSetCheck(intRow, intCol, HorizontalAlignment, VerticalAlignment, Locked, TabStop)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Graph cells are always locked and out of the tab order, whatever the caller wants; the
    ''' GraphCellType is created with its defaults.
    ''' </summary>
    Public Sub CustomCellSetGraph(ByVal intRow As Integer, ByVal intCol As Integer)

        With ActiveSheet.Cells(intRow, intCol)
            .CellType = New GraphCellType
            .Locked = True
            .TabStop = False
        End With

    End Sub

    ''' <summary>
    ''' Inclusive rectangle walk that turns every cell in the range into a locked graph cell.
    ''' </summary>
    Public Sub CustomCellSetGraph(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer)

        Dim intRow As Integer
        Dim intCol As Integer

        For intRow = intRow1 To intRow2
            For intCol = intCol1 To intCol2
                CustomCellSetGraph(intRow, intCol)
            Next
        Next

    End Sub

    ''' <summary>
    ''' 得点用セルを設定します。
    ''' </summary>
    ''' <param name="intRow">開始行インデックス</param>
    ''' <param name="intCol">開始列インデックス</param>
    ''' <param name="FontName">表示フォント名</param>
    ''' <param name="FontSize">表示フォントサイズ</param>
    ''' <param name="FontStyle">表示フォントスタイル</param>
    ''' <param name="Locked">変更不可フラグ([通常:False][変更不可:True])</param>
    ''' <param name="TabStop">TAB移動可フラグ([通常:True][TAB移動不可:False])</param>
    ''' <param name="Haiten">配点</param>
    ''' <param name="Kesseki">欠席可否フラグ([不可:False][可:True(Default)])</param>
    ''' <param name="MessageType">表示メッセージタイプ</param>
    ''' <remarks></remarks>
    Public Sub CustomCellSetTokuten(ByVal intRow As Integer, ByVal intCol As Integer, _
                                     ByVal FontName As String, ByVal FontSize As Single, ByVal FontStyle As System.Drawing.FontStyle, _
                                     ByVal Locked As Boolean, ByVal TabStop As Boolean, ByVal Haiten As Integer, _
                                     Optional ByVal Kesseki As Boolean = True, Optional ByVal MessageType As CustomTokutenCellType.得点メッセージタイプ = CustomTokutenCellType.得点メッセージタイプ.配点)

        ' Score cells are always right-aligned, vertically centred, single-line and IME-disabled;
        ' only font, lock, tab stop and the score settings come from the caller.
        With ActiveSheet.Cells(intRow, intCol)
            .HorizontalAlignment = CellHorizontalAlignment.Right
            .VerticalAlignment = CellVerticalAlignment.Center
            .Font = New System.Drawing.Font(FontName, FontSize, FontStyle)
            '------------------------------------------------------
            Dim objCusCel As New CustomTokutenCellType
            objCusCel.TextOrientation = FarPoint.Win.TextOrientation.Horizontal
            objCusCel.Multiline = False
            objCusCel.WordWrap = False
            ' MaxLength is the number of characters in the allotted points. Haiten 100 gives
            ' "100", length 3, and Haiten 1000 gives length 4.
            objCusCel.MaxLength = Haiten.ToString.Length
            objCusCel.Haiten = Haiten
            ' Kesseki defaults to True here but to False in CustomCellSetHyoka, so callers that
            ' rely on the defaults get opposite behaviour for the two kinds of cell.
            objCusCel.Kesseki = Kesseki
            ' MessageType is passed to the cell type unchanged; its default is the 配点 member.
            objCusCel.MessageType = MessageType
            ' Raises any shorter length to 3. So Haiten 50 (text "50", length 2) still allows
            ' three characters, as does a negative value such as -5, whose text "-5" also has
            ' length 2.
            If objCusCel.MaxLength < 3 Then
                objCusCel.MaxLength = 3
            End If
            ' Assigned after MaxLength has its final value, so the cell never sees the unclamped
            ' length.
            .CellType = objCusCel
            '------------------------------------------------------
            .ImeMode = Windows.Forms.ImeMode.Disable
            .Locked = Locked
            .TabStop = TabStop
        End With

    End Sub
    ''' <summary>
    ''' Every cell in the range gets the same Haiten, Kesseki and MessageType; a different allotment
    ''' per column needs separate calls.
    ''' </summary>
    Public Sub CustomCellSetTokuten(ByVal intRow1 As Integer, ByVal intCol1 As Integer, _
                                     ByVal intRow2 As Integer, ByVal intCol2 As Integer, _
                                     ByVal FontName As String, ByVal FontSize As Single, ByVal FontStyle As System.Drawing.FontStyle, _
                                     ByVal Locked As Boolean, ByVal TabStop As Boolean, ByVal Haiten As Integer, _
                                     Optional ByVal Kesseki As Boolean = True, Optional ByVal MessageType As CustomTokutenCellType.得点メッセージタイプ = CustomTokutenCellType.得点メッセージタイプ.配点)
        Dim intRow As Integer
        Dim intCol As Integer
        For intRow = intRow1 To intRow2
            For intCol = intCol1 To intCol2
                ' Optional arguments are passed on explicitly, so the range call's own defaults
                ' are the ones that apply.
                CustomCellSetTokuten(intRow, intCol, _
                                     FontName, FontSize, FontStyle, _
                                     Locked, TabStop, Haiten, Kesseki, MessageType)
            Next
        Next
    End Sub

    ''' <summary>
    ''' 評価用セルを設定します。
    ''' </summary>
    ''' <param name="intRow">開始行インデックス</param>
    ''' <param name="intCol">開始列インデックス</param>
    ''' <param name="FontName">表示フォント名</param>
    ''' <param name="FontSize">表示フォントサイズ</param>
    ''' <param name="FontStyle">表示フォントスタイル</param>
    ''' <param name="Locked">変更不可フラグ([通常:False][変更不可:True])</param>
    ''' <param name="TabStop">TAB移動可フラグ([通常:True][TAB移動不可:False])</param>
    ''' <param name="ClickChange">クリックにて値が変更されるか?</param>
    ''' <param name="Kesseki">欠席可否フラグ([不可:False(Default)][可:True])</param>
    ''' <remarks></remarks>
    Public Sub CustomCellSetHyoka(ByVal intRow As Integer, ByVal intCol As Integer, _
                                     ByVal FontName As String, ByVal FontSize As Single, ByVal FontStyle As System.Drawing.FontStyle, _
                                     ByVal Locked As Boolean, ByVal TabStop As Boolean, _
                                     Optional ByVal ClickChange As Boolean = False, _
                                     Optional ByVal Kesseki As Boolean = False)
        ' Evaluation cells are centred, single-line, IME-disabled and limited to one character.
        With ActiveSheet.Cells(intRow, intCol)
            .HorizontalAlignment = CellHorizontalAlignment.Center
            .VerticalAlignment = CellVerticalAlignment.Center
            .Font = New System.Drawing.Font(FontName, FontSize, FontStyle)
            '------------------------------------------------------
            Dim objCusCel As New CustomHyokaCellType
            objCusCel.TextOrientation = FarPoint.Win.TextOrientation.Horizontal
            objCusCel.Multiline = False
            objCusCel.WordWrap = False
            objCusCel.MaxLength = 1
            ' ClickChange and Kesseki are only stored on the cell type; how they act on clicks or
            ' entry is decided inside CustomHyokaCellType.
            objCusCel.ClickChange = ClickChange
            objCusCel.Kesseki = Kesseki
            .CellType = objCusCel
            '------------------------------------------------------
            .ImeMode = Windows.Forms.ImeMode.Disable
            .Locked = Locked
            .TabStop = TabStop
        End With

    End Sub
    ''' <summary>
    ''' Inclusive rectangle walk; ClickChange and Kesseki default to False here as in the
    ''' single-cell version.
    ''' </summary>
    Public Sub CustomCellSetHyoka(ByVal intRow1 As Integer, ByVal intCol1 As Integer, _
                                     ByVal intRow2 As Integer, ByVal intCol2 As Integer, _
                                     ByVal FontName As String, ByVal FontSize As Single, ByVal FontStyle As System.Drawing.FontStyle, _
                                     ByVal Locked As Boolean, ByVal TabStop As Boolean, _
                                     Optional ByVal ClickChange As Boolean = False, _
                                       Optional ByVal Kesseki As Boolean = False)
        Dim intRow As Integer
        Dim intCol As Integer
        For intRow = intRow1 To intRow2
            For intCol = intCol1 To intCol2
                ' Each cell gets its own CustomHyokaCellType, so CustomSetHyokaKesseki can later
                ' change cells one row at a time.
                CustomCellSetHyoka(intRow, intCol, _
                                     FontName, FontSize, FontStyle, _
                                     Locked, TabStop, ClickChange, Kesseki)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Walks every column of one row and sets Is欠席 on each evaluation or judgement cell type it
    ''' finds; cells of other types are left alone. Because it changes the cell type objects already
    ''' assigned, it only has an effect on cells that already hold one of those two types, such as
    ''' those set by CustomCellSetHyoka or CustomCellSetHyotei.
    ''' </summary>
    Public Sub CustomSetHyokaKesseki(ByVal intRow As Integer, ByVal blnKesseki As Boolean)
        Dim i As Integer
        Dim objHyokaCell As CustomHyokaCellType
        Dim objHyoteiCell As CustomHyoteiCellType
        For i = 0 To ActiveSheet.ColumnCount - 1
            ' For a cell with no cell type, CellType is Nothing and TypeOf evaluates to False, so
            ' such cells are skipped without error.
            If TypeOf ActiveSheet.Cells(intRow, i).CellType Is CustomHyokaCellType Then
                objHyokaCell = CType(ActiveSheet.Cells(intRow, i).CellType, CustomHyokaCellType)
                ' Only the flag on the cell type changes; the cell's text, colours and lock state
                ' are not touched here.
                objHyokaCell.Is欠席 = blnKesseki
            ElseIf TypeOf ActiveSheet.Cells(intRow, i).CellType Is CustomHyoteiCellType Then
                objHyoteiCell = CType(ActiveSheet.Cells(intRow, i).CellType, CustomHyoteiCellType)
                objHyoteiCell.Is欠席 = blnKesseki
            End If
        Next
    End Sub

    ''' <summary>
    ''' 判定用セルを設定します。
    ''' </summary>
    ''' <param name="intRow">開始行インデックス</param>
    ''' <param name="intCol">開始列インデックス</param>
    ''' <param name="FontName">表示フォント名</param>
    ''' <param name="FontSize">表示フォントサイズ</param>
    ''' <param name="FontStyle">表示フォントスタイル</param>
    ''' <param name="Locked">変更不可フラグ([通常:False][変更不可:True])</param>
    ''' <param name="TabStop">TAB移動可フラグ([通常:True][TAB移動不可:False])</param>
    ''' <remarks></remarks>
    Public Sub CustomCellSetHyotei(ByVal intRow As Integer, ByVal intCol As Integer, _
                                     ByVal FontName As String, ByVal FontSize As Single, ByVal FontStyle As System.Drawing.FontStyle, _
                                     ByVal Locked As Boolean, ByVal TabStop As Boolean)
        ' Judgement cells are centred, single-line, IME-disabled and limited to one character,
        ' like evaluation cells.
        With ActiveSheet.Cells(intRow, intCol)
            .HorizontalAlignment = CellHorizontalAlignment.Center
            .VerticalAlignment = CellVerticalAlignment.Center
            .Font = New System.Drawing.Font(FontName, FontSize, FontStyle)
            '------------------------------------------------------
            Dim objCusCel As New CustomHyoteiCellType
            objCusCel.TextOrientation = FarPoint.Win.TextOrientation.Horizontal
            objCusCel.Multiline = False
            objCusCel.WordWrap = False
            objCusCel.MaxLength = 1
            .CellType = objCusCel
            '------------------------------------------------------
            .ImeMode = Windows.Forms.ImeMode.Disable
            .Locked = Locked
            .TabStop = TabStop
        End With

    End Sub
    Public Sub CustomCellSetHyotei(ByVal intRow1 As Integer, ByVal intCol1 As Integer, _
                                     ByVal intRow2 As Integer, ByVal intCol2 As Integer, _
                                     ByVal FontName As String, ByVal FontSize As Single, ByVal FontStyle As System.Drawing.FontStyle, _
                                     ByVal Locked As Boolean, ByVal TabStop As Boolean)

        Dim intRow As Integer
        Dim intCol As Integer
        For intRow = intRow1 To intRow2
            For intCol = intCol1 To intCol2
                ' Inclusive rectangle walk calling the single-cell judgement setter for each cell.
                CustomCellSetHyotei(intRow, intCol, _
                                     FontName, FontSize, FontStyle, _
                                     Locked, TabStop)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Header cells are always locked, out of the tab order and IME-disabled, with Multiline off
    ''' and an effectively unlimited MaxLength.
    ''' </summary>
    Public Sub CustomCellSetHeader(ByVal intRow As Integer, ByVal intCol As Integer, _
                             ByVal HorizontalAlignment As CellHorizontalAlignment, _
                             ByVal VerticalAlignment As CellVerticalAlignment, _
                             ByVal TextOrientation As FarPoint.Win.TextOrientation, _
                             ByVal WordWrap As Boolean, _
                             ByVal FontName As String, _
                             ByVal FontSize As Single, _
                             ByVal FontStyle As System.Drawing.FontStyle)
        With ActiveSheet.Cells(intRow, intCol)
            .HorizontalAlignment = HorizontalAlignment
            .VerticalAlignment = VerticalAlignment
            '----------------------------------------------------------------
            Dim celType As New CustomHeaderCellType
            celType.TextOrientation = TextOrientation
            celType.Multiline = False
            celType.WordWrap = WordWrap
            celType.MaxLength = Short.MaxValue
            .CellType = celType
            '----------------------------------------------------------------
            .Font = New System.Drawing.Font(FontName, FontSize, FontStyle)
            .ImeMode = Windows.Forms.ImeMode.Disable
            .Locked = True
            .TabStop = False
            ' BackColor is read from the newly created cell type, so the cell's background matches
            ' whatever default colour CustomHeaderCellType carries; the caller cannot supply a
            ' colour.
            .BackColor = celType.DefaultBackColor
        End With

    End Sub
    ''' <summary>
    ''' Inclusive rectangle walk calling the single-cell header setter for each cell.
    ''' </summary>
    Public Sub CustomCellSetHeader(ByVal intRow1 As Integer, ByVal intCol1 As Integer, _
                            ByVal intRow2 As Integer, ByVal intCol2 As Integer, _
                             ByVal HorizontalAlignment As CellHorizontalAlignment, _
                             ByVal VerticalAlignment As CellVerticalAlignment, _
                             ByVal TextOrientation As FarPoint.Win.TextOrientation, _
                             ByVal WordWrap As Boolean, _
                             ByVal FontName As String, _
                             ByVal FontSize As Single, _
                             ByVal FontStyle As System.Drawing.FontStyle)
        Dim intRow As Integer
        Dim intCol As Integer
        For intRow = intRow1 To intRow2
            For intCol = intCol1 To intCol2
                ' Each cell receives its own header cell type and therefore its own copy of the
                ' default background colour.
                CustomCellSetHeader(intRow, intCol, _
                                     HorizontalAlignment, VerticalAlignment, TextOrientation, WordWrap, _
                                     FontName, FontSize, FontStyle)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Neither vertical alignment nor text orientation is set here; both stay at
    ''' CustomVerticalCellType's defaults. There is no range overload for this kind of cell, so
    ''' callers loop themselves.
    ''' </summary>
    Public Sub CustomCellSetVertical(ByVal intRow As Integer, ByVal intCol As Integer, _
                             ByVal HorizontalAlignment As CellHorizontalAlignment, _
                             ByVal Multiline As Boolean, _
                             ByVal WordWrap As Boolean, _
                             ByVal FontName As String, _
                             ByVal FontSize As Single, _
                             ByVal FontStyle As System.Drawing.FontStyle, _
                             ByVal ImeMode As System.Windows.Forms.ImeMode, _
                             ByVal Locked As Boolean, _
                             ByVal TabStop As Boolean)
        With ActiveSheet.Cells(intRow, intCol)
            .HorizontalAlignment = HorizontalAlignment
            '----------------------------------------------------------------
            Dim celType As New CustomVerticalCellType
            celType.Multiline = Multiline
            celType.WordWrap = WordWrap
            celType.MaxLength = Short.MaxValue
            .CellType = celType
            '----------------------------------------------------------------
            .Font = New System.Drawing.Font(FontName, FontSize, FontStyle)
            .ImeMode = ImeMode
            .Locked = Locked
            .TabStop = TabStop
        End With

    End Sub

    ''' <summary>
    ''' Marks a whole row with the Color_転出 colour and blocks the user from it: every cell in
    ''' columns 0 to ColumnCount - 1 gets that BackColor, Locked True and TabStop False, whatever
    ''' its cell type.
    ''' </summary>
    Public Sub CustomSetTensyutu(ByVal intRow As Integer)
        Dim i As Integer
        Dim objTextCell As CustomTextCellType
        For i = 0 To ActiveSheet.ColumnCount - 1
            ' Text cell types also have DefaultBackColor changed, so the cell type's own default
            ' agrees with the new BackColor. Other custom types, such as CustomNumberCellType,
            ' keep their existing DefaultBackColor. A cell whose CellType is Nothing fails this
            ' test but is still recoloured below.
            If TypeOf ActiveSheet.Cells(intRow, i).CellType Is CustomTextCellType Then
                objTextCell = CType(ActiveSheet.Cells(intRow, i).CellType, CustomTextCellType)
                objTextCell.DefaultBackColor = Color_転出
            End If
            ' These three writes sit outside the If and run for every column, so non-text cells
            ' are recoloured and locked too. Nothing in this class reverses them; undoing the
            ' change means reapplying the original cell settings.
            ActiveSheet.Cells(intRow, i).BackColor = Color_転出
            ActiveSheet.Cells(intRow, i).Locked = True
            ActiveSheet.Cells(intRow, i).TabStop = False
        Next
    End Sub

    ''' <summary>
    ''' Casts the cell's existing type to TextCellType and changes its FocusPosition in place. The
    ''' cell must already hold a TextCellType or a subclass of it. Any other type throws
    ''' InvalidCastException, and a cell with no cell type gives Nothing, which throws on the
    ''' assignment below.
    ''' </summary>
    Public Sub CustomCellSetFocusPosition(ByVal intRow As Integer, ByVal intCol As Integer, ByVal intPosition As FarPoint.Win.Spread.CellType.EditorFocusCursorPosition)
        Dim objText As FarPoint.Win.Spread.CellType.TextCellType
        objText = CType(ActiveSheet.Cells(intRow, intCol).CellType, FarPoint.Win.Spread.CellType.TextCellType)
        ' Changing the object in place affects every cell that holds this same instance; cells
        ' configured by the setters in this class each hold their own.
        objText.FocusPosition = intPosition
    End Sub
    Public Sub CustomCellSetFocusPosition(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, ByVal intPosition As FarPoint.Win.Spread.CellType.EditorFocusCursorPosition)
        Dim i, j As Integer
        For i = intRow1 To intRow2
            For j = intCol1 To intCol2
                ' A cell in the range without a text-based cell type throws and stops the loop
                ' there, leaving later cells unchanged.
                CustomCellSetFocusPosition(i, j, intPosition)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the cell's border as a new LineBorder. Its colour is always the new Color, and its
    ''' thickness is inherited from an existing LineBorder when the cell has one.
    ''' </summary>
    Public Sub CustomCellSetLine(ByVal intRow As Integer, _
                                     ByVal intCol As Integer, _
                                     ByVal Color As System.Drawing.Color, _
                                     ByVal LineSize As Integer, _
                                     ByVal Left As Boolean, _
                                     ByVal Top As Boolean, _
                                     ByVal Right As Boolean, _
                                     ByVal Bottom As Boolean)
        Dim objLine As FarPoint.Win.LineBorder = Nothing
        Dim LB As Boolean
        Dim LL As Boolean
        Dim LR As Boolean
        Dim LT As Boolean
        ' Only an existing LineBorder is reused. Any other border type, or no border, falls
        ' through to a new LineBorder built from LineSize.
        If ActiveSheet.Cells(intRow, intCol).Border IsNot Nothing Then
            If TypeOf ActiveSheet.Cells(intRow, intCol).Border Is FarPoint.Win.LineBorder Then
                objLine = CType(ActiveSheet.Cells(intRow, intCol).Border, FarPoint.Win.LineBorder)
            End If
        End If

        If objLine Is Nothing Then
            ' This temporary border only supplies Thickness below; its side flags are never used.
            objLine = New FarPoint.Win.LineBorder(Color, LineSize, False, False, False, False)
        End If

        ' Each side is drawn only when it is requested and LineSize is nonzero. LineSize 0 turns
        ' all four sides off, which clears the cell's lines while an old LineBorder's thickness is
        ' carried over.
        If Left = True Then
            If Not LineSize = 0 Then
                LL = True
            Else
                LL = False
            End If
        Else
            LL = False
        End If

        If Top = True Then
            If Not LineSize = 0 Then
                LT = True
            Else
                LT = False
            End If
        Else
            LT = False
        End If

        If Right = True Then
            If Not LineSize = 0 Then
                LR = True
            Else
                LR = False
            End If
        Else
            LR = False
        End If

        If Bottom = True Then
            If Not LineSize = 0 Then
                LB = True
            Else
                LB = False
            End If
        Else
            LB = False
        End If

        ' Existing sides are replaced, not merged. A cell with a thickness-2 LineBorder on its
        ' left, called with LineSize 1 and only Top True, ends up with a thickness-2 border drawn
        ' only on top. So LineSize sets the thickness only for cells without a prior LineBorder.
        ActiveSheet.Cells(intRow, intCol).Border = New FarPoint.Win.LineBorder(Color, _
                                                   objLine.Thickness, LL, _
                                                   LT, LR, LB)


    End Sub
    ''' <summary>
    ''' Applies the same border settings to each cell of the inclusive rectangle. An edge between
    ''' neighbouring cells is set on each of them separately, because each call writes only its own
    ''' cell.
    ''' </summary>
    Public Sub CustomCellSetLine(ByVal intRow1 As Integer, _
                                 ByVal intCol1 As Integer, _
                                 ByVal intRow2 As Integer, _
                                 ByVal intCol2 As Integer, _
                                 ByVal Color As System.Drawing.Color, _
                                 ByVal LineSize As Integer, _
                                 ByVal Left As Boolean, _
                                 ByVal Top As Boolean, _
                                 ByVal Right As Boolean, _
                                 ByVal Bottom As Boolean)
        Dim Row, Col As Integer
        For Row = intRow1 To intRow2
            For Col = intCol1 To intCol2
                ' Because each cell keeps its own previous thickness, a range can end up with
                ' mixed thicknesses even though one LineSize is passed.
                CustomCellSetLine(Row, Col, _
                                  Color, _
                                  LineSize, _
                                  Left, _
                                  Top, _
                                  Right, _
                                  Bottom)
            Next
        Next
    End Sub
End Class
