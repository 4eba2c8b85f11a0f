' When the form loads, it fills the message label with fixed guidance text that includes the
' current year from clsGlobal.G_Nendo.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports ComControl.ComHimaSubFormA
Imports ComShare.GL


Public Class F_SIDO_LINK
    ''' <summary>
    ''' This is True only while ProcInit runs during load, and it is reset in Finally even if
    ''' initialisation throws.
    ''' </summary>
    Private _LoadFlg As Boolean = False

#Region "フォーム自体のイベント"
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            _LoadFlg = True

            Call ProcInit()
        Finally
            _LoadFlg = False
        End Try
    End Sub
#End Region


#Region "初期処理"
    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcInit()

        ' The year is converted to full-width digits so it matches the surrounding full-width
        ' text.
        lblMsg.Text = "「ひまわり先生" & StrConv(clsGlobal.G_Nendo.ToString, VbStrConv.Wide) & "」は「ひまわり要録システム」" & vbCrLf & _
                        "と連携することにより指導要録の作成・印刷が可能です。" & vbCrLf & vbCrLf & _
                        "資料のご請求、詳しい機能については「ひまわりICTサポートデスク」までお問い合わせください。" & vbCrLf & vbCrLf & _
                        "ひまわりICTサポートデスク" & vbCrLf & _
                        "TEL０１２０－０００－０００(月～金 9:00～17:00)" & vbCrLf & _
                        "e-mail support@helpdesk.example"

    End Sub
#End Region

End Class
