' Edits four descending thresholds (A to D) that split a score range into ranks B to E for the
' year in ComShare.GL.clsGlobal.G_Nen, then stores each rank's upper limit. ProcInit loads each
' rank's stored Upper and shows Upper+1 in the text box of the rank above. ControlTokuten keeps
' each read-only label equal to the neighbouring box minus one. checkA to checkD run when a box is
' validated and again, in order, from OK. SetSY_TAIRYOKU2 writes the label values back as each
' rank's Upper, so saving requires all four boxes to be filled and strictly decreasing.
Imports ComControl.clsComSub
Imports ComControl.clsComSub.TypeMessage
Imports ComShare.clsUtil
Imports ComDB.DBGlobal
Imports TaldeLix.SY_TAIRYOKU2
Imports ComShare.MS.clsMsg

Public Class F_SetKijun

    ''' <summary>
    ''' True only while Form_Load is running ProcInit; the Finally block resets it even if loading
    ''' throws.
    ''' </summary>
    Private _LoadFlg As Boolean = False

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            _LoadFlg = True

            ' 初期処理
            ProcInit()

        Finally
            _LoadFlg = False
        End Try

    End Sub

    '-----------------------------------------------------------
    ' バリデート
    '-----------------------------------------------------------
    Private Sub ComNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtUpperD.Validating, txtUpperC.Validating, txtUpperB.Validating, txtUpperA.Validating

        ' All four handled controls are ComNumber, so the cast holds; the branch is chosen by
        ' comparing control names.
        Dim txtObj As ComControl.ComNumber = DirectCast(sender, ComControl.ComNumber)

        Select Case txtObj.Name
            Case txtUpperA.Name
                ' Setting e.Cancel keeps focus in the box until its value passes, so labels are
                ' never recomputed from an out-of-order value.
                If Not checkA(txtObj) Then e.Cancel = True
            Case txtUpperB.Name
                If Not checkB(txtObj) Then e.Cancel = True
            Case txtUpperC.Name
                If Not checkC(txtObj) Then e.Cancel = True
            Case txtUpperD.Name
                If Not checkD(txtObj) Then e.Cancel = True
        End Select
    End Sub

    '-----------------------------------------------------------
    ' ＯＫボタン押下処理
    '-----------------------------------------------------------
    Protected Overrides Function OnOkButton() As Boolean

        ' Returning False keeps the form open with focus on the first failing box; True follows a
        ' completed save.
        Return ProcExecute()

    End Function

