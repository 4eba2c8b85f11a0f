' Provides an editable grid of grading thresholds for two viewpoints of one subject, with a column
' pair per term plus an annual pair, and counts how many students in the class fall into each
' grade. Initialize builds the layout and reads the term list, SetKanten stores the two viewpoint
' records in column 0 tags, and SetSaiyo loads threshold records into the rate cells' tags, so
' they must run in that order. Edits flow through OnChange into those same record objects and
' refresh the count column beside them. CheckInputData validates the rates before saving and
' writes them back once more. Row 0 tags carry the term number that each column pair reads.
Option Explicit On

Imports ComShare.MS
Imports TaldeLix
Imports FarPoint.Win.Spread

Public Class HyokaKijunSpreadA
    Inherits ComSpread.ComSpread
    Public P_TCN As ComTeacher.TCN
    ''' <summary>
    ''' Class whose student list and stored viewpoint results SetNinzu counts; it must be assigned
    ''' before any count is computed.
    ''' </summary>
    Public P_CL As ComClass.CL
    Public P_ICHIRITU As ComControl.ComCheckBox
    ''' <summary>
    ''' True while SetSaiyo fills cells, so OnChange does not treat those writes as user edits.
    ''' </summary>
    Private _LoadFlag As Boolean = False
    ''' <summary>
    ''' Subject code from the last SetSaiyo call; SetNinzu uses it, so counting before a load uses
    ''' 0.
    ''' </summary>
    Private _SubjectCd As Integer = 0


    Public Sub Initialize()
        '拡大率回避
        Me.ActiveSheet.ColumnHeaderRowCount = 0
        Me.ActiveSheet.RowHeaderColumnCount = 0
        Me.AllowUserZoom = False
        Me.BorderStyle = BorderStyle.FixedSingle
        Me.RowSplitBoxPolicy = SplitBoxPolicy.Never
        Me.ColumnSplitBoxPolicy = SplitBoxPolicy.Never
        Me.FocusRenderer = New DefaultFocusIndicatorRenderer(0)
        Me.InterfaceRenderer = Nothing
        Me.BorderCollapse = BorderCollapse.Collapse
        Me.SetContextMenu = False
        Me.EditMode = True
        Me.EditModePermanent = True
        Me.HorizontalScrollBarPolicy = ScrollBarPolicy.Never
        Me.VerticalScrollBarPolicy = ScrollBarPolicy.Never
        Me.TabKeyAction = ComSpread.ComSpread.移動方向.入力順Z
        Me.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.入力順S
        Me.UpKeyAction = ComSpread.ComSpread.移動方向.入力順S
        Me.DownKeyAction = ComSpread.ComSpread.移動方向.入力順X
        Me.EnterKeyAction = ComSpread.ComSpread.移動方向.入力順Z
        Me.RightKeyAction = ComSpread.ComSpread.移動方向.なし
        Me.LeftKeyAction = ComSpread.ComSpread.移動方向.なし

        ' Rows 0-1 are headers, rows 2-4 hold the first viewpoint and rows 5-7 the second; columns
        ' 0-1 are labels, and each pair from column 2 is a rate column followed by a count column.
        CType(Me.ActiveSheet.Rows.Default, FarPoint.Win.Spread.Row).Height = 34
        Me.ActiveSheet.RowCount = 8
        Me.ActiveSheet.ColumnCount = 10

        Me.ActiveSheet.Columns(0).Width = 130
        Me.ActiveSheet.Columns(1).Width = 130
        Me.ActiveSheet.Columns(2, 9).Width = 60

        Dim dtl As ComSpread.ComCellDefine = New ComSpread.ComCellDefine
        dtl.FontSize = 11
        dtl.FontStyle = System.Drawing.FontStyle.Bold
        dtl.Locked = True
        dtl.TabStop = False
        dtl.BackColor = ComShare.CS.clsCst.Color_強調タイトルベース
        dtl.DefaultBackColor = ComShare.CS.clsCst.Color_強調タイトルベース

        Dim dtlCen As ComSpread.ComCellDefine = New ComSpread.ComCellDefine(dtl)
        dtlCen.HorizontalAlignment = CellHorizontalAlignment.Center

        'テキスト
        Call CustomCellSetText(0, 0, 7, 1, dtl)
        Call CustomCellSetText(0, 2, 1, 9, dtlCen)

        Me.ActiveSheet.Cells(0, 0).Text = "観点"
        Me.ActiveSheet.Cells(0, 0).RowSpan = 2
        Me.ActiveSheet.Cells(0, 1).Text = "学期"
        Me.ActiveSheet.Cells(1, 1).Text = "評価"
        Me.ActiveSheet.Cells(2, 0).Text = ""
        Me.ActiveSheet.Cells(2, 0).RowSpan = 3
        Me.ActiveSheet.Cells(5, 0).Text = ""
        Me.ActiveSheet.Cells(5, 0).RowSpan = 3
        Me.ActiveSheet.Cells(2, 1).Text = "A（%以上）"
        Me.ActiveSheet.Cells(3, 1).Text = "B（%以上）"
        Me.ActiveSheet.Cells(4, 1).Text = "C（%未満）"
        Me.ActiveSheet.Cells(5, 1).Text = "A（%以上）"
        Me.ActiveSheet.Cells(6, 1).Text = "B（%以上）"
        Me.ActiveSheet.Cells(7, 1).Text = "C（%未満）"
        ' Each pair starts with a blank title spanning both columns and a Nothing tag; a pair
        ' whose tag stays Nothing is skipped by loading, counting and checking.
        For i As Integer = 2 To 8 Step 2
            Me.ActiveSheet.Cells(0, i + 0).Text = String.Empty
            Me.ActiveSheet.Cells(0, i + 0).ColumnSpan = 2
            Me.ActiveSheet.Cells(0, i + 0).Tag = Nothing
            Me.ActiveSheet.Cells(1, i + 0).Text = "到達率"
            Me.ActiveSheet.Cells(1, i + 1).Text = "人数"
        Next
        ' Term titles and numbers fill pairs from column 2, so with three terms columns 2, 4 and 6
        ' are used, and with two terms column 6 keeps its Nothing tag.
        Dim LIST_SY_GAKI As List(Of SY_GAKI) = ComDB.DBGlobal.G_SY.L_SY_GAKI.FindList(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei)
        For i As Integer = 0 To LIST_SY_GAKI.Count - 1
            Me.ActiveSheet.Cells(0, i * 2 + 2).Text = LIST_SY_GAKI(i).NmGaki
            Me.ActiveSheet.Cells(0, i * 2 + 2).Tag = LIST_SY_GAKI(i).Gaki
        Next
        Me.ActiveSheet.Cells(0, 8).Text = "年　間"
        Me.ActiveSheet.Cells(0, 8).ColumnSpan = 2
        ' Tag 9 marks the annual pair and is read as the term number like the others.
        Me.ActiveSheet.Cells(0, 8).Tag = 9
        '数値
        Dim cell As ComSpread.ComCellDefine = New ComSpread.ComCellDefine
        cell.FontSize = 11
        cell.HorizontalAlignment = CellHorizontalAlignment.Center
        ' Rates are percentages, so entry is limited to 0 through 100.
        cell.MinValue = 0
        cell.MaxValue = 100

        Dim cellL As ComSpread.ComCellDefine = New ComSpread.ComCellDefine(cell)
        cellL.Locked = True
        cellL.TabStop = False
        cellL.BackColor = ComShare.CS.clsCst.Color_編集不可
        cellL.DefaultBackColor = ComShare.CS.clsCst.Color_編集不可

        ' The B rate cell spans the B and C rows because C is defined as below the B threshold, so
        ' one value serves both labels.
        Me.ActiveSheet.Cells(3, 2).RowSpan = 2
        Me.ActiveSheet.Cells(3, 4).RowSpan = 2
        Me.ActiveSheet.Cells(3, 6).RowSpan = 2
        Me.ActiveSheet.Cells(3, 8).RowSpan = 2
        Me.ActiveSheet.Cells(6, 2).RowSpan = 2
        Me.ActiveSheet.Cells(6, 4).RowSpan = 2
        Me.ActiveSheet.Cells(6, 6).RowSpan = 2
        Me.ActiveSheet.Cells(6, 8).RowSpan = 2
        For i As Integer = 2 To 8 Step 2
            ' With exactly two terms the third pair has no term number, so its rate cells are
            ' locked.
            If LIST_SY_GAKI.Count = 2 AndAlso i = 6 Then
                CustomCellSetNumber(2, i + 0, cellL)
                CustomCellSetNumber(3, i + 0, cellL)
                CustomCellSetNumber(5, i + 0, cellL)
                CustomCellSetNumber(6, i + 0, cellL)
            Else
                CustomCellSetNumber(2, i + 0, cell)
                CustomCellSetNumber(3, i + 0, cell)
                CustomCellSetNumber(5, i + 0, cell)
                CustomCellSetNumber(6, i + 0, cell)
            End If
            ' Count cells and the covered C rows are locked; counts are written only by SetNinzu.
            CustomCellSetNumber(2, i + 1, cellL)
            CustomCellSetNumber(3, i + 1, cellL)
            CustomCellSetNumber(4, i + 0, cellL)
            CustomCellSetNumber(4, i + 1, cellL)
            CustomCellSetNumber(5, i + 1, cellL)
            CustomCellSetNumber(6, i + 1, cellL)
            CustomCellSetNumber(7, i + 0, cellL)
            CustomCellSetNumber(7, i + 1, cellL)
        Next
        CustomCellSetLineOnly(0, 0, 7, 9, Color.Black, 1, True, True, True, True)
    End Sub

    Public Sub SetKanten(ByVal prmSubjectCd As Integer)
        ' Uses the first two viewpoints returned for the subject, so the list must hold at least
        ' two; the record objects in the tags are read later by SetSaiyo and SetNinzu.
        Dim List_KANTEN As List(Of SY_KANTEN) = ComDB.DBGlobal.G_SY.L_SY_KANTEN.GetKantenList(prmSubjectCd, True, True, False)
        Me.ActiveSheet.Cells(2, 0).Text = List_KANTEN(0).KantenNm
        Me.ActiveSheet.Cells(5, 0).Text = List_KANTEN(1).KantenNm
        Me.ActiveSheet.Cells(2, 0).Tag = List_KANTEN(0)
        Me.ActiveSheet.Cells(5, 0).Tag = List_KANTEN(1)
    End Sub

    Public Sub SetSaiyo(ByVal TCN As ComTeacher.TCN, ByVal prmSubjectCd As Integer)
        Dim KANTEN As SY_KANTEN
        Dim Gaki As Integer
        Dim data As ComTeacher.TC_SAIYOKANTEN
        _LoadFlag = True
        ' Visits row 2 for the first viewpoint, then row 5 for the second.
        For Row As Integer = 2 To 5 Step 3
            KANTEN = CType(Me.ActiveSheet.Cells(Row, 0).Tag, SY_KANTEN)
            For Col As Integer = 2 To 8 Step 2
                If Me.ActiveSheet.Cells(0, Col).Tag Is Nothing Then
                    Continue For
                End If
                Gaki = CInt(Me.ActiveSheet.Cells(0, Col).Tag)

                ' The found record is put in both the A and B cell tags, so an edit in either cell
                ' updates one shared object.
                data = TCN.L_TC_SAIYOKANTEN.FindData(Gaki, prmSubjectCd, 1, KANTEN.PKantenCd)
                Me.ActiveSheet.Cells(Row + 0, Col).Value = data.RitsuA
                Me.ActiveSheet.Cells(Row + 1, Col).Value = data.RitsuB
                ' The row below B is covered by the B cell's span and gets the B rate as well.
                Me.ActiveSheet.Cells(Row + 2, Col).Value = data.RitsuB
                Me.ActiveSheet.Cells(Row + 0, Col).Tag = data
                Me.ActiveSheet.Cells(Row + 1, Col).Tag = data
            Next
        Next
        _SubjectCd = prmSubjectCd
        _LoadFlag = False
    End Sub

    Protected Overrides Sub OnChange(ByVal e As FarPoint.Win.Spread.ChangeEventArgs)
        MyBase.OnChange(e)
        If _LoadFlag Then
            Exit Sub
        End If
        ' Rows 2 and 5 are A cells and rows 3 and 6 are B cells, so the edit goes into the
        ' matching field of the shared record.
        Dim setData As ComTeacher.TC_SAIYOKANTEN = DirectCast(Me.ActiveSheet.Cells(e.Row, e.Column).Tag, ComTeacher.TC_SAIYOKANTEN)
        If e.Row = 2 OrElse e.Row = 5 Then
            setData.RitsuA = CInt(Me.ActiveSheet.Cells(e.Row, e.Column).Value)
        Else
            setData.RitsuB = CInt(Me.ActiveSheet.Cells(e.Row, e.Column).Value)
        End If
        ' Recounts only the edited pair for this viewpoint.
        Call SetNinzu(e.Row, e.Column)
    End Sub

    ''' <summary>
    ''' Recomputes every count column for both viewpoints; needs P_CL and the subject code loaded by
    ''' SetSaiyo.
    ''' </summary>
    Public Sub SetNinzu()
        For Col As Integer = 2 To 8 Step 2
            Call SetNinzu(2, Col)
            Call SetNinzu(5, Col)
        Next
    End Sub

    Private Sub SetNinzu(ByVal intRow As Integer, ByVal intCol As Integer)
        If Me.ActiveSheet.Cells(0, intCol).Tag Is Nothing Then
            Exit Sub
        End If

        Dim Gaki As Integer = CInt(Me.ActiveSheet.Cells(0, intCol).Tag)
        Dim KANTEN As SY_KANTEN = DirectCast(Me.ActiveSheet.Cells(intRow, 0).Tag, SY_KANTEN)
        ' When called from a B row, the viewpoint record sits one row up in column 0.
        If intRow = 3 OrElse intRow = 6 Then
            KANTEN = DirectCast(Me.ActiveSheet.Cells(intRow - 1, 0).Tag, SY_KANTEN)
        End If
        Dim A As Integer = 0
        Dim B As Integer = 0
        Dim C As Integer = 0
        Dim KANTEN_INFO As ComClass.JD_RESULT
        ' Tallies each student's stored grade for this term, subject and viewpoint; grades other
        ' than A, B or C are left out of every total.
        For Each INFO As ComClass.JD_BASE In P_CL.L_JD_BASE.LIST
            KANTEN_INFO = P_CL.L_JD_TANGEN_KANTEN.PickupKanten(P_CL, INFO.JidoId, Gaki, _SubjectCd, KANTEN.KantenCd, False)
            Select Case KANTEN_INFO.Hyoka
                Case "A"
                    A = A + 1
                Case "B"
                    B = B + 1
                Case "C"
                    C = C + 1
            End Select
        Next

        ' Rows 2 to 4 belong to the first viewpoint, and any other row writes to rows 5 to 7; for
        ' example three A, one B and no C students give 3, 1 and 0 down column intCol+1.
        If 2 <= intRow AndAlso intRow <= 4 Then
            Me.ActiveSheet.Cells(2, intCol + 1).Value = A
            Me.ActiveSheet.Cells(3, intCol + 1).Value = B
            Me.ActiveSheet.Cells(4, intCol + 1).Value = C
        Else
            Me.ActiveSheet.Cells(5, intCol + 1).Value = A
            Me.ActiveSheet.Cells(6, intCol + 1).Value = B
            Me.ActiveSheet.Cells(7, intCol + 1).Value = C

        End If
    End Sub

    Public Function CheckInputData(ByVal f As Form) As Boolean
        ' Stops at the first failing pair, so only one message is shown and focus stays on the bad
        ' cell.
        For Col As Integer = 2 To 8 Step 2
            If CheckInputData(f, 2, Col) = False Then
                Return False
            End If
            If CheckInputData(f, 5, Col) = False Then
                Return False
            End If
        Next
        Return True
    End Function

    Private Function CheckInputData(ByVal f As Form, ByVal intRow As Integer, ByVal intCol As Integer) As Boolean
        Dim data As ComTeacher.TC_SAIYOKANTEN
        ' A pair with no term number has nothing to check.
        If Me.ActiveSheet.Cells(0, intCol).Tag Is Nothing Then
            Return True
        End If
        Dim strRitsuA As String = Me.ActiveSheet.Cells(intRow + 0, intCol).Text
        Dim strRitsuB As String = Me.ActiveSheet.Cells(intRow + 1, intCol).Text
        If String.IsNullOrEmpty(strRitsuA) Then
            Call clsMsg.ShowMessage(f, clsMsg.メッセージID.未入力エラー, "評価基準Ａ")
            Call CustomSetActiveCell(intRow + 0, intCol, True)
            Return False
        End If
        If String.IsNullOrEmpty(strRitsuB) Then
            Call clsMsg.ShowMessage(f, clsMsg.メッセージID.未入力エラー, "評価基準Ｂ")
            Call CustomSetActiveCell(intRow + 1, intCol, True)
            Return False
        End If

        ' A must be at least B: A 80 with B 60 passes, equal values pass, and A 50 with B 60 shows
        ' the order error and focuses the A cell.
        If Me.ActiveSheet.Cells(intRow, intCol).Value < Me.ActiveSheet.Cells(intRow + 1, intCol).Value Then
            Call clsMsg.ShowMessage(f, clsMsg.メッセージID.大小関係エラー2, "評価基準Ａ", "Ｂ")
            Call CustomSetActiveCell(intRow + 0, intCol, True)
            Return False
        End If
        ' The values are written into the shared record only after every check for this pair has
        ' passed.
        data = DirectCast(Me.ActiveSheet.Cells(intRow, intCol).Tag, ComTeacher.TC_SAIYOKANTEN)
        data.RitsuA = CInt(Me.ActiveSheet.Cells(intRow + 0, intCol).Value)
        data.RitsuB = CInt(Me.ActiveSheet.Cells(intRow + 1, intCol).Value)

        Return True
    End Function

End Class
