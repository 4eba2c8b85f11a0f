' Appends the same list of up to three evaluation item texts to the auxiliary data of every
' eligible unit in each chosen term, then remembers the chosen terms and viewpoint for the next
' time the form opens. When shown, it fills the viewpoint combo and restores the previous term
' checkboxes and viewpoint from the print-default record stored under the form name. It then shows
' only the terms defined for the current term system. On OK it validates the input and runs
' AddHyokaKomoku once in check-only mode to enforce the 30-row limit per unit. After the user
' confirms, it runs AddHyokaKomoku again in write mode inside a transaction, and ProcExecute then
' saves the current selections in a second, separate transaction.
Option Explicit On

Imports ComDB
Imports TaldeLix
Imports ComTeacher.TCN
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComShare.MS

''' <summary>
'''   機能：評価項目を一括設定するクラス
''' </summary>
''' <remarks></remarks>
Public Class F_KyotsuSettei

    '****************************************************************
    ' クラスメンバー宣言
    '****************************************************************
    Public Property C_TCN As ComTeacher.TCN = Nothing

#Region "プロパティー"

    '*************************************************************************************************
    '関数名     ：Gaki
    '機能       ：インデクサ
    '引数       ：Integer /  In  /  prmGaki  /  学期
    '戻り値     ：Boolean / Out  /  該当学期コントロールの値
    '備考       ：該当学期コントロールの値を返却する
    '*************************************************************************************************
    Default Public ReadOnly Property Gaki(ByVal prmGaki As Integer) As Boolean
        Get
            ' Maps term numbers 1 to 3 to their checkboxes; AddHyokaKomoku passes each SY_GAKI
            ' term number here to decide whether that term is processed.
            Select Case prmGaki
                Case 1
                    Return Me.chkGaki1.Checked
                Case 2
                    Return Me.chkGaki2.Checked
                Case 3
                    Return Me.chkGaki3.Checked
            End Select

            ' Any other term number falls through, and Nothing converts to False for a Boolean, so
            ' such a term counts as unselected.
            Return Nothing
        End Get
    End Property

    '*************************************************************************************************
    '関数名     ：KantenCd
    '機能       ：インデクサ
    '引数       ：なし
    '戻り値     ：Integer / Out  /  選択中の観点のコード
    '備考       ：選択中の観点のコードを返却する
    '*************************************************************************************************
    Public ReadOnly Property KantenCd() As Integer
        Get
            ' Relies on a selected item; SetKantenCombo selects the first entry whenever the list
            ' is not empty, and Form_Shown may replace it with the saved viewpoint.
            Dim vSYKanten As SY_KANTEN = cmbKanten.SelectedItem
            Return vSYKanten.KantenCd
        End Get
    End Property

    '*************************************************************************************************
    '関数名     ：HyokaKomoku
    '機能       ：インデクサ
    '引数       ：なし
    '戻り値     ：String() / Out  /  該当タイトルコントロールの値
    '備考       ：該当タイトルコントロールの値を返却する
    '*************************************************************************************************
    Public ReadOnly Property HyokaKomoku() As String()
        Get
            Dim vTxt As ComControl.ComEdit
            Dim vString As New List(Of String)

            For i As Integer = 1 To 3
                ' Each box is looked up by name across nested containers and the first match is
                ' used, so txtHyoka1 to txtHyoka3 must exist somewhere on the form.
                vTxt = Me.Controls.Find("txtHyoka" + i.ToString, True)(0)
                ' Blank boxes are dropped rather than kept as empty strings, so the array is
                ' compacted: "A", "", "C" gives {"A", "C"}, and its length of 2 is what the 30-row
                ' check adds.
                If String.IsNullOrEmpty(vTxt.Text) = False Then
                    vString.Add(vTxt.Text)
                End If
            Next
            Return vString.ToArray
        End Get
    End Property

#End Region