#Region "チェック処理"

    '---------------------------------------------------------------------------------------
    '   機能:   上占有率の数値関係チェック（テキストボックス：A）
    '   引数:   txtObj - チェック対象テキストボックス
    ' 
    '   戻値:   True:問題なし、False:エラー
    '---------------------------------------------------------------------------------------
    Private Function checkA(ByVal txtObj As ComControl.ComNumber) As Boolean

        '1.全てのTEXTが入力されているかチェック（２．以降）
        If String.IsNullOrEmpty(txtObj.Text) Then

            ' An empty box is rejected before any comparison, because CInt on empty text would
            ' throw.
            ShowMessage(Me, メッセージID.E000_項目が指定されていません, "評価Ａ")
            Return False
        End If

        '2.数値関係をチェック。真値：tr CMCS002_IsNumberRelation
        If Not String.IsNullOrEmpty(txtUpperB.Text) Then
            ' A must be strictly greater than B, since an equal value is also rejected. For
            ' example, A=80 with B=80 fails, while A=80 with B=79 passes and gives B a one-point
            ' band (lblUpperB=79).
            If CInt(txtObj.Text) <= CInt(txtUpperB.Text) Then

                ShowMessage(Me, メッセージID.E102_若い数字を入れてください, "評価Ｂ")
                Return False

            End If
        End If

        '３．上占有率の数値再設定
        ControlTokuten()


        ' Reached only when the order holds, so the labels are recomputed from values already
        ' checked.
        Return True

    End Function
    '---------------------------------------------------------------------------------------
    '   機能:   上占有率の数値関係チェック（テキストボックス：B）
    '   引数:   txtObj - チェック対象テキストボックス
    ' 
    '   戻値:   True:問題なし、False:エラー
    '---------------------------------------------------------------------------------------
    Private Function checkB(ByVal txtObj As ComControl.ComNumber) As Boolean

        '1.全てのTEXTが入力されているかチェック（２．以降）
        If String.IsNullOrEmpty(txtObj.Text) Then

            ShowMessage(Me, メッセージID.E000_項目が指定されていません, "評価Ｂ")
            Return False
        End If

        '2.数値関係をチェック。真値：tr CMCS002_IsNumberRelation
        If Not String.IsNullOrEmpty(txtUpperC.Text) Then
            ' A middle box is compared with both neighbours; a neighbour that is still empty is
            ' skipped here and is caught when its own check runs.
            If CInt(txtObj.Text) <= CInt(txtUpperC.Text) Then

                ShowMessage(Me, メッセージID.E102_若い数字を入れてください, "評価Ｃ")
                Return False

            End If
        End If

        If Not String.IsNullOrEmpty(txtUpperA.Text) Then
            If CInt(txtUpperA.Text) <= CInt(txtObj.Text) Then

                ShowMessage(Me, メッセージID.E237_大きい数字を入れてください, "評価Ａ")
                Return False

            End If
        End If
        '３．上占有率の数値再設定
        ControlTokuten()


        Return True

    End Function
    '---------------------------------------------------------------------------------------
    '   機能:   上占有率の数値関係チェック（テキストボックス：C）
    '   引数:   txtObj - チェック対象テキストボックス
    ' 
    '   戻値:   True:問題なし、False:エラー
    '---------------------------------------------------------------------------------------
    Private Function checkC(ByVal txtObj As ComControl.ComNumber) As Boolean

        '1.全てのTEXTが入力されているかチェック（２．以降）
        If String.IsNullOrEmpty(txtObj.Text) Then

            ShowMessage(Me, メッセージID.E000_項目が指定されていません, "評価Ｃ")
            Return False
        End If

        '2.数値関係をチェック。真値：tr CMCS002_IsNumberRelation
        If Not String.IsNullOrEmpty(txtUpperD.Text) Then
            ' C must exceed D; D is the lowest box and has only this one neighbour to check.
            If CInt(txtObj.Text) <= CInt(txtUpperD.Text) Then

                ShowMessage(Me, メッセージID.E102_若い数字を入れてください, "評価Ｄ")
                Return False

            End If
        End If
        If Not String.IsNullOrEmpty(txtUpperB.Text) Then
            If CInt(txtUpperB.Text) <= CInt(txtObj.Text) Then

                ShowMessage(Me, メッセージID.E237_大きい数字を入れてください, "評価Ｂ")
                Return False

            End If
        End If

        '３．上占有率の数値再設定
        ControlTokuten()


        Return True

    End Function
    '---------------------------------------------------------------------------------------
    '   機能:   上占有率の数値関係チェック（テキストボックス：D）
    '   引数:   txtObj - チェック対象テキストボックス
    ' 
    '   戻値:   True:問題なし、False:エラー
    '---------------------------------------------------------------------------------------
    Private Function checkD(ByVal txtObj As ComControl.ComNumber) As Boolean

        '1.全てのTEXTが入力されているかチェック（２．以降）
        If String.IsNullOrEmpty(txtObj.Text) Then

            ShowMessage(Me, メッセージID.E000_項目が指定されていません, "評価Ｄ")
            Return False
        End If

        '2.数値関係をチェック。真値：tr CMCS002_IsNumberRelation
        If Not String.IsNullOrEmpty(txtUpperC.Text) Then
            ' D is only compared upward, with no lower bound, so any value below C passes.
            If CInt(txtUpperC.Text) <= CInt(txtObj.Text) Then

                ShowMessage(Me, メッセージID.E237_大きい数字を入れてください, "評価Ｃ")
                Return False

            End If
        End If
        '３．上占有率の数値再設定
        ControlTokuten()


        Return True

    End Function


    '-----------------------------------------------------------------------------------
    ' 機能   : 入力チェック（全体チェック）
    ' 返り値 : True（エラーなし）/False（エラーがある）
    '-----------------------------------------------------------------------------------
    Private Function checkInputExecute() As Boolean

        'checkA
        If Not checkA(txtUpperA) Then
            ' The checks run from A to D and stop at the first failure, so only one message is
            ' shown per OK press.
            txtUpperA.Focus()
            Return False
        End If
        '   [メッセージ]
        '     評価Ａの設定は若い数字を入れてください。
        '     評価Ａの設定は大きい数字を入れてください。

        'checkB
        If Not checkB(txtUpperB) Then
            txtUpperB.Focus()
            Return False
        End If
        '   [メッセージ]
        '     評価Ｂの設定は若い数字を入れてください。
        '     評価Ｂの設定は大きい数字を入れてください。

        'checkC
        If Not checkC(txtUpperC) Then
            txtUpperC.Focus()
            Return False
        End If
        '   [メッセージ]
        '     評価Ｃの設定は若い数字を入れてください。
        '     評価Ｃの設定は大きい数字を入れてください。

        'checkD
        If Not checkD(txtUpperD) Then
            txtUpperD.Focus()
            Return False
        End If
        '   [メッセージ]
        '     評価Ｄの設定は若い数字を入れてください。
        '     評価Ｄの設定は大きい数字を入れてください。

        Return True

    End Function

