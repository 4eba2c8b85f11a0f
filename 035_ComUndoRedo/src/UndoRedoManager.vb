''' <summary>
''' 元に戻す・やり直す（UNDO/REDO）の管理
''' </summary>
''' <remarks>
''' 画面（ComHimaFormB）が１つ持ち、UndoRedoManager プロパティで公開します。
''' 入力コントロールやグリッド（ComSpread）はそのプロパティを名前で取得して変更前後の値を記録し、
''' 画面の元に戻す・やり直すボタンが Undo・Redo を呼びます。
''' 履歴は画面（対象コンボ・対象コンボ２の選択、対象タブの選択、学年）ごとに分けて持ちます。
''' 別の単元やタブを表示している間は、その画面で記録した分だけが元に戻す対象になります。
''' 教科・学級・学期・児童の切替ではフォーム側が AllClear するため、ここでは区別しません。
''' </remarks>
Public Class UndoRedoManager

#Region "イベント"
    ''' <summary>
    ''' 元に戻す・やり直すの履歴が変わった時（ボタンの有効・無効の更新用）
    ''' </summary>
    Public Event UpdatedUndoRedo()
#End Region

#Region "変数定義"
    ''' <summary>
    ''' Holds one history per screen key. The key is rebuilt on every call, so the history in use
    ''' follows whatever the combos, tab and year currently show.
    ''' </summary>
    Private ReadOnly _All As New clsUndoRedoAll

    Private ReadOnly _Combo As ComboBox = Nothing
    Private ReadOnly _Combo2 As ComboBox = Nothing
    Private ReadOnly _Tab As TabControl = Nothing
    ''' <summary>
    ''' Stays -1 until NenChanged is called, and is part of every screen key.
    ''' </summary>
    Private _Nen As Integer = -1

    ''' <summary>
    ''' 書き戻し中フラグ（書き戻しで発生する変更は記録しない）
    ''' </summary>
    Private _Writing As Boolean = False
