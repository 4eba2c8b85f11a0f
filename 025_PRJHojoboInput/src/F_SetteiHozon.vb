' Lets a teacher either export their auxiliary-register settings to a new database file, or import
' selected parts of such a file into their own data. Shown fills the term checkboxes and the
' subject combo. OnOkButton sends control to DataExport, or to CheckRead and then DataImport.
' DataExport writes a header row through CreateTableM_EXPORT, and CheckImportDB validates that row
' before DataImport reads the file. DataImport calls CopyHyokaKomoku once per term and subject to
' merge evaluation items. All imported changes are merged into the shared C_TCN lists and written
' to G_DB inside one transaction; P_Import tells callers that an import finished.
Imports ComClass
Imports ComDB.DBGlobal
Imports ComLib.DB
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComShare.MS
Imports ComShare.clsUtil
Imports TaldeLix
Imports ComTeacher
''' <summary>
''' 設定の書出・読込
''' </summary>
Public Class F_SetteiHozon
    Inherits ComControl.ComHimaSubFormA

#Region "定数"
    '新しくCreateするDB名
    Private Const NEW_SDF_NAME As String = "{0}年{1}先生補助簿設定データ.db"
#End Region ' 定数

#Region "クラス変数"
    '教師DB
    Public Property C_TCN As ComTeacher.TCN = Nothing
    '対象クラス
    Public Property C_CL As CL = Nothing
    '読込が行われたか
    Public Property P_Import As Boolean = False
#End Region ' クラス変数

#Region "Shownイベント"
    ''' <summary>
    ''' Shownイベント
    ''' </summary>    
    Private Sub F_Setteihozon_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '旧システムとの互換用に持たせていたチェックボックスは必ず見えなくする
        chkGaki1.Visible = False
        chkGaki2.Visible = False
        chkGaki3.Visible = False

        '学期のチェックボックスを生成
        For Each gaki In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
            ' Only terms returned for the teacher's Gakisei become visible, labelled and checked;
            ' Gaki values other than 1 to 3 are ignored. For example, if the list holds terms 1
            ' and 2 only, chkGaki3 stays hidden, and CheckRead and DataImport then act on the two
            ' shown terms.
            Select Case gaki.Gaki
                Case 1
                    chkGaki1.Visible = True
                    chkGaki1.Text = gaki.NmGaki
                    chkGaki1.Checked = True
                Case 2
                    chkGaki2.Visible = True
                    chkGaki2.Text = gaki.NmGaki
                    chkGaki2.Checked = True
                Case 3
                    chkGaki3.Visible = True
                    chkGaki3.Text = gaki.NmGaki
                    chkGaki3.Checked = True
            End Select
        Next
        ' Homeroom teachers get a leading 全教科 entry with SubjectCd -1, which DataImport treats as
        ' every subject in GetTestSubject. Other teachers see only their L_TC_SENKA subjects for
        ' G_Nen, so they have no -1 entry.
        If G_TeacherKbn.ToString = 先生区分.学級担任.ToID Then
            '教科に全教科を追加
            Dim all As New SY_SUBJECT
            all.SubjectCd = -1
            all.SubjectNm = "全教科"
            cmbSenka.Items.Add(all)

            '教科を追加
            For Each subjectCd In GetTestSubject(G_Nen)
                Dim Senka As SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(subjectCd)

                cmbSenka.Items.Add(Senka)
            Next
        Else
            '担任教科を取得
            For Each sencyo In G_TC.L_TC_SENKA.FindList(G_Nen, -1)
                Dim Senka As SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(sencyo.SubjectCd)

                cmbSenka.Items.Add(Senka)
            Next
        End If
        ' This selects 全教科 for homeroom teachers and the first assigned subject for others;
        ' setting index 0 needs at least one item in the combo.
        cmbSenka.SelectedIndex = 0
        '読込領域を操作不能にする
        pnlRead.Enabled = False
    End Sub
#End Region ' Shownイベント

