' Restores a cell value for undo and redo, then re-runs the control's deactivate, validate and
' reactivate steps on that cell. It also declares a nested vertical-text renderer, the event
' delegate types and the option enums, plus several text cell types that check pasted score, grade
' and evaluation strings. Undo and UndoEx share one sequence. They leave edit mode, write the
' value only into an unlocked cell, raise CustomKessekiUnset when a "欠" cell receives anything
' else, and raise CustomUndoRedo before the cell is revalidated. The enums give many alias names
' that collapse onto a few underlying values, so code comparing them sees only those values.
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.UpdateMode
Imports FarPoint.Win.Spread.JSchedule
Partial Public Class ComSpread
    Inherits FarPoint.Win.Spread.FpSpread

    ''' <summary>
    ''' A Nothing value is restored as an empty string, so the cell is cleared rather than left as
    ''' it is. For a locked cell nothing is written and no event is raised, but the header and
    ''' activation steps below still run.
    ''' </summary>
    Public Sub Undo(prmRow As Integer, prmCol As Integer, prmValue As Object)
        Dim strValue As String = String.Empty
        Dim args As CustomCellEventArgs

        If Not prmValue Is Nothing Then strValue = prmValue.ToString()
        ' Edit mode is ended first so that no in-cell editor is still open when the cell value is
        ' replaced below.
        Me.EditMode = False
        If Not Me.ActiveSheet.Cells(prmRow, prmCol).Locked Then
            ' CustomKessekiUnset fires only on a change away from "欠". Restoring "欠" onto a "欠"
            ' cell, or any value onto a cell showing something else, raises nothing. The check
            ' reads the displayed Text before the new Value is assigned.
            If Me.ActiveSheet.Cells(prmRow, prmCol).Text = "欠" Then
                If Not strValue = "欠" Then
                    args = New CustomCellEventArgs(prmRow, prmCol)
                    RaiseEvent CustomKessekiUnset(Me, args)
                End If
            End If
            ' _CellValue and the CustomUndoRedo handlers both receive the new string before it is
            ' stored, so handlers run while the cell still holds the old value.
            _CellValue = strValue
            RaiseEvent CustomUndoRedo(prmRow, prmCol, strValue)
            Me.ActiveSheet.Cells(prmRow, prmCol).Value = strValue
        End If
        ' Header highlighting is removed first and redrawn last, bracketing the deactivate,
        ' validate and reactivate sequence on the same cell. This runs whether or not the cell was
        ' locked.
        Me.DehilightHeader()
        Me.CustomSetActiveCell(prmRow, prmCol, False)
        Me.DoValidatingEvent()
        Me.CustomSetActiveCell(prmRow, prmCol, True)
        Me.HilightHeader()
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Runs the same sequence as Undo, then puts the caret of the reactivated editor at
    ''' prmSelStart. A negative prmSelStart skips caret placement.
    ''' </summary>
    Public Sub UndoEx(prmRow As Integer, prmCol As Integer, prmValue As Object, prmSelStart As Integer)
        Dim strValue As String = String.Empty
        Dim args As CustomCellEventArgs
        Dim editor As GeneralEditor

        If Not prmValue Is Nothing Then strValue = prmValue.ToString()
        Me.EditMode = False
        If Not Me.ActiveSheet.Cells(prmRow, prmCol).Locked Then
            If Me.ActiveSheet.Cells(prmRow, prmCol).Text = "欠" Then
                If Not strValue = "欠" Then
                    args = New CustomCellEventArgs(prmRow, prmCol)
                    RaiseEvent CustomKessekiUnset(Me, args)
                End If
            End If
            _CellValue = strValue
            RaiseEvent CustomUndoRedo(prmRow, prmCol, strValue)
            Me.ActiveSheet.Cells(prmRow, prmCol).Value = strValue
        End If
        Me.DehilightHeader()
        Me.CustomSetActiveCell(prmRow, prmCol, False)
        Me.DoValidatingEvent()
        Me.CustomSetActiveCell(prmRow, prmCol, True)
        Me.HilightHeader()
        Me.Focus()
        If prmSelStart >= 0 Then
            ' EditingControl must be a GeneralEditor here, because DirectCast throws
            ' InvalidCastException for any other control type.
            editor = DirectCast(Me.EditingControl, GeneralEditor)
            editor.SelectionStart = prmSelStart
        End If
    End Sub

    ''' <summary>
    ''' Paints the base cell with a Nothing value, so TextCellType supplies only the background and
    ''' decoration, and then draws the text itself vertically.
    ''' </summary>
    Public Class SpreadCustomRenderer
        Inherits FarPoint.Win.Spread.CellType.TextCellType

        Public Overrides Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
            MyBase.PaintCell(g, r, appearance, Nothing, isSelected, isLocked, zoomFactor)

            Using b As SolidBrush = New SolidBrush(appearance.ForeColor)
                Dim sf As StringFormat = New StringFormat
                sf.Alignment = StringAlignment.Near
                sf.LineAlignment = StringAlignment.Center
                ' Vertical plus right-to-left lays characters top to bottom, with successive
                ' columns running from the right edge leftward.
                sf.FormatFlags = StringFormatFlags.DirectionRightToLeft Or StringFormatFlags.DirectionVertical
                ' Only String values are drawn; a number or any other object leaves the cell
                ' showing just its background.
                If TypeOf value Is String Then
                    g.DrawString(value.ToString(), appearance.Font, b, New RectangleF(r.X, r.Y, r.Width, r.Height), sf)
                End If
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' Handler signatures for the control's custom events. Most follow the sender-plus-arguments
    ''' pattern. The two Costom context-menu handlers take no parameters, the first and last cell
    ''' action handlers take only the sender, and the context-menu-open handler takes only its
    ''' argument object.
    ''' </summary>
    Public Delegate Sub CellRightClickBeforeEventHandler(sender As Object, e As CellRightClickBeforeEventArgs)
    Public Delegate Sub CostomContextMenuClickedEventHandler()
    Public Delegate Sub CostomContextMenuLastWeekEventHandler()
    Public Delegate Sub CustomActiveCellChangedEventHandler(sender As Object, e As CustomCellEventArgs)
    Public Delegate Sub CustomCellCheckedChangedEventHandler(sender As Object, e As EventArgs)
    Public Delegate Sub CustomCellSelectedIndexChangedEventHandler(sender As Object, e As EventArgs)
    Public Delegate Sub CustomContextMenuOpenEventHandler(e As ContextMenuOpenEventArg)
    Public Delegate Sub CustomEditingControlClickEventHandler(sender As Object, e As EventArgs)
    Public Delegate Sub CustomEditingControlDoubleClickEventHandler(sender As Object, e As EventArgs)
    Public Delegate Sub CustomEditingControlKeyDownEventHandler(sender As Object, e As KeyEventArgs)
    Public Delegate Sub CustomEditingControlKeyPressEventHandler(sender As Object, e As KeyPressEventArgs)
    Public Delegate Sub CustomFirstCellActionHEventHandler(sender As Object)
    Public Delegate Sub CustomFirstCellActionVEventHandler(sender As Object)
    Public Delegate Sub CustomKessekiSetEventHandler(sender As Object, e As CustomCellEventArgs)
    Public Delegate Sub CustomKessekiUnsetEventHandler(sender As Object, e As CustomCellEventArgs)
    Public Delegate Sub CustomKeyActionEventHandler(sender As Object, e As CustomKeyActionEventArgs)
    Public Delegate Sub CustomLastCellActionHEventHandler(sender As Object)
    Public Delegate Sub CustomLastCellActionVEventHandler(sender As Object)
    Public Delegate Sub CustomMantenSetEventHandler(sender As Object, e As CustomCellEventArgs)
    Public Delegate Sub CustomTenkeyMovedEventHandler(sender As Object, e As CustomCellEventArgs)
    ''' <summary>
    ''' Matches the RaiseEvent in Undo and UndoEx: it carries the row, the column and the restored
    ''' string, with no sender.
    ''' </summary>
    Public Delegate Sub CustomUndoRedoEventHandler(intRow As Integer, intCol As Integer, strValue As String)
    Public Delegate Sub PasteCheckEventHandler(sender As Object, e As PasteCheckEventArgs)
    Public Delegate Sub PasteEnabledCheckEventHandler(sender As Object, e As PasteItemCheckEventArgs)
    Public Delegate Sub PasteEnabledCheckRowEventHandler(sender As Object, e As PasteItemCheckEventArgs)
    Public Delegate Sub PasteItemAfterEventHandler(sender As Object, e As PasteItemAfterEventArgs)
    Public Delegate Sub PasteItemBeforeCheckEventHandler(sender As Object, e As PasteItemCheckEventArgs)
    Public Delegate Sub PasteItemBeforeEventHandler(sender As Object, e As PasteItemBeforeEventArgs)
    Public Delegate Sub PasteItemCheck2EventHandler(sender As Object, e As PasteItemCheckEventArgs)
    Public Delegate Sub PasteItemCheckEventHandler(sender As Object, e As PasteItemCheckEventArgs)
    Public Delegate Sub PasteItemExecEventHandler(sender As Object, e As PasteItemExecEventArgs)
    Public Delegate Sub PastePositionEventHandler(sender As Object, e As PastePositionEventArgs)

#Region "前処理"
    Public Enum Enmメニュー種類
        通常 = 0
        EXCELからの貼り付けあり = 1
        コピーのみ = 2
    End Enum

    ''' <summary>
    ''' Only two distinct values exist: 右 is 0 and 下 is 1, and every other member is an alias of one
    ''' of them. For example 左, なし and Enter equal 0, while 上 and Excel equal 1. A comparison or
    ''' Select Case therefore cannot tell an alias from its target, and Enum.ToString on such a
    ''' value may return any name sharing it.
    ''' </summary>
    Public Enum カーソル方向
        右
        下
        '画面側の別名（右＝横方向、下＝縦方向。移動なしの指定は既定の右）
        Right = 右
        右へ = 右
        右方向 = 右
        右左 = 右
        左 = 右
        前 = 右
        前後セル = 右
        次の列 = 右
        Tab_ENTER = 右
        Enter = 右
        標準 = 右
        通常 = 右
        カーソル移動 = 右
        なし = 右
        Non = 右
        制御しない = 右
        アクティブセル移動なし = 右
        Down = 下
        上 = 下
        右下 = 下
        選択列左上 = 下
        Excel = 下
    End Enum

    ''' <summary>
    ''' Has four distinct values, 0 to 3, and every later member is an alias. None and Skip equal 0,
    ''' TopLeft equals 1, 先頭列 and 先頭行 equal 2, and Row equals 3, so code branching on this enum
    ''' treats those names identically.
    ''' </summary>
    Public Enum 先頭セルアクション
        実行 = 0
        先頭セルイベント実行 = 1
        先頭行列イベント実行 = 2
        同一行列実行 = 3
        '画面側の別名（なし・既定は実行、止まる指定は先頭セルイベント実行）
        ACTION_NON = 実行
        None = 実行
        なし = 実行
        無し = 実行
        処理なし = 実行
        指定しない = 実行
        未指定 = 実行
        未設定 = 実行
        初期値 = 実行
        標準動作 = 実行
        通常 = 実行
        無効 = 実行
        選択 = 実行
        選択しない = 実行
        クリア = 実行
        FPSpread = 実行
        SetActivePassing = 実行
        Skip = 実行
        タブキーの方向と同じ = 実行
        A列先頭 = 実行
        何もしない = 先頭セルイベント実行
        TopLeft = 先頭セルイベント実行
        アクティブセル = 先頭セルイベント実行
        シート外 = 先頭セルイベント実行
        先頭セルへ = 先頭セルイベント実行
        セル先頭へ移動 = 先頭セルイベント実行
        セル内先頭 = 先頭セルイベント実行
        左端 = 先頭セルイベント実行
        入力行コピー = 先頭セルイベント実行
        先頭列 = 先頭行列イベント実行
        先頭行 = 先頭行列イベント実行
        先頭行指定 = 先頭行列イベント実行
        Row = 同一行列実行
        列内 = 同一行列実行
        基準行 = 同一行列実行
    End Enum

    ''' <summary>
    ''' Mirrors 先頭セルアクション with values 0 to 3. None, Non and FPSpread equal 0, BottomRight and [Stop]
    ''' equal 1, 最終行指定 equals 2, and Row equals 3. Stop is bracketed because it is a Visual Basic
    ''' keyword.
    ''' </summary>
    Public Enum 最終セルアクション
        実行 = 0
        最終セルイベント実行 = 1
        最終行列イベント実行 = 2
        同一行列実行 = 3
        '画面側の別名（なし・既定は実行、止まる指定は最終セルイベント実行）
        ACTION_NON = 実行
        None = 実行
        Non = 実行
        なし = 実行
        無し = 実行
        処理なし = 実行
        指定しない = 実行
        未指定 = 実行
        未設定 = 実行
        初期値 = 実行
        標準動作 = 実行
        通常 = 実行
        無効 = 実行
        選択しない = 実行
        クリア = 実行
        FPSpread = 実行
        タブキー = 実行
        A列最終 = 実行
        先頭セル = 実行
        数変わらず = 実行
        行追加なし = 実行
        何もしない = 最終セルイベント実行
        BottomRight = 最終セルイベント実行
        [Stop] = 最終セルイベント実行
        カレント = 最終セルイベント実行
        シート外 = 最終セルイベント実行
        最終セルへ = 最終セルイベント実行
        右端 = 最終セルイベント実行
        最終行指定 = 最終行列イベント実行
        Row = 同一行列実行
        列内 = 同一行列実行
        基準行 = 同一行列実行
    End Enum

    ''' <summary>
    ''' Has eleven distinct values, 0 to 10, and the aliases after the first block map onto them.
    ''' For instance ENTERキーの方向Down and ForwardOnColumn equal 4, BackwardOnRowAndSheet equals 2,
    ''' 移動しない_コマンド実行 equals 9 and 右下 equals 10. No alias maps to the 循環なし values 5 to 8.
    ''' </summary>
    Public Enum 移動方向
        なし = 0
        循環あり_右 = 1
        循環あり_左 = 2
        循環あり_上 = 3
        循環あり_下 = 4
        循環なし_右 = 5
        循環なし_左 = 6
        循環なし_上 = 7
        循環なし_下 = 8
        イベント = 9
        循環あり_下_右 = 10
        '画面側の別名
        無し = なし
        FPSpread = なし
        セル内タブ = なし
        セル内シフトタブ = なし
        移動しない_コマンド実行 = イベント
        右 = 循環あり_右
        Right = 循環あり_右
        右へ移動 = 循環あり_右
        右方向 = 循環あり_右
        移動_右 = 循環あり_右
        右折返し = 循環あり_右
        右改行 = 循環あり_右
        RightWrap = 循環あり_右
        TabRight = 循環あり_右
        次 = 循環あり_右
        次の列へ移動 = 循環あり_右
        設定方向 = 循環あり_右
        入力順Z = 循環あり_右
        ENTERキーの方向Right = 循環あり_右
        ENTERキーの方向TEnter = 循環あり_右
        ForwardOnRowAndSheet = 循環あり_右
        左 = 循環あり_左
        Left = 循環あり_左
        移動_左 = 循環あり_左
        左折返し = 循環あり_左
        前 = 循環あり_左
        前の列へ移動 = 循環あり_左
        入力順S = 循環あり_左
        ENTERキーの方向Left = 循環あり_左
        ENTERキーの方向ShiftTEnter = 循環あり_左
        BackwardOnRowAndSheet = 循環あり_左
        上 = 循環あり_上
        Up = 循環あり_上
        上へ移動 = 循環あり_上
        上方向 = 循環あり_上
        移動_上 = 循環あり_上
        上折返し = 循環あり_上
        ENTERキーの方向Up = 循環あり_上
        BackwardOnColumn = 循環あり_上
        下 = 循環あり_下
        Down = 循環あり_下
        下へ移動 = 循環あり_下
        下方向 = 循環あり_下
        移動_下 = 循環あり_下
        下折返し = 循環あり_下
        縦方向 = 循環あり_下
        入力順X = 循環あり_下
        ENTERキーの方向Down = 循環あり_下
        ForwardOnColumn = 循環あり_下
        右下 = 循環あり_下_右
    End Enum