#Region "イベントハンドラ"

    '*************************************************************************************************
    '機能：画面表示による初期処理
    '
    '引数： sender - UI上のイベントが発生するコントロール
    '       e      - イベントが発生する原因 イベント データ  
    '
    '戻り値：なし
    '
    '機能説明：画面が表示される時、観点・学期の情報と前回保存データを設定
    '
    '*************************************************************************************************
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        '観点を取得して値を設定します。
        SetKantenCombo()

        '2) 前回保存データを取得してデフォルト設定
        Dim vTC As ComTeacher.TC_PRINT_DEFAULT = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)

        '学期
        Select Case vTC.S01
            ' S01 to S03 hold "1" or "0" as written by SetTC_PRINT_DEFAULT; any other value, such
            ' as an unset field, leaves the designer's initial checked state.
            Case "1"
                Me.chkGaki1.Checked = True
            Case "0"
                Me.chkGaki1.Checked = False
            Case Else
                'なにもしない（初期状態のまま）
        End Select
        Select Case vTC.S02
            Case "1"
                Me.chkGaki2.Checked = True
            Case "0"
                Me.chkGaki2.Checked = False
            Case Else
                'なにもしない（初期状態のまま）
        End Select
        Select Case vTC.S03
            Case "1"
                Me.chkGaki3.Checked = True
            Case "0"
                Me.chkGaki3.Checked = False
            Case Else
                'なにもしない（初期状態のまま）
        End Select
        ' The saved viewpoint is restored only when it was saved for the current subject, because
        ' viewpoint codes come from a subject-specific list; SetKantenCombo must already have
        ' filled the combo for this scan to find it.
        If vTC.S04 = G_SubjectCd.ToString AndAlso String.IsNullOrEmpty(vTC.S05) = False Then  '値があれば、表示データを取得
            For i As Integer = 0 To Me.cmbKanten.Items.Count - 1
                Dim vSYKanten As SY_KANTEN = cmbKanten.Items(i)
                ' If no item matches the saved code, the first item chosen by SetKantenCombo stays
                ' selected.
                If vSYKanten.KantenCd = CInt(vTC.S05) Then
                    Me.cmbKanten.SelectedIndex = i
                    Exit For
                End If
            Next
        End If


        '学期
        Me.chkGaki1.Visible = False
        ' All three boxes start hidden, and each is shown and renamed only when the current term
        ' system defines that term number, so a two-term system leaves the third box hidden.
        Me.chkGaki2.Visible = False
        Me.chkGaki3.Visible = False
        '表示可否と名称を設定
        Dim vsySList As List(Of SY_GAKI) = DBGlobal.G_SY.L_SY_GAKI.FindList(DBGlobal.G_TC.D_TC_INFO.Gakisei)
        For Each vsy As SY_GAKI In vsySList
            Select Case vsy.Gaki
                Case 1
                    Me.chkGaki1.Visible = True
                    Me.chkGaki1.Text = vsy.NmGaki
                Case 2
                    Me.chkGaki2.Visible = True
                    Me.chkGaki2.Text = vsy.NmGaki
                Case 3
                    Me.chkGaki3.Visible = True
                    Me.chkGaki3.Text = vsy.NmGaki
            End Select
        Next

    End Sub

#End Region

#Region "publicメソッド"

    '*************************************************************************************************
    '関数名：OnOkButton
    '機能：登録・更新ボタンクリック
    '引数：なし
    '戻り値：処理の成否（True:成功、False:失敗)
    '機能説明：入力が妥当であった場合、データベースの処理を行う
    '*************************************************************************************************
    Protected Overrides Function OnOkButton() As Boolean

        '必須入力
        If Me.chkGaki1.Checked = False AndAlso Me.chkGaki2.Checked = False AndAlso Me.chkGaki3.Checked = False Then
            ' At least one term must be checked; focus moves to the first checkbox so the user can
            ' correct the input.
            clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.E0001, "学期")
            Me.chkGaki1.Focus()
            Return False
        End If
        '必須入力
        If String.IsNullOrEmpty(Me.txtHyoka1.Text) AndAlso String.IsNullOrEmpty(Me.txtHyoka2.Text) AndAlso String.IsNullOrEmpty(Me.txtHyoka3.Text) Then
            ' At least one item text is required; otherwise HyokaKomoku would return an empty
            ' array and nothing would be added.
            clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.E0010, "評価項目")
            Me.txtHyoka1.Focus()
            Return False
        End If

        ' The limit check runs before the confirmation prompt and before any connection is opened,
        ' so an over-limit unit stops the save with no database work.
        If AddHyokaKomoku(True) = False Then
            Return False
        End If

        Dim vAns As DialogResult = clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Q010)
        If vAns = DialogResult.No Then
            ' Declining the confirmation sets the dialog result to Cancel while returning False.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Return False
        End If

        Try
            ComDB.DBGlobal.G_DB.Connect()
            Try
                ComDB.DBGlobal.G_DB.BeginTransaction()
                ' Write mode repeats the same term and unit loops as the check and stores the new
                ' rows through SetData; updateM_TANGEN_HOJO then writes them in the same
                ' transaction.
                AddHyokaKomoku(False)
                C_TCN.L_TC_TANGEN_HOJO.updateM_TANGEN_HOJO()
                ComDB.DBGlobal.G_DB.Commit()
            Catch ex As Exception
                ' A failure in adding or updating rolls back the transaction and rethrows, so the
                ' caller sees the error.
                ComDB.DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            ' Disconnect runs whether the commit succeeded or an exception is propagating.
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try

        ' The defaults are saved only after the unit auxiliary data has been committed, and in
        ' their own transaction, so a failure here does not undo the rows committed above.
        If ProcExecute() = False Then
            Return False
        End If

        Return True

    End Function

