' Shows diagnostic example sentences as a scrolling list of rows that are built at run time. Each
' row is a bordered panel holding a multiline edit box with Paste and Delete buttons. L_Controls
' keeps the rows in screen order, and BunreiIndex records which row's edit box last took focus, so
' the Up and Down buttons can swap text with a neighbouring row. Duplicate and byte-length rules
' are checked on validation, on moves and on multi-value Excel pastes. Closing saves through a
' database transaction, and the Excel button writes the non-empty rows into a workbook sheet.
Imports System.ComponentModel
Imports ComControl
Imports ComShare
Imports GrapeCity.Win.Input.Interop
Imports ComTeacher

Public Class ComBunrei
    Inherits ComHimaSubFormA

#Region "コントロールイベント"
    ''' <summary>
    ''' Raised by a row's Paste button with that row's text, and never for an empty row.
    ''' </summary>
    Public Event PasteBunreiText(ByVal prmPasteText As String)

#End Region

#Region "パブリック変数、プロパティー"
    Public Property C_TCN As ComTeacher.TCN
    ''' <summary>
    ''' Rows in display order. Row i's panel sits at y = 4 + i * PANEL_OFFSET. Every handler finds
    ''' its row by comparing the sender reference against this list, so the list must stay in step
    ''' with pnlBunrei.
    ''' </summary>
    Private L_Controls As List(Of BunreiControls) = New List(Of BunreiControls)
    ''' <summary>
    ''' Each new row's edit box takes the current value as its Tag, and the counter then increments,
    ''' so ids handed out in one session are distinct and consecutive.
    ''' </summary>
    Private MaxDataId As Integer = -1
    ''' <summary>
    ''' -1 means no edit box is selected, and Up and Down then do nothing. It is set by
    ''' txtBunrei_GotFocus and reset by Control_GotFocus.
    ''' </summary>
    Private BunreiIndex As Integer = -1
    Private mstrPasteBunrei As String = String.Empty
#End Region

#Region "プライベート定数"
    Private ReadOnly BUNREI_KUBUN As Integer = 1
    ''' <summary>
    ''' Panels are 84 high, so an offset of 90 leaves a 6-pixel gap. For example, the third row
    ''' (index 2) starts at y = 4 + 2 * 90 = 184.
    ''' </summary>
    Private ReadOnly PANEL_OFFSET As Integer = 90

    ''' <summary>
    ''' A byte count: with LengthAsByte, 104 bytes is 52 double-byte characters, which matches the
    ''' label text below.
    ''' </summary>
    Private Const MAX_LENGTH_TANGEN As Integer = 104
    Private Const KOUMOKU_INFO_TANGEN As String = "　単元別【全角５２文字以下】"

    ''' <summary>
    ''' Template and default file names passed to the save dialog, and the only sheet name kept in
    ''' the exported workbook.
    ''' </summary>
    Private ReadOnly EXL_TMP_FILE As String = "文例集.xlsx"
    Private EXL_SAVE_FILE As String = "単元別診断文文例集.xlsx"
    Private ReadOnly EXL_SHEET_NAME As String = "単元別診断文文例集"

#End Region