#End Region
End Class

''' <summary>
''' A score cell that accepts empty text, "欠" when Kesseki is set, or a whole number from 0 to
''' Haiten.
''' </summary>
Public Class CustomTokutenCellType
    Inherits CustomTextCellType
    ''' <summary>
    ''' Haiten starts at -1, so until a caller sets it no number passes CheckPasteString. The range
    ''' 0 to -1 is empty, which leaves only empty text and "欠" accepted.
    ''' </summary>
    Public Sub New()
        Me.Kesseki = True
        Me.MessageType = 得点メッセージタイプ.配点
        Me.Haiten = -1
    End Sub
    Public Property Kesseki As Boolean
    Public Property MessageType As 得点メッセージタイプ
    Public Property Haiten As Integer

    Public Function CheckPasteString(strValue As String) As Boolean
        ' Null or empty text passes before any other check, whatever Haiten and Kesseki hold.
        If String.IsNullOrEmpty(strValue) Then Return True
        If Me.Kesseki Then
            If strValue = "欠" Then Return True
        End If

        ' Length is compared with the digit count of Haiten before parsing. With Haiten 100 the
        ' limit is 3 characters, so "0100" fails here even though it equals 100, while "-5" passes
        ' this step and fails the range test. Integer.TryParse with default styles also allows
        ' surrounding whitespace, so " 50" fits in 3 characters and is accepted.
        If strValue.Length > Me.Haiten.ToString.Length Then Return False
        Dim intValue As Integer
        If Not Integer.TryParse(strValue, intValue) Then Return False
        If Not ((intValue >= 0) AndAlso (intValue <= Me.Haiten)) Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Only two distinct values exist: 配点 is 0 and Ｎ以下の数値 is 1, and なし and 標準 both equal 0.
    ''' </summary>
    Public Enum 得点メッセージタイプ
        配点
        Ｎ以下の数値
        なし = 配点
        標準 = 配点
    End Enum


End Class

''' <summary>
''' An evaluation cell whose paste check maps letters or digits onto A, B or C.
''' </summary>
Public Class CustomHyokaCellType
    Inherits CustomTextCellType
    Public Sub New()
        Me.Kesseki = True
        Me.ClickChange = False
        Me.Is欠席 = False
        _HyokaString = Nothing
        Me.NextCell = False
        Me.DynamicChange = True
        Me.SpaceKeyIsHyokaA = True

        ' The list holds nine entries in groups of three: A a 3, B b 2 and C c 1. CheckPasteString
        ' maps by index, so the order of these Add calls decides which input gives which letter.
        _HyokaString = New List(Of String)
        _HyokaString.Add("A") : _HyokaString.Add("a") : _HyokaString.Add("3")
        _HyokaString.Add("B") : _HyokaString.Add("b") : _HyokaString.Add("2")
        _HyokaString.Add("C") : _HyokaString.Add("c") : _HyokaString.Add("1")
    End Sub

    Private _HyokaString As List(Of String)

    Public Property Kesseki As Boolean
    Public Property ClickChange As Boolean
    Public Property Is欠席 As Boolean
    Public Property NextCell As Boolean
    Public Property DynamicChange As Boolean
    Public Property SpaceKeyIsHyokaA As Boolean

    Public Function CheckPasteString(strValue As String, ByRef strResult As String) As Boolean
        ' strResult is cleared first, so it stays empty both on rejection and for empty input.
        strResult = String.Empty

        If String.IsNullOrEmpty(strValue) Then Return True

        ' Full-width characters are narrowed first, so "Ｂ" becomes "B" and "２" becomes "2" before
        ' the lookup.
        strValue = StrConv(strValue, VbStrConv.Narrow)
        If Me.Kesseki Then
            ' With Kesseki off, "欠" falls through to the list lookup, is not found, and is
            ' rejected.
            If strValue = "欠" Then
                strResult = strValue
                Return True
            End If
        End If

        ' IndexOf matches whole entries exactly and case-sensitively, so "AB" or "4" returns -1.
        ' For example "２" narrows to "2", which is index 5, giving "B".
        Dim intNo As Integer = _HyokaString.IndexOf(strValue)
        If intNo = -1 Then Return False


        ' Indexes 0 to 2 give A and 3 to 5 give B. Case Else sees only 6 to 8, because -1 has
        ' already returned.
        Select Case intNo
            Case 0, 1, 2
                strResult = "A"
            Case 3, 4, 5
                strResult = "B"
            Case Else
                strResult = "C"
        End Select

        Return True
    End Function

