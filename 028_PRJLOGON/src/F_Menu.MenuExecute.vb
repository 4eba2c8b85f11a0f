' Routes a menu number to a handler that opens the matching screen as a modal dialog owned by this
' form, then resyncs the menu once that dialog closes. Most handlers check preconditions first,
' such as a foreign-language-only subject setup, the grade, or the subject and class. If a check
' passes, the handler shows the shared waiting indicator and opens the form inside a Using block.
' After the Select, MenuExecute repaints the form, forces garbage collection, reconnects to the
' database to realign the class combo boxes for homeroom teachers, and hides the waiting
' indicator. A handler that returns False, or a case that exits early, skips this whole
' post-dialog sequence.
Imports ComClass
Imports ComClass.LIST_JD_SYUUAN
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.MS
Imports ComShare.MS.clsMsg
Imports ComTeacher
Imports ComControl
Imports ComDB
Imports ComDB.DBGlobal
Imports ComShare.CS.clsCst

Partial Public Class F_Menu
    Inherits ComHimaForm

    ''' <summary>
    ''' MenuNo is compared against the ToID string of each メニューNO member. A MenuNo that matches no
    ''' case falls straight through to the refresh steps. Handlers declared as Sub always fall
    ''' through to them.
    ''' </summary>
    Private Sub MenuExecute(ByVal MenuNo As String)
        Select Case MenuNo
            Case メニューNO._1_単元別.ToID
                単元テスト_単元別入力()

            Case メニューNO._2_集計表.ToID
                単元テスト_集計表入力()

            Case メニューNO._3_補助簿.ToID
                補助簿入力()

            Case メニューNO._4_単元別診断.ToID
                ' A False result means the handler stopped before opening its form, so the refresh
                ' below is skipped for this selection.
                If Not 学力定着確認シート() Then
                    Exit Sub
                End If

            Case メニューNO._5_学力調査対策.ToID
                If Not 学力調査トレーニング() Then
                    Exit Sub
                End If

            Case メニューNO._6_プレテスト等.ToID
                If Not 学力テスト_ＣＲＴなど() Then
                    Exit Sub
                End If

            Case メニューNO._7_集計_観点別.ToID
                テスト得点集計表_観点別()

            Case メニューNO._8_集計_単元別.ToID
                テスト得点集計表_単元別()

            Case メニューNO._9_一覧表.ToID
                評価一覧表()

            Case メニューNO._10_成績分布表.ToID
                If Not 成績分布表() Then
                    Exit Sub
                End If

            Case メニューNO._11_小設問反応表.ToID
                If Not 小設問反応表_ＳＰ表() Then
                    Exit Sub
                End If

            Case メニューNO._12_プレテスト集計表.ToID
                If Not プレテスト得点集計表() Then
                    Exit Sub
                End If

            Case メニューNO._13_クラス別得点集計表.ToID
                If Not クラス別得点集計表_単元別() Then
                    Exit Sub
                End If

            Case メニューNO._14_学年成績一覧表.ToID
                学年成績一覧表()

            Case メニューNO._15_成績診断シート_観点別.ToID
                If Not 成績診断シート_観点別() Then
                    Exit Sub
                End If

            Case メニューNO._16_成績診断シート_単元別.ToID
                If Not 成績診断シート_単元別() Then
                    Exit Sub
                End If

            Case メニューNO._17_成績診断シート_観点別単元別.ToID
                If Not 成績診断シート_観点別単元別() Then
                    Exit Sub
                End If

            Case メニューNO._77_道徳成長の記録.ToID
                If Not 成長の記録道徳() Then
                    Exit Sub
                End If

            Case メニューNO._78_成績推移シート_個人別.ToID
                If Not 成績推移シート個人別() Then
                    Exit Sub
                End If

            Case メニューNO._18_学習到達度シート.ToID
                If Not 学習到達度シート() Then
                    Exit Sub
                End If

            Case メニューNO._19_年間成績推移シート.ToID
                If Not 年間成績推移シート() Then
                    Exit Sub
                End If

            Case メニューNO._20_成績相関シート_プレテスト用.ToID
                If Not 成績相関シート_プレテスト用() Then
                    Exit Sub
                End If

            Case メニューNO._21_学習の記録.ToID
                学習の記録()

            Case メニューNO._81_出欠日別.ToID
                出席簿出欠日別入力()

            Case メニューNO._22_特活出欠行動の記録.ToID
                特活出欠行動の記録()

            Case メニューNO._23_総合的な学習の時間の記録.ToID
                総合的な学習の時間の記録()

            Case メニューNO._24_外国語活動の記録.ToID
                外国語活動の記録()

            Case メニューNO._25_身体体力の記録.ToID
                身体体力の記録()

            Case メニューNO._26_所見欄用記録ノート.ToID
                所見用記録ノート()

            Case メニューNO._27_家庭情報.ToID
                家庭情報()

            Case メニューNO._28_電話連絡網.ToID
                電話連絡網()

            Case メニューNO._29_通知表の書式の取り込み.ToID
                If Not 通知表の書式の取り込み() Then
                    Exit Sub
                End If

            Case メニューNO._30_通知表の作成の選択.ToID
                If Not 通知表の書式の選択() Then
                    Exit Sub
                End If

            Case メニューNO._31_通知表の作成.ToID
                If Not 通知表の作成() Then
                    Exit Sub
                End If

            Case メニューNO._80_クラウドデータ連携.ToID
                クラウドデータ連携()

            Case メニューNO._32_指導要録資料の作成.ToID
                指導要録資料の作成()

            Case メニューNO._33_テストの設定.ToID
                If Not テストの設定() Then
                    Exit Sub
                End If

            Case メニューNO._34_評価基準の設定.ToID
                評価基準の設定()

            Case メニューNO._35_小設問の設定.ToID
                If Not 小設問の設定() Then
                    Exit Sub
                End If

            Case メニューNO._36_クラス情報の変更.ToID
                クラス情報の変更()

            Case メニューNO._37_学年情報の変更.ToID
                学年情報の変更()

            Case メニューNO._38_少人数クラスの設定.ToID
                少人数クラスの設定()

            Case メニューNO._39_週案作成.ToID
                週案作成()

            Case メニューNO._57_行事予定表.ToID
                行事予定表()

            Case メニューNO._40_座席表.ToID
                座席表()

            Case メニューNO._58_標準時数.ToID
                ' Single-line form of the same rule: if the handler returns False, nothing after
                ' the Select runs.
                If Not 標準時数作成() Then Exit Sub

            Case メニューNO._45_個人別成績一覧表.ToID
                個人別成績一覧表()

            Case メニューNO._46_個人成績推移一覧表.ToID
                個人成績推移一覧表()

            Case メニューNO._47_個人成績推移シート_教科別.ToID
                個人成績推移シート_教科別()

            Case メニューNO._48_クラス別成績一覧表.ToID
                クラス別成績一覧表()

            Case メニューNO._49_クラス別学力シート.ToID
                クラス別学力シート()

            Case メニューNO._50_学年別成績一覧表.ToID
                学年別成績一覧表()

            Case メニューNO._51_学年別成績シート.ToID
                学年別成績シート()

            Case メニューNO._52_入学年度別学年成績推移シート.ToID
                入学年度別学年成績推移シート()

            Case メニューNO._53_前年度データ取り込み.ToID
                前年度データ取り込み()
                ' This Exit Sub is unconditional, so after this case, and after case 54 below,
                ' this method runs none of the repaint, resync or follow-up checks.
                Exit Sub

            Case メニューNO._54_前年度児童名簿書き出し.ToID
                前年度児童名簿書き出し()
                Exit Sub

            Case メニューNO._55_評価基準設定.ToID
                評価基準設定()

            Case メニューNO._56_管理データの作成.ToID
                管理データの作成()

            Case メニューNO._61_全校週案.ToID
                全校週案()

            Case メニューNO._44_標準時数の設定.ToID
                標準時数の設定()

            Case メニューNO._74_道徳の補助簿入力.ToID
                道徳の補助簿入力()

            Case メニューNO._79_外国語活動の補助簿入力.ToID
                If Not 外国語補助簿入力() Then
                    Exit Sub
                End If

            Case メニューNO._86_年間指導計画作成.ToID
                年間指導計画()

            Case メニューNO._82_全校週案セキュリティ設定.ToID
                全校週案設定()

            Case メニューNO._84_授業予定表作成不可設定について.ToID

                ' A non-empty string from Lock counts as failure, and its text is passed into
                ' MSG560. An empty or Nothing result lets the settings dialog open.
                Dim strLock As String = M_SYUUAN_LOCK.Lock(G_TeacherId)

                If Not String.IsNullOrEmpty(strLock) Then
                    ShowMessage(Me, メッセージID.MSG560, strLock)
                    Exit Sub
                Else
                    Using f As PRJ_Syuuan.F_SetteiOpen = New PRJ_Syuuan.F_SetteiOpen
                        f.ShowDialog(Me)
                    End Using
                    ' Unlock runs only on the branch where Lock succeeded, after the dialog has
                    ' been disposed.
                    M_SYUUAN_LOCK.Unlock()
                End If
            Case メニューNO._83_全校週案の設定の書出読込.ToID
                全校週案の設定の書出読込()

        End Select

        ' The form is shown and repainted before the waiting indicator appears, so the indicator
        ' sits over an up-to-date menu.
        Show()

        Refresh()

        G_Waiting.Show(Me)
        G_Waiting.Refresh()

        ' The second Collect reclaims objects whose finalizers ran during
        ' WaitForPendingFinalizers, which frees memory held by the dialog that just closed.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()

        ' Connect sits inside the Try, so the Finally disconnects even if reloading a list or
        ' redrawing throws.
        Try
            G_DB.Connect()
            ' Only homeroom teachers (先生区分 _0) get this resync. When G_ClassId no longer matches
            ' the combo, the combo is moved to it, and the weekly-plan list is rebuilt for that
            ' class before ShowSyuan redraws it.
            If G_TeacherKbn.ToString() = clsCst.先生区分._0_担任教師.ToID Then
                If G_ClassId <> cmbClass.SelectedClass Then
                    cmbClass.SelectedClass = G_ClassId
                    L_JD_SYUAN = New ComClass.LIST_JD_SYUUAN(G_DB, G_TeacherId, ComClass.LIST_JD_SYUUAN.Enum週案種別._0_授業週案, G_ClassId)
                    ShowSyuan()
                End If

                ' The schedule combo is checked on its own, so it is realigned even when the
                ' weekly-plan combo already matched. LIST_TC_YOTEI is reloaded by teacher only,
                ' not by class.
                If G_ClassId <> cmbYotei.SelectedClass AndAlso G_TeacherKbn.ToString() = clsCst.先生区分._0_担任教師.ToID Then
                    cmbYotei.SelectedClass = G_ClassId
                    G_TC.L_TC_YOTEI = New LIST_TC_YOTEI(G_DB, G_TeacherId)
                    ShowGyojiYotei()
                End If

            End If
        Finally
            G_DB.DisConnect(True)
        End Try

        ' These calls run after the database has been disconnected, and G_Waiting.Hide here is the
        ' only hide of the indicator in this file.
        SetTalkingComment()
        CheckDispCount()
        G_Waiting.Hide()

        ' The follow-up checks run only for menus 1, 2 and 33, and only because those handlers
        ' never exit MenuExecute early.
        If MenuNo = clsCst.メニューNO._1_単元別.ToID OrElse MenuNo = clsCst.メニューNO._2_集計表.ToID Then
            CheckPowerupPrint(True)
        ElseIf MenuNo = clsCst.メニューNO._33_テストの設定.ToID Then
            Call clsUtil.CheckNewFeature(Me)
        End If
    End Sub

    ''' <summary>
    ''' Refuses with MSG537 when CheckGaikokugoOnly is true, before the waiting indicator appears.
    ''' Otherwise the indicator stays up while F_Tokuten is built and shown.
    ''' </summary>
    Private Sub 単元テスト_単元別入力()
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Exit Sub
        End If

        G_Waiting.Show(Me)
        G_Waiting.Refresh()

        Using f As PRJ_Tokuten.F_Tokuten = New PRJ_Tokuten.F_Tokuten
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Same gate and flow as the unit-entry handler, but opens the summary-sheet entry form
    ''' F_TokutenS.
    ''' </summary>
    Private Sub 単元テスト_集計表入力()
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Exit Sub
        End If

        G_Waiting.Show(Me)
        G_Waiting.Refresh()

        Using f As PRJ_TokutenS.F_TokutenS = New PRJ_TokutenS.F_TokutenS
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Same gate as the test-entry handlers. The menu number is set on F_HOJOBO before ShowDialog,
    ''' so the form gets it before it is displayed.
    ''' </summary>
    Private Sub 補助簿入力()
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Exit Sub
        End If

        G_Waiting.Show(Me)
        G_Waiting.Refresh()

        Using F As PRJ_HojoboInput.F_HOJOBO = New PRJ_HojoboInput.F_HOJOBO
            F.MenuNo = clsCst.メニューNO._3_補助簿
            F.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Grade 1 is rejected with message 356, a plain number rather than a メッセージID member. Only
    ''' Japanese (国語) is then passed to CheckSubjectAndClass. True is returned after the dialog
    ''' closes, which lets MenuExecute run its refresh.
    ''' </summary>
    Private Function 学力定着確認シート() As Boolean

        'JD16-153　１年生は対象外
        If G_Nen = 1 Then
            ShowMessage(Me, 356)
            Return False
        End If

        If False = CheckSubjectAndClass(clsCst.教科コード._2_国語) Then
            Return False
        End If

        G_Waiting.Show(Me)
        G_Waiting.Refresh()

        Using f As PRJ_Teichaku.F_Teichaku = New PRJ_Teichaku.F_Teichaku
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    ''' <summary>
    ''' Exit Function after MSG537 returns the Boolean default, False, so it behaves the same as
    ''' Return False. The subject check accepts four codes: arithmetic, science, Japanese and social
    ''' studies.
    ''' </summary>
    Private Function 学力調査トレーニング() As Boolean
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Exit Function
        End If
        If False = CheckSubjectAndClass(clsCst.教科コード._0_算数, clsCst.教科コード._1_理科, clsCst.教科コード._2_国語, clsCst.教科コード._3_社会) Then
            Return False
        End If

        G_Waiting.Show(Me)
        G_Waiting.Refresh()

        Using f As PRJ_GAKURYOKUTORE.F_GakuTore = New PRJ_GAKURYOKUTORE.F_GakuTore
            f.MenuNo = clsCst.メニューNO._5_学力調査対策
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    ''' <summary>
    ''' Unlike the training handler above, this one skips the foreign-language-only check and goes
    ''' straight to the four-subject check before opening F_Crt with its menu number.
    ''' </summary>
    Private Function 学力テスト_ＣＲＴなど() As Boolean

        If False = CheckSubjectAndClass(clsCst.教科コード._0_算数, clsCst.教科コード._1_理科, clsCst.教科コード._2_国語, clsCst.教科コード._3_社会) Then
            Return False
        End If

        G_Waiting.Show(Me)
        G_Waiting.Refresh()

        Using f As PRJ_Crt.F_Crt = New PRJ_Crt.F_Crt
            f.MenuNo = clsCst.メニューNO._6_プレテスト等
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

    ''' <summary>
    ''' Foreign-language-only gate, then F_SYUKEIKAN is opened with menu 7 set before it is shown.
    ''' </summary>
    Private Sub テスト得点集計表_観点別()
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Exit Sub
        End If

        G_Waiting.Show(Me)
        G_Waiting.Refresh()

        Using f As PRJ_SYUKEIKAN.F_SYUKEIKAN = New PRJ_SYUKEIKAN.F_SYUKEIKAN
            f.MenuNo = clsCst.メニューNO._7_集計_観点別
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Same shape as the viewpoint summary, but opens F_SYUKEITAN with menu 8.
    ''' </summary>
    Private Sub テスト得点集計表_単元別()
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Exit Sub
        End If

        G_Waiting.Show(Me)
        G_Waiting.Refresh()

        Using f As PRJ_SYUKEITAN.F_SYUKEITAN = New PRJ_SYUKEITAN.F_SYUKEITAN
            f.MenuNo = clsCst.メニューNO._8_集計_単元別
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Foreign-language-only gate, then F_HYOKAICHIRAN is opened without passing a menu number.
    ''' </summary>
    Private Sub 評価一覧表()
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Exit Sub
        End If

        G_Waiting.Show(Me)
        G_Waiting.Refresh()

        Using f As PRJ_HyokaIchiran.F_HYOKAICHIRAN = New PRJ_HyokaIchiran.F_HYOKAICHIRAN
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Uses CheckGaikokugoOnlyEx instead of CheckGaikokugoOnly, and Exit Function here yields
    ''' False. The subject check adds 総合 to the usual four subjects.
    ''' </summary>
    Private Function 成績分布表() As Boolean

        If G_TC.L_TC_SENKA.CheckGaikokugoOnlyEx(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ShowMessage(Me, メッセージID.MSG537)
            Exit Function
        End If

        If False = CheckSubjectAndClass(clsCst.教科コード._0_算数, clsCst.教科コード._1_理科, clsCst.教科コード._2_国語, clsCst.教科コード._3_社会, clsCst.教科コード._10_総合) Then
            Return False
        End If

        G_Waiting.Show(Me)
        G_Waiting.Refresh()

        Using f As PRJ_Bunpu.F_TBUNPU = New PRJ_Bunpu.F_TBUNPU
            f.ShowDialog(Me)
        End Using

        Return True
    End Function

End Class
