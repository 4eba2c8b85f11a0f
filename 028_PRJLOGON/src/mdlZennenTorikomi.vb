''' <summary>
''' Imports the previous school year's management database into a newly prepared Management.sdf at
''' P_ManagementPass. ZennendoTorikomi confirms with the user, gets the source file path and asks
''' whether the saiyo-kanten rates are to be copied, then runs one of two loaders depending on
''' G_Nendo. LoadZennenData2016 builds a ComZenkou.ZN object while connected to the selected file
''' and writes its lists into the target in one transaction. LoadZennenData2015 instead reads the
''' older tables itself through the Copy* functions, which append rows to the ZN lists and call the
''' ZN update methods on the target connection. In that path the source transaction is rolled back
''' on success and on failure, so the zero-clear updates made in the source file do not persist.
''' </summary>
Module mdlZennenTorikomi

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     ManagementData ディレクトリ作成　する</summary>
    ''' <param name="strSDF">   [IN]SDF </param>
    ''' <returns></returns>
    ''' <remarks>   </remarks>
    ''' <History>
    '''    ３０１６年　２月１２日　　　作成
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Public Function CreateManagementData(ByVal strSDF As String) As Boolean
        ' Only the directory creation is guarded. Any exception there, such as an invalid path or
        ' denied access, makes the function return False before the template is touched. Failures
        ' in the later steps surface as exceptions instead.
        Try
            ' GetDirectoryName strips the file name so that only the folder chain is created.
            ' CreateDirectory does nothing when the folder already exists, so calling this for an
            ' existing location is harmless.
            System.IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strSDF))
        Catch ex As Exception
            Return False
        End Try
        'テンプレートを実行ディレクトリにコピー
        IO.File.Copy(ComShare.GL.Path.P_TemplatePass, strSDF)
        ' The template copy on the line just above has no Try around it. File.Copy without the
        ' overwrite flag throws when strSDF already exists, so a caller must delete the old file
        ' first, as LoadZennenData2015 does. That exception reaches the caller rather than turning
        ' into False.
        Dim db As New ComLib.DB.clsDB
        Try
            ' The new file is opened through the shared clsDB wrapper. The second argument is
            ' passed as False here and in every other Connect call in this module.
            db.Connect(strSDF, False)
            Try
                ' The saiyo-kanten list object is bound to this connection, so its update call
                ' below writes into the freshly copied template.
                Dim sk As New ComZenkou.LIST_ZN_SAIYOKANTEN(db)
                ' DefaultValueSet runs before the transaction starts. It only prepares the list
                ' that updateM_SAIYO_KANTEN writes next.
                sk.DefaultValueSet()
                ' The default rates are written inside a transaction, so a failure partway leaves
                ' M_SAIYO_KANTEN in the template as it was copied.
                db.BeginTransaction()
                sk.updateM_SAIYO_KANTEN()
                db.Commit()
            Catch ex As Exception
                ' The rollback is followed by a rethrow, so the caller receives the original
                ' exception rather than False. The outer Finally still closes the connection
                ' before the exception leaves the method.
                db.RollBack()
                Throw
            End Try
        Finally
            ' DisConnect runs on success and on failure alike, including after the rethrow above.
            ' This keeps the new file from being held open when the caller opens it again.
            db.DisConnect(True)
        End Try

        ' True means that the directory exists, the template was copied and the default rates were
        ' committed.
        Return True
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''	    前年度データ取込を実行する</summary>
    ''' <param name=""></param>
    ''' <returns>   True:成功   False:失敗   
    ''' </returns>
    ''' <remarks></remarks>
    ''' <History>
    '''     H28.02.12(金) 修正
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Public Function ZennendoTorikomi(ByVal objFrm As System.Windows.Forms.Form, _
                                     ByVal prmFlag As F_Menu.全校管理フラグ) As Boolean
        '初期化処理時
        If prmFlag <> F_Menu.全校管理フラグ.データなし Then
            ' The overwrite confirmation is skipped only when the flag says there is no data yet.
            ' Answering No leaves every file untouched and returns False.
            If ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.前年度データを上書きしますか) = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If
        ' This is the file name expected for the previous year: G_Nendo minus one, followed by
        ' "Management.sdf". It is passed only to the 2015 loader, which uses it in its error
        ' messages.
        Dim strZennenDB As String = (ComShare.GL.clsGlobal.G_Nendo - 1).ToString & "Management.sdf"
        Dim strFullPath As String = String.Empty
        '去年のデータベースを選択
        strFullPath = ComShare.clsUtil.SelectHimawari(objFrm, "Management")
        ' This return happens before the wait cursor is set, so no cursor reset is needed here.
        If String.IsNullOrEmpty(strFullPath) Then
            Return False
        End If
        ' ZennenCopy decides later whether CopyZennenData runs for the previous year's rates or
        ' whether defaults are used instead.
        Dim ZennenCopy As Boolean = False   '全校管理の蓋をコピー

        '新年度になったら全校管理をコピーするか選択
        If ComShare.GL.clsGlobal.G_Nendo <> 2020 Then
            ' The copy question is asked only when G_Nendo is not 2020. In that year ZennenCopy
            ' stays False, so the loaders take their no-copy branch.
            If ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.全校管理をコピーしますか) = Windows.Forms.DialogResult.Yes Then
                ZennenCopy = True
            End If
        End If

        ' The wait cursor is set only after all dialogs are finished. Each exit below resets it,
        ' including both failure returns.
        objFrm.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' When G_Nendo is 2016, the selected file is read with LoadZennenData2015, which queries
        ' the older tables directly. In every other year, LoadZennenData2016 is used, which relies
        ' on the ZN object to read the source.
        If ComShare.GL.clsGlobal.G_Nendo = 2016 Then
            '前年度データを読み込み
            If Not LoadZennenData2015(objFrm, strZennenDB, strFullPath, ZennenCopy) Then
                ' The cursor is reset before returning False. The loader has already shown any
                ' error message it needed.
                objFrm.Cursor = System.Windows.Forms.Cursors.Default
                Return False
            End If
        Else
            '前年度データを読み込み
            If Not LoadZennenData2016(objFrm, strFullPath, ZennenCopy) Then
                ' This is the same cursor reset for the newer loader. That loader shows a message
                ' only for a failed CheckDB; exceptions in its write block end here silently.
                objFrm.Cursor = System.Windows.Forms.Cursors.Default
                Return False
            End If
        End If
        ' The cursor is reset before the completion message so that the dialog is shown with a
        ' normal pointer.
        objFrm.Cursor = System.Windows.Forms.Cursors.Default

        ' The completion message shows only the file name part of the chosen path, not its folder.
        ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.前年度データを取込完了しました, System.IO.Path.GetFileName(strFullPath))
        Return True

    End Function

    ''' <summary>
    ''' Lets the user pick the previous year's database with an OpenFileDialog. It returns True only
    ''' when a file whose name matches the expected previous-year name, ignoring case, was chosen;
    ''' strFullPath is then set. The expected name is returned through strZennenDB on every path.
    ''' </summary>
    Private Function SelectZennenDB(ByVal objFrm As System.Windows.Forms.Form, _
                                    ByVal str2016Data As String, _
                              ByRef strZennenDB As String, _
                              ByRef strFullPath As String) As Boolean
        ' strZennenDB is filled before the dialog opens, so the caller gets the expected name even
        ' on cancel or mismatch.
        strZennenDB = (ComShare.GL.clsGlobal.G_Nendo - 1).ToString & "Management.sdf"

        Dim ofd As New System.Windows.Forms.OpenFileDialog()
        ' The start folder is the EXE folder beside the data folder. For example, if str2016Data
        ' is D:\A\Data\x.sdf, its directory is D:\A\Data, the combined path is D:\A\Data\..\EXE,
        ' and GetFullPath turns it into D:\A\EXE.
        Dim strExepass As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(str2016Data), "..\EXE"))

        'ダイアログを表示する
        ofd.Title = "ひまわり先生" & (ComShare.GL.clsGlobal.G_Nendo - 1).ToString & "フォルダ内にあるexeフォルダ内の" & strZennenDB & "を指定してください。"

        ' The computed EXE folder wins when it exists. Otherwise the desktop is the fallback start
        ' folder.
        If System.IO.Directory.Exists(strExepass) Then
            ofd.InitialDirectory = strExepass
        Else
            ofd.InitialDirectory = ComShare.clsUtil.GetDesktopDir()
            ' This check overrides the desktop fallback when the previous-year file is found under
            ' the fixed Program Files folder. That folder name is built from G_Nendo minus one.
            If System.IO.File.Exists("C:\Program Files\ひまわり先生" & (ComShare.GL.clsGlobal.G_Nendo - 1).ToString & "\exe\" & strZennenDB) Then
                ofd.InitialDirectory = "C:\Program Files\ひまわり先生" & (ComShare.GL.clsGlobal.G_Nendo - 1).ToString & "\exe\"
            End If
        End If


        ' The file name box is cleared so the dialog does not suggest a name. The user has to
        ' browse to the file.
        ofd.FileName = String.Empty
        'はじめのファイル名を指定する
        'はじめに表示されるファイル名を指定する
        'はじめのファイル名が指定されていない場合、何も表示されない
        'はじめに「ファイル名」で表示される文字列を指定する
        ofd.Filter =
            "sdf(*.sdf)|*.sdf"
        '[ファイルの種類]に表示される選択肢を指定する
        '指定しないとすべてのファイルが表示される
        ofd.FilterIndex = 0
        'はじめに表示されるフィルタ(FilterIndex番目に表示する)
        ofd.RestoreDirectory = True
        'ダイアログボックスを閉じる前に現在のディレクトリを復元する

        '必要な場合、ここでファイル名取得
        'OKボタンがクリックされたとき、選択された
        '「一つのファイル名」を取得するには「ofd.FileName」
        '「すべてのファイル名」を取得するには「ofd.FileNames」
        'を使用する
        'キャンセルかファイル名が取得できなかった場合
        If ofd.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            ' Only Cancel is checked. strFullPath keeps its incoming value on this path.
            Return False
        End If
        '相異なるファイル
        If System.IO.Path.GetFileName(ofd.FileName).ToLower <> strZennenDB.ToLower Then
            '((前年のDB名)と異なるファイルです。
            ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.代入エラー, strZennenDB)
            ' The comparison uses only the file name, in lower case, so a correctly named file in
            ' any folder is accepted. On a mismatch the error message names the expected file, and
            ' strFullPath is left unchanged.
            Return False
        End If

        ' The full path is returned only after the name check passes.
        strFullPath = ofd.FileName

        ' True tells the caller that strFullPath now points at a file with the expected name.
        Return True
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   2015年　前年度データ取込を実行する・・・たぶん　べつもの</summary>
    ''' <param name=""></param>
    ''' <returns>   True:成功   False:失敗   
    ''' </returns>
    ''' <remarks></remarks>
    ''' <History>
    '''    H26.11.17(月)  新規作成
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Private Function LoadZennenData2015(ByVal objFrm As System.Windows.Forms.Form, ByVal strZennenDB As String, ByVal strFullPath As String, ByVal prmZenenCopy As Boolean) As Boolean
        '前年度Dataを読み込む
        'テンプレートを実行ディレクトリにコピー
        If IO.File.Exists(ComShare.GL.Path.P_ManagementPass) Then IO.File.Delete(ComShare.GL.Path.P_ManagementPass)
        'Management.sdf作成
        Call CreateManagementData(ComShare.GL.Path.P_ManagementPass)

        ' DB1 is the selected previous-year file and is only read from, apart from the zero-clear
        ' updates that are later rolled back. DB2 is the P_ManagementPass file that was just
        ' deleted and recreated from the template above.
        Dim DB1 As ComLib.DB.clsDB = New ComLib.DB.clsDB
        Dim DB2 As New ComLib.DB.clsDB
        Try
            Dim ChkRes As ComLib.DB.clsDB.チェック結果
            ' CheckDB classifies the selected file. Both the 前年度データ result and the 年度すり替え result
            ' stop the import with the same message, which receives G_Nendo for both placeholders.
            ChkRes = DB1.CheckDB(strFullPath)
            If ChkRes = ComLib.DB.clsDB.チェック結果.前年度データ Or
               ChkRes = ComLib.DB.clsDB.チェック結果.年度すり替え Then
                ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.年度すり替えエラー, ComShare.GL.clsGlobal.G_Nendo.ToString, ComShare.GL.clsGlobal.G_Nendo.ToString)
                ' This return is inside the Try, so the Finally below still calls DisConnect on
                ' both objects even though neither has connected yet.
                Return False
            End If
            'Management.sdfのチェック
            ChkRes = DB1.CheckDB(ComShare.GL.Path.P_ManagementPass)
            ' The freshly created target is checked the same way. This catches a template whose
            ' year does not fit G_Nendo before anything is copied into it.
            If ChkRes = ComLib.DB.clsDB.チェック結果.前年度データ Or
               ChkRes = ComLib.DB.clsDB.チェック結果.年度すり替え Then
                ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.年度すり替えエラー, ComShare.GL.clsGlobal.G_Nendo.ToString, ComShare.GL.clsGlobal.G_Nendo.ToString)
                Return False
            End If
            ' The source is opened first and the target second. Both stay open until the Finally,
            ' because each Copy function reads DB1 while ZN writes through DB2.
            DB1.Connect(strFullPath, False)
            DB2.Connect(ComShare.GL.Path.P_ManagementPass, False)
            ' ZN is bound to DB2. Every Copy function appends to its lists and calls its update
            ' methods, so all writes land in the target inside DB2's transaction.
            Dim ZN As New ComZenkou.ZN(DB2)
            ' DB1 needs a transaction of its own because ZeroClearKanten4 runs UPDATE statements
            ' on the source. Rolling this transaction back later restores the selected file.
            DB1.BeginTransaction()
            DB2.BeginTransaction()
            'クラスマスター
            If CopyClassData(DB1, ZN) = False Then
                'ロールバック
                DB1.RollBack()
                ' Each failed step rolls back both sides before the message. This means a partial
                ' import never reaches the target, and the source keeps its original viewpoint-4
                ' values.
                DB2.RollBack()
                ' The same 代入エラー message with the expected file name is used for every failed
                ' step, so the message does not tell which table failed.
                ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.代入エラー, strZennenDB)
                Return False
            End If

            ' The rates step receives the user's copy choice. The class step before it does not
            ' depend on that choice.
            If CopySaiyoKanten(DB1, ZN, prmZenenCopy) = False Then
                'ロールバック
                DB1.RollBack()
                DB2.RollBack()
                ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.代入エラー, strZennenDB)
                Return False
            End If

            '自動情報コピー
            If CopyJidoInfo(DB1, ZN) = False Then
                'ロールバック
                DB1.RollBack()
                DB2.RollBack()
                ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.代入エラー, strZennenDB)
                Return False
            End If

            ' All score-related tables are handled by this one call. It stops at the first
            ' sub-step whose query fails.
            If CopyJidoSeiseki(DB1, ZN) = False Then
                'ロールバック
                DB1.RollBack()
                DB2.RollBack()
                ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.代入エラー, strZennenDB)
                Return False
            End If

            'ロールバック
            DB1.RollBack()
            ' DB1 was rolled back on the line above even though the import succeeded. This
            ' discards the zero-clear updates so the selected file is left as it was, while Commit
            ' keeps everything written to the target.
            DB2.Commit()

        Catch ex As Exception
            'ロールバック
            DB1.RollBack()
            DB2.RollBack()
            ' An exception from any step, such as CInt on an empty column value, ends here. Both
            ' transactions are rolled back and False is returned without a message, unlike the
            ' False returns above.
            Return False
        Finally
            ' Both connections are closed on every exit from the Try, including the early CheckDB
            ' returns.
            DB1.DisConnect(True)
            DB2.DisConnect(True)
        End Try
        ' This point is reached only after a successful commit, because every failure path returns
        ' from inside the Try or the Catch.
        Return True
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   前年度データ取込を実行する</summary>
    ''' <param name=""></param>
    ''' <returns>   True:成功   False:失敗   
    ''' </returns>
    ''' <remarks></remarks>
    ''' <History> 2016用　作成
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Private Function LoadZennenData2016(ByVal objFrm As System.Windows.Forms.Form, ByVal str2016Data As String, ByVal prmZenenCopy As Boolean) As Boolean
        '前年度Dataを読み込む
        'テンプレートを実行ディレクトリにコピー
        If IO.File.Exists(ComShare.GL.Path.P_ManagementPass) Then IO.File.Delete(ComShare.GL.Path.P_ManagementPass)
        ' The template is copied directly instead of going through CreateManagementData. The rate
        ' defaults or copied rates are therefore written only inside the transaction below. The
        ' target's folder must already exist, because no directory is created here.
        IO.File.Copy(ComShare.GL.Path.P_TemplatePass, ComShare.GL.Path.P_ManagementPass)

        Dim DB1 As ComLib.DB.clsDB = New ComLib.DB.clsDB
        Dim ChkRes As ComLib.DB.clsDB.チェック結果
        ' The check result is read from the selected file first and then from the new target. If
        ' either check fails, the target has already been replaced by the template, and that
        ' replacement is not undone.
        ChkRes = DB1.CheckDB(str2016Data)
        If ChkRes = ComLib.DB.clsDB.チェック結果.前年度データ Or
           ChkRes = ComLib.DB.clsDB.チェック結果.年度すり替え Then
            ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.年度すり替えエラー, ComShare.GL.clsGlobal.G_Nendo.ToString, ComShare.GL.clsGlobal.G_Nendo.ToString)
            Return False
        End If
        'Management.sdfのチェック
        ChkRes = DB1.CheckDB(ComShare.GL.Path.P_ManagementPass)
        If ChkRes = ComLib.DB.clsDB.チェック結果.前年度データ Or
           ChkRes = ComLib.DB.clsDB.チェック結果.年度すり替え Then
            ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.年度すり替えエラー, ComShare.GL.clsGlobal.G_Nendo.ToString, ComShare.GL.clsGlobal.G_Nendo.ToString)
            ' This is the same rejection for the target file. Nothing has been connected yet, so
            ' no cleanup is needed before returning.
            Return False
        End If

        ' ZN is created while DB1 points at the selected previous-year file. After that, the same
        ' ZN instance is used for every write to the target.
        DB1.Connect(str2016Data, False)
        Dim ZN As ComZenkou.ZN = Nothing
        Try
            ZN = New ComZenkou.ZN(DB1)
        Finally
            ' The source connection is closed in a Finally, so even if the ZN constructor throws,
            ' DB1 is free to be reconnected. A constructor exception still propagates to the
            ' caller.
            DB1.DisConnect(True)
        End Try

        Dim returnFlag As Boolean '戻り値用フラグ

        ' returnFlag starts False and becomes True only after Commit. This lets the Catch and the
        ' Finally share a single return point.
        returnFlag = False

        Try
            ' DB1 is reused and now points at the target. If Connect throws, the Finally still
            ' runs and the exception propagates.
            DB1.Connect(ComShare.GL.Path.P_ManagementPass, False)
            Try
                ' All list writes share this one transaction, so the target receives all of the
                ' tables or none of them.
                DB1.BeginTransaction()

                'クラスマスター　構成が違う
                ZN.L_ZN_CLASS.updateM_CLASS()

                ' With the copy option, the previous year's rates are carried over via
                ' CopyZennenData for G_Nendo minus one. Otherwise DefaultValueSet resets the list.
                ' In both cases updateM_SAIYO_KANTEN then writes the result.
                If prmZenenCopy = True Then
                    'EXEからデータをコピー
                    ZN.L_ZN_SAIYOKANTEN.CopyZennenData(ComShare.GL.clsGlobal.G_Nendo - 1)
                Else
                    '初期化　ＤＢからいきなり
                    ZN.L_ZN_SAIYOKANTEN.DefaultValueSet()
                End If
                '採用割合マスター  構成が違う
                ZN.L_ZN_SAIYOKANTEN.updateM_SAIYO_KANTEN()

                '自動情報
                ZN.L_ZN_JIDO.updateD_JIDO()
                'マネジメント
                ZN.L_ZN_MANAGEMENT.updateD_MANAGEMENT()
                '自動成績
                ZN.L_ZN_JIDO_SEISEKI.updateD_JIDO_SEISEKI()
                'クラス成績
                ZN.L_ZN_CLASS_SEISEKI.updateD_CLASS_SEISEKI()
                '年間成績
                ZN.L_ZN_NEN_SEISEKI.updateD_NEN_SEISEKI()
                '観点
                ZN.L_ZN_CLASS_KANTEN.updateD_CLASS_KANTEN()
                '単元
                ZN.L_ZN_CLASS_TANGEN.updateD_CLASS_TANGEN()

                ' Commit comes after the last update. An exception in any update call skips both
                ' the Commit and the flag assignment.
                DB1.Commit()
                ' The flag is set only after a successful Commit, so the method returns True only
                ' when the target holds the full import.
                returnFlag = True

            Catch ex As Exception
                'ロールバック
                DB1.RollBack()
            End Try
        Finally
            ' Errors inside the write block are rolled back and swallowed, so the caller sees only
            ' False without any message. The connection is closed in every case.
            DB1.DisConnect(True)
        End Try

        ' False here covers both a rolled-back write and an unfinished one.
        Return returnFlag
    End Function

    ''' -----------------------------------------------------------------------------
    '''     クラスマスター　取り込む</summary>
    ''' <param name="DB1"></param>
    ''' <param name="ZN"></param>
    ''' <returns></returns>
    ''' <remarks>   </remarks>
    ''' <History>
    '''   '2014/09/27   新規作成
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Private Function CopyClassData(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Copies every M_CLASS row from the source into ZN.L_ZN_CLASS and writes the list at once.
        ' It returns False only when the SELECT fails; a bad value in a row throws instead.
        Dim ZN_Class As ComZenkou.ZN_CLASS
        Dim Dt As DataTable
        Try

            ' The 128 passed to StringBuilder is only its starting capacity. AppendLine grows the
            ' buffer as the statement gets longer.
            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       intNendo")
            Sql.AppendLine("      ,bytNen")
            Sql.AppendLine("      ,strKumi")
            Sql.AppendLine("      ,bytGakisei")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       M_CLASS")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            ' Only a failing query is turned into False. The caller then rolls back and reports
            ' 代入エラー.
            Return False
        End Try

        ' CInt of an empty or null-derived string throws here. That exception reaches the caller's
        ' Catch, which rolls back silently.
        For Each Dr As DataRow In Dt.Rows
            ZN_Class = New ComZenkou.ZN_CLASS
            ZN_Class.Nendo = CInt(Dr("intNendo").ToString)
            ZN_Class.Nen = CInt(Dr("bytNen").ToString)
            ZN_Class.Kumi = Dr("strKumi").ToString
            ZN_Class.GakiSei = CInt(Dr("bytGakisei").ToString)
            ZN.L_ZN_CLASS.LIST.Add(ZN_Class)
            ' For each previous-year class with Nen 9, an extra class row is added for the current
            ' year. For example, a row with Nendo G_Nendo minus one, Nen 9 and GakiSei 3 adds a
            ' row with Nendo G_Nendo, Nen 9, Kumi "99" and GakiSei 3.
            If ZN_Class.Nendo = ComShare.GL.clsGlobal.G_Nendo - 1 And ZN_Class.Nen = 9 Then
                '今年度の中学3年生追加
                ZN_Class = New ComZenkou.ZN_CLASS
                ZN_Class.Nendo = ComShare.GL.clsGlobal.G_Nendo
                ZN_Class.Nen = 9
                ' The added class always has Kumi "99". If several Nen 9 classes exist in the
                ' previous year, one identical extra row is appended for each of them.
                ZN_Class.Kumi = "99"
                ZN_Class.GakiSei = CInt(Dr("bytGakisei").ToString)

                ZN.L_ZN_CLASS.LIST.Add(ZN_Class)
            End If
        Next
        ' This write goes through ZN, which is bound to the target connection, so it lands inside
        ' the caller's DB2 transaction.
        ZN.L_ZN_CLASS.updateM_CLASS()
        Return True


    End Function

    ''' -----------------------------------------------------------------------------
    '''     採用割合マスター　取り込む</summary>
    ''' <param name="DB1"></param>
    ''' <param name="ZN"></param>
    ''' <returns></returns>
    ''' <remarks>   </remarks>
    ''' <History>
    '''   '2014/09/27   新規作成
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Private Function CopySaiyoKanten(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN, ByVal prmCopyZennen As Boolean) As Boolean
        ' Turns each D_KantenS row into per-viewpoint rate rows in ZN.L_ZN_SAIYOKANTEN, adds a
        ' subject-total row, optionally applies CopyZennenData, and writes M_SAIYO_KANTEN. Only a
        ' failed query returns False.
        Dim ZN_Saiyo As ComZenkou.ZN_SAIYOKANTEN
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       intNendo")
            Sql.AppendLine("      ,bytNen")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("      ,bytSubject")
            Sql.AppendLine("      ,intView1A")
            Sql.AppendLine("      ,intView1B")
            Sql.AppendLine("      ,intView2A")
            Sql.AppendLine("      ,intView2B")
            Sql.AppendLine("      ,intView3A")
            Sql.AppendLine("      ,intView3B")
            Sql.AppendLine("      ,intView4A")
            Sql.AppendLine("      ,intView4B")
            Sql.AppendLine("      ,intView5A")
            Sql.AppendLine("      ,intView5B")
            Sql.AppendLine("      ,intView6A")
            Sql.AppendLine("      ,intView6B")
            Sql.AppendLine("      ,intView10A")
            Sql.AppendLine("      ,intView10B")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_KantenS")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            ' As in the other Copy functions, only the SELECT is guarded. Conversion errors in the
            ' loop propagate to the caller.
            Return False
        End Try

        ' Each source row holds all rate pairs for one year, grade, term and subject. It is
        ' unpacked into several rows, one per viewpoint.
        For Each Dr As DataRow In Dt.Rows
            For i As Integer = 1 To 6
                ' 国語 keeps viewpoints 1 to 6, while any other subject stops after viewpoint 3. For
                ' example, a 国語 row yields KantenCd 1 to 6 plus 0 (seven rows), and another
                ' subject yields 1 to 3 plus 0 (four rows).
                If Dr("bytSubject").ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語) And i >= 4 Then
                    Exit For
                End If
                ZN_Saiyo = New ComZenkou.ZN_SAIYOKANTEN
                ZN_Saiyo.Nendo = CInt(Dr("intNendo").ToString)
                ZN_Saiyo.Nen = CInt(Dr("bytNen").ToString)
                ZN_Saiyo.Gaki = CInt(Dr("bytGaki").ToString)
                ZN_Saiyo.SubjectCd = CInt(Dr("bytSubject").ToString)
                ZN_Saiyo.KantenCd = i
                ' The column name is built from the loop index: i = 2 reads intView2A and
                ' intView2B. These names must match the SELECT list above.
                ZN_Saiyo.RitsuA = CInt(Dr("intView" + i.ToString + "A").ToString)
                ZN_Saiyo.RitsuB = CInt(Dr("intView" + i.ToString + "B").ToString)
                ZN.L_ZN_SAIYOKANTEN.LIST.Add(ZN_Saiyo)
            Next
            ' After the viewpoint rows, one more row is added with KantenCd 0. It carries the
            ' intView10A and intView10B pair for the subject as a whole.
            ZN_Saiyo = New ComZenkou.ZN_SAIYOKANTEN
            ZN_Saiyo.Nendo = CInt(Dr("intNendo").ToString)
            ZN_Saiyo.Nen = CInt(Dr("bytNen").ToString)
            ZN_Saiyo.Gaki = CInt(Dr("bytGaki").ToString)
            ZN_Saiyo.SubjectCd = CInt(Dr("bytSubject").ToString)
            ZN_Saiyo.KantenCd = 0
            ZN_Saiyo.RitsuA = CInt(Dr("intView10A").ToString)
            ZN_Saiyo.RitsuB = CInt(Dr("intView10B").ToString)
            ZN.L_ZN_SAIYOKANTEN.LIST.Add(ZN_Saiyo)
        Next

        If prmCopyZennen = True Then
            ' CopyZennenData runs after the list is filled from the source, and only when the user
            ' asked for the copy. It receives G_Nendo minus one.
            ZN.L_ZN_SAIYOKANTEN.CopyZennenData(ComShare.GL.clsGlobal.G_Nendo - 1)
        End If

        ' The write happens whether or not the copy option was chosen, so the source rates always
        ' reach the target.
        ZN.L_ZN_SAIYOKANTEN.updateM_SAIYO_KANTEN()

        Return True


    End Function

    ''' -----------------------------------------------------------------------------
    '''     自動化情報　取り込む</summary>
    ''' <param name="DB1"></param>
    ''' <param name="ZN"></param>
    ''' <returns></returns>
    ''' <remarks>   </remarks>
    ''' <History>
    '''   '2014/09/27   新規作成
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Private Function CopyJidoInfo(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Splits each M_SEITO row into one ZN_JIDO row per filled class slot and one ZN_MANAGEMENT
        ' row with the personal and family details, then writes both lists. Only a failed query
        ' returns False.
        Dim ZN_Management As ComZenkou.ZN_MANAGEMENT
        Dim ZN_Jido As ComZenkou.ZN_JIDO
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       strManagement")
            Sql.AppendLine("      ,strName")
            Sql.AppendLine("      ,strFname")
            Sql.AppendLine("      ,strSex")
            Sql.AppendLine("      ,intSeinen")
            Sql.AppendLine("      ,bytSeituki")
            Sql.AppendLine("      ,bytSeihi")
            Sql.AppendLine("      ,strKumi1")
            Sql.AppendLine("      ,intSyuseki1")
            Sql.AppendLine("      ,strKumi2")
            Sql.AppendLine("      ,intSyuseki2")
            Sql.AppendLine("      ,strKumi3")
            Sql.AppendLine("      ,intSyuseki3")
            Sql.AppendLine("      ,strKumi4")
            Sql.AppendLine("      ,intSyuseki4")
            Sql.AppendLine("      ,strKumi5")
            Sql.AppendLine("      ,intSyuseki5")
            Sql.AppendLine("      ,strKumi6")
            Sql.AppendLine("      ,intSyuseki6")
            Sql.AppendLine("      ,strHogo")
            Sql.AppendLine("      ,strKankei")
            Sql.AppendLine("      ,strYubin")
            Sql.AppendLine("      ,strAdre")
            Sql.AppendLine("      ,strTel")
            Sql.AppendLine("      ,strFax")
            Sql.AppendLine("      ,strTelkin")
            Sql.AppendLine("      ,strTelkin2")
            Sql.AppendLine("      ,strRenraku")
            Sql.AppendLine("      ,strFamily1")
            Sql.AppendLine("      ,strFkankei1")
            Sql.AppendLine("      ,strFamily2")
            Sql.AppendLine("      ,strFkankei2")
            Sql.AppendLine("      ,strFamily3")
            Sql.AppendLine("      ,strFkankei3")
            Sql.AppendLine("      ,strFamily4")
            Sql.AppendLine("      ,strFkankei4")
            Sql.AppendLine("      ,strFamily5")
            Sql.AppendLine("      ,strFkankei5")
            Sql.AppendLine("      ,strFmemo")
            Sql.AppendLine("      ,intNendo")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       M_SEITO")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            ' Only the query is guarded. A failing CInt on intNendo further down propagates to the
            ' caller.
            Return False
        End Try

        ' The two lists are created fresh for each row, so slot values never leak between pupils.
        For Each Dr As DataRow In Dt.Rows
            Dim Syuseki As Integer
            Dim KumiCnt As Integer
            Dim Syuseki_Lst As New List(Of Integer)
            Dim Kumi_Lst As New List(Of String)
            Dim Nendo As Integer

            ' intNendo is the year that the row refers to. The earlier slots are dated backwards
            ' from it below.
            Nendo = CInt(Dr("intNendo").ToString) 'DB上の年度
            ' KumiCnt starts at 1 and ends as the highest slot index with a nonzero attendance
            ' number. Zeros between filled slots do not lower it.
            KumiCnt = 1
            '組と出席番号を配列に格納
            For i As Integer = 1 To 6
                ' gfncNullDefInt reads the attendance number for slot i. A result of 0 marks the
                ' slot as empty.
                Syuseki = ComShare.clsUtil.gfncNullDefInt(Dr("intSyuseki" + i.ToString).ToString)
                Syuseki_Lst.Add(Syuseki)
                Kumi_Lst.Add(Dr("strKumi" + i.ToString).ToString)
                If Syuseki <> 0 Then
                    KumiCnt = i '存在する組数
                End If
            Next
            'マネジメント情報作成
            'パターン１　出席番号If で複数クラスのパターン、それ以外の場合、対象年度のクラスのみ取り込み

            For i As Integer = 1 To 6
                ' Only slots with a nonzero attendance number produce a pupil row, so a pupil with
                ' slots 1 to 3 filled gets three rows.
                If Syuseki_Lst(i - 1) <> 0 Then
                    ZN_Jido = New ComZenkou.ZN_JIDO
                    ' The year counts back from the last filled slot. With intNendo Y and slots 1
                    ' to 3 filled, KumiCnt is 3, giving Y-2, Y-1 and Y for Nen 1, 2 and 3. With
                    ' slots 1 and 3 filled, the years are Y-2 and Y.
                    ZN_Jido.Nendo = CInt(Nendo - KumiCnt + i)
                    ' The slot index is used directly as the grade, so slot 4 becomes Nen 4.
                    ZN_Jido.Nen = i
                    ZN_Jido.Kumi = Kumi_Lst(i - 1)
                    ZN_Jido.MeiboNo = Syuseki_Lst(i - 1)
                    ' No separate roster number exists in the source, so MeiboNo and Syuseki both
                    ' get the same attendance number.
                    ZN_Jido.Syuseki = ZN_Jido.MeiboNo
                    ZN_Jido.Name = Dr("strName").ToString
                    ZN_Jido.FName = Dr("strFName").ToString
                    ZN_Jido.ManagementNo = Dr("strManagement").ToString
                    ' "男" becomes "1" and "女" becomes "2". Any other value, including an empty
                    ' one, is stored as an empty string.
                    Select Case Dr("strSex").ToString
                        Case "男"
                            ZN_Jido.Sex = "1"
                        Case "女"
                            ZN_Jido.Sex = "2"
                        Case Else
                            ZN_Jido.Sex = String.Empty
                    End Select
                    ZN.L_ZN_JIDO.LIST.Add(ZN_Jido)
                End If
            Next
            'Ｄマネジメント
            ZN_Management = New ComZenkou.ZN_MANAGEMENT
            ' One management row is added per source row, whether or not any class slot was
            ' filled.
            ZN_Management.ManagementNo = Dr("strManagement").ToString
            ' The birth year, month and day go through gfncNullDefInt, while the text fields are
            ' copied with ToString, so a null text field becomes an empty string.
            ZN_Management.Seinen = ComShare.clsUtil.gfncNullDefInt(Dr("intSeinen").ToString)
            ZN_Management.Seituki = ComShare.clsUtil.gfncNullDefInt(Dr("bytSeituki").ToString)
            ZN_Management.Seihi = ComShare.clsUtil.gfncNullDefInt(Dr("bytSeihi").ToString)
            ZN_Management.Hogo = Dr("strHogo").ToString
            ZN_Management.Kankei = Dr("strKankei").ToString
            ZN_Management.Yubin = Dr("strYubin").ToString
            ZN_Management.Adre = Dr("strAdre").ToString
            ZN_Management.Tel = Dr("strTel").ToString
            ZN_Management.Fax = Dr("strFax").ToString
            ZN_Management.Telkin1 = Dr("strTelkin").ToString
            ZN_Management.Telkin2 = Dr("strTelkin2").ToString
            ZN_Management.Renraku = Dr("strRenraku").ToString
            ZN_Management.Family1 = Dr("strFamily1").ToString
            ZN_Management.FKankei1 = Dr("strFkankei1").ToString
            ZN_Management.Family2 = Dr("strFamily2").ToString
            ZN_Management.FKankei2 = Dr("strFkankei2").ToString
            ZN_Management.Family3 = Dr("strFamily3").ToString
            ZN_Management.FKankei3 = Dr("strFkankei3").ToString
            ZN_Management.Family4 = Dr("strFamily4").ToString
            ZN_Management.FKankei4 = Dr("strFkankei4").ToString
            ZN_Management.Family5 = Dr("strFamily5").ToString
            ZN_Management.FKankei5 = Dr("strFkankei5").ToString
            ZN_Management.FMemo = Dr("strFmemo").ToString
            ZN.L_ZN_MANAGEMENT.LIST.Add(ZN_Management)

        Next
        ' Both lists are written only after all rows have been read, so a conversion error in any
        ' row stops before either table is written.
        ZN.L_ZN_JIDO.updateD_JIDO()
        ZN.L_ZN_MANAGEMENT.updateD_MANAGEMENT()

        Return True


    End Function

    ''' -----------------------------------------------------------------------------
    '''     自動化成績　取り込む</summary>
    ''' <param name="DB1"></param>
    ''' <param name="ZN"></param>
    ''' <returns></returns>
    ''' <remarks>   </remarks>
    ''' <History>
    '''    2014/10/29(水) 新規作成
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Private Function CopyJidoSeiseki(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean

        '処理の流れ
        '1.D_KANTENC_KANTENのデータを自動情報に追加
        '2.D_KANTENC 組ごとの観点TOTAL
        '3.機能C　教科観点表示様式１の成績
        '4.機能C　教科観点表示様式２の成績（全体除く）
        '5.機能C　教科観点表示様式２の成績 全体のみ
        '6.全校観点(クラス）
        '7.全校教科(クラス）
        '8.全校教科全体(クラス）
        '9.全校観点(全校）
        '10.全校教科(全校）
        '11.全校教科全体(全校）
        '12.学年観点ファイル(クラス）
        '13.学年観点ファイル(学年）
        '14.単元ファイル(クラス）
        '15.単元ファイル(学年）
        '16.総合的な学年の時間(クラス）
        '17.総合的な学年の時間(学年）

        If Not ZeroClearKanten4(DB1) Then Return False
        '機能C　教科観点表示  2014/10/07
        If Not CopyJidoKantenData(DB1, ZN) Then Return False
        '  D_JIDO_SEISEKI 機能C　教科観点表示  2014/10/07
        If Not CopyJidoData(DB1, ZN) Then Return False
        '  D_CLASS_SEISEKI 全校観点
        If Not CopyClassKantenData(DB1, ZN) Then Return False
        '  D_CLASS_SEISEKI 全校教科
        If Not CopyClassSubjectData(DB1, ZN) Then Return False
        '  D_CLASS_SEISEKI 全校教科全体
        If Not CopyClassAllSubject(DB1, ZN) Then Return False
        '  D_NEN_SEISEKI 全校観点
        If Not CopyZenkoKanten(DB1, ZN) Then Return False
        '  D_NEN_SEISEKI 全校教科
        If Not CopyZenkoSubjectData(DB1, ZN) Then Return False
        '  D_NEN_SEISEKI 全校教科全体
        If Not CopyZenkoAllSubject(DB1, ZN) Then Return False
        '  D_NEN_SEISEKI 学年観点
        If Not CopyGakunenKantenData(DB1, ZN) Then Return False
        '  D_CLASS_KANTEN 観点
        If Not CopyGakuryokuKantenClass(DB1, ZN) Then Return False
        '  D_CLASS_KANTEN 観点
        If Not CopyGakuryokuKantenGakunen(DB1, ZN) Then Return False
        '  D_CLASS_TANGEN 単元
        If Not CopyGakuryokuTangenClass(DB1, ZN) Then Return False
        '  D_CLASS_TANGEN 単元
        If Not CopyGakuryokuTangenGakunen(DB1, ZN) Then Return False
        '  D_CLASS_TANGEN 総合的な学習の時間
        If Not CopyGakuryokuSogoClass(DB1, ZN) Then Return False
        '  D_CLASS_TANGEN 総合的な学習の時間
        If Not CopyGakuryokuSogoGakunen(DB1, ZN) Then Return False

        ' The steps above run in a fixed order, and the first one whose query fails returns False
        ' before anything is written. ZeroClearKanten4 must come first so that the sums of
        ' viewpoints 1 to 4 in the later queries see 0 for viewpoint 4 of every subject except 国語.
        ZN.L_ZN_JIDO_SEISEKI.updateD_JIDO_SEISEKI()
        ' The class score list holds the per-viewpoint, per-subject and all-subject class rows
        ' from three of the steps above.
        ZN.L_ZN_CLASS_SEISEKI.updateD_CLASS_SEISEKI()
        ' The year score list is fed by CopyJidoData for average rows and by the school-wide and
        ' grade-level viewpoint steps.
        ZN.L_ZN_NEN_SEISEKI.updateD_NEN_SEISEKI()
        ' The class viewpoint list comes from D_CLASS_GAKURYOKU, per class and per grade.
        ZN.L_ZN_CLASS_KANTEN.updateD_CLASS_KANTEN()
        ' The unit list holds single units, per-grade units and the term-total rows that use code
        ' "9999999999".
        ZN.L_ZN_CLASS_TANGEN.updateD_CLASS_TANGEN()
        Return True

    End Function

#Region "1.D_KANTENC_KANTENのデータを自動情報に追加"

    ''' -----------------------------------------------------------------------------
    '''     4観点0クリア　取り込む</summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks>   </remarks>
    ''' <History>
    '''      2015/04/15
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Private Function ZeroClearKanten4(ByVal DB1 As ComLib.DB.clsDB) As Boolean
        ' Both UPDATE statements run on the source connection inside its transaction. The caller
        ' rolls that transaction back, so the zeroing lasts only while the source is read.
        Try
            Dim UpdSql As New Text.StringBuilder(128)

            'D_CLASS_VIEWPOINT
            UpdSql.AppendLine("UPDATE D_CLASS_VIEWPOINT SET")
            ' Viewpoint 4 points and maximum points are set to 0 so that the SUMs of viewpoints 1
            ' to 4 in later queries count it only for 国語.
            UpdSql.AppendLine("     intView4Tokuten = 0")
            UpdSql.AppendLine("    ,intView4Haiten = 0")
            UpdSql.AppendLine("WHERE")
            UpdSql.AppendLine("     0 = 0")
            UpdSql.AppendLine("AND")
            ' "0 = 0" lets every condition start with AND. The subject code comes from ToID and is
            ' concatenated into the SQL without quotes.
            UpdSql.AppendLine("     bytSubjectCd <> " + ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語))
            '前年度
            DB1.Execute(UpdSql.ToString, False)

            'D_CLASS_GAKURYOKU
            UpdSql = New Text.StringBuilder(128)
            ' D_CLASS_GAKURYOKU gets the same clearing, because the class and grade viewpoint
            ' steps add viewpoints 1 to 4 into their KantenCd 99 totals.
            UpdSql.AppendLine("UPDATE D_CLASS_GAKURYOKU SET")
            UpdSql.AppendLine("     intView4Tokuten = 0")
            UpdSql.AppendLine("    ,intView4Haiten = 0")
            UpdSql.AppendLine("WHERE")
            UpdSql.AppendLine("     0 = 0")
            UpdSql.AppendLine("AND")
            UpdSql.AppendLine("     bytSubjectCd <> " + ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語))
            '前年度
            DB1.Execute(UpdSql.ToString, False)

        Catch ex As Exception
            ' A failure in either UPDATE returns False. The first UPDATE may already have run, but
            ' the caller's rollback of the source undoes it.
            Return False
        End Try

        ' True means both UPDATE statements ran. It says nothing about how many rows they changed.
        Return True


    End Function

    ''' -----------------------------------------------------------------------------
    '''     自動化観点データを観点0として　取り込む</summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks>   </remarks>
    ''' <History>
    '''    2014/10/07(火) 新規作成
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Private Function CopyJidoKantenData(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean

        ' Reads D_KOJINKANRI_KANTEN and adds one ZN_JIDO_SEISEKI row per pupil, subject and
        ' viewpoint whose value is not -1. It writes nothing itself; CopyJidoSeiseki does the
        ' write.
        Dim ZN_JidoSeiseki As ComZenkou.ZN_JIDO_SEISEKI
        Dim Dt As DataTable
        ' Totatsu is declared outside the loops and is overwritten for each viewpoint by the
        ' Select Case below.
        Dim Totatsu As Integer
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       intNendo")
            Sql.AppendLine("      ,bytNen")
            Sql.AppendLine("      ,strKumi")
            Sql.AppendLine("      ,intSyuseki")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("      ,intJapView1")
            Sql.AppendLine("      ,intJapView2")
            Sql.AppendLine("      ,intJapView3")
            Sql.AppendLine("      ,intJapView4")
            Sql.AppendLine("      ,intJapView5")
            Sql.AppendLine("      ,intJapView6")
            Sql.AppendLine("      ,intSocView1")
            Sql.AppendLine("      ,intSocView2")
            Sql.AppendLine("      ,intSocView3")
            Sql.AppendLine("      ,intAriView1")
            Sql.AppendLine("      ,intAriView2")
            Sql.AppendLine("      ,intAriView3")
            Sql.AppendLine("      ,intSciView1")
            Sql.AppendLine("      ,intSciView2")
            Sql.AppendLine("      ,intSciView3")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_KOJINKANRI_KANTEN")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            ' Only the query can turn into False. A bad intNendo or intSyuseki in the loop throws
            ' instead.
            Return False
        End Try

        ' The subject array is rebuilt for every row. Its order fixes the order in which the rows
        ' are appended: 国語, 社会, 算数, 理科.
        For Each Dr As DataRow In Dt.Rows

            Dim Kamokus() As Integer
            Dim vwPoints() As Integer
            ' Each subject code goes through CInt so that it can be stored in SubjectCd. It is
            ' compared as a string again in the branches below.
            Kamokus = New Integer() {CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語)), CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会)), CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数)), CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科))}
            For Each Kamoku As Integer In Kamokus
                ' 国語 has six viewpoint columns (intJapView1 to 6). The other three subjects have
                ' three each.
                If Kamoku.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語) Then
                    '国語
                    vwPoints = New Integer() {1, 2, 3, 4, 5, 6}
                Else
                    '社会　算数　理科
                    vwPoints = New Integer() {1, 2, 3}
                End If
                For Each vw As Integer In vwPoints
                    ' The subject decides the column prefix, and vw supplies the suffix. For
                    ' example, 算数 with vw 2 reads intAriView2.
                    Select Case Kamoku.ToString
                        Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語)
                            Totatsu = ComShare.clsUtil.gfncNullDefInt(Dr("intJapView" + vw.ToString).ToString)
                        Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会)
                            Totatsu = ComShare.clsUtil.gfncNullDefInt(Dr("intSocView" + vw.ToString).ToString)
                        Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数)
                            Totatsu = ComShare.clsUtil.gfncNullDefInt(Dr("intAriView" + vw.ToString).ToString)
                        Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科)
                            Totatsu = ComShare.clsUtil.gfncNullDefInt(Dr("intSciView" + vw.ToString).ToString)
                    End Select
                    ' A value of -1 is skipped, so no row is created for that viewpoint. Any other
                    ' value, including 0, is kept.
                    If Totatsu <> -1 Then
                        ZN_JidoSeiseki = New ComZenkou.ZN_JIDO_SEISEKI
                        ZN_JidoSeiseki.Nendo = CInt(Dr("intNendo").ToString)
                        ZN_JidoSeiseki.Nen = CInt(Dr("bytNen").ToString)
                        ZN_JidoSeiseki.Kumi = Dr("strKumi").ToString
                        ' The attendance number from the source is stored as MeiboNo, matching the
                        ' pupil rows built in CopyJidoInfo.
                        ZN_JidoSeiseki.MeiboNo = CInt(Dr("intSyuseki").ToString)
                        ZN_JidoSeiseki.Gaki = CInt(Dr("bytGaki").ToString)
                        ZN_JidoSeiseki.SubjectCd = Kamoku
                        ' KantenCd is the viewpoint number itself, from 1 to 6. This keeps these
                        ' rows apart from the subject-total rows with KantenCd 99 added by
                        ' CopyJidoData.
                        ZN_JidoSeiseki.KantenCd = vw
                        ZN_JidoSeiseki.Totatsu = Totatsu
                        ZN.L_ZN_JIDO_SEISEKI.LIST.Add(ZN_JidoSeiseki)
                    End If
                Next
            Next
        Next
        ' True is returned even when the table had no rows, in which case nothing is added.
        Return True


    End Function


#End Region

#Region "2.D_KANTENC_KANTENのデータを自動情報に追加"

    ''' -----------------------------------------------------------------------------
    '''     自動化観点データ　取り込む</summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks>   </remarks>
    ''' <History>
    '''    2014/10/07(火) 新規作成
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Private Function CopyJidoData(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Reads D_KOJINKANRI, which holds an evaluation value plus points and maximum points for
        ' each subject and each of the columns 1, 2, 3 and Year. It produces subject rows with
        ' KantenCd 99 and an all-subject row with SubjectCd 0. Rows whose strKumi is "\平均\" go to
        ' the year score list instead of the pupil list.
        Dim ZN_JidoSeiseki As ComZenkou.ZN_JIDO_SEISEKI
        Dim ZN_NenSeiseki As ComZenkou.ZN_NEN_SEISEKI
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       intNendo")
            Sql.AppendLine("      ,bytNen")
            Sql.AppendLine("      ,strKumi")
            Sql.AppendLine("      ,intSyuseki")
            Sql.AppendLine("      ,intJap1")
            Sql.AppendLine("      ,intJap1Tokuten")
            Sql.AppendLine("      ,intJap1Haiten")
            Sql.AppendLine("      ,intJap2")
            Sql.AppendLine("      ,intJap2Tokuten")
            Sql.AppendLine("      ,intJap2Haiten")
            Sql.AppendLine("      ,intJap3")
            Sql.AppendLine("      ,intJap3Tokuten")
            Sql.AppendLine("      ,intJap3Haiten")
            Sql.AppendLine("      ,intJapYear")
            Sql.AppendLine("      ,intJapYearTokuten")
            Sql.AppendLine("      ,intJapYearHaiten")
            Sql.AppendLine("      ,intSoc1")
            Sql.AppendLine("      ,intSoc1Tokuten")
            Sql.AppendLine("      ,intSoc1Haiten")
            Sql.AppendLine("      ,intSoc2")
            Sql.AppendLine("      ,intSoc2Tokuten")
            Sql.AppendLine("      ,intSoc2Haiten")
            Sql.AppendLine("      ,intSoc3")
            Sql.AppendLine("      ,intSoc3Tokuten")
            Sql.AppendLine("      ,intSoc3Haiten")
            Sql.AppendLine("      ,intSocYear")
            Sql.AppendLine("      ,intSocYearTokuten")
            Sql.AppendLine("      ,intSocYearHaiten")
            Sql.AppendLine("      ,intAri1")
            Sql.AppendLine("      ,intAri1Tokuten")
            Sql.AppendLine("      ,intAri1Haiten")
            Sql.AppendLine("      ,intAri2")
            Sql.AppendLine("      ,intAri2Tokuten")
            Sql.AppendLine("      ,intAri2Haiten")
            Sql.AppendLine("      ,intAri3")
            Sql.AppendLine("      ,intAri3Tokuten")
            Sql.AppendLine("      ,intAri3Haiten")
            Sql.AppendLine("      ,intAriYear")
            Sql.AppendLine("      ,intAriYearTokuten")
            Sql.AppendLine("      ,intAriYearHaiten")
            Sql.AppendLine("      ,intSci1")
            Sql.AppendLine("      ,intSci1Tokuten")
            Sql.AppendLine("      ,intSci1Haiten")
            Sql.AppendLine("      ,intSci2")
            Sql.AppendLine("      ,intSci2Tokuten")
            Sql.AppendLine("      ,intSci2Haiten")
            Sql.AppendLine("      ,intSci3")
            Sql.AppendLine("      ,intSci3Tokuten")
            Sql.AppendLine("      ,intSci3Haiten")
            Sql.AppendLine("      ,intSciYear")
            Sql.AppendLine("      ,intSciYearTokuten")
            Sql.AppendLine("      ,intSciYearHaiten")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_KOJINKANRI")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            Return False
        End Try

        ' The subject codes are built once before the row loop, because they do not depend on the
        ' row.
        Dim Kamokus() As Integer = New Integer() {CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語)), CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会)), CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数)), CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科))}
        For Each Dr As DataRow In Dt.Rows
            Dim Hyoka As Decimal
            Dim Tokuten As Integer
            Dim Haiten As Integer
            ' Column index 4 stands for the Year columns. Both Gaki values below follow it: Gaki
            ' is i for 1 to 3 and 9 for the Year columns.
            For i As Integer = 1 To 4
                Dim Kumi As String
                Dim Totatsu As Integer = 0
                Dim Syuseki As Integer = 0
                Dim obj As Boolean = False

                If i = 4 Then
                    Kumi = "Year"
                Else
                    Kumi = i.ToString
                End If

                ' Totatsu and Syuseki are reset for each column index. Across the four subjects
                ' they collect the points and maximum points for the all-subject row.
                For Each Kamoku As Integer In Kamokus
                    Select Case Kamoku.ToString
                        Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語)
                            ' Within each case, the evaluation is read through gfncNullDefDec,
                            ' while the points and maximum points are read through gfncNullDefInt.
                            Hyoka = ComShare.clsUtil.gfncNullDefDec(Dr("intJap" + Kumi).ToString)
                            Tokuten = ComShare.clsUtil.gfncNullDefInt(Dr("intJap" + Kumi + "Tokuten").ToString)
                            Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("intJap" + Kumi + "Haiten").ToString)

                        Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会)
                            Hyoka = ComShare.clsUtil.gfncNullDefDec(Dr("intSoc" + Kumi).ToString)
                            Tokuten = ComShare.clsUtil.gfncNullDefInt(Dr("intSoc" + Kumi + "Tokuten").ToString)
                            Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("intSoc" + Kumi + "Haiten").ToString)

                        Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数)
                            Hyoka = ComShare.clsUtil.gfncNullDefDec(Dr("intAri" + Kumi).ToString)
                            Tokuten = ComShare.clsUtil.gfncNullDefInt(Dr("intAri" + Kumi + "Tokuten").ToString)
                            Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("intAri" + Kumi + "Haiten").ToString)

                        Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科)
                            Hyoka = ComShare.clsUtil.gfncNullDefDec(Dr("intSci" + Kumi).ToString)
                            Tokuten = ComShare.clsUtil.gfncNullDefInt(Dr("intSci" + Kumi + "Tokuten").ToString)
                            Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("intSci" + Kumi + "Haiten").ToString)

                    End Select
                    ' A subject is included only when its evaluation is not -1. Only included
                    ' subjects add to the all-subject totals and set obj.
                    If Hyoka <> -1 Then
                        ' A row marked "\平均\" is an average row, not a pupil row. It becomes a
                        ' year score row without a class or points, and its evaluation goes into
                        ' Totatsu.
                        If Dr("strKumi").ToString = "\平均\" Then
                            ZN_NenSeiseki = New ComZenkou.ZN_NEN_SEISEKI
                            ZN_NenSeiseki.Nendo = CInt(Dr("intNendo").ToString)
                            ZN_NenSeiseki.Nen = CInt(Dr("bytNen").ToString)
                            ZN_NenSeiseki.SubjectCd = Kamoku
                            ' KantenCd 99 marks a whole-subject value in both target lists.
                            ZN_NenSeiseki.KantenCd = 99
                            ZN_NenSeiseki.Totatsu = Hyoka
                            If i = 4 Then
                                ZN_NenSeiseki.Gaki = 9
                            Else
                                ZN_NenSeiseki.Gaki = i
                            End If

                            ZN.L_ZN_NEN_SEISEKI.LIST.Add(ZN_NenSeiseki)
                        Else
                            ' Pupil rows keep the class, the attendance number, the evaluation,
                            ' and the raw points and maximum points for this subject.
                            ZN_JidoSeiseki = New ComZenkou.ZN_JIDO_SEISEKI
                            ZN_JidoSeiseki.Nendo = CInt(Dr("intNendo").ToString)
                            ZN_JidoSeiseki.Nen = CInt(Dr("bytNen").ToString)
                            ZN_JidoSeiseki.Kumi = Dr("strKumi").ToString
                            ZN_JidoSeiseki.MeiboNo = CInt(Dr("intSyuseki").ToString)
                            ZN_JidoSeiseki.SubjectCd = Kamoku
                            ZN_JidoSeiseki.KantenCd = 99
                            ZN_JidoSeiseki.Totatsu = Hyoka
                            ZN_JidoSeiseki.Tokuten = Tokuten
                            ZN_JidoSeiseki.Haiten = Haiten
                            If i = 4 Then
                                ZN_JidoSeiseki.Gaki = 9
                            Else
                                ZN_JidoSeiseki.Gaki = i
                            End If
                            ZN.L_ZN_JIDO_SEISEKI.LIST.Add(ZN_JidoSeiseki)
                        End If
                        ' Despite their names, Totatsu collects points here and Syuseki collects
                        ' maximum points, both across the included subjects.
                        Totatsu = Totatsu + Tokuten
                        Syuseki = Syuseki + Haiten
                        obj = True
                    End If
                Next
                ' The all-subject row needs at least one included subject and a positive total of
                ' maximum points. The second condition also prevents division by zero.
                If obj AndAlso Syuseki > 0 Then
                    '教科観点全体の観点
                    If Dr("strKumi").ToString = "\平均\" Then
                        ZN_NenSeiseki = New ComZenkou.ZN_NEN_SEISEKI
                        ZN_NenSeiseki.Nendo = CInt(Dr("intNendo").ToString)
                        ZN_NenSeiseki.Nen = CInt(Dr("bytNen").ToString)
                        ZN_NenSeiseki.SubjectCd = 0
                        ZN_NenSeiseki.KantenCd = 99
                        ' The all-subject value is total points over total maximum points, as a
                        ' percentage. For example, 30 of 50 and 40 of 50 give 70 * 100 / 100 = 70.
                        ZN_NenSeiseki.Totatsu = Totatsu * 100 / Syuseki
                        If i = 4 Then
                            ZN_NenSeiseki.Gaki = 9
                        Else
                            ZN_NenSeiseki.Gaki = i
                        End If
                        ZN.L_ZN_NEN_SEISEKI.LIST.Add(ZN_NenSeiseki)
                    Else
                        ZN_JidoSeiseki = New ComZenkou.ZN_JIDO_SEISEKI
                        ZN_JidoSeiseki.Nendo = CInt(Dr("intNendo").ToString)
                        ZN_JidoSeiseki.Nen = CInt(Dr("bytNen").ToString)
                        ZN_JidoSeiseki.Kumi = Dr("strKumi").ToString
                        ZN_JidoSeiseki.MeiboNo = CInt(Dr("intSyuseki").ToString)
                        ZN_JidoSeiseki.SubjectCd = 0
                        ZN_JidoSeiseki.KantenCd = 99
                        ' The pupil version also keeps the summed points and maximum points. For
                        ' example, 35 of 40 plus 45 of 60 stores Tokuten 80, Haiten 100 and
                        ' Totatsu 80.
                        ZN_JidoSeiseki.Totatsu = Totatsu * 100 / Syuseki
                        ZN_JidoSeiseki.Tokuten = Totatsu
                        ZN_JidoSeiseki.Haiten = Syuseki
                        If i = 4 Then
                            ZN_JidoSeiseki.Gaki = 9
                        Else
                            ZN_JidoSeiseki.Gaki = i
                        End If
                        ZN.L_ZN_JIDO_SEISEKI.LIST.Add(ZN_JidoSeiseki)
                    End If
                End If
            Next


        Next
        ' Nothing is written here. The rows wait in the ZN lists until CopyJidoSeiseki calls the
        ' update methods.
        Return True
    End Function


#End Region

#Region "3.全校観点(クラス）"

    ''' -----------------------------------------------------------------------------
    '''     全校観点データ　取り込む</summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks>   </remarks>
    ''' <History>
    '''    2014/10/07(火) 新規作成
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Private Function CopyClassKantenData(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Copies the stored class viewpoint values from D_CLASS_VIEWPOINT as they are, with no
        ' recalculation. Viewpoints 1 to 6 are kept, intView10 becomes KantenCd 0, and any -1
        ' value is skipped.
        Dim ZN_ClassSeiseki As ComZenkou.ZN_CLASS_SEISEKI
        Dim Dt As DataTable
        Dim Totatsu As Decimal
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       intNendo")
            Sql.AppendLine("      ,bytNen")
            Sql.AppendLine("      ,strKumi")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("      ,bytSubjectCd")
            Sql.AppendLine("      ,intView1")
            Sql.AppendLine("      ,intView2")
            Sql.AppendLine("      ,intView3")
            Sql.AppendLine("      ,intView4")
            Sql.AppendLine("      ,intView5")
            Sql.AppendLine("      ,intView6")
            Sql.AppendLine("      ,intView10")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_CLASS_VIEWPOINT")
            Sql.AppendLine("WHERE ")
            Sql.AppendLine("       0 = 0")
            Sql.AppendLine("AND ")
            ' The two average rows are filtered out, so only real classes are copied. Averages are
            ' rebuilt from points in the later aggregate steps.
            Sql.AppendLine("       strKumi <> '\平均\'")
            Sql.AppendLine("AND ")
            Sql.AppendLine("       strKumi <> '\全校平均\'")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            Return False
        End Try

        For Each Dr As DataRow In Dt.Rows
            '観点
            For i As Integer = 1 To 6
                ' All six viewpoint columns are tried for every subject. Whether a viewpoint
                ' exists depends only on its value not being -1.
                Totatsu = ComShare.clsUtil.gfncNullDefDec(Dr("intView" + i.ToString).ToString)
                ' A -1 value is left out. Any other value, including 0, produces a row.
                If Totatsu <> -1 Then
                    ZN_ClassSeiseki = New ComZenkou.ZN_CLASS_SEISEKI
                    ZN_ClassSeiseki.Nendo = CInt(Dr("intNendo").ToString)
                    ZN_ClassSeiseki.Nen = CInt(Dr("bytNen").ToString)
                    ZN_ClassSeiseki.Kumi = Dr("strKumi").ToString
                    ZN_ClassSeiseki.Gaki = CInt(Dr("bytGaki").ToString)
                    ZN_ClassSeiseki.SubjectCd = CInt(Dr("bytSubjectCd").ToString)
                    ZN_ClassSeiseki.KantenCd = i
                    ZN_ClassSeiseki.Totatsu = Totatsu
                    ZN.L_ZN_CLASS_SEISEKI.LIST.Add(ZN_ClassSeiseki)
                End If
            Next
            '教科全体
            Totatsu = ComShare.clsUtil.gfncNullDefDec(Dr("intView10").ToString)
            ' intView10 is the subject-wide value for the class. It is stored under KantenCd 0,
            ' not 99.
            If Totatsu <> -1 Then
                ZN_ClassSeiseki = New ComZenkou.ZN_CLASS_SEISEKI
                ZN_ClassSeiseki.Nendo = CInt(Dr("intNendo").ToString)
                ZN_ClassSeiseki.Nen = CInt(Dr("bytNen").ToString)
                ZN_ClassSeiseki.Kumi = Dr("strKumi").ToString
                ZN_ClassSeiseki.Gaki = CInt(Dr("bytGaki").ToString)
                ZN_ClassSeiseki.SubjectCd = CInt(Dr("bytSubjectCd").ToString)
                ' KantenCd 0 here matches the subject-total rate rows built in CopySaiyoKanten
                ' with the same code.
                ZN_ClassSeiseki.KantenCd = 0
                ZN_ClassSeiseki.Totatsu = Totatsu
                ZN.L_ZN_CLASS_SEISEKI.LIST.Add(ZN_ClassSeiseki)
            End If
        Next
        Return True
    End Function

#End Region

#Region "4.全校教科　クラス"

    ''' <summary>
    '''     全校教科データの取込み　取り込む
    ''' </summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CopyClassSubjectData(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Builds one KantenCd 99 row per class, term and subject. Its value is the points of
        ' viewpoints 1 to 4 over their maximum points, as a percentage.
        Dim ZN_ClassSeiseki As ComZenkou.ZN_CLASS_SEISEKI
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            ' The four columns are added per row before SUM. If any of them is NULL in a row, that
            ' row's sum is NULL and SUM skips the whole row. Viewpoint 4 counts only for 国語
            ' because of the earlier zero-clear.
            Sql.AppendLine("       SUM(intView1Tokuten+intView2Tokuten+intView3Tokuten+intView4Tokuten) AS Tokuten")
            Sql.AppendLine("      ,SUM(intView1Haiten +intView2Haiten +intView3Haiten +intView4Haiten ) AS Haiten")
            Sql.AppendLine("      ,intNendo")
            Sql.AppendLine("      ,bytNen")
            Sql.AppendLine("      ,strKumi")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("      ,bytSubjectCd")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_CLASS_VIEWPOINT")
            Sql.AppendLine("WHERE ")
            Sql.AppendLine("       0 = 0")
            Sql.AppendLine("AND ")
            Sql.AppendLine("       strKumi <> '\平均\'")
            Sql.AppendLine("AND ")
            Sql.AppendLine("       strKumi <> '\全校平均\'")
            Sql.AppendLine("GROUP BY ")
            ' Grouping by class and subject produces one result row per subject of each class and
            ' term.
            Sql.AppendLine("       intNendo, bytNen, strKumi, bytGaki, bytSubjectCd")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            Return False
        End Try

        For Each Dr As DataRow In Dt.Rows
            Dim Totatsu As Integer
            Dim Haiten As Integer
            Totatsu = ComShare.clsUtil.gfncNullDefInt(Dr("Tokuten").ToString)
            Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("Haiten").ToString)
            ' Groups with no maximum points are skipped, which prevents division by zero and
            ' leaves no row for that subject.
            If Haiten > 0 Then
                ZN_ClassSeiseki = New ComZenkou.ZN_CLASS_SEISEKI
                ZN_ClassSeiseki.Nendo = CInt(Dr("intNendo").ToString)
                ZN_ClassSeiseki.Nen = CInt(Dr("bytNen").ToString)
                ZN_ClassSeiseki.Kumi = Dr("strKumi").ToString
                ZN_ClassSeiseki.Gaki = CInt(Dr("bytGaki").ToString)
                ZN_ClassSeiseki.SubjectCd = CInt(Dr("bytSubjectCd").ToString)
                ZN_ClassSeiseki.KantenCd = 99
                ' Visual Basic's / is floating-point division. For example, 150 of 200 gives 75,
                ' and 2 of 3 gives 66.66…, stored however the Totatsu property accepts it.
                ZN_ClassSeiseki.Totatsu = Totatsu * 100 / Haiten
                ZN.L_ZN_CLASS_SEISEKI.LIST.Add(ZN_ClassSeiseki)
            End If
        Next
        Return True
    End Function

