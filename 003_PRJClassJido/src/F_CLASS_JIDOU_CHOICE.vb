' Runs a two-grid picker that builds a new ordered class list of students. The left grid FpSpreadL
' lists every JidoInfo in JidoList, and the right grid FpSpreadR holds the chosen students in
' their new order. Each row keeps its JidoInfo object in a hidden last column, and every handler
' reads that column to find the object behind a row. Students move between the grids by drag and
' drop, driven by MouseUp, MouseDown and then DragDrop. The right grid is reordered by drag or by
' the up and down buttons, and the OK handler copies the right grid's rows into Result in their
' row order.
Option Strict On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

''' <summary>
''' Assigning a student a position also writes NewSyusekiNo on the shared JidoInfo objects, so
''' changes made here show in the caller's JidoList even if OK is never pressed.
''' </summary>
Public Class F_CLASS_JIDOU_CHOICE
    ' ========================================================================================
    '　クラス定義
    ' ========================================================================================
    Public Class HyoujiItem

        ''' <summary>
        ''' Display text, returned by ToString so that the combo box shows it.
        ''' </summary>
        Private _Text As String

        ''' <summary>
        ''' Value compared against the student's Sex or Kumi. It is Nothing for the 全て item, and
        ''' IsVisible never reads it in that case.
        ''' </summary>
        Private _FilterValue As Object

        ''' <summary>
        ''' Picks which field IsVisible compares, or none for 全て.
        ''' </summary>
        Private _HyoujiType As HyoujiTypes

        Public Enum HyoujiTypes
            全て
            性別
            組
        End Enum

        ''' <summary>
        ''' Stores the arguments as given; nothing is checked here.
        ''' </summary>
        Public Sub New(strText As String, FilterValue As Object, HyoujiType As HyoujiTypes)
            _Text = strText
            _FilterValue = FilterValue
            _HyoujiType = HyoujiType
        End Sub

        ' ==========================================================================================
        '  機能　：オーバーライド
        '
        '  説明　：
        '
        '  備考　：
        ' ==========================================================================================
        Public Overrides Function ToString() As String
            ' ComboBox displays object items through ToString, so this text is what the user sees.
            Return _Text
        End Function

        ' ==========================================================================================
        '  機能　： _JidoInfo が表示対象かを調べる
        '
        '  説明　：
        '
        '  備考　：
        ' ==========================================================================================
        Public Function IsVisible(JidoInfo As JidoInfo) As Boolean
            ' A student is shown when the item is 全て, or when the field chosen by _HyoujiType
            ' equals the filter value as a string. For example, the item ("男", "男", 性別) passes a
            ' student whose Sex is "男".
            Dim Result As Boolean

            Result = False
            Select Case _HyoujiType
                Case HyoujiItem.HyoujiTypes.全て
                    Result = True
                Case HyoujiItem.HyoujiTypes.性別
                    ' Exact, case-sensitive string equality through CStr. Any spacing difference
                    ' in Sex hides the student.
                    If JidoInfo.Sex = CStr(_FilterValue) Then
                        Result = True
                    End If
                Case HyoujiItem.HyoujiTypes.組
                    If JidoInfo.Kumi = CStr(_FilterValue) Then
                        Result = True
                    End If
                ' Any other type value leaves Result False, which hides the row.
                Case Else
            End Select

            Return Result

        End Function
    End Class
#Region "    コントロール定義＆変数定義"
    ' ========================================================================================
    '    
    ' ========================================================================================
    ' 外部(Main)から設定される情報
    Public Property C_TC As ComTeacher.TC = Nothing

    ''' <summary>
    ''' Must be set before the form loads. ProcInit, InitializeSpread and the sort handler all read
    ''' it, and its JidoInfo objects are the ones placed in the grids and modified.
    ''' </summary>
    Public Property JidoList As List(Of JidoInfo) = Nothing
    Public Property Nendo As Integer = 0

    ''' <summary>
    ''' Nendo, DataNen, Nen and Kumi are only written into the two header labels in ProcInit.
    ''' </summary>
    Public Property DataNen As Integer = 0

    Public Property Nen As Integer = 0
    Public Property Kumi As String = String.Empty

    ' Mainへ返す値
    Private _Result As List(Of JidoInfo) = Nothing
    ''' <summary>
    ''' Stays Nothing until OnOkButton succeeds. After that it holds the right grid's students in
    ''' row order.
    ''' </summary>
    Public ReadOnly Property Result As List(Of JidoInfo)
        Get
            Return _Result
        End Get
    End Property

    ' ロード中フラグ
    Private _LoadFlag As Boolean = True

    ' ドラッグ元の選択範囲とスプレッド
    Private _Selection() As FarPoint.Win.Spread.Model.CellRange = Nothing
    ''' <summary>
    ''' _DragSpread and _Selection are recorded by MouseUp, checked by MouseDown to decide whether
    ''' to start a drag, and used and then cleared by DragDrop. The drag payload itself is an empty
    ''' string, so these fields are the real data carried by a drag.
    ''' </summary>
    Private _DragSpread As ComSpread.ComSpread = Nothing

    ' Sprの行／列定義
    Private Const FIXED_ROWS As Integer = 1
    ''' <summary>
    ''' Column layout shared by both grids. Row 0 of each grid is the header, so data rows start at
    ''' FIXED_ROWS.
    ''' </summary>
    Private Const COL_KUMI As Integer = 0
    Private Const COL_SYUSEKINO As Integer = 1
    Private Const COL_NAME As Integer = 2
    Private Const COL_FURIGANA As Integer = 3
    Private Const COL_SEX As Integer = 4
    ''' <summary>
    ''' Hidden column that holds the JidoInfo object itself rather than text.
    ''' </summary>
    Private Const COL_JIDOINFO As Integer = 5

    ''' <summary>
    ''' Last grid row seen by FpSpreadR_DragOver. A value of -1 means no row has been recorded yet,
    ''' and MouseDown and DragDrop reset it to -1.
    ''' </summary>
    Private _DragOverRow As Integer = -1
#End Region

