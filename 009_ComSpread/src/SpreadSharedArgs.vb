' Defines the event-argument classes that a spreadsheet-style grid passes to its handlers for
' pasting, cell right-clicks, context-menu opening, custom key actions and plain cell events. Each
' class takes its values through its constructor and keeps them in private fields behind
' properties. Most positions are read-only. Some classes also expose settable members (Cancel,
' PasteValue, PasteRow/PasteCol), so a handler can write values back into the same object for the
' code that raised the event to read. The two per-item paste classes also unwrap multi-line values
' enclosed in double quotes when they are constructed.
Imports System.Windows.Forms

''' <summary>
''' 貼り付け確認用イベント引数
''' </summary>
Public Class PasteCheckEventArgs
    Inherits System.EventArgs
    '貼り付け行
    Private mintPasteRows As Integer = 0
    '貼り付け列数
    Private mintPasteCols As Integer = 0
    '貼り付け情報
    Private mstrLines() As String = Nothing
    '処理キャンセル
    Private mblnCancel As Boolean = False
#Region "プロパティ"
    ''' <summary>
    ''' 貼り付ける行数-読取専用
    ''' </summary>
    Public ReadOnly Property PasteRows() As Integer
        Get
            ' Fixed at construction to the number of elements in the line array.
            Return mintPasteRows
        End Get
    End Property
    ''' <summary>
    ''' 貼り付ける列数-読取専用
    ''' </summary>
    Public ReadOnly Property PasteCols() As Integer
        Get
            Return mintPasteCols
        End Get
    End Property
    ''' <summary>
    ''' 貼り付け情報
    ''' </summary>
    Public ReadOnly Property PasteLines() As String()
        Get
            ' Returns the very array given to the constructor, not a copy, so a handler that
            ' changes an element changes what the caller's array holds.
            Return mstrLines
        End Get
    End Property
    ''' <summary>
    ''' 貼り付けキャンセル
    ''' </summary>
    Public Property Cancel() As Boolean
        Get
            Return mblnCancel
        End Get
        Set(ByVal value As Boolean)
            ' Starts False and changes only when something sets it.
            mblnCancel = value
        End Set
    End Property
#End Region
#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="strLines"></param>
    Public Sub New(ByVal strLines() As String, ByVal intCols As Integer)

        ' The row count is the array length, including any empty trailing element. For example,
        ' {"a", "b", ""} gives 3 rows. A Nothing array throws NullReferenceException here.
        mintPasteRows = strLines.Length
        ' The column count is taken as given and is not worked out from the contents of the lines.
        mintPasteCols = intCols
        mstrLines = strLines

    End Sub
#End Region
End Class


''' <summary>
''' 貼り付け位置イベント引数
''' </summary>
Public Class PastePositionEventArgs
    Inherits System.EventArgs
    '貼り付け行
    Private mintPasteRow As Integer = 0
    '貼り付け列
    Private mintPasteCol As Integer = 0

#Region "プロパティ"
    ''' <summary>
    ''' 貼り付け開始行
    ''' </summary>
    Public Property PasteRow() As Integer
        Get
            Return mintPasteRow
        End Get
        Set(ByVal value As Integer)
            ' Settable, so a handler can move the paste start. Neither setter checks the value
            ' against any grid range.
            mintPasteRow = value
        End Set
    End Property
    ''' <summary>
    ''' 貼り付け開始列
    ''' </summary>
    Public Property PasteCol() As Integer
        Get
            Return mintPasteCol
        End Get
        Set(ByVal value As Integer)
            mintPasteCol = value
        End Set
    End Property
#End Region
#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="intRow"></param>
    Public Sub New(ByVal intRow As Integer, ByVal intCol As Integer)

        ' Stored unchecked, so negative or out-of-range values are kept as they are.
        mintPasteRow = intRow
        mintPasteCol = intCol

    End Sub
#End Region
End Class

