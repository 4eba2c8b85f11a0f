' Lets the user move TC_TANGEN rows between an unassigned grid (FpSpread0) and ten group grids
' (FpSpread1 to FpSpread10, group codes 1 to 10) by dragging, and loads and saves that assignment
' together with the ten group names. ProcSearch fills the grids from L_TC_TANGEN_FUKU and the name
' boxes from L_TC_FUKUNAME or the defaults in G_SY. MouseUp records the source grid and its
' selection in _DragSpread and _Selection. A later MouseDown on that grid starts the drag,
' DragOver auto-scrolls, and DragDrop inserts the rows into another grid in master-list order and
' removes them from the source. Each row's column-0 Tag holds its TC_TANGEN, which every move and
' both Update methods read back.
Imports ComShare.GL.clsGlobal
Imports ComShare.CS
Imports ComDB.DBGlobal
Imports FarPoint.Win.Spread.Model

Partial Public Class F_SETTEIFUKU
    Inherits ComControl.ComHimaFormC

    '集計

#Region "スプレッドコントロール上から　マウスダウン～ドラッグ～ドロップ"

    ''' <summary>
    ''' Starts a drag only when the left button is pressed inside a row of the selection that the
    ''' previous MouseUp recorded on this same grid. A press on any other grid drops the recorded
    ''' source, so nothing is dragged from a stale selection.
    ''' </summary>
    Private Sub FpSpread_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button <> Windows.Forms.MouseButtons.Left Then Return

        Dim FpSpread As FarPoint.Win.Spread.FpSpread = DirectCast(sender, FarPoint.Win.Spread.FpSpread)
        If FpSpread IsNot _DragSpread Then
            _DragSpread = Nothing
            _Selection = Nothing
            Return
        End If

        If _Selection Is Nothing Then Return

        '上記の選択範囲が、マウスダウンした場所と合っているかをチェックの為に
        Dim MouseCell As FarPoint.Win.Spread.Model.CellRange = FpSpread.GetCellFromPixel(0, 0, e.X, e.Y)

        Dim InFlg As Boolean = False
        ' Only rows are compared, so pressing any column of a selected row counts. A range with
        ' Row 3 and RowCount 3 accepts MouseCell.Row 3, 4 or 5.
        For Each Rng As CellRange In _Selection
            If Rng.Row <= MouseCell.Row AndAlso MouseCell.Row <= Rng.Row + Rng.RowCount - 1 Then
                InFlg = True
                Exit For
            End If
        Next

        If InFlg = False Then Return

        ' -1 tells DragOver that no row has been seen yet for this drag.
        _DragOverRow = -1
        ' The payload is an empty string; DragDrop takes the rows from _DragSpread and _Selection
        ' instead.
        FpSpread.DoDragDrop("", Windows.Forms.DragDropEffects.Copy Or Windows.Forms.DragDropEffects.Move)

    End Sub

    ''' <summary>
    ''' Records the grid released on and its current selection. MouseDown and DragDrop depend on
    ''' this having run first, because a drag starts only on a later press.
    ''' </summary>
    Private Sub FpSpread_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _DragSpread = DirectCast(sender, FarPoint.Win.Spread.FpSpread)
        _Selection = _DragSpread.ActiveSheet.GetSelections()
        If _Selection Is Nothing Then Return

    End Sub

    ''' <summary>
    ''' Scrolls the grid under the pointer one row per event while the pointer moves toward its top
    ''' or bottom edge, so rows outside the view can be reached during a drag.
    ''' </summary>
    Private Sub FpSpread_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim FpSpread As FarPoint.Win.Spread.FpSpread = DirectCast(sender, FarPoint.Win.Spread.FpSpread)

        'スクロールの為に↓
        'マウスの位置にある行を取得する
        Dim MousePoint As New Point(e.X, e.Y)
        Dim ClientPoint As Point
        ' DragEventArgs gives screen coordinates, so they are converted before finding the cell.
        ClientPoint = FpSpread.PointToClient(MousePoint)
        Dim MouseOverCell As CellRange = FpSpread.GetCellFromPixel(0, 0, ClientPoint.X, ClientPoint.Y)
        If MouseOverCell.Row < 0 Then Return

        ' The first event of a drag only stores the row, giving a direction to compare against
        ' next time.
        If _DragOverRow = -1 Then
            _DragOverRow = MouseOverCell.Row
            Return
        End If

        If _DragOverRow = MouseOverCell.Row Then   '行の移動がない場合は意味が無し
            Return
        End If

        Dim TopRow As Integer = FpSpread.GetViewportTopRow(0)     '現在表示されているシートの上の行
        Dim BottomRow As Integer = FpSpread.GetViewportBottomRow(0)   '現在表示されているシートの下の行

        Dim Sleeps As Integer = 0
        Dim NextTopRow As Integer = 0
        ' Example: with BottomRow 30, moving down from row 26 to 27 gives 27 > 26, so the view
        ' shifts one row down with a 150 ms sleep. Moving to row 24 instead gives 24 > 22 and a
        ' 400 ms sleep. Rows 22 and above only update _DragOverRow.
        If _DragOverRow < MouseOverCell.Row Then   '下方向にスクロール
            If MouseOverCell.Row > BottomRow - 4 Then  '下の行から４行目の時は
                Sleeps = 150   'スリープ時間をかなり短く
                _DragOverRow = MouseOverCell.Row
            ElseIf MouseOverCell.Row > BottomRow - 8 Then  '下の行から８行目の時は
                Sleeps = 400   'スリープ時間をちょっと短く
                _DragOverRow = MouseOverCell.Row
            Else
                _DragOverRow = MouseOverCell.Row
                Return
            End If
            NextTopRow = TopRow + 1

        Else   '上方向にスクロール
            ' Mirrors the downward case: with TopRow 10, moving up to row 12 gives 12 < 14, so the
            ' view shifts up one row with a 150 ms sleep.
            If MouseOverCell.Row < TopRow + 4 Then  '上の行から４行目の時は
                Sleeps = 150  'スリープ時間をかなり短く
                _DragOverRow = MouseOverCell.Row
            ElseIf MouseOverCell.Row < TopRow + 8 Then  '上の行から８行目の時は
                Sleeps = 400   'スリープ時間をちょっと短く
                _DragOverRow = MouseOverCell.Row
            Else
                _DragOverRow = MouseOverCell.Row
                Return
            End If
            NextTopRow = TopRow - 1

        End If
        FpSpread.SetViewportTopRow(0, NextTopRow)
        ' DoEvents lets the grid repaint the new view before the thread sleeps. The sleep length
        ' paces repeated scrolling, shorter nearer the edge.
        Application.DoEvents()
        System.Threading.Thread.Sleep(Sleeps)
        '↑ここまでスクロールの処理
    End Sub

    ''' <summary>
    ''' Moves the recorded selection's rows into the grid dropped on; a drop back on the source grid
    ''' only clears its selection and the recorded state.
    ''' </summary>
    Private Sub FpSpread_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim FpSpread As FarPoint.Win.Spread.FpSpread = DirectCast(sender, FarPoint.Win.Spread.FpSpread)
        If FpSpread Is _DragSpread Then

            _DragSpread.ActiveSheet.ClearSelection()
            _DragSpread = Nothing
            _Selection = Nothing

            Return
        End If

        If _Selection Is Nothing Then Return

        '移動するrowを指定する↓
        '●PASTE
        For Each rng As CellRange In _Selection
            For i As Integer = rng.Row To rng.Row + rng.RowCount - 1
                Dim Tangen As ComTeacher.TC_TANGEN = DirectCast(_DragSpread.ActiveSheet.Cells(i, 0).Tag, ComTeacher.TC_TANGEN)
                AddTangen(FpSpread, Tangen)
                _DragSpread.ActiveSheet.Rows(i).Visible = False
            Next
        Next

        ' Hidden rows are removed from the bottom up so each removal leaves the indices of rows
        ' still to be checked unchanged.
        For i As Integer = _DragSpread.ActiveSheet.RowCount - 1 To 0 Step -1
            If _DragSpread.ActiveSheet.Rows(i).Visible = False Then
                _DragSpread.ActiveSheet.RemoveRows(i, 1)
            End If
        Next

        '終了処理　移動元の選択を解除する
        _DragSpread.ActiveSheet.ClearSelection()

        ' _DragSpread still names the source grid, but with _Selection cleared MouseDown returns
        ' early until a new MouseUp records a selection.
        _Selection = Nothing
        _DragOverRow = -1
    End Sub

#End Region            'スプレッドコントロール上から　マウスダウン～ドラッグ～ドロップ

#Region "ModuleInitialize"
    ''' <summary>
    ''' Builds the ten group grids and ten name boxes into lists whose index i stands for group code
    ''' i + 1 everywhere below. The same drag and mouse handlers are attached to the group grids and
    ''' FpSpread0, so rows can move between any two of them.
    ''' </summary>
    Protected Overrides Sub ModuleInitialize()

        '集計
        lstSyukei = New List(Of FarPoint.Win.Spread.FpSpread)
        lstSyukei.Add(FpSpread1)
        lstSyukei.Add(FpSpread2)
        lstSyukei.Add(FpSpread3)
        lstSyukei.Add(FpSpread4)
        lstSyukei.Add(FpSpread5)
        lstSyukei.Add(FpSpread6)
        lstSyukei.Add(FpSpread7)
        lstSyukei.Add(FpSpread8)
        lstSyukei.Add(FpSpread9)
        lstSyukei.Add(FpSpread10)
        For i As Integer = 0 To lstSyukei.Count - 1
            lstSyukei(i).ActiveSheet.Columns(0).Width = 300
            lstSyukei(i).FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
            lstSyukei(i).InterfaceRenderer = Nothing

            AddHandler DirectCast(lstSyukei(i), Control).DragEnter, AddressOf FpSpread_DragEnter
            AddHandler DirectCast(lstSyukei(i), Control).DragDrop, AddressOf FpSpread_DragDrop
            AddHandler DirectCast(lstSyukei(i), Control).DragOver, AddressOf FpSpread_DragOver
            AddHandler DirectCast(lstSyukei(i), Control).MouseDown, AddressOf FpSpread_MouseDown
            AddHandler DirectCast(lstSyukei(i), Control).MouseUp, AddressOf FpSpread_MouseUp
        Next

        FpSpread0.ActiveSheet.Columns(0).Width = 200

        FpSpread0.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        FpSpread0.InterfaceRenderer = Nothing

        AddHandler DirectCast(FpSpread0, Control).DragEnter, AddressOf FpSpread_DragEnter
        AddHandler DirectCast(FpSpread0, Control).DragDrop, AddressOf FpSpread_DragDrop
        AddHandler DirectCast(FpSpread0, Control).DragOver, AddressOf FpSpread_DragOver
        AddHandler DirectCast(FpSpread0, Control).MouseDown, AddressOf FpSpread_MouseDown
        AddHandler DirectCast(FpSpread0, Control).MouseUp, AddressOf FpSpread_MouseUp


        '集計名称
        edtSyukei = New List(Of ComControl.ComEdit)
        edtSyukei.Add(edtName1)
        edtSyukei.Add(edtName2)
        edtSyukei.Add(edtName3)
        edtSyukei.Add(edtName4)
        edtSyukei.Add(edtName5)
        edtSyukei.Add(edtName6)
        edtSyukei.Add(edtName7)
        edtSyukei.Add(edtName8)
        edtSyukei.Add(edtName9)
        edtSyukei.Add(edtName10)

        'クラス絞込コンボボックス
        cmbClass.Visible = False

        '初期科目コードを保持
        _InitSubjectCd = G_SubjectCd
    End Sub