#Region "    フォームイベント"

    ' ==========================================================================================
    '　機能　：フォームロード
    '
    '　備考　：
    ' ==========================================================================================
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Setting SelectedIndex inside ProcInit raises the two combo handlers. The flag makes them
        ' return, because at that point the grids have no rows yet.
        _LoadFlag = True

        'コントロール初期化処理
        ProcInit()

        _LoadFlag = False

    End Sub

    ' ==========================================================================================
    '　機能　：表示タイプイベント.
    '
    '　説明　：選択肢が変わったとき
    '
    '　備考　：
    ' ==========================================================================================
    Private Sub cmbHyoji_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHyoji.SelectedIndexChanged

        ' Skips filtering during ProcInit, when FpSpreadL has not been sized or filled.
        If _LoadFlag Then Return

        Dim SelItem As HyoujiItem
        Dim JidoInfo As JidoInfo

        SelItem = CType(cmbHyoji.SelectedItem, HyoujiItem)

        ' Starts at row 1 to pass over the header row. The filter only changes visibility; it does
        ' not reorder or rebuild rows.
        For RowNumber As Integer = 1 To (FpSpreadL_Sheet1.RowCount - 1)

            JidoInfo = CType(FpSpreadL_Sheet1.Cells(RowNumber, COL_JIDOINFO).Value, JidoInfo)

            '既に選択されているものは除く。
            If JidoInfo.NewSyusekiNo = -1 Then
                ' Only rows whose student is not yet on the right (NewSyusekiNo = -1) are
                ' filtered. Rows already moved right stay hidden whatever the filter says.
                FpSpreadL_Sheet1.Rows(RowNumber).Visible = SelItem.IsVisible(JidoInfo)
            End If
        Next

        ' Redraws the borders so the closing line follows the last row that is still visible.
        ControlSpread()

    End Sub

    ' ==========================================================================================
    '　機能　：組になったか番号になったかイベント
    '
    '　備考　：クラス票 児童データオプション用
    ' ==========================================================================================
    Private Sub cmbJyun_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbJyun.SelectedIndexChanged

        ' Redraws the whole left grid in the chosen order, with the current 表示 filter applied
        ' again.
        If _LoadFlag Then Return

        Dim SelItem As HyoujiItem

        Dim SortList As List(Of Integer)    '並べ替え用データ
        Dim TmpJidoInfo1 As JidoInfo        '並べ替え用データ
        Dim TmpJidoInfo2 As JidoInfo        '並べ替え用データ
        Dim JidoInfo As JidoInfo            '１行分のデータ
        Dim i As Integer    '制御変数
        Dim j As Integer    '制御変数
        Dim tmp As Integer  '交換用
        Dim tmp2 As Integer '交換用

        Dim RowNumber As Integer    '対象の行数

        SelItem = CType(cmbHyoji.SelectedItem, HyoujiItem)

        '並べ替え用リスト作成
        SortList = New List(Of Integer)
        ' Sorts a list of indexes into JidoList instead of the list itself, so JidoList keeps its
        ' order and its objects.
        For k As Integer = 0 To JidoList.Count - 1
            SortList.Add(k)
        Next

        'ふりがなの場合バブルソート
        If Me.cmbJyun.SelectedIndex = 1 Then
            ' Index 1 is ふりがな. Each index is compared with every later one and swapped whenever
            ' its Furigana is greater. For Furigana c, a, b the list [0,1,2] becomes [1,0,2] and
            ' then [1,2,0], which reads a, b, c. Index 0 keeps JidoList order.
            For i = 0 To JidoList.Count - 2
                For j = i + 1 To JidoList.Count - 1
                    TmpJidoInfo1 = JidoList(SortList(i))
                    TmpJidoInfo2 = JidoList(SortList(j))

                    ' Uses VB's > string operator, so the order follows this project's Option
                    ' Compare setting.
                    If (TmpJidoInfo1.Furigana > TmpJidoInfo2.Furigana) Then
                        tmp = SortList(i)   '入れ替え
                        tmp2 = SortList(j)  '入れ替え
                        SortList(i) = tmp2
                        SortList(j) = tmp
                    End If
                Next j
            Next i
        End If
        ' Rewrites rows 1 to N in place. The left grid already has one data row per JidoList
        ' entry, set up by InitializeSpread.
        RowNumber = FIXED_ROWS
        For i = 0 To SortList.Count - 1
            JidoInfo = JidoList(SortList(i))

            'JidoinfoをSPR描画
            Call SetJidoData(FpSpreadL, RowNumber, JidoInfo)

            '既に選択されているものは除く。
            If JidoInfo.NewSyusekiNo <> -1 Then
                ' Students already on the right stay hidden whatever the filter says.
                FpSpreadL_Sheet1.Rows(RowNumber).Visible = False
            Else
                ' Every other row follows the current 表示 item again, because rows have moved to
                ' new positions.
                FpSpreadL_Sheet1.Rows(RowNumber).Visible = SelItem.IsVisible(JidoInfo)
            End If

            RowNumber += 1

        Next

    End Sub
#End Region
#Region "    オーバーライド用"
    ' ==========================================================================================
    '  機能　：OKボタン押下実行処理.
    '
    '  説明　：オーバーライドして使用
    '
    '  備考　：
    ' ==========================================================================================

    Protected Overrides Function OnOkButton() As Boolean
        Dim Ret As DialogResult

        Dim JidoInfo As JidoInfo

        ' Asks for confirmation first. Answering No keeps the dialog open with nothing changed.
        Ret = ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.確認_閉じる)
        If Ret = DialogResult.No Then
            Return False
        End If

        ' A right grid holding only its header row means no student was chosen.
        If FpSpreadR_Sheet1.RowCount = FIXED_ROWS Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.選択されていない)
            Return False
        End If

        ' Builds a new list on each successful OK, in right-grid row order, which is the order of
        ' NewSyusekiNo.
        _Result = New List(Of JidoInfo)
        For RowNumber As Integer = FIXED_ROWS To FpSpreadR_Sheet1.RowCount - 1
            JidoInfo = CType(FpSpreadR_Sheet1.Cells(RowNumber, COL_JIDOINFO).Value, JidoInfo)
            _Result.Add(JidoInfo)
        Next
        Return True
    End Function

#End Region