#End Region


    '-----------------------------------------------------------------------------------
    ' 機能   : 初期処理
    '-----------------------------------------------------------------------------------
    Private Sub ProcInit()

        '①読込処理
        Dim L_TR As SY_TAIRYOKU2

        ' Each record's Rank decides which box and label it fills; ranks other than B to E are
        ' ignored, and a box with no matching record keeps its designer text.
        For Each L_TR In G_SY.L_SY_TAIRYOKU2.FindList(ComShare.GL.clsGlobal.G_Nen)
            Select Case L_TR.Rank
                Case "B"
                    ' When the stored Upper converts to a non-empty value, the box for the rank
                    ' above starts one higher. For example, a B Upper of 79 shows txtUpperA=80 and
                    ' lblUpperB=79.
                    If Not String.IsNullOrEmpty((gfncEmptyCnvInt(L_TR.Upper))) Then
                        txtUpperA.Text = L_TR.Upper + 1
                        lblUpperB.Text = L_TR.Upper
                    Else
                        ' With no usable Upper, both the box and the label are cleared, so checkA
                        ' will report the box as unspecified when OK is pressed.
                        txtUpperA.Text = String.Empty
                        lblUpperB.Text = String.Empty
                    End If
                Case "C"
                    If Not String.IsNullOrEmpty((gfncEmptyCnvInt(L_TR.Upper))) Then
                        txtUpperB.Text = L_TR.Upper + 1
                        lblUpperC.Text = L_TR.Upper
                    Else
                        txtUpperB.Text = String.Empty
                        lblUpperC.Text = String.Empty
                    End If
                Case "D"
                    If Not String.IsNullOrEmpty((gfncEmptyCnvInt(L_TR.Upper))) Then
                        txtUpperC.Text = L_TR.Upper + 1
                        lblUpperD.Text = L_TR.Upper
                    Else
                        txtUpperC.Text = String.Empty
                        lblUpperD.Text = String.Empty
                    End If
                Case "E"
                    If Not String.IsNullOrEmpty((gfncEmptyCnvInt(L_TR.Upper))) Then
                        txtUpperD.Text = L_TR.Upper + 1
                        lblUpperE.Text = L_TR.Upper
                    Else
                        txtUpperD.Text = String.Empty
                        lblUpperE.Text = String.Empty
                    End If
            End Select
        Next

        ' This recomputes all labels from the loaded boxes, so each label always equals its box
        ' minus one even if a stored value was missing.
        ControlTokuten()

        txtUpperA.Focus()
    End Sub


    '-----------------------------------------------------------------------------------
    ' 機能   : 総合評価設定を設定します
    '-----------------------------------------------------------------------------------

    Private Function ProcExecute() As Boolean
        '入力チェック
        If Not checkInputExecute() Then Return False

        ' This runs only after every box passed, which guarantees that all four labels hold
        ' numbers for the CInt calls in SetSY_TAIRYOKU2.
        SetSY_TAIRYOKU2()

        Return True

    End Function

    '-----------------------------------------------------------------------------------
    ' 機能   : 総合評価を再設定します
    '-----------------------------------------------------------------------------------
    Private Sub ControlTokuten()

        ' Each label is the upper limit of the next rank down: the threshold typed for the rank
        ' above, minus one. For example, txtUpperC=40 gives lblUpperD=39.
        If Not String.IsNullOrEmpty(txtUpperA.Text) Then
            lblUpperB.Text = CInt(txtUpperA.Text) - 1
        Else
            ' An empty box clears its label instead of leaving a stale limit.
            lblUpperB.Text = String.Empty
        End If
        If Not String.IsNullOrEmpty(txtUpperB.Text) Then
            lblUpperC.Text = CInt(txtUpperB.Text) - 1
        Else
            lblUpperC.Text = String.Empty
        End If
        If Not String.IsNullOrEmpty(txtUpperC.Text) Then
            lblUpperD.Text = CInt(txtUpperC.Text) - 1
        Else
            lblUpperD.Text = String.Empty
        End If
        If Not String.IsNullOrEmpty(txtUpperD.Text) Then
            lblUpperE.Text = CInt(txtUpperD.Text) - 1
        Else
            lblUpperE.Text = String.Empty
        End If

    End Sub

    Private Sub SetSY_TAIRYOKU2()
        ' The loop maps index 1 to 4 onto ranks E, D, C, B. The order of writes follows this
        ' mapping, not the order of the boxes on screen.
        For i As Integer = 1 To 4
            Dim rank As String = String.Empty

            Select Case i
                Case 1
                    rank = "E"
                Case 2
                    rank = "D"
                Case 3
                    rank = "C"
                Case 4
                    rank = "B"
            End Select

            ' The record is looked up by the current year and rank, and then overwritten field by
            ' field.
            Dim L_TR As SY_TAIRYOKU2 = G_SY.L_SY_TAIRYOKU2.FindData(ComShare.GL.clsGlobal.G_Nen, rank)

            ' Nen and Rank are set explicitly, so the record passed to SetData carries the current
            ' year and the rank from this loop.
            L_TR.Nen = ComShare.GL.clsGlobal.G_Nen
            L_TR.Rank = rank


            Select Case rank
                Case "B"
                    ' The label values are saved, not the boxes, so a B Upper of 84 comes from
                    ' txtUpperA=85.
                    L_TR.Upper = CInt(lblUpperB.Text)
                Case "C"
                    L_TR.Upper = CInt(lblUpperC.Text)
                Case "D"
                    L_TR.Upper = CInt(lblUpperD.Text)
                Case "E"
                    L_TR.Upper = CInt(lblUpperE.Text)
            End Select

            ' Each rank is handed to SetData separately, one record per pass of the loop.
            G_SY.L_SY_TAIRYOKU2.SetData(L_TR)

        Next

    End Sub

End Class