#End Region

#Region "ProcSearch"
    ''' <summary>
    ''' TangenNameSet and SyukeiDataSet clear their grids before filling, so a repeated search
    ''' rebuilds the grids instead of appending.
    ''' </summary>
    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)
        TangenNameSet()                    '単元名称
        SyukeiDataSet()                    '集計に設定済み単元
        SyukeiNameSet()                    '集計名称
    End Sub
#End Region

#Region "単元の設定"
    ''' <summary>
    ''' 単元名称
    ''' </summary>
    Private Sub TangenNameSet()
        Me.FpSpread0.ActiveSheet.RowCount = 0

        Dim lstTangen As List(Of ComTeacher.TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)

        Dim Row As Integer = 0
        For Each Tangen As ComTeacher.TC_TANGEN In lstTangen

            ' TC_TANGEN of the テキスト別単元 kind are never listed in FpSpread0.
            If Tangen.TangenKbn = CInt(ComShare.CS.clsCst.単元区分.テキスト別単元.ToID) Then Continue For

            Dim Tangen_Fuku As ComTeacher.TC_TANGEN_FUKU = _
                         C_TCN.L_TC_TANGEN_FUKU.FindData(G_Gaki, Tangen.TangenCd)

            ' A TC_TANGEN is listed as unassigned when its TC_TANGEN_FUKU has an empty TangenCd,
            ' is flagged deleted, or has SyukeiCd -1.
            If String.IsNullOrEmpty(Tangen_Fuku.TangenCd) OrElse Tangen_Fuku.DelFlg = 1 OrElse Tangen_Fuku.SyukeiCd = -1 Then
                Me.FpSpread0.ActiveSheet.RowCount += 1
                SetTangen(Me.FpSpread0, Tangen, Row)
                Row += 1
            End If
        Next
    End Sub
#End Region

#Region "集計の設定"
    ''' <summary>
    ''' 集計に設定済みの単元を表示
    ''' </summary>
    Private Sub SyukeiDataSet()

        For i As Integer = 0 To lstSyukei.Count - 1
            lstSyukei.Item(i).ActiveSheet.RowCount = 0
        Next

        Dim lstTangen As List(Of ComTeacher.TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)
        For Each Tangen As ComTeacher.TC_TANGEN In lstTangen
            Dim Tangen_Fuku As ComTeacher.TC_TANGEN_FUKU = _
                    C_TCN.L_TC_TANGEN_FUKU.FindData(G_Gaki, Tangen.TangenCd)
            ' SyukeiCd k goes to lstSyukei(k - 1), so code 3 lands in FpSpread3. Codes other than
            ' -1 must lie from 1 to 10, since the list holds ten grids.
            If Tangen_Fuku.SyukeiCd = -1 Then Continue For
            Dim Spread As FarPoint.Win.Spread.FpSpread = lstSyukei.Item(Tangen_Fuku.SyukeiCd - 1)
            AddTangen(Spread, Tangen)
        Next

    End Sub
