Option Strict Off
Option Explicit On

Imports ComShare
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.MS.clsMsg
Imports ComDB.DBGlobal

Partial Public Class F_Menu
    Inherits ComControl.ComHimaForm

#Region "得点集計"

    ''' <summary>
    ''' Each launcher returning Boolean gives False only when the guard below turns it away, and
    ''' True once the opened screen has closed; nothing from that screen's own result comes back.
    ''' Example: a teacher for whom CheckGaikokugoOnly returns True sees MSG537, gets False, and no
    ''' screen is opened.
    ''' </summary>
    Private Function 小設問反応表_ＳＰ表() As Boolean
        ' The guard runs before G_Waiting is shown, so a refused launch leaves no waiting
        ' indicator on screen.
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Return False
        End If

        ' Refresh makes the waiting indicator paint at once, before the next screen is built on
        ' the same thread; nothing in these launchers hides it again.
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        ' Using disposes the screen after ShowDialog returns, which a modal form closed by the
        ' user does not do by itself.
        Using f As New PRJ_SPHyo.F_SPHyo
            ' MenuNo tells the opened screen which menu entry started it.
            f.MenuNo = clsCst.メニューNO._11_小設問反応表
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    ''' <summary>
    ''' Same guard, waiting indicator and modal pattern as the launcher above, here for F_PTest.
    ''' </summary>
    Private Function プレテスト得点集計表() As Boolean
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Return False
        End If

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_PTest.F_PTest
            f.MenuNo = clsCst.メニューNO.P_Pテスト集計表
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    Private Function クラス別得点集計表_単元別() As Boolean
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Return False
        End If

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_ClassTokuten.F_ClassTokuten
            f.MenuNo = clsCst.メニューNO.Kクラス別得点集計表
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    ''' <summary>
    ''' Unlike the guarded launchers this one has no CheckGaikokugoOnly check and returns nothing,
    ''' so it opens for every teacher.
    ''' </summary>
    Private Sub 学年成績一覧表()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_GakunenIchiran.F_GAKUNENICHIRAN
            f.MenuNo = clsCst.メニューNO.G学年成績一覧表
            f.ShowDialog(Me)
        End Using
    End Sub

#End Region

#Region "成績分析"

    Private Function 成績診断シート_観点別() As Boolean
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Return False
        End If

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        ' F_CHARTSINDAN gets no MenuNo, so it runs with whatever MenuNo it starts with.
        Using f As New PRJ_ChartSindan.F_CHARTSINDAN
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    Private Function 成績診断シート_単元別() As Boolean
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Return False
        End If

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        ' Both this launcher and the next open F_SINDAN; only this one sets MenuNo to S単元別診断.
        Using f As New PRJ_SINDAN.F_SINDAN
            f.MenuNo = clsCst.メニューNO.S単元別診断
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    Private Function 成績診断シート_観点別単元別() As Boolean
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Return False
        End If

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        ' Same F_SINDAN as above but with no MenuNo assigned, which is the only thing telling the
        ' two launches apart.
        Using f As New PRJ_SINDAN.F_SINDAN
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    Private Function 学習到達度シート() As Boolean
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Return False
        End If

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_Toutatsudo.F_Toutatsudo
            f.MenuNo = clsCst.メニューNO.G学習到達度シート
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    Private Function 年間成績推移シート() As Boolean
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Return False
        End If

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_NenkanSuii.F_NenkanSuii
            f.MenuNo = clsCst.メニューNO.N年間成績推移シート
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    Private Function 成績相関シート_プレテスト用() As Boolean
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Return False
        End If

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_Soukan.F_Soukan
            f.MenuNo = clsCst.メニューNO.S成績相関
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    ''' <summary>
    ''' The data is read before F_AyumiL opens, so the waiting indicator is already up during the
    ''' database work and GetTsutiDatas.
    ''' </summary>
    Private Sub 学習の記録()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        ' 学習の記録は通知表の作成の一覧画面：通知表の作成と同じく先生・クラスの情報と通知表の要素を揃えて渡す
        G_DB.Connect()
        ' TCN is built first because CL takes it; both get 通知表の作成 as their menu number rather than
        ' one of their own, and the connection is open only while the two constructors run.
        Dim tcn As New ComTeacher.TCN(clsCst.メニューNO.通知表の作成, G_DB, G_SY, G_TC, GL.clsGlobal.G_TeacherId, GL.clsGlobal.G_Nen, False, True)
        Dim cl As New ComClass.CL(G_DB, G_SY, G_TC, tcn, GL.clsGlobal.G_TeacherId, GL.clsGlobal.G_ClassId, clsCst.メニューNO.通知表の作成)
        G_DB.DisConnect(True)
        ' GetTsutiDatas runs after DisConnect and receives the same tcn and cl that the screen is
        ' later given.
        PRJ_TsutiSakusei.mdlInterface.GetTsutiDatas(GL.clsGlobal.G_Nen, GL.clsGlobal.G_Gaki, G_SY, G_TC, tcn, cl)

        Using f As New PRJ_Ayumi.F_AyumiL
            f.C_TCN = tcn
            f.C_CL = cl
            ' ExecMode picks the 通知表 start mode of F_AyumiL; C_TCN, C_CL and ExecMode are all set
            ' before ShowDialog.
            f.ExecMode = PRJ_Ayumi.F_AyumiL.起動モード.通知表
            f.ShowDialog(Me)
        End Using
    End Sub

#End Region

#Region "児童情報"

    ''' <summary>
    ''' Launchers written as Sub, like this one, give their caller no result at all.
    ''' </summary>
    Private Sub 出席簿出欠日別入力()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_Syusseki.F_Syusseki
            f.MenuNo = clsCst.メニューNO.出席簿出欠日別入力
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub 特活出欠行動の記録()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        ' 学習の記録と同じく先生・クラスの情報と通知表の要素を揃えて渡す
        G_DB.Connect()
        ' Same connection, TCN, CL and GetTsutiDatas sequence as in 学習の記録, in the same order.
        Dim tcn As New ComTeacher.TCN(clsCst.メニューNO.通知表の作成, G_DB, G_SY, G_TC, GL.clsGlobal.G_TeacherId, GL.clsGlobal.G_Nen, False, True)
        Dim cl As New ComClass.CL(G_DB, G_SY, G_TC, tcn, GL.clsGlobal.G_TeacherId, GL.clsGlobal.G_ClassId, clsCst.メニューNO.通知表の作成)
        G_DB.DisConnect(True)
        PRJ_TsutiSakusei.mdlInterface.GetTsutiDatas(GL.clsGlobal.G_Nen, GL.clsGlobal.G_Gaki, G_SY, G_TC, tcn, cl)

        ' F_AyumiSeikatsuL gets tcn and cl but no ExecMode.
        Using f As New PRJ_Ayumi.F_AyumiSeikatsuL
            f.C_TCN = tcn
            f.C_CL = cl
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub 総合的な学習の時間の記録()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_Sougou.F_SougouL
            ' メニューからは一覧だけを開くので、学級・先生のデータは画面が自分で読む
            f.IsSubDialog = False
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub 外国語活動の記録()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        ' 外国語補助簿入力 opens this same F_English with no settings, so both menu entries show one
        ' screen in the same way.
        Using f As New PRJ_English.F_English
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub 身体体力の記録()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        ' Screens opened with no MenuNo, like this one, get nothing from the menu but the owner
        ' form.
        Using f As New PRJ_JidouBody.F_JidouBody
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub 所見用記録ノート()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        ' MenuNo is the only thing passed; no launcher in this region checks CheckGaikokugoOnly.
        Using f As New PRJ_SyokenNote.F_SyokenNote
            f.MenuNo = clsCst.メニューNO.S所見用記録ノート
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub 家庭情報()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_KateiInfo.F_KateiInfo
            f.MenuNo = clsCst.メニューNO.家庭情報
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub 電話連絡網()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_Renrakumou.F_Renrakumou
            f.MenuNo = clsCst.メニューNO.D電話連絡網
            f.ShowDialog(Me)
        End Using
    End Sub

