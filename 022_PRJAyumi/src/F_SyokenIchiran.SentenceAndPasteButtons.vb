' Handles the student findings grid's buttons and its Enter event. The buttons save selected text
' as a new template, open or resync the reading-aloud window, paste earlier or related text into
' the current term, open the note dialog, convert sentence endings and bulk-paste a term. Every
' paste, note or conversion handler first closes the template window _JidoBunrei and calls
' SetJD_INFO so the grid's edits reach the data layer. The paste and conversion handlers then work
' on records fetched through C_CL lists and finish with ProcSearch to redraw the grid. Each grid
' row keeps its student ID in the Tag of column 1, and row 0 is never treated as a student.
' _DotokuAyumi is shared by the reading-aloud button, its FormClosed handler and the grid's Enter
' handler, which keeps that window on the active student.
Imports System.Data.SqlClient
Imports System.Math
Imports ComClass.JD_AYUMI_JIDO
Imports ComShare.GL
Imports ComShare.CS
Imports ComDB.DBGlobal

'********************************************************************************
'   処理概要：児童所見一覧クラス
' 
'********************************************************************************
Partial Public Class F_SyokenIchiran
	Inherits ComControl.ComHimaFormC

#Region "privateメンバー"

#End Region

#Region " 文例コード追加ボタン（文例を追加するダイアログを立ち上げる）クリック処理 "
    ''' <summary>
    ''' Serves both buttons: btnBunreiAllSave takes the whole text of the active cell, and the other
    ''' button takes only the text currently selected in the cell editor. The text and the template
    ''' category for the current mode are passed to ComBunreiAdd.AddNewBunrei.
    ''' </summary>
    Private Sub btnBunreiAllSave_Click(sender As Object, e As EventArgs) Handles btnBunreiSave.Click, btnBunreiAllSave.Click
        Dim syoken As String = String.Empty

        ' 総合所見の場合は他の所見と列が異なるので対応する
        ' 選択されている列が所見列出ない場合は処理を中止する
        If Not _DISP1 Then
            ' The column check runs only when _DISP1 is False and depends on mode and term. For
            ' example, in 特別支援 mode with G_Gaki = 2 only column 4 is accepted. A G_Gaki outside 1
            ' to 3 matches no Case, so no column check is made.
            If _ExecMode = 起動モード.特別支援 Then
                Select Case clsGlobal.G_Gaki
                    Case 1
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> 3 Then
                            Return
                        End If
                    Case 2
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> 4 Then
                            Return
                        End If
                    Case 3
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> 5 Then
                            Return
                        End If
                End Select
            ElseIf _ExecMode = 起動モード.外国語活動 Then
                Select Case clsGlobal.G_Gaki
                    Case 1
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> _Col_EHyoka1 Then
                            Return
                        End If
                    Case 2
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> _Col_EHyoka2 Then
                            Return
                        End If
                    Case 3
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> _Col_EHyoka3 Then
                            Return
                        End If
                End Select
            Else
                Select Case clsGlobal.G_Gaki
                    Case 1
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> 2 Then
                            Return
                        End If
                    Case 2
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> 3 Then
                            Return
                        End If
                    Case 3
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> 4 Then
                            Return
                        End If
                End Select
            End If
        End If

        ' 選択中の所見を取得する
        If CType(sender, ComControl.ComHimaButton).Name = "btnBunreiAllSave" Then
            '選択中のセルがある場合は全文
            syoken = FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, FpSpread1_Sheet1.ActiveColumnIndex).Text

        Else
            ' Selected text can only be read while a cell is in edit mode, when the form's active
            ' control is the grid's InputTextBox editor. Otherwise syoken stays empty and the
            ' method leaves at the length check.
            If TypeOf CType(Me.FpSpread1.FindForm, Form).ActiveControl Is FarPoint.Win.InputTextBox Then
                '選択しているテキスト部分がある場合
                Dim FindButton As FarPoint.Win.InputTextBox
                FindButton = CType(Me.FpSpread1.FindForm, Form).ActiveControl
                syoken = FindButton.SelectedText
            End If
        End If

        ' Covers an empty cell, no selection and a wrong sender path alike: no dialog is opened
        ' for zero-length text.
        If syoken.Length = 0 Then
            Return
        End If

        ' The template window is closed before the add dialog opens, so the two windows are never
        ' open together.
        If _JidoBunrei IsNot Nothing Then
            _JidoBunrei.Close()
        End If

        '選択モード
        '束縛型にキャストする
        Dim daibunrui As Integer = -1
        ' -1 is only a placeholder; each mode that has no template category returns before the
        ' dialog is reached.
        Dim syoubunrui As Integer = -1
        Select Case _ExecMode
            Case 起動モード.学習所見
                ' ToID yields a code string whose first two characters give the large category and
                ' the next two the small one. Each Substring is converted to Integer implicitly,
                ' so a code such as "0102" would yield 1 and 2.
                daibunrui = InputCharTypeExtend.ToID(clsCst.文例区分.学習所見).Substring(0, 2)
                syoubunrui = InputCharTypeExtend.ToID(clsCst.文例区分.学習所見).Substring(2, 2)

            ' 指導要録 deliberately uses the same template category as 総合所見.
            Case 起動モード.総合所見, 起動モード.指導要録
                daibunrui = InputCharTypeExtend.ToID(clsCst.文例区分.総合所見).Substring(0, 2)
                syoubunrui = InputCharTypeExtend.ToID(clsCst.文例区分.総合所見).Substring(2, 2)

            Case 起動モード.外国語活動
                daibunrui = InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動).Substring(0, 2)
                syoubunrui = InputCharTypeExtend.ToID(clsCst.文例区分.外国語活動).Substring(2, 2)

            Case 起動モード.道徳, 起動モード.指導要録道徳
                daibunrui = InputCharTypeExtend.ToID(clsCst.文例区分.道徳).Substring(0, 2)
                syoubunrui = InputCharTypeExtend.ToID(clsCst.文例区分.道徳).Substring(2, 2)

            Case 起動モード.特別支援
                daibunrui = InputCharTypeExtend.ToID(clsCst.文例区分.特別支援).Substring(0, 2)
                syoubunrui = InputCharTypeExtend.ToID(clsCst.文例区分.特別支援).Substring(2, 2)

            Case 起動モード.交流級所見
                daibunrui = InputCharTypeExtend.ToID(clsCst.文例区分.交流級).Substring(0, 2)
                syoubunrui = InputCharTypeExtend.ToID(clsCst.文例区分.交流級).Substring(2, 2)

            ' These modes have no template category, so nothing is saved even though text was
            ' selected.
            Case 起動モード.予備項目, 起動モード.指導要録特別支援
                Return

            Case Else
                Return

        End Select

        ' Using disposes the add dialog as soon as AddNewBunrei returns, and focus then goes back
        ' to the grid.
        Using bunreiAdd As New ComDialog.ComBunreiAdd
            bunreiAdd.AddNewBunrei(Me, daibunrui, syoubunrui, syoken)
        End Using

        'フォーカスを戻しておく
        Me.FpSpread1.Focus()

    End Sub
#End Region

#Region " 読み聞かせ文 前・後 ボタンクリック処理 "
    ''' <summary>
    ''' A second click does not open another window: an existing one is only restored if minimized.
    ''' Otherwise a new window is created for the active row's student and shown with this form as
    ''' owner.
    ''' </summary>
    Private Sub btnDotokuAyumii_Click(sender As Object, e As EventArgs) Handles btnDotokuAyumi.Click
        If _JidoBunrei IsNot Nothing Then
            _JidoBunrei.Close()
        End If
        If _DotokuAyumi IsNot Nothing Then
            If _DotokuAyumi.WindowState = FormWindowState.Minimized Then
                _DotokuAyumi.WindowState = FormWindowState.Normal
            End If
        Else

            '児童ID取得
            Dim strJidoId As String = FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString
            _DotokuAyumi = New PRJ_DotokuInput.F_DotokuAyumi
            _DotokuAyumi.P_JidoId = strJidoId
            _DotokuAyumi.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Disposing and clearing the field lets the next click build a fresh window. It also stops
    ''' FpSpread1_Enter from calling ChangedJido on a closed form.
    ''' </summary>
    Private Sub DotokuAyumi_Closed(sender As Object, e As EventArgs) Handles _DotokuAyumi.FormClosed
        _DotokuAyumi.Dispose()
        _DotokuAyumi = Nothing
    End Sub

    ''' <summary>
    ''' Selects the grid row whose student ID matches prmJidoId. The search starts at row 1 and
    ''' stops at the first match, and the current column is kept.
    ''' </summary>
    Private Sub DotokuAyumi_SelectedChangedJido(ByVal prmJidoId As String)

        '画面の児童を走査し、読み聞かせ文で表示している児童が画面に表示されている場合、その行を選択する

        '開始位置
        For i As Integer = 1 To FpSpread1_Sheet1.RowCount - 1
            Dim jidoId As String = FpSpread1_Sheet1.Cells(i, 1).Tag.ToString

            If jidoId = prmJidoId Then

                '選択位置をジャンプさせる
                FpSpread1.CustomSetActiveCell(i, FpSpread1_Sheet1.ActiveColumnIndex, True)
                Exit For
            End If
        Next
    End Sub