#End Region


#Region "集計名称の設定"
    ''' <summary>
    ''' 集計名称
    ''' </summary>
    Private Sub SyukeiNameSet()

        ' For each group code 1 to 10, the teacher's own name comes first, then the default name
        ' from G_SY, then an empty string. A record whose SyukeiCd is -1 is treated as not found.
        For i As Integer = 0 To edtSyukei.Count - 1

            Dim TCNFUKUNAME As ComTeacher.TC_FUKUNAME = C_TCN.L_TC_FUKUNAME.FindData(G_Gaki, G_SubjectCd, i + 1)

            If TCNFUKUNAME.SyukeiCd <> -1 Then

                edtSyukei(i).Text = TCNFUKUNAME.SyukeiNm

            Else

                Dim SYFUKUNAME As TaldeLix.SY_DEFAULT_FUKUNAME = G_SY.L_SY_DEFAULT_FUKUNAME.FindData(G_Gaki, G_SubjectCd, i + 1)

                If SYFUKUNAME.SyukeiCd <> -1 Then

                    edtSyukei(i).Text = SYFUKUNAME.SyukeiNm

                Else
                    edtSyukei(i).Text = ""
                End If

            End If

        Next

    End Sub
#End Region

#Region "指定した単元コードがリストの何番目にあるか"
    ''' <summary>
    ''' Returns the position of the TC_TANGEN with the same TangenCd in the full PickupTangen list,
    ''' or -1 when none matches. The list is re-read on every call. This position is the sort key
    ''' AddTangen uses.
    ''' </summary>
    Private Function GetTangenIndex(ByVal prmTANGEN As ComTeacher.TC_TANGEN) As Integer

        Dim lstTangen As List(Of ComTeacher.TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)

        Dim Index As Integer = 0
        For Each Tangen As ComTeacher.TC_TANGEN In lstTangen
            If Tangen.TangenCd = prmTANGEN.TangenCd Then
                Return Index
            End If
            Index += 1
        Next

        'ありえない
        Return -1
    End Function
