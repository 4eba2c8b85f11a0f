''' <summary>
''' Fits the form to the primary screen's working area when it is first shown, then places pnlBase
''' inside the border and title area above pnlBottom and resizes the panels before the base Shown
''' handling runs.
''' </summary>
Public Class ComHimaSubFormW

    Inherits ComHimaSubFormA

    Protected Overrides Sub OnShown(e As System.EventArgs)


        If Me.DesignMode Then
            'デザインモードではリサイズ処理を呼び出さない（不具合対応）
            '2015/11/26 不具合対応
            MyBase.OnShown(e)
            Exit Sub

        End If

        ' タイトルバー・枠を含むサイズが作業領域に比べ大きい時
        ' 作業領域いっぱいになるようリサイズ
        If Me.Size.Width > Screen.PrimaryScreen.WorkingArea.Width OrElse _
            Me.Size.Height > Screen.PrimaryScreen.WorkingArea.Height Then
            ' Each side is clamped on its own, so a 1200x700 form in a 1024x740 working area
            ' becomes 1024x700.
            Me.Size = New Size( _
                    Math.Min(Me.Size.Width, Screen.PrimaryScreen.WorkingArea.Width), _
                    Math.Min(Me.Size.Height, Screen.PrimaryScreen.WorkingArea.Height))
        End If

        ' ベースパネル位置／大きさの設定
        pnlBase.Location = New Point(BorderWidth, TitleHeight)
        ' The height leaves room for pnlBottom below, so it must be sized before this step.
        pnlBase.Size = New Size(Me.Size.Width - BorderWidth * 2, _
                                Me.Size.Height - TitleHeight - BorderWidth _
                                - pnlBottom.Size.Height)

        '上下ボタンと直下パネル(pnlTop,pnlBottom)のリサイズ
        ResizePanel()

        ' The base call comes last, so Shown handlers see the final layout.
        MyBase.OnShown(e)
    End Sub
End Class