#End Region

#Region "5.全校教科　クラス全体"

    ''' <summary>
    '''     全校教科全体データの取込み　取り込む
    ''' </summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CopyClassAllSubject(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Works like the per-subject version but without the subject in the grouping. It gives one
        ' all-subject KantenCd 99 row per class and term.
        Dim ZN_ClassSeiseki As ComZenkou.ZN_CLASS_SEISEKI
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       SUM(intView1Tokuten+intView2Tokuten+intView3Tokuten+intView4Tokuten) AS Tokuten")
            Sql.AppendLine("      ,SUM(intView1Haiten +intView2Haiten +intView3Haiten +intView4Haiten ) AS Haiten")
            Sql.AppendLine("      ,intNendo")
            Sql.AppendLine("      ,bytNen")
            Sql.AppendLine("      ,strKumi")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_CLASS_VIEWPOINT")
            Sql.AppendLine("WHERE ")
            Sql.AppendLine("       0 = 0")
            Sql.AppendLine("AND ")
            Sql.AppendLine("       strKumi <> '\平均\'")
            Sql.AppendLine("AND ")
            Sql.AppendLine("       strKumi <> '\全校平均\'")
            Sql.AppendLine("GROUP BY ")
            ' Leaving bytSubjectCd out of the GROUP BY adds all subjects of a class together
            ' before the percentage is taken.
            Sql.AppendLine("       intNendo, bytNen, strKumi, bytGaki")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            Return False
        End Try

        For Each Dr As DataRow In Dt.Rows
            Dim Totatsu As Integer
            Dim Haiten As Integer
            Totatsu = ComShare.clsUtil.gfncNullDefInt(Dr("Tokuten").ToString)
            Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("Haiten").ToString)
            If Haiten > 0 Then
                ZN_ClassSeiseki = New ComZenkou.ZN_CLASS_SEISEKI
                ZN_ClassSeiseki.Nendo = CInt(Dr("intNendo").ToString)
                ZN_ClassSeiseki.Nen = CInt(Dr("bytNen").ToString)
                ZN_ClassSeiseki.Kumi = Dr("strKumi").ToString
                ZN_ClassSeiseki.Gaki = CInt(Dr("bytGaki").ToString)
                ' SubjectCd 0 marks the all-subject value, the same code CopyJidoData uses for a
                ' pupil's all-subject row.
                ZN_ClassSeiseki.SubjectCd = 0
                ZN_ClassSeiseki.KantenCd = 99
                ZN_ClassSeiseki.Totatsu = Totatsu * 100 / Haiten
                ZN.L_ZN_CLASS_SEISEKI.LIST.Add(ZN_ClassSeiseki)
            End If
        Next
        Return True
    End Function
#End Region

#Region "6.全校観点(全校）"

    ''' -----------------------------------------------------------------------------
    '''     全校観点データ　取り込む</summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks>   </remarks>
    ''' <History>
    '''    2014/10/07(火) 新規作成
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Private Function CopyZenkoKanten(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Builds school-wide viewpoint percentages per year, term and subject by adding points and
        ' maximum points over every real class of every grade.
        Dim ZN_NenSeiseki As ComZenkou.ZN_NEN_SEISEKI
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       SUM(intView1Tokuten) AS Tokuten1")
            Sql.AppendLine("      ,SUM(intView1Haiten)  AS Haiten1")
            Sql.AppendLine("      ,SUM(intView2Tokuten) AS Tokuten2")
            Sql.AppendLine("      ,SUM(intView2Haiten)  AS Haiten2")
            Sql.AppendLine("      ,SUM(intView3Tokuten) AS Tokuten3")
            Sql.AppendLine("      ,SUM(intView3Haiten)  AS Haiten3")
            Sql.AppendLine("      ,SUM(intView4Tokuten) AS Tokuten4")
            Sql.AppendLine("      ,SUM(intView4Haiten)  AS Haiten4")
            Sql.AppendLine("      ,SUM(intView5Tokuten) AS Tokuten5")
            Sql.AppendLine("      ,SUM(intView5Haiten)  AS Haiten5")
            Sql.AppendLine("      ,SUM(intView6Tokuten) AS Tokuten6")
            Sql.AppendLine("      ,SUM(intView6Haiten)  AS Haiten6")
            Sql.AppendLine("      ,intNendo")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("      ,bytSubjectCd")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_CLASS_VIEWPOINT")
            Sql.AppendLine("WHERE ")
            Sql.AppendLine("       0 = 0")
            Sql.AppendLine("AND ")
            Sql.AppendLine("       strKumi <> '\平均\'")
            Sql.AppendLine("AND ")
            Sql.AppendLine("       strKumi <> '\全校平均\'")
            Sql.AppendLine("GROUP BY ")
            ' bytNen is not in the grouping, so all grades are combined. That is why Nen is set to
            ' 9 below instead of being read from the row.
            Sql.AppendLine("       intNendo, bytGaki, bytSubjectCd")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            Return False
        End Try

        For Each Dr As DataRow In Dt.Rows
            Dim Totatsu As Integer
            Dim Haiten As Integer

            ' Each of the six viewpoint pairs is handled on its own. A viewpoint whose summed
            ' maximum points are 0 or less gets no row.
            For i As Integer = 1 To 6
                Totatsu = ComShare.clsUtil.gfncNullDefInt(Dr("Tokuten" + i.ToString).ToString)
                Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("Haiten" + i.ToString).ToString)
                If Haiten > 0 Then
                    ZN_NenSeiseki = New ComZenkou.ZN_NEN_SEISEKI
                    ZN_NenSeiseki.Nendo = CInt(Dr("intNendo").ToString)
                    ' Nen 9 marks a school-wide row in the year score list. The grade-level rows
                    ' from CopyGakunenKantenData carry the real grade.
                    ZN_NenSeiseki.Nen = 9
                    ZN_NenSeiseki.Gaki = CInt(Dr("bytGaki").ToString)
                    ZN_NenSeiseki.SubjectCd = CInt(Dr("bytSubjectCd").ToString)

                    ZN_NenSeiseki.KantenCd = i
                    ZN_NenSeiseki.Totatsu = Totatsu * 100 / Haiten
                    ZN.L_ZN_NEN_SEISEKI.LIST.Add(ZN_NenSeiseki)
                End If
            Next
        Next
        Return True
    End Function

#End Region

#Region "7.全校教科(全校）"

    ''' <summary>
    '''     全校教科データの取込み　取り込む
    ''' </summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CopyZenkoSubjectData(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Gives the school-wide KantenCd 99 value per year, term and subject from the sums of
        ' viewpoints 1 to 4 across all grades and classes.
        Dim ZN_NenSeiseki As ComZenkou.ZN_NEN_SEISEKI
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       SUM(intView1Tokuten+intView2Tokuten+intView3Tokuten+intView4Tokuten) AS Tokuten")
            Sql.AppendLine("      ,SUM(intView1Haiten +intView2Haiten +intView3Haiten +intView4Haiten ) AS Haiten")
            Sql.AppendLine("      ,intNendo")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("      ,bytSubjectCd")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_CLASS_VIEWPOINT")
            Sql.AppendLine("WHERE ")
            Sql.AppendLine("       0 = 0")
            Sql.AppendLine("AND ")
            Sql.AppendLine("       strKumi <> '\平均\'")
            Sql.AppendLine("AND ")
            Sql.AppendLine("       strKumi <> '\全校平均\'")
            Sql.AppendLine("GROUP BY ")
            Sql.AppendLine("       intNendo, bytGaki, bytSubjectCd")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            Return False
        End Try

        For Each Dr As DataRow In Dt.Rows
            Dim Totatsu As Integer
            Dim Haiten As Integer
            Totatsu = ComShare.clsUtil.gfncNullDefInt(Dr("Tokuten").ToString)
            Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("Haiten").ToString)
            If Haiten > 0 Then
                ZN_NenSeiseki = New ComZenkou.ZN_NEN_SEISEKI
                ZN_NenSeiseki.Nendo = CInt(Dr("intNendo").ToString)
                ' Like the other school-wide steps, this row uses Nen 9 because the query does not
                ' group by grade.
                ZN_NenSeiseki.Nen = 9
                ZN_NenSeiseki.Gaki = CInt(Dr("bytGaki").ToString)
                ZN_NenSeiseki.SubjectCd = CInt(Dr("bytSubjectCd").ToString)
                ZN_NenSeiseki.KantenCd = 99
                ZN_NenSeiseki.Totatsu = Totatsu * 100 / Haiten
                ZN.L_ZN_NEN_SEISEKI.LIST.Add(ZN_NenSeiseki)
            End If
        Next
        Return True
    End Function