#End Region

#Region " 画面表示分の所見を前学期のものに置き換えるボタン処理 "
	''' <summary>
	''' Replaces findings for the current term with an earlier or related text, chosen in
	''' F_PasteOption. The branch taken depends on _ExecMode: 指導要録特別支援, 指導要録 or 指導要録道徳. Any other
	''' mode only clears undo/redo and redraws.
	''' </summary>
	Private Sub btnPasteAyumi_Click( _
	 ByVal sender As Object, ByVal e As System.EventArgs) Handles _
	 btnPasteAyumi.Click

        '文例表示画面が表示中の場合は消去してから処理を実行する
        '（ないとは思うが、加えない項目を選択し、貼付け処理を行った場合
        'に、後処理で文例が挿入されてしまうのを防ぐため（リファレンス認証の原因。））
        If _JidoBunrei IsNot Nothing Then
            _JidoBunrei.Close()
        End If

		'表示中のデータを全てDBに書き込んでおく
		SetJD_INFO()

		'貼付方法の選択--------------------------------------------------------------------
		Using F As New PRJ_Sido.F_PasteOption
			' In 指導要録 and 指導要録道徳 the findings kind is preset before the dialog is shown. All other
			' modes leave it as 指定なし.
			F.ExecMode = PRJ_Sido.F_PasteOption.起動モード.表示中の文章を前回値と置き換える
            F.Syoken = PRJ_Sido.F_PasteOption.所見.指定なし
            If _ExecMode = 起動モード.指導要録 Then
                F.Syoken = PRJ_Sido.F_PasteOption.所見.総合所見
            ElseIf _ExecMode = 起動モード.指導要録道徳 Then
                F.Syoken = PRJ_Sido.F_PasteOption.所見.道徳
            End If

			' Nothing is changed if the dialog is cancelled, apart from the SetJD_INFO write
			' already done above. After OK, undo/redo history is cleared because the bulk writes
			' below cannot be undone.
			If F.ShowDialog(Me) = DialogResult.OK Then
				'-------------------------------------------------------------------------------
				'UNDO/REDOデータを全てクリアする
				Me.AllClearUndoRedo()

				'ここまでは実行確定
				'-------------------------------------------------------------------------------

                If _ExecMode = 起動モード.指導要録特別支援 Then
                    ' With rdbKeisiki1 checked, all subjects are merged into the single Hyoka
                    ' field. Otherwise only the subject picked by _KYOUKACD is written to one of
                    ' Hyoka1 to Hyoka8.
                    If rdbKeisiki1.Checked Then
                        '所見貼付処理
                        Dim aryKenin() As Integer = New Integer() {&HC, 1, 3, 6, 7, 9, 2, 4, 5, 8, &HB, &HD, &HE, &HF, &H10, &H11}
                        For idx1 As Integer = 1 To FpSpread1_Sheet1.RowCount - 1

                            ' A nonzero F.Jido processes every student row. Otherwise only the
                            ' active row is processed.
                            If F.Jido <> 0 OrElse idx1 = FpSpread1_Sheet1.ActiveRowIndex Then

                                '候補に使用する前回値を配列に格納するために必要なパラメータの準備
                                Dim strJidoId As String = FpSpread1_Sheet1.Cells(idx1, 1).Tag.ToString
                                Dim syotokuHyoka As String = String.Empty
                                'データを読み込む
                                Dim JD_SIDO_TOKUGAKU As ComClass.JD_SIDO_TOKUGAKU = C_CL.L_JD_SIDO_TOKUGAKU.FindData(strJidoId)
                                For Each subjcd As Integer In aryKenin
                                    'まず文字列を作成してから配列に格納する
                                    Dim subjNm As String = String.Empty
                                    Select Case subjcd
                                        Case 10
                                            subjNm = "生活"
                                        Case 11
                                            subjNm = "外国語"
                                        Case 12
                                            subjNm = "生活単元学習"
                                        Case 13
                                            subjNm = "自立活動"
                                        Case 14
                                            subjNm = "日常生活"
                                        Case 15
                                            subjNm = "その他１"
                                        Case 16
                                            subjNm = "その他２"
                                        Case 17
                                            subjNm = "その他３"
                                        Case Else
                                            Dim SY_SUBJECT As TaldeLix.SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(subjcd)
                                            subjNm = SY_SUBJECT.SubjectNm
                                    End Select

                                    Dim strHyoka As String = String.Empty
                                    ' Collects one subject's Hyoka across every term of the
                                    ' current term system, joined by CrLf. Records with an empty
                                    ' JidoId or empty Hyoka are skipped, so they add no blank
                                    ' lines.
                                    For Each SY_GAKI As TaldeLix.SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
                                        Dim JD_AYUMI_TOKUGAKU As ComClass.JD_AYUMI_TOKUGAKU = C_CL.L_JD_AYUMI_TOKUGAKU.FindData(strJidoId, _
                                                                                                                        SY_GAKI.Gaki, _
                                                                                                                        subjcd)
                                        If Not String.IsNullOrEmpty(JD_AYUMI_TOKUGAKU.JidoId) Then
                                            If Not String.IsNullOrEmpty(JD_AYUMI_TOKUGAKU.Hyoka) Then

                                                If Not String.IsNullOrEmpty(strHyoka) Then
                                                    strHyoka += ControlChars.CrLf

                                                End If
                                                strHyoka += JD_AYUMI_TOKUGAKU.Hyoka
                                            End If
                                        End If
                                    Next

                                    ' Each subject with text becomes "(name)" + CrLf + its lines,
                                    ' and blocks are separated by a blank line. For example, code
                                    ' 12 with term texts A and B gives "(生活単元学習)", CrLf, "A",
                                    ' CrLf, "B". Subjects with no text are left out entirely.
                                    If Not String.IsNullOrEmpty(strHyoka) Then
                                        If Not String.IsNullOrEmpty(syotokuHyoka) Then
                                            syotokuHyoka += ControlChars.CrLf + ControlChars.CrLf
                                        End If

                                        syotokuHyoka += "(" + subjNm + ")" + ControlChars.CrLf + strHyoka
                                    End If
                                Next
                                ' The merged text replaces Hyoka outright, so any earlier content
                                ' is lost. SetData then stores the record under the row's student
                                ' ID.
                                JD_SIDO_TOKUGAKU.JidoId = strJidoId
                                JD_SIDO_TOKUGAKU.Hyoka = syotokuHyoka
                                C_CL.L_JD_SIDO_TOKUGAKU.SetData(JD_SIDO_TOKUGAKU)
                            End If
                        Next
                    Else
                        For idx As Integer = 1 To FpSpread1_Sheet1.RowCount - 1

                            If F.Jido <> 0 OrElse idx = FpSpread1_Sheet1.ActiveRowIndex Then

                                '候補に使用する前回値を配列に格納するために必要なパラメータの準備
                                Dim strJidoId As String = FpSpread1_Sheet1.Cells(idx, 1).Tag.ToString
                                Dim syotokuHyoka As String = String.Empty
                                'データを読み込む
                                Dim JD_SIDO_TOKUGAKU As ComClass.JD_SIDO_TOKUGAKU = C_CL.L_JD_SIDO_TOKUGAKU.FindData(strJidoId)
                                Dim subjcd As Integer = 0
                                ' Maps the subject tab index to a subject code, for example
                                ' _KYOUKACD 2 gives code 3, which is stored in Hyoka3. A value
                                ' outside 0 to 7 leaves subjcd at 0, so no Hyoka field is assigned
                                ' but the record is still saved.
                                Select Case _KYOUKACD
                                    Case 0
                                        subjcd = 12
                                    Case 1
                                        subjcd = 1
                                    Case 2
                                        subjcd = 3
                                    Case 3
                                        subjcd = 6
                                    Case 4
                                        subjcd = 7
                                    Case 5
                                        subjcd = 9
                                    Case 6
                                        subjcd = 11
                                    Case 7
                                        subjcd = 13
                                End Select

                                Dim strHyoka As String = String.Empty
                                For Each SY_GAKI As TaldeLix.SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
                                    Dim JD_AYUMI_TOKUGAKU As ComClass.JD_AYUMI_TOKUGAKU = C_CL.L_JD_AYUMI_TOKUGAKU.FindData(strJidoId, _
                                                                                                                    SY_GAKI.Gaki, _
                                                                                                                    subjcd)
                                    If Not String.IsNullOrEmpty(JD_AYUMI_TOKUGAKU.JidoId) Then
                                        If Not String.IsNullOrEmpty(JD_AYUMI_TOKUGAKU.Hyoka) Then

                                            If Not String.IsNullOrEmpty(strHyoka) Then
                                                strHyoka += ControlChars.CrLf
                                            End If
                                            strHyoka += JD_AYUMI_TOKUGAKU.Hyoka
                                        End If
                                    End If
                                Next

                                ' The target field is assigned even when strHyoka is empty, which
                                ' clears that field for a student with no term text.
                                Select Case subjcd
                                    Case 12
                                        JD_SIDO_TOKUGAKU.Hyoka1 = strHyoka
                                    Case 1
                                        JD_SIDO_TOKUGAKU.Hyoka2 = strHyoka
                                    Case 3
                                        JD_SIDO_TOKUGAKU.Hyoka3 = strHyoka
                                    Case 6
                                        JD_SIDO_TOKUGAKU.Hyoka4 = strHyoka
                                    Case 7
                                        JD_SIDO_TOKUGAKU.Hyoka5 = strHyoka
                                    Case 9
                                        JD_SIDO_TOKUGAKU.Hyoka6 = strHyoka
                                    Case 11
                                        JD_SIDO_TOKUGAKU.Hyoka7 = strHyoka
                                    Case 13
                                        JD_SIDO_TOKUGAKU.Hyoka8 = strHyoka
                                End Select

                                JD_SIDO_TOKUGAKU.JidoId = strJidoId
                                C_CL.L_JD_SIDO_TOKUGAKU.SetData(JD_SIDO_TOKUGAKU)
                            End If
                        Next
                    End If

                ElseIf _ExecMode = 起動モード.指導要録 Then     ' 指導要録所見以外は所見の貼付は行わない
                    ' Iterates the class's students from L_JD_BASE rather than the grid rows. The
                    ' active row's student ID is read again on each pass.
                    For Each JD_BASE As ComClass.JD_BASE In C_CL.L_JD_BASE.FindList(clsGlobal.G_ClassId)
                        Dim JidoId As String = FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString
                        ' A student is skipped when the dialog choice is anything other than
                        ' 表示中の児童のみ and the student is not the one on the active row.
                        If F.Jido <> PRJ_Sido.F_PasteOption.児童.表示中の児童のみ AndAlso JD_BASE.JidoId <> JidoId Then
                            Continue For
                        End If

                        ' Both the source and the target use the term in clsGlobal.G_Gaki.
                        Dim nGaki As Integer = clsGlobal.G_Gaki
                        '貼付え処理
                        Select Case F.Syoken
                            ' Source is the term's Syoken from JD_AYUMI_JIDO, and students without
                            ' that record are skipped. The current text and the source go to
                            ' PasteJidoInfo, whose result becomes the new Syoken.
                            Case PRJ_Sido.F_PasteOption.所見.総合所見
                                Dim JD_AYUMI_JIDO As ComClass.JD_AYUMI_JIDO
                                JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(JD_BASE.JidoId, nGaki)
                                If String.IsNullOrEmpty(JD_AYUMI_JIDO.JidoId) Then Continue For
                                Dim hJD_INFO As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(nGaki, JD_BASE.JidoId)
                                ' Keys are set explicitly because this branch does not check
                                ' whether FindData returned a JD_INFO with an empty JidoId.
                                ' SetData therefore always gets the student and term.
                                hJD_INFO.JidoId = JD_BASE.JidoId
                                hJD_INFO.Gaki = nGaki
                                hJD_INFO.Syoken = PasteJidoInfo(hJD_INFO.Syoken, JD_AYUMI_JIDO.Syoken, String.Empty, String.Empty)
                                C_CL.L_JD_INFO.SetData(hJD_INFO)

                            ' Source is TSyoken of the same JD_INFO record. Students with no
                            ' JD_INFO record are skipped.
                            Case PRJ_Sido.F_PasteOption.所見.前回値
                                Dim hJD_INFO As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(nGaki, JD_BASE.JidoId)
                                If String.IsNullOrEmpty(hJD_INFO.JidoId) Then Continue For
                                hJD_INFO.JidoId = JD_BASE.JidoId
                                hJD_INFO.Gaki = nGaki
                                hJD_INFO.Syoken = PasteJidoInfo(hJD_INFO.Syoken, hJD_INFO.TSyoken, String.Empty, String.Empty)
                                C_CL.L_JD_INFO.SetData(hJD_INFO)

                            ' Same as the 総合所見 case, but the source is GSyoken of JD_AYUMI_JIDO.
                            Case PRJ_Sido.F_PasteOption.所見.前学期総合所見

                                Dim JD_AYUMI_JIDO As ComClass.JD_AYUMI_JIDO
                                JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(JD_BASE.JidoId, nGaki)
                                If String.IsNullOrEmpty(JD_AYUMI_JIDO.JidoId) Then Continue For
                                Dim hJD_INFO As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(nGaki, JD_BASE.JidoId)
                                hJD_INFO.JidoId = JD_BASE.JidoId
                                hJD_INFO.Gaki = nGaki
                                hJD_INFO.Syoken = PasteJidoInfo(hJD_INFO.Syoken, JD_AYUMI_JIDO.GSyoken, String.Empty, String.Empty)
                                C_CL.L_JD_INFO.SetData(hJD_INFO)

                        End Select

                    Next
                ElseIf _ExecMode = 起動モード.指導要録道徳 Then
                    '道徳が与えられる所見は道徳所見のみなので、道徳所見を表示している時のみ貼付する
                    For Each JD_BASE As ComClass.JD_BASE In C_CL.L_JD_BASE.FindList(clsGlobal.G_ClassId)
                        ' Same student filter as the 指導要録 branch. Here only DotokuSyoken is
                        ' updated, taking its source from JD_AYUMI_JIDO.DotokuSyoken.
                        Dim JidoId As String = FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString
                        If F.Jido <> PRJ_Sido.F_PasteOption.児童.表示中の児童のみ AndAlso JD_BASE.JidoId <> JidoId Then
                            Continue For
                        End If

                        Dim nGaki As Integer = clsGlobal.G_Gaki
                        Dim JD_AYUMI_JIDO As ComClass.JD_AYUMI_JIDO
                        JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(JD_BASE.JidoId, nGaki)
                        If String.IsNullOrEmpty(JD_AYUMI_JIDO.JidoId) Then Continue For
                        Dim hJD_INFO As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(nGaki, JD_BASE.JidoId)
                        hJD_INFO.JidoId = JD_BASE.JidoId
                        hJD_INFO.Gaki = nGaki
                        hJD_INFO.DotokuSyoken = PasteJidoInfo(hJD_INFO.DotokuSyoken, JD_AYUMI_JIDO.DotokuSyoken, String.Empty, String.Empty)
                        C_CL.L_JD_INFO.SetData(hJD_INFO)
                    Next
                End If
				'---------------------------------------------------------------------------------------

				'再表示処理
                ProcSearch(画面表示理由.前回からの操作内容にて原票モードへ変更, Nothing)
			End If
		End Using

	End Sub
#End Region

#Region " 表示中の全児童の文章を未入力文字を置き換える "
	''' <summary>
	''' Merges each chosen student's Study and Life text into Syoken through PasteJidoInfo for the
	''' current term. The dialog result and student choice are kept so the dialog can be disposed
	''' before any data changes.
	''' </summary>
	Private Sub btnPasteJido_Click( _
	ByVal sender As Object, ByVal e As System.EventArgs) Handles _
	btnPasteJido.Click
        '文例表示画面が表示中の場合は消去してから処理を実行する
        '（ないとは思うが、加えない項目を選択し、貼付け処理を行った場合
        'に、後処理で文例が挿入されてしまうのを防ぐため（リファレンス認証の原因。））
        If _JidoBunrei IsNot Nothing Then
            _JidoBunrei.Close()
        End If

        '表示中のデータを全てDBに書き込んでおく
		SetJD_INFO()

		Dim dialogRes As DialogResult = DialogResult.Cancel
		Dim Choice As PRJ_Sido.F_PasteOption.児童 = 0
		'貼付方法の選択
		Using F As New PRJ_Sido.F_PasteOption
			F.ExecMode = PRJ_Sido.F_PasteOption.起動モード.表示中の児童の未入力へ操作児童の内容を挿入
			dialogRes = F.ShowDialog(Me)
			Choice = F.Jido
		End Using

		If dialogRes = DialogResult.OK Then
			'-------------------------------------------------------------------------------
			'UNDO/REDOデータを全てクリアする
			Me.AllClearUndoRedo()

			'文を貼付
			'ここまでで実行確定
			For Each JD_BASE As ComClass.JD_BASE In C_CL.L_JD_BASE.FindList(clsGlobal.G_ClassId)
				Dim JidoId As String = FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString
				' Same filter as in btnPasteAyumi_Click: a student is skipped when the choice is
				' not 表示中の児童のみ and the student is not on the active row.
				If Choice <> PRJ_Sido.F_PasteOption.児童.表示中の児童のみ AndAlso JD_BASE.JidoId <> JidoId Then
					Continue For
				End If

                Dim nGaki As Integer = clsGlobal.G_Gaki
                Dim hJD_INFO As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(nGaki, JD_BASE.JidoId)
                ' Students without a JD_INFO record for this term are skipped rather than created.
                If String.IsNullOrEmpty(hJD_INFO.JidoId) Then Continue For
                hJD_INFO.JidoId = JD_BASE.JidoId
                hJD_INFO.Gaki = nGaki
                hJD_INFO.Syoken = PasteJidoInfo(hJD_INFO.Syoken, hJD_INFO.Study, hJD_INFO.Life, String.Empty)
                C_CL.L_JD_INFO.SetData(hJD_INFO)
            Next

            '再表示処理
            ProcSearch(画面表示理由.前回からの操作内容にて原票モードへ変更, Nothing)
        End If
	End Sub