End Class

''' <summary>
''' A grade cell limited to one character.
''' </summary>
Public Class CustomHyoteiCellType
    Inherits CustomTextCellType
    Public Sub New()
        Me.Is欠席 = False
        Me.MaxLength = 1
    End Sub

    Public Property Is欠席 As Boolean

    ''' <summary>
    ''' Accepts empty text, "欠" regardless of any flag, or a single digit from 0 to 9.
    ''' </summary>
    Public Function CheckPasteString(strValue As String) As Boolean

        If String.IsNullOrEmpty(strValue) Then Return True
        If strValue = "欠" Then Return True
        ' IsNumeric filters before CInt, so non-numeric text returns False instead of throwing.
        ' The length test then rejects multi-character numbers such as "10" or "-1".
        If Not IsNumeric(strValue) Then Return False

        If Not (strValue.Length = 1) Then Return False
        If Not ((CInt(strValue) >= 0) AndAlso (CInt(strValue) <= 9)) Then Return False

        Return True
    End Function
End Class

Public Class CustomHeaderCellType
    Inherits CustomTextCellType
    Public Sub New()
        ' Presets DefaultBackColor with the shared header color; nothing else differs from
        ' CustomTextCellType.
        Me.DefaultBackColor = ComShare.CS.clsCst.Color_ヘッダ
    End Sub
