'*********************************************************************************
'　処理概要：成長の記録【道徳】（児童ごとに、学期の道徳の教材と授業日・成長の記録メモを入力する）
'*********************************************************************************

Imports ComClass
Imports ComDB
Imports ComShare
Imports ComTeacher

''' <summary>
''' One pupil's 道徳 growth record for the shown term: one row per lesson material of the term
''' (M_DOTOKU_TANGEN), with the lesson date and the note kept in D_DOTOKU_MEMO. Opened from the
''' menu, and modeless beside the report-card screens, which follow the pupil chosen here through
''' SelectedChangedJido and move it with ChangedClass, ChangedGaki and ChangedJido.
''' </summary>
Public Class F_DotokuAyumi

#Region "列の位置"
    ''' <summary>
    ''' Column indexes of the sheet; the material column's Tag also carries the material code that
    ''' SetJD_DOTOKU_MEMO reads back as the key.
    ''' </summary>
    Private Const COL_KyozaiNm As Integer = 0
    Private Const COL_Jyugyobi As Integer = 1
    Private Const COL_Memo As Integer = 2
    ''' <summary>見出しの行数（児童の記録は次の行から）</summary>
    Private Const ROW_Data As Integer = 1
#End Region

#Region "プロパティ"
    ''' <summary>最初に表示する児童（開く前に設定する）</summary>
    Public Property P_JidoId As String = String.Empty
#End Region

#Region "イベント"
    ''' <summary>この画面で児童を選び直したとき（値は児童ID）</summary>
    Public Event SelectedChangedJido(ByVal value As Object)
#End Region

    ''' <summary>
    ''' Pupil whose rows are on the sheet; while it is empty, SetJD_DOTOKU_MEMO writes nothing back.
    ''' </summary>
    Private _JidoId As String = String.Empty

#Region "画面初期化関係"

    Protected Overrides Sub ModuleInitialize()
        Call SetListJido()
    End Sub

    ''' <summary>
    ''' 表示中の児童の、学期の教材ごとの授業日と成長の記録を表示する
    ''' </summary>
    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)

        ' 教材がなければ【道徳初期設定】へ移り、設定して戻ったら教材を読み直す
        If Reason = ComControl.ComHimaFormB.画面表示理由.初期処理 AndAlso C_TCN.L_TC_DOTOKU_TANGEN.LIST.Count = 0 AndAlso _
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Msg0449) = DialogResult.Yes Then
            Using frm As New PRJ_SetteiDotoku.F_SetteiDotoku
                frm.ShowDialog(Me)
            End Using
            Try
                Call DBGlobal.G_DB.Connect()
                ' The list is read again because the settings dialog may have added materials; the
                ' Finally closes the connection even if the read fails.
                C_TCN.L_TC_DOTOKU_TANGEN = New LIST_TC_DOTOKU_TANGEN(DBGlobal.G_DB, GL.clsGlobal.G_TeacherId, GL.clsGlobal.G_Nen)
            Finally
                Call DBGlobal.G_DB.DisConnect(True)
            End Try
        End If

        Dim lstTangen As List(Of TC_DOTOKU_TANGEN) = GetTangenList()
        ' One heading row plus one row per material, so five materials give six rows with data in
        ' rows 1 to 5; rows from the previous pupil or term beyond that are dropped.
        FpSpread1_Sheet1.RowCount = ROW_Data + lstTangen.Count

        For i As Integer = 0 To lstTangen.Count - 1
            Dim row As Integer = ROW_Data + i
            Dim memo As JD_DOTOKU_MEMO = C_CL.L_JD_DOTOKU_MEMO.FindData(_JidoId, lstTangen(i).KyozaiCd)
            FpSpread1_Sheet1.Cells(row, COL_KyozaiNm).Value = lstTangen(i).KyozaiNm
            ' The code stored here is the key SetJD_DOTOKU_MEMO uses to find the record again,
            ' since the shown name is not used for lookup.
            FpSpread1_Sheet1.Cells(row, COL_KyozaiNm).Tag = lstTangen(i).KyozaiCd
            FpSpread1_Sheet1.Cells(row, COL_KyozaiNm).Locked = True
            If String.IsNullOrEmpty(memo.Jyugyobi) Then
                FpSpread1_Sheet1.Cells(row, COL_Jyugyobi).Value = String.Empty
            Else
                ' Shown without the year, for example a lesson on 2016-01-15 appears as "1/15";
                ' the write-back restores the year from the school year.
                FpSpread1_Sheet1.Cells(row, COL_Jyugyobi).Value = memo.JyugyobiDate.ToString("M/d")
            End If
            FpSpread1_Sheet1.Cells(row, COL_Memo).Value = memo.Memo
        Next

    End Sub

#End Region

#Region "呼び出し元からの切り替え"

    ''' <summary>呼び出し元でクラスが変わったとき</summary>
    Public Sub ChangedClass()
        cmbClass.SelectedValue = GL.clsGlobal.G_ClassId
    End Sub

    ''' <summary>呼び出し元で学期が変わったとき</summary>
    Public Sub ChangedGaki()
        cmbGaki.SelectedValue = GL.clsGlobal.G_Gaki
    End Sub

    ''' <summary>呼び出し元で児童が変わったとき（この画面からは通知しない）</summary>
    Public Sub ChangedJido(ByVal prmJidoId As String)
        ' Re-selecting the shown pupil does nothing, so the sheet is not written back or reloaded
        ' needlessly.
        If prmJidoId = _JidoId Then Exit Sub
        ' Edits are written back under the old pupil id before _JidoId changes; in the other order
        ' they would be stored against the new pupil.
        Call SetJD_DOTOKU_MEMO()
        ' The flag makes lstJido_SelectedIndexChanged return early, so the caller is not told of a
        ' change it made itself.
        _LoadFlag = True
        lstJido.SelectedValue = prmJidoId
        _LoadFlag = False
        _JidoId = prmJidoId
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.児童選択)
    End Sub