#End Region

#Region "8.全校教科　学校全体"

    ''' <summary>
    '''     全校教科全体データの取込み　取り込む
    ''' </summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CopyZenkoAllSubject(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Gives a single school-wide all-subject percentage per year and term from viewpoints 1 to
        ' 4 of every subject in every real class.
        Dim ZN_NenSeiseki As ComZenkou.ZN_NEN_SEISEKI
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       SUM(intView1Tokuten+intView2Tokuten+intView3Tokuten+intView4Tokuten) AS Tokuten")
            Sql.AppendLine("      ,SUM(intView1Haiten +intView2Haiten +intView3Haiten +intView4Haiten ) AS Haiten")
            Sql.AppendLine("      ,intNendo")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_CLASS_VIEWPOINT")
            Sql.AppendLine("WHERE ")
            Sql.AppendLine("       0 = 0")
            Sql.AppendLine("AND ")
            Sql.AppendLine("       strKumi <> '\平均\'")
            Sql.AppendLine("AND ")
            Sql.AppendLine("       strKumi <> '\全校平均\'")
            Sql.AppendLine("GROUP BY ")
            Sql.AppendLine("       intNendo, bytGaki")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            Return False
        End Try

        For Each Dr As DataRow In Dt.Rows
            Dim Totatsu As Integer
            Dim Haiten As Integer
            Totatsu = ComShare.clsUtil.gfncNullDefInt(Dr("Tokuten").ToString)
            Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("Haiten").ToString)
            If Haiten > 0 Then
                ZN_NenSeiseki = New ComZenkou.ZN_NEN_SEISEKI
                ZN_NenSeiseki.Nendo = CInt(Dr("intNendo").ToString)
                ZN_NenSeiseki.Nen = 9
                ZN_NenSeiseki.Gaki = CInt(Dr("bytGaki").ToString)
                ' SubjectCd 0 together with KantenCd 99 and Nen 9 marks the whole-school,
                ' all-subject value.
                ZN_NenSeiseki.SubjectCd = 0
                ZN_NenSeiseki.KantenCd = 99
                ZN_NenSeiseki.Totatsu = Totatsu * 100 / Haiten
                ZN.L_ZN_NEN_SEISEKI.LIST.Add(ZN_NenSeiseki)
            End If
        Next
        Return True
    End Function

#End Region


#Region "9.学年観点(クラス）"

    ''' -----------------------------------------------------------------------------
    '''     学年観点データ　取り込む</summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks>   </remarks>
    ''' <History>
    '''    2014/10/07(火) 新規作成
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Private Function CopyGakuryokuKantenClass(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Turns each D_CLASS_GAKURYOKU row into per-viewpoint percentages for the class, plus one
        ' KantenCd 99 total that counts only viewpoints 1 to 4.
        Dim ZN_ClassKanten As ComZenkou.ZN_CLASS_KANTEN
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       intNendo")
            Sql.AppendLine("      ,bytNen")
            Sql.AppendLine("      ,strKumi")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("      ,bytSubjectCd")
            Sql.AppendLine("      ,intView1Tokuten")
            Sql.AppendLine("      ,intView1Haiten")
            Sql.AppendLine("      ,intView2Tokuten")
            Sql.AppendLine("      ,intView2Haiten")
            Sql.AppendLine("      ,intView3Tokuten")
            Sql.AppendLine("      ,intView3Haiten")
            Sql.AppendLine("      ,intView4Tokuten")
            Sql.AppendLine("      ,intView4Haiten")
            Sql.AppendLine("      ,intView5Tokuten")
            Sql.AppendLine("      ,intView5Haiten")
            Sql.AppendLine("      ,intView6Tokuten")
            Sql.AppendLine("      ,intView6Haiten")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_CLASS_GAKURYOKU")
            Sql.AppendLine("WHERE ")
            ' There is no average-row filter on this table. Every row, whatever its strKumi value,
            ' is copied as a class.
            Sql.AppendLine("       0 = 0")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            Return False
        End Try

        For Each Dr As DataRow In Dt.Rows
            Dim Haiten As Integer
            Dim Tokuten_Total As Integer = 0       '学期総合用
            Dim Haiten_Total As Integer = 0        '学期総合用
            Dim HasKanten As Boolean = False        '４観点までに観点があったかどうか

            ' Totatsu holds the raw points here, and each viewpoint becomes its own percentage
            ' row.
            For i As Integer = 1 To 6
                Dim Totatsu As Integer
                Totatsu = ComShare.clsUtil.gfncNullDefInt(Dr("intView" + i.ToString + "Tokuten").ToString)
                Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("intView" + i.ToString + "Haiten").ToString)
                ' A viewpoint with maximum points 0 or less gets no row and does not count toward
                ' the total.
                If Haiten > 0 Then
                    ZN_ClassKanten = New ComZenkou.ZN_CLASS_KANTEN
                    ZN_ClassKanten.Nendo = CInt(Dr("intNendo").ToString)
                    ZN_ClassKanten.Nen = CInt(Dr("bytNen").ToString)
                    ZN_ClassKanten.Kumi = Dr("strKumi").ToString
                    ZN_ClassKanten.Gaki = CInt(Dr("bytGaki").ToString)
                    ZN_ClassKanten.SubjectCd = CInt(Dr("bytSubjectCd").ToString)
                    ZN_ClassKanten.KantenCd = i
                    ZN_ClassKanten.Totatsu = Totatsu * 100 / Haiten
                    ZN.L_ZN_CLASS_KANTEN.LIST.Add(ZN_ClassKanten)
                    ' Viewpoints 5 and 6 still get their own rows but are left out of the total.
                    ' Viewpoint 4 adds 0 for subjects other than 国語 after the zero-clear.
                    If i <= 4 Then  '６観点のうち４観点
                        Tokuten_Total = Tokuten_Total + Totatsu
                        Haiten_Total = Haiten_Total + Haiten
                        HasKanten = True
                    End If
                End If

            Next
            '観点が１つでもあった場合書き込む
            If HasKanten Then
                ' HasKanten is set only when a viewpoint from 1 to 4 had maximum points above 0,
                ' so Haiten_Total is positive and the division below is safe.
                ZN_ClassKanten = New ComZenkou.ZN_CLASS_KANTEN
                ZN_ClassKanten.Nendo = CInt(Dr("intNendo").ToString)
                ZN_ClassKanten.Nen = CInt(Dr("bytNen").ToString)
                ZN_ClassKanten.Kumi = Dr("strKumi").ToString
                ZN_ClassKanten.Gaki = CInt(Dr("bytGaki").ToString)
                ZN_ClassKanten.SubjectCd = CInt(Dr("bytSubjectCd").ToString)
                ZN_ClassKanten.KantenCd = 99
                ' For example, viewpoint 1 at 20 of 40, viewpoint 2 at 30 of 40 and viewpoint 5 at
                ' 10 of 10 give a total of 50 of 80, that is 62.5. Viewpoint 5 still has its own
                ' row at 100.
                ZN_ClassKanten.Totatsu = Tokuten_Total * 100 / Haiten_Total
                ZN.L_ZN_CLASS_KANTEN.LIST.Add(ZN_ClassKanten)
            End If
        Next
        Return True
    End Function

#End Region

#Region "10.学年観点(学年）"

    ''' -----------------------------------------------------------------------------
    '''     学年観点データ　取り込む</summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks>   </remarks>
    ''' <History>
    '''    2014/10/07(火) 新規作成
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Private Function CopyGakuryokuKantenGakunen(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Repeats the class viewpoint calculation at grade level. Points and maximum points are
        ' summed over all classes of a grade, and the rows are stored with Kumi "\学年\".
        Dim ZN_ClassKanten As ComZenkou.ZN_CLASS_KANTEN
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       SUM(intView1Tokuten) AS Tokuten1")
            Sql.AppendLine("      ,SUM(intView1Haiten ) AS Haiten1")
            Sql.AppendLine("      ,SUM(intView2Tokuten) AS Tokuten2")
            Sql.AppendLine("      ,SUM(intView2Haiten ) AS Haiten2")
            Sql.AppendLine("      ,SUM(intView3Tokuten) AS Tokuten3")
            Sql.AppendLine("      ,SUM(intView3Haiten ) AS Haiten3")
            Sql.AppendLine("      ,SUM(intView4Tokuten) AS Tokuten4")
            Sql.AppendLine("      ,SUM(intView4Haiten ) AS Haiten4")
            Sql.AppendLine("      ,SUM(intView5Tokuten) AS Tokuten5")
            Sql.AppendLine("      ,SUM(intView5Haiten ) AS Haiten5")
            Sql.AppendLine("      ,SUM(intView6Tokuten) AS Tokuten6")
            Sql.AppendLine("      ,SUM(intView6Haiten ) AS Haiten6")
            Sql.AppendLine("      ,intNendo")
            Sql.AppendLine("      ,bytNen")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("      ,bytSubjectCd")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_CLASS_GAKURYOKU")
            Sql.AppendLine("WHERE ")
            Sql.AppendLine("       0 = 0")
            Sql.AppendLine("GROUP BY ")
            ' Leaving strKumi out of the grouping merges every D_CLASS_GAKURYOKU row of the same
            ' year, grade, term and subject.
            Sql.AppendLine("       intNendo, bytNen, bytGaki, bytSubjectCd")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            Return False
        End Try

        For Each Dr As DataRow In Dt.Rows
            Dim Haiten As Integer
            Dim Tokuten_Total As Integer = 0       '学期総合用
            Dim Haiten_Total As Integer = 0        '学期総合用
            Dim HasKanten As Boolean = False        '４観点までに観点があったかどうか
            For i As Integer = 1 To 6
                Dim Totatsu As Integer
                Totatsu = ComShare.clsUtil.gfncNullDefInt(Dr("Tokuten" + i.ToString).ToString)
                Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("Haiten" + i.ToString).ToString)
                If Haiten > 0 Then
                    ZN_ClassKanten = New ComZenkou.ZN_CLASS_KANTEN
                    ZN_ClassKanten.Nendo = CInt(Dr("intNendo").ToString)
                    ZN_ClassKanten.Nen = CInt(Dr("bytNen").ToString)
                    ' "\学年\" in place of a class name is how the grade-level rows are told apart
                    ' from class rows in the same list.
                    ZN_ClassKanten.Kumi = "\学年\"
                    ZN_ClassKanten.Gaki = CInt(Dr("bytGaki").ToString)
                    ZN_ClassKanten.SubjectCd = CInt(Dr("bytSubjectCd").ToString)
                    ZN_ClassKanten.KantenCd = i
                    ZN_ClassKanten.Totatsu = Totatsu * 100 / Haiten
                    ZN.L_ZN_CLASS_KANTEN.LIST.Add(ZN_ClassKanten)
                    If i <= 4 Then  '６観点のうち４観点
                        Tokuten_Total = Tokuten_Total + Totatsu
                        Haiten_Total = Haiten_Total + Haiten
                        HasKanten = True
                    End If
                End If
            Next
            ' The same rule holds as at class level: the total counts only viewpoints 1 to 4 that
            ' had maximum points above 0.
            If HasKanten Then
                ZN_ClassKanten = New ComZenkou.ZN_CLASS_KANTEN
                ZN_ClassKanten.Nendo = CInt(Dr("intNendo").ToString)
                ZN_ClassKanten.Nen = CInt(Dr("bytNen").ToString)
                ZN_ClassKanten.Kumi = "\学年\"
                ZN_ClassKanten.Gaki = CInt(Dr("bytGaki").ToString)
                ZN_ClassKanten.SubjectCd = CInt(Dr("bytSubjectCd").ToString)
                ZN_ClassKanten.KantenCd = 99
                ZN_ClassKanten.Totatsu = Tokuten_Total * 100 / Haiten_Total
                ZN.L_ZN_CLASS_KANTEN.LIST.Add(ZN_ClassKanten)
            End If
        Next
        Return True
    End Function

#End Region

#Region "11.単元ファイル(クラス）"

    ''' <summary>
    '''     単元ファイルデータ　取り込む
    ''' </summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CopyGakuryokuTangenClass(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Copies each D_CLASS_UNIT row as one unit result for its class. bytRen becomes the sort
        ' order, and the percentage comes from intGoukei and intHaiten.
        Dim ZN_ClassTangen As ComZenkou.ZN_CLASS_TANGEN
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       intNendo")
            Sql.AppendLine("      ,bytNen")
            Sql.AppendLine("      ,strKumi")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("      ,bytSubjectCd")
            Sql.AppendLine("      ,bytRen")
            Sql.AppendLine("      ,strTangenCd")
            Sql.AppendLine("      ,strTangenNm")
            Sql.AppendLine("      ,intGoukei")
            Sql.AppendLine("      ,intHaiten")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_CLASS_UNIT")
            Sql.AppendLine("WHERE ")
            Sql.AppendLine("       0 = 0")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            Return False
        End Try

        For Each Dr As DataRow In Dt.Rows
            Dim Tokuten As Integer
            Dim Haiten As Integer
            Tokuten = ComShare.clsUtil.gfncNullDefInt(Dr("intGoukei").ToString)
            Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("intHaiten").ToString)

            ZN_ClassTangen = New ComZenkou.ZN_CLASS_TANGEN
            ZN_ClassTangen.Nendo = CInt(Dr("intNendo").ToString)
            ZN_ClassTangen.Nen = CInt(Dr("bytNen").ToString)
            ZN_ClassTangen.Kumi = Dr("strKumi").ToString
            ZN_ClassTangen.Gaki = CInt(Dr("bytGaki").ToString)
            ZN_ClassTangen.SubjectCd = CInt(Dr("bytSubjectCd").ToString)
            ZN_ClassTangen.TangenCd = Dr("strTangenCd").ToString
            ZN_ClassTangen.TangenNm = Dr("strTangenNm").ToString
            ZN_ClassTangen.Sort = CInt(Dr("bytRen").ToString)
            ' Unlike the aggregate steps, a unit without maximum points is still kept. It gets -1
            ' instead of being skipped.
            If Haiten > 0 Then
                ZN_ClassTangen.Totatsu = Tokuten * 100 / Haiten
            Else
                ' -1 is stored directly as the value for a unit with no maximum points, so it
                ' stays in the list alongside the real percentages.
                ZN_ClassTangen.Totatsu = -1
            End If

            ZN.L_ZN_CLASS_TANGEN.LIST.Add(ZN_ClassTangen)
        Next
        Return True
    End Function


