' Shows an announcement whose labels are filled in at load from the school's term system and the
' current year, with the year turned into full-width digits. The OK button runs AutoCreateTestData
' on G_TC behind a waiting form. It then saves the checkbox state. The close button only saves the
' checkbox state. Saving writes the flag to GL.clsGlobal.G_AnnounceTangen and to field S01 of a
' TC_PRINT_DEFAULT record, then updates the database inside a transaction. Each phase opens and
' closes its own G_DB connection.
Imports ComDB
Imports ComDB.Clt
Imports ComLib
Imports ComTeacher
Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.SharedGeneric

Public Class F_AnnounceTangen
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)
        ' Gakisei is compared as text against the ToID values of the term-system constants.
        Select Case G_TC.D_TC_INFO.Gakisei.ToString()
            Case clsCst.学期制.二学期制.ToID(), clsCst.学期制.単学期制.ToID()
                '2学期制,単学期制
                lblNow.Text = lblNow.Text.Replace("{0}", StrConv(GL.clsGlobal.G_Nendo.ToString(), vbWide)).Replace("{1}", "２学期")
                lblGakki.Text = lblGakki.Text.Replace("{0}", "１学期").Replace("{1}", "２学期")
                Label1.Text = Label1.Text.Replace("{1}", "２学期")

            Case Else
                '前後期制
                lblNow.Text = lblNow.Text.Replace("{0}", StrConv(GL.clsGlobal.G_Nendo.ToString(), vbWide)).Replace("{1}", "後期")
                lblGakki.Text = lblGakki.Text.Replace("{0}", "前期").Replace("{1}", "後期")
                Label1.Text = Label1.Text.Replace("{1}", "後期")

        End Select

    End Sub
    ''' <summary>
    ''' A failure in test-data generation is rethrown, which skips SaveAnnounceTangen.
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        G_DB.Connect()
        Try
            Dim tcn As New TCN(clsCst.メニューNO._それ以外, G_DB, G_SY, G_TC, GL.clsGlobal.G_TeacherId, -1, False, False)
            Using waiting As New F_Waiting()
            waiting.Show()
            ' DoEvents lets the waiting form paint before the long blocking call starts.
            Application.DoEvents()
            G_TC.AutoCreateTestData(G_DB, G_SY, tcn)
            waiting.Close()
            End Using
        Catch ex As Exception
            Throw
        Finally
            ' The connection must be closed here, because SaveAnnounceTangen connects again on its
            ' own.
            G_DB.DisConnect(True)
        End Try
        '閉じるボタンの処理と同じ
        SaveAnnounceTangen()
        Return True
    End Function

    Protected Overrides Function OnCloseButton() As Boolean
        SaveAnnounceTangen()
        Return True
    End Function

    Private Sub SaveAnnounceTangen()
        Try
            G_DB.Connect()
            ' S01 holds the flag as the text "1" or "0".
            Dim obj As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.単元バージョンアップアナウンス()
            If chkTuchi.Checked Then
                'チェック入ったら今後表示しない
                GL.clsGlobal.G_AnnounceTangen = 1
            Else
                GL.clsGlobal.G_AnnounceTangen = 0
            End If
            obj.S01 = GL.clsGlobal.G_AnnounceTangen.ToString
            ' ModFlg is set to 1 before SetData stores the changed record back into the list.
            obj.ModFlg = 1
            G_TC.L_TC_PRINT_DEFAULT.SetData(obj)

            G_DB.BeginTransaction()
            obj.updateM_PRINT_DEFAULT(G_DB)
            G_DB.Commit()
        Catch ex As Exception
            ' The transaction is rolled back and the original exception is passed on to the
            ' caller.
            G_DB.RollBack()
            Throw
        Finally
            G_DB.DisConnect(True)
        End Try
    End Sub
End Class
