' Handles the buttons and the screen refresh of a form that edits three score values
' (KanA/KanB/KanC), test and auxiliary weight pairs per viewpoint, and the auxiliary items of one
' selected unit shown in a spread sheet, all for the current term (G_Gaki) and subject
' (G_SubjectCd). Most handlers first call UpdateHojobo to save pending edits and stop if it
' returns False. They then open a dialog that shares C_TCN (and sometimes C_CL) and call
' ProcSearch on OK to rebuild the screen from those in-memory lists. ProcSearch fills in missing
' TC_SAIYO records, runs InitializeSpread before SpreadClear, and sets controls while _LoadFlag is
' raised so chkUseTest_CheckedChanged ignores its own updates. Database writes follow Connect,
' BeginTransaction, Commit or RollBack, then DisConnect.
Option Explicit On

Imports ComShare.MS.clsMsg
Imports ComShare.MS.clsMsg.メッセージID
Imports ComShare.CS.clsCst
Imports ComShare.CS.InputCharTypeExtend
Imports ComDB.DBGlobal
Imports ComControl.ComHimaFormB
Imports ComShare.GL.clsGlobal
Imports ComTeacher.TC_SAIYOKANTEN.Columns
Imports ComTangen.LIST_FX_KANTEN_HOJO
Imports ComTeacher.TC_TANGEN_HOJO.Columns
Imports ComSpread
Imports ComControl
Imports ComDialog
Imports ComTeacher.TC_SAIYO.Columns
Partial Public Class F_SetteiHojobo
    Inherits ComControl.ComHimaFormC

#Region "プロパティ"


#End Region