#End Region

#Region "単元をスプレッドに追加"
    ''' <summary>
    ''' Inserts the TC_TANGEN before the first row whose master-list position is greater, or appends
    ''' it, so a grid kept in master order stays so. Example: with master order A 0, B 1, C 2 and
    ''' rows A, C, adding B finds 1 &lt; 2 at row 1 and inserts there, giving A, B, C.
    ''' </summary>
    Private Sub AddTangen(ByVal FpSpread As FarPoint.Win.Spread.FpSpread, ByVal prmTANGEN As ComTeacher.TC_TANGEN)

        Dim Index As Integer = GetTangenIndex(prmTANGEN)

        For i As Integer = 0 To FpSpread.ActiveSheet.RowCount - 1
            Dim Tangen As ComTeacher.TC_TANGEN = _
              DirectCast(FpSpread.ActiveSheet.Cells(i, 0).Tag, ComTeacher.TC_TANGEN)

            Dim RowIndex As Integer = GetTangenIndex(Tangen)

            If Index < RowIndex Then
                FpSpread.ActiveSheet.Rows.Add(i, 1)
                SetTangen(FpSpread, prmTANGEN, i)
                Return
            End If
        Next

        FpSpread.ActiveSheet.RowCount += 1
        SetTangen(FpSpread, prmTANGEN, FpSpread.ActiveSheet.RowCount - 1)
    End Sub
#End Region

#Region "単元をスプレッドに設定"
    Private Sub SetTangen(ByVal FpSpread As FarPoint.Win.Spread.FpSpread, ByVal prmTC_TANGEN As ComTeacher.TC_TANGEN, ByVal intRow As Integer)
        '単元
        FpSpread.ActiveSheet.Cells(intRow, 0).Value = prmTC_TANGEN.TangenNm
        ' The Tag is the only link from a row back to its TC_TANGEN. DragDrop, AddTangen and both
        ' Update methods cast it back, so each row needs its Tag set here.
        FpSpread.ActiveSheet.Cells(intRow, 0).Tag = prmTC_TANGEN
        ' Locked keeps the name from being edited in the grid.
        FpSpread.ActiveSheet.Cells(intRow, 0).Locked = True
        FpSpread.ActiveSheet.Cells(intRow, 0).TabStop = True
        FpSpread.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        FpSpread.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        FpSpread.ActiveSheet.Cells(intRow, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    End Sub
#End Region

#Region "L_TC_TANGEN_FUKUを更新"
    ''' <summary>
    ''' Rewrites each TC_TANGEN's group from what the grids now show. Rows in FpSpread0 get SyukeiCd
    ''' -1 and DelFlg 1; rows in group grid i2 get SyukeiCd i2 + 1 and DelFlg 0.
    ''' </summary>
    Private Sub UpdateL_TC_TANGEN_FUKU()

        '一旦すべての入力済みのレコードを削除
        For i As Integer = 0 To Me.FpSpread0_Sheet1.RowCount - 1
            Dim Tangen As ComTeacher.TC_TANGEN = DirectCast(Me.FpSpread0_Sheet1.Cells(i, 0).Tag, ComTeacher.TC_TANGEN)
            Dim Tangen_Fuku As ComTeacher.TC_TANGEN_FUKU = C_TCN.L_TC_TANGEN_FUKU.FindData(G_Gaki, Tangen.TangenCd)
            ' An empty TeacherId marks a TC_TANGEN_FUKU without stored data, so only records that
            ' already exist are changed here.
            If String.IsNullOrEmpty(Tangen_Fuku.TeacherId) = False Then
                Tangen_Fuku.SyukeiCd = -1
                Tangen_Fuku.DelFlg = 1
            End If
        Next

        For i2 As Integer = 0 To lstSyukei.Count - 1
            Dim Spread As FarPoint.Win.Spread.FpSpread = lstSyukei.Item(i2)

            For i3 As Integer = 0 To Spread.ActiveSheet.RowCount - 1
                Dim Tangen As ComTeacher.TC_TANGEN = DirectCast(Spread.ActiveSheet.Cells(i3, 0).Tag, ComTeacher.TC_TANGEN)
                Dim Tangen_Fuku As ComTeacher.TC_TANGEN_FUKU = _
                      C_TCN.L_TC_TANGEN_FUKU.FindData(G_Gaki, Tangen.TangenCd)

                ' A TC_TANGEN without a record gets its key fields filled from the TC_TANGEN and
                ' G_Gaki and is passed to SetData before its group code is set.
                If String.IsNullOrEmpty(Tangen_Fuku.TeacherId) = True Then

                    Tangen_Fuku.TeacherId = Tangen.TeacherId
                    Tangen_Fuku.Nen = Tangen.Nen
                    Tangen_Fuku.Gaki = G_Gaki
                    Tangen_Fuku.TangenCd = Tangen.TangenCd
                    C_TCN.L_TC_TANGEN_FUKU.SetData(Tangen_Fuku)

                End If

                Tangen_Fuku.SyukeiCd = i2 + 1
                Tangen_Fuku.DelFlg = 0

            Next
        Next
    End Sub
#End Region

#Region "L_TC_FUKUNAMEを更新"
    ''' <summary>
    ''' Saves one TC_FUKUNAME per name box under G_TeacherId, G_Nen, G_Gaki and G_SubjectCd with
    ''' group code i + 1, including boxes left empty.
    ''' </summary>
    Private Sub UpdateL_TC_FUKUNAME()
        For i As Integer = 0 To edtSyukei.Count - 1

            Dim TC_FUKUNAME As New ComTeacher.TC_FUKUNAME
            TC_FUKUNAME.TeacherId = G_TeacherId
            TC_FUKUNAME.Nen = G_Nen
            TC_FUKUNAME.Gaki = G_Gaki
            TC_FUKUNAME.SubjectCd = G_SubjectCd
            TC_FUKUNAME.SyukeiCd = i + 1
            TC_FUKUNAME.SyukeiNm = edtSyukei(i).Text

            C_TCN.L_TC_FUKUNAME.SetData(TC_FUKUNAME)

        Next
    End Sub
#End Region

End Class