#End Region

#Region "12.総合的な学習の時間(クラス）"

    ''' <summary>
    '''     総合的な学習の時間のデータ　取り込む
    ''' </summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CopyGakuryokuSogoClass(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Adds one term-total row per class, term and subject by summing every unit in
        ' D_CLASS_UNIT. It uses the fixed code "9999999999" and the sort value 999.
        Dim ZN_ClassTangen As ComZenkou.ZN_CLASS_TANGEN
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       SUM(intGoukei) AS Goukei")
            Sql.AppendLine("      ,SUM(intHaiten) AS Haiten")
            Sql.AppendLine("      ,intNendo")
            Sql.AppendLine("      ,bytNen")
            Sql.AppendLine("      ,strKumi")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("      ,bytSubjectCd")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_CLASS_UNIT")
            Sql.AppendLine("WHERE ")
            Sql.AppendLine("       0 = 0")
            Sql.AppendLine("GROUP BY ")
            ' Grouping without strTangenCd combines all units of a subject into one total.
            Sql.AppendLine("       intNendo, bytNen, strKumi, bytGaki, bytSubjectCd")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            Return False
        End Try

        For Each Dr As DataRow In Dt.Rows
            Dim Tokuten As Integer
            Dim Haiten As Integer
            Tokuten = ComShare.clsUtil.gfncNullDefInt(Dr("Goukei").ToString)
            Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("Haiten").ToString)

            ZN_ClassTangen = New ComZenkou.ZN_CLASS_TANGEN
            ZN_ClassTangen.Nendo = CInt(Dr("intNendo").ToString)
            ZN_ClassTangen.Nen = CInt(Dr("bytNen").ToString)
            ZN_ClassTangen.Kumi = Dr("strKumi").ToString
            ZN_ClassTangen.Gaki = CInt(Dr("bytGaki").ToString)
            ZN_ClassTangen.SubjectCd = CInt(Dr("bytSubjectCd").ToString)
            ' The fixed code, the name and the sort value 999 are shared with the grade-level
            ' total. With sort value 999, this row sits after the units, which use bytRen.
            ZN_ClassTangen.TangenCd = "9999999999"
            ZN_ClassTangen.TangenNm = "学期総合"
            ZN_ClassTangen.Sort = 999
            If Haiten > 0 Then
                ZN_ClassTangen.Totatsu = Tokuten * 100 / Haiten
            Else
                ' As with single units, a class total with no maximum points is kept with the
                ' value -1.
                ZN_ClassTangen.Totatsu = -1
            End If
            ZN.L_ZN_CLASS_TANGEN.LIST.Add(ZN_ClassTangen)
        Next
        Return True
    End Function


#End Region

#Region "13.単元ファイル(学年）"

    ''' <summary>
    '''     単元ファイルデータ　取り込む
    ''' </summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CopyGakuryokuTangenGakunen(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Sums each unit code over all classes of a grade and stores the result with Kumi "\学年\"
        ' and sort 0. The unit name is not set on these rows.
        Dim ZN_ClassTangen As ComZenkou.ZN_CLASS_TANGEN
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       SUM(intGoukei) AS Goukei")
            Sql.AppendLine("      ,SUM(intHaiten) AS Haiten")
            Sql.AppendLine("      ,intNendo")
            Sql.AppendLine("      ,bytNen")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("      ,bytSubjectCd")
            Sql.AppendLine("      ,strTangenCd")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_CLASS_UNIT")
            Sql.AppendLine("WHERE ")
            Sql.AppendLine("       0 = 0")
            Sql.AppendLine("GROUP BY ")
            ' Units are matched across classes only by strTangenCd. Classes whose units share a
            ' code are combined even if their names differ.
            Sql.AppendLine("       intNendo, bytNen, bytGaki, bytSubjectCd, strTangenCd")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            Return False
        End Try

        For Each Dr As DataRow In Dt.Rows
            Dim Tokuten As Integer
            Dim Haiten As Integer
            Tokuten = ComShare.clsUtil.gfncNullDefInt(Dr("Goukei").ToString)
            Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("Haiten").ToString)
            ' Unlike the class-level unit step, grade rows without maximum points are dropped
            ' rather than stored as -1.
            If Haiten > 0 Then
                ZN_ClassTangen = New ComZenkou.ZN_CLASS_TANGEN
                ZN_ClassTangen.Nendo = CInt(Dr("intNendo").ToString)
                ZN_ClassTangen.Nen = CInt(Dr("bytNen").ToString)
                ZN_ClassTangen.Kumi = "\学年\"
                ZN_ClassTangen.Gaki = CInt(Dr("bytGaki").ToString)
                ZN_ClassTangen.SubjectCd = CInt(Dr("bytSubjectCd").ToString)
                ZN_ClassTangen.TangenCd = Dr("strTangenCd").ToString
                ' Every grade-level unit gets the same sort value of 0, so bytRen does not order
                ' them.
                ZN_ClassTangen.Sort = 0
                ZN_ClassTangen.Totatsu = Tokuten * 100 / Haiten
                ZN.L_ZN_CLASS_TANGEN.LIST.Add(ZN_ClassTangen)
            End If
        Next
        Return True
    End Function