#Region "未設定に戻す"
    Private Sub btnMisettei_Click(sender As Object, e As EventArgs) Handles btnMisettei.Click

        Dim JidoInfo As JidoInfo
        Dim Ret As DialogResult

        ' Clears every choice at once after confirmation.
        Ret = ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.選択解除確認_Q)
        If Ret = DialogResult.No Then
            Return
        End If

        '行を取り除く
        For RowNumber As Integer = FIXED_ROWS To FpSpreadR_Sheet1.RowCount - 1
            ' Each right row's student is found on the left by reference and shown again with
            ' NewSyusekiNo reset to -1. The row is shown even if the current 表示 filter would hide
            ' it.
            JidoInfo = CType(FpSpreadR_Sheet1.Cells(RowNumber, COL_JIDOINFO).Value, JidoInfo)
            VisibleRow(JidoInfo)
        Next

        ' Truncating to FIXED_ROWS drops all data rows and keeps the header.
        FpSpreadR_Sheet1.RowCount = FIXED_ROWS

    End Sub
#End Region
#Region "    ボタンクリック"

    ' ==========================================================================================
    '　機能　：↑ボタン押下時の処理
    '
    '　備考　：
    ' ==========================================================================================
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click

        Dim SourceRow As Integer
        Dim DestinationRow As Integer
        Dim SourceData As JidoInfo
        Dim DestinationData As JidoInfo
        Dim CRSs() As FarPoint.Win.Spread.Model.CellRange

        ' Nothing to move when only the header row exists.
        If FpSpreadR_Sheet1.RowCount = FIXED_ROWS Then Return

        '------------------------------------------------------------
        'スプレッドの実態は　FpSpread_Sheet1
        '先頭行まで常に全部表示
        '------------------------------------------------------------

        '複数選択の場合エラーメッセージ
        CRSs = FpSpreadR_Sheet1.GetSelections
        ' Exactly one selection range covering exactly one row is required. Selecting several
        ' rows, or several ranges, shows the same message.
        If CRSs.Length <> 1 Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.対象1件選択してください)
            Exit Sub
        End If

        '行複数選択の場合エラーメッセージ
        If CRSs.Length = 1 AndAlso CRSs(0).RowCount <> 1 Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.対象1件選択してください)
            Exit Sub
        End If

        '------------------------------------------------------------
        '先頭行になるまで常に表示
        '------------------------------------------------------------
        'アクティブセルが移動するかを調べる

        If FpSpreadR_Sheet1.ActiveRowIndex < FIXED_ROWS + 1 Then
            ' Row 1 is the first data row, so it cannot move up into the header row 0.
            Exit Sub
        End If

        '上へ１行
        SourceRow = FpSpreadR_Sheet1.ActiveRowIndex
        ' Swaps the active row with the row above it. For example, with row 3 active, row 3's
        ' student gets NewSyusekiNo 2 and row 2's student gets 3.
        DestinationRow = FpSpreadR_Sheet1.ActiveRowIndex - 1
        SourceData = CType(FpSpreadR_Sheet1.Cells(SourceRow, COL_JIDOINFO).Value, JidoInfo)
        DestinationData = CType(FpSpreadR_Sheet1.Cells(DestinationRow, COL_JIDOINFO).Value, JidoInfo)

        '上へ行入れ替え
        'データ入れ替え
        SourceData.NewSyusekiNo = DestinationRow
        ' Position numbers equal row indexes because the header occupies row 0.
        DestinationData.NewSyusekiNo = SourceRow

        'サーバからの再取得をしないので画面の表示だけ変える。
        SetJidoData(FpSpreadR, SourceRow, DestinationData)
        ' Swaps what each row displays, including the hidden JidoInfo column, so later reads of
        ' either row return the swapped object.
        SetJidoData(FpSpreadR, DestinationRow, SourceData)

        'カーソル移動
        FpSpreadR_Sheet1.SetActiveCell(DestinationRow, FpSpreadR_Sheet1.ActiveColumnIndex)
        ' Keeps the moved student selected, so repeated presses keep moving the same student. The
        ' selection spans four columns starting at column 0, which is 組 through ふりがな.
        FpSpreadR_Sheet1.AddSelection(DestinationRow, 0, 1, 4)

    End Sub

    ' ==========================================================================================
    '　機能　：↓ボタン押下時の処理
    '
    '　備考　：
    ' ==========================================================================================
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click

        Dim SourceRow As Integer
        Dim DestinationRow As Integer
        Dim SourceData As JidoInfo
        Dim DestinationData As JidoInfo
        Dim CRSs() As FarPoint.Win.Spread.Model.CellRange

        ' Same checks as btnUp_Click, mirrored for moving one row down.
        If FpSpreadR_Sheet1.RowCount = FIXED_ROWS Then Return

        '------------------------------------------------------------
        'スプレッドの実態は　FpSpread_Sheet1
        '先頭行まで常に全部表示
        '------------------------------------------------------------

        '複数選択の場合エラーメッセージ
        CRSs = FpSpreadR_Sheet1.GetSelections
        If CRSs.Length <> 1 Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.対象1件選択してください)
            Exit Sub
        End If

        '行複数選択の場合エラーメッセージ
        If CRSs.Length = 1 AndAlso CRSs(0).RowCount <> 1 Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.対象1件選択してください)
            Exit Sub
        End If

        '------------------------------------------------------------
        '最終行になるまで常に表示
        '------------------------------------------------------------
        'アクティブセルが移動するかを調べる

        If FpSpreadR_Sheet1.ActiveRowIndex < FIXED_ROWS Then
            ' An active cell on the header row cannot be moved.
            Exit Sub
        End If

        ' The last data row has no row below it to swap with.
        If FpSpreadR_Sheet1.ActiveRowIndex = (FpSpreadR_Sheet1.RowCount - 1) Then Return

        '下へ１行
        SourceRow = FpSpreadR_Sheet1.ActiveRowIndex
        ' Swaps the active row with the next one. For example, with row 4 active, its student gets
        ' NewSyusekiNo 5 and row 5's student gets 4.
        DestinationRow = FpSpreadR_Sheet1.ActiveRowIndex + 1
        SourceData = CType(FpSpreadR_Sheet1.Cells(SourceRow, COL_JIDOINFO).Value, JidoInfo)
        DestinationData = CType(FpSpreadR_Sheet1.Cells(DestinationRow, COL_JIDOINFO).Value, JidoInfo)

        '下へ行入れ替え
        'データ入れ替え
        SourceData.NewSyusekiNo = DestinationRow
        ' Position numbers equal row indexes because the header occupies row 0.
        DestinationData.NewSyusekiNo = SourceRow

        'サーバからの再取得をしないので画面の表示だけ変える。
        SetJidoData(FpSpreadR, SourceRow, DestinationData)
        ' Swaps what each row displays, including the hidden JidoInfo column.
        SetJidoData(FpSpreadR, DestinationRow, SourceData)

        'カーソル移動
        FpSpreadR_Sheet1.SetActiveCell(DestinationRow, FpSpreadR_Sheet1.ActiveColumnIndex)
        ' Keeps the moved student selected in its new row, across columns 0 to 3.
        FpSpreadR_Sheet1.AddSelection(DestinationRow, 0, 1, 4)

    End Sub