#End Region

#Region "通知表・指導要録"

    ''' <summary>
    ''' The functions in this region have no guard and always return True.
    ''' </summary>
    Private Function 通知表の書式の取り込み() As Boolean
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_TsutiSyosiki.F_SyosikiTorikomi
            f.MenuNo = clsCst.メニューNO.通知表の書式の取り込み
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    Private Function 通知表の書式の選択() As Boolean
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_TsutiSyosiki.F_SyosikiSentaku
            f.MenuNo = clsCst.メニューNO.通知表の書式の選択
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    ''' <summary>
    ''' F_AyumiSeikatsu is opened bare, whereas 特活出欠行動の記録 prepares tcn and cl for F_AyumiSeikatsuL.
    ''' </summary>
    Private Function 通知表の作成() As Boolean
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_Ayumi.F_AyumiSeikatsu
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    ''' <summary>
    ''' Like 指導要録資料の作成: no guard, no result, only MenuNo set.
    ''' </summary>
    Private Sub クラウドデータ連携()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_Cloud.F_Cloud
            f.MenuNo = clsCst.メニューNO.クラウドデータ連携
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub 指導要録資料の作成()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_SidoYoroku.F_SidoYoroku
            f.MenuNo = clsCst.メニューNO.指導要録資料の作成
            f.ShowDialog(Me)
        End Using
    End Sub

#End Region

#Region "基本設定"

    ''' <summary>
    ''' The only guarded launcher outside the score regions; it is refused with MSG537 like the
    ''' others.
    ''' </summary>
    Private Function テストの設定() As Boolean
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Return False
        End If

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_Setteikyo.F_Setteikyo
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    ''' <summary>
    ''' This function and 標準時数の設定 open F_JisuHyo the same way; they differ only in that this one
    ''' returns True.
    ''' </summary>
    Private Function 標準時数作成() As Boolean
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_JisuIchiran.F_JisuHyo
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    Private Sub 標準時数の設定()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_JisuIchiran.F_JisuHyo
            f.ShowDialog(Me)
        End Using
    End Sub

#End Region

#Region "補助簿"

    Private Sub 道徳の補助簿入力()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_DotokuHojobo.F_DotokuHojobo
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Always returns True; opens the same F_English screen as 外国語活動の記録.
    ''' </summary>
    Private Function 外国語補助簿入力() As Boolean
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using f As New PRJ_English.F_English
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

#End Region

End Class
