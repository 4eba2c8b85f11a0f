' Handles subject, grade and unit changes, the weighting radio buttons and the clear button on the
' supplementary-register settings form. Before a subject, grade or unit change takes effect,
' UpdateHojobo must return True. After that the unit combo is refilled or the screen is
' redisplayed through ProcSearch. P_TANGEN holds the last accepted unit and is used both to
' restore the combo and to decide whether clearing by unit is offered. _LoadFlag is raised around
' changes the code makes itself, so the event handlers skip them.
Imports ComTeacher
Imports ComDB.DBGlobal
Imports ComShare.MS
Imports ComShare.GL.clsGlobal


Partial Public Class F_SetteiHojobo
    Inherits ComControl.ComHimaFormC

#Region "変数宣言"

    Public Property P_FX_KANTEN_HOJO As ComTangen.LIST_FX_KANTEN_HOJO = Nothing
    ''' <summary>単元情報データ</summary>
    Public Property P_TANGEN As ComTeacher.TC_TANGEN = Nothing

#End Region

#Region "定数宣言"

    Private FIXED_ROWS As Integer = 1

    Private EXL_TMP_FILE As String = "補助簿の設定.xlsx"
    Private EXL_SAVE_FILE As String = "補助簿の設定・{0}年.xlsx"

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "初期処理"
    Protected Overrides Function OnPreSubjectChanged() As Boolean
        ' The result of UpdateHojobo is handed back to the base form's subject-change handling.
        Return UpdateHojobo()
    End Function
    Protected Overrides Sub OnPostSubjectChanged()
        TangenComboSet()
        ' The unit is reset after the combo is refilled, so no unit counts as chosen until the
        ' user picks one.
        P_TANGEN = Nothing
    End Sub

    Protected Overrides Sub OnFinishSubjectChanged()
        cmbTangen.Focus()
        ' Opens the unit list straight away so a unit can be picked for the new subject.
        cmbTangen.DroppedDown = True
    End Sub

    Protected Overrides Function OnPreGakiChanged() As Boolean
        Return UpdateHojobo()
    End Function
    Protected Overrides Sub OnPostGakiChanged()
        TangenComboSet()
        P_TANGEN = Nothing
    End Sub

#End Region


    ''' <summary>
    ''' 単元を変更したとき
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbTangen_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTangen.SelectedIndexChanged
        ' Skips selection changes made by the code, such as the revert below.
        If Me._LoadFlag = True Then Exit Sub

        ' If saving fails, the combo is set back to the last accepted unit with _LoadFlag raised,
        ' so this handler does not run again.
        If UpdateHojobo() = False Then
            Me._LoadFlag = True
            cmbTangen.SelectedItem = P_TANGEN
            Me._LoadFlag = False
            Exit Sub
        End If
        P_TANGEN = cmbTangen.SelectedItem
        Call ProcSearch(画面表示理由.再表示)

    End Sub

    Private Sub rdbOmomi1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbOmomi1.CheckedChanged
        If Me._LoadFlag = True Then Exit Sub

        ' Any answer other than No applies the defaults to rows 1 to 4. Find(...)(0) expects each
        ' txtTest and txtHojo control to exist.
        If clsMsg.ShowMessage(Me, clsMsg.メッセージID.孫の画面戻り) <> DialogResult.No Then

            For i As Integer = 1 To 4
                'レベルテスト
                Dim num_test As ComControl.ComNumber = Me.Controls.Find("txtTest" & i.ToString, True)(0)
                'ステップ補助値
                Dim num_hojo As ComControl.ComNumber = Me.Controls.Find("txtHojo" & i.ToString, True)(0)
                'アンドゥ用のコピーをクリア。
                Me.ClearControlUndoRedo(num_test)
                Me.ClearControlUndoRedo(num_hojo)
                ' Only rows with an enabled txtHojo get new values. With rdbOmomi1 checked they
                ' become 1 and 0.5; otherwise 0.5 and 0.5.
                If num_hojo.Enabled Then

                    If rdbOmomi1.Checked Then
                        num_test.Value = 1
                        num_hojo.Value = 0.5
                    Else
                        num_test.Value = 0.5
                        num_hojo.Value = 0.5
                    End If
                End If
            Next
        Else
            Me._LoadFlag = True
            ' Undoes the toggle. If rdbOmomi1 ends up unchecked, rdbOmomi2 is checked so that one
            ' option stays selected.
            rdbOmomi1.Checked = Not rdbOmomi1.Checked
            If rdbOmomi1.Checked = False Then
                rdbOmomi2.Checked = True
            End If
            Me._LoadFlag = False
        End If
    End Sub


    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        Call SetSaiyo()
        'クリアモード選択画面表示
        Using frm As New F_SetteiClear()
            ' Clearing by unit is only possible when a unit has been accepted.
            If P_TANGEN Is Nothing Then
                frm.TangenSelected = False
            Else
                frm.TangenSelected = True
            End If
            Dim val As DialogResult = frm.ShowDialog()
            If val = Windows.Forms.DialogResult.OK Then
                'クエリ実行
                Try
                    G_DB.Connect()

                    Try
                        G_DB.BeginTransaction()
                        ' Unit mode needs P_TANGEN to be set. The other mode clears every grade
                        ' returned by frm.Gaki, with an empty unit code.
                        If frm.ClearMode = F_SetteiClear.クリアモード.単元 Then
                            'レコード削除
                            C_TCN.L_TC_TANGEN_HOJO.TangenHojoClear(G_Gaki, G_SubjectCd, P_TANGEN.TangenCd)
                        Else
                            For Each gak As Integer In frm.Gaki
                                'レコード削除
                                C_TCN.L_TC_TANGEN_HOJO.TangenHojoClear(gak, G_SubjectCd, String.Empty)
                            Next
                        End If
                        ' All deletions commit together. Any failure rolls them all back and
                        ' rethrows, and Finally disconnects in both cases.
                        G_DB.Commit()
                    Catch ex As Exception
                        G_DB.RollBack()
                        Throw
                    End Try
                Finally
                    G_DB.DisConnect(True)
                End Try
                '再表示
                Call ProcSearch(画面表示理由.再表示)
            End If
        End Using



    End Sub

End Class
