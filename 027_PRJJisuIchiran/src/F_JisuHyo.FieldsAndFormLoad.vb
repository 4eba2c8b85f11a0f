' Holds the fields and load-time setup for the F_JisuHyo form. The print and Excel buttons pass
' straight through to ProcPrint and ProcExcel. ModuleInitialize runs three setup routines in a
' fixed order, and one of them fills panGlaff1 with a column of 40 blank subject labels.
Imports ComControl.ComDB
Imports ComControl.clsComDB
Imports GrapeCity.ActiveReports

Partial Public Class F_JisuHyo
    Inherits ComControl.ComHimaFormB

    '--- 共通処理 ---
    Private _LoadFlg As Boolean = False       'フォームロード処理済フラグ
    Private _FontSize As Single = -1          'コンボボックス、テキストフォントサイズ

    '----------------2020/09/04 ADD START
    Private EXL_TMP_FILE As String = "時数一覧表【クラス別】.xlsx"
    ''' <summary>
    ''' The {0} is a composite-format placeholder, so a value must be formatted into this name
    ''' before it is used as a file name.
    ''' </summary>
    Private EXL_SAVE_FILE As String = "時数一覧表【クラス別】_（{0}）.xlsx"
    Private strlblMonth() As String = {"Mlblhyou", "Mlblzissi", "Mlblnokori", "Mlblsintyoku", "Mlbltassei"}
    Private strlblGakki() As String = {"Glblhyou", "Glblzissi", "Glblnokori", "Glblsintyoku", "Glbltassei"}
    Private strlblNen() As String = {"Glblhyou", "Glblzissi", "Glblnokori", "Glblsintyoku", "Glbltassei"}
    ''' <summary>
    ''' These letters match the first character of the name prefixes in the label-name arrays above.
    ''' </summary>
    Private strInitialName() As String = {"M", "G", "N"}
    Private lstKamoku As List(Of Label) = New List(Of Label)

    Private WorkNen As Integer = 0

    '----------------2020/09/04 ADD END

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "イベント"

#Region "印刷クリック処理"
    Protected Overrides Sub OnPrintButton()
        ProcPrint()
    End Sub
#End Region

#Region "Excelクリック処理"
    Protected Overrides Sub OnExcelButton()

        ProcExcel()

    End Sub
#End Region

#End Region

#Region "フォームロード処理"

    Protected Overrides Sub ModuleInitialize()

        subSetClass()

        subSetlblSubject()
        subSetlblHyou()

    End Sub

    Private Sub subSetlblSubject()

        Try

            ' Builds 40 labels, named lblsbj0 through lblsbj39.
            For loopCnt As Integer = 0 To 39
                Dim shapeLabel As New Label
                With shapeLabel
                    .Name = "lblsbj" & CStr(loopCnt)
                    ' Each label is 24 high but spaced 23 apart, so neighbouring borders overlap
                    ' into one line. For example, label 2 sits at y=45.
                    .Location = New Point(-1, -1 + 23 * loopCnt)    '左上のポイントを指定
                    .Size = New Size(80, 24)    'サイズ指定
                    .BorderStyle = BorderStyle.FixedSingle      '枠線
                    .BackColor = Color.SkyBlue              '背景色の設定
                    .TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    .Text = ""
                End With
                panGlaff1.Controls.Add(shapeLabel)

            Next loopCnt

        Catch ex As Exception
            ' Throw on its own rethrows the exception with its original stack trace.
            Throw
        End Try

    End Sub

#End Region

End Class