''' <summary>
''' 貼り付け項目チェックイベント引数
''' </summary>
Public Class PasteItemCheckEventArgs
    Inherits System.EventArgs

    '変更セル位置（行）
    Private mintRow As Integer = 0
    '変更セル位置（列）
    Private mintCol As Integer = 0
    '文字列
    Private mstrValue As String = String.Empty
    '処理キャンセル
    Private mblnCancel As Boolean = False

#Region "プロパティ"
    ''' <summary>
    ''' 変更セル位置情報（行）-読取専用
    ''' </summary>
    Public ReadOnly Property PasteRow() As Integer
        Get
            Return mintRow
        End Get
    End Property

    ''' <summary>
    ''' 変更セル位置情報（列）-読取専用
    ''' </summary>
    Public ReadOnly Property PasteCol() As Integer
        Get
            ' Fixed at construction; only the text and the Cancel flag can be changed afterwards.
            Return mintCol
        End Get
    End Property

    ''' <summary>
    ''' 文字列
    ''' </summary>
    Public Property PasteValue() As String
        Get
            Return mstrValue
        End Get
        Set(ByVal value As String)
            ' A value assigned here is stored exactly as given; the quote unwrapping in the
            ' constructor is not applied to it.
            mstrValue = value
        End Set
    End Property
    ''' <summary>
    ''' 貼り付けキャンセル
    ''' </summary>
    Public Property Cancel() As Boolean
        Get
            Return mblnCancel
        End Get
        Set(ByVal value As Boolean)
            mblnCancel = value
        End Set
    End Property
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <param name="strValue"></param>
    Public Sub New(ByVal intRow As Integer, ByVal intCol As Integer, ByVal strValue As String)

        ' Row and column are stored without range checks.
        mintRow = intRow
        mintCol = intCol
        ' The raw text is kept first; the following steps may replace it with an unwrapped form. A
        ' Nothing value throws at the Length test below.
        mstrValue = strValue

        ' A length of at least 2 guarantees that there is both a first and a last character, so
        ' Substring(1, Length - 2) below never gets a negative length.
        If mstrValue.Length >= 2 Then
            ' Only text containing a line break is unwrapped. A single-line value such as "abc"
            ' with surrounding quotes keeps its quotes. A lone Cr or Lf is enough, so a CrLf pair
            ' also passes.
            If mstrValue.IndexOf(ControlChars.CrLf) >= 0 OrElse _
               mstrValue.IndexOf(ControlChars.Cr) >= 0 OrElse _
               mstrValue.IndexOf(ControlChars.Lf) >= 0 Then
                ' Both the first and the last character must be a double quote. A value quoted
                ' only at one end stays unchanged.
                If mstrValue.Substring(0, 1) = """" AndAlso mstrValue.Substring(mstrValue.Length - 1, 1) = """" Then
                    ' Removes exactly one outer pair of quotes. For example, the 6-character text
                    ' quote, a, CrLf, b, quote becomes the 4-character a CrLf b. Doubled quotes
                    ' inside are left as they are.
                    mstrValue = mstrValue.Substring(1, mstrValue.Length - 2)
                End If
            End If
        End If


    End Sub

#End Region
End Class

''' <summary>
''' 貼り付け項目実行イベント引数
''' </summary>
Public Class PasteItemExecEventArgs
    Inherits System.EventArgs

    '変更セル位置（行）
    Private mintRow As Integer = 0
    '変更セル位置（列）
    Private mintCol As Integer = 0
    '文字列
    Private mstrValue As String = String.Empty
    '決石
    Private mblnKesseki As Boolean = False
    '処理キャンセル
    Private mblnCancel As Boolean = False


