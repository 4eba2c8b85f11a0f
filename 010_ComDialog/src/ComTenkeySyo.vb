''' <summary>
''' A floating ten-key pad that turns its button clicks into events for a host form. Score buttons
''' raise TokutenSet with the clicked button's Tag text. The all-set and clear buttons raise
''' AllTokutenSet with ○, × or an empty string. Other buttons raise previous, next and absence
''' events. When P_評価 is False, the ABC row is hidden on first show and the rest of the layout
''' shifts up to fill the gap.
''' </summary>
Public Class ComTenkeySyo
    Inherits ComControl.ComHimaSubForm

    ''' <summary>
    ''' 点を１つセットするイベント
    ''' </summary>
    Event TokutenSet(ByVal sender As Object, ByVal e As ComTenkeySyoEventArgs)

    Event PrevJido(ByVal sender As Object, ByVal e As EventArgs)

    Event NextJido(ByVal sender As Object, ByVal e As EventArgs)

    Event AllTokutenSet(ByVal sender As Object, ByVal e As ComTenkeySyoEventArgs)

    Event KessekiSet(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Set this before the form is shown, because OnShown reads it only once to decide the layout.
    ''' </summary>
    Property P_評価 As Boolean = True            'True:ABC  False:〇×

    '寸法調整
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)

        If P_評価 = False Then
            ' Example: if btnHyokaA.Top is 10 and btnAllA.Top is 50, Offset is -40, so every
            ' listed button, the panel and the form height all move up or shrink by 40.
            Dim Offset As Integer = btnHyokaA.Top - btnAllA.Top
            'ＡＢＣボタンを非表示
            btnHyokaA.Visible = False
            btnHyokaB.Visible = False
            btnHyokaC.Visible = False
            'その他のボタンを上に移動
            Dim f_btn As ComControl.ComButton
            For Each f_btn In New ComControl.ComButton() {btnAllA, btnAllC, btn9, btn8, btn7, btn6, btn5, btn4, _
                                      btn3, btn2, btn1, btnKetsu, btnClear}
                With f_btn
                    .Top += Offset
                End With
            Next
            'パネルを上に移動
            With pnlBottom
                .Top += Offset
            End With
            'マウス用のテンキーサイズ
            Me.Height += Offset
        End If
    End Sub

    Private Sub btnPreJido_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreJido.Click
        RaiseEvent PrevJido(Me, EventArgs.Empty)
    End Sub

    Private Sub btnNxtJido_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNxtJido.Click
        RaiseEvent NextJido(Me, EventArgs.Empty)
    End Sub

    Private Sub btnTokuten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btnA.Click, btnB.Click, btnC.Click, btnHyokaA.Click, btnHyokaB.Click, btnHyokaC.Click
        ' Each handled button's Tag must hold a String, since DirectCast fails for any other type.
        Dim btn As ComControl.ComButton = CType(sender, ComControl.ComButton)
        Dim Args As New ComTenkeySyoEventArgs(DirectCast(btn.Tag, String))
        RaiseEvent TokutenSet(Me, Args)
    End Sub

    Private Sub btnAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAllA.Click, btnAllC.Click, btnClear.Click
        Dim Tokuten As String = String.Empty

        ' btnClear falls to the Else branch, and its empty string tells the handler to clear every
        ' score.
        If sender Is btnAllA Then
            Tokuten = "○"
        ElseIf sender Is btnAllC Then
            Tokuten = "×"
        Else
            Tokuten = String.Empty
        End If

        Dim Args As New ComTenkeySyoEventArgs(Tokuten)
        RaiseEvent AllTokutenSet(Me, Args)
    End Sub

    Private Sub btnKetsu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKetsu.Click
        RaiseEvent KessekiSet(Me, EventArgs.Empty)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub SetStartPosition(ByVal objFrm As ComControl.ComHimaFormB)

        Dim pntBtnClose As Point
        pntBtnClose = objFrm.PointToScreen(objFrm.btnClose.Location)

        Me.StartPosition = FormStartPosition.Manual

        ' The pad sits right of the owner but is clamped inside the primary working area; owner
        ' Left 800 and Width 600 give 1400, and with a 1920 working width and a 300-wide pad the
        ' limit is 1620, so Left becomes 1400.
        Dim PosX As Integer = objFrm.Left + objFrm.Width
        Dim ScreenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
        Me.Left = Math.Min(PosX, ScreenWidth)

        ' The Top uses the close button's screen position, so the pad opens 10 pixels below it.
        Me.Top = pntBtnClose.Y + objFrm.btnClose.Height + 10
    End Sub
End Class