#End Region
#Region "    SPREADイベント"
    ' ==========================================================================================
    '　機能　：SPREAD選択イベント
    '
    '　備考　：
    ' ==========================================================================================
    Private Sub FpSpread_SelectionChanging(sender As Object, e As FarPoint.Win.Spread.SelectionChangingEventArgs) Handles FpSpreadL.SelectionChanging, FpSpreadR.SelectionChanging
        ' Cancels any selection change whose current row is the header, so row 0 cannot be
        ' selected in either grid.
        If e.CurrentRow < FIXED_ROWS Then
            e.Cancel = True
        End If
    End Sub

#End Region
#Region "    初期処理 "
    ' ==========================================================================================
    '　機能　：コントロール初期表示
    '
    '　備考　：
    ' ==========================================================================================
    Private Sub ProcInit()

        Dim KumiList As List(Of String)
        Dim JidoInfo As JidoInfo
        Dim S As String

        '本学年年度
        lblNendo.Text = Nendo.ToString & "年度" & DataNen.ToString & "年名簿"

        ' Header labels only. These properties play no part in choosing students.
        lblKumi.Text = Nen.ToString & "年" & Kumi & "組"

        '表示コンボボックス初期化
        With cmbHyoji.Items
            ' Filter items: all students, then by sex using the literal values "男" and "女" as
            ' compared against JidoInfo.Sex.
            .Add(New HyoujiItem("すべて", Nothing, HyoujiItem.HyoujiTypes.全て))
            .Add(New HyoujiItem("男", "男", HyoujiItem.HyoujiTypes.性別))
            .Add(New HyoujiItem("女", "女", HyoujiItem.HyoujiTypes.性別))
        End With

        '組限定のコンボボックス作成
        KumiList = New List(Of String)
        ' Adds one 組 filter item for each distinct Kumi, in the order each class first appears in
        ' JidoList.
        For Each JidoInfo In JidoList
            If Not KumiList.Contains(JidoInfo.Kumi) Then
                KumiList.Add(JidoInfo.Kumi)
            End If
        Next
        For Each S In KumiList
            cmbHyoji.Items.Add(New HyoujiItem(S & "組", S, HyoujiItem.HyoujiTypes.組))
        Next

        ' Raises SelectedIndexChanged, but _LoadFlag is still True, so no filtering happens yet.
        cmbHyoji.SelectedIndex = 0

        '順コンボボックス初期化
        With cmbJyun.Items
            .Add("組／番号")
            .Add("ふりがな")
        End With
        ' Defaults the order to 組／番号, which is JidoList order.
        cmbJyun.SelectedIndex = 0

        'Spread初期化
        InitializeSpread()
        ' InitializeSpread must run first, because it sizes the left grid to JidoList.Count plus
        ' the header before these rows are written.
        SetJidoData()

    End Sub

