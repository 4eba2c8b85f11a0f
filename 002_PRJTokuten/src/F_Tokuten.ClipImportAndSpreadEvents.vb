' Imports a CSV from the CLIP scoring system into the score table for the current unit, and keeps
' the score grids consistent as cells are edited, pasted or filled. The import first loads
' sub-question and unit masters from the fixed database. It then parses the file into one
' EDLOGDATA per pupil, keeps only pupils of the current class, and updates the in-memory score
' collections held by C_CL. Finally it writes everything in one transaction and reloads the
' screen. Every grid handler ends with the same recompute order: SetGengo, SetClassAvg, SetGoukei,
' then SetClassAvgGoukei. ModuleInitialize fills the unit combo, restores the cursor direction and
' sort order, and hides the import buttons.
Imports ComClass
Imports ComControl.ComHimaFormB
Imports ComDialog
Imports ComShare
Imports ComShare.CS.clsCst
Imports ComShare.CS.clsCtl
Imports ComShare.DB
Imports ComShare.FL
Imports ComShare.GL
Imports ComShare.MS.clsMsg
Imports ComTangen
Imports ComTeacher
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports PRJ_SetteiSyo
Imports ComSpread
Imports ComDB

Partial Public Class F_Tokuten
    Inherits ComControl.ComHimaFormC

#Region "プロパティ"

#End Region

#Region "Spread列"

#End Region

#Region "追加画面制御"

#End Region