#Region "単元不可設定"

    ''' <summary>
    ''' SetSaiyo runs before F_EasySettei opens. Only an OK result leads to the database reset
    ''' through DefaultSet and the screen rebuild.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click

        Me.SetSaiyo()

        Using frm = New F_EasySettei

            ' TangenSelected tells the dialog whether P_TANGEN holds a unit. Unit mode below reads
            ' P_TANGEN.TangenCd.
            If P_TANGEN Is Nothing Then
                frm.TangenSelected = False
            Else
                frm.TangenSelected = True
            End If

            If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' The outer Finally disconnects on every path. The inner Catch rolls back and
            ' rethrows, so a failed DefaultSet or Commit still reaches the caller, with nothing
            ' committed.
            Try
                G_DB.Connect()
                Try
                    G_DB.BeginTransaction()

                    ' Unit mode resets defaults for the subject and the selected unit's TangenCd.
                    ' The other mode resets them for the whole term and subject through G_Gaki.
                    If frm.SetteiMode = F_EasySettei.設定モード.単元 Then
                        C_TCN.L_TC_TANGEN_HOJO.DefaultSet(P_FX_KANTEN_HOJO, G_SubjectCd, P_TANGEN.TangenCd)
                    Else
                        C_TCN.L_TC_TANGEN_HOJO.DefaultSet(P_FX_KANTEN_HOJO, G_Gaki, G_SubjectCd)
                    End If

                    G_DB.Commit()
                Catch
                    G_DB.RollBack()
                    Throw
                End Try
            Finally
                G_DB.DisConnect(True)
            End Try

            ' Rebuilds from the initial-display state, so the reset values replace everything on
            ' screen.
            Me.ProcSearch(画面表示理由.初期画面表示)
        End Using

    End Sub

#End Region

#Region "共通処理"

    Private Sub btnKyotsu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKyotsu.Click


        ' If saving pending edits fails, the dialog is not opened and nothing is reloaded.
        If Not Me.UpdateHojobo() Then Exit Sub

        Using frm = New F_KyotsuSettei
            ' The dialog gets this form's C_TCN, so the two forms work on the same teacher data
            ' objects. The screen is rebuilt only when the dialog returns OK.
            frm.C_TCN = Me.C_TCN
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.ProcSearch(画面表示理由.初期画面表示)
            End If
        End Using

    End Sub

#End Region

#Region "評価項目設定"

    Private Sub btnHyoka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHyoka.Click

        Using frm = New ComSetteiritsu

            ' The save check sits inside the Using block, so a failed save disposes the new dialog
            ' without showing it.
            If Not Me.UpdateHojobo() Then Exit Sub

            ' This form stays hidden while the dialog is open. The Cancel branch and the end of
            ' the handler each show it again.
            Me.Hide()
            frm.IsSubDialog = True
            frm.C_TCN = Me.C_TCN

            frm.KidoMode = ComSetteiritsu.起動モード.評価項目設定

            ' Only Cancel counts as "no change". Any other result reloads all teacher data from
            ' the database.
            If frm.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Me.Show()
                Exit Sub
            End If

            Try
                G_DB.Connect()
                ' Reloads C_TCN inside a Connect/DisConnect pair with no transaction. The two
                ' lines after it point C_CL.L_JD_TOKUTEN_HOJO at the lists C_TCN holds after the
                ' reload, so both objects read the same data.
                Me.C_TCN.ProcNew(メニューNO.成績入力補助簿, G_DB, G_SY, G_TC, G_TeacherId, G_Nen, False, True)
                C_CL.L_JD_TOKUTEN_HOJO.P_TC_SAIYO = C_TCN.L_TC_SAIYO
                C_CL.L_JD_TOKUTEN_HOJO.P_TC_SAIYOKANTEN = C_TCN.L_TC_SAIYOKANTEN

            Finally
                G_DB.DisConnect(True)
            End Try

            ' Order matters here. After the reload the unit combo is refilled and P_TANGEN is
            ' cleared, so InitializeSpread builds only the fixed rows and ProcSearch exits before
            ' its item loop.
            Me.ChangeSubject()

            Me.TangenComboSet()

            Me.P_TANGEN = Nothing

            Me.ProcSearch(画面表示理由.初期画面表示)
            Me.Show()

        End Using

    End Sub

#End Region

#Region "取込保存"

    Private Sub btnReadWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadWrite.Click

        If Not Me.UpdateHojobo() Then Exit Sub

        ' Same save-then-dialog pattern as btnKyotsu_Click, except that C_CL is also passed in.
        Using frm = New F_SetteiHozon
            frm.C_TCN = Me.C_TCN
            frm.C_CL = Me.C_CL
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.ProcSearch(画面表示理由.初期画面表示)
            End If
        End Using

    End Sub

#End Region

#Region "素点設定"

    Private Sub btnItirituSettei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItirituSettei.Click

        Using frm = New F_ItirituSettei

            ' SetSaiyo runs before the dialog opens, and this handler does not call UpdateHojobo
            ' first.
            Me.SetSaiyo()

            frm.C_TCN = Me.C_TCN
            frm.C_CL = Me.C_CL

            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only the three score boxes are reloaded after OK, not the whole screen. The
                ' values come from the current term's TC_SAIYO, and _LoadFlag is raised while they
                ' are written.
                _LoadFlag = True

                Dim objTcSaiyo As ComTeacher.TC_SAIYO = C_TCN.L_TC_SAIYO.FindData(G_Gaki, G_SubjectCd)
                numA.Enabled = True
                numB.Enabled = True
                numC.Enabled = True
                numA.Value = objTcSaiyo.KanA
                numB.Value = objTcSaiyo.KanB
                numC.Value = objTcSaiyo.KanC

                Me.ClearControlUndoRedo(numA)
                Me.ClearControlUndoRedo(numB)
                Me.ClearControlUndoRedo(numC)

                _LoadFlag = False
            End If

        End Using

    End Sub

#End Region

#Region "前期"

    Private Sub btnZengaki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZengaki.Click

        ' Only a No answer cancels. Any other result copies the previous term's settings.
        If ComShare.MS.clsMsg.ShowMessage(Me, 前期の素点データと重み情報を引き継ぎます) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        _LoadFlag = True
        ' ProcSearch disables this button when G_Gaki is 1, so the previous term here is G_Gaki -
        ' 1. The copy changes the in-memory TC_SAIYO and TC_SAIYOKANTEN objects of the current
        ' term.
        Dim objTcSaiyoZengaki As ComTeacher.TC_SAIYO = Me.C_TCN.L_TC_SAIYO.FindData(G_Gaki - 1, G_SubjectCd)
        Dim objTcSaiyo As ComTeacher.TC_SAIYO = Me.C_TCN.L_TC_SAIYO.FindData(G_Gaki, G_SubjectCd)
        objTcSaiyo.Omomi = objTcSaiyoZengaki.Omomi
        ' As in ProcSearch, only an Omomi of 1 selects rdbOmomi2, and any other value selects rdbOmomi1.
        If objTcSaiyo.Omomi <> 1 Then
            Me.rdbOmomi1.Checked = True
        Else
            Me.rdbOmomi2.Checked = True
        End If

        ' Uses the same third argument, 2, that ProcSearch passes when it reads the weight
        ' records.
        Dim zengakiList As List(Of ComTeacher.TC_SAIYOKANTEN) = Me.C_TCN.L_TC_SAIYOKANTEN.FindList(G_Gaki - 1, G_SubjectCd, 2)
        ' i numbers the txtTest/txtHojo box pairs and advances only for items whose KantenCd is
        ' not 13. For example, a list of KantenCd 11, 13, 12 fills pair 1 from 11, copies 13 into
        ' data only, and fills pair 2 from 12.
        Dim i As Integer = 1

        For Each objTcSaiyokantenZengaki As ComTeacher.TC_SAIYOKANTEN In zengakiList
            Dim objTcSaiyokanten As ComTeacher.TC_SAIYOKANTEN = Me.C_TCN.L_TC_SAIYOKANTEN.FindData(G_Gaki, G_SubjectCd, 2, objTcSaiyokantenZengaki.KantenCd)
            objTcSaiyokanten.TestOmomi = objTcSaiyokantenZengaki.TestOmomi
            objTcSaiyokanten.HojoOmomi = objTcSaiyokantenZengaki.HojoOmomi

            If objTcSaiyokanten.KantenCd <> 13 Then
                Dim txtTest As ComControl.ComNumber = CType(Me.Controls.Find("txtTest" & i.ToString(), True)(0), ComControl.ComNumber)
                Dim txtHojo As ComControl.ComNumber = CType(Me.Controls.Find("txtHojo" & i.ToString(), True)(0), ComControl.ComNumber)

                Me.ClearControlUndoRedo(txtTest)
                Me.ClearControlUndoRedo(txtHojo)

                ' The data objects above are updated in every case, but the boxes show the copied
                ' weights only when the auxiliary box is enabled.
                If txtHojo.Enabled Then
                    txtTest.Text = objTcSaiyokanten.TestOmomi
                    txtHojo.Text = objTcSaiyokanten.HojoOmomi
                End If

                i = i + 1

            End If

        Next

        _LoadFlag = False

    End Sub

#End Region

#Region "閉じる"

    Protected Overrides Function OnCloseButton() As Boolean
        ' Returns the result of saving pending edits to the base class's close handling.
        Return Me.UpdateHojobo
    End Function

#End Region

#Region "Excel"

    Protected Overrides Sub OnExcelButton()
        ' Export runs only when saving pending edits succeeds.
        If Not Me.UpdateHojobo() Then Exit Sub
        Me.ProcExcel()
    End Sub

#End Region

#Region "評価方法選択"

    Private Sub chkUseTest_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseTest.CheckedChanged

        ' Programmatic changes made by ProcSearch while _LoadFlag is raised are ignored here.
        If _LoadFlag Then Exit Sub

        If Not Me.UpdateHojobo() Then Exit Sub

        ' Row FIXED_ROWS holds the RenNo 1 item when ProcSearch placed it there. Its UseTest is changed only
        ' after pending edits were saved, and then the sheet is rebuilt.
        Dim t As ComTeacher.TC_TANGEN_HOJO = CType(FpSpread1_Sheet1.Cells(FIXED_ROWS, 0).Tag, ComTeacher.TC_TANGEN_HOJO)

        ' Without the RenNo 1 item in that row, no item is changed and the sheet is rebuilt.
        If t Is Nothing OrElse t.RenNo <> 1 Then
            Me.ProcSearch(画面表示理由.初期画面表示)
            Exit Sub
        End If

        ' ProcSearch rebuilds the sheet from scratch and hides this row again unless UseTest is 1.
        ' The UseTest value, not this Visible setting, decides what is finally shown.
        If chkUseTest.Checked Then
            FpSpread1_Sheet1.Rows(FIXED_ROWS).Visible = True
            t.UseTest = ComShare.CS.clsCst.使用区分._1_はい_
        Else
            FpSpread1_Sheet1.Rows(FIXED_ROWS).Visible = False
            t.UseTest = 0
        End If

        Me.ProcSearch(画面表示理由.初期画面表示)

    End Sub

#End Region

#Region "入力チェック"

    ''' <summary>
    ''' Shared by all three score boxes. An empty box or a value above 100 shows a message and sets
    ''' e.Cancel, so the edit is not accepted. A value of exactly 100 passes.
    ''' </summary>
    Private Sub numA_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles numA.Validating, numB.Validating, numC.Validating

        Dim num As ComControl.ComNumber = DirectCast(sender, ComControl.ComNumber)

        If String.IsNullOrEmpty(num.Text) Then
            ComShare.MS.clsMsg.ShowMessage(Me, 数字はなに入力エラー, "素点")
            e.Cancel = True
            Exit Sub
        End If

        If num.Value > 100 Then
            ComShare.MS.clsMsg.ShowMessage(Me, 数字をどれ以下に入力エラー, "素点", "100点")
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Acts only when rdbOmomi2 is selected, which ProcSearch chooses when Omomi is 1. A value of 1
    ''' or less sets the paired test box to its complement: 0.3 gives 0.7. Values above 1 leave the
    ''' test box as it is.
    ''' </summary>
    Private Sub txtHojo1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtHojo2.Validating, txtHojo1.Validating, txtHojo3.Validating, txtHojo4.Validating

        If rdbOmomi2.Checked Then
            Dim txtHojo As ComControl.ComNumber = DirectCast(sender, ComControl.ComNumber)
            If txtHojo.Value <= 1 Then
                If sender Is txtHojo1 Then
                    txtTest1.Value = 1 - txtHojo.Value
                ElseIf sender Is txtHojo2 Then
                    txtTest2.Value = 1 - txtHojo.Value
                ElseIf sender Is txtHojo3 Then
                    txtTest3.Value = 1 - txtHojo.Value
                Else
                    txtTest4.Value = 1 - txtHojo.Value
                End If
            End If
        End If

    End Sub