#End Region
#Region "    SPREAD初期化"
    ' ==========================================================================================
    '　機能　：児童データをSPREADに設定
    '
    '　備考　：
    ' ==========================================================================================
    Private Sub SetJidoData()
        ' Writes JidoList to the left grid in list order, one student per row starting below the
        ' header.
        Dim RowNumber As Integer

        RowNumber = 1
        For Each JidoInfo As JidoInfo In JidoList
            'JidoinfoをSPR描画
            Call SetJidoData(FpSpreadL, RowNumber, JidoInfo)
            RowNumber += 1
        Next

    End Sub
    ''' <summary>
    ''' Styles the five visible cells of one row and fills them, then stores the JidoInfo object in
    ''' the hidden column. Every later lookup of a row's student depends on that object. The same
    ''' routine serves both grids, and it is also used to overwrite rows when swapping or
    ''' renumbering.
    ''' </summary>
    Private Sub SetJidoData(FpSpread As ComSpread.ComSpread,
                            intRow As Integer,
                            JidoInfo As JidoInfo)

        ' Cell formatting is applied on every call, so rows that are inserted or appended on the
        ' right get the same look as the left grid's rows.
        FpSpread.CustomCellSetText(intRow, COL_KUMI,
                                 CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal,
                                 True, True,
                                 "ＭＳ ゴシック", 11.25!, FontStyle.Regular,
                                 ImeMode.Disable,
                                 True, False)

        FpSpread.CustomCellSetText(intRow, COL_SYUSEKINO,
                                 CellHorizontalAlignment.Right, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal,
                                 True, True,
                                 "ＭＳ ゴシック", 11.25!, FontStyle.Regular,
                                 ImeMode.Disable,
                                 True, False)
        FpSpread.CustomCellSetText(intRow, COL_NAME,
                                 CellHorizontalAlignment.Left, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal,
                                 True, True,
                                 "ＭＳ ゴシック", 11.25!, FontStyle.Regular,
                                 ImeMode.Disable,
                                 True, False)
        FpSpread.CustomCellSetText(intRow, COL_FURIGANA,
                                 CellHorizontalAlignment.Left, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal,
                                 True, True,
                                 "ＭＳ ゴシック", 11.25!, FontStyle.Regular,
                                 ImeMode.Disable,
                                 True, False)
        FpSpread.CustomCellSetText(intRow, COL_SEX,
                                 CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal,
                                 True, True,
                                 "ＭＳ ゴシック", 11.25!, FontStyle.Regular,
                                 ImeMode.Disable,
                                 True, False)

        ' Values are written after formatting so each cell shows the student's current data.
        FpSpread.ActiveSheet.Cells(intRow, COL_KUMI).Value = JidoInfo.Kumi

        If (FpSpread Is FpSpreadL) Then
            ' The left grid shows the student's original SyusekiNo, while the right grid shows the
            ' new position in NewSyusekiNo.
            FpSpread.ActiveSheet.Cells(intRow, COL_SYUSEKINO).Value = JidoInfo.SyusekiNo
        Else
            FpSpread.ActiveSheet.Cells(intRow, COL_SYUSEKINO).Value = JidoInfo.NewSyusekiNo
        End If

        FpSpread.ActiveSheet.Cells(intRow, COL_NAME).Value = JidoInfo.Name

        FpSpread.ActiveSheet.Cells(intRow, COL_FURIGANA).Value = JidoInfo.Furigana
        ' Stores the object itself. VisibleRow matches rows by reference against this value.
        FpSpread.ActiveSheet.Cells(intRow, COL_JIDOINFO).Value = JidoInfo
        FpSpread.ActiveSheet.Cells(intRow, COL_SEX).Value = JidoInfo.Sex

    End Sub

    ' ==========================================================================================
    '　機能　：スプレッドの初期化
    '
    '　備考　：
    ' ==========================================================================================
    '本学年の児童
    Private Sub InitializeSpread()

        'ヘッダ
        FpSpreadL_Sheet1.RowCount = JidoList.Count + 1
        ' Six columns: the five visible ones plus the hidden JidoInfo column. Row 0 is frozen so
        ' the header stays in view while scrolling.
        FpSpreadL_Sheet1.ColumnCount = 6
        FpSpreadL_Sheet1.FrozenRowCount = FIXED_ROWS
        FpSpreadL_Sheet1.Rows(0).Height = 23
        FpSpreadL_Sheet1.Rows(0).BackColor = ComShare.CS.clsCst.Color_ヘッダ
        ' Only the left header labels the 組 column; the right grid's header leaves that cell
        ' empty.
        FpSpreadL_Sheet1.Cells(0, COL_KUMI).Value = "組"
        FpSpreadL_Sheet1.Cells(0, COL_SYUSEKINO).Value = "出席番号"
        FpSpreadL_Sheet1.Cells(0, COL_NAME).Value = "名前"
        FpSpreadL_Sheet1.Cells(0, COL_FURIGANA).Value = "ふりがな"
        FpSpreadL_Sheet1.Cells(0, COL_SEX).Value = "性別"

        '最終列【児童情報】を隠す
        FpSpreadL_Sheet1.Columns(COL_JIDOINFO).Width = 0
        ' Zero width together with Visible False keeps the object column from taking space or
        ' being seen.
        FpSpreadL_Sheet1.Columns(COL_JIDOINFO).Visible = False

        'ヘッダ描画
        FpSpreadL_Sheet1.Cells(0, 0, 0, FpSpreadR_Sheet1.ColumnCount - 1).CanFocus = False
        FpSpreadL.CustomCellSetLineOnly(0, 0, 0, COL_SEX, Color.Black, 1, True, True, True, True)

        ' The header row is drawn at 12 point. The 出席番号 header is then shrunk to 7.25 point by the
        ' next call.
        FpSpreadL.CustomCellSetText(0, 0, 0, COL_SEX, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True,
                 "ＭＳ ゴシック", 12.0!, FontStyle.Regular,
                 ImeMode.Disable, True, False)

        FpSpreadL.CustomCellSetText(0, COL_SYUSEKINO, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True,
                 "ＭＳ ゴシック", 7.25!, FontStyle.Regular,
                 ImeMode.Disable, True, False)

        'マウスセレクション
        FpSpreadL.FocusRenderer = New DefaultFocusIndicatorRenderer(0)
        ' Focus drawing and interface renderer are replaced for the left grid; the right grid gets
        ' the same settings below.
        FpSpreadL.InterfaceRenderer = Nothing
        FpSpreadL_Sheet1.AlternatingRows(0).BackColor = ComShare.CS.clsCst.Color_Alternate

        'ヘッダ
        FpSpreadR_Sheet1.RowCount = FIXED_ROWS
        ' The right grid starts with only its header row. Rows are appended as students are
        ' dropped on it.
        FpSpreadR_Sheet1.ColumnCount = 6
        FpSpreadR_Sheet1.FrozenRowCount = FIXED_ROWS
        FpSpreadR_Sheet1.Rows(0).Height = 23
        FpSpreadR_Sheet1.Rows(0).BackColor = ComShare.CS.clsCst.Color_ヘッダ
        ' The 組 header cell is left blank on the right grid.
        FpSpreadR_Sheet1.Cells(0, COL_SYUSEKINO).Value = "出席番号"
        FpSpreadR_Sheet1.Cells(0, COL_NAME).Value = "名前"
        FpSpreadR_Sheet1.Cells(0, COL_FURIGANA).Value = "ふりがな"
        FpSpreadR_Sheet1.Cells(0, COL_SEX).Value = "性別"


        '最終列【児童情報】を隠す
        FpSpreadR_Sheet1.Columns(COL_JIDOINFO).Width = 0
        ' Hides the JidoInfo column on the right grid as well.
        FpSpreadR_Sheet1.Columns(COL_JIDOINFO).Visible = False

        'ヘッダ描画
        FpSpreadR_Sheet1.Cells(0, 0, 0, FpSpreadR_Sheet1.ColumnCount - 1).CanFocus = False
        FpSpreadR.CustomCellSetLineOnly(0, 0, 0, COL_SEX, Color.Black, 1, True, True, True, True)

        FpSpreadR.CustomCellSetText(0, 0, 0, COL_SEX, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True,
                 "ＭＳ ゴシック", 12.0!, FontStyle.Regular,
                 ImeMode.Disable, True, False)

        FpSpreadR.CustomCellSetText(0, COL_SYUSEKINO, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True,
                 "ＭＳ ゴシック", 7.25!, FontStyle.Regular,
                 ImeMode.Disable, True, False)

        'マウスセレクション
        FpSpreadR.FocusRenderer = New DefaultFocusIndicatorRenderer(0)
        FpSpreadR.InterfaceRenderer = Nothing
        FpSpreadR_Sheet1.AlternatingRows(0).BackColor = ComShare.CS.clsCst.Color_Alternate
        ' Draws the initial borders for both grids after they are sized.
        ControlSpread()

    End Sub