#Region "プライベートメソッド"
    Public ReadOnly Property PasteBunrei() As String
        Get
            Return mstrPasteBunrei
        End Get
    End Property

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '初期処理
        ProcInit()
    End Sub

    ''' <summary>
    ''' Search discards every row and rebuilds the list, so indexes and BunreiIndex from before the
    ''' search no longer apply.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ReflectBunrei()
        Me.DeleteControls()
        Me.SetBunrei()
    End Sub

    ''' <summary>
    ''' Only the texts are swapped; panels and Tags stay in place. The selected text must not
    ''' duplicate another row's text, and the check shows no message here. Focusing the upper row
    ''' moves BunreiIndex with the text. Example: texts A, B, C with index 2 become A, C, B with
    ''' index 1, so repeated clicks keep lifting C.
    ''' </summary>
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        If Me.BunreiIndex = -1 Then
            Return
        ElseIf Me.BunreiIndex = 0 Then
            L_Controls.Item(Me.BunreiIndex).Bunrei.Focus()
            Return
        End If

        If Not DuplicateCheck(L_Controls.Item(BunreiIndex).Bunrei, False) Then
            L_Controls.Item(BunreiIndex).Bunrei.Focus()
            Return
        End If

        Dim tarBunrei1 As BunreiControls = L_Controls.Item(BunreiIndex - 1)
        Dim tarBunrei2 As BunreiControls = L_Controls.Item(BunreiIndex)

        Dim tmpBunrei As String = tarBunrei1.Bunrei.Text
        Dim tmpBunrei2 As String = tarBunrei2.Bunrei.Text
        tarBunrei1.Bunrei.Text = tmpBunrei2
        tarBunrei2.Bunrei.Text = tmpBunrei

        tarBunrei1.Bunrei.Focus()
    End Sub

    ''' <summary>
    ''' Mirror of btnUp_Click. For example, texts A, B, C with index 0 become B, A, C, and focus and
    ''' BunreiIndex follow A to index 1.
    ''' </summary>
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        If Me.BunreiIndex = -1 Then
            Return
        ElseIf Me.BunreiIndex = Me.L_Controls.Count - 1 Then
            Me.L_Controls.Item(Me.BunreiIndex).Bunrei.Focus()
            Return
        End If

        If Not DuplicateCheck(L_Controls.Item(BunreiIndex).Bunrei, False) Then
            L_Controls.Item(BunreiIndex).Bunrei.Focus()
            Return
        End If

        Dim tarBunrei1 As BunreiControls = L_Controls.Item(BunreiIndex)
        Dim tarBunrei2 As BunreiControls = L_Controls.Item(BunreiIndex + 1)

        Dim tmpBunrei As String = tarBunrei1.Bunrei.Text
        Dim tmpBunrei2 As String = tarBunrei2.Bunrei.Text
        tarBunrei1.Bunrei.Text = tmpBunrei2
        tarBunrei2.Bunrei.Text = tmpBunrei

        tarBunrei2.Bunrei.Focus()
    End Sub

    ''' <summary>
    ''' CreateControls appends the row at the bottom, using Count before the add for its position
    ''' and name.
    ''' </summary>
    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        Dim tarBunrei As BunreiControls = Me.CreateControls
        tarBunrei.Bunrei.Tag = Me.MaxDataId
        Me.MaxDataId += 1

        tarBunrei.Bunrei.Focus()

    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ProcExcel()
    End Sub

    'Close時処理
    Protected Overrides Function OnCloseButton() As Boolean

        Return SaveBunrei()
    End Function

    ''' <summary>
    ''' Identifies the row by reference, not by Tag, so the index stays correct after swaps and
    ''' rebuilds.
    ''' </summary>
    Private Sub txtBunrei_GotFocus(sender As Object, e As EventArgs)
        For i As Integer = 0 To L_Controls.Count - 1
            If L_Controls.Item(i).Bunrei Is sender Then
                Me.BunreiIndex = i
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Up on the first row and Down on the last row do nothing, because the loop ranges leave those
    ''' rows out.
    ''' </summary>
    Private Sub txtBunrei_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Down Then
            For i As Integer = 0 To Me.L_Controls.Count - 2
                If Me.L_Controls.Item(i).Bunrei Is sender Then
                    Me.L_Controls.Item(i + 1).Bunrei.Focus()
                    Exit For
                End If
            Next
        ElseIf e.KeyCode = Keys.Up Then
            For i As Integer = 1 To Me.L_Controls.Count - 1
                If Me.L_Controls.Item(i).Bunrei Is sender Then
                    Me.L_Controls.Item(i - 1).Bunrei.Focus()
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only btnExcel is wired here. CreateControls attaches this handler to every Paste and Delete
    ''' button too, so focusing any of them clears the selection.
    ''' </summary>
    Private Sub Control_GotFocus(sender As Object, e As EventArgs) Handles btnExcel.GotFocus
        Me.BunreiIndex = -1
    End Sub

    ''' <summary>
    ''' Cancelling keeps focus in the box, after the E042 message, until its trimmed text no longer
    ''' matches another row.
    ''' </summary>
    Private Sub txtBunrei_Validating(sender As Object, e As CancelEventArgs)
        Dim tarBunrei As ComEdit = DirectCast(sender, ComEdit)
        If Not DuplicateCheck(tarBunrei, True) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub btnPaste_Click(sender As Object, e As EventArgs)
        For i As Integer = 0 To Me.L_Controls.Count - 1
            If sender Is Me.L_Controls.Item(i).Paste Then
                ' An empty row is refused with E006 and gets focus back instead of raising the
                ' event.
                If String.IsNullOrEmpty(Me.L_Controls.Item(i).Bunrei.Text) Then
                    ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.E006, "文例")
                    Me.L_Controls.Item(i).Bunrei.Focus()
                Else
                    Me.mstrPasteBunrei = Me.L_Controls.Item(i).Bunrei.Text
                    RaiseEvent PasteBunreiText(Me.mstrPasteBunrei)
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Delete buttons have CausesValidation off, so this can be clicked even while the current box
    ''' fails duplicate validation.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs)

        If _
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.I024, "この文例") =
            DialogResult.No Then
            Return
        End If

    End Sub

    ''' <summary>
    ''' Pasting several Excel values fills consecutive rows starting at the receiving box, adding
    ''' rows when they run out. A value over MAX_LENGTH_TANGEN bytes or a duplicate is written as an empty
    ''' string, so the row is kept. If both happen, only the length message is shown.
    ''' </summary>
    Private Sub txtBunrei_PasteFromExcel(sender As Object, e As PasteFromExcelEventArgs)
        ' Found by reference. Pasted values then fill this row and those after it.
        Dim tarIdx As Integer = -1
        For i As Integer = 0 To Me.L_Controls.Count - 1
            If Me.L_Controls.Item(i).Bunrei Is sender Then
                tarIdx = i
            End If
        Next

        If tarIdx = -1 Then
            Return
        End If
        Dim blnLengthOver As Boolean = False
        Dim blnDuplicate As Boolean = False

        For Each val As String In e.PasteValue
            If clsUtil.LenB(val) > MAX_LENGTH_TANGEN Then
                val = ""
                blnLengthOver = True
            ElseIf Not (tarIdx <= Me.L_Controls.Count - 1 AndAlso Trim(Me.L_Controls.Item(tarIdx).Bunrei.Text) = Trim(val)) AndAlso Not Me.CheckBunreiDuplicate(val) Then
                val = ""
                blnDuplicate = True
            End If
            ' Past the last row a new row is appended; since CreateControls adds at the end, its
            ' index equals tarIdx.
            If tarIdx > Me.L_Controls.Count - 1 Then
                Dim tarBunrei As BunreiControls = Me.CreateControls
                tarBunrei.Bunrei.Tag = Me.MaxDataId
                Me.MaxDataId += 1
            End If
            Me.L_Controls.Item(tarIdx).Bunrei.Text = val

            tarIdx += 1
        Next

        ' The length message wins when both cases occur.
        If blnLengthOver = True Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.E041)
        ElseIf blnDuplicate = True Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.E042)
        End If

        ' After the loop tarIdx is one past the last row written, so focus lands on that row.
        Me.L_Controls.Item(tarIdx - 1).Bunrei.Focus()
    End Sub

    Private Sub ProcInit()

    End Sub

    Private Sub DeleteControls()
        ' Backward iteration keeps the remaining indexes valid while disposing removes each panel
        ' from the collection.
        For i As Integer = Me.pnlBunrei.Controls.Count - 1 To 0 Step -1
            Me.pnlBunrei.Controls.Item(i).Dispose()
        Next
        Me.pnlBunrei.Controls.Clear()
        ' Emptying L_Controls makes the next CreateControls start again at row 1 and y = 4.
        Me.L_Controls.Clear()
    End Sub

    ''' <summary>
    ''' Position, names and button Tags all come from L_Controls.Count before the add. Example: with
    ''' 3 rows, the new panel is pnlBunrei4 at y = 4 + 3 * 90 = 274. The returned row is already in
    ''' L_Controls and on screen.
    ''' </summary>
    Private Function CreateControls() As BunreiControls
        Dim BunreiItem As New BunreiControls

        '
        'パネルボックス作成
        '
        Me.pnlBunrei.AutoScroll = False
        BunreiItem.Panel = New Panel
        With BunreiItem.Panel
            .Name = "pnlBunrei" & (Me.L_Controls.Count + 1)
            .Size = New Size(459, 84)
            .BorderStyle = BorderStyle.FixedSingle
            .Location = New Point(4, 4 + L_Controls.Count * Me.PANEL_OFFSET)
        End With

        '
        ' 診断文エディットボックス作成
        '
        BunreiItem.Bunrei = New ComEdit
        With BunreiItem.Bunrei
            .Name = "txtBunrei" & (Me.L_Controls.Count + 1)
            .Size = New Size(375, 76)
            .Multiline = True
            .Location = New Point(4, 4)
            .Font = New Font("ＭＳ ゴシック", 11.25F)
            ' Together with MaxLength, this makes the limit count bytes rather than characters.
            .LengthAsByte = True
            .HighlightText = False
            .MaxLength = MAX_LENGTH_TANGEN
            .ImeMode = Windows.Forms.ImeMode.Hiragana
            ' Lets multi-cell Excel pastes arrive through PasteFromExcel instead of as plain text.
            .EnableFromExcel = True
            .ScrollBarControl = False
            .ScrollBars = ScrollBars.None
            AddHandler .GotFocus, AddressOf txtBunrei_GotFocus
            AddHandler .PasteFromExcel, AddressOf txtBunrei_PasteFromExcel
            AddHandler .KeyDown, AddressOf txtBunrei_KeyDown
            AddHandler .Validating, AddressOf Me.txtBunrei_Validating

        End With

        '
        '貼り付けボタンを作成
        '
        BunreiItem.Paste = New ComButton
        With BunreiItem.Paste
            .Name = "btnPaste" & (Me.L_Controls.Count + 1)
            .Size = New Size(70, Me.btnInsert.Size.Height)
            .Location = New Point(385, 4)
            .Font = Me.btnInsert.Font
            .Text = "貼り付け"
            ' The handlers find rows by reference, so these index Tags become stale after rows are
            ' rebuilt or added elsewhere.
            .Tag = Me.L_Controls.Count
            .BackColor = Me.btnInsert.BackColor
            AddHandler .Click, AddressOf btnPaste_Click

            AddHandler .GotFocus, AddressOf Control_GotFocus
        End With
        '
        '削除ボタンを作成
        '
        BunreiItem.Delete = New ComButton
        With BunreiItem.Delete
            .Name = "btnClear" & (Me.L_Controls.Count + 1)
            .Size = BunreiItem.Paste.Size
            ' Stacked under the Paste button with a 2-pixel gap, since Paste sits at y = 4.
            .Location = New Point(385, Me.btnInsert.Size.Height + 6)
            .Font = Me.btnInsert.Font
            .Text = "削除"
            .Tag = Me.L_Controls.Count
            .BackColor = Me.btnInsert.BackColor
            .CausesValidation = False
            AddHandler .Click, AddressOf Me.btnDelete_Click
            AddHandler .GotFocus, AddressOf Control_GotFocus
        End With

        '
        'パネルボックスに貼り付ける
        '
        BunreiItem.Panel.Controls.Add(BunreiItem.Bunrei)
        BunreiItem.Panel.Controls.Add(BunreiItem.Paste)
        BunreiItem.Panel.Controls.Add(BunreiItem.Delete)
        Me.pnlBunrei.Controls.Add(BunreiItem.Panel)

        Me.L_Controls.Add(BunreiItem)
        Me.pnlBunrei.AutoScroll = True

        Return BunreiItem
    End Function

    Private Sub SetBunrei()

    End Sub

    ''' <summary>
    ''' Returns True when strText is unique. An empty strText, or an empty row, never counts as a
    ''' match, and the comparison uses trimmed text. Unlike DuplicateCheck, no row is skipped.
    ''' </summary>
    Private Function CheckBunreiDuplicate(ByVal strText As String) As Boolean
        Dim tarBunrei As BunreiControls
        For i As Integer = 0 To L_Controls.Count - 1
            tarBunrei = L_Controls.Item(i)

            If Not String.IsNullOrEmpty(tarBunrei.Bunrei.Text) AndAlso String.IsNullOrEmpty(strText) = False Then
                If Trim(tarBunrei.Bunrei.Text) = Trim(strText) Then
                    Return False
                End If
            End If
        Next

        Return True
    End Function

    Private Sub ReflectBunrei()
    End Sub

    ''' <summary>
    ''' The connection is always released in Finally. ret becomes True only after Commit; any
    ''' failure rolls back and rethrows, so callers never receive False from a failed update.
    ''' </summary>
    Private Function SaveBunrei() As Boolean
        ReflectBunrei()
        Dim ret As Boolean
        ret = False

        Try

            ComDB.DBGlobal.G_DB.Connect()

            Try
                'トランザクションA開始
                ComDB.DBGlobal.G_DB.BeginTransaction()

                Me.C_TCN.L_TC_BUNREI.updateM_BUNREI()

                'コミット
                ComDB.DBGlobal.G_DB.Commit()

                ret = True
            Catch ex As Exception
                'ロールバック
                ComDB.DBGlobal.G_DB.RollBack()
                Throw
            End Try


        Finally
            'トランザクション終了
            ComDB.DBGlobal.G_DB.DisConnect(True)

        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Nothing happens when the dialog returns an empty name. Sheets are deleted from the last one
    ''' down, so indexes stay valid, leaving only EXL_SHEET_NAME. Data starts at row 2, with the
    ''' subject name in column 1 and the text in column 2, and empty rows are skipped. Example:
    ''' three non-empty rows fill rows 2 to 4, leaving rowIndex at 5.
    ''' </summary>
    Private Sub ProcExcel()

        '保存するExcelファイルを指定
        Dim fileName As String = clsUtil.ExcelSaveFileDialog(Me, Me.EXL_TMP_FILE, Me.EXL_SAVE_FILE)

        If Not String.IsNullOrEmpty(fileName) Then
            With Me.XlsCreator1

                .OpenBook(fileName, String.Empty)

                For i As Integer = .SheetCount - 1 To 0 Step -1
                    If Not .SheetName2(i) = EXL_SHEET_NAME Then
                        .DeleteSheet(i, 1)
                    End If
                Next

                '基準のシートに切り替える
                .SheetNo = 0

                'データ取得。科目コードはグローバルから
                Dim PrintSy As TaldeLix.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(ComShare.GL.clsGlobal.G_SubjectCd)

                Dim rowIndex As Integer = 2

                Dim tarBunrei As BunreiControls

                For i As Integer = 0 To Me.L_Controls.Count - 1
                    tarBunrei = Me.L_Controls.Item(i)

                    If Not String.IsNullOrEmpty(tarBunrei.Bunrei.Text) Then
                        .Cell(clsUtil.ExlR1C1ToA1(rowIndex, 1)).Value = PrintSy.SubjectNm
                        .Cell(clsUtil.ExlR1C1ToA1(rowIndex, 2)).Value = tarBunrei.Bunrei.Text
                        rowIndex = rowIndex + 1
                    End If
                Next


                ' Row 1 gets a top border and every row from 1 to rowIndex - 1 a bottom border.
                ' The next loop adds left and right borders, so each row from 1 down is ruled.
                For i As Integer = 1 To rowIndex - 1
                    If i = 1 Then
                        .Cell(clsUtil.ExlR1C1ToA1(i, 1, i, 2)).Attr.LineTop(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))
                    End If

                    .Cell(clsUtil.ExlR1C1ToA1(i, 1, i, 2)).Attr.LineBottom(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))

                Next

                For colIndex As Integer = 1 To 2
                    If colIndex = 1 Then

                        .Cell(clsUtil.ExlR1C1ToA1(1, colIndex, rowIndex - 1, colIndex)).Attr.LineLeft(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))
                    End If

                    .Cell(clsUtil.ExlR1C1ToA1(1, colIndex, rowIndex - 1, colIndex)).Attr.LineRight(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, AdvanceSoftware.ExcelCreator.xlColor))

                Next

                .CloseBook(True)
            End With

            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.I016)

        End If

    End Sub

    ''' <summary>
    ''' 文例の重複チェック
    ''' </summary>
    ''' <param name="Bunrei1">チェック対象文例テキストボックス</param>
    ''' <param name="blnMessage">重複時のメッセージ表示フラグ</param>
    ''' <returns>Boolean True:重複なし False重複あり</returns>
    ''' <remarks></remarks>
    Private Function DuplicateCheck(ByVal Bunrei1 As ComEdit, ByVal blnMessage As Boolean) As Boolean
        Dim tarBunrei As ComEdit
        For i As Integer = 0 To Me.L_Controls.Count - 1
            tarBunrei = Me.L_Controls.Item(i).Bunrei

            If Bunrei1 Is tarBunrei Then
                Continue For
            End If

            If Not String.IsNullOrEmpty(Bunrei1.Text) AndAlso String.IsNullOrEmpty(tarBunrei.Text) = False Then
                If Trim(Bunrei1.Text) = Trim(tarBunrei.Text) Then
                    If blnMessage Then
                        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.E042)
                    End If
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' The save result is not checked; a failed save throws before Close is reached.
    ''' </summary>
    Public Sub SaveData(prmClose As Boolean)
        SaveBunrei()
        If prmClose = True Then
            Me.Close()
        End If
    End Sub
#End Region

#Region "内部クラス定義"
    ''' <summary>
    ''' One list row: the edit box's Tag holds the id from MaxDataId, and the buttons locate their
    ''' row through L_Controls.
    ''' </summary>
    Public Class BunreiControls
        Public Property Panel As Panel
        Public Property Bunrei As ComEdit = Nothing
        Public Property Paste As ComButton = Nothing
        Public Property Delete As ComButton = Nothing
    End Class

#End Region


End Class
