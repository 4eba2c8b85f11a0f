' Lays out and drives the foreign-language-activity grid of F_EnglishL: it sizes the sheet, sets
' up controls per start-up mode, and reacts to cell focus and editing. Focus events on sprBody
' decide whether the image preview is shown and which 文例区分 the _JidoBunrei list offers, while edit
' events keep the character-count label lblMeyasu current. Switching rdbGaiInput1 writes the grid
' cells back into C_CL.L_JD_INFO, stores the choice in TC_PRINT_DEFAULT.S01 and reloads through
' ProcSearch; ModuleInitialize reads that same S01 flag on the next start. The checkbox and radio
' handlers return early while _LoadFlag is set, and behaviour branches on _KidoModeKbn throughout.
Imports ComClass
Imports ComControl
Imports ComDB.DBGlobal
Imports ComShare.GL
Imports ComShare.CS
Imports ComTeacher
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports PRJ_Preview
Imports ComDialog
Imports FarPoint.Win.Spread.Model
Imports PRJ_TsutiSakusei

Partial Public Class F_EnglishL
    Inherits ComControl.ComHimaFormC

#Region "プロパティ"

#End Region

#Region "フォームイベント"

    Private Sub chkPreviewOff_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkImagePreview.Enter, chkFontControl.Enter
        _ImagePreview.Hide()
    End Sub
    Private Sub chkImagePreview_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkImagePreview.CheckedChanged

        ' Returns early while _LoadFlag is set, so changes made to the checkbox during loading are
        ' not acted on.
        If _LoadFlag Then Return
        _Preview = CType(CType((sender), ComCheckBox), System.Windows.Forms.CheckBox).Checked
        Call ControlCheckImagePreview(Me)

    End Sub
    Private Sub chkFontControl_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkFontControl.CheckedChanged
        If _LoadFlag Then Return
        Call ControlCheckFontControl(CType(sender, ComCheckBox))
    End Sub

    ''' <summary>
    ''' Runs when the grid as a whole gains focus and repeats the cell checks of sprBody_EnterCell,
    ''' so the preview and word list also update when focus comes back to a cell that was already
    ''' active.
    ''' </summary>
    Private Sub sprBody_Enter(sender As Object, e As EventArgs) Handles sprBody.Enter
        Try
            Dim intRowCnt As Integer
            Dim intColCnt As Integer

            intRowCnt = Me.sprBody_Sheet1.ActiveRowIndex
            intColCnt = Me.sprBody_Sheet1.ActiveColumnIndex

            With sprBody_Sheet1
                ' The preview applies only in AYUMI mode: from row 1 down (row 0 is the header) on
                ' columns 3, 5 or 7 it is shown for editable cells, and it is hidden for read-only
                ' cells and every other position.
                If _KidoModeKbn = KidoMode.AYUMI Then
                    If intRowCnt >= 1 Then
                        Select Case intColCnt
                            Case sprBody_Sheet1.Columns.Get(3).Index, sprBody_Sheet1.Columns.Get(5).Index, sprBody_Sheet1.Columns.Get(7).Index
                                ' Cells in these columns are expected to carry a TextCellType; any
                                ' other cell type makes the cast throw, which here ends in the
                                ' Catch below.
                                If CType(.Cells(intRowCnt, intColCnt).CellType, TextCellType).ReadOnly Then
                                    _ImagePreview.Hide()
                                Else
                                    Call RealPreview(CType(sender, ComSpread.ComSpread), True)
                                End If
                            Case Else
                                _ImagePreview.Hide()
                        End Select
                    Else
                        _ImagePreview.Hide()
                    End If
                End If
            End With

            ' Without a _JidoBunrei word list there is nothing to refresh.
            If Me._JidoBunrei Is Nothing Then
                Return
            End If

            Dim intBunrei As Integer = -1
            Dim intBunkatsu As Integer = -1

            ' Columns 3, 5 and 7 each map to their own 文例区分; the first two characters of the ID
            ' from ToID become intBunrei and the next two intBunkatsu, so the ID must have at
            ' least four numeric characters. Any other column returns without touching the list.
            Select Case sprBody_Sheet1.ActiveColumnIndex
                Case sprBody_Sheet1.Columns.Get(3).Index
                    intBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_活動).Substring(0, 2))
                    intBunkatsu = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_活動).Substring(2, 2))
                Case sprBody_Sheet1.Columns.Get(5).Index
                    intBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_観点).Substring(0, 2))
                    intBunkatsu = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_観点).Substring(2, 2))
                Case sprBody_Sheet1.Columns.Get(7).Index
                    intBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_評価).Substring(0, 2))
                    intBunkatsu = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_評価).Substring(2, 2))
                Case sprBody_Sheet1.Columns.Get(4).Index, sprBody_Sheet1.Columns.Get(6).Index
                    Exit Sub
                Case Else
                    Exit Sub
            End Select
            Me._JidoBunrei.RefreshList(intBunrei, intBunkatsu)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub sprBody_EnterCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles sprBody.EnterCell

        Dim intRowCnt As Integer
        Dim intColCnt As Integer

        intRowCnt = Me.sprBody_Sheet1.ActiveRowIndex
        intColCnt = Me.sprBody_Sheet1.ActiveColumnIndex

        With sprBody_Sheet1
            If _KidoModeKbn = KidoMode.AYUMI Then
                If intRowCnt >= 1 Then
                    Select Case intColCnt
                        Case sprBody_Sheet1.Columns.Get(3).Index, sprBody_Sheet1.Columns.Get(5).Index, sprBody_Sheet1.Columns.Get(7).Index
                            If CType(.Cells(intRowCnt, intColCnt).CellType, TextCellType).ReadOnly Then
                                _ImagePreview.Hide()
                            Else
                                Call RealPreview(CType(sender, ComSpread.ComSpread), True)
                            End If
                        Case Else
                            _ImagePreview.Hide()
                    End Select
                Else
                    _ImagePreview.Hide()
                End If
            End If
        End With

        If Me._JidoBunrei Is Nothing Then
            Return
        End If

        Dim intBunrei As Integer = -1
        Dim intBunkatsu As Integer = -1

        ' Unlike sprBody_Enter, the column matters only in the rdbGaiInput1 layout; with
        ' rdbGaiInput2 every cell uses the single 外国語活動_総合観点 category, matching the lone column 8
        ' that layout shows.
        If Me.rdbGaiInput1.Checked Then
            Select Case sprBody_Sheet1.ActiveColumnIndex
                Case sprBody_Sheet1.Columns.Get(3).Index
                    intBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_活動).Substring(0, 2))
                    intBunkatsu = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_活動).Substring(2, 2))
                Case sprBody_Sheet1.Columns.Get(5).Index
                    intBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_観点).Substring(0, 2))
                    intBunkatsu = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_観点).Substring(2, 2))
                Case sprBody_Sheet1.Columns.Get(7).Index
                    intBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_評価).Substring(0, 2))
                    intBunkatsu = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_評価).Substring(2, 2))
                Case sprBody_Sheet1.Columns.Get(4).Index, sprBody_Sheet1.Columns.Get(6).Index
                    Exit Sub
                Case Else
                    Exit Sub
            End Select
        Else
            intBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_総合観点).Substring(0, 2))
            intBunkatsu = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_総合観点).Substring(2, 2))
        End If
        Me._JidoBunrei.RefreshList(intBunrei, intBunkatsu)

    End Sub

    ''' <summary>
    ''' Updates the count as soon as editing starts, before any keystroke.
    ''' </summary>
    Private Sub sprBody_EditModeOn(sender As Object, e As EventArgs) Handles sprBody.EditModeOn
        setMeyasu()
    End Sub

    ''' <summary>
    ''' Runs on every edit keystroke: the count label is refreshed first, then the preview is
    ''' redrawn only if it is already visible (passing False, where entering a cell passes True), so
    ''' typing never opens a hidden preview.
    ''' </summary>
    Private Sub sprBody_EditChange(sender As Object, e As EditorNotifyEventArgs) Handles sprBody.EditChange
        setMeyasu()

        Dim intRowCnt As Integer
        Dim intColCnt As Integer

        intRowCnt = Me.sprBody_Sheet1.ActiveRowIndex
        intColCnt = Me.sprBody_Sheet1.ActiveColumnIndex

        With sprBody_Sheet1
            If _KidoModeKbn = KidoMode.AYUMI Then
                If intRowCnt >= 1 Then
                    Select Case intColCnt
                        Case sprBody_Sheet1.Columns.Get(3).Index, sprBody_Sheet1.Columns.Get(5).Index, sprBody_Sheet1.Columns.Get(7).Index
                            If _ImagePreview.Visible Then RealPreview(sprBody, False)
                        Case Else
                            _ImagePreview.Hide()
                    End Select
                Else
                    _ImagePreview.Hide()
                End If
            End If
        End With
    End Sub

    Private Sub sprBody_Leave(sender As Object, e As EventArgs) Handles sprBody.Leave
        setMeyasuClear()
    End Sub

    ''' <summary>
    ''' Line breaks are removed before counting, so "ab" + vbCrLf + "cd" counts as 4 and shows as
    ''' "4／ N文字", where N is the MojiSu of Gaikokugo Detail item 0, 1 or 2 for column 3, 5 or 7. In
    ''' AYUMI mode the first text, taken from SogoGakusyu, stays only when the active column is none
    ''' of these; OTHER shows the typed length alone and MENU leaves the label as it is.
    ''' </summary>
    Private Sub setMeyasu()
        If _KidoModeKbn = KidoMode.AYUMI Then
            Me.lblMeyasu.Text = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail.Item(0).MojiSu & "文字"

            ' The literal indices 3, 5 and 7 are the same columns the focus handlers reach through
            ' Columns.Get(n).Index.
            Select Case Me.sprBody.ActiveSheet.ActiveColumnIndex

                Case 3
                    Me.lblMeyasu.Text = Me.sprBody.ActiveSheet.ActiveCell.Text.Replace(vbCrLf, "").Length.ToString & "／ " & G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail.Item(0).MojiSu & "文字"
                Case 5
                    Me.lblMeyasu.Text = Me.sprBody.ActiveSheet.ActiveCell.Text.Replace(vbCrLf, "").Length.ToString & "／ " & G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail.Item(1).MojiSu & "文字"
                Case 7
                    Me.lblMeyasu.Text = Me.sprBody.ActiveSheet.ActiveCell.Text.Replace(vbCrLf, "").Length.ToString & "／ " & G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail.Item(2).MojiSu & "文字"

            End Select
        ElseIf _KidoModeKbn = KidoMode.OTHER Then
            Me.lblMeyasu.Text = Me.sprBody.ActiveSheet.ActiveCell.Text.Replace(vbCrLf, "").Length.ToString & "文字"

        End If
    End Sub
    ''' <summary>
    ''' Resets the label to zero in the format setMeyasu uses for the current mode; called when the
    ''' grid loses focus and from ModuleInitialize.
    ''' </summary>
    Private Sub setMeyasuClear()
        If _KidoModeKbn = KidoMode.AYUMI Then
            Me.lblMeyasu.Text = "0／ 0文字"
        ElseIf _KidoModeKbn = KidoMode.OTHER Then
            Me.lblMeyasu.Text = "0文字"

        End If
    End Sub
    ''' <summary>
    ''' Handles only rdbGaiInput1, but CheckedChanged fires both when it is checked and when it is
    ''' unchecked, so this runs on a switch in either direction.
    ''' </summary>
    Private Sub rdbInput_CheckedChanged() Handles rdbGaiInput1.CheckedChanged

        If _LoadFlag Then Exit Sub

        ' Undo and redo history is cleared before the grid is saved and searched again.
        Call AllClearUndoRedo()

        With sprBody_Sheet1.Models.Data
            Dim strJidoID As String = String.Empty

            ' Rows 1 through L_JD_BASE.LIST.Count hold the pupils (row 0 is the header), and
            ' hidden column 9 holds each pupil's JidoId; with 3 pupils, i runs from 1 to 3.
            For i As Short = 1 To 1 + C_CL.L_JD_BASE.LIST.Count - 1
                strJidoID = CStr(.GetValue(i, 9))
                Dim JidoData As JD_INFO = C_CL.L_JD_INFO.FindData(G_Gaki, strJidoID)
                ' A pupil with no saved JD_INFO gets a new entry keyed by this JidoId and G_Gaki,
                ' registered with SetData before the text fields are filled in.
                If String.IsNullOrEmpty(JidoData.JidoId) Then
                    JidoData.JidoId = strJidoID
                    JidoData.Gaki = G_Gaki
                    C_CL.L_JD_INFO.SetData(JidoData)
                End If

                ' Checked already holds the new state, so the cells saved belong to the layout
                ' being left: turning rdbGaiInput1 on saves column 8 (shown only in the
                ' rdbGaiInput2 layout) to GSyoken, and turning it off saves columns 3, 5 and 7.
                If Me.rdbGaiInput1.Checked Then
                    JidoData.GSyoken = CStr(.GetValue(i, 8))
                Else
                    JidoData.GKatsudo = CStr(.GetValue(i, 3))
                    JidoData.GKanten = CStr(.GetValue(i, 5))
                    JidoData.GHyouka = CStr(.GetValue(i, 7))
                End If

            Next
        End With

        '選択を保持
        Dim tcdef As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.外国語活動形式()
        ' S01 is "1" for the rdbGaiInput1 layout and "0" for rdbGaiInput2; ModuleInitialize reads
        ' it back outside AYUMI mode.
        If Me.rdbGaiInput1.Checked Then
            tcdef.S01 = "1"
        Else
            tcdef.S01 = "0"
        End If
        G_TC.L_TC_PRINT_DEFAULT.SetData(tcdef)

        ' Reloads the screen in the newly chosen layout, then points the word list at the category
        ' for the active column, using the same mapping as sprBody_EnterCell.
        Me.ProcSearch(ComControl.ComHimaFormB.画面表示理由.通常検索)

        If Me._JidoBunrei Is Nothing Then
            Return
        End If

        Dim intBunrei As Integer = -1
        Dim intBunkatsu As Integer = -1

        If Me.rdbGaiInput1.Checked Then
            Select Case sprBody_Sheet1.ActiveColumnIndex
                Case sprBody_Sheet1.Columns.Get(3).Index
                    intBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_活動).Substring(0, 2))
                    intBunkatsu = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_活動).Substring(2, 2))
                Case sprBody_Sheet1.Columns.Get(5).Index
                    intBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_観点).Substring(0, 2))
                    intBunkatsu = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_観点).Substring(2, 2))
                Case sprBody_Sheet1.Columns.Get(7).Index
                    intBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_評価).Substring(0, 2))
                    intBunkatsu = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_評価).Substring(2, 2))
                Case sprBody_Sheet1.Columns.Get(4).Index, sprBody_Sheet1.Columns.Get(6).Index
                    Exit Sub
                Case Else
                    Exit Sub
            End Select
        Else
            intBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_総合観点).Substring(0, 2))
            intBunkatsu = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動_総合観点).Substring(2, 2))
        End If
        Me._JidoBunrei.RefreshList(intBunrei, intBunkatsu)

    End Sub

#End Region

#Region "初期処理"
    ''' <summary>
    ''' AYUMI mode offers the term combo in its 学年 kind, and MENU and OTHER in its すべて kind; any
    ''' other mode leaves 学期コンボ種類 unchanged.
    ''' </summary>
    Protected Overrides Sub PreInitialDataClass()

        Select Case Me._KidoModeKbn
            Case KidoMode.AYUMI
                Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.学年
            Case KidoMode.MENU, KidoMode.OTHER
                Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.すべて
        End Select
    End Sub

    ''' <summary>
    ''' The highlight settings on sprBody start at column 0 and span 2 columns, and start at row 0
    ''' and span 1 row, the same counts as the frozen columns and frozen header row set in
    ''' SetSpread.
    ''' </summary>
    Protected Overrides Sub ModuleInitialize()

        Me.sprBody.InterfaceRenderer = Nothing
        Me.sprBody.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        Me.sprBody.HilightColumns = 2
        Me.sprBody.HilightStaColumn = 0
        Me.sprBody.HilightRows = 1
        Me.sprBody.HilightStaRow = 0

        ' AYUMI mode hides pnlKeisiki, so the layout radios cannot be changed there, and the end
        ' of this method forces rdbGaiInput1.
        If _KidoModeKbn = KidoMode.AYUMI Then
            Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.あゆみ
            Call Me.setMeyasuClear()

            Me.pnlKeisiki.Visible = False

            '文字数圧縮
            Me.chkFontControl.Checked = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen).GaiFontControl = 1
            '印面設定
            Me.pnlFontControlMeya.Title = "目安の文字数"

            ' The preview window takes its move setting and its position from _PreviewMove,
            ' _PreviewX and _PreviewY.
            _ImagePreview.PreviewMove = _PreviewMove
            _ImagePreview.Location = New System.Drawing.Point(Convert.ToInt32(_PreviewX), Convert.ToInt32(_PreviewY))

            Me.btnWordChanged.ImageName = BTN_IMANGE_NAME_TUTI

            Me.キャンセルボタン = True
            Me.キャンセルボタン種類 = キャンセル種類.閉じる

        Else
            If _KidoModeKbn = KidoMode.MENU Then
                Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.児童理解
                Me.btnWordChanged.ImageName = BTN_IMANGE_NAME_SIDO

                'キャンセルボタンを変更する
                Me.キャンセルボタン = True
                Me.キャンセルボタン種類 = キャンセル種類.閉じる

                Me.pnlFontControlMeya.Visible = False

            ElseIf _KidoModeKbn = KidoMode.OTHER Then
                Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.あゆみ
                Me.btnWordChanged.ImageName = BTN_IMANGE_NAME_SIDO

                'キャンセルボタンを変更する
                Me.キャンセルボタン = True
                Me.キャンセルボタン種類 = キャンセル種類.閉じる

                '入力した文字数
                Me.pnlFontControlMeya.Title = "入力した文字数"

                Call Me.setMeyasuClear()

            End If

            ' Outside AYUMI mode the font-control and image-preview panels are hidden; MENU also
            ' hides the character-count panel, while OTHER gives it a new title.
            Me.pnlFontControl.Visible = False
            Me.pnlImagePreview.Visible = False
        End If

        ' Stacks the right-hand controls in this order, with 10 as the first argument;
        ' btnGakiPaste is not in the list and is instead placed over btnTsuuchihyoPaste below.
        Me.pnlRight.ArrangeTopToBottom(10, _
                                       Me.btnBunreiAllSave, _
                                       Me.btnBunreiSave, _
                                       Me.pnlKeisiki, _
                                       Me.pnlFontControlMeya, _
                                       Me.pnlFontControl, _
                                       Me.pnlImagePreview, _
                                       Me.btnBunreiSettei, _
                                       Me.btnTsuuchihyoPaste)

        '学期ボタンテキスト設定
        Me.btnGakiPaste.Location = Me.btnTsuuchihyoPaste.Location
        ' The caption follows the term system in D_TC_INFO.Gakisei; a value matching none of the
        ' three IDs leaves the caption unchanged.
        Select Case G_TC.D_TC_INFO.Gakisei
            Case CInt(InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.三学期制))
                Me.btnGakiPaste.Caption = "１～３学期の評価を貼り付け"
            Case CInt(InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.二学期制))
                Me.btnGakiPaste.Caption = "１～２学期の評価を貼り付け"
            Case CInt(InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.前後期))
                Me.btnGakiPaste.Caption = "前～後期の評価を貼り付け"
        End Select

        If _KidoModeKbn = KidoMode.AYUMI Then
            rdbGaiInput1.Checked = True
        Else
            Dim tcdef As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.外国語活動形式()

            Dim flg As String = tcdef.S01
            ' Only an S01 of exactly "0" selects rdbGaiInput2; any other value, including empty or
            ' Nothing, selects rdbGaiInput1.
            If flg = "0" Then

                rdbGaiInput2.Checked = True
            Else
                rdbGaiInput1.Checked = True
            End If
        End If
    End Sub

