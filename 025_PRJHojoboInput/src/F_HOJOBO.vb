Imports ComClass
Imports ComDB.DBGlobal
Imports ComShare.GL.clsGlobal
Imports ComShare.MS
Imports ComTeacher

''' <summary>
''' 補助簿入力（メニュー「補助簿入力」）。学期・教科の単元を選び、学級の児童ごとに単元の補助簿の項目（観点で絞れる）の
''' 評価 A・B・C を入れて保存する（D_TOKUTEN_HOJO。一覧の画面が読む）。連番 1 の項目はテストの評価を使うので入れない。
''' 一括入力、前年度の評価項目の読込（単元のマッチング）、補助簿の設定、補助簿一覧（観点別・単元別）をここから開く。
''' </summary>
Public Class F_HOJOBO

    ''' <summary>見出しの行（観点・項目）と列（番号・氏名）。項目の行の Tag は項目、番号の列の Tag は児童。</summary>
    Private Const ROW_Kanten As Integer = 0
    Private Const ROW_Komoku As Integer = 1
    ''' <summary>
    ''' FIXED_ROWS and FIXED_COLS are offsets from list index to cell. Student i sits in row
    ''' FIXED_ROWS + i and item j in column FIXED_COLS + j, so the third student's fourth item is
    ''' cell (4, 5).
    ''' </summary>
    Private Const FIXED_ROWS As Integer = 2
    Private Const COL_MeiboNo As Integer = 0
    Private Const COL_Name As Integer = 1
    Private Const FIXED_COLS As Integer = 2

    ''' <summary>補助簿の既定の項目（固定DB）。補助簿の設定と一覧に渡す。</summary>
    Private P_FX_KANTEN_HOJO As ComTangen.LIST_FX_KANTEN_HOJO = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>選んでいる単元（ないときは Nothing）</summary>
    Private ReadOnly Property P_TANGEN As TC_TANGEN
        Get
            ' TryCast gives Nothing when no unit is selected or the combo is empty, so every
            ' caller checks for Nothing before reading TangenCd.
            Return TryCast(cmbTangen.SelectedItem, TC_TANGEN)
        End Get
    End Property

    ''' <summary>選んでいる観点（全観点は -1）</summary>
    Private ReadOnly Property P_KantenCd As Integer
        Get
            ' Index 0 is the all-viewpoints entry that KantenComboSet adds first. An index of -1
            ' means nothing is selected. Both cases return -1, which KomokuList passes on as
            ' "every viewpoint".
            If cmbKanten.SelectedIndex <= 0 Then Return -1
            Return DirectCast(cmbKanten.SelectedItem, TaldeLix.SY_KANTEN).KantenCd
        End Get
    End Property

#Region "初期処理・再表示"
    Protected Overrides Sub ModuleInitialize()
        Dim FX_DB As New ComLib.DB.clsDB
        Try
            ' The fixed database is opened only to load the default items. The Finally block
            ' closes it even if loading throws.
            FX_DB.Connect(ComShare.GL.Path.P_FixPass, False)
            P_FX_KANTEN_HOJO = New ComTangen.LIST_FX_KANTEN_HOJO(FX_DB)
        Finally
            FX_DB.DisConnect(True)
        End Try
        TangenComboSet()
    End Sub

    ''' <summary>
    ''' 学期・教科の単元を並べる（同じ単元があれば選び直す）
    ''' </summary>
    Private Sub TangenComboSet()
        ' The current unit code is kept before the list is cleared, so the same unit can be
        ' selected again. It is empty when no unit was selected.
        Dim TangenCd As String = If(P_TANGEN Is Nothing, String.Empty, P_TANGEN.TangenCd)
        ' The caller's flag is saved and restored on exit, so a caller that already set it stays
        ' protected. While it is set, clearing and reselecting the combos does not run the change
        ' handlers, which would save and redraw.
        Dim LoadFlag As Boolean = _LoadFlag
        _LoadFlag = True
        cmbTangen.Items.Clear()
        For Each objTangen As TC_TANGEN In C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)
            cmbTangen.Items.Add(objTangen)
            If objTangen.TangenCd = TangenCd Then cmbTangen.SelectedItem = objTangen
        Next
        ' If the old unit is not in the new list, the first unit is taken. An empty list leaves
        ' the index at -1 and P_TANGEN at Nothing.
        If cmbTangen.SelectedIndex < 0 AndAlso cmbTangen.Items.Count > 0 Then cmbTangen.SelectedIndex = 0
        ' This runs while the flag is still set, so resetting cmbKanten does not redraw. Neither
        ' combo method calls ProcSearch, so callers redraw themselves.
        KantenComboSet()
        _LoadFlag = LoadFlag
    End Sub

    ''' <summary>
    ''' 全観点と、単元の項目の観点を並べる
    ''' </summary>
    Private Sub KantenComboSet()
        cmbKanten.Items.Clear()
        ' This entry has no viewpoint code, and P_KantenCd never reads it.
        Dim Zen As New TaldeLix.SY_KANTEN
        Zen.KantenNm = "全観点"
        cmbKanten.Items.Add(Zen)
        If P_TANGEN IsNot Nothing Then
            For Each KantenCd As Integer In C_TCN.L_TC_TANGEN_HOJO.PickupKanten(G_SubjectCd, P_TANGEN.TangenCd)
                cmbKanten.Items.Add(G_SY.L_SY_KANTEN.FindData(G_SubjectCd, KantenCd))
            Next
        End If
        ' Every rebuild resets the filter to all viewpoints.
        cmbKanten.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' 選んだ単元の、観点 prmKantenCd（-1 はすべて）の入力する項目（削除したものと連番 1 を除く）
    ''' </summary>
    Private Function KomokuList(ByVal prmKantenCd As Integer) As List(Of TC_TANGEN_HOJO)
        If P_TANGEN Is Nothing Then Return New List(Of TC_TANGEN_HOJO)
        ' Deleted items and item number 1 are dropped. For example, items 1, 2 and 3, with item 3
        ' deleted, leave only item 2.
        Return C_TCN.L_TC_TANGEN_HOJO.FindList(G_SubjectCd, P_TANGEN.TangenCd, prmKantenCd).FindAll(Function(x) x.DelFlg <> 1 AndAlso x.RenNo <> 1)
    End Function

    ''' <summary>
    ''' 児童を行に、項目を列にして評価を出す
    ''' </summary>
    Protected Overrides Sub ProcSearch(ByVal Reason As 画面表示理由, ByVal ParamArray params() As Object)
        ' Reset below discards every cell value. Callers that change units or filters therefore
        ' copy the grid into the class data with SetSpreadData before calling this.
        Dim lstKomoku As List(Of TC_TANGEN_HOJO) = KomokuList(P_KantenCd)
        With FpSpread1_Sheet1
            .Reset()
            .RowHeaderVisible = False
            .ColumnHeaderVisible = False
            ' For example, 30 students and 4 items give 32 rows and 6 columns.
            .RowCount = FIXED_ROWS + C_CL.L_JD_BASE.LIST.Count
            .ColumnCount = FIXED_COLS + lstKomoku.Count
            .FrozenRowCount = FIXED_ROWS
            .FrozenColumnCount = FIXED_COLS
            .Columns(COL_MeiboNo).Width = 40
            .Columns(COL_Name).Width = 140
            .Rows(ROW_Kanten).Height = 36
            .Rows(ROW_Komoku).Height = 60
            FpSpread1.CustomCellSetText(0, 0, FIXED_ROWS - 1, .ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 10.0!, FontStyle.Regular, ImeMode.Disable, True, False)
            .Cells(0, 0, FIXED_ROWS - 1, .ColumnCount - 1).BackColor = ComShare.CS.clsCst.Color_ヘッダ
            .Cells(ROW_Kanten, COL_MeiboNo).Value = "番号"
            ' Number and name span both header rows, so the viewpoint and item header rows only
            ' have text over the grade columns.
            .Cells(ROW_Kanten, COL_MeiboNo).RowSpan = FIXED_ROWS
            .Cells(ROW_Kanten, COL_Name).Value = "氏名"
            .Cells(ROW_Kanten, COL_Name).RowSpan = FIXED_ROWS
            For i As Integer = 0 To lstKomoku.Count - 1
                .Columns(FIXED_COLS + i).Width = 80
                .Cells(ROW_Kanten, FIXED_COLS + i).Value = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, lstKomoku(i).KantenCd).KantenNm
                .Cells(ROW_Komoku, FIXED_COLS + i).Value = lstKomoku(i).Komoku
                .Cells(ROW_Komoku, FIXED_COLS + i).Tag = lstKomoku(i)
            Next
            ' With no students there is no body range to format. With no items there are no grade
            ' columns, so the grade cell type is skipped.
            If .RowCount > FIXED_ROWS Then
                FpSpread1.CustomCellSetText(FIXED_ROWS, 0, .RowCount - 1, FIXED_COLS - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 10.0!, FontStyle.Regular, ImeMode.Disable, True, False)
                If lstKomoku.Count > 0 Then
                    FpSpread1.CustomCellSetHyoka(FIXED_ROWS, FIXED_COLS, .RowCount - 1, .ColumnCount - 1, "ＭＳ ゴシック", 12, FontStyle.Regular, False, True, True, False)
                End If
            End If
            For i As Integer = 0 To C_CL.L_JD_BASE.LIST.Count - 1
                Dim Jido As JD_BASE = C_CL.L_JD_BASE.LIST(i)
                .Cells(FIXED_ROWS + i, COL_MeiboNo).Tag = Jido
                .Cells(FIXED_ROWS + i, COL_MeiboNo).Value = Jido.MeiboNo
                .Cells(FIXED_ROWS + i, COL_Name).Value = Jido.Name
                For j As Integer = 0 To lstKomoku.Count - 1
                    ' The grade is read from the same class list that SetHyoka writes to through
                    ' SetData.
                    .Cells(FIXED_ROWS + i, FIXED_COLS + j).Value = C_CL.L_JD_TOKUTEN_HOJO.FindData(G_Gaki, Jido.JidoId, G_SubjectCd, lstKomoku(j).TangenCd, lstKomoku(j).RenNo).Hyoka
                Next
            Next
            ' Borders are drawn last, over the whole sheet including the headers.
            FpSpread1.CustomCellSetLineOnly(0, 0, .RowCount - 1, .ColumnCount - 1, Color.Black, 1, True, True, True, True)
        End With
        FpSpread1.CustomSaveBackColorAll()
        ' The cursor is placed on the first grade cell only when at least one such cell exists.
        If lstKomoku.Count > 0 AndAlso C_CL.L_JD_BASE.LIST.Count > 0 Then FpSpread1.CustomSetActiveCell(FIXED_ROWS, FIXED_COLS)
    End Sub

    Private Sub cmbTangen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTangen.SelectedIndexChanged
        ' This returns while the combos are being rebuilt.
        If _LoadFlag Then Exit Sub
        ' Grades typed for the old unit are copied into the class data before ProcSearch resets
        ' the sheet. Without this they would be lost.
        SetSpreadData()
        ' The flag keeps the viewpoint combo reset from firing its own handler, so the sheet is
        ' drawn once.
        _LoadFlag = True
        KantenComboSet()
        _LoadFlag = False
        ProcSearch(画面表示理由.その他)
    End Sub

    Private Sub cmbKanten_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKanten.SelectedIndexChanged
        If _LoadFlag Then Exit Sub
        ' The current grid is copied out before its columns change to the new filter.
        SetSpreadData()
        ProcSearch(画面表示理由.その他)
    End Sub

    Protected Overrides Function OnPreSubjectChanged() As Boolean
        ' UpdateHojobo either returns True or lets the database error propagate, so this hook
        ' never returns False.
        Return UpdateHojobo()
    End Function

    Protected Overrides Sub OnPostSubjectChanged()
        ' The unit list is rebuilt for the new subject, and the previous unit is kept if it still
        ' exists.
        TangenComboSet()
    End Sub

    Protected Overrides Function OnPreGakiChanged() As Boolean
        Return UpdateHojobo()
    End Function

    Protected Overrides Sub OnPostGakiChanged()
        TangenComboSet()
    End Sub

    Protected Overrides Function OnPreClassDataReload() As Boolean
        Return UpdateHojobo()
    End Function
#End Region

#Region "保存"
    ''' <summary>
    ''' 児童の項目の評価を置く（空なら保存のときに消える）。変わらなければ何もしない。
    ''' </summary>
    Private Sub SetHyoka(ByVal prmJido As JD_BASE, ByVal prmKomoku As TC_TANGEN_HOJO, ByVal prmHyoka As String)
        ' The record for this term, student, subject, unit and item number is looked up. An
        ' unchanged grade returns early, so untouched cells never reach SetData.
        Dim DAT As JD_TOKUTEN_HOJO = C_CL.L_JD_TOKUTEN_HOJO.FindData(G_Gaki, prmJido.JidoId, G_SubjectCd, prmKomoku.TangenCd, prmKomoku.RenNo)
        If DAT.Hyoka = prmHyoka Then Exit Sub
        ' The key and viewpoint fields are copied from the student and the item, so the stored
        ' record matches the key it was looked up with.
        DAT.JidoId = prmJido.JidoId
        DAT.Gaki = G_Gaki
        DAT.SubjectCd = G_SubjectCd
        DAT.TangenCd = prmKomoku.TangenCd
        DAT.RenNo = prmKomoku.RenNo
        DAT.PKantenCd = prmKomoku.PKantenCd
        DAT.CKantenCd = prmKomoku.CKantenCd
        DAT.Hyoka = prmHyoka
        C_CL.L_JD_TOKUTEN_HOJO.SetData(DAT)
    End Sub

    ''' <summary>
    ''' 表の評価を学級のデータに置く
    ''' </summary>
    Private Sub SetSpreadData()
        ' Student rows and item columns are read from the tags that ProcSearch set. The grid must
        ' still have the layout that ProcSearch built. With no students or no items, the loops do
        ' nothing.
        For Row As Integer = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1
            For Col As Integer = FIXED_COLS To FpSpread1_Sheet1.ColumnCount - 1
                ' Cell Text is passed, so an emptied cell becomes an empty grade.
                SetHyoka(FpSpread1_Sheet1.Cells(Row, COL_MeiboNo).Tag, FpSpread1_Sheet1.Cells(ROW_Komoku, Col).Tag, FpSpread1_Sheet1.Cells(Row, Col).Text)
            Next
        Next
    End Sub

    ''' <summary>
    ''' 表の評価を D_TOKUTEN_HOJO に保存する
    ''' </summary>
    Private Function UpdateHojobo() As Boolean
        ' The grid is copied first, so the write includes edits not yet moved into the class data.
        SetSpreadData()
        Try
            G_DB.Connect()
            Try
                G_DB.BeginTransaction()
                C_CL.L_JD_TOKUTEN_HOJO.updateD_TOKUTEN_HOJO()
                G_DB.Commit()
            Catch
                ' On failure the transaction is rolled back and the error rethrown. DisConnect
                ' still runs in the outer Finally.
                G_DB.RollBack()
                Throw
            End Try
        Finally
            G_DB.DisConnect(True)
        End Try
        ' This is reached only when the commit succeeded.
        Return True
    End Function

    ''' <summary>登録して戻る・上書き</summary>
    Protected Overrides Function OnCloseButton() As Boolean
        Return UpdateHojobo()
    End Function
#End Region

#Region "一括入力"
    ''' <summary>
    ''' 単元の、選んだ観点の項目すべてに、学級の児童全員の評価を置く（保存は登録のとき）
    ''' </summary>
    Private Sub btnInputAll_Click(sender As Object, e As EventArgs) Handles btnInputAll.Click
        If P_TANGEN Is Nothing Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID._4, "単元")
            Exit Sub
        End If
        ' Typed grades are copied to the data first, because the redraw after the dialog rebuilds
        ' the grid from the data.
        SetSpreadData()
        Using F As New F_InputAll
            F.C_TCN = C_TCN
            F.C_TANGEN = P_TANGEN
            If F.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            For Each Jido As JD_BASE In C_CL.L_JD_BASE.LIST
                ' The dialog's viewpoint is used here, not the grid's filter. Deleted items and
                ' item number 1 are still excluded.
                For Each Komoku As TC_TANGEN_HOJO In KomokuList(F.KantenCd)
                    SetHyoka(Jido, Komoku, F.Hyoka)
                Next
            Next
        End Using
        ProcSearch(画面表示理由.その他)
    End Sub