#End Region

#Region " 表示中の全児童のビジブルノートを貼付けるボタン処理 "

	'ビジノ登録フォーム(ダイアログ)

	'ビジノ貼付フラグ

	Private Sub btnPasteNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasteNote.Click
        '文例表示画面が表示中の場合は消去してから処理を実行する
        '（ないとは思うが、加えない項目を選択し、貼付け処理を行った場合
        'に、後処理で文例が挿入されてしまうのを防ぐため（リファレンス認証の原因。））
        If _JidoBunrei IsNot Nothing Then
            _JidoBunrei.Close()
        End If

        '表示中のデータを全てDBに書き込んでおく
        SetJD_INFO()

		' The note dialog gets the shared DB, teacher info, class and the active row's student,
		' and is shown modally. Finally disposes it and clears the field even if showing fails, so
		' each click works with a fresh form.
		Try

			'貼付フラグOFF
			_MimamoriPasteFlg = False

			' Because Finally always clears the field, a new form is normally created here.
			If _MimamoriNote Is Nothing Then
				_MimamoriNote = New PRJ_MimamoriNote.F_Class
			End If

			'ビジブル登録
			Dim JidoId As String = FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString
			_MimamoriNote.P_DB = G_DB
			_MimamoriNote.P_TC_INFO = G_TC.D_TC_INFO
			_MimamoriNote.起動モード = PRJ_MimamoriNote.F_Class.起動モード種類.所見一覧
			_MimamoriNote.P_ClassId = clsGlobal.G_ClassId
			_MimamoriNote.P_JidoId = JidoId
			_MimamoriNote.ShowDialog(Me)

		Finally
			If _MimamoriNote IsNot Nothing Then
				_MimamoriNote.Dispose()
				_MimamoriNote = Nothing
			End If
		End Try

	End Sub

