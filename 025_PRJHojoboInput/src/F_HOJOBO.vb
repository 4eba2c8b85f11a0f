Imports ComDB.DBGlobal
Imports ComShare.GL

''' <summary>
''' 補助簿（メニュー「補助簿入力」）。補助簿一覧の観点別・単元別を選んで開く。
''' </summary>
Public Class F_HOJOBO
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>開いたメニュー（一覧の画面にも渡す）</summary>
    Public Property MenuNo As ComShare.CS.clsCst.メニューNO

    ''' <summary>補助簿の既定の項目（固定DB）。一覧から開く補助簿の設定が使う。</summary>
    Private P_FX_KANTEN_HOJO As ComTangen.LIST_FX_KANTEN_HOJO = Nothing

    ''' <summary>先生・学級のデータ（一覧の画面はサブ画面なので、ここで作って渡す）</summary>
    Private C_TCN As ComTeacher.TCN = Nothing
    Private C_CL As ComClass.CL = Nothing

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub F_HOJOBO_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim CL_DB As New ComLib.DB.clsDB
        Try
            CL_DB.Connect(Path.P_FixPass, False)
            P_FX_KANTEN_HOJO = New ComTangen.LIST_FX_KANTEN_HOJO(CL_DB)
        Finally
            CL_DB.DisConnect(True)
        End Try

        Try
            G_DB.Connect()
            C_TCN = New ComTeacher.TCN(MenuNo, G_DB, G_SY, G_TC, clsGlobal.G_TeacherId, clsGlobal.G_Nen, False, True)
            C_CL = New ComClass.CL(G_DB, G_SY, G_TC, C_TCN, clsGlobal.G_TeacherId, clsGlobal.G_ClassId, MenuNo)
        Finally
            G_DB.DisConnect(True)
        End Try

        ' 選ぶのはボタンで、OK はない
        btnOK.Visible = False

    End Sub

    ''' <summary>
    ''' 補助簿一覧【観点別】
    ''' </summary>
    Private Sub btnSheet1_Click(sender As Object, e As EventArgs) Handles btnSheet1.Click
        Me.Visible = False
        Using F As New F_HojoboSheet1
            F.P_FX_KANTEN_HOJO = Me.P_FX_KANTEN_HOJO
            F.C_TCN = Me.C_TCN
            F.C_CL = Me.C_CL
            F.MenuNo = Me.MenuNo
            F.SubMenuNo = Me.MenuNo
            F.ShowDialog(Me.Owner)
        End Using
        Me.Visible = True
    End Sub

    ''' <summary>
    ''' 補助簿一覧【単元別】
    ''' </summary>
    Private Sub btnSheet2_Click(sender As Object, e As EventArgs) Handles btnSheet2.Click
        Me.Visible = False
        Using F As New F_HojoboSheet2
            F.P_FX_KANTEN_HOJO = Me.P_FX_KANTEN_HOJO
            F.C_TCN = Me.C_TCN
            F.C_CL = Me.C_CL
            F.MenuNo = Me.MenuNo
            F.SubMenuNo = Me.MenuNo
            F.ShowDialog(Me.Owner)
        End Using
        Me.Visible = True
    End Sub

End Class