#End Region

#Region "前年度の評価項目の読込"
    ''' <summary>
    ''' 前年度のデータベースを選び、前年度の単元を今年度の単元に合わせて（F_MatchTangen）、合わせた単元の補助簿の項目を取り込む
    ''' </summary>
    Private Sub btnMatchTangen_Click(sender As Object, e As EventArgs) Handles btnMatchTangen.Click
        ' Grades are saved first, because the class grade list is reloaded from the database after
        ' the import.
        UpdateHojobo()
        Dim FileName As String = ComShare.clsUtil.SelectHimawari(Me, "Data")
        ' An empty name means the file selection was cancelled.
        If String.IsNullOrEmpty(FileName) Then Exit Sub

        ' 前年度のこの先生・学年の単元と項目
        Dim B_DB As New ComLib.DB.clsDB
        ' The year is ignored when reading, so the other year's rows are loaded for this teacher
        ' and grade.
        B_DB.読込時に年度を無視 = True
        Dim B_TC_TANGEN As LIST_TC_TANGEN
        Dim B_TC_TANGEN_HOJO As LIST_TC_TANGEN_HOJO
        Try
            B_DB.Connect(FileName, False)
            B_TC_TANGEN = New LIST_TC_TANGEN(B_DB, G_TeacherId, G_Nen)
            B_TC_TANGEN_HOJO = New LIST_TC_TANGEN_HOJO(B_DB, Nothing, G_TeacherId, G_Nen)
        Finally
            ' The other file is closed before the matching dialog opens. After that, only the
            ' loaded lists are used.
            B_DB.DisConnect(True)
        End Try

        Dim Source As New List(Of TC_TANGEN_HOJO)
        Dim NewTangenCd As New List(Of String)
        Using F As New F_MatchTangen
            F.C_TCN = C_TCN
            F.L_TC_TANGEN = C_TCN.L_TC_TANGEN
            F.B_TC_TANGEN = B_TC_TANGEN
            F.B_Nendo = G_Nendo - 1
            F.P_SubjectCd = G_SubjectCd
            ' Only the current term is flagged. For term 2 this gives {False, True, False}.
            F.P_Gaki = New Boolean() {G_Gaki = 1, G_Gaki = 2, G_Gaki = 3}
            If F.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' Each pair holds the previous year's unit at index 0 and the matched current unit at
            ' index 1. Unmatched units have Nothing at index 1 and are skipped.
            For Each Pair As TC_TANGEN() In F.P_Matching(G_SubjectCd)
                If Pair(1) Is Nothing Then Continue For
                For Each DAT As TC_TANGEN_HOJO In B_TC_TANGEN_HOJO.FindList(G_SubjectCd, Pair(0).TangenCd)
                    Source.Add(DAT)
                    ' Source and NewTangenCd grow together, so the same index pairs an item with
                    ' its new unit code.
                    NewTangenCd.Add(Pair(1).TangenCd)
                Next
            Next
        End Using
        ' 合わせた今年度の単元の項目にする（単元の項目は入れ替わる）
        For i As Integer = 0 To Source.Count - 1
            ' The loaded items are re-keyed in place to this year and to the matched unit.
            Source(i).Nendo = G_Nendo
            Source(i).TangenCd = NewTangenCd(i)
        Next
        ' Only the matched, re-keyed items are left in the list that Import reads.
        B_TC_TANGEN_HOJO.LIST = Source

        Try
            G_DB.Connect()
            Try
                G_DB.BeginTransaction()
                ' Import and write share one transaction, so a failure in either leaves the
                ' database as it was.
                C_TCN.L_TC_TANGEN_HOJO.Import(G_DB, C_TCN, B_TC_TANGEN_HOJO, G_Gaki, G_SubjectCd)
                C_TCN.L_TC_TANGEN_HOJO.updateM_TANGEN_HOJO()
                G_DB.Commit()
            Catch
                G_DB.RollBack()
                Throw
            End Try
            ' The grade list is reloaded only after a commit, while the connection is still open.
            C_CL.L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(G_DB, C_CL, G_ClassId)
        Finally
            G_DB.DisConnect(True)
        End Try
        ' The unit and viewpoint lists are rebuilt, because the imported items can change which
        ' viewpoints exist.
        TangenComboSet()
        ProcSearch(画面表示理由.その他)
        clsMsg.ShowMessage(Me, clsMsg.メッセージID.読み込み完了)
    End Sub
#End Region

#Region "補助簿の設定・一覧"
    Private Sub btnSetteiHojobo_Click(sender As Object, e As EventArgs) Handles btnSetteiHojobo.Click
        ' The result is ignored here, because UpdateHojobo throws rather than returning False.
        UpdateHojobo()
        Using F As New F_SetteiHojobo
            F.P_FX_KANTEN_HOJO = Me.P_FX_KANTEN_HOJO
            F.P_TANGEN = Me.P_TANGEN
            ShowSubForm(F)
        End Using
    End Sub

    Private Sub btnSheet1_Click(sender As Object, e As EventArgs) Handles btnSheet1.Click
        UpdateHojobo()
        Using F As New F_HojoboSheet1
            F.P_FX_KANTEN_HOJO = Me.P_FX_KANTEN_HOJO
            ShowSubForm(F)
        End Using
    End Sub

    Private Sub btnSheet2_Click(sender As Object, e As EventArgs) Handles btnSheet2.Click
        UpdateHojobo()
        Using F As New F_HojoboSheet2
            F.P_FX_KANTEN_HOJO = Me.P_FX_KANTEN_HOJO
            ShowSubForm(F)
        End Using
    End Sub

    ''' <summary>
    ''' 補助簿の設定・一覧をこの画面の先生・学級のデータで開き、閉じたら（教科・学期・項目が変わりうるので）出し直す
    ''' </summary>
    Private Sub ShowSubForm(ByVal F As ComControl.ComHimaFormB)
        F.C_TCN = Me.C_TCN
        F.C_CL = Me.C_CL
        F.SubMenuNo = Me.MenuNo
        ' The sub form is modal, and the steps below run after it closes.
        F.ShowDialog(Me)
        ' The flag is held while the subject and term controls are reset, so their handlers do not
        ' save or redraw in the middle.
        _LoadFlag = True
        ChangeSubject()
        cmbGaki.SelectedValue = G_Gaki
        _LoadFlag = False
        ' The unit list is rebuilt last, for whatever subject and term the sub form left.
        TangenComboSet()
        ProcSearch(画面表示理由.その他)
    End Sub
#End Region

End Class