#End Region

#Region " 表示中の児童に対し文字の変換処理を行う "
	''' <summary>
	''' Converts sentence endings for the displayed students. 指導要録 modes set CyousasyoFlg_ON and the
	''' findings modes set CyousasyoFlg_OFF. Any other mode throws before the dialog opens.
	''' </summary>
	Private Sub btnPasteEndWordChanged_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
	 btnWordChanged.Click
        '文例表示画面が表示中の場合は消去してから処理を実行する
        '（ないとは思うが、加えない項目を選択し、貼付け処理を行った場合
        'に、後処理で文例が挿入されてしまうのを防ぐため（リファレンス認証の原因。））
        If _JidoBunrei IsNot Nothing Then
            _JidoBunrei.Close()
        End If

        '表示中のデータを全てDBに書き込んでおく
        SetJD_INFO()

		Dim dialogRes As DialogResult = DialogResult.Cancel

		'貼付方法の選択--------------------------------------------------------------------
		Using F As New PRJ_Sido.F_EndWordChangedSettei

            ' モードの設定
            Select Case _ExecMode
                Case 起動モード.指導要録, 起動モード.指導要録道徳, 起動モード.指導要録特別支援
                    ' 指導要録所見の操作
                    F.kidoMode = PRJ_Sido.F_EndWordChangedSettei.Mode.CyousasyoFlg_ON
                Case 起動モード.学習所見, 起動モード.総合所見, 起動モード.外国語活動, 起動モード.予備項目, 起動モード.道徳, 起動モード.特別支援, 起動モード.交流級所見
                    ' 所見の操作
                    F.kidoMode = PRJ_Sido.F_EndWordChangedSettei.Mode.CyousasyoFlg_OFF
                Case Else
                    Throw New Exception("文字変換が正しく行われませんでした。")
            End Select
            
            ' On OK, ChangeWordFactory picks the absPasteDao for _ExecMode and calls wordChanged
            ' while F is still inside Using, so its settings are readable. The grid is then
            ' redrawn.
            dialogRes = F.ShowDialog(Me)

			'-------------------------------------------------------------------------------
			If (dialogRes = DialogResult.OK) Then
				Dim creator As absPasteDao
				creator = ChangeWordFactory.getCreator(_ExecMode, Me)
				creator.wordChanged(F)

				'再表示処理
				ProcSearch(画面表示理由.前回からの操作内容にて原票モードへ変更, Nothing)
			End If

        End Using

    End Sub