#End Region

#Region "ModuleInitialize"

    Protected Overrides Sub ModuleInitialize()

        ' The combo is filled before P_TANGEN is selected in it.
        Me.TangenComboSet()
        Me.cmbTangen.SelectedItem = Me.P_TANGEN

        'Ctrl+X の動作を変更
        With Me.FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
            .Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCutDataOnly)
            .Put(New FarPoint.Win.Spread.Keystroke(Keys.V, Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteValues)
        End With

    End Sub

#End Region

#Region "ProcSearch"

    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)

        ' FindData returns an object whose Gaki is -1 when no record exists for that term and
        ' subject.
        Dim objTcSaiyo As ComTeacher.TC_SAIYO = C_TCN.L_TC_SAIYO.FindData(G_Gaki, G_SubjectCd)

        If objTcSaiyo.Gaki = -1 Then
            ' Creates a record for each term of the teacher's term system that still has none.
            ' Each new record gets KanA 5, KanB 3, KanC 1, Manten 100 and NyuryokuKbn 0, and is
            ' stored through SetDataHojobo.
            For Each objSyGaki As TaldeLix.SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
                Dim tc_saiyo As ComTeacher.TC_SAIYO = C_TCN.L_TC_SAIYO.FindData(objSyGaki.Gaki, G_SubjectCd)
                If tc_saiyo.Gaki = -1 Then
                    tc_saiyo.TeacherId = G_TeacherId
                    tc_saiyo.Nen = G_Nen
                    tc_saiyo.Gaki = objSyGaki.Gaki
                    tc_saiyo.SubjectCd = G_SubjectCd
                    tc_saiyo.NyuryokuKbn = 0
                    tc_saiyo.KanA = 5
                    tc_saiyo.KanB = 3
                    tc_saiyo.KanC = 1
                    tc_saiyo.Manten = 100
                    C_TCN.L_TC_SAIYO.SetDataHojobo(tc_saiyo, True, True)
                End If
            Next
            ' Reads again so objTcSaiyo refers to the record now held in the list, not the
            ' placeholder object.
            objTcSaiyo = C_TCN.L_TC_SAIYO.FindData(G_Gaki, G_SubjectCd)
        End If

        ' InitializeSpread sets the row count that SpreadClear then uses for its ranges, so it
        ' must run first.
        InitializeSpread()
        SpreadClear()

        ' While this flag is set, chkUseTest_CheckedChanged returns at once. Without it, setting
        ' chkUseTest here would save and call ProcSearch again from inside ProcSearch.
        _LoadFlag = True
        ' The checkbox starts disabled and unchecked. It is enabled only further down, once a unit
        ' is selected.
        chkUseTest.Enabled = False
        chkUseTest.Checked = False

        numA.Enabled = True
        numB.Enabled = True
        numC.Enabled = True
        numA.Value = objTcSaiyo.KanA
        numB.Value = objTcSaiyo.KanB
        numC.Value = objTcSaiyo.KanC

        ' Only an Omomi of 1 selects rdbOmomi2.
        If objTcSaiyo.Omomi <> 1 Then
            rdbOmomi1.Checked = True
        Else
            rdbOmomi2.Checked = True
        End If

        _LoadFlag = False

        ' Only viewpoints 11 and 12 are shown, in box pairs 1 and 2. GetKanten turns each into the
        ' code used to look up the label name.
        Dim kantenList() As Integer = New Integer() {11, 12}

        For i As Integer = 0 To kantenList.Length - 1
            Dim objSyKanten As TaldeLix.SY_KANTEN = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, ComShare.clsUtil.GetKanten(kantenList(i), 0))
            Dim lblOmomi As Label = CType(Me.Controls.Find("lblOmomi" & (i + 1).ToString(), True)(0), Label)
            Dim txtTest As ComControl.ComNumber = CType(Me.Controls.Find("txtTest" & (i + 1).ToString(), True)(0), ComControl.ComNumber)
            Dim txtHojo As ComControl.ComNumber = CType(Me.Controls.Find("txtHojo" & (i + 1).ToString(), True)(0), ComControl.ComNumber)
            lblOmomi.Text = objSyKanten.KantenNm
            Dim objTcSaiyokanten As ComTeacher.TC_SAIYOKANTEN = Me.C_TCN.L_TC_SAIYOKANTEN.FindData(G_Gaki, G_SubjectCd, 2, kantenList(i))
            ' A TestOmomi of -1 means no stored weight. The boxes then show the defaults 1 and
            ' 0.5.
            If objTcSaiyokanten.TestOmomi <> -1 Then
                txtTest.Text = objTcSaiyokanten.TestOmomi
                txtHojo.Text = objTcSaiyokanten.HojoOmomi
            Else
                txtTest.Text = "1"
                txtHojo.Text = "0.5"
            End If
        Next

        Dim objTcFnc As ComTeacher.TC_FNC = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)
        ' chkGassan is checked only when HojoHyokaFlg is exactly 1.
        If objTcFnc.HojoHyokaFlg <> 1 Then
            chkGassan.Checked = False
        Else
            chkGassan.Checked = True
        End If

        If G_Gaki = 1 Then
            btnZengaki.Enabled = False
        Else
            btnZengaki.Enabled = True
        End If

        ' With no unit selected, the sheet keeps only its fixed rows and the checkbox stays
        ' disabled.
        If Me.P_TANGEN Is Nothing Then Exit Sub

        chkUseTest.Enabled = True

        Dim rowIndex As Integer = FIXED_ROWS
        ' Deleted items are skipped and take no row. The RenNo 1 item lands in row FIXED_ROWS only
        ' when it is the first item not deleted, and chkUseTest_CheckedChanged reads its object from
        ' that row's tag. The sheet has room for 30 items after the fixed rows.
        For Each objTcTangenHojo As ComTeacher.TC_TANGEN_HOJO In C_TCN.L_TC_TANGEN_HOJO.FindList(G_SubjectCd, Me.P_TANGEN.TangenCd)

            If objTcTangenHojo.DelFlg = 1 Then Continue For

            ' The RenNo 1 item shows the viewpoint name as text in the first row's non-combo cell.
            ' When the test is used, its cells get the non-editable colour; otherwise its row is
            ' hidden.
            If objTcTangenHojo.RenNo = 1 Then

                FpSpread1_Sheet1.Cells(rowIndex, 0).Tag = objTcTangenHojo
                FpSpread1_Sheet1.Cells(rowIndex, 0).Value = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, objTcTangenHojo.KantenCd).KantenNm
                FpSpread1_Sheet1.Cells(rowIndex, 1).Value = objTcTangenHojo.Komoku

                If objTcTangenHojo.UseTest <> ComShare.CS.clsCst.使用区分._1_はい_ Then
                    FpSpread1_Sheet1.Rows(rowIndex).Visible = False
                    ' The flag wraps each checkbox change so chkUseTest_CheckedChanged does not
                    ' save and rebuild again.
                    _LoadFlag = True
                    Me.chkUseTest.Checked = False
                    _LoadFlag = False
                Else
                    FpSpread1_Sheet1.Cells(rowIndex, 0).BackColor = Color_編集不可
                    FpSpread1_Sheet1.Cells(rowIndex, 1).BackColor = Color_編集不可
                    _LoadFlag = True
                    Me.chkUseTest.Checked = True
                    _LoadFlag = False
                End If

            Else

                ' Other items put their KantenCd in column 0. That column is a combo whose editor
                ' value is the item data, so the code is matched against the codes listed by
                ' InitializeSpread.
                FpSpread1_Sheet1.Cells(rowIndex, 0).Tag = objTcTangenHojo
                FpSpread1_Sheet1.Cells(rowIndex, 0).Value = objTcTangenHojo.KantenCd
                FpSpread1_Sheet1.Cells(rowIndex, 1).Value = objTcTangenHojo.Komoku

            End If


            rowIndex += 1

        Next

        Me.FpSpread1.CustomSaveBackColorAll()
        Me.FpSpread1.CustomSetLeftTopCell(True)

    End Sub

