' Collects print or Excel-output settings: report type, term or full year, output target, list
' option and a start/end attendance-number range. Settings are read from and written back to the
' TC_PRINT_DEFAULT record. On load, ProcInit sets the captions, works out the allowed number range
' from the class rows, applies the saved defaults and then calls ControlUse. Radio changes call
' ControlUse again, and Validating checks each number box. The OK button runs ProcExecute, which
' validates and then saves through SetTC_PRINT_DEFAULT. C_CL and TC_PRINT_DEFAULT must be set
' before the form loads, because ProcInit reads both without a Nothing check.
Option Strict On
Option Explicit On

Imports ComShare.GL.clsGlobal
Imports ComShare.MS.clsMsg

Public Class F_Where
    Inherits ComControl.ComHimaSubFormA

    '********************************************************
    '機能：  印刷範囲の指定画面
    '********************************************************

#Region " メンバー変数 "

    ''' <summary>
    ''' ProcInit looks up this class's student rows here to get the allowed number range.
    ''' </summary>
    Public Property C_CL As ComClass.CL = Nothing
    Public Property TC_PRINT_DEFAULT As ComTeacher.TC_PRINT_DEFAULT = Nothing
    Public Property TC_PRINT_DEFAULT_NAME As String = String.Empty

    ''' <summary>
    ''' True gives the print captions and icon; False gives the Excel-output ones.
    ''' </summary>
    Public Property PrintMode As Boolean = True

    Private _LoadFlg As Boolean = False
#End Region

#Region " フォーム"
    '************************************************************
    '機能：   フォームロード時処理
    '************************************************************
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            _LoadFlg = True
            '機能：フォーム初期化処理
            Call ProcInit()
        Finally
            _LoadFlg = False
        End Try
    End Sub

#End Region


#Region " コントロール "
    '************************************************************
    '機能：   コントロールのvalidating
    '************************************************************
    Private Sub ComNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtMeiboNo1.Validating, txtMeiboNo2.Validating

        'フォーカスの移ったコントロール名をもとにチェック
        Dim txtObj As ComControl.ComNumber = DirectCast(sender, ComControl.ComNumber)
        ' Both boxes run the same check; matching on the control name tells ProcInit's shared
        ' handler which box lost focus.
        Select Case txtObj.Name

            Case Me.txtMeiboNo1.Name

                ' In a single-line If, the statements joined by colons all run only when the check
                ' fails, and setting Cancel keeps focus in the box.
                If checkMeiboNo(txtMeiboNo1) = False Then e.Cancel = True : Exit Sub

            Case Me.txtMeiboNo2.Name

                If checkMeiboNo(txtMeiboNo2) = False Then e.Cancel = True : Exit Sub

        End Select

    End Sub

    '************************************************************
    '機能：   報告書の種類選択時 イベント
    '************************************************************
    Private Sub rdbReport_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdbReport1.CheckedChanged, rdbReport2.CheckedChanged
        Call ControlUse()
    End Sub
    '************************************************************
    '機能：   出力対象 イベント
    '************************************************************
    Private Sub rdbJido_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdbJido1.CheckedChanged, rdbJido2.CheckedChanged
        Call ControlUse()
    End Sub
    '********************************************************
    '機能：   実行ボタン 親クラスメソッドオーバーライド
    '********************************************************
    Protected Overrides Function OnOkButton() As Boolean

        '機能：実行
        Return ProcExecute()

    End Function


#End Region