#End Region
#Region "    SPREAD表示制御"
    '-------------------------------------------------------------------------------
    '　機能：描画処理 .
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub ControlSpread()

        Dim Count As Integer    'カウント用
        Dim Last As Integer     '行数

        'y座標値
        Count = 1  'ヘッダの分
        ' Last starts at the final row index. It ends as the last visible left row, so the closing
        ' border goes under what the user actually sees. If no data row is visible it stays at the
        ' final row, and with an empty list it is 0 and no closing line is drawn.
        Last = FpSpreadL_Sheet1.RowCount - 1

        ' Checks visibility only. The rows hidden after a move to the right, or by the filter,
        ' count as not there.
        For Row As Integer = 1 To FpSpreadL_Sheet1.RowCount - 1
            If FpSpreadL_Sheet1.Rows(Row).Visible Then
                Count += 1
                Last = Row
            End If
        Next

        ' Inner lines are redrawn across all data rows, hidden ones included. The 性別 column gets
        ' its own call, using a different edge setting from columns 組 to ふりがな.
        If (FpSpreadL_Sheet1.RowCount - 1) > 0 Then
            FpSpreadL.CustomCellSetLine(1, COL_KUMI, FpSpreadL_Sheet1.RowCount - 1, COL_FURIGANA, Color.Black, 1, False, False, False, False)

            FpSpreadL.CustomCellSetLine(1, COL_SEX, FpSpreadL_Sheet1.RowCount - 1, COL_SEX, Color.Black, 1, False, False, True, False)

        End If

        '水平線
        If Last > 0 Then
            ' Closing line under the last visible left row.
            FpSpreadL.CustomCellSetLineOnly(Last, 0, Last, COL_SEX, Color.Black, 1, False, False, False, True)
        End If

        ' The right grid never hides rows for long, so its closing line always goes under its
        ' final row.
        If FpSpreadR_Sheet1.RowCount - 1 > 0 Then
            FpSpreadR.CustomCellSetLine(1, COL_KUMI, FpSpreadR_Sheet1.RowCount - 1, COL_FURIGANA, Color.Black, 1, False, False, False, False)

            FpSpreadR.CustomCellSetLine(1, COL_SEX, FpSpreadR_Sheet1.RowCount - 1, COL_SEX, Color.Black, 1, False, False, True, False)

        End If

        If FpSpreadR_Sheet1.RowCount - 1 > 0 Then
            FpSpreadR.CustomCellSetLineOnly(FpSpreadR_Sheet1.RowCount - 1, 0, FpSpreadR_Sheet1.RowCount - 1, COL_SEX, Color.Black, 1, False, False, False, True)
        End If
    End Sub
