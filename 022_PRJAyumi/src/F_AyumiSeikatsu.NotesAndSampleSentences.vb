' Handles the buttons on the pupil record form that copy and insert text. One button copies each
' month's notes into the current term's note, and another opens a watch-note dialog. Other buttons
' register selected text as a sentence example or open a modeless sentence-example window, whose
' pasted text is appended to an edit box. One more opens a reading-support window. The fields
' _JidoBunrei and _DotokuAyumi hold the two modeless windows, and each is disposed and cleared by
' its own FormClosed handler. The paste, registration and reading-support buttons close the
' sentence-example window first. Edit boxes are found by a base name plus G_Gaki.
Option Explicit On

Imports ComClass
Imports ComShare.CS
Imports ComShare.GL
Imports ComControl
Imports ComDialog

Partial Public Class F_AyumiSeikatsu
    Inherits ComHimaFormC

#Region "メンバー変数"

#End Region

    ''' <summary>データ貼り付け処理</summary>
    ''' <remarks></remarks>
    Private Sub btnMonthPasteGaki_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMonthPasteGaki.Click
        ' Close raises FormClosed, whose handler disposes the window and sets the field to
        ' Nothing; setting it to Nothing again here leaves the field empty either way.
        If Not _JidoBunrei Is Nothing Then
            _JidoBunrei.Close()
            _JidoBunrei = Nothing
        End If
        SetSaveData()
        Dim ret As Windows.Forms.DialogResult = Windows.Forms.DialogResult.Cancel
        ' The pupil choice is read from the dialog inside the Using block, before the dialog is
        ' disposed; the paste runs only when the dialog returns OK.
        Dim jidoParam As PRJ_Sido.F_PasteOption.児童 = Nothing
        Using frmP As New PRJ_Sido.F_PasteOption
            frmP.ExecMode = PRJ_Sido.F_PasteOption.起動モード.月毎記録
            ret = frmP.ShowDialog(Me)
            jidoParam = frmP.Jido
        End Using
        If ret = Windows.Forms.DialogResult.OK Then
            ' The undo history is cleared because the records are about to be rewritten in bulk
            ' and the screen reloaded.
            Me.AllClearUndoRedo()
            ' The loop covers every pupil of the current class. Unless the dialog chose すべて, every
            ' pupil except _JidoId is skipped, so only the shown pupil is changed.
            For Each Jido As JD_BASE In C_CL.L_JD_BASE.FindList(clsGlobal.G_ClassId)
                '児童指定無しの時はスキップ
                If jidoParam <> PRJ_Sido.F_PasteOption.児童.すべて Then
                    If Jido.JidoId <> _JidoId Then
                        Continue For
                    End If
                End If

                ' The month keys of the current term come from C_TCN.MonthDictionary. Each month's
                ' note is passed to PasteBko together with the term note, and the result replaces
                ' the term note.
                For Each Key As Integer In C_TCN.MonthDictionary.Item(G_Gaki)
                    Dim JdInfoM As JD_INFO_M = C_CL.L_JD_INFO_M.FindData(ComShare.clsUtil.GetMonthVal(Key), Jido.JidoId)

                    ' The term record is fetched again for each month and written back with
                    ' SetData at the end of that month.
                    Dim JdInfo As JD_INFO = C_CL.L_JD_INFO.FindData(G_Gaki, Jido.JidoId)
                    ' The pupil and term are set explicitly, so the stored record carries this
                    ' pupil and term whatever FindData returned.
                    JdInfo.JidoId = Jido.JidoId
                    JdInfo.Gaki = G_Gaki
                    Dim BikoMonth As String = String.Empty
                    ' Only a month with a note gets a prefix, and the month number is widened to
                    ' full-width characters. For example, Key 4 with note "X" gives "４月：X", and
                    ' Key 10 gives "１０月：X". A month without a note passes an empty string.
                    If Not String.IsNullOrEmpty(JdInfoM.Biko) Then
                        BikoMonth = StrConv(Key.ToString, VbStrConv.Wide) & "月：" & JdInfoM.Biko
                    End If
                    JdInfo.Biko = PasteBko(JdInfo.Biko, BikoMonth)
                    C_CL.L_JD_INFO.SetData(JdInfo)
                Next
            Next
            ' The screen is reloaded so the edit boxes show the term notes just written.
            Me.ProcSearch(ComHimaFormB.画面表示理由.データ読込, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' データ貼り付け処理
    ''' </summary>
    ''' <remarks>見守りノート</remarks>
    Private Sub btnPasteNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPasteNote.Click, _
                                        btnMimamoriKou.Click, btnMimamoriTok.Click, btnMimamoriSou.Click, _
                                        btnMimamoriGai.Click, btnMimamoriDtk.Click

        ' While _TenFlg is set, the button does nothing.
        If Me._TenFlg Then
            Exit Sub
        End If

        If Not _JidoBunrei Is Nothing Then
            _JidoBunrei.Close()
            _JidoBunrei = Nothing
        End If
        SetSaveData()


        ' The box name is built from the current term; G_Gaki 2 gives "txtSyoken2". Indexing (0)
        ' throws if no control has that name. The box is looked up before the dialog so focus can
        ' go back to it afterward.
        Dim edtKjt As ComEdit = CType(MyBase.Controls.Find("txtSyoken" & G_Gaki.ToString, True)(0), ComEdit)
        Try
            ' The flag is reset before the dialog, so the check after it reflects only this
            ' session.
            Me._MimamoriPasteFlg = False
            If Me._MimamoriNote Is Nothing Then
                Me._MimamoriNote = New PRJ_MimamoriNote.F_Class()
            End If
            Me._MimamoriNote.P_DB = ComDB.DBGlobal.G_DB
            Me._MimamoriNote.P_TC_INFO = ComDB.DBGlobal.G_TC.D_TC_INFO
            Me._MimamoriNote.起動モード = PRJ_MimamoriNote.F_Class.起動モード種類.自動活動
            Me._MimamoriNote.P_ClassId = clsGlobal.G_ClassId
            Me._MimamoriNote.P_JidoId = _JidoId
            ' The dialog is modal. The Finally block disposes it and clears the field even if
            ' setup or the dialog throws, so each click builds a new instance.
            Me._MimamoriNote.ShowDialog(Me.GetWindow())
        Finally
            If Me._MimamoriNote IsNot Nothing Then
                Me._MimamoriNote.Dispose()
                Me._MimamoriNote = Nothing
            End If
        End Try

        'フラグで貼り付けを行ったか調べる
        If Me._MimamoriPasteFlg = True Then
            ProcSearch(ComHimaFormB.画面表示理由.データ読込, Nothing)
            edtKjt.Focus()
        End If


    End Sub


#Region "文例処理"

    ''' <summary>文例追加処理</summary>
    ''' <remarks></remarks>
    Private Sub btnBunreiExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBunreiSel.Click, _
                                        btnBunreiAll.Click, btnBunreiDtkSel.Click, btnBunreiDtkAll.Click, btnBunreiGaiSel.Click, _
                                        btnBunreiGaiAll.Click
        ' The sender decides which edit box supplies the text and which category ID is used. The
        ' first two characters of the ID become intTkyk and the next two become intKbn; an ID of
        ' the form "0102" gives 1 and 2.
        Dim edtValue As ComEdit = Nothing
        Dim intTkyk As Integer
        Dim intKbn As Short
        Select Case True
            Case sender Is btnBunreiAll, sender Is btnBunreiSel
                edtValue = CType(MyBase.Controls.Find("txtSyoken" & G_Gaki.ToString, True)(0), ComEdit)
                intTkyk = InputCharTypeExtend.ToID(clsCst.文例区分.所見).Substring(0, 2)
                intKbn = CShort(InputCharTypeExtend.ToID(clsCst.文例区分.所見).Substring(2, 2))
            Case sender Is btnBunreiDtkAll, sender Is btnBunreiDtkSel
                edtValue = CType(MyBase.Controls.Find("txtDotoku" & G_Gaki.ToString, True)(0), ComEdit)
                intTkyk = InputCharTypeExtend.ToID(clsCst.文例区分.読書).Substring(0, 2)
                intKbn = CShort(InputCharTypeExtend.ToID(clsCst.文例区分.読書).Substring(2, 2))
            Case sender Is btnBunreiGaiAll, sender Is btnBunreiGaiSel
                ' On the foreign-language tab, the first radio button picks the box among three by
                ' _ActiveControl and leaves if none matches. The second radio button always uses
                ' the other-remarks box.
                Select Case True
                    Case rdbGaiInput1.Checked
                        Select Case True
                            Case _ActiveControl Is CType(MyBase.Controls.Find("txtLanguage" & G_Gaki.ToString, True)(0), ComEdit)
                                edtValue = CType(MyBase.Controls.Find("txtLanguage" & G_Gaki.ToString, True)(0), ComEdit)
                                intTkyk = InputCharTypeExtend.ToID(clsCst.文例区分.外国語).Substring(0, 2)
                                intKbn = CShort(InputCharTypeExtend.ToID(clsCst.文例区分.外国語).Substring(2, 2))
                            Case _ActiveControl Is CType(MyBase.Controls.Find("txtLkanten" & G_Gaki.ToString, True)(0), ComEdit)
                                edtValue = CType(MyBase.Controls.Find("txtLkanten" & G_Gaki.ToString, True)(0), ComEdit)
                                intTkyk = InputCharTypeExtend.ToID(clsCst.文例区分.観点別評価).Substring(0, 2)
                                intKbn = CShort(InputCharTypeExtend.ToID(clsCst.文例区分.観点別評価).Substring(2, 2))
                            Case _ActiveControl Is CType(MyBase.Controls.Find("txtLHyouka" & G_Gaki.ToString, True)(0), ComEdit)
                                edtValue = CType(MyBase.Controls.Find("txtLHyouka" & G_Gaki.ToString, True)(0), ComEdit)
                                intTkyk = InputCharTypeExtend.ToID(clsCst.文例区分.評価).Substring(0, 2)
                                intKbn = CShort(InputCharTypeExtend.ToID(clsCst.文例区分.評価).Substring(2, 2))
                            Case Else
                                Exit Sub
                        End Select
                    Case rdbGaiInput2.Checked
                        edtValue = CType(MyBase.Controls.Find("txtLSyoken" & G_Gaki.ToString, True)(0), ComEdit)
                        intTkyk = InputCharTypeExtend.ToID(clsCst.文例区分.その他所見).Substring(0, 2)
                        intKbn = CShort(InputCharTypeExtend.ToID(clsCst.文例区分.その他所見).Substring(2, 2))
                End Select
        End Select

        Dim SelectText As String = String.Empty
        ' The "All" buttons take the box's whole text, and the "Sel" buttons take only the
        ' selected text. If nothing is taken, no example is registered.
        If sender Is btnBunreiAll OrElse sender Is btnBunreiDtkAll OrElse sender Is btnBunreiGaiAll Then
            SelectText = edtValue.Text
        Else
            SelectText = edtValue.SelectedText
        End If
        If String.IsNullOrEmpty(SelectText) Then Exit Sub

        ' Only Close is called here; the FormClosed handler clears the field.
        If Not _JidoBunrei Is Nothing Then
            _JidoBunrei.Close()
        End If
        ' The registration dialog gets this form as owner, plus the category pair and the text. It
        ' is disposed once AddNewBunrei returns, and focus then goes back to the source box.
        Using jidoBunreiAdd As New ComDialog.ComBunreiAdd
            jidoBunreiAdd.AddNewBunrei(Me, intTkyk, intKbn, SelectText)
        End Using
        edtValue.Focus()
    End Sub

    ''' <summary>文例登録ボタンクリック処理</summary>
    ''' <remarks></remarks>
    Private Sub btnBunrei_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBunrei.Click, btnBunreiDtk.Click, btnBunreiGai.Click
        ' Maps the clicked button to a category in the same way as btnBunreiExec_Click, then opens
        ' the modeless sentence-example window.
        Dim edtValue As ComEdit = Nothing
        Dim intTkyk As Integer
        Dim intKbn As Short
        Dim dialogRet As DialogResult = Windows.Forms.DialogResult.Cancel
        Dim paramSV As String = String.Empty
        Select Case True
            Case sender Is btnBunrei
                edtValue = CType(MyBase.Controls.Find("txtSyoken" & G_Gaki.ToString, True)(0), ComEdit)
                intTkyk = InputCharTypeExtend.ToID(clsCst.文例区分.所見).Substring(0, 2)
                intKbn = CShort(InputCharTypeExtend.ToID(clsCst.文例区分.所見).Substring(2, 2))
            Case sender Is btnBunreiDtk
                edtValue = CType(MyBase.Controls.Find("txtDotoku" & G_Gaki.ToString, True)(0), ComEdit)
                intTkyk = InputCharTypeExtend.ToID(clsCst.文例区分.読書).Substring(0, 2)
                intKbn = CShort(InputCharTypeExtend.ToID(clsCst.文例区分.読書).Substring(2, 2))
            Case sender Is btnBunreiGai
                Select Case True
                    Case rdbGaiInput1.Checked
                        ' With no remembered control, the foreign-language case cannot pick a box,
                        ' so nothing opens.
                        If _ActiveControl Is Nothing Then Exit Sub
                        Select Case True
                            Case _ActiveControl Is CType(MyBase.Controls.Find("txtLanguage" & G_Gaki.ToString, True)(0), ComEdit)
                                edtValue = CType(MyBase.Controls.Find("txtLanguage" & G_Gaki.ToString, True)(0), ComEdit)
                                intTkyk = InputCharTypeExtend.ToID(clsCst.文例区分.外国語).Substring(0, 2)
                                intKbn = CShort(InputCharTypeExtend.ToID(clsCst.文例区分.外国語).Substring(2, 2))
                            Case _ActiveControl Is CType(MyBase.Controls.Find("txtLkanten" & G_Gaki.ToString, True)(0), ComEdit)
                                edtValue = CType(MyBase.Controls.Find("txtLkanten" & G_Gaki.ToString, True)(0), ComEdit)
                                intTkyk = InputCharTypeExtend.ToID(clsCst.文例区分.観点別評価).Substring(0, 2)
                                intKbn = CShort(InputCharTypeExtend.ToID(clsCst.文例区分.観点別評価).Substring(2, 2))
                            Case _ActiveControl Is CType(MyBase.Controls.Find("txtLHyouka" & G_Gaki.ToString, True)(0), ComEdit)
                                edtValue = CType(MyBase.Controls.Find("txtLHyouka" & G_Gaki.ToString, True)(0), ComEdit)
                                intTkyk = InputCharTypeExtend.ToID(clsCst.文例区分.評価).Substring(0, 2)
                                intKbn = CShort(InputCharTypeExtend.ToID(clsCst.文例区分.評価).Substring(2, 2))
                            Case Else
                                Exit Sub
                        End Select
                    Case rdbGaiInput2.Checked
                        edtValue = CType(MyBase.Controls.Find("txtLSyoken" & G_Gaki.ToString, True)(0), ComEdit)
                        intTkyk = InputCharTypeExtend.ToID(clsCst.文例区分.その他所見).Substring(0, 2)
                        intKbn = CShort(InputCharTypeExtend.ToID(clsCst.文例区分.その他所見).Substring(2, 2))
                End Select
        End Select
        ' Focus goes back to the last active edit box before the window appears.
        If Not _ActiveControl Is Nothing AndAlso TypeOf _ActiveControl Is ComEdit Then
            _ActiveControl.Focus()
        End If

        ' A window is built only when none is open. An open window keeps the category it was first
        ' opened with, and a second click does not change it.
        If _JidoBunrei Is Nothing Then
            _JidoBunrei = New ComJidoBunrei

            ' The window sits against the right edge of the primary screen's working area, 10
            ' pixels below the close button. For example, with a working width of 1920, a window
            ' width of 400, and the button at screen Y 50 with height 30, Left is 1520 and Top is
            ' 90.
            Dim ptBtn As Point = btnClose.PointToScreen(Point.Empty)
            _JidoBunrei.StartPosition = FormStartPosition.Manual
            _JidoBunrei.Left = Screen.PrimaryScreen.WorkingArea.Width - _JidoBunrei.Width
            _JidoBunrei.Top = ptBtn.Y + btnClose.Height + 10

            _JidoBunrei.PasteEvent = True
            _JidoBunrei.C_TCN = Me.C_TCN
            _JidoBunrei.SubjectCd = intTkyk
            _JidoBunrei.BunreiKbn = intKbn

            ' The same two values are given again under the P_KOMOKU and P_POINT names.
            _JidoBunrei.P_KOMOKU = intTkyk
            _JidoBunrei.P_POINT = intKbn

            _JidoBunrei.Show(Me)
        End If
    End Sub
    ''' <summary>文例登録フォームClosedイベント処理</summary>
    ''' <remarks></remarks>
    Private Sub JidoBunrei_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _JidoBunrei.FormClosed
        ' The window is disposed and the field cleared, so the next click on a sentence-example
        ' button builds a fresh window. This also runs when other handlers call Close.
        _JidoBunrei.Dispose()
        _JidoBunrei = Nothing
    End Sub
    ''' <summary>文例登録フォーム貼り付けイベント処理</summary>
    ''' <remarks></remarks>
    Private Sub JidoBunrei_PasteBunreiText(ByVal strPasteText As String) Handles _JidoBunrei.PasteBunreiText
        ' The target box is chosen by the selected tab and, on the foreign-language tab, by the
        ' radio button and _ActiveControl. It is not chosen by the button that opened the window.
        Dim edtData As ComEdit = Nothing
        Select Case True
            Case TabControl1.SelectedTab Is tpgSkn
                edtData = CType(MyBase.Controls.Find("txtSyoken" & G_Gaki.ToString, True)(0), ComEdit)
            Case TabControl1.SelectedTab Is tpgDtk
                edtData = CType(MyBase.Controls.Find("txtDotoku" & G_Gaki.ToString, True)(0), ComEdit)
            Case TabControl1.SelectedTab Is tpgGai
                Select Case True
                    Case rdbGaiInput1.Checked
                        Select Case True
                            Case _ActiveControl Is CType(MyBase.Controls.Find("txtLanguage" & G_Gaki.ToString, True)(0), ComEdit)
                                edtData = CType(MyBase.Controls.Find("txtLanguage" & G_Gaki.ToString, True)(0), ComEdit)
                            Case _ActiveControl Is CType(MyBase.Controls.Find("txtLkanten" & G_Gaki.ToString, True)(0), ComEdit)
                                edtData = CType(MyBase.Controls.Find("txtLkanten" & G_Gaki.ToString, True)(0), ComEdit)
                            Case _ActiveControl Is CType(MyBase.Controls.Find("txtLHyouka" & G_Gaki.ToString, True)(0), ComEdit)
                                edtData = CType(MyBase.Controls.Find("txtLHyouka" & G_Gaki.ToString, True)(0), ComEdit)
                            Case Else
                                Exit Sub
                        End Select
                    Case rdbGaiInput2.Checked
                        edtData = CType(MyBase.Controls.Find("txtLSyoken" & G_Gaki.ToString, True)(0), ComEdit)
                End Select
            ' Pasted text is ignored while any other tab is shown.
            Case Else
                Exit Sub
        End Select
        ' The pasted text is always appended to the end of the box's text, not inserted at the
        ' caret.
        edtData.SetValue(edtData.Text & strPasteText)
        edtData.Focus()
    End Sub
#End Region

    ''' <summary>読解作文の援助ボタンクリックイベントハンドラ</summary>
    Private Sub btnDotokuAyumii_Click(sender As Object, e As EventArgs) Handles btnDotokuAyumi.Click
        ' The sentence-example window is closed before the reading-support window is shown.
        If Not _JidoBunrei Is Nothing Then
            _JidoBunrei.Close()
            _JidoBunrei = Nothing
        End If

        ' Only one reading-support window exists at a time. An open one is reused and restored if
        ' minimized, and no second window is created.
        If Not Me._DotokuAyumi Is Nothing Then '読解作文の援助ダイアログを保持している？
            If Me._DotokuAyumi.WindowState = System.Windows.Forms.FormWindowState.Minimized Then
                '読解作文ダイアログの状態が最小化されていた場合には、ウィンドウを元に戻す
                Me._DotokuAyumi.WindowState = System.Windows.Forms.FormWindowState.Normal
            End If

        Else

            'ウィンドウを開く
            Me._DotokuAyumi = New PRJ_DotokuInput.F_DotokuAyumi()
            ' The new window is given the current pupil before it is shown.
            Me._DotokuAyumi.P_JidoId = Me._JidoId
            ' The window is shown modeless with this form as owner, through its ComHimaForm type.
            DirectCast(Me._DotokuAyumi, ComControl.ComHimaForm).Show(Me)

        End If
    End Sub

    ''' <summary>読解作文の援助Closedイベントハンドラ</summary>
    Private Sub DotokuAyumi_Closed(sender As Object, e As EventArgs) Handles _DotokuAyumi.FormClosed
        ' Disposing and clearing the field lets the next click open a new window for the
        ' then-current pupil.
        Me._DotokuAyumi.Dispose()
        Me._DotokuAyumi = Nothing
    End Sub

    ''' <summary>読解作文の援助で児童が変更されたイベント</summary>
    Private Sub DotokuAyumi_SelectedChangedJido(prmJidoId As Object) Handles _DotokuAyumi.SelectedChangedJido
        ' Keeps the pupil list in step with the pupil chosen in the support window. The window's
        ' ChangedJido returns at once for its own pupil, so the two lists do not call each other round.
        Me.lstJido.SelectedValue = CStr(prmJidoId)
    End Sub
End Class