#Region "プロパティ"
    ''' <summary>
    ''' 変更セル位置情報（行）-読取専用
    ''' </summary>
    Public ReadOnly Property PasteRow() As Integer
        Get
            Return mintRow
        End Get
    End Property

    ''' <summary>
    ''' 変更セル位置情報（列）-読取専用
    ''' </summary>
    Public ReadOnly Property PasteCol() As Integer
        Get
            Return mintCol
        End Get
    End Property
    ''' <summary>
    ''' 決石状態-読取専用
    ''' </summary>
    Public ReadOnly Property Kesseki() As Boolean
        Get
            ' Set once in the constructor; a later PasteValue change does not update it.
            Return mblnKesseki
        End Get
    End Property
    ''' <summary>
    ''' 文字列
    ''' </summary>
    Public Property PasteValue() As String
        Get
            Return mstrValue
        End Get
        Set(ByVal value As String)
            mstrValue = value
        End Set
    End Property
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <param name="strValue"></param>
    Public Sub New(ByVal intRow As Integer, ByVal intCol As Integer, ByVal strValue As String)

        mintRow = intRow
        mintCol = intCol
        ' Same unwrapping rule as in PasteItemCheckEventArgs: at least 2 characters, a line break
        ' present, and quotes at both ends.
        mstrValue = strValue

        If mstrValue.Length >= 2 Then
            If mstrValue.IndexOf(ControlChars.CrLf) >= 0 OrElse _
                             mstrValue.IndexOf(ControlChars.Cr) >= 0 OrElse _
                             mstrValue.IndexOf(ControlChars.Lf) >= 0 Then
                If mstrValue.Substring(0, 1) = """" AndAlso mstrValue.Substring(mstrValue.Length - 1, 1) = """" Then
                    mstrValue = mstrValue.Substring(1, mstrValue.Length - 2)
                End If
            End If
        End If

        '決石
        If strValue = "欠" Then
            ' The test uses the original strValue, not the unwrapped text, and needs an exact
            ' one-character match. Surrounding spaces or quotes make it fail. Since unwrapping
            ' needs a line break, that single character is never affected by it.
            mblnKesseki = True
        End If

    End Sub

#End Region
End Class


''' <summary>
''' 貼り付け項目実行前イベント引数
''' </summary>
Public Class PasteItemBeforeEventArgs
    Inherits System.EventArgs

    '変更セル位置（行）
    Private _RowIndex As Integer = 0
    '変更セル位置（列）
    Private _ColumnIndex As Integer = 0

#Region "プロパティ"
    ''' <summary>
    ''' 貼り付け位置（行）-読取専用
    ''' </summary>
    Public ReadOnly Property RowIndex() As Integer
        Get
            ' Carries only a position. There is no cancel flag or value, so handlers of this event
            ' can read where the paste happens but not change it through these arguments.
            Return _RowIndex
        End Get
    End Property

    ''' <summary>
    ''' 貼り付け位置（列）-読取専用
    ''' </summary>
    Public ReadOnly Property ColumnIndex() As Integer
        Get
            Return _ColumnIndex
        End Get
    End Property
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    Public Sub New(ByVal intRow As Integer, ByVal intCol As Integer)

        ' Stored without range checks.
        _RowIndex = intRow
        _ColumnIndex = intCol

    End Sub

#End Region
End Class


''' <summary>
''' 貼り付け項目実行後イベント引数
''' </summary>
Public Class PasteItemAfterEventArgs
    Inherits System.EventArgs

    '貼り付け位置（行）
    Private _RowIndex As Integer = 0
    '変更セル位置（列）
    Private _ColumnIndex As Integer = 0

#Region "プロパティ"
    ''' <summary>
    ''' 貼り付け位置（行）-読取専用
    ''' </summary>
    Public ReadOnly Property RowIndex() As Integer
        Get
            ' Same shape as PasteItemBeforeEventArgs. The two are kept as separate types, so a
            ' handler for one event cannot be attached to the other by signature alone.
            Return _RowIndex
        End Get
    End Property

    ''' <summary>
    ''' 貼り付け位置（列）-読取専用
    ''' </summary>
    Public ReadOnly Property ColumnIndex() As Integer
        Get
            Return _ColumnIndex
        End Get
    End Property
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    Public Sub New(ByVal intRow As Integer, ByVal intCol As Integer)

        ' Stored without range checks.
        _RowIndex = intRow
        _ColumnIndex = intCol

    End Sub

#End Region
End Class

''' <summary>
''' セル右クリック事前イベント引数
''' </summary>
Public Class CellRightClickBeforeEventArgs
    Inherits System.EventArgs

    '位置（行）
    Private _RowIndex As Integer = 0
    '位置（列）
    Private _ColumnIndex As Integer = 0

#Region "プロパティ"
    ''' <summary>
    ''' 位置（行）-読取専用
    ''' </summary>
    Public ReadOnly Property RowIndex() As Integer
        Get
            ' Read-only; handlers get the clicked position but these arguments offer no way to
            ' cancel.
            Return _RowIndex
        End Get
    End Property

    ''' <summary>
    ''' 位置（列）-読取専用
    ''' </summary>
    Public ReadOnly Property ColumnIndex() As Integer
        Get
            Return _ColumnIndex
        End Get
    End Property

#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    Public Sub New(ByVal intRow As Integer, ByVal intCol As Integer)

        ' Stored without range checks.
        _RowIndex = intRow
        _ColumnIndex = intCol

    End Sub

#End Region
End Class


''' <summary>
''' コンテキストメニュー（右クリックメニュー）オープン前イベント引数
''' </summary>