#End Region

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmGakiCombo">学期コンボを使う画面かどうか</param>
    ''' <param name="prmSubjectCombo">教科コンボを使う画面かどうか</param>
    ''' <param name="prmClassCombo">学級コンボを使う画面かどうか</param>
    ''' <param name="prmCombo">UNDOREDO対象コンボ</param>
    ''' <param name="prmCombo2">UNDOREDO対象コンボ２</param>
    ''' <param name="prmJido">UNDOREDO児童リスト</param>
    ''' <param name="prmTab">UNDOREDO対象タブ</param>
    ''' <remarks>学期・教科・学級コンボと児童リストの切替時はフォーム側で履歴をすべて消します。</remarks>
    Public Sub New(ByVal prmGakiCombo As Boolean, ByVal prmSubjectCombo As Boolean, ByVal prmClassCombo As Boolean, _
                   ByVal prmCombo As ComboBox, ByVal prmCombo2 As ComboBox, ByVal prmJido As Control, ByVal prmTab As TabControl)
        ' The controls themselves are kept rather than their values, so their text and selected
        ' index are read again each time a key is built.
        _Combo = prmCombo
        _Combo2 = prmCombo2
        _Tab = prmTab
    End Sub

#Region "記録"
    ''' <summary>
    ''' 値の変更を記録します
    ''' </summary>
    ''' <param name="prmTarget">変更したコントロール（グリッドの場合はグリッド）</param>
    ''' <param name="prmBefore">変更前の値</param>
    ''' <param name="prmAfter">変更後の値</param>
    ''' <param name="prmRow">行（コントロールの場合は-1）</param>
    ''' <param name="prmCol">列（コントロールの場合は-1）</param>
    Public Sub SetAfter(ByVal prmTarget As Object, ByVal prmBefore As Object, ByVal prmAfter As Object, ByVal prmRow As Integer, ByVal prmCol As Integer)
        Add(New clsUndoRedoWrite(prmTarget, prmBefore, prmAfter, prmRow, prmCol))
    End Sub

    ''' <summary>
    ''' 値の変更を入力チェックの結果とともに記録します
    ''' </summary>
    ''' <param name="prmError">True:入力エラーの値（次の同じ位置への書込みとまとめる）</param>
    Public Sub SetAfterEx(ByVal prmTarget As Object, ByVal prmBefore As Object, ByVal prmAfter As Object, ByVal prmRow As Integer, ByVal prmCol As Integer, ByVal prmError As Boolean)
        Dim w As New clsUndoRedoWrite(prmTarget, prmBefore, prmAfter, prmRow, prmCol)
        ' clsUndoRedoChanged.Add merges an error record with the next write to the same target and
        ' position.
        w.IsError = prmError
        Add(w)
    End Sub

    ''' <summary>
    ''' 文字入力（所見入力）の変更をカーソル位置とともに記録します
    ''' </summary>
    ''' <param name="prmBeforeSelStart">元に戻した時のカーソル位置</param>
    ''' <param name="prmAfterSelStart">やり直した時のカーソル位置</param>
    ''' <remarks>フォーカスが外れる（Leave）までの続けての入力は１件にまとめます。</remarks>
    Public Sub SetAfterSyoken(ByVal prmTarget As Object, ByVal prmBefore As Object, ByVal prmAfter As Object, _
                              ByVal prmBeforeSelStart As Integer, ByVal prmAfterSelStart As Integer, ByVal prmRow As Integer, ByVal prmCol As Integer)
        Dim w As New clsUndoRedoWrite(prmTarget, prmBefore, prmAfter, prmRow, prmCol)
        w.BeforeSelStart = prmBeforeSelStart
        w.AfterSelStart = prmAfterSelStart
        w.Syoken = True
        ' Marked as still being typed, so the next SetAfterSyoken on the same target and cell
        ' merges into this record. Leave or a write elsewhere ends this.
        w.Continuing = True
        Add(w)
    End Sub

    ''' <summary>
    ''' コントロールからフォーカスが外れた時（続けての文字入力の区切り）
    ''' </summary>
    ''' <param name="prmValue">フォーカスが外れた時の値</param>
    Public Sub Leave(ByVal prmTarget As Object, ByVal prmValue As Object, ByVal prmRow As Integer, ByVal prmCol As Integer)
        ' Closes only the newest record, and only if it belongs to this target and position.
        CurrentChanged().EndInput(prmTarget, prmRow, prmCol)
    End Sub

    Private Sub Add(ByVal prmWrite As clsUndoRedoWrite)
        ' If writing a value back during Undo or Redo makes a control report a change through
        ' SetAfter and the like, that report is ignored. This keeps an undo from recording itself
        ' or clearing the redo list.
        If _Writing Then Return
        CurrentChanged().Add(prmWrite)
        RaiseEvent UpdatedUndoRedo()
    End Sub
#End Region

#Region "元に戻す・やり直す"
    ''' <summary>
    ''' 元に戻せるかどうか
    ''' </summary>
    Public Function CanUndo() As Boolean
        ' Reading the current history creates an empty one for a new key, so this can also add an
        ' entry to _All.
        Return CurrentChanged().UndoList.Count > 0
    End Function

    ''' <summary>
    ''' やり直せるかどうか
    ''' </summary>
    Public Function CanRedo() As Boolean
        Return CurrentChanged().RedoList.Count > 0
    End Function

    ''' <summary>
    ''' 直前の変更を元に戻します
    ''' </summary>
    Public Sub Undo()
        Dim changed As clsUndoRedoChanged = CurrentChanged()
        If changed.UndoList.Count = 0 Then Return

        Dim w As clsUndoRedoWrite = changed.UndoList(changed.UndoList.Count - 1)
        changed.UndoList.Remove(w)
        ' Cleared so that, after a later Redo, new typing at the same spot becomes a separate step
        ' instead of merging into this one.
        w.Continuing = False
        changed.RedoList.Add(w)

        ' The flag is reset in Finally, so a write that throws does not leave recording switched
        ' off.
        _Writing = True
        Try
            w.Undo()
        Finally
            _Writing = False
        End Try
        RaiseEvent UpdatedUndoRedo()
    End Sub

    ''' <summary>
    ''' 元に戻した変更をやり直します
    ''' </summary>
    Public Sub Redo()
        Dim changed As clsUndoRedoChanged = CurrentChanged()
        If changed.RedoList.Count = 0 Then Return

        ' The redo list ends with the most recently undone record. After edits A then B and two
        ' undos it holds B, A, so Redo restores A first.
        Dim w As clsUndoRedoWrite = changed.RedoList(changed.RedoList.Count - 1)
        changed.RedoList.Remove(w)
        changed.UndoList.Add(w)

        _Writing = True
        Try
            w.Redo()
        Finally
            _Writing = False
        End Try
        RaiseEvent UpdatedUndoRedo()
    End Sub
#End Region

#Region "クリア"
    ''' <summary>
    ''' 表示中の画面の履歴をクリアします
    ''' </summary>
    Public Sub Clear()
        ' Only the entry for the current key is removed, and the next access creates an empty one.
        _All.Remove(ScreenKey())
        RaiseEvent UpdatedUndoRedo()
    End Sub

    ''' <summary>
    ''' 対象コンボのすべての選択肢の履歴をクリアします（表示中のタブ・学年の分）
    ''' </summary>
    Public Sub ClearAllCombo()
        ' KeyHead ends with a tab, so for year 1 and tab 0 it removes keys starting 1, tab, 0, tab
        ' but not those of year 12.
        _All.RemoveStartsWith(KeyHead())
        RaiseEvent UpdatedUndoRedo()
    End Sub

    ''' <summary>
    ''' すべての履歴をクリアします
    ''' </summary>
    Public Sub AllClear()
        _All.Clear()
        RaiseEvent UpdatedUndoRedo()
    End Sub

    ''' <summary>
    ''' 表示中の画面の、指定コントロールの履歴をクリアします
    ''' </summary>
    Public Sub ControlClear(ByVal prmControl As Control)
        ' Records are compared by reference, so for a grid every cell record of that grid is
        ' removed.
        CurrentChanged().Remove(Function(w) w.Target Is prmControl)
        RaiseEvent UpdatedUndoRedo()
    End Sub

    ''' <summary>
    ''' 表示中の画面の、指定セル（行・列）の履歴をクリアします
    ''' </summary>
    Public Sub CellClear(ByVal prmRow As Integer, ByVal prmCol As Integer)
        ' Records are matched by position only, whatever their target, and plain controls are
        ' recorded at -1, -1.
        CurrentChanged().Remove(Function(w) w.RowCol.IsSame(prmRow, prmCol))
        RaiseEvent UpdatedUndoRedo()
    End Sub
