' Edits the three diagnostic-sentence endings for evaluations A, B and C of the current subject.
' It also pushes them into each pupil's per-unit diagnostic text for self-made tests. ProcSearch
' fills the three boxes from the ending list, and ReflectBunmatsu copies the box text into the
' in-memory lists. ReflectBunmatsu runs before the subject changes and again inside SaveBunmatsu
' on close, which then writes both lists to the database in one transaction. _FocusIndex keeps the
' last-entered box so a reload puts focus back there.
Option Explicit On

Imports ComShare
Imports ComShare.GL
Imports ComShare.MS.clsMsg
Imports ComDB
Imports ComClass
Imports ComClass.CL
Imports ComTeacher
Imports ComControl

Public Class ComBunmatu

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' Stores the current edits in memory before the subject switches, then returns True so the
    ''' switch goes ahead.
    ''' </summary>
    Protected Overrides Function OnPreSubjectChanged() As Boolean
        Call ReflectBunmatsu()
        Return True
    End Function

    ''' <summary>
    ''' Closing goes ahead only when SaveBunmatsu returns True.
    ''' </summary>
    Protected Overrides Function OnCloseButton() As Boolean
        Return SaveBunmatsu()
    End Function

    Private Sub txtBunmatsu_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtBunmatsu1.Validating, txtBunmatsu2.Validating, txtBunmatsu3.Validating

        Dim txt As ComEdit = DirectCast(sender, ComEdit)

        ' Text over 74 by LenB is rejected with the 37 full-width character message, and
        ' cancelling keeps focus in the box.
        If clsUtil.LenB(txt.Text) > 74 Then
            ShowMessage(Me, メッセージID.全角文字以内, "全角３７")
            e.Cancel = True
        End If

    End Sub

    Private Sub txtBunmatsu_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
                    Handles txtBunmatsu1.KeyDown, txtBunmatsu2.KeyDown, txtBunmatsu3.KeyDown
        ' A plain Enter moves focus 1→2→3→1, while Shift+Enter and Ctrl+Enter are left to the
        ' control. Suppressing the key stops the box from also handling the Enter.
        If e.KeyCode = Keys.Enter AndAlso Not e.Shift AndAlso Not e.Control Then
            If sender Is txtBunmatsu1 Then
                txtBunmatsu2.Focus()
            ElseIf sender Is txtBunmatsu2 Then
                txtBunmatsu3.Focus()
            Else
                txtBunmatsu1.Focus()
            End If
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtBunmatsu3_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles txtBunmatsu3.PreviewKeyDown
        ' Tab on the third box wraps to the first, and IsInputKey marks Tab as input for the box,
        ' not normal form navigation.
        If e.KeyCode = Keys.Tab Then
            txtBunmatsu1.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private _LoadFlg As Boolean = False
    ''' <summary>
    ''' Index 0–2 of the box that last got focus, read by ProcSearch to restore focus after loading.
    ''' </summary>
    Private _FocusIndex As Integer = 0
    Private Sub txtBunmatsu1_Enter(sender As Object, e As EventArgs) Handles txtBunmatsu1.Enter
        _FocusIndex = 0
    End Sub
    Private Sub txtBunmatsu2_Enter(sender As Object, e As EventArgs) Handles txtBunmatsu2.Enter
        _FocusIndex = 1
    End Sub
    Private Sub txtBunmatsu3_Enter(sender As Object, e As EventArgs) Handles txtBunmatsu3.Enter
        _FocusIndex = 2
    End Sub

    Protected Overrides Sub ModuleInitialize()

        ' Class and grade selection are not used on this screen.
        cmbClass.Visible = False
        cmbGaki.Visible = False

    End Sub

    Protected Overrides Sub ProcSearch(Reason As 画面表示理由, ByVal ParamArray params() As Object)
        ' Each evaluation letter maps to one box: A→1, B→2, C→3.
        Dim tc_sindan_bunmatsuA As TC_SINDAN_BUNMATSU = C_TCN.L_TC_SINDAN_BUNMATSU.FindData(G_SubjectCd, "A")
        Dim tc_sindan_bunmatsuB As TC_SINDAN_BUNMATSU = C_TCN.L_TC_SINDAN_BUNMATSU.FindData(G_SubjectCd, "B")
        Dim tc_sindan_bunmatsuC As TC_SINDAN_BUNMATSU = C_TCN.L_TC_SINDAN_BUNMATSU.FindData(G_SubjectCd, "C")
        txtBunmatsu1.Text = tc_sindan_bunmatsuA.Bunmatsu
        txtBunmatsu2.Text = tc_sindan_bunmatsuB.Bunmatsu
        txtBunmatsu3.Text = tc_sindan_bunmatsuC.Bunmatsu
        Select Case _FocusIndex
            Case 0
                txtBunmatsu1.Focus()
            Case 1
                txtBunmatsu2.Focus()
            Case 2
                txtBunmatsu3.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' テーブルに反映する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReflectBunmatsu()

        Dim subjects() As String = {"A", "B", "C"}
        Dim bunmatsu() As String = {txtBunmatsu1.Text, txtBunmatsu2.Text, txtBunmatsu3.Text}


        '単元の情報を更新、単元の診断文を更新（自作テスト情報を更新時、自動的に変更）
        For Each rec_tangen As TC_TANGEN In C_TCN.L_TC_TANGEN.FindList(-1)
            '自作テストのみチェック
            If rec_tangen.JisakuFlg <> 1 Then
                Continue For
            End If
            ' For each pupil, the unit result's Hyoka picks which stored ending applies.
            For Each baseRec As JD_BASE In C_CL.L_JD_BASE.LIST
                Dim resultRec As JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.GetTangenInfo(C_CL, baseRec.JidoId, rec_tangen.Gaki, G_SubjectCd, rec_tangen.TangenCd)
                If Not String.IsNullOrEmpty(resultRec.Hyoka) Then
                    Dim bun_mat As TC_SINDAN_BUNMATSU = C_TCN.L_TC_SINDAN_BUNMATSU.FindData(G_SubjectCd, resultRec.Hyoka)
                    Dim joso_tan As JD_SINDAN_TAN = C_CL.L_JD_SINDAN_TAN.FindData(baseRec.JidoId, rec_tangen.TangenCd)
                    Dim sin_dan As String = rec_tangen.TangenNm & bun_mat.Bunmatsu
                    ' sin_dan is built from the stored ending, before these edits. Text is
                    ' rewritten when no pupil record exists or when it still equals that stored
                    ' form. For example, unit "X" with old ending "Y" matches "XY", so it gets the
                    ' new ending. Text that differs is kept.
                    If Not (String.IsNullOrEmpty(joso_tan.JidoId) = False AndAlso joso_tan.Sindanbun <> sin_dan) Then
                        Select Case resultRec.Hyoka
                            Case "A"
                                joso_tan.Sindanbun = rec_tangen.TangenNm & bunmatsu(0)
                            Case "B"
                                joso_tan.Sindanbun = rec_tangen.TangenNm & bunmatsu(1)
                            Case "C"
                                joso_tan.Sindanbun = rec_tangen.TangenNm & bunmatsu(2)
                        End Select
                    End If
                End If
            Next

        Next
        '診断文をテーブルに反映
        For index As Integer = 0 To 2
            Dim bunmatsuRec As TC_SINDAN_BUNMATSU = C_TCN.L_TC_SINDAN_BUNMATSU.FindData(G_SubjectCd, subjects(index))
            ' A SubjectCd of -1 counts as an unregistered ending. Its keys are filled in and it is
            ' added with SetData before its text is set.
            If bunmatsuRec.SubjectCd = -1 Then
                bunmatsuRec.TeacherId = G_TeacherId
                bunmatsuRec.SubjectCd = G_SubjectCd
                bunmatsuRec.Nen = G_Nen
                bunmatsuRec.Hyoka = subjects(index)
                C_TCN.L_TC_SINDAN_BUNMATSU.SetData(bunmatsuRec)
            End If
            bunmatsuRec.Bunmatsu = bunmatsu(index)
        Next index

    End Sub

    ''' <summary>
    ''' 登録処理。登録は1教科すべての情報を更新（登録すべき情報は1回のCall）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SaveBunmatsu() As Boolean

        ' Copies the box text into the lists first, so the updates below write the current edits.
        Call ReflectBunmatsu()

        Dim ret As Boolean = False
        Try
            G_DB.Connect()

            Try
                G_DB.BeginTransaction()

                C_TCN.L_TC_SINDAN_BUNMATSU.updateM_SINDAN_BUNMATSU()
                C_CL.L_JD_SINDAN_TAN.updateD_SINDAN_TAN()
                G_DB.Commit()
                ret = True
            Catch ex As Exception
                ' A failure undoes both table updates together and is rethrown to the caller.
                G_DB.RollBack()
                Throw
            End Try

        Finally
            ' Disconnects on success and on failure.
            G_DB.DisConnect(True)

        End Try

        Return ret

    End Function


End Class