#End Region

#Region "スプレッドの初期化"
    ''' <summary>
    ''' Builds the sheet with one header row plus one row per L_JD_BASE entry, and 10 columns, where
    ''' the first two columns and row 0 are frozen. Hidden column 9 carries the JidoId that
    ''' rdbInput_CheckedChanged reads back. Counts are set first because the later steps address
    ''' rows and columns by index.
    ''' </summary>
    Private Sub SetSpread()
        Dim intTotalRowCount As Short = 1 + C_CL.L_JD_BASE.LIST.Count
        Dim intTotalColCount As Short = 10

        SetSpreadRowCount(intTotalRowCount)
        SetSpreadColCount(intTotalColCount)
        SetSpreadCellSize(intTotalColCount)
        MergeSpreadRowHeader()
        SetSpreadStyle()
        SetSpreadHeaderText()
    End Sub
    Private Sub SetSpreadRowCount(ByVal prmTotalRowCount As Short)
        Me.sprBody_Sheet1.RowCount = prmTotalRowCount
        Me.sprBody_Sheet1.FrozenRowCount = 1
    End Sub
    Private Sub SetSpreadColCount(ByVal prmTotalColCount As Short)
        With Me.sprBody_Sheet1
            .ColumnCount = prmTotalColCount
            .FrozenColumnCount = 2

            .Columns.Get(9).Visible = False
        End With
    End Sub
    ''' <summary>
    ''' The header cell at row 0, column 0 spans two columns, covering both frozen columns.
    ''' </summary>
    Private Sub MergeSpreadRowHeader()
        With Me.sprBody_Sheet1
            .AddSpanCell(0, 0, 1, 2)

        End With
    End Sub
    Private Sub SetSpreadCellSize(ByVal prmTotalColCount As Integer)
        With Me.sprBody_Sheet1
            .Columns.Get(0).Width = 25
            Dim fm1 As Integer = 0
            ' Outside AYUMI mode the visible columns follow the radio choice: rdbGaiInput2 shows
            ' only column 8, and rdbGaiInput1 shows 3, 5 and 7; columns 2, 4 and 6 stay hidden in
            ' both.
            If Not _KidoModeKbn = KidoMode.AYUMI Then
                '1表示/2表示
                If Me.rdbGaiInput2.Checked Then
                    .Columns(2).Visible = False
                    .Columns(3).Visible = False
                    .Columns(4).Visible = False
                    .Columns(5).Visible = False
                    .Columns(6).Visible = False
                    .Columns(7).Visible = False
                    .Columns(8).Visible = True
                Else
                    .Columns(2).Visible = False
                    .Columns(3).Visible = True
                    .Columns(4).Visible = False
                    .Columns(5).Visible = True
                    .Columns(6).Visible = False
                    .Columns(7).Visible = True
                    .Columns(8).Visible = False
                End If
            Else
                'あゆみから起動の場合,現在学年より低い学年なら３観点入力
                If G_Nen < 5 AndAlso _KidoModeKbn = KidoMode.AYUMI Then
                    ' fm1 sets columns 2, 4 and 6 to width 30 and is subtracted from columns 3, 5
                    ' and 7 below, so each pair keeps its total width: 30 + (229 − 30) = 229 for
                    ' columns 2 and 3.
                    fm1 = 30
                    .Columns(2).Visible = True
                    .Columns(3).Visible = True
                    .Columns(4).Visible = True
                    .Columns(5).Visible = True
                    .Columns(6).Visible = True
                    .Columns(7).Visible = True
                    .Columns(8).Visible = False
                    .Columns(2).Width = fm1
                    .Columns(4).Width = fm1
                    .Columns(6).Width = fm1
                Else
                    .Columns(2).Visible = False
                    .Columns(3).Visible = True
                    .Columns(4).Visible = False
                    .Columns(5).Visible = True
                    .Columns(6).Visible = False
                    .Columns(7).Visible = True
                    .Columns(8).Visible = False
                End If
            End If
            .Columns.Get(1).Width = 135
            .Columns.Get(3).Width = 229 - fm1
            .Columns.Get(5).Width = 228 - fm1
            .Columns.Get(7).Width = 228 - fm1
            .Columns.Get(8).Width = 685
            .Rows.Get(0).Height = 20

            Dim mdl As New DefaultSheetAxisModel
            mdl = Me.sprBody_Sheet1.Models.RowAxis

            ' Row 1 gets height 60 and its settings are copied to the next LIST.Count − 1 rows;
            ' with 3 pupils, rows 2 and 3 receive row 1's settings. With no pupils there is no row
            ' 1, hence the guard.
            If C_CL.L_JD_BASE.LIST.Count > 0 Then
                .Rows.Get(1).Height = 60

                If C_CL.L_JD_BASE.LIST.Count > 1 Then
                    mdl.Copy(1, 2, C_CL.L_JD_BASE.LIST.Count - 1)
                End If
            End If

        End With
    End Sub
#End Region

End Class
