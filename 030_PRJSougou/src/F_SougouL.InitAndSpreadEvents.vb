Imports ComDB.DBGlobal
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports PRJ_TsutiSakusei

Partial Public Class F_SougouL
    Inherits ComControl.ComHimaFormC

#Region "初期処理"

    ''' <summary>
    ''' The AYUMI mode gets the 学年 kind of term list, and every other mode gets the すべて kind.
    ''' </summary>
    Protected Overrides Sub PreInitialDataClass()

        Select Case Me._KidoModeKbn
            Case KidoMode.AYUMI
                Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.学年
            Case Else
                Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.すべて
        End Select
    End Sub

    Protected Overrides Sub ModuleInitialize()

        ' The highlight settings cover two columns from column 0 and one row from row 0. These
        ' match the two frozen columns and the frozen heading row that SetSpread sets up.
        Me.sprBody.InterfaceRenderer = Nothing
        Me.sprBody.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        Me.sprBody.HilightColumns = 2
        Me.sprBody.HilightStaColumn = 0
        Me.sprBody.HilightRows = 1
        Me.sprBody.HilightStaRow = 0

        ' The form always opens on the current term. SetJD_INFO reads _DISPALL to decide which
        ' evaluation column it saves.
        _DISPALL = False
        rdbGakiNow.Checked = True

        If _KidoModeKbn = KidoMode.AYUMI Then
            Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.あゆみ
            Call Me.setMeyasuClear()

            '文字数圧縮
            Me.chkFontControl.Checked = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen).SouFontControl = 1
            Me.pnlFontControlMeya.Title = "目安の文字数"

            ' The preview restores the movement flag and position kept in these fields.
            ' SavePrintSetting updates them only after a successful commit.
            _ImagePreview.PreviewMove = _PreviewMove
            _ImagePreview.Location = New System.Drawing.Point(Convert.ToInt32(_PreviewX), Convert.ToInt32(_PreviewY))

            Me.btnWordChanged.ImageName = BTN_IMAGE_NAME_TUTI
        Else
            Me.btnWordChanged.ImageName = BTN_IMAGE_NAME_SIO
            ' MENU mode hides the character-count panel and skips setMeyasuClear, because
            ' setMeyasu and setMeyasuClear never touch lblMeyasu in MENU.
            If _KidoModeKbn = KidoMode.MENU Then
                Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.児童理解
                Me.pnlFontControlMeya.Visible = False
            Else
                Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.あゆみ
                Me.pnlFontControlMeya.Title = "入力した文字数"
                Call Me.setMeyasuClear()
            End If

            ' 全学期の表示・プレビュー・文字数圧縮は通知表から開いたときだけ
            Me.pnlGaki.Visible = False
            Me.pnlFontControl.Visible = False
            Me.pnlImagePreview.Visible = False
        End If

        Me.キャンセルボタン = True
        Me.キャンセルボタン種類 = キャンセル種類.閉じる

        ' The argument order sets the top-to-bottom order of the right panel, so this runs after
        ' the visibility changes above.
        Me.pnlRight.ArrangeTopToBottom(10, _
                                       Me.btnBunreiAllSave, _
                                       Me.btnBunreiSave, _
                                       Me.pnlGaki, _
                                       Me.pnlFontControlMeya, _
                                       Me.pnlFontControl, _
                                       Me.pnlImagePreview, _
                                       Me.btnBunreiSettei, _
                                       Me.btnTsuuchihyoPaste)

        '学期ボタンテキスト設定
        Me.btnGakiPaste.Location = Me.btnTsuuchihyoPaste.Location
        ' The term system's ID is converted to an Integer before it is compared. An unlisted term
        ' system leaves the caption unchanged.
        Select Case G_TC.D_TC_INFO.Gakisei
            Case CInt(InputCharTypeExtend.ToID(clsCst.学期制.三学期制))
                Me.btnGakiPaste.Caption = "１～３学期の評価を貼り付け"
            Case CInt(InputCharTypeExtend.ToID(clsCst.学期制.二学期制))
                Me.btnGakiPaste.Caption = "１～２学期の評価を貼り付け"
            Case CInt(InputCharTypeExtend.ToID(clsCst.学期制.前後期))
                Me.btnGakiPaste.Caption = "前～後期の評価を貼り付け"
        End Select

    End Sub

#End Region

#Region "スプレッドの初期化"

    ''' <summary>
    ''' 行（見出し＋児童）・列（番号・名前・学習活動・観点・評価・学期ごとの評価・児童ID）を作る。
    ''' 全学期の表示では学期ごとの評価の列だけを見せる。
    ''' </summary>
    Private Sub SetSpread()

        With Me.sprBody_Sheet1
            ' Row 0 is the heading row and each pupil gets one row after it. For example, 35
            ' pupils give 36 rows, with pupils in rows 1 to 35.
            .RowCount = 1 + C_CL.L_JD_BASE.LIST.Count
            ' JIDO_ID must stay the highest column value, or the hidden pupil-id column would fall
            ' outside the sheet.
            .ColumnCount = SpreadCol.JIDO_ID + 1
            .FrozenRowCount = 1
            .FrozenColumnCount = 2
            ' The heading cell spans the number and name columns.
            .AddSpanCell(0, 0, 1, 2)

            .Columns(SpreadCol.MEIBO_NO).Width = SpreadSize.WIDTH_MEIBO_NO
            .Columns(SpreadCol.JIDO_NM).Width = SpreadSize.WIDTH_JIDO_NM
            .Columns(SpreadCol.JIDO_ID).Visible = False

            ' The all-terms layout is possible only in AYUMI mode with the all-terms radio button
            ' checked. It hides the single-term columns and shows the per-term ones.
            Dim blnAll As Boolean = (_KidoModeKbn = KidoMode.AYUMI AndAlso rdbGakiAll.Checked)
            .Columns(SpreadCol.KATSUDO).Visible = Not blnAll
            .Columns(SpreadCol.KANTEN).Visible = Not blnAll
            .Columns(SpreadCol.HYOKA1).Visible = Not blnAll
            .Columns(SpreadCol.KATSUDO).Width = SpreadSize.WIDTH_KATSUDO
            .Columns(SpreadCol.KANTEN).Width = SpreadSize.WIDTH_KANTEN
            .Columns(SpreadCol.HYOKA1).Width = SpreadSize.WIDTH_HYOKA

            ' 学期ごとの評価：三学期制は３列、それ以外は２列
            Dim intGakiCnt As Integer = If(G_TC.D_TC_INFO.Gakisei.ToString = InputCharTypeExtend.ToID(clsCst.学期制.三学期制), 3, 2)
            .Columns(SpreadCol.HYOKA2).Visible = blnAll
            .Columns(SpreadCol.HYOKA3).Visible = blnAll
            ' A three-term system shows HYOKA2 to HYOKA4. Other systems show only HYOKA2 and
            ' HYOKA3.
            .Columns(SpreadCol.HYOKA4).Visible = blnAll AndAlso intGakiCnt = 3
            For Each col As SpreadCol In New SpreadCol() {SpreadCol.HYOKA2, SpreadCol.HYOKA3, SpreadCol.HYOKA4}
                ' The three columns get the same width, including HYOKA4 while it is hidden.
                .Columns(col).Width = If(intGakiCnt = 3, SpreadSize.WIDTH_HYOKA_ALL3, SpreadSize.WIDTH_HYOKA_ALL2)
            Next

            .Rows(0).Height = SpreadSize.HEIGHT_COL_HEADER
            For i As Integer = 1 To .RowCount - 1
                .Rows(i).Height = SpreadSize.HEIGHT_DATA
            Next
        End With

        ' Styles and heading text are applied after the row and column counts exist.
        SetSpreadStyle()
        SetSpreadHeaderText()

    End Sub

#End Region

#Region "文字数の目安"

    ''' <summary>
    ''' 入力中のセルの文字数（改行を除く）。通知表では書式の目安の文字数も出す。
    ''' </summary>
    Private Sub setMeyasu()

        Dim intCol As Integer = Me.sprBody_Sheet1.ActiveColumnIndex
        ' Only CR-LF pairs are removed. For example, "ab" & vbCrLf & "cd" counts as 4.
        Dim strLen As String = Me.sprBody_Sheet1.ActiveCell.Text.Replace(vbCrLf, "").Length.ToString

        If _KidoModeKbn = KidoMode.AYUMI Then
            Dim intDetail As Integer
            ' The column chooses a SogoGakusyu detail: activity is 0, viewpoint is 1 and any
            ' evaluation column is 2. Other columns leave the label as it was.
            Select Case intCol
                Case SpreadCol.KATSUDO : intDetail = 0
                Case SpreadCol.KANTEN : intDetail = 1
                Case SpreadCol.HYOKA1 To SpreadCol.HYOKA4 : intDetail = 2
                Case Else : Exit Sub
            End Select
            Me.lblMeyasu.Text = strLen & "／ " & G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail.Item(intDetail).MojiSu & "文字"
        ElseIf _KidoModeKbn <> KidoMode.MENU Then
            Me.lblMeyasu.Text = strLen & "文字"
        End If

    End Sub

    Private Sub setMeyasuClear()
        If _KidoModeKbn = KidoMode.AYUMI Then
            Me.lblMeyasu.Text = "0／ 0文字"
        ElseIf _KidoModeKbn <> KidoMode.MENU Then
            Me.lblMeyasu.Text = "0文字"
        End If
    End Sub