#Region "ユーザー定義関数"

    '********************************************************
    '機能：   出席番号のチェック（必須、範囲）
    '戻り値:  エラーの時 False
    '********************************************************
    Private Function checkMeiboNo(txtObj As ComControl.ComNumber) As Boolean


        If String.IsNullOrEmpty(txtObj.Text) = True Then
            Call ShowMessage(Me, メッセージID.M02_MSG004, "出席番号")
            Return False
        End If

        ' MinValue and MaxValue come from ProcInit; for example, with roster numbers 3 to 28, an
        ' entry of 30 shows the out-of-range message.
        If CInt(txtObj.Text) < txtObj.MinValue OrElse txtObj.MaxValue < CInt(txtObj.Text) Then
            Call ShowMessage(Me, メッセージID.M03_MSG004, "出席番号")
            Return False
        End If

        Return True
    End Function

    '********************************************************
    '機能：   出席番号範囲のチェック（必須、範囲）
    '戻り値:  エラーの時 False
    '********************************************************
    Private Function checkMeiboNoHani() As Boolean
        'それぞれ入力されていないとエクセル側がエラーになる
        If String.IsNullOrEmpty(txtMeiboNo1.Text) = False AndAlso String.IsNullOrEmpty(txtMeiboNo2.Text) = False Then

            ' Equal values pass (5 to 5), but a reversed range fails (7 to 5); if either box is
            ' empty, the earlier per-box check reports it instead.
            If CInt(txtMeiboNo2.Text) < CInt(txtMeiboNo1.Text) Then
                Call ShowMessage(Me, メッセージID.M03_MSG004, "出席番号")
                Return False
            End If
        End If

        Return True
    End Function
    '********************************************************
    '機能：   実行時のチェック
    '戻り値:  エラーの時 False
    '********************************************************
    Private Function checkInputExecute() As Boolean

        ' Only enabled boxes are checked, which is only when rdbJido2 is selected; otherwise their
        ' text is not validated but is still saved by SetTC_PRINT_DEFAULT.
        If txtMeiboNo1.Enabled = True Then
            If Me.checkMeiboNo(txtMeiboNo1) = False Then txtMeiboNo1.Focus() : Return False
        End If
        If txtMeiboNo2.Enabled = True Then
            If Me.checkMeiboNo(txtMeiboNo2) = False Then txtMeiboNo2.Focus() : Return False
        End If

        ' The order check runs only after both single-box checks have passed, so both values are
        ' known to be present and in range.
        If txtMeiboNo1.Enabled = True AndAlso txtMeiboNo2.Enabled = True Then
            If Me.checkMeiboNoHani() = False Then txtMeiboNo1.Focus() : Return False
        End If

        Return True
    End Function

    '************************************************************
    '機能：   画面初期化処理
    '************************************************************
    Private Sub ProcInit()


        If PrintMode = True Then

            Me.IconImage = "アイコン_印刷"
            Me.TitleString = "印刷の設定"
            Me.pnlFnc.Title = "印刷の形式"
        Else

            Me.IconImage = "アイコン_Excel出力"
            Me.TitleString = "出力の設定"
            Me.pnlFnc.Title = "出力の形式"

        End If


        ''出席番号の範囲
        Dim MenboFStr As Integer = -1

        Dim MenboTStr As Integer = -1

        ' Rows with TenFlg = 1 are skipped, so for numbers 2, 5 and 9 with 5 flagged, the range
        ' still works out to 2 to 9.
        For Each row As ComClass.JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)

            ''出席番号の範囲がある場合は最大最小を決める
            If row.TenFlg <> 1 Then
                If MenboFStr = -1 OrElse row.MeiboNo < MenboFStr Then
                    MenboFStr = row.MeiboNo
                End If
            End If
            If row.TenFlg <> 1 Then
                ' Each qualifying row with a larger number replaces the upper bound, so it ends as
                ' the largest qualifying number.
                If MenboFStr = -1 OrElse MenboTStr < row.MeiboNo Then
                    MenboTStr = row.MeiboNo
                End If
            End If
        Next

        ''出席番号の範囲がある場合は設定
        If MenboFStr <> -1 Then
            ' If no row qualifies, both bounds stay -1 and the controls keep whatever Min/Max they
            ' already had.
            txtMeiboNo1.MinValue = MenboFStr
            txtMeiboNo2.MinValue = MenboFStr
        End If
        If MenboTStr <> -1 Then
            txtMeiboNo1.MaxValue = MenboTStr
            txtMeiboNo2.MaxValue = MenboTStr
        End If

        '----------------------------------------
        '初期値表示
        '----------------------------------------
        '①報告書の種類
        Select Case TC_PRINT_DEFAULT.S01
            ' Any saved value other than "1" or "2" leaves the pair as the designer set it.
            Case "1" : rdbReport1.Checked = True
            Case "2" : rdbReport2.Checked = True
        End Select
        '②学期or通年
        Select Case TC_PRINT_DEFAULT.S02
            Case "1" : rdbKobetu1.Checked = True
            Case "2" : rdbKobetu2.Checked = True
        End Select
        '③出力区間(現在表示中/出席番号指定)
        Select Case TC_PRINT_DEFAULT.S03
            Case "1" : rdbJido1.Checked = True
            Case "2" : rdbJido2.Checked = True
        End Select
        '④リスト 
        Select Case TC_PRINT_DEFAULT.S04
            Case "1" : rdbAll1.Checked = True
            Case "2" : rdbAll2.Checked = True
        End Select

        '始
        If String.IsNullOrEmpty(TC_PRINT_DEFAULT.S05) = False _
            AndAlso MenboFStr <= CInt(TC_PRINT_DEFAULT.S05) AndAlso CInt(TC_PRINT_DEFAULT.S05) <= MenboTStr Then
            ' A saved start number is used only if it falls inside the derived range; with a range
            ' of 2 to 9, a saved "12" leaves the box untouched.
            Me.txtMeiboNo1.Value = TC_PRINT_DEFAULT.S05
        End If
        '終
        If String.IsNullOrEmpty(TC_PRINT_DEFAULT.S06) = False _
            AndAlso MenboFStr <= CInt(TC_PRINT_DEFAULT.S06) AndAlso CInt(TC_PRINT_DEFAULT.S06) <= MenboTStr Then
            Me.txtMeiboNo2.Value = TC_PRINT_DEFAULT.S06
        End If

        '画面制御
        Call ControlUse()

        'フォーカス制御
        Select Case True
            ' Select Case True runs only the first branch whose condition is True, so focus goes
            ' to whichever report type is selected.
            Case rdbReport1.Checked
                rdbReport1.Focus()
            Case rdbReport2.Checked
                rdbReport2.Focus()
        End Select

    End Sub

    '************************************************************
    '機能：   実行
    '************************************************************
    Private Function ProcExecute() As Boolean
        'チェック
        If Me.checkInputExecute() = False Then Return False

        ' Settings are saved only after every check passes; the Boolean result goes back to the
        ' base class through OnOkButton.
        Call SetTC_PRINT_DEFAULT()
        Return True
    End Function

    Private Sub ControlUse()

        '印刷区間（学期/通年）
        GrpKobetu.Enabled = rdbReport1.Checked
        ' Only the group that belongs to the selected report type can be edited, but the other
        ' group's selection is still written back when saving.
        GrpAll.Enabled = rdbReport2.Checked
        '出席番号N-N
        txtMeiboNo1.Enabled = rdbJido2.Checked
        ' The number boxes are usable only when output by attendance number (rdbJido2) is
        ' selected.
        txtMeiboNo2.Enabled = rdbJido2.Checked

    End Sub

    Private Sub SetTC_PRINT_DEFAULT()

        ' Teacher ID and title are set on the record each time, so the saved row belongs to the
        ' current teacher under the name given by the caller.
        TC_PRINT_DEFAULT.TeacherId = G_TeacherId
        'タイトル
        TC_PRINT_DEFAULT.Title = TC_PRINT_DEFAULT_NAME

        'ユーザー領域入力-------------------------------------------
        '①報告書の種類
        Select Case True
            Case rdbReport1.Checked
                TC_PRINT_DEFAULT.S01 = "1"
            Case rdbReport2.Checked
                TC_PRINT_DEFAULT.S01 = "2"
        End Select
        '②学期or通年
        Select Case True
            Case rdbKobetu1.Checked
                TC_PRINT_DEFAULT.S02 = "1"
            Case rdbKobetu2.Checked
                TC_PRINT_DEFAULT.S02 = "2"
        End Select
        '③出力区間(現在表示中/出席番号指定)
        Select Case True
            Case rdbJido1.Checked
                TC_PRINT_DEFAULT.S03 = "1"
            Case rdbJido2.Checked
                TC_PRINT_DEFAULT.S03 = "2"
        End Select
        '④リスト 
        Select Case True
            Case rdbAll1.Checked
                TC_PRINT_DEFAULT.S04 = "1"
            Case rdbAll2.Checked
                TC_PRINT_DEFAULT.S04 = "2"
        End Select
        '出席番号の範囲
        TC_PRINT_DEFAULT.S05 = txtMeiboNo1.Text
        TC_PRINT_DEFAULT.S06 = txtMeiboNo2.Text

        'データ登録
        ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(Me._TC_PRINT_DEFAULT)
    End Sub

#End Region

End Class
