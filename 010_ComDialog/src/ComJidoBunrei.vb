' Shows a teacher's example sentences in a spread grid, five rows per record, and lets the user
' paste, edit, copy-register, delete and reorder them, or export them to a workbook. A search
' builds L_TC_BUNREI, and SetBunrei lays out the grid from it. In each block the top row's column
' 0 Tag holds the record, the four body rows hold the top row's index as an Integer, and the
' column 1 button cells hold their action kind. A delete hides a block instead of rebuilding the
' grid, so the moves and CheckUpDown step over hidden blocks. Form_Load runs ProcInit and then the
' first search with _LoadFlg raised, so combo changes made while loading do not each start a
' search.
Imports ComShare
Imports ComDB
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class ComJidoBunrei : Inherits ComControl.ComHimaSubFormA
#Region "Excel出力用RowCol番号定数定義"
    ''' <summary>
    ''' Row 1 of the exported sheet is the title row, so ProcExcel starts writing records at row 2.
    ''' </summary>
    Private Enum ExcelRow
        TITLE = 1
    End Enum

    ''' <summary>
    ''' Column positions for the export when P_TANGEN is False: year name, point name, then sentence
    ''' text.
    ''' </summary>
    Private Enum ExcelCol
        KATSUDO = 1
        KANTEN = 2
        HYOKA = 3
    End Enum
#End Region

    ''' <summary>
    ''' Raised by the paste button only when PasteEvent is True; otherwise the text is stored for
    ''' PasteBunrei instead.
    ''' </summary>
    Public Event PasteBunreiText(ByVal prmPasteText As String)

    Public Property C_TCN As ComTeacher.TCN = Nothing

    '科目コード
    Public Property P_KOMOKU As Integer = -1

    '文例区分1~4
    Public Property P_POINT As Integer = 0

    ''' <summary>
    ''' Switches the whole form between two modes. In one, the condition combos drive the search. In
    ''' the other, the search uses code 99, the global year and the global subject, the combos are
    ''' hidden, and the second workbook sheet is exported.
    ''' </summary>
    Public Property P_TANGEN As Boolean = False

    ''' <summary>
    ''' Alias setter for P_KOMOKU. It must be set before the form loads, because ProcInit reads
    ''' P_KOMOKU to preselect the subject combo and to filter the year and point lists.
    ''' </summary>
    Public WriteOnly Property SubjectCd As Integer
        Set(value As Integer)
            P_KOMOKU = value
        End Set
    End Property

    ''' <summary>
    ''' Alias setter for P_POINT, which ProcInit reads to preselect the point combo.
    ''' </summary>
    Public WriteOnly Property BunreiKbn As Integer
        Set(value As Integer)
            P_POINT = value
        End Set
    End Property

    Private _SubjectCd As Integer = -1
    Private _BunreiKbn As Integer = -1

    ''' <summary>
    ''' Holds the last pasted sentence when PasteEvent is False; each later paste overwrites it.
    ''' </summary>
    Private mstrPasteBunrei As String = String.Empty

    ''' <summary>
    ''' Chooses how the paste button delivers text: True raises PasteBunreiText at once, and False
    ''' only stores the text in PasteBunrei for the caller to read.
    ''' </summary>
    Public Property PasteEvent As Boolean = False

    Public ReadOnly Property PasteBunrei As String
        Get
            Return mstrPasteBunrei
        End Get
    End Property

    ''' <summary>
    ''' These values match the column 1 Tag values that SetBunrei assigns and that
    ''' FpSpread1_ButtonClick switches on.
    ''' </summary>
    Private Const PASTE_BUTTON As Integer = 1
    Private Const EDIT_BUTTON As Integer = 2
    Private Const COPY_BUTTON As Integer = 3
    Private Const DELETE_BUTTON As Integer = 4

    '/// <summary>
    '/// フォームロード時
    '/// </summary>
    '/// <param name="sender"></param>
    '/// <param name="e"></param>
    '/// <remarks></remarks>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' _LoadFlg stays True through ProcInit and the first search, so
        ' ConditionCombo_SelectedIndexChanged ignores the selections ProcInit makes. Finally
        ' clears the flag even if loading throws.
        Try
            _LoadFlg = True

            '初期処理
            ProcInit()

            '検索
            btnSearch_Click(btnSearch, System.EventArgs.Empty)

            '2017/04/12 上下移動非表示
            btnUp.Enabled = False
            ' Both move buttons start disabled; only CheckUpDown, run on a column 0 click, enables
            ' them.
            btnDown.Enabled = False

        Finally
            _LoadFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' Master lists for subject, year and point. ProcInit loads them from the fixed database only
    ''' when P_TANGEN is False, and they stay Nothing otherwise, so each use sits behind a P_TANGEN
    ''' check.
    ''' </summary>
    Private L_FX_DBUNREI_KOMOKU As ComTangen.LIST_FX_DBUNREI_KOMOKU = Nothing
    Private L_FX_DBUNREI_NEN As ComTangen.LIST_FX_DBUNREI_NEN = Nothing
    Private L_FX_DBUNREI_POINT As ComTangen.LIST_FX_DBUNREI_POINT = Nothing
    ''' <summary>
    ''' The current search result. Grid blocks are built from it in list order, deletes remove
    ''' records from it, and ProcExcel exports exactly what remains.
    ''' </summary>
    Private L_TC_BUNREI As ComTeacher.LIST_TC_BUNREI = Nothing

    Private _LoadFlg As Boolean = False

    '/// <summary>
    '/// 検索ボタンクリック
    '/// </summary>
    '/// <param name="sender"></param>
    '/// <param name="e"></param>
    '/// <remarks></remarks>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        '文例のデータを取得します。

        Dim fxKomoku As ComTangen.FX_DBUNREI_KOMOKU
        Dim fxNen As ComTangen.FX_DBUNREI_NEN
        Dim fxPoint As ComTangen.FX_DBUNREI_POINT

        ' DirectCast yields Nothing when a combo has no selection; these values are read only in
        ' the branch where P_TANGEN is False and the combos are shown.
        fxKomoku = DirectCast(Me.cmbKomoku.SelectedItem, ComTangen.FX_DBUNREI_KOMOKU)
        fxNen = DirectCast(Me.cmbNen.SelectedItem, ComTangen.FX_DBUNREI_NEN)
        fxPoint = DirectCast(Me.cmbPoint.SelectedItem, ComTangen.FX_DBUNREI_POINT)

        'DBオープン
        DBGlobal.G_DB.Connect()

        Try
            ' Both branches rebuild the whole grid, which drops the hidden blocks left by earlier
            ' deletes.
            If Not Me.P_TANGEN Then

                Me.L_TC_BUNREI = New ComTeacher.LIST_TC_BUNREI(DBGlobal.G_DB, _
                                                                ComShare.GL.clsGlobal.G_TeacherId, _
                                                                fxKomoku.KomokuId, _
                                                                fxNen.NEN, _
                                                                fxPoint.Point, _
                                                                Me.txtSearch.Text)


                Call SetBunrei(Me.L_TC_BUNREI)
            Else
                ' In P_TANGEN mode the subject slot gets the fixed code 99, and the global year
                ' and subject code fill the next two slots.
                Me.L_TC_BUNREI = New ComTeacher.LIST_TC_BUNREI(DBGlobal.G_DB, _
                                                ComShare.GL.clsGlobal.G_TeacherId, _
                                                99, _
                                                ComShare.GL.clsGlobal.G_Nen, _
                                                ComShare.GL.clsGlobal.G_SubjectCd, _
                                                Me.txtSearch.Text)

                Call SetBunrei(Me.L_TC_BUNREI)
            End If

        Catch ex As Exception
            Throw
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try

    End Sub

    '/// <summary>
    '/// 上ボタンクリック時処理
    '/// </summary>
    '/// <param name="sender"></param>
    '/// <param name="e"></param>
    '/// <remarks>表示順上限と文例入れ替え
    '/// </remarks>
    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUp.Click

        ' The active row must be a body row, whose column 0 Tag is the block's top row as an
        ' Integer. On a top row the Tag is the record, and nothing is moved.
        Dim activeRow As Integer = FpSpread1_Sheet1.ActiveRowIndex
        ' A Tag that is not an Integer marks a block's top row (there the Tag is the record) and
        ' stops the move; the range test also covers an empty sheet, where the active row index
        ' can fall outside the rows.
        If activeRow < 0 OrElse activeRow >= FpSpread1_Sheet1.RowCount OrElse Not TypeOf FpSpread1_Sheet1.Cells(activeRow, 0).Tag Is Integer Then
            Exit Sub
        End If
        Dim nowRow As Integer = DirectCast(FpSpread1_Sheet1.Cells(activeRow, 0).Tag, Integer)
        ' Steps one block (five rows) up, skipping blocks hidden by delete; a negative result
        ' means no visible block lies above.
        Dim upRow As Integer = FindVisibleBlock(nowRow, -5)
        If upRow < 0 OrElse Not FpSpread1_Sheet1.Rows(nowRow).Visible Then
            Exit Sub
        End If

        Dim tcBunrei As ComTeacher.TC_BUNREI = DirectCast(FpSpread1_Sheet1.Cells(nowRow, 0).Tag, ComTeacher.TC_BUNREI)
        Dim upTCbunrei As ComTeacher.TC_BUNREI = DirectCast(FpSpread1_Sheet1.Cells(upRow, 0).Tag, ComTeacher.TC_BUNREI)
        ' Both records must be unfixed. Only the header and text cells are rewritten below and the
        ' button column is not rebuilt, so swapping with a fixed record would leave the wrong
        ' button set beside each text.
        If tcBunrei.Fix <> 0 OrElse upTCbunrei.Fix <> 0 Then
            Exit Sub
        End If

        'ID入れ替え

        Dim Id As Integer = tcBunrei.Id
        ' Moving works by exchanging the two records' Ids and saving both. For example, with Id 7
        ' above and Id 8 here, the current record takes 7 and the upper one takes 8.
        Dim upId As Integer = upTCbunrei.Id

        tcBunrei.Id = upId
        upTCbunrei.Id = Id

        DBGlobal.G_DB.Connect()
        Try
            ' Both updates run in one transaction, so a failure rolls back and neither database
            ' row changes.
            DBGlobal.G_DB.BeginTransaction()

            tcBunrei.UpdateData(DBGlobal.G_DB)
            upTCbunrei.UpdateData(DBGlobal.G_DB)

            DBGlobal.G_DB.Commit()

            'ステージ上書き
            Me.SetBunrei(nowRow, upTCbunrei)
            ' Each block now shows the other record, so the current text appears in the upper
            ' block and its record Tag moves with it.
            Me.SetBunrei(upRow, tcBunrei)

        Catch ex As Exception
            DBGlobal.G_DB.RollBack()
            Throw
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try

        '画面のFocus設定
        Me.FpSpread1_Sheet1.SetActiveCell(Me.FpSpread1_Sheet1.ActiveRowIndex - (nowRow - upRow), 0)
        ' The active cell has just been shifted by the block distance, so it keeps its offset
        ' inside the moved record. For example, active row 12 in the block at 10, with the upper
        ' block at 5, becomes 12 - (10 - 5) = 7.
        Me.FpSpread1.Focus()

        '上下ボタンの置き換え
        '文字の入れ替え&ボタン使用不可設定
        CheckUpDown(FpSpread1_Sheet1.ActiveRowIndex)

    End Sub

    '/// <summary>
    '/// 下ボタンクリック時処理
    '/// </summary>
    '/// <param name="sender"></param>
    '/// <param name="e"></param>
    '/// <remarks></remarks>
    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDown.Click

        ' Mirrors btnUp_Click with a step of +5; the same guard rejects top rows and out-of-range
        ' rows.
        Dim activeRow As Integer = FpSpread1_Sheet1.ActiveRowIndex
        If activeRow < 0 OrElse activeRow >= FpSpread1_Sheet1.RowCount OrElse Not TypeOf FpSpread1_Sheet1.Cells(activeRow, 0).Tag Is Integer Then
            Exit Sub
        End If
        Dim nowRow As Integer = DirectCast(FpSpread1_Sheet1.Cells(activeRow, 0).Tag, Integer)

        Dim downRow As Integer = FindVisibleBlock(nowRow, 5)
        ' A result at or past RowCount means no visible block lies below; a hidden current block
        ' is also rejected.
        If downRow >= FpSpread1_Sheet1.RowCount OrElse Not FpSpread1_Sheet1.Rows(nowRow).Visible Then
            Exit Sub
        End If

        Dim downTCbunrei As ComTeacher.TC_BUNREI = DirectCast(FpSpread1_Sheet1.Cells(downRow, 0).Tag, ComTeacher.TC_BUNREI)
        Dim tcBunrei As ComTeacher.TC_BUNREI = DirectCast(FpSpread1_Sheet1.Cells(nowRow, 0).Tag, ComTeacher.TC_BUNREI)
        ' Both records must be unfixed, for the same button-layout reason as the upward move.
        If tcBunrei.Fix <> 0 OrElse downTCbunrei.Fix <> 0 Then
            Exit Sub
        End If

        'ID入れ替え

        Dim Id As Integer = tcBunrei.Id
        Dim upId As Integer = downTCbunrei.Id

        tcBunrei.Id = upId
        downTCbunrei.Id = Id

        DBGlobal.G_DB.Connect()
        Try
            DBGlobal.G_DB.BeginTransaction()
            tcBunrei.UpdateData(DBGlobal.G_DB)
            downTCbunrei.UpdateData(DBGlobal.G_DB)

            DBGlobal.G_DB.Commit()

            'ステージ上書き
            Me.SetBunrei(nowRow, downTCbunrei)
            Me.SetBunrei(downRow, tcBunrei)

        Catch ex As Exception
            DBGlobal.G_DB.RollBack()
            Throw
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try

        ' Keeps the offset inside the block. For example, active row 7 in the block at 5, with the
        ' block at 10 hidden by a delete and the next visible block at 15, becomes 7 + (15 - 5) =
        ' 17.
        Me.FpSpread1_Sheet1.SetActiveCell(Me.FpSpread1_Sheet1.ActiveRowIndex + (downRow - nowRow), 0)
        Me.FpSpread1.Focus()

        '上下ボタンの置き換え
        '文字の入れ替え&ボタン使用不可設定
        CheckUpDown(FpSpread1_Sheet1.ActiveRowIndex)
    End Sub

    '/// <summary>
    '/// 新規登録ボタンクリック時処理
    '/// </summary>
    '/// <param name="sender"></param>
    '/// <param name="e"></param>
    '/// <remarks></remarks>
    Private Sub btnInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInsert.Click
        ' In combo mode the add dialog gets the master lists and the current combo selections as
        ' defaults; in P_TANGEN mode only the flag is passed. The grid is searched again only when
        ' the dialog returns OK.
        Using frm As New ComBunreiAdd

            If Not Me.P_TANGEN Then
                frm.L_FX_DBUNREI_KOMOKU = Me.L_FX_DBUNREI_KOMOKU
                frm.L_FX_DBUNREI_NEN = Me.L_FX_DBUNREI_NEN
                frm.L_FX_DBUNREI_POINT = Me.L_FX_DBUNREI_POINT

                frm.P_KOMOKU = Me.cmbKomoku.SelectedKomoku.KomokuId
                frm.P_NEN = Me.cmbNen.SelectedNen.NEN
                frm.P_POINT = Me.cmbPoint.SelectedPoint.Point
            End If

            frm.P_TANGEN = Me.P_TANGEN

            If frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                btnSearch_Click(btnSearch, System.EventArgs.Empty)
            End If

        End Using
    End Sub


    ''' <summary>
    ''' The base form's delete button is turned into a way to end the dialog with a Cancel result.
    ''' </summary>
    Protected Overrides Function OnDeleteButton() As Boolean
        MyBase.DialogResult = Windows.Forms.DialogResult.Cancel
        Return True
    End Function
    Private Sub ConditionCombo_SelectedIndexChanged() Handles cmbKomoku.SelectedIndexChanged, cmbNen.SelectedIndexChanged, cmbPoint.SelectedIndexChanged
        ' Without this check, ProcInit's ItemSelect calls during Form_Load would each start a
        ' search before the load finishes.
        If _LoadFlg Then
            Exit Sub
        End If
        btnSearch_Click(btnSearch, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Walks from prmRow in steps of prmStep until it reaches a visible row or leaves the sheet.
    ''' Deletes hide whole five-row blocks, so testing each block's top row is enough. For example,
    ''' from 10 with step -5 and block 5 hidden, it checks 5 and then 0. The result is below 0 or at
    ''' least RowCount when nothing is found.
    ''' </summary>
    Private Function FindVisibleBlock(ByVal prmRow As Integer, ByVal prmStep As Integer) As Integer
        Dim row As Integer = prmRow + prmStep
        While row >= 0 AndAlso row < Me.FpSpread1_Sheet1.RowCount AndAlso Not Me.FpSpread1_Sheet1.Rows(row).Visible
            row += prmStep
        End While
        Return row
    End Function

    '新規20160510
    Private Sub CheckUpDown(prmRow As Integer)
        ' Enables each move button only when the clicked row belongs to an unfixed record and a
        ' visible, unfixed neighbour block exists in that direction. Empty cells and top rows
        ' leave the buttons as they were.
        If FpSpread1_Sheet1.Cells(prmRow, 0).Tag Is Nothing Then
            Exit Sub
        End If
        ' Top rows carry the record itself, so clicking one keeps the previous button state.
        If TypeOf (FpSpread1_Sheet1.Cells(prmRow, 0).Tag) Is ComTeacher.TC_BUNREI Then
            Exit Sub
        End If

        Dim Jyoudan As Integer = DirectCast(FpSpread1_Sheet1.Cells(prmRow, 0).Tag, Integer)
        Dim tcBunrei As ComTeacher.TC_BUNREI = DirectCast(FpSpread1_Sheet1.Cells(Jyoudan, 0).Tag, ComTeacher.TC_BUNREI)
        If tcBunrei.Fix = 0 Then

            Me.btnUp.Enabled = False
            Me.btnDown.Enabled = False

            Dim upRow As Integer = FindVisibleBlock(Jyoudan, -5)
            If upRow >= 0 Then
                Dim upTCbunrei As ComTeacher.TC_BUNREI = DirectCast(FpSpread1_Sheet1.Cells(upRow, 0).Tag, ComTeacher.TC_BUNREI)
                If upTCbunrei.Fix = 0 Then
                    Me.btnUp.Enabled = True
                End If
            End If

            Dim downRow As Integer = FindVisibleBlock(Jyoudan, 5)
            ' Any visible block's top row is at most RowCount - 5, so this test rules out only the
            ' not-found result.
            If downRow < Me.FpSpread1_Sheet1.RowCount - 1 Then
                Dim downTCbunrei As ComTeacher.TC_BUNREI = DirectCast(FpSpread1_Sheet1.Cells(downRow, 0).Tag, ComTeacher.TC_BUNREI)

                If downTCbunrei.Fix = 0 Then
                    Me.btnDown.Enabled = True
                End If

            End If

        Else

            Me.btnUp.Enabled = False
            Me.btnDown.Enabled = False

        End If


    End Sub
    Private Sub FpSpread1_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles FpSpread1.CellClick
        ' Only column 0 clicks update the move buttons; button cells in column 1 are handled by
        ' FpSpread1_ButtonClick.
        If e.Column <> 0 Then
            Exit Sub
        End If

        Call CheckUpDown(e.Row)
    End Sub

    Private Sub FpSpread1_ButtonClick(ByVal sender As Object, ByVal e As EditorNotifyEventArgs) Handles FpSpread1.ButtonClicked

        ' Buttons exist only on body rows, whose column 0 Tag is the top row index, so this cast
        ' and the record lookup hold for every button cell.
        Dim topRow As Integer = DirectCast(FpSpread1_Sheet1.Cells(e.Row, 0).Tag, Integer)
        Dim buttonKind As Integer = DirectCast(FpSpread1_Sheet1.Cells(e.Row, 1).Tag, Integer)
        Dim TCbunrei As ComTeacher.TC_BUNREI = DirectCast(FpSpread1_Sheet1.Cells(topRow, 0).Tag, ComTeacher.TC_BUNREI)
        Select Case buttonKind
            Case 1
                If Me.PasteEvent Then
                    RaiseEvent PasteBunreiText(TCbunrei.Bunrei)
                Else
                    mstrPasteBunrei = TCbunrei.Bunrei
                End If
            ' Edit opens the add dialog with P_ADDNEW False and the record itself. In combo mode
            ' it is seeded from the record's own subject, year and point, not from the combos.
            Case 2

                Using frm As New ComBunreiAdd
                    If Not Me.P_TANGEN Then
                        frm.L_FX_DBUNREI_KOMOKU = Me.L_FX_DBUNREI_KOMOKU
                        frm.L_FX_DBUNREI_NEN = Me.L_FX_DBUNREI_NEN
                        frm.L_FX_DBUNREI_POINT = Me.L_FX_DBUNREI_POINT

                        frm.P_KOMOKU = TCbunrei.KomokuId
                        frm.P_NEN = TCbunrei.NEN
                        frm.P_POINT = TCbunrei.Point
                    End If
                    frm.P_ADDNEW = False
                    frm.P_TEXT = TCbunrei.Bunrei
                    frm.P_BUNREI = TCbunrei
                    frm.P_TANGEN = Me.P_TANGEN
                    If frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                        btnSearch_Click(btnSearch, System.EventArgs.Empty)
                    End If

                End Using

            ' Copy-register seeds the same dialog with the record's text and classification but
            ' sets neither P_ADDNEW nor P_BUNREI, unlike edit.
            Case 3

                Using frm As New ComBunreiAdd
                    If Not Me.P_TANGEN Then
                        frm.L_FX_DBUNREI_KOMOKU = Me.L_FX_DBUNREI_KOMOKU
                        frm.L_FX_DBUNREI_NEN = Me.L_FX_DBUNREI_NEN
                        frm.L_FX_DBUNREI_POINT = Me.L_FX_DBUNREI_POINT

                        frm.P_KOMOKU = TCbunrei.KomokuId
                        frm.P_NEN = TCbunrei.NEN
                        frm.P_POINT = TCbunrei.Point
                    End If
                    frm.P_TEXT = TCbunrei.Bunrei
                    frm.P_TANGEN = Me.P_TANGEN

                    If frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                        btnSearch_Click(btnSearch, System.EventArgs.Empty)
                    End If

                End Using

            Case 4
                ' Only a No answer to the confirmation stops the delete.
                If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.ID024, "この文例") = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                DBGlobal.G_DB.Connect()
                Try
                    DBGlobal.G_DB.BeginTransaction()
                    TCbunrei.DeleteData(DBGlobal.G_DB)

                    DBGlobal.G_DB.Commit()
                    ' After the commit the block is hidden instead of the grid being rebuilt, so
                    ' other blocks keep their row indexes and Integer Tags, and FindVisibleBlock
                    ' steps over the hidden rows. Removing the record from L_TC_BUNREI keeps it
                    ' out of the export.
                    FpSpread1_Sheet1.Rows(topRow, topRow + 4).Visible = False
                    L_TC_BUNREI.LIST.Remove(TCbunrei)
                Catch ex As Exception
                    DBGlobal.G_DB.RollBack()
                    Throw
                Finally
                    DBGlobal.G_DB.DisConnect(True)
                End Try

        End Select
    End Sub

    'メトロブルー2　ステージ設定初期処理
    Private Sub ProcInit()

        ' In combo mode the master lists come from a separate database opened at
        ' GL.Path.P_FixPass, and the three combos are filled in cascade. In P_TANGEN mode the
        ' conditions are hidden and the search controls and grid move up into the freed space.
        If Not Me.P_TANGEN Then

            '文例コントロール初期化
            Dim DB As ComLib.DB.clsDB = New ComLib.DB.clsDB

            DB.Connect(GL.Path.P_FixPass, False)

            Try
                Me.L_FX_DBUNREI_KOMOKU = New ComTangen.LIST_FX_DBUNREI_KOMOKU(DB)
                Me.L_FX_DBUNREI_NEN = New ComTangen.LIST_FX_DBUNREI_NEN(DB)
                Me.L_FX_DBUNREI_POINT = New ComTangen.LIST_FX_DBUNREI_POINT(DB)

            Catch ex As Exception

                Throw
            Finally
                DB.DisConnect(True)
            End Try

            ' Each combo depends on the previous one: the year list is filtered by P_KOMOKU, and
            ' the point list by P_KOMOKU and the global year, so the selections must be made in
            ' this order.
            Me.cmbKomoku.Initialize(Me.L_FX_DBUNREI_KOMOKU, False)
            Me.cmbKomoku.ItemSelect(P_KOMOKU)

            Me.cmbNen.Initialize(Me.L_FX_DBUNREI_NEN, P_KOMOKU)
            Me.cmbNen.ItemSelect(ComShare.GL.clsGlobal.G_Nen)
            Me.cmbPoint.Initialize(Me.L_FX_DBUNREI_POINT, P_KOMOKU, ComShare.GL.clsGlobal.G_Nen)
            Me.cmbPoint.ItemSelect(P_POINT)

        Else

            'フォームタイトル表示科目名
            Dim SY As TaldeLix.SY_SUBJECT
            SY = DBGlobal.G_SY.L_SY_SUBJECT.FindData(GL.clsGlobal.G_SubjectCd)
            Me.TitleString = "文例集　" & SY.SubjectNm

            Me.Label1.Visible = False
            Me.Label2.Visible = False

            '通知表項目
            Me.Label3.Visible = False
            Me.cmbKomoku.Visible = False
            Me.cmbNen.Visible = False
            Me.cmbPoint.Visible = False


            '文字の検索
            '移動量
            Dim moveY As Integer

            ' Moves the search label to where Label3 was and shifts the text box by the same
            ' amount. For example, with Label3 at 40 and lblSearch at 70, moveY is -30 and both
            ' move up 30.
            moveY = Me.Label3.Top - Me.lblSearch.Top
            Me.lblSearch.Top = Me.Label3.Top
            Me.txtSearch.Top += moveY

            Me.btnSearch.Top = (btnInsert.Top + btnInsert.Height) + 10

            ' The grid is pulled to 10 below btnSearch and grown by the same amount, so its bottom
            ' edge stays put. For example, a grid top of 200 and a target of 150 give moveY -50:
            ' the top becomes 150 and the height grows by 50.
            moveY = Me.btnSearch.Top + Me.btnSearch.Height + 10 - Me.FpSpread1.Top

            Me.FpSpread1.Top += moveY
            Me.FpSpread1.Height -= moveY

            ' Only the close button is offered in this mode.
            Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.閉じる

        End If

        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        Me.FpSpread1.InterfaceRenderer = Nothing


    End Sub

    ''' <summary>
    ''' Rebuilds the grid at five rows per record, with block tops at multiples of five. For
    ''' example, three records give 15 rows with top rows 0, 5 and 10.
    ''' </summary>
    Private Sub SetBunrei(ByVal L_TC_BUNREI As ComTeacher.LIST_TC_BUNREI)

        ' An empty result only clears the rows; the column and height settings below are skipped.
        If L_TC_BUNREI.LIST.Count = 0 Then
            Me.FpSpread1_Sheet1.RowCount = 0
            Exit Sub
        End If

        Me.FpSpread1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.RowCount = L_TC_BUNREI.LIST.Count * 5
        FpSpread1_Sheet1.ColumnCount = 2
        Me.FpSpread1_Sheet1.Rows(0, Me.FpSpread1_Sheet1.RowCount - 1).Height = 26
        Me.FpSpread1_Sheet1.FrozenRowCount = 0

        Me.FpSpread1_Sheet1.Columns(0).Width = 430
        Me.FpSpread1_Sheet1.Columns(1).Width = 80

        '移入ボタン用（貼り付け）
        Dim cellbtn1 As ButtonCellType = New ButtonCellType
        ' The four button types are built once and shared by every block; only the Tag values in
        ' column 1 tell their actions apart.
        cellbtn1.BackgroundStyle = CType(0, FarPoint.Win.BackStyle)
        cellbtn1.ButtonColor = System.Drawing.Color.FromArgb(90, 70, 50)
        cellbtn1.LightColor = Color.White
        cellbtn1.DarkColor = Color.DarkGray
        cellbtn1.TextColor = Color.White
        cellbtn1.ShadowSize = 1
        cellbtn1.UseVisualStyleBackColor = False
        cellbtn1.Text = "貼り付け"


        '複写登録
        Dim cellbtn2 As ButtonCellType = New ButtonCellType
        cellbtn2.BackgroundStyle = CType(0, FarPoint.Win.BackStyle)
        cellbtn2.ButtonColor = System.Drawing.Color.FromArgb(90, 70, 50)
        cellbtn2.LightColor = Color.White
        cellbtn2.DarkColor = Color.DarkGray
        cellbtn2.TextColor = Color.White
        cellbtn2.ShadowSize = 1
        cellbtn2.UseVisualStyleBackColor = False
        cellbtn2.Text = "複写登録"

        '編集用
        Dim cellbtn3 As ButtonCellType = New ButtonCellType
        cellbtn3.BackgroundStyle = CType(0, FarPoint.Win.BackStyle)
        cellbtn3.ButtonColor = System.Drawing.Color.FromArgb(90, 70, 50)
        cellbtn3.LightColor = Color.White
        cellbtn3.DarkColor = Color.DarkGray
        cellbtn3.TextColor = Color.White
        cellbtn3.ShadowSize = 1
        cellbtn3.UseVisualStyleBackColor = False
        cellbtn3.Text = "編　集"

        '削除ボタン
        Dim cellbtn4 As ButtonCellType = New ButtonCellType
        cellbtn4.BackgroundStyle = CType(0, FarPoint.Win.BackStyle)
        cellbtn4.ButtonColor = System.Drawing.Color.FromArgb(90, 70, 50)
        cellbtn4.LightColor = Color.White
        cellbtn4.DarkColor = Color.DarkGray
        cellbtn4.TextColor = Color.White
        cellbtn4.ShadowSize = 1
        cellbtn4.UseVisualStyleBackColor = False
        cellbtn4.Text = "削　除"

        Dim index As Integer = 0

        For Each LIST As ComTeacher.TC_BUNREI In L_TC_BUNREI.LIST

            ' The top row is a bold header spanning both columns, and the text cell below it spans
            ' the four body rows and is made read-only.
            FpSpread1.CustomCellSetText(index, 0, CellHorizontalAlignment.Left, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 11, FontStyle.Bold, ImeMode.Disable, True, False)
            FpSpread1.CustomCellSetText(index + 1, 0, CellHorizontalAlignment.Left, CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11, FontStyle.Regular, ImeMode.Disable, False, False)

            Me.FpSpread1_Sheet1.Cells(index, 0).Tag = LIST
            Me.FpSpread1_Sheet1.Cells(index, 0).ForeColor = Color.FromArgb(110, 90, 75)
            Me.FpSpread1_Sheet1.Cells(index, 0).BackColor = Color.FromArgb(230, 225, 205)
            Me.FpSpread1_Sheet1.Cells(index, 0).ColumnSpan = 2
            Me.FpSpread1_Sheet1.Cells(index + 1, 0).RowSpan = 4
            ' Rows are made visible here because deletes hide blocks by row index.
            Me.FpSpread1_Sheet1.Rows(index, index + 4).Visible = True

            Dim prmTextCellType As ComSpread.CustomTextCellType
            prmTextCellType = CType(Me.FpSpread1_Sheet1.Cells(index + 1, 0).CellType, ComSpread.CustomTextCellType)
            prmTextCellType.ReadOnly = True                  '入力不可
            prmTextCellType.FocusPosition = CType(1, EditorFocusCursorPosition)

            'N行目設定
            Me.SetBunrei(index, LIST)
            ' Body rows point back to their top row; moves, CheckUpDown and button clicks use this
            ' Integer Tag to find the record.
            Me.FpSpread1_Sheet1.Cells(index + 1, 0).Tag = index
            Me.FpSpread1_Sheet1.Cells(index + 2, 0).Tag = index
            Me.FpSpread1_Sheet1.Cells(index + 3, 0).Tag = index
            Me.FpSpread1_Sheet1.Cells(index + 4, 0).Tag = index
            '新規20160510
            If LIST.Fix = 1 Then
                Me.FpSpread1_Sheet1.Cells(index + 1, 1).CellType = cellbtn1
                Me.FpSpread1_Sheet1.Cells(index + 1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
                Me.FpSpread1_Sheet1.Cells(index + 1, 1).Tag = 1

                Me.FpSpread1_Sheet1.Cells(index + 2, 1).CellType = cellbtn2
                Me.FpSpread1_Sheet1.Cells(index + 2, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
                Me.FpSpread1_Sheet1.Cells(index + 2, 1).Tag = 3

                Me.FpSpread1_Sheet1.Cells(index + 3, 1).CellType = New TextCellType
                Me.FpSpread1_Sheet1.Cells(index + 3, 1).Locked = True
                Me.FpSpread1_Sheet1.Cells(index + 3, 1).RowSpan = 2

            Else

                '固定されていない場合
                Me.FpSpread1_Sheet1.Cells(index + 1, 1).CellType = cellbtn1
                Me.FpSpread1_Sheet1.Cells(index + 1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
                Me.FpSpread1_Sheet1.Cells(index + 1, 1).Tag = 1

                Me.FpSpread1_Sheet1.Cells(index + 2, 1).CellType = cellbtn3
                Me.FpSpread1_Sheet1.Cells(index + 2, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
                Me.FpSpread1_Sheet1.Cells(index + 2, 1).Tag = 2

                Me.FpSpread1_Sheet1.Cells(index + 3, 1).Locked = False
                Me.FpSpread1_Sheet1.Cells(index + 3, 1).CellType = cellbtn2
                Me.FpSpread1_Sheet1.Cells(index + 3, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
                Me.FpSpread1_Sheet1.Cells(index + 3, 1).Tag = 3
                Me.FpSpread1_Sheet1.Cells(index + 3, 1).RowSpan = 1

                Me.FpSpread1_Sheet1.Cells(index + 4, 1).CellType = cellbtn4
                Me.FpSpread1_Sheet1.Cells(index + 4, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
                Me.FpSpread1_Sheet1.Cells(index + 4, 1).Tag = 4

            End If

            ' Draws the block's outline in four passes (left, top, right, bottom) so each five-row
            ' record reads as one box.
            Me.FpSpread1.CustomCellSetLineOnly(index, 0, index + 4, 0, Color.FromArgb(210, 200, 180), 1, True, False, False, False)
            Me.FpSpread1.CustomCellSetLineOnly(index, 0, index, 1, Color.FromArgb(210, 200, 180), 1, False, True, False, False)
            Me.FpSpread1.CustomCellSetLineOnly(index, 1, index + 4, 1, Color.FromArgb(210, 200, 180), 1, False, False, True, False)
            Me.FpSpread1.CustomCellSetLineOnly(index + 4, 0, index + 4, 1, Color.FromArgb(210, 200, 180), 1, False, False, False, True)


            index += 5

        Next

    End Sub

    ''' <summary>
    ''' Writes a record into the block whose top row is intRow: the header and record Tag on that
    ''' row, and the text on the row below. It leaves the button column alone, so the up and down
    ''' moves swap only records with the same Fix layout.
    ''' </summary>
    Public Sub SetBunrei(ByVal intRow As Integer, ByVal BUNREI As ComTeacher.TC_BUNREI)

        If Not Me.P_TANGEN Then
            Dim fxKomoku As ComTangen.FX_DBUNREI_KOMOKU
            Dim fxNen As ComTangen.FX_DBUNREI_NEN
            Dim fxPoint As ComTangen.FX_DBUNREI_POINT

            ' The header joins the subject, year and point display names with a middle dot; in
            ' P_TANGEN mode the header cell is not written.
            fxKomoku = Me.L_FX_DBUNREI_KOMOKU.FindData(BUNREI.KomokuId)
            fxNen = Me.L_FX_DBUNREI_NEN.FindData(BUNREI.KomokuId, BUNREI.NEN)
            fxPoint = Me.L_FX_DBUNREI_POINT.FindData(BUNREI.KomokuId, BUNREI.NEN, BUNREI.Point)

            Me.FpSpread1_Sheet1.Cells(intRow, 0).Value = fxKomoku.KomokuNm & "・" & fxNen.HyoujiNm & "・" & fxPoint.HyoujiNm
        End If

        Me.FpSpread1_Sheet1.Cells(intRow, 0).Tag = BUNREI
        Me.FpSpread1_Sheet1.Cells(intRow + 1, 0).Value = BUNREI.Bunrei

    End Sub

    ''' <summary>
    ''' Lets a caller point the conditions at a subject and point (the year comes from the global
    ''' setting) and then runs the search again.
    ''' </summary>
    Public Sub RefreshList(ByVal prmKomokuId As Integer, ByVal prmPoint As Integer)

        Me.cmbKomoku.ItemSelect(prmKomokuId)
        Me.cmbNen.ItemSelect(ComShare.GL.clsGlobal.G_Nen)
        Me.cmbPoint.ItemSelect(prmPoint)

        Call btnSearch_Click(btnSearch, System.EventArgs.Empty)

    End Sub

#Region "閉じるボタンクリック時処理"

    '/// <summary>
    '/// 閉じるボタンクリック時処理
    '/// </summary>
    '/// <returns></returns>
    '/// <remarks></remarks>
    Protected Overrides Function OnCloseButton() As Boolean

        ' In combo mode the close button exports and keeps the form open; in P_TANGEN mode it lets
        ' the form close.
        If Not Me.P_TANGEN Then
            Me.ProcExcel()
            '閉じないフラグを立てる
            Return False
        End If


        Return True

    End Function

#End Region

    Private Sub ProcExcel()

        Dim fnm As String = String.Empty
        Dim dlgFnm As String = String.Empty

        ' The default file name is the selected subject's name plus a fixed suffix, or a fixed
        ' name in P_TANGEN mode; the dialog also receives a fixed template file name.
        If Not Me.P_TANGEN Then
            fnm = Me.cmbKomoku.SelectedKomoku.KomokuNm & "文例集.xlsx"
        Else
            fnm = "単元診断文文例集.xlsx"
        End If
        dlgFnm = ComShare.clsUtil.ExcelSaveFileDialog(Me, "文例集2020.xlsx", fnm)
        ' An empty path means the save dialog was cancelled, so nothing is written.
        If String.IsNullOrEmpty(dlgFnm) Then
            Return
        End If

        With Me.XlsCreator1

            '開く
            Call .OpenBook(dlgFnm, String.Empty)

            If Not Me.P_TANGEN Then

                ' Combo mode fills sheet 0, renamed after the subject, and then drops sheet 1.
                ' P_TANGEN mode fills sheet 1 and drops sheet 0. Either way the saved book keeps
                ' only the filled sheet.
                .SheetNo = 0
                .SheetName = Me.cmbKomoku.SelectedKomoku.KomokuNm

                ' Row 2 is the first data row, below the title row at ExcelRow.TITLE.
                Dim i As Integer = 2

                For Each tcBunrei As ComTeacher.TC_BUNREI In Me.L_TC_BUNREI.LIST

                    Dim fxKomoku As ComTangen.FX_DBUNREI_KOMOKU
                    Dim fxNen As ComTangen.FX_DBUNREI_NEN
                    Dim fxPoint As ComTangen.FX_DBUNREI_POINT

                    fxKomoku = Me.L_FX_DBUNREI_KOMOKU.FindData(tcBunrei.KomokuId)
                    fxNen = Me.L_FX_DBUNREI_NEN.FindData(tcBunrei.KomokuId, tcBunrei.NEN)
                    fxPoint = Me.L_FX_DBUNREI_POINT.FindData(tcBunrei.KomokuId, tcBunrei.NEN, tcBunrei.Point)

                    .Cell(clsUtil.ExlR1C1ToA1(i, ExcelCol.KATSUDO)).Value = fxNen.HyoujiNm
                    .Cell(clsUtil.ExlR1C1ToA1(i, ExcelCol.KANTEN)).Value = fxPoint.HyoujiNm
                    .Cell(clsUtil.ExlR1C1ToA1(i, ExcelCol.HYOKA)).Value = tcBunrei.Bunrei

                    i += 1

                Next

                Call .DeleteSheet(1, 1)

                Call .CloseBook(True)

            Else
                '単元診断文文例集
                .SheetNo = 1

                Dim i As Integer = 2

                For Each tcBunrei As ComTeacher.TC_BUNREI In Me.L_TC_BUNREI.LIST


                    ' Each row gets the global subject's name in column 1 and the sentence in
                    ' column 2.
                    .Cell(clsUtil.ExlR1C1ToA1(i, 1)).Value = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(ComShare.GL.clsGlobal.G_SubjectCd).SubjectNm
                    .Cell(clsUtil.ExlR1C1ToA1(i, 2)).Value = tcBunrei.Bunrei

                    i += 1

                Next

                Call .DeleteSheet(0, 1)

                Call .CloseBook(True)

            End If

        End With

        ' The completion message is shown only after the book has been closed.
        Call ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.ID016)

    End Sub

#Region "登録ボタンクリック時処理"

    '/// <summary>
    '/// 登録ボタンクリック時処理
    '/// </summary>
    '/// <returns></returns>
    '/// <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean
        '終わりません
        If Not Me.P_TANGEN Then
            ' In combo mode OK opens the read/write dialog with the subject master list, and the
            ' grid is reloaded only when that dialog returns OK with P_READ set.
            Using frm As New ComBunreiReadWrite

                frm.P_FX_DBUNREI_KOMOKU = Me.L_FX_DBUNREI_KOMOKU
                '作成
                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    If frm.P_READ Then
                        '再描画
                        btnSearch_Click(btnSearch, System.EventArgs.Empty)
                    End If
                End If

            End Using

            ' Returning False keeps this form open after the dialog closes.
            Return False

        Else

            ' In P_TANGEN mode the OK button exports instead.
            Call ProcExcel()

            Return False

        End If



    End Function

#End Region

    ''' <summary>
    ''' Handles the same three combo events as the parameterless handler above; its body is empty,
    ''' so the search is started only there.
    ''' </summary>
    Private Sub ConditionCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKomoku.SelectedIndexChanged, cmbNen.SelectedIndexChanged, cmbPoint.SelectedIndexChanged
    End Sub

End Class