#End Region
#Region "    ドラッグ"
    ' ==========================================================================================
    '　機能　：Spread ドロップイベント
    '
    '　備考　：
    ' ==========================================================================================
    Private Sub sprJidou_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles FpSpreadR.DragDrop, FpSpreadL.DragDrop
        ' The drop target is the sender. Comparing it with the recorded _DragSpread tells apart a
        ' drop on the same grid from a move between the grids.
        Dim spr As ComSpread.ComSpread
        spr = CType(sender, ComSpread.ComSpread)

        '同一のSpread上でのDragDropだけを受け付ける
        If spr Is _DragSpread Then

            ' A drop on the grid where the drag began. Only the right grid does anything here,
            ' reordering one row; a drop back on the left grid only clears the drag state.
            Dim p As System.Drawing.Point
            Dim cr As FarPoint.Win.Spread.Model.CellRange
            Dim BaseRow As Integer
            Dim DestRow As Integer
            Dim SourceData As JidoInfo

            '右側での行の並べ替え
            If spr Is FpSpreadR _
                AndAlso _Selection.Length = 1 _
                AndAlso _Selection(0).RowCount = 1 _
                AndAlso _Selection(0).Row <> 0 Then
                ' DragEventArgs coordinates are screen coordinates, so they are converted to
                ' client coordinates before the cell under the pointer is found.
                p = FpSpreadR.PointToClient(New System.Drawing.Point(e.X, e.Y))
                cr = FpSpreadR.GetCellFromPixel(0, 0, p.X, p.Y)

                '先頭行には移動させない
                If cr.Row <= 0 Then
                    ' A drop row of 0 or less means the header or no cell at all, and the row is
                    ' not moved.
                    ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.左側に戻せません)
                ElseIf _Selection(0).Row <> cr.Row Then
                    '移動元行
                    BaseRow = _Selection(0).Row
                    '移動先行
                    DestRow = cr.Row

                    ' Inserting a row at DestRow shifts every row at or below it down by one. For
                    ' example, moving row 5 to row 2: after inserting at 2 the student sits in row
                    ' 6, so 6 is copied into row 2 and row 6 is removed. Moving row 2 to row 5
                    ' needs no shift, but removing row 2 afterwards leaves the student at row 4.
                    If _Selection(0).Row > cr.Row Then
                        '上にドラッグする場合、行を追加してその後に元の行を削除するため
                        '移動元の行番号+1が正確な行数になる
                        BaseRow += 1
                    End If

                    '行を追加
                    FpSpreadR_Sheet1.Rows.Add(DestRow, 1)

                    '選択された情報を追加された行に移動
                    SourceData = CType(FpSpreadR_Sheet1.Cells(BaseRow, COL_JIDOINFO).Value, JidoInfo)
                    ' Copies the dragged student, and its hidden object, into the new blank row
                    ' before the old row is removed.
                    Call SetJidoData(FpSpreadR, DestRow, SourceData)

                    '選択された行を削除
                    FpSpreadR_Sheet1.RemoveRows(BaseRow, 1)

                    '罫線を引き直す
                    FpSpreadR.CustomCellSetLineOnly(1, COL_SEX, FpSpreadR_Sheet1.RowCount - 1, COL_SEX, Color.Black, 1, False, False, True, False)


                    ' After the insert and delete, positions no longer match row indexes.
                    ' Renumbering sets NewSyusekiNo and the displayed number for every right row.
                    Call RenumberSyusekiNo()

                End If
            End If

            '選択状態を解除
            _DragSpread.ActiveSheet.ClearSelection()

            ' Clears the drag state so the next MouseDown needs a fresh MouseUp selection.
            ' ControlSpread is not run on this path.
            _DragSpread = Nothing
            _Selection = Nothing
            _DragOverRow = -1
            Exit Sub
        End If

        'ドラッグ元が左側の場合
        If _DragSpread Is FpSpreadL Then
            Dim SourceData As JidoInfo

            ' Set when the row limit is reached, so the outer loop over selection ranges also
            ' stops and the message is shown once.
            Dim MessageOverFlow As Boolean = False
            For Each cr As FarPoint.Win.Spread.Model.CellRange In _Selection
                If MessageOverFlow Then Exit For

                ' A range can include rows hidden by the filter or already moved right. Those are
                ' skipped, so only the visible students in the range are moved.
                For dmyRow As Integer = cr.Row To (cr.Row + cr.RowCount - 1)
                    If Not FpSpreadL_Sheet1.Rows(dmyRow).Visible Then Continue For
                    '先頭行は右にはドロップさせない
                    If dmyRow <> 0 Then

                        '人数の上限を超える場合は中止
                        If FpSpreadR_Sheet1.RowCount = 46 Then
                            ' Stops once the right grid has 46 rows, which is the header plus 45
                            ' students. Students already moved in this drop stay on the right.
                            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.人数制限数を超えています)
                            MessageOverFlow = True
                            Exit For
                        End If

                        SourceData = CType(FpSpreadL_Sheet1.Cells(dmyRow, COL_JIDOINFO).Value, JidoInfo)
                        ' Appends the student at the bottom. The student's position number is the
                        ' new row index, so numbering continues from the current last row.
                        FpSpreadR_Sheet1.RowCount += 1
                        '順アップ
                        SourceData.NewSyusekiNo = FpSpreadR_Sheet1.RowCount - 1
                        ' Hiding the left row, together with a NewSyusekiNo other than -1, keeps
                        ' the 表示 filter from showing the student again.
                        SetJidoData(FpSpreadR, FpSpreadR_Sheet1.RowCount - 1, SourceData)

                        '非表示に
                        FpSpreadL_Sheet1.Rows(dmyRow).Visible = False
                    End If
                Next

            Next

        Else    '右側からの移動

            ' Reached when the drag started on the right grid and the drop landed on the left
            ' grid.
            For Each cr As FarPoint.Win.Spread.Model.CellRange In _Selection
                For dmyRow As Integer = cr.Row To (cr.Row + cr.RowCount - 1)
                    If dmyRow <> 0 Then
                        ' Restores the matching left row and resets that student's NewSyusekiNo to
                        ' -1.
                        Dim vJidoList As JidoInfo = CType(FpSpreadR_Sheet1.Cells(dmyRow, COL_JIDOINFO).Value, JidoInfo)
                        Call Me.VisibleRow(vJidoList)
                        ' Right rows are only marked here. No other code in this form hides right
                        ' rows, so a hidden row means it is to be removed.
                        FpSpreadR_Sheet1.Rows(dmyRow).Visible = False
                    End If
                Next
            Next

            'large to small
            For SpreadCount As Integer = FpSpreadR_Sheet1.RowCount - 1 To FIXED_ROWS Step -1
                ' Removes rows from the bottom up, so deleting one row does not shift rows that
                ' have not been checked yet.
                If FpSpreadR_Sheet1.Rows(SpreadCount).Visible = False Then
                    FpSpreadR_Sheet1.RemoveRows(SpreadCount, 1)
                End If
            Next

            '順番の振り直し
            Call RenumberSyusekiNo()
        End If
        'DragDropイベントの終了処理
        '選択状態を解除
        _DragSpread.ActiveSheet.ClearSelection()

        ' Ends every cross-grid drop by clearing the recorded drag source, then redraws both
        ' grids' borders for the new row sets.
        _DragSpread = Nothing
        _Selection = Nothing
        _DragOverRow = -1
        ControlSpread()

    End Sub

    ' ==========================================================================================
    '　機能　：新しい順番で振り直し
    '
    '　備考　：
    ' ==========================================================================================
    Private Sub RenumberSyusekiNo()
        ' Sets each right row's student to a position equal to its row index, which gives 1, 2, 3
        ' and so on because the header is row 0. Each row is then redrawn so the number column
        ' matches.
        Dim SyusekiCount As Integer
        Dim SourceData As JidoInfo

        SyusekiCount = FIXED_ROWS
        For SpreadCount As Integer = SyusekiCount To FpSpreadR_Sheet1.RowCount - 1
            SourceData = CType(FpSpreadR_Sheet1.Cells(SpreadCount, COL_JIDOINFO).Value, JidoInfo)
            SourceData.NewSyusekiNo = SpreadCount
            Call SetJidoData(FpSpreadR, SpreadCount, SourceData)
        Next
    End Sub

    ' ==========================================================================================
    '　機能　：行表示
    '
    '　備考　：
    ' ==========================================================================================
    Private Sub VisibleRow(ByVal JidoInfo As JidoInfo)

        '該当する行を表示する
        For RowNumber As Integer = FIXED_ROWS To FpSpreadL_Sheet1.RowCount - 1
            ' Matches by object reference, not by field values, so it finds the exact left row
            ' this student came from. It stops at the first match.
            If FpSpreadL_Sheet1.Cells(RowNumber, COL_JIDOINFO).Value Is JidoInfo Then
                FpSpreadL_Sheet1.Rows(RowNumber).Visible = True
                ' Resetting to -1 marks the student as unchosen, which is the value the 表示 and
                ' sort handlers test for.
                JidoInfo.NewSyusekiNo = -1
                Exit For
            End If
        Next

    End Sub

    Private Sub sprJidou_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles FpSpreadR.DragEnter, FpSpreadL.DragEnter
        ' Both grids accept any drag as a move, which gives the Move cursor over either grid.
        e.Effect = DragDropEffects.Move
    End Sub

    ' ==========================================================================================
    '　機能　：Spread マウスダウン-Sprドラッグ判定
    '
    '　備考　：複数選択されている範囲内で、クリックされたらドラッグ開始
    ' ==========================================================================================
    Private Sub sprJidou_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles FpSpreadR.MouseDown, FpSpreadL.MouseDown
        ' A drag starts only on a second left-button press inside the selection recorded by the
        ' previous MouseUp on the same grid. A first click, or a press elsewhere, just selects.
        Dim spr As ComSpread.ComSpread
        Dim cr As FarPoint.Win.Spread.Model.CellRange
        Dim Hit As Boolean

        spr = CType(sender, ComSpread.ComSpread)

        '左クリックでの動作を確認.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        ' A press on the other grid, or with no recorded grid, cancels any pending drag source.
        If spr IsNot _DragSpread Then    'mouseupされていないファンクション内でのmousedownは、dropにつながらない作業なのでクリアする
            _DragSpread = Nothing
            _Selection = Nothing
            Exit Sub
        End If

        ' No selection was recorded for this grid.
        If _Selection Is Nothing Then Exit Sub

        '座標をrow,col情報に.
        cr = spr.GetCellFromPixel(0, 0, e.X, e.Y)

        ' Only the row of the pressed cell is tested against each range's rows, so a press in any
        ' column of a selected row starts the drag.
        Hit = False
        For Each CellRange As FarPoint.Win.Spread.Model.CellRange In _Selection
            If CellRange.Row <= cr.Row _
                AndAlso cr.Row <= (CellRange.Row + CellRange.RowCount - 1) Then

                Hit = True
                Exit For
            End If
        Next
        If Hit = False Then Exit Sub

        'DragDropイベントの開始
        _DragOverRow = -1
        ' The payload is an empty string because the drop handler reads _DragSpread and _Selection
        ' instead. DoDragDrop does not return until the drop or cancel finishes.
        spr.DoDragDrop("", DragDropEffects.Copy Or DragDropEffects.Move)

    End Sub
    ' ==========================================================================================
    '　機能　：Spread マウスアップ-クリックされたSPR決定
    '
    '　備考　：クリックされたSPRと選択範囲を決めておく
    ' ==========================================================================================
    Private Sub sprJidou_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles FpSpreadR.MouseUp, FpSpreadL.MouseUp
        '選択範囲の記憶
        _DragSpread = CType(sender, ComSpread.ComSpread)
        ' Records the grid and its selection after each click. These are what MouseDown and
        ' DragDrop act on.
        _Selection = _DragSpread.ActiveSheet.GetSelections
        If _Selection Is Nothing Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Scrolls the right grid while a drag hovers near the top or bottom of its visible rows.
    ''' </summary>
    Private Sub FpSpreadR_DragOver(sender As Object, e As DragEventArgs) Handles FpSpreadR.DragOver
        Dim p As Point
        Dim c As FarPoint.Win.Spread.Model.CellRange

        ' Converts the screen position to client coordinates, then finds the cell under it. A row
        ' below 0 means no cell is under the pointer.
        p = FpSpreadR.PointToClient(New Point(e.X, e.Y))
        c = FpSpreadR.GetCellFromPixel(0, 0, p.X, p.Y)
        If c.Row < 0 Then
            Exit Sub
        End If

        ' The first DragOver of a drag only records the row, so no direction can be known yet.
        If _DragOverRow = -1 Then
            _DragOverRow = c.Row
            Exit Sub
        End If

        ' No scrolling happens unless the pointer has moved to a different row since the last
        ' event.
        If _DragOverRow = c.Row Then
            Exit Sub
        End If

        '表示範囲の端に近い行であった場合、スプレッドを1行スクロールさせる。
        Dim ViewportTopRow As Integer
        Dim ViewportBottomRow As Integer
        Dim nSleep As Integer
        Dim nRow As Integer
        ' Visible row range of the grid's first viewport, used to measure how near the pointer is
        ' to either edge.
        ViewportTopRow = FpSpreadR.GetViewportTopRow(0)
        ViewportBottomRow = FpSpreadR.GetViewportBottomRow(0)

        ' nSleep sets the pause after scrolling: 150 ms near the edge, 400 ms a little further in.
        ' For example, with the bottom row at 30, moving down onto row 27 scrolls after 150 ms,
        ' onto row 23 after 400 ms, and onto row 20 does not scroll.
        nSleep = 0
        nRow = 0
        If _DragOverRow < c.Row Then
            ' Moving down: within 4 rows of the bottom counts as near the edge, within 8 rows
            ' counts as a little further in.
            If c.Row > ViewportBottomRow - 4 Then
                nSleep = 150
                _DragOverRow = c.Row
            ElseIf c.Row > ViewportBottomRow - 8 Then
                nSleep = 400
                _DragOverRow = c.Row
            Else
                _DragOverRow = c.Row
                Exit Sub
            End If
            ' Moving down scrolls the view by one row.
            nRow = ViewportTopRow + 1
        Else
            ' Moving up uses the same 4 and 8 row distances, measured from the top visible row.
            If c.Row < ViewportTopRow + 4 Then
                nSleep = 150
                _DragOverRow = c.Row
            ElseIf c.Row < ViewportTopRow + 8 Then
                nSleep = 400
                _DragOverRow = c.Row
            Else
                _DragOverRow = c.Row
                Exit Sub
            End If
            ' Moving up scrolls the view back by one row.
            nRow = ViewportTopRow - 1
        End If

        ' After scrolling, a still pointer lies over a different row, so the next DragOver can
        ' scroll again. The pause below sets the speed.
        FpSpreadR.SetViewportTopRow(0, nRow)

        ' Lets the grid repaint the scrolled view before the UI thread is paused.
        Application.DoEvents()
        System.Threading.Thread.Sleep(nSleep)

    End Sub

#End Region

End Class
