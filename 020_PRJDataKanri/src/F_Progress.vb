' Shows a progress dialog that starts the backup or restore operation itself when the window is
' activated and closes when that call returns. P_Start and P_Backup, set before showing, choose
' between no operation, BackupData with C_TC, or LocalToServer. The form passes itself to that
' call. SetTitle, MaximumValue and CountUp update the label and bar, each repainting immediately.
Imports ComShare.MS
Imports ComShare.VL
Imports ComShare.GL
Imports ComDB
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports GrapeCity.Win.Input
Imports ComControl.ComHimaButton
Imports ComControl.ComHimaEdit
Imports ComControl.ComHimaLabel
Imports ComTeacher
''' <summary>
''' プログレスバー
''' </summary>
''' <remarks></remarks>

Public Class F_Progress

    '========================================================================================
    ' コンストラクタ
    '========================================================================================
#Region "コンストラクタ"

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#End Region

    ''' <summary>
    ''' Passed only to the backup path; the restore path does not use it.
    ''' </summary>
    Public Property C_TC As ComTeacher.TC = Nothing
    ''' <summary>
    ''' True selects backup and False selects restore; it has an effect only while P_Start is True.
    ''' </summary>
    Public Property P_Backup As Boolean = True
    ''' <summary>
    ''' When False, the form closes on its first activation without running either operation.
    ''' </summary>
    Public Property P_Start As Boolean = True

    '========================================================================================
    ' イベントの定義
    '========================================================================================
#Region "イベントの定義"

    Protected Overrides Sub OnLoad(e As EventArgs)

        ' Runs the base load first; the title is then set to a fixed text followed by the year
        ' value from clsGlobal.
        MyBase.OnLoad(e)

        'タイトルバーの文字列をセット
        Me.TitleString = "ひまわり先生" & clsGlobal.G_Nendo.ToString

    End Sub


    Protected Overrides Sub OnActivated(e As EventArgs)
        If Me.P_Start = True Then
            'バックアップ処理開始
            If Me.P_Backup = True Then
                ' The operation runs synchronously inside the Activated handler, so the Close
                ' below waits until it returns.
                DataReadWrite.BackupData(C_TC, Me)
            Else 'リストア処理開始
                DataReadWrite.LocalToServer(Me)
            End If
        End If

        ' Runs on every path, including when P_Start is False, so the dialog never waits for user
        ' input.
        Me.Close()
    End Sub

#End Region


    Public Sub SetTitle(strTitle As String)
        Label1.Text = strTitle
    End Sub

    ''' <summary>
    ''' プログレスバーの最大値設定
    ''' </summary>
    ''' <value>最大値</value>
    ''' <remarks></remarks>
    Public WriteOnly Property MaximumValue()
        Set(ByVal value)

            'プログレスバーの初期化
            Me.pgsBar.Minimum = 0
            ' The untyped value is converted implicitly to the bar's numeric Maximum, and the bar
            ' is reset to 0.
            Me.pgsBar.Maximum = value
            Me.pgsBar.Value = 0
            'フォームの再描画
            Call Me.Refresh()

        End Set
    End Property

    ''' <summary>
    ''' プログレスバーのカウントアップ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CountUp()
        'カウントアップ
        If Me.pgsBar.Value < Me.pgsBar.Maximum Then
            ' Stops at Maximum; for example, with a maximum of 3, a fourth CountUp call leaves the
            ' bar at 3.
            Me.pgsBar.Value += 1
        End If

        '再描画
        Call Me.Refresh()

    End Sub

End Class