#Region "クリップ読込処理"
    ''' <summary>
    ''' Runs the whole CLIP import. Each early Exit Sub before ProcExecute leaves all score data
    ''' untouched, and a message tells the user why the import stopped.
    ''' </summary>
    Private Sub btnReadClip_Click(sender As Object, e As EventArgs) Handles btnReadClicp.Click
        Dim Dic_FX_SYOSETSUMON As List(Of FX_SYOSETSUMON)
        Dim L_FX_TANGEN As LIST_FX_TANGEN
        Dim bytSimen As Boolean
        Dim bytTaido As Boolean

        Dim db As New ComLib.DB.clsDB
        Try
            ' The fixed database is opened only long enough to build the sub-question and unit
            ' lists. The Finally disconnects even if a list constructor throws.
            db.Connect(GL.Path.P_FixPass, False)
            ' Stored in the form field so that the later lookups (FindList, SimenCdToTangenList,
            ' MaxSimenRenNo) and GetNyuJun's caller can use it after the connection is closed.
            _L_FX_SYOSETSUMON = New LIST_FX_SYOSETSUMON(db)
            L_FX_TANGEN = New LIST_FX_TANGEN(db, ComShare.GL.clsGlobal.G_Nen)
        Finally
            db.DisConnect(True)
        End Try

        '小設問から自動採点を読み込んであるかを確認
        'ない場合は小設問のクリップ読み込みを促すダイアログを出す
        Dic_FX_SYOSETSUMON = _L_FX_SYOSETSUMON.FindList(ComShare.GL.clsGlobal.G_Nendo, _TC_TANGEN.TangenCd)
        ' An empty sub-question list means no auto-scoring data has been loaded for this unit.
        ' F_VersionUp is opened with P_小設問 False to prompt for it, and the import ends.
        If Dic_FX_SYOSETSUMON.Count = 0 Then
            Using f As New F_VersionUp
                f.P_小設問 = False
                f.ShowDialog(Me)
            End Using
            Exit Sub
        End If

        'シメ編集のない単元ならば読込み中止、その旨を表示
        bytSimen = False
        ' One sub-question with a non-empty SimenCd is enough to allow the import. Only when every
        ' sub-question lacks one is Msg0550 shown.
        For Each items As FX_SYOSETSUMON In Dic_FX_SYOSETSUMON
            If Not String.IsNullOrEmpty(items.SimenCd) Then
                bytSimen = True
                Exit For
            End If
        Next

        If bytSimen = False Then
            ShowMessage(Me, メッセージID.Msg0550)
            Exit Sub
        End If

        '態度の混在フラグ
        bytTaido = False

        Using cOpenFileDialog1 As New OpenFileDialog()

            cOpenFileDialog1.Title = "CLIP採点システム出力データを選択してください"
            cOpenFileDialog1.CheckFileExists = True
            cOpenFileDialog1.Filter = "CLIP採点システム出力ﾃﾞｰﾀ(*.csv)|*.csv"
            cOpenFileDialog1.FilterIndex = 1

            If cOpenFileDialog1.ShowDialog(Me) = DialogResult.Cancel Then Exit Sub

            'テンキーを閉じる
            CloseTenkey()

            ' The file is read as Shift_JIS, comma-delimited, with quoted fields allowed to
            ' contain commas.
            Dim tfParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(cOpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("Shift_JIS"))
            tfParser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            tfParser.SetDelimiters(",")
            tfParser.HasFieldsEnclosedInQuotes = True
            Try

            ' The first row is either a header or a data row. It must have at least 122 fields,
            ' because columns 22 to 121 carry the 100 question items.
            Dim line() As String = tfParser.ReadFields()

            If line Is Nothing OrElse line.Length < 122 Then
                ShowMessage(Me, メッセージID.Msg0552, "CLIP採点システム出力データではありません。")
                tfParser.Close()
                Exit Sub
            End If

            Dim bHasHeaderFlag As Boolean = False

            ' A first cell of 学校コード marks the file as having an extra leading column. Every data
            ' row then drops its first field so its indices line up with the header-less layout.
            If line(0) = "学校コード" Then
                bHasHeaderFlag = True
            End If

            '主体的態度の位置を求める
            Dim intTaidoIdx As Integer = -1

            ' Searches the first row's item columns for text containing 主体的態度 and stores its
            ' position as an index into the 100-entry Value list. For example, a match at column
            ' 30 gives index 8.
            For idx As Integer = 22 To 121
                If line(idx).IndexOf("主体的態度") <> -1 Then
                    intTaidoIdx = idx - 22
                    Exit For
                End If
            Next

            ' With the leading column present, data rows are shifted left by one after RemoveAt. A
            ' header at column 30 therefore maps to Value index 7 (30 - 22 - 1).
            If bHasHeaderFlag AndAlso intTaidoIdx <> -1 Then
                intTaidoIdx -= 1
            End If

            ' ヘッダー行
            line = tfParser.ReadFields()

            ' メインヘッダー行
            line = tfParser.ReadFields()

            ' Three rows have now been consumed: the first row and two header rows. Every
            ' remaining row is one pupil record.
            Dim lstEDRecordData As List(Of EDLOGDATA) = New List(Of EDLOGDATA)

            Dim arySendData As String()

            While tfParser.EndOfData = False

                ' 行データの取得
                Dim lstRowData As List(Of String) = New List(Of String)

                lstRowData.AddRange(tfParser.ReadFields())

                If bHasHeaderFlag Then
                    lstRowData.RemoveAt(0)
                End If

                arySendData = lstRowData.ToArray

                ' EDログデータの設定
                Dim objEDRecordData As EDLOGDATA = New EDLOGDATA

                ' 児童ID
                objEDRecordData.JidoId = arySendData(0)

                ' 学年
                Dim _Nen As Integer = 0
                ' A grade that does not parse as an integer is stored as 0 rather than aborting
                ' the import.
                If Integer.TryParse(arySendData(1), _Nen) Then
                    objEDRecordData.Nen = _Nen
                Else
                    objEDRecordData.Nen = 0
                End If

                ' クラス名
                objEDRecordData.Kumi = arySendData(2)

                ' シメコード
                objEDRecordData.SimenCd = arySendData(12)

                ' Fills exactly 100 Tokuten and 100 Value entries from fields 22 to 121. Blank or
                ' non-integer text gives Tokuten -1. Value keeps the raw text, except "_" becomes
                ' empty. For example, "3" gives 3/"3", "A" gives -1/"A", and "_" gives -1/"".
                For idx As Integer = 1 To 100 Step 1

                    ' 得点
                    Dim _Tokuten As Integer = 0
                    If Not String.IsNullOrEmpty(arySendData(idx + 21)) AndAlso Integer.TryParse(arySendData(idx + 21), _Tokuten) Then
                        objEDRecordData.Tokuten.Add(_Tokuten)
                    Else
                        objEDRecordData.Tokuten.Add(-1)
                    End If

                    ' 評価列
                    If arySendData(idx + 21) <> "_" Then
                        objEDRecordData.Value.Add(arySendData(idx + 21))
                    Else
                        objEDRecordData.Value.Add("")
                    End If

                Next

                ' 該当児童のEDログデータの追加
                lstEDRecordData.Add(objEDRecordData)

            End While

            tfParser.Close()

            Dim lstEriaCd As List(Of String)

            'シメコードに対応する単元のリストを取得
            '該当する単元が含まれない場合は読み込み中止、その旨を表示

            bytSimen = False
            ' Needs only one record whose SimenCd maps to a unit list containing the current
            ' _TangenCd. Otherwise Msg0554 stops the import.
            For Each items As EDLOGDATA In lstEDRecordData
                lstEriaCd = _L_FX_SYOSETSUMON.SimenCdToTangenList(items.SimenCd)
                If lstEriaCd.Contains(_TangenCd) Then
                    bytSimen = True
                    Exit For
                End If
            Next

            If bytSimen = False Then
                ShowMessage(Me, メッセージID.Msg0554)
                Exit Sub
            End If

            '自動採点できない児童をデータから削除
            For intCt As Integer = lstEDRecordData.Count - 1 To 0 Step -1
                ' Walks from the end so RemoveAt does not shift entries still to be visited. A
                ' pupil is dropped when L_JD_BASE returns a record with an empty JidoId, meaning
                ' they are not in the loaded class.
                Dim items As EDLOGDATA = lstEDRecordData(intCt)
                Dim bs As JD_BASE = C_CL.L_JD_BASE.FindData(items.JidoId)
                If String.IsNullOrEmpty(bs.JidoId) Then
                    lstEDRecordData.RemoveAt(intCt)
                End If
            Next

            '現在のクラスの児童が含まれない場合
            If lstEDRecordData.Count = 0 Then
                ShowMessage(Me, メッセージID.Msg0552, "現在のクラスの児童が含まれていません。")
                Exit Sub
            End If

            ' Holds one entry per distinct SimenCd in the remaining records. The value is the next
            ' serial number (MaxSimenRenNo + 1). The hojo step later looks up every record's code
            ' here.
            Dim dic_Simen As Dictionary(Of String, Integer) = New Dictionary(Of String, Integer)

            '次に必要な連番を取得
            For Each items As EDLOGDATA In lstEDRecordData
                If dic_Simen.ContainsKey(items.SimenCd) = False Then
                    Dim no As Integer = _L_FX_SYOSETSUMON.MaxSimenRenNo(items.SimenCd) + 1
                    dic_Simen.Add(items.SimenCd, no)
                End If
            Next

            '主体的態度の入力値をチェック（A/B/C以外があれば混在）
            If intTaidoIdx <> -1 Then
                Dim strTaido As String

                For Each items As EDLOGDATA In lstEDRecordData
                    ' intTaidoIdx is at most 99, so it is always inside the 100-entry Value list.
                    ' The first value other than empty, A, B or C sets the mixed flag, which later
                    ' blocks writing attitude grades.
                    strTaido = items.Value(intTaidoIdx)
                    If Not String.IsNullOrEmpty(strTaido) AndAlso _
                        strTaido <> "A" AndAlso _
                        strTaido <> "B" AndAlso _
                        strTaido <> "C" AndAlso _
                        strTaido <> "" Then
                        bytTaido = True
                        Exit For
                    End If
                Next
            End If

            ' Nothing in the score collections has been changed before this point, so returning
            ' here leaves the current data as it was.
            If ProcExecute() = False Then
                Exit Sub
            End If

            '(児童ごとに該当単元の得点データを初期化する)
            For Each items As EDLOGDATA In lstEDRecordData
                ' Resets the hand-scored sub-question records of every imported pupil for this
                ' unit. Records whose simen code appears in the file are flagged deleted, so only
                ' rows the file re-supplies survive. All other records just have Ketsu cleared.
                For Each bs As FX_SYOSETSUMON In _L_FX_SYOSETSUMON.FindList(ComShare.GL.clsGlobal.G_Nendo, _TangenCd)
                    Dim tokuten As JD_TOKUTEN_SYO = C_CL.L_JD_TOKUTEN_SYO.FindData(items.JidoId, TokutenType.HandSaiten, ComShare.GL.clsGlobal.G_SubjectCd, _TangenCd, bs.RenNo)

                    If dic_Simen.ContainsKey(bs.SimenCd) Then
                        tokuten.DelFlg = 1
                    Else
                        tokuten.Ketsu = 0
                    End If
                Next
            Next

            ' The unit master supplies TaidoFlg, which decides whether attitude grades are
            ' imported at all.
            Dim tf As FX_TANGEN = L_FX_TANGEN.FindData(ComShare.GL.clsGlobal.G_Nendo, _TangenCd)

            '満点を配列に
            Dim lstManten As List(Of Integer) = New List(Of Integer)
            ' lstManten starts as the Haiten of each viewpoint of the unit. GetNyuJun indexes it
            ' by Nyujun - 1 and draws it down as sub-questions are assigned.
            For Each items As TC_KANTEN In C_TCN.L_TC_KANTEN.FindList(ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, _TangenCd)
                lstManten.Add(items.Haiten)
            Next

            'シメ番号ごとに入力順を取得
            For Each items As FX_SYOSETSUMON In _L_FX_SYOSETSUMON.FindList(ComShare.GL.clsGlobal.G_Nendo, _TangenCd)
                ' Input order is computed only for sub-questions whose simen code equals the first
                ' remaining record's code.
                If items.SimenCd = lstEDRecordData(0).SimenCd Then
                    items.NyuJun = GetNyuJun(lstManten, items.KantenCd, items.Haiten)
                End If
            Next

            Dim cJD_Tokuten_SyoList As List(Of JD_TOKUTEN_SYO) = New List(Of JD_TOKUTEN_SYO)

            '連番ごとの得点と評価データを作成
            For Each items As EDLOGDATA In lstEDRecordData

                For Each Syosetsumon As FX_SYOSETSUMON In _L_FX_SYOSETSUMON.FindList(ComShare.GL.clsGlobal.G_Nendo, _TangenCd)
                    If Syosetsumon.SimenCd = items.SimenCd Then

                        ' SimenRenNo is 1-based into the 100 file items. For example, SimenRenNo 5
                        ' reads Tokuten(4), which came from file field 26, or 27 when the file has
                        ' the leading column.
                        Dim intTokuten As Integer = items.Tokuten(Syosetsumon.SimenRenNo - 1)
                        Dim SyoClass As JD_TOKUTEN_SYO = C_CL.L_JD_TOKUTEN_SYO.FindData(items.JidoId, TokutenType.HandSaiten, ComShare.GL.clsGlobal.G_SubjectCd, _TangenCd, Syosetsumon.RenNo)
                        ' A score of -1 (blank or non-numeric in the file) leaves the record as
                        ' the reset step left it. The record is still added to the list passed to
                        ' the totals below.
                        If intTokuten <> -1 Then
                            SyoClass.JidoId = items.JidoId          '児童ID
                            SyoClass.TGKbn = TokutenType.HandSaiten
                            SyoClass.SubjectCd = ComShare.GL.clsGlobal.G_SubjectCd
                            SyoClass.TangenCd = _TangenCd
                            SyoClass.RenNo = Syosetsumon.RenNo 'シメの連番を取得
                            SyoClass.PKantenCd = Syosetsumon.PKantenCd
                            SyoClass.CKantenCd = Syosetsumon.CKantenCd
                            SyoClass.Tokuten = intTokuten   '得点
                            SyoClass.Ketsu = 0
                            SyoClass.NyuJun = Syosetsumon.NyuJun   '入力順の設定
                            SyoClass.DelFlg = 0

                            '評価の設定（○/△/×）
                            If Syosetsumon.Haiten = intTokuten Then
                                SyoClass.Hyoka = "○"
                            ElseIf intTokuten = 0 Then
                                SyoClass.Hyoka = "×"
                            Else
                                SyoClass.Hyoka = "△"
                            End If

                            C_CL.L_JD_TOKUTEN_SYO.SetData(SyoClass)
                        End If
                        ' The list is created once before the pupil loop and grows across all
                        ' pupils. Each totals call below receives the whole accumulated list.
                        cJD_Tokuten_SyoList.Add(SyoClass)

                    End If
                Next

                ' Rebuilds the test totals for this pupil from the sub-question list: first
                ' auto-scored (E), then hand-scored (G). The two kanji/word calls then write the
                ' kanji-test results for both types.
                C_CL.L_JD_TEST.FromSyosetsumon_Edlog(C_TCN, C_CL, items.JidoId, _TangenCd, TokutenType.JidoSaiten, cJD_Tokuten_SyoList)       'Ｅ得点
                C_CL.L_JD_TEST.FromSyosetsumon_Edlog(C_TCN, C_CL, items.JidoId, _TangenCd, TokutenType.HandSaiten, cJD_Tokuten_SyoList)      'Ｇ得点
                C_CL.L_JD_TEST.KanjiKotobaToChigi(C_TCN, items.JidoId, ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, _TangenCd, TokutenType.JidoSaiten)  '漢検　JD_Testに書き出し
                C_CL.L_JD_TEST.KanjiKotobaToChigi(C_TCN, items.JidoId, ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, _TangenCd, TokutenType.HandSaiten)   '漢検　JD_Testに書き出し

                '態度フラグが1でない場合、態度の混在フラグを解除
                If tf.TaidoFlg <> 1 Then
                    ' For a unit without the attitude flag, the mixed flag is cleared so that the
                    ' final message reports a normal completion.
                    bytTaido = False
                End If

                '主体的態度の評価をHOJOに入力
                If tf.TaidoFlg = 1 AndAlso _
                    intTaidoIdx <> -1 AndAlso _
                    bytTaido = False Then
                    ' Attitude grades are written only when the unit flag is 1, the attitude
                    ' column was found, and no mixed values were seen. The earlier serial-number
                    ' loop guarantees this key exists.
                    Dim no As Integer = dic_Simen(items.SimenCd)

                    Dim hojo As JD_TOKUTEN_HOJO = C_CL.L_JD_TOKUTEN_HOJO.FindData(ComShare.GL.clsGlobal.G_Gaki, items.JidoId, ComShare.GL.clsGlobal.G_SubjectCd, _TangenCd, TokutenType.HandSaiten)
                    With hojo
                        .JidoId = items.JidoId
                        .SubjectCd = ComShare.GL.clsGlobal.G_SubjectCd
                        .TangenCd = _TangenCd
                        .PKantenCd = KantenCd.主体的態度
                        .CKantenCd = TaidoCd.態度評価
                        .RenNo = 1
                        .Hyoka = items.Value(intTaidoIdx)
                        .DelFlg = 0

                        ' An empty grade marks the hojo record deleted instead of storing a blank
                        ' evaluation.
                        If String.IsNullOrEmpty(.Hyoka) Then .DelFlg = 1

                        C_CL.L_JD_TOKUTEN_HOJO.SetData(hojo)

                    End With
                End If
            Next

            '単元データの書き込み
            Dim tc As TC_TANGEN = C_TCN.L_TC_TANGEN.FindData(GL.clsGlobal.G_Gaki, GL.clsGlobal.G_SubjectCd, _TangenCd)
            ' The unit record is written back into its collection before being saved inside the
            ' transaction below.
            C_TCN.L_TC_TANGEN.SetData(tc)

            ' The unit, sub-question scores, test totals and hojo records are saved in one
            ' transaction. Any exception rolls back and is rethrown, and the Finally always
            ' disconnects. Class data is reloaded from the database only after Commit.
            DBGlobal.G_DB.Connect()
            Try
                DBGlobal.G_DB.BeginTransaction()

                tc.updateM_TANGEN(DBGlobal.G_DB)

                C_CL.L_JD_TOKUTEN_SYO.updateD_TOKUTEN_SYO()
                C_CL.L_JD_TEST.updateD_TOKUTEN()

                C_CL.L_JD_TOKUTEN_HOJO.updateD_TOKUTEN_HOJO()

                DBGlobal.G_DB.Commit()

                C_CL.LoadData(ComShare.GL.clsGlobal.G_TeacherId, ComShare.GL.clsGlobal.G_ClassId, ComShare.CS.clsCst.メニューNO.得点表)

            Catch ex As Exception
                DBGlobal.G_DB.RollBack()
                Throw
            Finally
                DBGlobal.G_DB.DisConnect(True)
            End Try

            Finally
                ' Closing here also covers every Exit Sub taken inside the parsing and saving
                ' block.
                tfParser.Close()
            End Try

        End Using

        '態度が混在していた場合、その旨表示
        If bytTaido = True Then
            ' Msg0553 warns that attitude grades were skipped because of mixed values. Otherwise
            ' Msg0095 reports the import as completed.
            ShowMessage(Me, メッセージID.Msg0553)
        Else
            ShowMessage(Me, メッセージID.Msg0095, "読込み")
        End If

        'テンキーを閉じる
        CloseTenkey()

        ' The grid content has been replaced from the database, so earlier undo steps no longer
        ' apply.
        Me.ClearUndoRedo()

        '再表示
        _LoadFlag = True
        ' The grid is redisplayed with _LoadFlag held True, and the flag is put back to False
        ' immediately afterwards.
        ProcSearch(画面表示理由.再表示, Nothing)
        _LoadFlag = False

        '単元コンボの単元を読込みデータと同じ単元にし、読込み終了とする
        _LoadFlag = True
        ' The unit combo is rebuilt as the 点グラフ kind and then set back to _TangenCd, so it shows
        ' the imported unit. _LoadFlag is again held True during the change.
        C_CL.SetTangenCombo(cmbTangenCd, ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, ComClass.CL.単元コンボ区分.点グラフ)
        cmbTangenCd.SelectedValue = _TangenCd
        _LoadFlag = False

    End Sub

    ''' <summary>
    ''' Returns the Nyujun of the first viewpoint with matching KantenCd whose remaining budget is
    ''' still above 0, and subtracts intHaiten from that budget. For example, a viewpoint worth 10
    ''' with Nyujun 2 takes sub-questions of 6 and 5 points (budget 4, then -1) and returns 2 both
    ''' times. A third call finds no positive budget and returns -1 unless another matching
    ''' viewpoint remains.
    ''' </summary>
    Private Function GetNyuJun(lstManten As List(Of Integer), _
                               intKantenCd As Integer, _
                               intHaiten As Integer) As Integer
        For Each tk As TC_KANTEN In C_TCN.L_TC_KANTEN.FindList(ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, _TangenCd)
            If tk.KantenCd = intKantenCd AndAlso _
               lstManten(tk.Nyujun - 1) > 0 Then

                lstManten(tk.Nyujun - 1) -= intHaiten

                Return tk.Nyujun

            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' テンキー画面の全満点〔専用設定〕クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _ComTenkey_OnSetAllMax(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles _ComTenkey.OnSetAllMax
        ' With no unit selected there is nothing to fill.
        If _TC_TANGEN Is Nothing Then
            Exit Sub
        End If

        '児童のチェックを得る
        Dim chk As ComControl.ComCheckBox
        Dim bytChecked As Boolean = False

        ' Looks up chkInput1 to chkInput5 anywhere in the form; Find(...)(0) needs each of them to
        ' exist. A single enabled, checked box is enough to proceed.
        For idx As Integer = 1 To 5
            chk = CType(Me.Controls.Find("chkInput" & idx.ToString, True)(0), ComControl.ComCheckBox)
            If chk.Enabled = True AndAlso chk.Checked = True Then
                bytChecked = True
                Exit For
            End If
        Next

        '児童が一人も選択されていない場合
        If bytChecked = False Then
            ' With no pupil selected, focus simply returns to the grid.
            FpSpread1.ActiveSpread.Focus()
            Exit Sub
        End If

        'メッセージを発する
        If ShowMessage(Me, メッセージID.Msg0059, "【" & _TC_TANGEN.TangenNm & "】") = DialogResult.No Then
            FpSpread1.ActiveSpread.Focus()
            Exit Sub
        End If

        '児童全員のこの単元の全問すべてを満点にする
        Call SetAllTokuten(全得点.満点)

        ' The bulk fill cannot be undone step by step, so the undo history is cleared.
        Me.ClearUndoRedo()

    End Sub
#End Region

#Region "Spread関連"

    ''' <summary>
    ''' セルがアクティブでなくなった時、得点に関連した処理（欠の設定、現在得点の表示　等）を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FpSpread_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) _
                                                                    Handles FpSpread1.LeaveCell, FpSpread2.LeaveCell

        ' Both grids share this handler, so the grid is taken from sender.
        Dim fp As ComSpread.ComSpread = CType(sender, ComSpread.ComSpread)

        Dim strKetsu As String
        Dim val As String

        '態度列の場合、ここでは何もしない
        If e.Column = COL_Taido Then Exit Sub

        '欠が入力された場合、欠を設定
        val = fp.ActiveSheet.Cells(e.Row, e.Column).Text
        ' 欠 in a score cell marks the pupil absent through SetKetsu.
        If val = "欠" Then
            SetKetsu(fp, e.Row, e.Column, True)
        Else
            ' Numeric text is normalized through CInt. For example, "07" becomes "7", and "3.6"
            ' becomes "4".
            If Not String.IsNullOrEmpty(val) AndAlso IsNumeric(val) Then
                val = CInt(val).ToString
                fp.ActiveSheet.Cells(e.Row, e.Column).Value = val
            End If

            ' When the hidden absence column holds "1", entering anything other than 欠 clears the
            ' absence.
            strKetsu = fp.ActiveSheet.Cells(e.Row, COL_Ketsu).Text

            If strKetsu = "1" Then
                '欠以外が入力された場合、欠を解除
                SetKetsu(fp, e.Row, e.Column, False)
            End If

        End If

        '現在得点の表示
        SetGengo(fp, e.Row)

        'クラス平均の表示
        SetClassAvg()

        '合計,合計％の表示
        SetGoukei(fp, e.Row)

        'クラス平均合計,クラス平均合計％の表示
        SetClassAvgGoukei()

    End Sub

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpread_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                                                Handles FpSpread1.Validating, FpSpread2.Validating

        ' A failed CheckValue cancels validation, so focus stays in the grid and none of the
        ' recalculation below runs.
        Dim fp As ComSpread.ComSpread = CType(sender, ComSpread.ComSpread)

        '入力チェック
        If fp.CheckValue() = False Then
            e.Cancel = True
            Exit Sub
        End If

        Dim strTaido As String
        Dim strKetsu As String
        Dim val As String

        '態度か、でないかのチェックを行う
        If fp.ActiveSheet.ActiveColumnIndex = COL_Taido Then

            ' In the attitude column, A and B get their own colours. Every other value, including
            ' empty, gets the C colour.
            strTaido = fp.ActiveSheet.Cells(fp.ActiveSheet.ActiveRowIndex, fp.ActiveSheet.ActiveColumnIndex).Text

            Select Case strTaido
                Case "A"
                    fp.ActiveSheet.Cells(fp.ActiveSheet.ActiveRowIndex, fp.ActiveSheet.ActiveColumnIndex).ForeColor = Color_評価A
                Case "B"
                    fp.ActiveSheet.Cells(fp.ActiveSheet.ActiveRowIndex, fp.ActiveSheet.ActiveColumnIndex).ForeColor = Color_評価B
                Case Else
                    fp.ActiveSheet.Cells(fp.ActiveSheet.ActiveRowIndex, fp.ActiveSheet.ActiveColumnIndex).ForeColor = Color_評価C
            End Select

        Else

            '欠が入力された場合、欠を設定
            val = fp.ActiveSheet.Cells(fp.ActiveSheet.ActiveRowIndex, fp.ActiveSheet.ActiveColumnIndex).Text
            If val = "欠" Then
                SetKetsu(fp, fp.ActiveSheet.ActiveRowIndex, fp.ActiveSheet.ActiveColumnIndex, True)
            Else
                If Not String.IsNullOrEmpty(val) AndAlso IsNumeric(val) Then
                    val = CInt(val).ToString
                    fp.ActiveSheet.ActiveCell.Value = val
                End If

                strKetsu = fp.ActiveSheet.Cells(fp.ActiveSheet.ActiveRowIndex, COL_Ketsu).Text

                ' The active cell is checked again after normalization, so absence is cleared only
                ' when the cell does not hold 欠.
                If strKetsu = "1" AndAlso fp.ActiveSheet.ActiveCell.Text <> "欠" Then
                    '欠以外が入力された場合、欠を解除
                    SetKetsu(fp, fp.ActiveSheet.ActiveRowIndex, fp.ActiveSheet.ActiveColumnIndex, False)
                End If

            End If

            '現在得点の表示
            SetGengo(fp, fp.ActiveSheet.ActiveRowIndex)

            'クラス平均の表示
            SetClassAvg()

            '合計,合計％の表示
            SetGoukei(fp, fp.ActiveSheet.ActiveRowIndex)

            'クラス平均合計,クラス平均合計％の表示
            SetClassAvgGoukei()

        End If

        '［テンキー］現在選択されているセルを得点、得点範囲を表示
        If Not _ComTenkey Is Nothing Then
            ' Refreshes the ten-key panel's score and range display for the newly selected cell.
            _ComTenkey.SetKantenTokuten(fp)
        End If
    End Sub

    ''' <summary>
    ''' 満点カスタムセル押下時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpread_CustomMantenSet(ByVal sender As Object, ByVal e As ComSpread.CustomCellEventArgs) _
                                         Handles FpSpread1.CustomMantenSet, FpSpread2.CustomMantenSet

        ' The full-marks button only clears absence and recalculates. It does not write the score
        ' here.
        Dim fp As ComSpread.ComSpread = CType(sender, ComSpread.ComSpread)

        Dim strKetsu As String

        '欠の場合、欠を解除
        strKetsu = fp.ActiveSheet.Cells(e.Row, COL_Ketsu).Text
        ' Absence is cleared only if the row is currently marked absent.
        If strKetsu = "1" Then SetKetsu(fp, e.Row, e.Column, False)

        '現在得点の表示
        SetGengo(fp, e.Row)

        'クラス平均の表示
        SetClassAvg()

        '合計,合計％の表示
        SetGoukei(fp, e.Row)

        'クラス平均合計,クラス平均合計％の表示
        SetClassAvgGoukei()

        '［テンキー］現在選択されているセルを得点、得点範囲を表示
        If Not _ComTenkey Is Nothing Then
            _ComTenkey.SetKantenTokuten(fp)
        End If

    End Sub

    ''' <summary>
    ''' 欠カスタムセル押下時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpread_CustomKessekiSet(ByVal sender As Object, ByVal e As ComSpread.CustomCellEventArgs) _
                                          Handles FpSpread1.CustomKessekiSet, FpSpread2.CustomKessekiSet

        Dim fp As ComSpread.ComSpread = CType(sender, ComSpread.ComSpread)

        ' The absence button always sets absence, whatever the current cell value, and then
        ' recalculates.
        SetKetsu(fp, e.Row, e.Column, True)

        '現在得点の表示
        SetGengo(fp, e.Row)

        'クラス平均の表示
        SetClassAvg()

        '合計,合計％の表示
        SetGoukei(fp, e.Row)

        'クラス平均合計,クラス平均合計％の表示
        SetClassAvgGoukei()

        '［テンキー］現在選択されているセルを得点、得点範囲を表示
        If Not _ComTenkey Is Nothing Then
            _ComTenkey.SetKantenTokuten(fp)
        End If

    End Sub

    ''' <summary>
    ''' 貼付け可能かどうかチェック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpread_PasteCheck(ByVal sender As Object, ByVal e As ComSpread.PasteCheckEventArgs) _
                                                                        Handles FpSpread1.PasteCheck, FpSpread2.PasteCheck

        Dim fp As ComSpread.ComSpread = CType(sender, ComSpread.ComSpread)

        '貼り付け範囲がオーバーしていないか
        If fp.ActiveSheet.ActiveColumnIndex + e.PasteCols - 1 > COL_JidoNm + 5 Then
            ' The last pasted column (active column + PasteCols - 1) must not pass COL_JidoNm + 5.
            ' For example, pasting 4 columns from COL_JidoNm + 3 reaches + 6 and is rejected.
            ShowMessage(Me, メッセージID.Msg0020)
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' 貼付け後処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpread_PasteItemExec(ByVal sender As Object, ByVal e As ComSpread.PasteItemExecEventArgs) _
                                        Handles FpSpread1.PasteItemExec, FpSpread2.PasteItemExec

        ' Called for each pasted cell. It applies the same attitude colouring and absence rules as
        ' typed input, without reformatting numbers.
        Dim fp As ComSpread.ComSpread = CType(sender, ComSpread.ComSpread)
        Dim strTaido As String
        Dim strKetsu As String
        Dim val As String

        '態度列の場合
        If e.PasteCol = COL_Taido Then
            strTaido = fp.ActiveSheet.Cells(e.PasteRow, e.PasteCol).Text

            Select Case strTaido
                Case "A"
                    fp.ActiveSheet.Cells(e.PasteRow, e.PasteCol).ForeColor = Color_評価A
                Case "B"
                    fp.ActiveSheet.Cells(e.PasteRow, e.PasteCol).ForeColor = Color_評価B
                Case Else
                    fp.ActiveSheet.Cells(e.PasteRow, e.PasteCol).ForeColor = Color_評価C
            End Select

        Else

            '欠が入力された場合、欠を設定
            val = fp.ActiveSheet.Cells(e.PasteRow, e.PasteCol).Text
            If val = "欠" Then
                SetKetsu(fp, e.PasteRow, e.PasteCol, True)
            Else
                strKetsu = fp.ActiveSheet.Cells(e.PasteRow, COL_Ketsu).Text

                If strKetsu = "1" AndAlso val <> "欠" Then
                    '欠以外が入力された場合、欠を解除
                    SetKetsu(fp, e.PasteRow, e.PasteCol, False)
                End If
            End If

            '現在得点の表示
            SetGengo(fp, e.PasteRow)

            'クラス平均の表示
            SetClassAvg()

            '合計,合計％の表示
            SetGoukei(fp, e.PasteRow)

            'クラス平均合計,クラス平均合計％の表示
            SetClassAvgGoukei()

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Sets up the form: fills the unit combo, restores the saved cursor direction, reads the sort
    ''' order, and hides the import buttons.
    ''' </summary>
    Protected Overrides Sub ModuleInitialize()

        Try

            '単元コンボの設定
            SetTangenCombo()

            'カーソル移動方向の設定
            With DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)

                ' The saved S01 value picks the cursor-direction radio button. Any value other
                ' than "1" or "2" leaves the radio buttons as they were.
                Select Case .S01
                    Case "1" : rdbCursor1.Checked = True
                    Case "2" : rdbCursor2.Checked = True
                End Select

            End With

            '並び順の取得
            _Order = GetOrder()

        Finally

        End Try

        'クリップ読込関連のボタンは非表示にする
        btnReadClicp.Visible = False
        ' Both import buttons are hidden once initialization finishes.
        btnDeziPoke.Visible = False

    End Sub

End Class