Public Class ContextMenuOpenEventArg
    Inherits System.EventArgs

    '位置（行）
    Private _RowIndex As Integer = 0
    '位置（列）
    Private _ColumnIndex As Integer = 0
    ''' <summary>
    ''' Holds a reference to the menu object, not a copy. The property is read-only, but a handler
    ''' can still change the menu's items through it. It is Nothing when the caller passes Nothing.
    ''' </summary>
    Private _ContextMenu As ContextMenuStrip = Nothing
#Region "プロパティ"
    ''' <summary>
    ''' 位置（行）-読取専用
    ''' </summary>
    Public ReadOnly Property RowIndex() As Integer
        Get
            Return _RowIndex
        End Get
    End Property

    ''' <summary>
    ''' 位置（列）-読取専用
    ''' </summary>
    Public ReadOnly Property ColumnIndex() As Integer
        Get
            Return _ColumnIndex
        End Get
    End Property

    ''' <summary>
    ''' コンテキストメニュー（右クリックメニュー）-読取専用
    ''' </summary>
    Public ReadOnly Property ContextMenu() As ContextMenuStrip
        Get
            ' Returns the same ContextMenuStrip instance that was passed in.
            Return _ContextMenu
        End Get
    End Property
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <param name="prmContextMenu"></param>
    Public Sub New(ByVal intRow As Integer, ByVal intCol As Integer, ByVal prmContextMenu As ContextMenuStrip)

        _RowIndex = intRow
        _ColumnIndex = intCol
        ' No null check is made, so handlers must allow for a Nothing menu.
        _ContextMenu = prmContextMenu

    End Sub

#End Region
End Class


''' <summary>
''' ファンクションキーアクション　イベント引数
''' </summary>
Public Class CustomKeyActionEventArgs
    Inherits System.EventArgs

    '処理キー
    Private _KeyData As Keys
    'キー情報
    Private _Modifier As Keys

#Region "プロパティ"

    ''' <summary>
    ''' 処理キー-読取専用
    ''' </summary>
    Public ReadOnly Property KeyData() As Keys
        Get
            ' Stored as given, so it may or may not already include modifier flags; the
            ' constructor does not separate or merge them with Modifier.
            Return _KeyData
        End Get
    End Property

    ''' <summary>
    ''' キー情報-読取専用
    ''' </summary>
    Public ReadOnly Property Modifier() As Keys
        Get
            Return _Modifier
        End Get
    End Property
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="KeyData"></param>
    ''' <param name="Modifier"></param>
    Public Sub New(ByVal KeyData As Keys, ByVal Modifier As Keys)
        ' The parameters have the same names as the properties, so inside this constructor KeyData
        ' and Modifier refer to the parameters. Renaming only a parameter would make the line read
        ' the property instead, which assigns the field to itself and leaves Keys.None.
        _KeyData = KeyData
        _Modifier = Modifier
    End Sub

#End Region
End Class

''' <summary>
''' セルイベント引数
''' </summary>
Public Class CustomCellEventArgs
    Inherits System.EventArgs

    '位置（行）
    Private _Row As Integer = 0
    '位置（列）
    Private _Column As Integer = 0

#Region "プロパティ"
    ''' <summary>
    ''' 位置（行）-読取専用
    ''' </summary>
    Public ReadOnly Property Row() As Integer
        Get
            Return _Row
        End Get
    End Property

    ''' <summary>
    ''' 位置（列）-読取専用
    ''' </summary>
    Public ReadOnly Property Column() As Integer
        Get
            ' Read-only; unlike the paste classes, this class has no settable member for handlers
            ' to write back.
            Return _Column
        End Get
    End Property
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    Public Sub New(ByVal intRow As Integer, ByVal intCol As Integer)

        ' Stored without range checks, so any integer, including a negative one, is kept.
        _Row = intRow
        _Column = intCol

    End Sub

#End Region
End Class
