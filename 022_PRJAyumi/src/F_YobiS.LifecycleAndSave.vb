Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports ComClass
Imports ComDB.DBGlobal
Imports ComShare.GL.clsGlobal
Imports ComShare.MS.clsMsg

Partial Public Class F_YobiS
    Inherits ComControl.ComHimaFormC

#Region "コンストラクタ"
    ''' <summary>
    ''' Fixes the sheet layout: two heading rows, then the name-list number in column 0, the pupil
    ''' name in column 1 and spare items 1 to 10 in columns 2 to 11. ProcSearch, btnClear_Click and
    ''' EnterCell all index the sheet through these fields.
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '各シートとRow位置（ResetSpread の2行の見出し）
        ROW_Title1 = 0
        ROW_Title2 = 1
        '各シートとCol位置（名簿番号・児童名・予備項目1～10）
        COL_MeiboNo = 0
        COL_JidoNm = 1
        ' The spare-item columns must stay consecutive, because item i is addressed as COL_Yobi1 +
        ' i - 1; for example, item 10 lands on column 11, which is COL_Yobi10.
        COL_Yobi1 = 2
        COL_Yobi2 = 3
        COL_Yobi3 = 4
        COL_Yobi4 = 5
        COL_Yobi5 = 6
        COL_Yobi6 = 7
        COL_Yobi7 = 8
        COL_Yobi8 = 9
        COL_Yobi9 = 10
        COL_Yobi10 = 11
        CLR_HeaderB = ComShare.CS.clsCst.Color_強調タイトルベース
        CLR_HeaderF = Color.Black
        ' One preview window is created with the form and reused. EnterCell shows or hides it, and
        ' OnCloseButton hides it before saving.
        _ImagePreview = New PRJ_Preview.F_ImagePreview

        AddHandler FpSpread1.CustomEditingControlKeyDown, AddressOf FpSpread1_CustomEditingControlKeyDown
        ' Both radio buttons share one handler.
        AddHandler rdbCursor1.CheckedChanged, AddressOf rdbCursor1_CheckedChanged
        AddHandler rdbCursor2.CheckedChanged, AddressOf rdbCursor1_CheckedChanged
    End Sub
#End Region