#End Region

#Region " 表示中の全児童の一括貼付 "
	''' <summary>
	''' Bulk-pastes a term's content into the displayed students. Data is saved first, and on OK the
	''' absPasteDao for the mode runs gakiPaste with the dialog's settings. The grid is redrawn
	''' while F is still open.
	''' </summary>
	Private Sub btnGakiPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGakiPaste.Click

        '文例表示画面が表示中の場合は消去してから処理を実行する
        '（ないとは思うが、加えない項目を選択し、貼付け処理を行った場合
        'に、後処理で文例が挿入されてしまうのを防ぐため（リファレンス認証の原因。））
        If _JidoBunrei IsNot Nothing Then
            _JidoBunrei.Close()
        End If

        '表示中のデータを全てDBに書き込んでおく
        SetJD_INFO()

        Dim dialogRes As DialogResult = DialogResult.Cancel
        Dim Choice As PRJ_Sido.F_PasteOption.児童 = 0
        '貼付方法の選択--------------------------------------------------------------------
        Using F As New PRJ_Sido.F_PasteOption
            F.ExecMode = PRJ_Sido.F_PasteOption.起動モード.表示中の児童へ学期の内容を一括貼付
            dialogRes = F.ShowDialog(Me)
            If (dialogRes = DialogResult.OK) Then
                Dim creator As absPasteDao
                creator = ChangeWordFactory.getCreator(_ExecMode, Me)
                creator.gakiPaste(F)
                '再表示処理
                ProcSearch(画面表示理由.前回からの操作内容にて原票モードへ変更, Nothing)
            End If
        End Using


    End Sub

#End Region

#Region "セルをクリックした時の処理"
    ''' <summary>
    ''' When the grid gets focus, the image preview is shown only for an editable text cell in a
    ''' findings column of the current mode. All three 指導要録 modes and row 0 always hide it. The
    ''' reading-aloud window, if open, is then moved to the active student.
    ''' </summary>
    Private Sub FpSpread1_Enter(sender As System.Object, e As System.EventArgs) Handles FpSpread1.Enter

        Dim nowRow As Integer = FpSpread1_Sheet1.ActiveRowIndex
        Dim nowCol As Integer = FpSpread1_Sheet1.ActiveColumnIndex

        If nowRow >= 1 Then
            If _ExecMode = 起動モード.特別支援 Then
                Select Case nowCol
                    ' 特別支援 treats columns 2 to 6 as findings columns, 外国語活動 uses the named
                    ' _Col_EHyoka columns, and other modes use columns 2 to 5. Each of these
                    ' cells' CellType is cast to TextCellType to read ReadOnly.
                    Case 2, 3, 4, 5, 6
                        If CType(FpSpread1_Sheet1.Cells(nowRow, nowCol).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly Then
                            _ImagePreview.Hide()
                        Else
                            RealPreview(sender, True)
                        End If
                    Case Else
                        _ImagePreview.Hide()
                End Select
            ElseIf _ExecMode = 起動モード.指導要録 OrElse _ExecMode = 起動モード.指導要録特別支援 OrElse _ExecMode = 起動モード.指導要録道徳 Then
				_ImagePreview.Hide()
            ElseIf _ExecMode = 起動モード.外国語活動 Then
                Select Case nowCol
                    Case _Col_EHyoka1, _Col_EHyoka2, _Col_EHyoka3, _Col_EHyoka
                        If CType(FpSpread1_Sheet1.Cells(nowRow, nowCol).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly Then
                            _ImagePreview.Hide()
                        Else
                            RealPreview(sender, True)
                        End If
                    Case Else
                        _ImagePreview.Hide()
                End Select
            Else
                Select Case nowCol
                    Case 2, 3, 4, 5
                        If CType(FpSpread1_Sheet1.Cells(nowRow, nowCol).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly Then
                            _ImagePreview.Hide()
                        Else
                            RealPreview(sender, True)
                        End If
                    Case Else
                        _ImagePreview.Hide()
                End Select
            End If
        Else
            _ImagePreview.Hide()
        End If

        '読み聞かせ文出力ダイアログを開いていた場合は開いている児童があれば選択し直す。
        If _DotokuAyumi IsNot Nothing Then
			' Keeps the reading-aloud window on the same student as the grid's active row.
			Dim jidoId As String = FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString
			_DotokuAyumi.ChangedJido(jidoId)
		End If

	End Sub
#End Region

End Class
