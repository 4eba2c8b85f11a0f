' Builds the print-default records this chart form saves and defines holder classes for its chart
' controls. One record holds this form's own display checkboxes and a second holds the
' simplified-display checkbox under a separate title. Each subject's labels and picture boxes are
' grouped for viewpoint rows, yearly rows, summary and chart images. A plain record carries one
' viewpoint's name, rating and learning status.
Imports System.Data.SqlClient
Imports ComDB
Imports ComDB.clsDB
Imports ComTeacher
Imports ComTeacher.ClsTC
Imports ComTeacher.Template.clsTP
Imports ComChart
Imports ComDialog
Imports ComShare.clsGL
Imports ComReport.clsRpt
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.PageReportModel
Imports ComReport
Imports windows = Microsoft.VisualBasic
Imports ExcelCreator
Imports GrapeCity.ActiveReports.Rendering

Partial Public Class F_CHARTSINDAN
    Inherits ComControl.ComHimaFormC

#Region "印刷パラメーター設定"

    ''' <summary>
    ''' Returns two records: index 0 is this form's settings keyed by Me.Name, and index 1 is the
    ''' "F_DisplayKanitai" settings. Each is fetched with FindData and then stamped with the current
    ''' teacher id and title. Each checkbox becomes the string "1" when checked and "0" otherwise.
    ''' </summary>
    Private Function SetTC_PRINT_DEFAULT() As TC_PRINT_DEFAULT()
        Dim retTCPRINTDEFAULT() As TC_PRINT_DEFAULT
        ' ReDim with upper bound 1 gives exactly the two slots filled below.
        ReDim retTCPRINTDEFAULT(1)

        Dim mnrlTCPRINTDEFAULT As TC_PRINT_DEFAULT
        mnrlTCPRINTDEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        With mnrlTCPRINTDEFAULT
            .TeacherId = ComShare.GL.clsGlobal.G_TeacherId
            .Title = Me.Name

            If Me.chkDisp1.Checked = True Then
                .S01 = "1"
            Else
                .S01 = "0"
            End If
            If Me.chkDisp3.Checked = True Then
                .S03 = "1"
            Else
                .S03 = "0"
            End If
        End With

        Dim mnrlKanitai As TC_PRINT_DEFAULT
        ' The simplified-display flag is stored under its own title rather than Me.Name, so it is
        ' fetched and returned as a separate record.
        mnrlKanitai = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("F_DisplayKanitai")
        With mnrlKanitai
            .TeacherId = ComShare.GL.clsGlobal.G_TeacherId
            .Title = "F_DisplayKanitai"

            If Me.chkKanitai.Checked = True Then
                .S01 = "1"
            Else
                .S01 = "0"
            End If
        End With

        retTCPRINTDEFAULT(0) = mnrlTCPRINTDEFAULT
        retTCPRINTDEFAULT(1) = mnrlKanitai

        Return retTCPRINTDEFAULT
    End Function

    ''' <summary>
    ''' Forwards the change to chkKanitai_CheckedChnaged, which holds the response logic.
    ''' </summary>
    Private Sub chkKanitai_CheckedChanged(sender As Object, e As EventArgs) Handles chkKanitai.CheckedChanged
        chkKanitai_CheckedChnaged()
    End Sub

#End Region

#Region "グラフ描画"

    Public Class SubjectControls
        Public KantenControls As List(Of KantenControls) = Nothing '観点別コントロール
        Public NenkanControls As List(Of NenkanControls) = Nothing '年間評定コントロール
        Public Sohyo As Label '総評コントロール
        Public GakiChart As PictureBox '学期評定チャートコントロール
        Public NenkanChart() As PictureBox '年間評定チャートコントロール
        Public NenkanHyoka As Label '年間評定観点別評価
    End Class

    Public Class KantenControls
        Public KantenName As Label '観点
        Public Hyoka As Label '評価
        Public Gakusyu As Label '学習状況
    End Class

    Public Class NenkanControls
        Public KantenName As Label '観点
        Public Hyoka() As Label '評価
    End Class

    Public Class KantenData
        Public KantenNm As String = String.Empty '観点IDをもとに検索した観点名
        Public Hyoka As String = String.Empty '評価
        Public Gakusyu As String = String.Empty '学習状況
        Public DataSet As Boolean = False
    End Class


#End Region

End Class