#End Region

    ''' <summary>
    ''' 学年の切替。学年ごとに別の履歴に切り替えます。
    ''' </summary>
    Public Sub NenChanged(ByVal prmNen As Integer)
        ' The year is only stored here. The next key uses it, and the event lets the buttons
        ' reflect that year's history.
        _Nen = prmNen
        RaiseEvent UpdatedUndoRedo()
    End Sub

#Region "画面キー"
    Private Function CurrentChanged() As clsUndoRedoChanged
        Return _All.GetChanged(ScreenKey())
    End Function

    ''' <summary>
    ''' 画面キー（学年・タブ・対象コンボ・対象コンボ２）
    ''' </summary>
    Private Function ScreenKey() As String
        ' For year 3, tab 1, combo 国語 and no second combo, the key is 3, tab, 1, tab, 国語, tab,
        ' followed by an empty string.
        Return KeyHead() & ComboText(_Combo) & vbTab & ComboText(_Combo2)
    End Function

    ''' <summary>
    ''' 画面キーのうちコンボ以外の部分（学年・タブ）
    ''' </summary>
    Private Function KeyHead() As String
        Dim tabIndex As Integer = -1
        ' Without a tab control the index is -1, just as for a tab control with nothing selected.
        If _Tab IsNot Nothing Then tabIndex = _Tab.SelectedIndex
        Return _Nen.ToString() & vbTab & tabIndex.ToString() & vbTab
    End Function

    Private Shared Function ComboText(ByVal prmCombo As ComboBox) As String
        ' A missing combo contributes an empty string, so the tab-separated layout of the key
        ' stays the same.
        If prmCombo Is Nothing Then Return String.Empty
        Return prmCombo.Text
    End Function
#End Region

End Class