#Region "ラジオボタンのChangedイベント"
    ''' <summary>
    ''' ラジオボタンのChangedイベント
    ''' </summary>
    Private Sub rdo_CheckedChanged(sender As Object, e As EventArgs) Handles rdbWrite.CheckedChanged
        ' The read panel is enabled exactly when rdbWrite is unchecked, matching the disabled
        ' state set in Shown.
        If rdbWrite.Checked = True Then
            '書出が選択されたら読込領域を操作不能にする
            pnlRead.Enabled = False
        Else
            pnlRead.Enabled = True
        End If
    End Sub
#End Region ' ラジオボタンのChangedイベント

#Region "OKボタンのクリックイベント"
    ''' <summary>
    ''' OKボタンのクリックイベント
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        ' Any step that returns False exits before Close, so the form stays open and P_Import
        ' keeps its value.
        If rdbWrite.Checked Then
            '設定を書き出す処理
            If DataExport() = False Then
                Return False
            End If
            ' Export closes with Cancel and leaves P_Import False, so only a completed import
            ' reports OK to the caller.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Else
            'チェック処理
            If CheckRead() = False Then
                Return False
            End If

            If DataImport() = False Then
                Return False
            End If
            ' P_Import is set only after CheckRead and DataImport both succeed, meaning G_DB was
            ' committed and C_CL's tokuten list was rebuilt.
            P_Import = True

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
        Me.Close()
        Return Nothing
    End Function
#End Region ' OKボタンのクリックイベント

#Region "書き出し処理"
    ''' <summary>
    ''' 書き出し処理
    ''' </summary>
    Private Function DataExport() As Boolean
        ' The default file name puts G_Nen and the teacher name into NEW_SDF_NAME; for example,
        ' G_Nen = 4 gives "4年" followed by the name and "先生補助簿設定データ.db".
        Dim newSdfName = String.Format(NEW_SDF_NAME, G_Nen.ToString, G_TC.D_TC_INFO.TeacherNm)
        Dim SdfName As String = SDFSaveDialog(Me, newSdfName, "保存先を指定してください")
        ' An empty path from the save dialog ends the export with False before any file is
        ' created, and no message is shown.
        If String.IsNullOrEmpty(SdfName) Then
            Return False
        End If
        ' The file is created before any connection is opened; if creation fails, message 415 is
        ' shown and nothing is written.
        If clsDB.CreateDataBase(SdfName) = False Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID._415)
            Return False
        End If
        Dim expDB As New clsDB        '書き出しDB

        '科目を取得
        Dim listSubjectCd As List(Of Integer) = GetTestSubject(G_Nen)
        ' Both connections are opened inside Try, so Finally disconnects them on every path. Only
        ' expDB gets a transaction, so a failure rolls back everything written to the new file,
        ' and the exception is then rethrown to the caller.
        Try
            '学校DB Open
            G_DB.Connect()
            '書き出し用DB処理
            expDB.Connect(SdfName, False)
            expDB.BeginTransaction()

            '書出年度・学年を専用テーブルに書き込む
            CreateTableM_EXPORT(expDB)

            'テーブル作成
            clsDB.CreateTable(G_DB, expDB, "M_TANGEN")
            clsDB.CreateTable(G_DB, expDB, "M_TANGEN_HOJO")
            clsDB.CreateTable(G_DB, expDB, "M_SAIYO")
            clsDB.CreateTable(G_DB, expDB, "M_SAIYO_KANTEN")
            clsDB.CreateTable(G_DB, expDB, "M_SENKA_TANTO")

            '単元の移行処理
            Dim w_Tangens As List(Of TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, -1, -1)
            Dim w_Hojos As List(Of TC_TANGEN_HOJO)
            Dim w_Saiyos As List(Of TC_SAIYO)
            Dim w_Kantens As List(Of TC_SAIYOKANTEN)
            Dim w_Tangen = New LIST_TC_TANGEN(expDB, G_TeacherId, G_Nen)
            For Each tang In w_Tangens
                '選択されていない教科の単元は作成対象外
                If listSubjectCd.Contains(tang.SubjectCd) = False Then
                    Continue For
                End If
                tang.AddFlg = 1
                w_Tangen.LIST.Add(tang)
            Next
            '補助簿評価単元テーブルを移行
            w_Tangen.updateM_TANGEN()

            '補助簿評価項目の移行処理
            w_Hojos = C_TCN.L_TC_TANGEN_HOJO.FindList(-1)
            Dim w_Hojo = New LIST_TC_TANGEN_HOJO(expDB, Nothing, String.Empty, G_Nen)
            For Each hojo In w_Hojos
                '選択されていない教科の単元は作成対象外
                If listSubjectCd.Contains(hojo.SubjectCd) = False Then
                    Continue For
                End If
                ' An evaluation item is exported only if its TangenCd was added to w_Tangen just
                ' above. An empty TeacherId on the FindData result counts as no such unit, so this
                ' loop depends on w_Tangen being filled first.
                Dim tangenData = w_Tangen.FindData(-1, -1, hojo.TangenCd)
                If String.IsNullOrEmpty(tangenData.TeacherId) Then
                    Continue For
                End If
                hojo.AddFlg = 1
                w_Hojo.LIST.Add(hojo)
            Next
            '補助簿評価項目を移行
            w_Hojo.updateM_TANGEN_HOJO()

            '任意評価（自由記述）移行処理
            w_Saiyos = C_TCN.L_TC_SAIYO.FindList(-1)
            Dim w_Saiyo = New LIST_TC_SAIYO(expDB, G_TeacherId, G_Nen)
            For Each saiyo In w_Saiyos
                '選択されていない教科の単元は作成対象外
                If listSubjectCd.Contains(saiyo.SubjectCd) = False Then
                    Continue For
                End If
                saiyo.AddFlg = 1
                w_Saiyo.LIST.Add(saiyo)
            Next
            '任意評価（自由記述）を移行
            w_Saiyo.updateM_SAIYO()

            '単元区分 補助簿教科見出し移行処理
            w_Kantens = C_TCN.L_TC_SAIYOKANTEN.FindList(-1, -1, 2)
            Dim w_Kanten = New LIST_TC_SAIYOKANTEN(expDB, G_TeacherId, G_Nen)
            For Each kanten In w_Kantens
                '選択されていない教科の単元は作成対象外
                If listSubjectCd.Contains(kanten.SubjectCd) = False Then
                    Continue For
                End If
                kanten.AddFlg = 1
                ' Headings are added through SetData, while units, items and free evaluations are
                ' added directly to LIST.
                w_Kanten.SetData(kanten)
            Next
            '補助簿教科見出しを移行
            w_Kanten.updateM_SAIYO_KANTEN()

            '専科の担当教科情報移行処理
            If G_TeacherKbn.ToString = 先生区分.専科.ToID Then
                Dim w_Sencyos As List(Of TC_SENKA) = G_TC.L_TC_SENKA.FindList(G_Nen, -1)
                Dim w_Sencyo = New LIST_TC_SENKA(expDB, G_TeacherId, 0)
                For Each senka In w_Sencyos
                    w_Sencyo.SetData(senka)
                Next

                '担当教科を移行
                w_Sencyo.updateM_SENKA_TANTO()
            End If

            ' Commit runs only after all six tables are written, so a failure anywhere leaves none
            ' of this transaction's rows in the new file.
            expDB.Commit()

        Catch ex As Exception
            expDB.RollBack()
            Throw
        Finally
            G_DB.DisConnect(True)
            expDB.DisConnect(True)
        End Try
        ' The completion message is shown only after both connections are closed in Finally.
        Call clsMsg.ShowMessage(Me, clsMsg.メッセージID._107)
        Return True
    End Function

    ''' <summary>
    ''' 書出情報テーブルを作成する
    ''' </summary>
    Public Sub CreateTableM_EXPORT(ByVal DB As clsDB)
        ' M_EXPORT_HOJO holds one header row that describes the export. CheckImportDB requires
        ' this table and reads only its first row.
        Dim sb As New System.Text.StringBuilder

        sb.AppendLine("CREATE TABLE M_EXPORT_HOJO (")

        sb.AppendLine("     Nendo          smallint")
        sb.AppendLine("    ,Nen            tinyint")
        sb.AppendLine("    ,TeacherKbn     tinyint")

        sb.AppendLine("    ,CreateDateTime nvarchar(30)")
        sb.AppendLine(")")

        DB.Execute(sb.ToString, False)

        Dim sb2 As New System.Text.StringBuilder

        '登録日
        Dim dtime As String = Now.ToString("日付:MM/dd 時刻:HH:mm")
        sb2.AppendLine("INSERT INTO M_EXPORT_HOJO (")

        sb2.AppendLine("     Nendo ")
        sb2.AppendLine("    ,Nen ")
        sb2.AppendLine("    ,TeacherKbn")

        sb2.AppendLine("    ,CreateDateTime ")
        sb2.AppendLine(") VALUES (")
        ' The values are concatenated into the SQL text through gfncNullCnvInt and gfncNullCnvStr,
        ' with no parameters. The timestamp holds a labelled month/day and hour:minute without a
        ' year, and CheckImportDB shows it as is in message 648.
        sb2.AppendLine("     " & gfncNullCnvInt(G_Nendo))
        sb2.AppendLine("    ," & gfncNullCnvInt(G_Nen))
        sb2.AppendLine("    ," & gfncNullCnvInt(G_TeacherKbn))

        sb2.AppendLine("    ," & gfncNullCnvStr(dtime))
        sb2.AppendLine(")")
        DB.Execute(sb2.ToString, False)
    End Sub
#End Region ' 書き出し処理

#Region "読み込みチェック処理"
    ''' <summary>
    ''' チェック処理
    ''' </summary>
    Private Function CheckRead() As Boolean
        ' At least one term must be checked, otherwise message 28 is shown with "学期" and focus
        ' moves to chkGaki1.
        If chkGaki1.Checked = False And chkGaki2.Checked = False And chkGaki3.Checked = False Then
            Call clsMsg.ShowMessage(Me, clsMsg.メッセージID._28, "学期")
            chkGaki1.Focus()
            Return False
        End If
        ' At least one of the four content checkboxes must be ticked as well; each one enables a
        ' separate block in DataImport.
        If chkHyokakomoku.Checked = False And _
           chkHyokakijun.Checked = False And _
           chkOmomi.Checked = False And _
           chkSoten.Checked = False Then
            Call clsMsg.ShowMessage(Me, clsMsg.メッセージID._28, "評価")
            chkHyokakomoku.Focus()
            Return False
        End If

        '当年度選択可能教科
        Dim listSubjectCd As List(Of Integer) = GetTestSubject(G_Nen)
        Dim existData As Boolean = False

        '選択学期の任意評価（自由記述）に設定がある教科コードのみ処理を行う
        If chkGaki1.Checked Then
            For Each subjectCd In listSubjectCd
                If C_TCN.L_TC_SAIYOKANTEN.FindList(1, subjectCd).Count > 0 Then
                    'データ有
                    existData = True
                    Exit For
                End If
            Next
        End If
        If chkGaki2.Checked Then
            For Each subjectCd In listSubjectCd
                If C_TCN.L_TC_SAIYOKANTEN.FindList(2, subjectCd).Count > 0 Then
                    'データ有
                    existData = True
                    Exit For
                End If
            Next
        End If
        If chkGaki3.Checked Then
            For Each subjectCd In listSubjectCd
                If C_TCN.L_TC_SAIYOKANTEN.FindList(3, subjectCd).Count > 0 Then
                    'データ有
                    existData = True
                    Exit For
                End If
            Next
        End If

        Return True
    End Function