#End Region

#Region "private関数"

    '*************************************************************************************************
    '関数名：SetKantenCombo()
    '機能：観点コンボ値設定
    '引数：なし
    '戻り値：なし
    '*************************************************************************************************
    Private Sub SetKantenCombo()

        Dim vTC As ComTeacher.TC_SAIYO = C_TCN.L_TC_SAIYO.FindData(1, ComShare.GL.clsGlobal.G_SubjectCd)

        ' Clearing first keeps repeated calls from duplicating entries.
        Me.cmbKanten.Items.Clear()
        For Each vSYKanten As SY_KANTEN In DBGlobal.G_SY.L_SY_KANTEN.FindList(ComShare.GL.clsGlobal.G_SubjectCd)
            ' Only viewpoints whose PKantenCd and CKantenCd are both non-zero are offered.
            If vSYKanten.PKantenCd <> 0 AndAlso vSYKanten.CKantenCd <> 0 Then
                Me.cmbKanten.Items.Add(vSYKanten)
            End If
        Next
        If Me.cmbKanten.Items.Count > 0 Then
            Me.cmbKanten.SelectedIndex = 0
        End If

    End Sub

    '*************************************************************************************************
    '関数名：AddHyokaKomoku
    '機能：テーブルへの登録処理
    '引数：prmCheckOnly - 確認処理のみ行うか
    '戻り値：処理の成否（True:成功、False:失敗)
    '機能説明：別マスターへの登録処理を行う
    '*************************************************************************************************
    Private Function AddHyokaKomoku(prmCheckOnly As Boolean) As Boolean

        Dim vTanGenHojolList As List(Of ComTeacher.TC_TANGEN_HOJO)
        Dim vInfoIndex As Integer = 0
        Dim vSort As Integer = 0

        '項目
        Dim vItems As String() = Me.HyokaKomoku

        '学期
        For Each vSyGaki As SY_GAKI In DBGlobal.G_SY.L_SY_GAKI.FindList(DBGlobal.G_TC.D_TC_INFO.Gakisei)
            '学期の選択判定
            If Me.Gaki(vSyGaki.Gaki) = False Then
                ' Terms whose checkbox is not ticked are skipped, and only terms in the current
                ' term system's list are visited at all.
                Continue For
            End If

            '指定学期による単元情報を取得（学期の選択・ゼロ件チェックは行わない）
            For Each vTanGen As ComTeacher.TC_TANGEN In C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, vSyGaki.Gaki, G_SubjectCd)

                '単元区分が「通常」・「西暦」の場合、次の処理へ進む
                If vTanGen.TangenKbn.ToString = InputCharTypeExtend.ToID(clsCst.単元区分.通常) OrElse _
                    vTanGen.TangenKbn.ToString = InputCharTypeExtend.ToID(clsCst.単元区分.西暦) Then
                Else
                    ' Only units of the 通常 or 西暦 kind receive items; every other unit kind is
                    ' skipped in both modes.
                    Continue For
                End If

                '単元補助データを取得、件数を取得
                vTanGenHojolList = C_TCN.L_TC_TANGEN_HOJO.FindList(G_SubjectCd, vTanGen.TangenCd)
                If prmCheckOnly = True Then
                    ' A unit may hold at most 30 auxiliary rows after the addition: 27 existing
                    ' plus 3 items gives 30 and passes, while 28 existing plus 3 items gives 31
                    ' and stops with a message naming the unit.
                    If vTanGenHojolList.Count + vItems.Length > 30 Then
                        clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.E0288, vTanGen.TangenNm)
                        Return False
                    End If
                Else
                    vInfoIndex = 0
                    ' New rows sort after the existing ones: with 5 existing rows, three items get
                    ' sort numbers 6, 7 and 8.
                    vSort = vTanGenHojolList.Count + 1
                    For Each vItem As String In vItems
                        Dim vTanGenHojo As New ComTeacher.TC_TANGEN_HOJO
                        With vTanGenHojo
                            ' PK項目
                            .TeacherId = G_TeacherId
                            .Nen = G_Nen
                            .SubjectCd = G_SubjectCd
                            .TangenCd = vTanGen.TangenCd
                            .KantenCd = Me.KantenCd
                            ' RenNo is taken from GetMaxRenNo for each new row, per subject and
                            ' unit.
                            .RenNo = C_TCN.L_TC_TANGEN_HOJO.GetMaxRenNo(G_SubjectCd, vTanGen.TangenCd)

                            .Komoku = vItem
                            .Sort = vSort
                            ' Gengo receives vInfoIndex, which is reset to 0 for each unit.
                            .Gengo = vInfoIndex
                        End With
                        ' Rows are stored through SetData here; OnOkButton writes them afterward
                        ' with updateM_TANGEN_HOJO, inside its transaction.
                        C_TCN.L_TC_TANGEN_HOJO.SetData(vTanGenHojo)
                        vSort += 1
                    Next
                End If
            Next 'Next 単元
        Next 'Next 学期

        '8)　成功
        Return True

    End Function

    '*************************************************************************************************
    '関数名：ProcExecute()
    '機能：テーブルへの登録処理
    '引数：なし
    '戻り値：処理の成否（True:成功、False:失敗)
    '機能説明：テーブルへの登録処理を行う
    '*************************************************************************************************
    Private Function ProcExecute() As Boolean

        Try

            ComDB.DBGlobal.G_DB.Connect()

            Try

                ComDB.DBGlobal.G_DB.BeginTransaction()

                '各データクラスへのセットを行う
                Dim vTcPrint As ComTeacher.TC_PRINT_DEFAULT = SetTC_PRINT_DEFAULT()
                ' The record built from the current screen state replaces the stored defaults
                ' keyed by the form name, and updateM_PRINT_DEFAULT writes them before the commit.
                ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(vTcPrint)
                ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()
                ComDB.DBGlobal.G_DB.Commit()
                Return True

            Catch ex As Exception

                'エラーならばロールバック
                ComDB.DBGlobal.G_DB.RollBack()
                ' Because the exception is rethrown after rollback, OnOkButton never reaches its
                ' True return.
                Throw

            End Try

        Finally

            ComDB.DBGlobal.G_DB.DisConnect(True)

        End Try

    End Function


    '*************************************************************************************************
    '関数名：SetTC_PRINT_DEFAULT
    '機能：TC_PRINT_DEFAULTデータクラスに値を反映する
    '引数：なし
    '戻り値：TC_PRINT_DEFAULTデータクラス
    '*************************************************************************************************
    Private Function SetTC_PRINT_DEFAULT() As ComTeacher.TC_PRINT_DEFAULT

        '2) 前回保存データを取得してデフォルト設定
        Dim vTC As ComTeacher.TC_PRINT_DEFAULT = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)

        ' The existing record for this form is modified rather than built fresh, so fields not set
        ' here keep their stored values.
        With vTC
            .TeacherId = ComShare.GL.clsGlobal.G_TeacherId
            .Title = Me.Name

            '学期
            If Me.chkGaki1.Checked = True Then
                ' Each term is stored as "1" or "0", the only two values Form_Shown acts on when
                ' restoring.
                .S01 = "1"
            Else
                .S01 = "0"
            End If
            If Me.chkGaki2.Checked = True Then
                .S02 = "1"
            Else
                .S02 = "0"
            End If
            If Me.chkGaki3.Checked = True Then
                .S03 = "1"
            Else
                .S03 = "0"
            End If

            Dim vSYKanten As SY_KANTEN = Me.cmbKanten.SelectedItem
            ' S04 records the subject, so that Form_Shown restores S05, the viewpoint code, only
            ' for the same subject.
            .S04 = G_SubjectCd.ToString
            .S05 = vSYKanten.KantenCd.ToString

        End With

        Return vTC

    End Function


#End Region

End Class