#Region "初期処理"
    Protected Overrides Sub ModuleInitialize()
        '記号（保存が無ければ、Z・X・C キーで ◎・○・△。ほかの一覧の記号キーと同じ）
        Dim tcYobi As ComTeacher.TC_AYUMI_YOBI = C_TCN.L_TC_AYUMI_YOBI.FindData()
        ' A stored symbol that is empty falls back to its default, so an empty KigoC shows △.
        txtKIGOC.Text = If(tcYobi.KigoC <> String.Empty, tcYobi.KigoC, "△")
        txtKIGOX.Text = If(tcYobi.KigoX <> String.Empty, tcYobi.KigoX, "○")
        txtKIGOZ.Text = If(tcYobi.KigoZ <> String.Empty, tcYobi.KigoZ, "◎")
        ' The checkbox starts from _Preview, and OnCloseButton writes the checkbox state back to
        ' it.
        chkImagePreview.Checked = _Preview
    End Sub

    ''' <summary>
    ''' 画面情報をセット（児童ごとの予備項目1～10）
    ''' </summary>
    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)
        ResetSpread()
        HeaderCellSetInfo()

        '見出しの Tag が予備項目の番号（SetJD_INFO が読む）
        For i As Integer = 1 To 10
            ' The Tag is set on every spare column, even when its title is left unchanged, so each
            ' of columns 2 to 11 carries its item number 1 to 10.
            FpSpread1_Sheet1.Cells(ROW_Title2, COL_Yobi1 + i - 1).Tag = i
            ' Only a non-empty Komoku replaces the heading text. An empty one keeps what
            ' ResetSpread and HeaderCellSetInfo wrote.
            If PRJ_TsutiSakusei.mdlGlobals.G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(i).Komoku <> String.Empty Then
                FpSpread1_Sheet1.Cells(ROW_Title2, COL_Yobi1 + i - 1).Value = PRJ_TsutiSakusei.mdlGlobals.G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(i).Komoku
            End If
        Next

        ' Pupil rows start just below the second heading row, at row 2.
        Dim row As Integer = ROW_Title2 + 1
        For Each JD As JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)
            ' The sheet grows by one row per pupil. The third pupil goes in row 4, and RowCount
            ' becomes 5.
            FpSpread1_Sheet1.RowCount = row + 1
            FpSpread1_Sheet1.Cells(row, COL_MeiboNo).Value = JD.MeiboNo
            FpSpread1_Sheet1.Cells(row, COL_MeiboNo).Locked = True
            FpSpread1_Sheet1.Cells(row, COL_JidoNm).Value = JD.Name
            ' The pupil id in the name cell's Tag ties the row to its pupil.
            FpSpread1_Sheet1.Cells(row, COL_JidoNm).Tag = JD.JidoId
            FpSpread1_Sheet1.Cells(row, COL_JidoNm).Locked = True
            Dim jido As JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(JD.JidoId, G_Gaki)
            For i As Integer = 1 To 10
                ' The properties Yobi1 to Yobi10 are read by name at run time, so item 3 reads
                ' "Yobi3" into column 4. A renamed property fails only when this line runs.
                FpSpread1_Sheet1.Cells(row, COL_Yobi1 + i - 1).Value = CallByName(jido, "Yobi" & i.ToString, CallType.Get)
            Next
            row += 1
        Next

        FpSpread1.CustomSetLeftTopCell(True)
    End Sub
#End Region

#Region "前処理・後処理"
    Protected Overrides Function OnPreClassDataReload() As Boolean
        ' The screen is saved before class data reloads. ProcExecute either returns True or
        ' throws.
        Return ProcExecute()
    End Function

    Protected Overrides Function OnPreGakiChanged() As Boolean
        '画面の内容を保存
        SetJD_INFO()
        Return True
    End Function

    Protected Overrides Function OnCloseButton() As Boolean
        _ImagePreview.Hide()
        _Preview = chkImagePreview.Checked
        Return ProcExecute()
    End Function
#End Region

#Region "イベント(EnterCell)"
    ''' <summary>
    ''' 予備項目のセルに入ったらリアルタイムプレビュー
    ''' </summary>
    Private Sub FpSpread1_EnterCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles FpSpread1.EnterCell
        ' The preview appears only for pupil rows in the spare columns. Heading rows and the
        ' number and name columns hide it.
        If e.Row > ROW_Title2 AndAlso e.Column >= COL_Yobi1 Then
            RealPreview(FpSpread1, True)
        Else
            _ImagePreview.Hide()
        End If
    End Sub
#End Region

#Region "イベント(Clear)"
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click

        If ShowMessage(Me, メッセージID.クリア確認) = MsgBoxResult.No Then Exit Sub

        ' Undo and redo history is cleared before the cells are emptied.
        AllClearUndoRedo()

        '予備項目をクリア
        For row As Integer = ROW_Title2 + 1 To FpSpread1_Sheet1.RowCount - 1
            For col As Integer = COL_Yobi1 To COL_Yobi10
                FpSpread1_Sheet1.Cells(row, col).Value = String.Empty
            Next
        Next

    End Sub
#End Region

#Region "登録"
    ''' <summary>
    ''' 予備項目（D_AYUMI_JIDO）と記号（M_AYUMI_YOBI）を保存する
    ''' </summary>
    Private Function ProcExecute() As Boolean

        'クラスモジュールDB更新値をセット
        SetJD_INFO()
        ' Both setters run before connecting, so class data already holds the screen values even
        ' if the database write later fails.
        SetTC_AYUMI_YOBI()

        'DB処理
        Try
            ' Connect sits inside the outer Try, so the Finally disconnect runs after both success
            ' and failure.
            G_DB.Connect()
            Try
                G_DB.BeginTransaction()
                ' Both tables are written in one transaction, so they commit or roll back
                ' together.
                C_CL.L_JD_AYUMI_JIDO.updateD_AYUMI_JIDO()
                C_TCN.L_TC_AYUMI_YOBI.updateM_AYUMI_YOBI()
                G_DB.Commit()

                '予備項目のプレビュー位置の記憶
                _PreviewMove = _ImagePreview.PreviewMove
                _PreviewX = _ImagePreview.Location.X
                _PreviewY = _ImagePreview.Location.Y

                Return True
            Catch oException As Exception
                ' After the rollback the exception is rethrown, so callers get an exception, never
                ' False.
                G_DB.RollBack()
                Throw
            End Try
        Finally
            G_DB.DisConnect(True)
        End Try

    End Function
#End Region

End Class