#End Region

#Region "スプレッドイベント"

    ''' <summary>
    ''' 入力欄に入ったとき：通知表ならプレビュー、文例画面が開いていれば列に合った文例にする
    ''' </summary>
    Private Sub sprBody_Enter(sender As Object, e As EventArgs) Handles sprBody.Enter, sprBody.EnterCell
        ' The preview runs before the example-window check, so it works even when no example
        ' window is open.
        ControlPreview(True)

        If Me._JidoBunrei Is Nothing Then Return

        Dim bunrei As clsCst.文例区分
        Select Case sprBody_Sheet1.ActiveColumnIndex
            Case SpreadCol.KATSUDO : bunrei = clsCst.文例区分.内容
            Case SpreadCol.KANTEN : bunrei = clsCst.文例区分.観点
            Case SpreadCol.HYOKA1 To SpreadCol.HYOKA4 : bunrei = clsCst.文例区分.評価
            Case Else : Return
        End Select
        ' The category ID is split into its first two and next two characters, each converted to
        ' an Integer. The ID therefore needs at least four digits.
        Me._JidoBunrei.RefreshList(CInt(InputCharTypeExtend.ToID(bunrei).Substring(0, 2)), CInt(InputCharTypeExtend.ToID(bunrei).Substring(2, 2)))
    End Sub

    Private Sub sprBody_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprBody.EditChange
        setMeyasu()
        ' The count updates on every edit. The preview is redrawn only while it is already
        ' visible, with the focus flag False.
        If _ImagePreview.Visible Then ControlPreview(False)
    End Sub

    Private Sub sprBody_EditModeOn(sender As Object, e As EventArgs) Handles sprBody.EditModeOn
        setMeyasu()
    End Sub

    Private Sub sprBody_Leave(sender As Object, e As EventArgs) Handles sprBody.Leave
        ' The label goes back to zero whenever focus leaves the sheet.
        setMeyasuClear()
    End Sub

    ''' <summary>
    ''' 通知表から開いたとき、児童の行の入力できる文章の列ならプレビューし、それ以外は隠す
    ''' </summary>
    Private Sub ControlPreview(ByVal FocusFlg As Boolean)
        ' Outside AYUMI the preview is never shown or hidden here.
        If _KidoModeKbn <> KidoMode.AYUMI Then Exit Sub

        Dim intRow As Integer = sprBody_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprBody_Sheet1.ActiveColumnIndex
        ' A row of 1 or more skips the heading row. The column range relies on KATSUDO to HYOKA4
        ' being consecutive values, and locked cells hide the preview.
        If intRow >= 1 AndAlso intCol >= SpreadCol.KATSUDO AndAlso intCol <= SpreadCol.HYOKA4 _
           AndAlso Not sprBody_Sheet1.Cells(intRow, intCol).Locked Then
            RealPreview(sprBody, FocusFlg)
        Else
            _ImagePreview.Hide()
        End If
    End Sub

#End Region

End Class