#End Region ' 読み込みチェック処理

#Region "取り込み処理"
    ''' <summary>
    ''' 取り込み処理
    ''' </summary>
    Private Function DataImport() As Boolean
        ' A blank path from the open dialog ends the import with False before either database is
        ' connected.
        Dim READFILE As String = SDFOpenDialog(Me, "読込むファイルを指定してください", True)
        If String.IsNullOrEmpty(READFILE) Then
            Return False
        End If

        '選択教科
        Dim selectSenka As SY_SUBJECT = DirectCast(cmbSenka.SelectedItem, SY_SUBJECT)

        Dim expDB As New clsDB        '書き出し用DB
        Dim existData As Boolean = False

        Try
            ' CheckDB runs before Connect; files classified as 読込不要 or 旧バージョン are refused with
            ' message 401, which receives G_Nendo twice.
            Dim chkDB = expDB.CheckDB(READFILE)
            If chkDB = clsDB.チェック結果.読込不要 OrElse chkDB = clsDB.チェック結果.旧バージョン Then
                Call clsMsg.ShowMessage(Me, clsMsg.メッセージID._401, G_Nendo.ToString, G_Nendo.ToString)
                Return False
            End If

            '書き出し用DB処理
            expDB.Connect(READFILE, False)

            Dim teacherKbn As Integer
            Dim nendo As Integer
            Dim w_M_TANGEN As Boolean     '単元を読み込むか
            ' CheckImportDB validates the header row and returns three values through ByRef: the
            ' exporting teacher kind, the year, and whether the file has M_TANGEN. A rejection, or
            ' the user answering No, ends the import here.
            If CheckImportDB(expDB, teacherKbn, nendo, w_M_TANGEN) = False Then
                Return False
            End If
            ' The 読込時に年度を無視 flag is set after CheckImportDB has compared the file year with
            ' G_Nendo, and before any list is built from expDB.
            expDB.読込時に年度を無視 = True

            ' l_SENKA holds the file's assigned-subject rows. It has rows only when the exporter
            ' was 専科, because DataExport writes M_SENKA_TANTO only in that case.
            Dim l_SENKA = New ComTeacher.LIST_TC_SENKA(expDB, String.Empty, 0)

            ' When the current teacher is 専科, message 377 refuses three cases: a homeroom file
            ' that has assigned-subject rows when 全教科 (-1) is selected; any other file with 全教科;
            ' and a 専科 file whose l_SENKA lacks the selected subject for G_Nen, which shows as Nen
            ' = -1.
            If G_TC.D_TC_INFO.TeacherKbn.ToString = 先生区分.専科.ToID Then
                '読込教師区分が学級担任かつ現在教師が専科
                If teacherKbn.ToString = 先生区分.学級担任.ToID Then
                    If l_SENKA.LIST.Count > 0 AndAlso selectSenka.SubjectCd = -1 Then
                        Call clsMsg.ShowMessage(Me, clsMsg.メッセージID._377)
                        Return False
                    End If
                ElseIf selectSenka.SubjectCd = -1 Then
                    Call clsMsg.ShowMessage(Me, clsMsg.メッセージID._377)
                    Return False
                Else
                    Dim w_Senka As ComTeacher.TC_SENKA = l_SENKA.FindData(G_Nen, selectSenka.SubjectCd)
                    If w_Senka.Nen = -1 Then
                        Call clsMsg.ShowMessage(Me, clsMsg.メッセージID._377)
                        Return False
                    End If
                End If
            End If

            Dim M_TANGEN As LIST_TC_TANGEN = Nothing
            ' M_TANGEN stays Nothing when the file has no M_TANGEN table. That switches
            ' CopyHyokaKomoku from its unit code-and-name match to a check that the file has items
            ' for the unit.
            If w_M_TANGEN = True Then
                '単元
                M_TANGEN = New LIST_TC_TANGEN(expDB, String.Empty, G_Nen)
            End If

            ' The G_DB transaction starts only after every file check has passed. Any exception
            ' after this point rolls G_DB back and is rethrown.
            G_DB.Connect()
            G_DB.BeginTransaction()

            Dim M_SAIYO As New LIST_TC_SAIYO(expDB, String.Empty, G_Nen)

            '対象教科
            Dim listSubjectCd As List(Of Integer) = GetTestSubject(G_Nen)

            '評価項目
            If chkHyokakomoku.Checked Then
                Dim M_TANGEN_HOJO As New LIST_TC_TANGEN_HOJO(expDB, Nothing, String.Empty, G_Nen)
                ' Items are copied for each checked term and each subject in listSubjectCd. With
                ' 全教科 every subject is tried, otherwise only the selected one, and for a 専科 file
                ' subjects missing from l_SENKA are skipped.
                For Each gaki In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
                    If gaki.Gaki = 1 AndAlso chkGaki1.Checked = False Then
                        Continue For
                    End If
                    If gaki.Gaki = 2 AndAlso chkGaki2.Checked = False Then
                        Continue For
                    End If
                    If gaki.Gaki = 3 AndAlso chkGaki3.Checked = False Then
                        Continue For
                    End If
                    For Each subjectCd In listSubjectCd
                        ' prmKanjiKotoba comes from the file's TC_SAIYO row for term 1 of the
                        ' subject, whichever term is being copied.
                        If subjectCd = selectSenka.SubjectCd OrElse selectSenka.SubjectCd = -1 Then
                            If teacherKbn.ToString = 先生区分.専科.ToID Then
                                Dim w_Senka As ComTeacher.TC_SENKA = l_SENKA.FindData(G_Nen, subjectCd)
                                If w_Senka.Nen = -1 Then
                                    '担当していない教科の単元は読み込まない
                                    Continue For
                                End If
                            End If
                            '漢字言葉
                            Dim w_Saiyo As ComTeacher.TC_SAIYO = M_SAIYO.FindData(1, subjectCd)
                            '単元
                            Dim ret = CopyHyokaKomoku(M_TANGEN_HOJO, gaki.Gaki, subjectCd, w_Saiyo.HojoboGengo, M_TANGEN)
                            ' existData only records that some 漢字 or 言葉 unit already had score
                            ' data and was left as it is. It chooses message 381 instead of 109 at
                            ' the end and does not stop the import.
                            If ret = True Then
                                existData = True
                            End If
                        End If
                    Next
                Next
            End If

            ' Headings are imported when either 評価基準 or 重み is ticked. Both flags are passed to
            ' SetData, which decides which parts of each heading it takes.
            If chkHyokakijun.Checked OrElse chkOmomi.Checked Then
                Dim M_SAIYO_KANTEN As New LIST_TC_SAIYOKANTEN(expDB, String.Empty, G_Nen)
                ' Each heading passes the checked-term, selected-subject, listSubjectCd and, for
                ' 専科 files, l_SENKA filters. It is then given G_TeacherId before being merged into
                ' C_TCN.
                For Each w_Kanten In M_SAIYO_KANTEN.FindList(-1, -1, 2)       '補助簿教科欄が対象
                    If w_Kanten.Gaki = 1 AndAlso chkGaki1.Checked = False Then
                        Continue For
                    End If
                    If w_Kanten.Gaki = 2 AndAlso chkGaki2.Checked = False Then
                        Continue For
                    End If
                    If w_Kanten.Gaki = 3 AndAlso chkGaki3.Checked = False Then
                        Continue For
                    End If
                    If w_Kanten.SubjectCd = selectSenka.SubjectCd OrElse selectSenka.SubjectCd = -1 Then
                        If listSubjectCd.Contains(w_Kanten.SubjectCd) = False Then
                            '選択されていない教科は対象外
                            Continue For
                        End If
                        If teacherKbn.ToString = 先生区分.専科.ToID Then
                            Dim w_Senka As ComTeacher.TC_SENKA = l_SENKA.FindData(G_Nen, w_Kanten.SubjectCd)
                            If w_Senka.Nen = -1 Then
                                '担当していない教科の情報は読み込まない
                                Continue For
                            End If
                        End If
                        w_Kanten.TeacherId = G_TeacherId
                        C_TCN.L_TC_SAIYOKANTEN.SetData(w_Kanten, chkHyokakijun.Checked, chkOmomi.Checked)
                    End If
                Next
                ' TC_SAIYO rows pass the same filters and go to SetDataHojobo with (False, True).
                ' The 素点 loop below passes (True, False), so a row can be merged twice when both
                ' blocks are ticked.
                For Each w_M_SAIYO In M_SAIYO.LIST
                    If w_M_SAIYO.Gaki = 1 AndAlso chkGaki1.Checked = False Then
                        Continue For
                    End If
                    If w_M_SAIYO.Gaki = 2 AndAlso chkGaki2.Checked = False Then
                        Continue For
                    End If
                    If w_M_SAIYO.Gaki = 3 AndAlso chkGaki3.Checked = False Then
                        Continue For
                    End If
                    If w_M_SAIYO.SubjectCd = selectSenka.SubjectCd OrElse selectSenka.SubjectCd = -1 Then
                        If listSubjectCd.Contains(w_M_SAIYO.SubjectCd) = False Then
                            '選択されていない教科は対象外
                            Continue For
                        End If
                        If teacherKbn.ToString = 先生区分.専科.ToID Then
                            Dim w_Senka As ComTeacher.TC_SENKA = l_SENKA.FindData(G_Nen, w_M_SAIYO.SubjectCd)
                            If w_Senka.Nen = -1 Then
                                '担当していない教科の情報は読み込まない
                                Continue For
                            End If
                        End If

                        w_M_SAIYO.TeacherId = G_TeacherId
                        C_TCN.L_TC_SAIYO.SetDataHojobo(w_M_SAIYO, False, True)

                    End If
                Next

            End If

            '素点
            If chkSoten.Checked Then
                ' 素点 rows are filtered by checked term, selected subject and, for 専科 files,
                ' l_SENKA, then merged with flags (True, False).
                For Each w_M_SAIYO In M_SAIYO.LIST
                    If w_M_SAIYO.Gaki = 1 AndAlso chkGaki1.Checked = False Then
                        Continue For
                    End If
                    If w_M_SAIYO.Gaki = 2 AndAlso chkGaki2.Checked = False Then
                        Continue For
                    End If
                    If w_M_SAIYO.Gaki = 3 AndAlso chkGaki3.Checked = False Then
                        Continue For
                    End If
                    If w_M_SAIYO.SubjectCd = selectSenka.SubjectCd OrElse selectSenka.SubjectCd = -1 Then
                        If teacherKbn.ToString = 先生区分.専科.ToID Then
                            Dim w_Senka As ComTeacher.TC_SENKA = l_SENKA.FindData(G_Nen, w_M_SAIYO.SubjectCd)
                            If w_Senka.Nen = -1 Then
                                '担当していない教科の情報は読み込まない
                                Continue For
                            End If
                        End If
                        w_M_SAIYO.TeacherId = G_TeacherId
                        C_TCN.L_TC_SAIYO.SetDataHojobo(w_M_SAIYO, True, False)

                    End If
                Next
            End If

            ' Headings and free evaluations merged into C_TCN are written to G_DB here. Evaluation
            ' items were already written at the end of each CopyHyokaKomoku call, inside the same
            ' transaction.
            C_TCN.L_TC_SAIYOKANTEN.updateM_SAIYO_KANTEN()
            C_TCN.L_TC_SAIYO.updateM_SAIYO()

            G_DB.Commit()
            ' C_CL's tokuten list is rebuilt from G_DB for G_ClassId only after a successful
            ' commit; on failure the previous list stays.
            C_CL.L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(G_DB, C_CL, G_ClassId)
        Catch ex As Exception
            G_DB.RollBack()
            Throw
        Finally
            G_DB.DisConnect(True)
            expDB.DisConnect(True)
        End Try
        ' Both messages mean success; 381 is shown when at least one unit was skipped because it
        ' already had score data.
        If existData = True Then
            Call clsMsg.ShowMessage(Me, clsMsg.メッセージID._381)
        Else
            Call clsMsg.ShowMessage(Me, clsMsg.メッセージID._109)
        End If
        Return True
    End Function

    ''' <summary>
    ''' 読込ファイルの内容をチェックする
    ''' </summary>
    Private Function CheckImportDB(ByVal DB As clsDB,
                                   ByRef prmTeacherKbn As Integer,
                                   ByRef prmNendo As Integer,
                                   ByRef prmM_TANGEN As Boolean) As Boolean

        ' Without M_EXPORT_HOJO the file is refused with message 111, and the ByRef outputs stay
        ' unset.
        If DB.IsExist("M_EXPORT_HOJO") = False Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID._111)
            Return False
        End If
        ' prmM_TANGEN is set before the header checks, so it already holds its value even when a
        ' later check returns False.
        prmM_TANGEN = DB.IsExist("M_TANGEN")

        Dim sb As New System.Text.StringBuilder

        sb.AppendLine("SELECT ")
        sb.AppendLine("      Nendo ")
        sb.AppendLine("     ,Nen ")
        sb.AppendLine("     ,TeacherKbn ")
        sb.AppendLine("     ,CreateDateTime ")
        sb.AppendLine("FROM ")
        sb.AppendLine("     M_EXPORT_HOJO ")

        ' Only the first row is read, so an empty header table makes Rows(0) throw. The stored
        ' grade must equal G_Nen exactly, otherwise message 110 is shown.
        Using tbl As DataTable = DB.Fill(sb.ToString)
            If CInt(tbl.Rows(0).Item("Nen").ToString) <> G_Nen Then
                '学年が異なる
                Call clsMsg.ShowMessage(Me, clsMsg.メッセージID._110)
                Return False
            End If

            prmTeacherKbn = CInt(tbl.Rows(0).Item("TeacherKbn").ToString)
            prmNendo = CInt(tbl.Rows(0).Item("Nendo").ToString)
            ' Years at or below the 2020 cutoff are refused with message 535. A later year that
            ' differs from G_Nendo only asks for confirmation (447); for example, a file one year
            ' older than G_Nendo reaches 447, and answering No stops the import.
            If prmNendo <= 2020 Then
                Call clsMsg.ShowMessage(Me, clsMsg.メッセージID._535)
                Return False
            End If
            If prmNendo <> G_Nendo Then
                If clsMsg.ShowMessage(Me, clsMsg.メッセージID._447) = System.Windows.Forms.DialogResult.No Then
                    Return False
                End If
            End If

            ' The export timestamp is always shown for a final confirmation, and answering No
            ' returns False.
            If clsMsg.ShowMessage(Me, clsMsg.メッセージID._648, tbl.Rows(0).Item("CreateDateTime").ToString) = System.Windows.Forms.DialogResult.No Then
                Return False
            End If
        End Using

        Return True
    End Function