#End Region

#Region "14.総合的な学習の時間(学年）"

    ''' <summary>
    '''     総合的な学習の時間のデータ　取り込む
    ''' </summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CopyGakuryokuSogoGakunen(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Gives one grade-level term total per year, grade, term and subject by summing every unit
        ' of every class. It reuses the fixed total code and sort value 999.
        Dim ZN_ClassTangen As ComZenkou.ZN_CLASS_TANGEN
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       SUM(intGoukei) AS Goukei")
            Sql.AppendLine("      ,SUM(intHaiten) AS Haiten")
            Sql.AppendLine("      ,intNendo")
            Sql.AppendLine("      ,bytNen")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("      ,bytSubjectCd")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_CLASS_UNIT")
            Sql.AppendLine("WHERE ")
            Sql.AppendLine("       0 = 0")
            Sql.AppendLine("GROUP BY ")
            Sql.AppendLine("       intNendo, bytNen, bytGaki, bytSubjectCd")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            Return False
        End Try

        For Each Dr As DataRow In Dt.Rows
            Dim Tokuten As Integer
            Dim Haiten As Integer
            Tokuten = ComShare.clsUtil.gfncNullDefInt(Dr("Goukei").ToString)
            Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("Haiten").ToString)
            ' A grade total is created only when the summed maximum points are positive. Otherwise
            ' no row is added, unlike the class total.
            If Haiten > 0 Then

                ZN_ClassTangen = New ComZenkou.ZN_CLASS_TANGEN
                ZN_ClassTangen.Nendo = CInt(Dr("intNendo").ToString)
                ZN_ClassTangen.Nen = CInt(Dr("bytNen").ToString)
                ZN_ClassTangen.Kumi = "\学年\"
                ZN_ClassTangen.Gaki = CInt(Dr("bytGaki").ToString)
                ZN_ClassTangen.SubjectCd = CInt(Dr("bytSubjectCd").ToString)
                ' The same code and name as the class total link the two levels, while Kumi "\学年\"
                ' separates them.
                ZN_ClassTangen.TangenCd = "9999999999"
                ZN_ClassTangen.TangenNm = "学期総合"
                ZN_ClassTangen.Sort = 999
                ZN_ClassTangen.Totatsu = Tokuten * 100 / Haiten
                ZN.L_ZN_CLASS_TANGEN.LIST.Add(ZN_ClassTangen)
            End If
        Next
        Return True
    End Function


#End Region

#Region "15.学年観点(学年）"

    ''' -----------------------------------------------------------------------------
    '''     学年観点データ　取り込む</summary>
    ''' <param name="DB1"></param>
    ''' <returns></returns>
    ''' <remarks>   </remarks>
    ''' <History>
    '''    2014/10/07(火) 新規作成
    ''' </History>
    ''' -----------------------------------------------------------------------------
    Private Function CopyGakunenKantenData(ByVal DB1 As ComLib.DB.clsDB, ByVal ZN As ComZenkou.ZN) As Boolean
        ' Builds per-grade viewpoint percentages into the year score list. Points and maximum
        ' points are summed over the real classes of each grade in D_CLASS_VIEWPOINT.
        Dim ZN_NenSeiseki As ComZenkou.ZN_NEN_SEISEKI
        Dim Dt As DataTable
        Try

            Dim Sql As New Text.StringBuilder(128)

            Sql.AppendLine("SELECT ")
            Sql.AppendLine("       SUM(intView1Tokuten) AS Tokuten1")
            Sql.AppendLine("      ,SUM(intView1Haiten)  AS Haiten1")
            Sql.AppendLine("      ,SUM(intView2Tokuten) AS Tokuten2")
            Sql.AppendLine("      ,SUM(intView2Haiten)  AS Haiten2")
            Sql.AppendLine("      ,SUM(intView3Tokuten) AS Tokuten3")
            Sql.AppendLine("      ,SUM(intView3Haiten)  AS Haiten3")
            Sql.AppendLine("      ,SUM(intView4Tokuten) AS Tokuten4")
            Sql.AppendLine("      ,SUM(intView4Haiten)  AS Haiten4")
            Sql.AppendLine("      ,SUM(intView5Tokuten) AS Tokuten5")
            Sql.AppendLine("      ,SUM(intView5Haiten)  AS Haiten5")
            Sql.AppendLine("      ,SUM(intView6Tokuten) AS Tokuten6")
            Sql.AppendLine("      ,SUM(intView6Haiten)  AS Haiten6")
            Sql.AppendLine("      ,intNendo")
            Sql.AppendLine("      ,bytNen")
            Sql.AppendLine("      ,bytGaki")
            Sql.AppendLine("      ,bytSubjectCd")
            Sql.AppendLine("FROM ")
            Sql.AppendLine("       D_CLASS_VIEWPOINT")
            Sql.AppendLine("WHERE ")
            Sql.AppendLine("       0 = 0")
            Sql.AppendLine("AND ")
            Sql.AppendLine("       strKumi <> '\平均\'")
            Sql.AppendLine("AND ")
            Sql.AppendLine("       strKumi <> '\全校平均\'")
            Sql.AppendLine("GROUP BY ")
            ' Grouping by bytNen keeps the grades apart, whereas CopyZenkoKanten merges all grades
            ' under Nen 9.
            Sql.AppendLine("       intNendo, bytNen, bytGaki, bytSubjectCd")
            '前年度
            Dt = DB1.Fill(Sql.ToString)

        Catch ex As Exception
            Return False
        End Try

        For Each Dr As DataRow In Dt.Rows
            Dim Haiten As Integer
            For i As Integer = 1 To 6
                Dim Totatsu As Integer
                Totatsu = ComShare.clsUtil.gfncNullDefInt(Dr("Tokuten" + i.ToString).ToString)
                Haiten = ComShare.clsUtil.gfncNullDefInt(Dr("Haiten" + i.ToString).ToString)
                ' Each viewpoint from 1 to 6 with positive summed maximum points becomes its own
                ' row. No KantenCd 99 total is built here.
                If Haiten > 0 Then

                    ZN_NenSeiseki = New ComZenkou.ZN_NEN_SEISEKI
                    ZN_NenSeiseki.Nendo = CInt(Dr("intNendo").ToString)
                    ' The real grade from the row is stored here. This is what separates these
                    ' rows from the Nen 9 school-wide rows with the same subject and viewpoint.
                    ZN_NenSeiseki.Nen = CInt(Dr("bytNen").ToString)
                    ZN_NenSeiseki.Gaki = CInt(Dr("bytGaki").ToString)
                    ZN_NenSeiseki.SubjectCd = CInt(Dr("bytSubjectCd").ToString)
                    ZN_NenSeiseki.KantenCd = i
                    ZN_NenSeiseki.Totatsu = Totatsu * 100 / Haiten
                    ZN.L_ZN_NEN_SEISEKI.LIST.Add(ZN_NenSeiseki)
                End If
            Next
        Next
        Return True
    End Function

#End Region

End Module