End Class

''' <summary>
''' Draws its own background and vertical text instead of calling the base painter.
''' </summary>
Public Class CustomVerticalCellType
    Inherits FarPoint.Win.Spread.CellType.TextCellType


    Public Sub New()
        Me.DefaultBackColor = New Color()
    End Sub

    Public Overloads Property DefaultBackColor() As Color
        Get
            Return m_DefaultBackColor
        End Get
        Set(value As Color)
            m_DefaultBackColor = value
        End Set
    End Property
    ''' <summary>
    ''' Hidden from debugger variable windows; the DefaultBackColor property above is its only
    ''' accessor.
    ''' </summary>
    <DebuggerBrowsable(DebuggerBrowsableState.Never)> _
    Private m_DefaultBackColor As Color

    Public Overrides Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)

        Using b As SolidBrush = New SolidBrush(appearance.BackColor)
            g.FillRectangle(b, r)
        End Using

        Dim sf As StringFormat = New StringFormat
        sf.FormatFlags = StringFormatFlags.DirectionVertical
        ' Right-to-left is added for center and right alignment, so columns start at the right
        ' edge of the layout rectangle. Left alignment keeps left-to-right columns.
        If appearance.HorizontalAlignment <> CellHorizontalAlignment.Left Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.DirectionRightToLeft

        If Not value Is Nothing Then
            Dim cellFont As Font
            ' Font size is multiplied by zoomFactor, so 10 pt at zoom 1.5 becomes 15 pt. The
            ' measurement below uses this scaled font.
            cellFont = New Font(appearance.Font.FontFamily, appearance.Font.Size * zoomFactor, appearance.Font.Style)
            Dim size As SizeF = g.MeasureString(value.ToString(), cellFont, r.Size, sf)
            ' colspace shifts the layout rectangle right and colspaceR trims its width. Right
            ' alignment trims 7 pixels times zoom from the right. In a 40-pixel cell with
            ' 20-pixel-wide text, center trims 10, so the right-to-left text spans 10 to 30. Left
            ' shifts the start by 10 with left-to-right text, so it also spans 10 to 30.
            Dim colspaceR As Single = 7 * zoomFactor
            Dim colspace As Single = 0
            If appearance.HorizontalAlignment <> CellHorizontalAlignment.Right Then
                If appearance.HorizontalAlignment = CellHorizontalAlignment.Center Then
                    colspace = 0
                    colspaceR = (r.Width - size.Width) / 2
                Else

                    colspace = (r.Width - size.Width) / 2
                    colspaceR = 0
                End If
            End If

            Using b As SolidBrush = New SolidBrush(appearance.ForeColor)
                g.DrawString(value.ToString(), cellFont, b, New RectangleF(r.Location.X + colspace, r.Location.Y, r.Width - colspaceR, r.Height), sf)
            End Using
        End If
    End Sub
End Class