#Region "国語特徴の選択チェック"
    ''' <summary>
    ''' 国語特徴の選択チェック
    ''' </summary>
    Private Function CheckKokugoTokuten() As Boolean
        ' Returns True at the first 国語 unit of kind 漢字 or 言葉, across all terms, that has score
        ' data in G_DB. The empty Case arms fall through to that check, and every other unit kind
        ' is skipped.
        Dim retval As Boolean = False

        Dim Tangens As List(Of TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, -1, CInt(教科コード.国語.ToID))
        For Each tangen In Tangens
            Select Case tangen.TangenKbn.ToString
                Case 単元区分.漢字.ToID
                Case 単元区分.言葉.ToID
                Case Else
                    Continue For
            End Select
            If LIST_JD_TOKUTEN_HOJO.HasTokutenData(G_DB, CInt(教科コード.国語.ToID), tangen.TangenCd) = True Then
                'データあり
                retval = True
                Exit For
            End If
        Next

        Return retval
    End Function
#End Region ' 国語特徴の選択チェック

#Region "補助簿の評価項目のコピー処理"
    ''' <summary>
    ''' 補助簿の評価項目のコピー処理
    ''' </summary>
    Private Function CopyHyokaKomoku(ByVal prmTC_TANGEN_HOJO As LIST_TC_TANGEN_HOJO,
                                       ByVal prmGaki As Integer,
                                       ByVal prmSubjectCd As Integer,
                                       ByVal prmKanjiKotoba As Integer,
                                       ByVal W_TC_TANGEN As LIST_TC_TANGEN) As Boolean

        Dim retval As Boolean = False

        ' Only 漢字 and 言葉 units from the teacher's current data are handled. A unit that already
        ' has score data is left untouched, but it makes the result True.
        Dim Tangens As List(Of TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, prmGaki, prmSubjectCd)
        For Each tangen In Tangens
            Select Case tangen.TangenKbn.ToString
                Case 単元区分.漢字.ToID
                Case 単元区分.言葉.ToID
                Case Else
                    Continue For
            End Select
            If LIST_JD_TOKUTEN_HOJO.HasTokutenData(G_DB, prmSubjectCd, tangen.TangenCd) = True Then
                'データあり
                retval = True
                Continue For
            End If

            ' W_ListHojoData holds the teacher's existing items for this unit, which may be marked
            ' deleted below.
            Dim W_ListHojoData As List(Of TC_TANGEN_HOJO) = C_TCN.L_TC_TANGEN_HOJO.FindList(prmSubjectCd, tangen.TangenCd)
            Dim new_Tangen As TC_TANGEN '新しい単元データ
            '移入元の単元マスタを読み取り専用で作成
            If Not W_TC_TANGEN Is Nothing Then
                new_Tangen = W_TC_TANGEN.FindData(prmGaki, prmSubjectCd, tangen.TangenCd)

                If String.IsNullOrEmpty(new_Tangen.TangenCd) Then       '移入元に該当する単元が無い
                    Continue For
                End If

                If new_Tangen.TangenNm <> tangen.TangenNm Then
                    '単元名が異なる
                    Continue For
                End If

            Else
                Dim w_CheckHojo As List(Of TC_TANGEN_HOJO)
                w_CheckHojo = prmTC_TANGEN_HOJO.FindList(prmSubjectCd, tangen.TangenCd)
                If w_CheckHojo.Count = 0 Then
                    'データ無し
                    Continue For
                End If
            End If
            Dim w_TC_TANGEN_HOJO As List(Of TC_TANGEN_HOJO)
            ' When the file has items for the unit, every existing item is marked deleted. When it
            ' has none, which can happen only through the M_TANGEN branch, prmKanjiKotoba = 1
            ' marks only KantenCd 4 items; any other value marks only KantenCd 5 and 6.
            w_TC_TANGEN_HOJO = prmTC_TANGEN_HOJO.FindList(prmSubjectCd, tangen.TangenCd)

            '既存データを削除状態に更新
            For Each hoData In W_ListHojoData
                If w_TC_TANGEN_HOJO.Count = 0 Then
                    '移入元データが一件も取得できない場合は読み込み元の科目と種目に応じて削除対象のデータが変わる
                    If prmKanjiKotoba = 1 Then
                        If hoData.KantenCd <> 4 Then
                            '1:漢字の場合は漢字に該当するデータのみ削除
                            Continue For
                        End If
                    Else
                        If hoData.KantenCd <> 5 AndAlso hoData.KantenCd <> 6 Then
                            '2:言葉の場合は言葉に該当するデータのみ削除
                            Continue For
                        End If
                    End If
                End If
                hoData.DelFlg = 1
            Next
            ' Each imported item is given G_TeacherId and the local TangenCd and is undeleted,
            ' then SetData merges it into C_TCN.
            For Each tantenHojo In w_TC_TANGEN_HOJO
                '読み込んだデータを書き込み
                tantenHojo.TeacherId = G_TeacherId
                tantenHojo.TangenCd = tangen.TangenCd
                tantenHojo.DelFlg = 0
                C_TCN.L_TC_TANGEN_HOJO.SetData(tantenHojo)
            Next

        Next
        ' The flush runs once per call, after all units are processed, and takes part in the
        ' caller's G_DB transaction.
        C_TCN.L_TC_TANGEN_HOJO.updateM_TANGEN_HOJO()

        Return retval
    End Function
#End Region ' 補助簿の評価項目のコピー処理
#End Region ' 取り込み処理

End Class