#End Region

#Region "画面制御"

    Private Sub lstJido_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstJido.SelectedIndexChanged
        If _LoadFlag Then Exit Sub
        ' Order matters: write back under the old id, switch, reload the sheet, then notify the
        ' report-card screens.
        Call SetJD_DOTOKU_MEMO()
        _JidoId = lstJido.SelectedValue
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.児童選択)
        RaiseEvent SelectedChangedJido(_JidoId)
    End Sub

    Protected Overrides Function OnPreClassDataReload() As Boolean
        If _LoadFlag Then Return True
        ' ProcExecute rethrows on failure, so this returns True or throws.
        Return ProcExecute()
    End Function

    Protected Overrides Sub OnPostClassDataReload()
        If _LoadFlag Then Exit Sub
        ' Rebuilding the pupil list raises SelectedIndexChanged; the flag stops that handler from
        ' writing back or raising SelectedChangedJido.
        _LoadFlag = True
        Call SetListJido()
        _LoadFlag = False
    End Sub

    Protected Overrides Function OnPreGakiChanged() As Boolean
        If _LoadFlag Then Return True
        ' Only copies the edits into the in-memory list before the term changes; nothing reaches
        ' the database here.
        Call SetJD_DOTOKU_MEMO()
        Return True
    End Function

    Protected Overrides Function OnCloseButton() As Boolean
        Return ProcExecute()
    End Function

    ''' <summary>
    ''' 児童一覧を作り、指定の児童（なければ先頭）を選ぶ
    ''' </summary>
    Private Sub SetListJido()
        lstJido.SetListJido(C_CL.L_JD_BASE)
        ' A preset pupil not in the class is ignored, leaving whatever selection
        ' lstJido.SetListJido made.
        If Not String.IsNullOrEmpty(P_JidoId) AndAlso C_CL.L_JD_BASE.LIST.Exists(Function(x) x.JidoId = P_JidoId) Then
            lstJido.SelectedValue = P_JidoId
        End If
        _JidoId = lstJido.SelectedValue
    End Sub

    ''' <summary>表示中の学期の教材（保留を除く）</summary>
    Private Function GetTangenList() As List(Of TC_DOTOKU_TANGEN)
        ' Materials with HoryuFlg 1 are left off the sheet for the term.
        Return C_TCN.L_TC_DOTOKU_TANGEN.PickupByGaki(GL.clsGlobal.G_Gaki).Where(Function(x) x.HoryuFlg <> 1).ToList()
    End Function

#End Region

#Region "GET/SET"

    ''' <summary>
    ''' 画面の授業日（M/d または 年/M/d）とメモを成長の記録に書き戻す
    ''' </summary>
    Private Sub SetJD_DOTOKU_MEMO()

        If String.IsNullOrEmpty(_JidoId) Then Exit Sub

        ' Starts after the heading row and walks every data row that ProcSearch built.
        For i As Integer = ROW_Data To FpSpread1_Sheet1.RowCount - 1
            Dim strKyozaiCd As String = CStr(FpSpread1_Sheet1.Cells(i, COL_KyozaiNm).Tag)
            Dim memo As JD_DOTOKU_MEMO = C_CL.L_JD_DOTOKU_MEMO.FindData(_JidoId, strKyozaiCd)
            memo.JidoId = _JidoId
            memo.KyozaiCd = strKyozaiCd
            memo.Memo = FpSpread1_Sheet1.Cells(i, COL_Memo).Text

            Dim strDay As String = FpSpread1_Sheet1.Cells(i, COL_Jyugyobi).Text
            Dim dtDay As Date
            If String.IsNullOrEmpty(strDay) Then
                memo.Jyugyobi = String.Empty
            ElseIf strDay.Split("/"c).Length = 2 AndAlso Date.TryParse(GL.clsGlobal.G_Nendo.ToString & "/" & strDay, dtDay) Then
                ' 1～3月は年度の翌年
                If dtDay.Month < 4 Then dtDay = dtDay.AddYears(1)
                memo.JyugyobiDate = dtDay
            ElseIf Date.TryParse(strDay, dtDay) Then
                memo.JyugyobiDate = dtDay
            Else
                ' 日付にならない授業日は記録せず、そう伝える
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Msg0234)
            End If

            ' A record with AddFlg 1 and no note is not stored, even when a lesson date was typed.
            If String.IsNullOrEmpty(memo.Memo) AndAlso memo.AddFlg = 1 Then Continue For
            C_CL.L_JD_DOTOKU_MEMO.SetData(memo)
        Next

    End Sub

    ''' <summary>
    ''' 成長の記録を保存する
    ''' </summary>
    Private Function ProcExecute() As Boolean

        Call SetJD_DOTOKU_MEMO()

        Try
            Call DBGlobal.G_DB.Connect()
            Try
                Call DBGlobal.G_DB.BeginTransaction()
                ' All pupils' notes held in the list are written in one transaction; on failure it
                ' is rolled back and the error passed on.
                C_CL.L_JD_DOTOKU_MEMO.updateD_DOTOKU_MEMO()
                Call DBGlobal.G_DB.Commit()
                ' The Finally below still disconnects after this Return.
                Return True
            Catch ex As Exception
                Call DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            Call DBGlobal.G_DB.DisConnect(True)
        End Try

    End Function

#End Region

End Class