#End Region

#Region "TangenComboSet"

    Private Sub TangenComboSet()

        cmbTangen.Items.Clear()

        For Each objTangen As ComTeacher.TC_TANGEN In C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)
            Select Case objTangen.TangenKbn.ToString
                Case 単元区分.定期試験.ToID(), 単元区分.課題考査.ToID()
                    objTangen.UseMark = False
                    cmbTangen.Items.Add(objTangen)
            End Select
        Next

    End Sub

#End Region

#Region "スプレッドを初期化する"

    ''' <summary>
    ''' スプレッドを初期化する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeSpread()

        ' Reset removes every value, tag and cell type left from a previous build, so each call
        ' starts from an empty sheet.
        FpSpread1_Sheet1.Reset()
        FpSpread1_Sheet1.RowHeaderVisible = False
        FpSpread1_Sheet1.ColumnHeaderVisible = False
        FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)

        ' With no unit, only the fixed rows exist. With a unit, 30 item rows follow them.
        If Me.P_TANGEN Is Nothing Then
            FpSpread1_Sheet1.RowCount = FIXED_ROWS
        Else
            FpSpread1_Sheet1.RowCount = FIXED_ROWS + 30
        End If
        FpSpread1_Sheet1.ColumnCount = 2

        FpSpread1_Sheet1.FrozenRowCount = FIXED_ROWS

        FpSpread1_Sheet1.Rows(0).Height = 22
        FpSpread1_Sheet1.Columns(0).Width = 120
        FpSpread1_Sheet1.Columns(1).Width = 420

        ' Row 0 is the header row, with the viewpoint and evaluation-item captions. The first
        ' FIXED_ROWS rows are frozen so they stay visible while scrolling.
        FpSpread1_Sheet1.Rows(0).BackColor = Color_ヘッダ

        FpSpread1_Sheet1.Cells(0, 0).Value = "観点"
        FpSpread1_Sheet1.Cells(0, 1).Value = "評価項目"

        FpSpread1.CustomCellSetText(0, 0, 0, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25F, FontStyle.Regular, ImeMode.Disable, True, False)

        For i As Integer = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1
            FpSpread1_Sheet1.Rows(i).Height = 37
        Next

        If Me.P_TANGEN IsNot Nothing Then

            ' Row FIXED_ROWS, which ProcSearch uses for the RenNo 1 item, gets text cells in both
            ' columns. The rows after it get a combo in column 0.
            FpSpread1.CustomCellSetText(FIXED_ROWS, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25F, FontStyle.Regular, ImeMode.Hiragana, True, False)
            FpSpread1.CustomCellSetText(FIXED_ROWS, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25F, FontStyle.Regular, ImeMode.Hiragana, True, False)

            Dim indexList As New List(Of String)
            Dim comList As New List(Of String)
            ' The first combo entry has empty text and the value "-1", for a row with no
            ' viewpoint. Viewpoints whose PKantenCd or CKantenCd is 0 are left out of the list.
            indexList.Add(String.Empty)
            comList.Add("-1")

            For Each objSyKanten As TaldeLix.SY_KANTEN In G_SY.L_SY_KANTEN.FindList(G_SubjectCd)
                If objSyKanten.PKantenCd = 0 Then Continue For
                If objSyKanten.CKantenCd = 0 Then Continue For
                indexList.Add(objSyKanten.KantenNm)
                comList.Add(objSyKanten.KantenCd.ToString())
            Next

            FpSpread1.CustomCellSetCombo(FIXED_ROWS + 1, 0,
                FpSpread1_Sheet1.RowCount - 1, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Left,
                FarPoint.Win.Spread.CellVerticalAlignment.Center, indexList.ToArray(), comList.ToArray(),
                FarPoint.Win.Spread.CellType.EditorValue.ItemData, "ＭＳ ゴシック", 11.25F, FontStyle.Regular,
                ImeMode.Disable, False, True)

            FpSpread1.CustomCellSetText(FIXED_ROWS + 1, 1, FpSpread1_Sheet1.RowCount - 1, 1,
                    FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top,
                    FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25F,
                    FontStyle.Regular, ImeMode.Hiragana, False, True)

            ' The cursor is placed at the start of the text when editing begins in the item
            ' column.
            FpSpread1.CustomCellSetFocusPosition(FIXED_ROWS, 1, FpSpread1_Sheet1.RowCount - 1, 1, FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.FirstInputPosition)

        End If

        For i As Integer = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1
            ' Applies the same top padding to every item-column cell below the header.
            FpSpread1_Sheet1.Cells(i, 1).CellPadding.Top = 1

        Next

        ' Draws black one-pixel borders on all sides of every cell, header included.
        Me.FpSpread1.CustomCellSetLineOnly(0, 0, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, True, True, True, True)

    End Sub

#End Region

#Region "スプレッドをクリアする"

    ''' <summary>
    ''' スプレッドをクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SpreadClear()

        ' With no unit, the sheet has no item rows to clear.
        If Me.P_TANGEN Is Nothing Then Exit Sub

        ' Values and tags are emptied from row FIXED_ROWS down, so no row keeps an item from a
        ' previous unit. Only the rows after it are unlocked and made tab stops.
        FpSpread1_Sheet1.Cells(FIXED_ROWS, 0, FpSpread1_Sheet1.RowCount - 1, 1).Value = String.Empty
        FpSpread1_Sheet1.Cells(FIXED_ROWS, 0, FpSpread1_Sheet1.RowCount - 1, 0).Tag = Nothing
        FpSpread1_Sheet1.Cells(FIXED_ROWS + 1, 0, FpSpread1_Sheet1.RowCount - 1, 1).Locked = False
        FpSpread1_Sheet1.Cells(FIXED_ROWS + 1, 0, FpSpread1_Sheet1.RowCount - 1, 1).TabStop = True

    End Sub

#End Region

End Class
